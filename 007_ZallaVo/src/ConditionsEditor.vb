' Edits the style format conditions that a grid view holds for one column. The constructor takes
' the column's view, fills the condition combo with every FormatConditionEnum value, centres the
' form over the parent and lists only the view's conditions whose Column is this column. Selecting
' a list entry loads that condition into the editors through InitItem, which stores it in the
' shared item field. Apply writes the editor values back into that same object and raises
' RefreshValues. Add and Remove change the view's FormatConditions collection and the list
' together, and a condition value of 0 keeps Apply and the value editors disabled.
Partial Public Class ConditionsEditor

    ''' <summary>
    ''' Stays Nothing when the column's view is not a GridView, and FillData, sbAdd_Click and
    ''' sbRemove_Click then return early.
    ''' </summary>
    Private gridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private column As DevExpress.XtraGrid.Columns.GridColumn

    Public Sub New(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal parent As Form)
        MyBase.New()
        gridView = TryCast(column.View, DevExpress.XtraGrid.Views.Grid.GridView)
        Me.column = column
        InitializeComponent()
        Me.InitConditions()
        ' Centres on the parent, e.g. parent Left 100 and Width 800 with form Width 400 gives Left
        ' 100 + (800 - 400) / 2 = 300.
        Me.Left = parent.Left + (parent.Width - Me.Width) / 2
        Me.Top = parent.Top + (parent.Height - Me.Height) / 2
        Me.Text += String.Format(" for the [{0}] column", column.Caption)
        FillData()
    End Sub

    Private Sub FillData()
        ' Rebuilds the list from scratch, so calling it again leaves no duplicate entries.
        Me.FormatItemList.Items.Clear()
        If Me.gridView Is Nothing OrElse Me.column Is Nothing Then
            Return
        End If
        For i As Integer = 0 To Me.gridView.FormatConditions.Count - 1
            ' Conditions of other columns in the same view stay out of the list but keep their
            ' places in the collection.
            If Me.column.Equals(Me.gridView.FormatConditions(i).Column) Then
                Me.FormatItemList.Items.Add(New ItemCondition(Me.gridView.FormatConditions(i)))
            End If
        Next i
        If Me.FormatItemList.Items.Count > 0 Then
            ' Setting the index raises SelectedIndexChanged, which loads the first condition into
            ' the editors.
            Me.FormatItemList.SelectedIndex = 0
            btnApply.Enabled = True
            seValue1.Enabled = True
            seValue2.Enabled = True
            ceRow.Enabled = True
            ColorBack.Enabled = True
            Colorfore.Enabled = True

        Else
            btnApply.Enabled = False
            seValue1.EditValue = 0
            seValue2.EditValue = 0
            seValue1.Enabled = False
            seValue2.Enabled = False
            ceRow.Enabled = False
            ColorBack.Enabled = False
            Colorfore.Enabled = False
            ' With no matching conditions the editors are zeroed and disabled, and the current
            ' item is cleared.
            InitItem(Nothing)
        End If
    End Sub

    Private Sub SetRemoveEnabled()
        ' SelectedIndex is -1 when nothing is selected, which disables Remove.
        Me.sbRemove.Enabled = (Me.FormatItemList.SelectedIndex > -1)
    End Sub

    Private Sub FormatItemList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatItemList.SelectedIndexChanged
        SetRemoveEnabled()
        If Me.FormatItemList.SelectedItem IsNot Nothing Then
            ' The entry's Index is used as a position in the view's FormatConditions, so the
            ' editors show the condition held in that collection.
            Me.InitItem(Me.gridView.FormatConditions(CType(Me.FormatItemList.SelectedItem, ItemCondition).Index))
        Else
            InitItem(Nothing)
        End If
    End Sub

    Private Sub sbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbAdd.Click
        If Me.gridView Is Nothing Then
            Return
        End If
        ' BeginUpdate and EndUpdate bracket the list change so it is redrawn once.
        Me.FormatItemList.Items.BeginUpdate()
        Dim item As New DevExpress.XtraGrid.StyleFormatCondition
        item.Column = Me.column
        Me.gridView.FormatConditions.Add(item)
        Dim ic As New ItemCondition(item)
        Me.FormatItemList.Items.Add(ic)
        ' Selecting the new entry raises SelectedIndexChanged, so InitItem loads the new condition
        ' before the value editors are zeroed below.
        Me.FormatItemList.SelectedItem = ic

        Me.FormatItemList.Items.EndUpdate()
        seValue1.EditValue = 0
        seValue2.EditValue = 0
        ' Apply stays off until the list has entries and the combo holds a condition value other
        ' than 0.
        If Me.FormatItemList.Items.Count > 0 And Not CInt(icbCondition.EditValue) = 0 Then
            btnApply.Enabled = True
        Else
            btnApply.Enabled = False
        End If
    End Sub

    Private Sub sbRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbRemove.Click
        If Me.gridView Is Nothing Then
            Return
        End If
        ' Gives the selected entry as an ItemCondition, or Nothing when no entry is selected, in
        ' which case the method returns.
        Dim item As ItemCondition = IIf(TypeOf Me.FormatItemList.SelectedItem Is ItemCondition, CType(Me.FormatItemList.SelectedItem, ItemCondition), Nothing)
        If item Is Nothing Then
            Return
        End If
        ' Removes from the view's collection by the entry's index first, then drops the entry from
        ' the list.
        Me.gridView.FormatConditions.RemoveAt(item.Index)
        Me.FormatItemList.Items.Remove(item)
        If Me.FormatItemList.Items.Count > 0 Then
            btnApply.Enabled = True
            If CInt(icbCondition.EditValue) = 0 Then
                btnApply.Enabled = False
            End If
        Else
            ' Once the last entry is gone the colours reset to Color.Empty and every value editor
            ' and Apply are disabled.
            Colorfore.EditValue = Color.Empty
            ColorBack.EditValue = Color.Empty
            seValue1.EditValue = 0
            seValue2.EditValue = 0
            seValue1.Enabled = False
            seValue2.Enabled = False
            ceRow.Enabled = False
            ColorBack.Enabled = False
            Colorfore.Enabled = False
            btnApply.Enabled = False
        End If
    End Sub

    Private Sub ConditionsEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub InitConditions()
        ' Each enum value becomes a combo item whose caption is its name, whose value is the enum
        ' value itself and which has no image (-1).
        Dim arr As Array = [Enum].GetValues(GetType(DevExpress.XtraGrid.FormatConditionEnum))
        For Each val As Object In arr
            Me.icbCondition.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(val.ToString(), val, -1))
        Next val
    End Sub

    Private Sub SetCheckEditStyle(ByVal be As DevExpress.XtraEditors.BaseEdit, ByVal s As String)
        Dim ce As DevExpress.XtraEditors.CheckEdit = CType(be, DevExpress.XtraEditors.CheckEdit)
        ' AllowGrayed lets the check edit hold a third, indeterminate state besides checked and
        ' unchecked.
        ce.Properties.AllowGrayed = True
        ce.Text = s
    End Sub

    Private Sub SetSpinStyle(ByVal be As DevExpress.XtraEditors.BaseEdit, ByVal type As Type)
        Dim se As DevExpress.XtraEditors.SpinEdit = CType(be, DevExpress.XtraEditors.SpinEdit)
        ' Fractional input is turned off when the type name occurs in the joined string, e.g.
        ' System.Int32 is found at position 12, while System.Double gives -1 and keeps float
        ' input.
        If "System.Int16System.Int32System.Int64System.Byte".IndexOf(type.ToString()) > -1 Then
            se.Properties.IsFloatValue = False
        End If
    End Sub

    Private Sub CreateValues(ByVal type As Type)
        ' Boolean gets two check edits with the value labels hidden, other value types get spin
        ' edits, and all remaining types get text edits.
        If type.Equals(GetType(Boolean)) Then
            Me.be1 = New DevExpress.XtraEditors.CheckEdit
            Me.be2 = New DevExpress.XtraEditors.CheckEdit
            SetCheckEditStyle(Me.be1, "Value1")
            SetCheckEditStyle(Me.be2, "Value2")
            lbVal1.Visible = False
            lbVal2.Visible = False

        ElseIf type.IsValueType Then
            Me.be1 = New DevExpress.XtraEditors.SpinEdit
            Me.be2 = New DevExpress.XtraEditors.SpinEdit
            SetSpinStyle(Me.be1, type)
            SetSpinStyle(Me.be2, type)

        Else
            Me.be1 = New DevExpress.XtraEditors.TextEdit
            Me.be2 = New DevExpress.XtraEditors.TextEdit
        End If
        be1.Size = New System.Drawing.Size(Me.icbCondition.Width, Me.icbCondition.Height)
        be2.Size = New System.Drawing.Size(Me.icbCondition.Width, Me.icbCondition.Height)
        ' Check edits take the labels' positions; the other editors line up under the condition
        ' combo at the labels' heights.
        If (type.Equals(GetType(Boolean))) Then
            be1.Location = lbVal1.Location
            be2.Location = lbVal2.Location
        Else
            be1.Location = New Point(Me.icbCondition.Location.X, lbVal1.Location.Y)
            be2.Location = New Point(Me.icbCondition.Location.X, lbVal2.Location.Y)
        End If

        be1.TabIndex = 2
        be2.TabIndex = 3
        Me.Controls.Add(be1)
        Me.Controls.Add(be2)
    End Sub

    Private be1 As DevExpress.XtraEditors.BaseEdit = Nothing
    Private be2 As DevExpress.XtraEditors.BaseEdit = Nothing
    ''' <summary>
    ''' Condition currently loaded into the editors; Apply writes into it, and when it is Nothing
    ''' Apply only closes the form.
    ''' </summary>
    Private item As DevExpress.XtraGrid.StyleFormatCondition = Nothing
    ''' <summary>
    ''' True only while InitItem copies a condition into the editors.
    ''' </summary>
    Private init As Boolean = False

    ''' <summary>
    ''' Raised after Apply has written the editor values into the condition.
    ''' </summary>
    Public Event RefreshValues As EventHandler

    Public Sub InitItem(ByVal item As DevExpress.XtraGrid.StyleFormatCondition)
        Me.item = item
        Me.init = True
        ' Passing Nothing disables the condition combo and clears the property grid instead of
        ' loading values.
        Dim disable As Boolean = item Is Nothing
        If Not disable Then
            Me.ceRow.Checked = item.ApplyToRow
            Me.propertyGrid1.SelectedObject = item.Appearance
            Me.icbCondition.EditValue = item.Condition

            Me.seValue1.EditValue = item.Value1
            Me.seValue2.EditValue = item.Value2
            Me.Colorfore.EditValue = item.Appearance.ForeColor
            Me.ColorBack.EditValue = item.Appearance.BackColor
        End If
        Me.icbCondition.Enabled = Not disable

        ' The value editors' visibility is only changed once be1 has been created.
        If Not Me.be1 Is Nothing Then
            seValue1.Visible = Not disable
            seValue2.Visible = Not disable

        End If
        If disable Then
            Me.propertyGrid1.SelectedObject = Nothing
        End If
        Me.init = False
    End Sub

    Private Sub RaiseRefreshValues()
        RaiseEvent RefreshValues(Me, EventArgs.Empty)
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Without a loaded condition there is nothing to write, so Apply just closes the form.
        If item Is Nothing Then
            Me.Close()
            Return
        End If
        ' For condition values 3 and 4 Value1 must not exceed Value2, e.g. Value1 10 and Value2 5
        ' shows the message and nothing is written.
        If CInt(Me.icbCondition.EditValue) = 3 Or CInt(Me.icbCondition.EditValue) = 4 Then
            If (seValue1.EditValue > seValue2.EditValue) Then
                MsgBox("Value2 Must Be Grater than Value1")
                Return
            End If
        End If
        ' Copies every editor into the condition before raising RefreshValues, so listeners see
        ' the complete change.
        item.ApplyToRow = ceRow.Checked
        item.Condition = CType(icbCondition.EditValue, DevExpress.XtraGrid.FormatConditionEnum)
        item.Value1 = Me.seValue1.EditValue
        item.Value2 = Me.seValue2.EditValue
        item.Appearance.ForeColor = CType(Me.Colorfore.EditValue, Color)
        item.Appearance.BackColor = CType(Me.ColorBack.EditValue, Color)
        RaiseRefreshValues()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub icbCondition_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icbCondition.SelectedIndexChanged
        ' Condition value 0 disables every editor and Apply.
        If CInt(icbCondition.EditValue) = 0 Then
            seValue1.Enabled = False
            seValue2.Enabled = False
            ceRow.Enabled = False
            ColorBack.Enabled = False
            Colorfore.Enabled = False
            btnApply.Enabled = False
        Else
            seValue1.Enabled = True
            seValue2.Enabled = True
            ceRow.Enabled = True
            ColorBack.Enabled = True
            Colorfore.Enabled = True
            btnApply.Enabled = True

            ' Of the non-zero values, only 3 and 4 keep the second value editor enabled.
            If CInt(icbCondition.EditValue) = 3 Or CInt(icbCondition.EditValue) = 4 Then
                seValue2.Enabled = True
            Else
                seValue2.Enabled = False
            End If

        End If
    End Sub

    Private Sub seValue1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seValue1.EditValueChanged
        ' Apply is enabled again only while the list has entries and the condition value is not 0.
        If Me.FormatItemList.Items.Count AndAlso CInt(icbCondition.EditValue) <> 0 Then
            btnApply.Enabled = True
        Else
            btnApply.Enabled = False
        End If
    End Sub
End Class
