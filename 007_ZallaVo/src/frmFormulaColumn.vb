' Builds a formula string for a grid column from column captions, operators and digits, and
' returns it through formulaString when the dialog closes with OK. Load reads the view's columns
' and the table's column types to fill the tree of selectable columns. Each click appends text to
' txtFormula. txtFormula_EditValueChanged and enableDisable turn the operator and digit buttons on
' or off, depending on whether the text is empty and whether dttype is System.DateTime.
Imports DevExpress.XtraGrid.Views.Grid
Public Class frmFormulaColumn
    Dim myview As GridView
    ''' <summary>
    ''' formulaString is set only in Ok_Click and is the result the caller reads. dttype holds a
    ''' full type name such as System.DateTime, which decides which columns are offered and which
    ''' buttons stay usable.
    ''' </summary>
    Public formulaString, dttype As String
    Dim tab As DataTable
    ''' <summary>
    ''' All three arguments are kept in fields that Load reads, so they must be set before the form
    ''' is shown.
    ''' </summary>
    Public Sub New(ByVal myview As GridView, ByVal formulastr As String, ByVal dttype As String, ByVal tab As DataTable)

        ' This call is required by the Windows Form Designer.
        Me.myview = myview
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.txtFormula.Text = formulastr
        Me.dttype = dttype
        Me.tab = tab
    End Sub
    ''' <summary>
    ''' Each child of the Select root keeps the FieldName in Name for the table lookup and shows the
    ''' Caption, which is the text later pasted into the formula.
    ''' </summary>
    Private Sub frmFormulaColumn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Int32
        Dim tn_root As New TreeNode
        tn_root.Text = "Select"
        For i = 0 To myview.Columns.Count - 1
            Dim tn As New TreeNode
            tn.Name = myview.Columns(i).FieldName
            tn.Text = myview.Columns(i).Caption
            ' For the DateTime and Decimal cases, each grid FieldName must name a column in tab,
            ' because that column's DataType is read directly.
            If Trim(dttype) = "System.DateTime" Then
                If tab.Columns(tn.Name).DataType.ToString = "System.DateTime" Then
                    tn_root.Nodes.Add(tn)
                End If

            ElseIf Trim(dttype) = "System.Decimal" Then
                ' A numeric target accepts Decimal, Int16, Int32, Int64 and Double columns, so a
                ' Single or Byte column is left out of the list.
                If tab.Columns(tn.Name).DataType.ToString = "System.Decimal" Or tab.Columns(tn.Name).DataType.ToString = "System.Int16" Or tab.Columns(tn.Name).DataType.ToString = "System.Int32" Or tab.Columns(tn.Name).DataType.ToString = "System.Int64" Or tab.Columns(tn.Name).DataType.ToString = "System.Double" Then
                    tn_root.Nodes.Add(tn)
                End If
            Else
                ' Any other dttype lists every grid column without checking its type.
                tn_root.Nodes.Add(tn)
            End If
            tn = Nothing
        Next i
        TreeView1.Nodes.Add(tn_root)
        ' Whitespace-only text counts as empty, so it cannot be accepted until something else is
        ' added.
        If Trim(Me.txtFormula.Text).Length > 0 Then
            btnClear.Enabled = True
            btnOk.Enabled = True
        Else
            btnClear.Enabled = False
            btnOk.Enabled = False
        End If
        ' A date formula holds a single column, so the arithmetic, comparison and digit buttons
        ' stay off from the start.
        If Trim(dttype) = "System.DateTime" Then
            enableDisable(False)
        End If

    End Sub
    ''' <summary>
    ''' For a DateTime target, flag is ignored, every listed button is disabled and btnClear is left
    ''' alone. For other types, each operator, digit and clear button takes flag, and btnOk and
    ''' btnCancel are never touched here.
    ''' </summary>
    Private Sub enableDisable(ByVal flag As Boolean)
        If Trim(dttype) = "System.DateTime" Then
            btnAdd.Enabled = False
            btnAnd.Enabled = False
            btnDevide.Enabled = False
            btnEqual.Enabled = False
            btnGreaterThan.Enabled = False
            btnLeftParanthesis.Enabled = False
            btnLessThan.Enabled = False
            btnMinus.Enabled = False
            btnMultiply.Enabled = False
            btnPercent.Enabled = False
            btnRightParanthesis.Enabled = False
            btn1.Enabled = False
            SimpleButton1.Enabled = False
            SimpleButton2.Enabled = False
            SimpleButton3.Enabled = False
            SimpleButton4.Enabled = False
            SimpleButton5.Enabled = False
            SimpleButton7.Enabled = False
            SimpleButton8.Enabled = False
            SimpleButton9.Enabled = False
            SimpleButton10.Enabled = False
            SimpleButton11.Enabled = False
            btndot.Enabled = False
        Else
            btnAdd.Enabled = flag
            btnAnd.Enabled = flag
            btnClear.Enabled = flag
            btnDevide.Enabled = flag
            btnEqual.Enabled = flag
            btnGreaterThan.Enabled = flag
            btnLeftParanthesis.Enabled = flag
            btnLessThan.Enabled = flag
            btnMinus.Enabled = flag
            btnMultiply.Enabled = flag
            btnPercent.Enabled = flag
            btnRightParanthesis.Enabled = flag
            btn1.Enabled = flag
            SimpleButton1.Enabled = flag
            SimpleButton2.Enabled = flag
            SimpleButton3.Enabled = flag
            SimpleButton4.Enabled = flag
            SimpleButton5.Enabled = flag
            SimpleButton7.Enabled = flag
            SimpleButton8.Enabled = flag
            SimpleButton9.Enabled = flag
            SimpleButton10.Enabled = flag
            SimpleButton11.Enabled = flag
            btndot.Enabled = flag
        End If
    End Sub
    ''' <summary>
    ''' The caller sees the new text only when DialogResult is OK.
    ''' </summary>
    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        formulaString = Me.txtFormula.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.txtFormula.Text = ""

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Operators are padded with a space on each side, so column A followed by this button gives "A
    ''' * ".
    ''' </summary>
    Private Sub btnMultiply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMultiply.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "*" & " "
    End Sub

    Private Sub btnDevide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevide.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "/" & " "
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "+" & " "
    End Sub

    Private Sub btnMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinus.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "-" & " "
    End Sub

    Private Sub btnLeftParanthesis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftParanthesis.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "(" & " "
    End Sub

    Private Sub btnRightParanthesis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightParanthesis.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & ")" & " "
    End Sub

    Private Sub TreeView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        ' Level 0 is the Select root, so only column nodes respond to a double click.
        If Me.TreeView1.SelectedNode.Level <> 0 Then
            If Trim(dttype) = "System.DateTime" Then
                ' A date formula is replaced rather than extended, so it always holds one caption.
                ' btnOk is enabled here directly because enableDisable never changes it.
                Me.txtFormula.Text = Me.TreeView1.SelectedNode.Text
                enableDisable(False)
                btnOk.Enabled = True
            Else
                ' The caption is appended with no spacing, so picking Qty and then Price gives
                ' QtyPrice unless an operator is clicked between them.
                Me.txtFormula.Text = Me.txtFormula.Text & Me.TreeView1.SelectedNode.Text

                enableDisable(True)
            End If
        End If
    End Sub

    Private Sub btnLessThan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLessThan.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "<" & " "
    End Sub

    Private Sub btnGreaterThan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGreaterThan.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & ">" & " "
    End Sub

    Private Sub btnAnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnd.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "&" & " "
    End Sub

    Private Sub btnEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEqual.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "=" & " "
    End Sub

    Private Sub btnPercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPercent.Click
        Me.txtFormula.Text = Me.txtFormula.Text & " " & "%" & " "
    End Sub

    ''' <summary>
    ''' Runs on every text change, including those made by the buttons. Clearing the text therefore
    ''' disables btnOk and the operator and digit buttons, so a non-date formula must start with a
    ''' column picked from the tree.
    ''' </summary>
    Private Sub txtFormula_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFormula.EditValueChanged
        If Trim(Me.txtFormula.Text).Length > 0 Then
            btnClear.Enabled = True
            btnOk.Enabled = True
            enableDisable(True)

        Else
            btnClear.Enabled = False
            btnOk.Enabled = False
            enableDisable(False)
        End If
    End Sub


    ''' <summary>
    ''' The digit buttons' names do not match their digits: SimpleButton3 gives 0, SimpleButton1
    ''' gives 3, and SimpleButton7 through SimpleButton10 give 6 through 9. Digits are appended
    ''' unpadded, so 1 then 2 gives 12.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "0"
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "1"
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "2"
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "3"
    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "4"
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "5"
    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "6"
    End Sub

    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "7"
    End Sub

    Private Sub SimpleButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton9.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "8"
    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton10.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "9"
    End Sub

    ''' <summary>
    ''' Appends a single quote character with no padding.
    ''' </summary>
    Private Sub SimpleButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton11.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "'"
    End Sub

    ''' <summary>
    ''' The dot is unpadded so it joins the digits around it, and 1, dot, 5 gives 1.5.
    ''' </summary>
    Private Sub btndot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndot.Click
        Me.txtFormula.Text = Me.txtFormula.Text & "."
    End Sub
End Class
