' Summary details of a report column (frmReports.btnSummary): the footer summary type, the
' field it sums (one of pubdtCols, the columns of the same level) and its display format,
' written into ColDataRow (SmyType, SmyFieldNm, SmyDisplayFmt) on OK.
Public Class frmSummDet
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every row must have a FieldName column; those names are the only choices offered for the
    ''' summed field.
    ''' </summary>
    Public pubdtCols As DataRow()
    Public ColDataRow As DataRow
    ' The summary type codes the grid viewer reads: None, Sum, Average, Count, Max, Min.
    Private ReadOnly SmyCodes() As String = {"N", "S", "A", "C", "X", "M"}
    Friend WithEvents cboSmyType As New ComboBox With {.Location = New Point(110, 12), .Width = 160, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cboSmyFieldNm As New ComboBox With {.Location = New Point(110, 42), .Width = 160, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents txtSmyDisplayFmt As New TextBox With {.Location = New Point(110, 72), .Width = 160}
    Friend WithEvents btnOk As New Button With {.Text = "OK", .Location = New Point(114, 105)}
    ''' <summary>
    ''' Cancel closes through its DialogResult and never writes ColDataRow.
    ''' </summary>
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(195, 105), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Summary Details"
        Me.ClientSize = New Size(284, 140)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The list order must match SmyCodes, because a list index is used directly as a code
        ' index: Average is index 2, code "A".
        cboSmyType.Items.AddRange(New Object() {"None", "Sum", "Average", "Count", "Max", "Min"})
        Me.Controls.AddRange(New Control() {New Label With {.Text = "Summary", .Location = New Point(12, 15), .AutoSize = True}, _
            New Label With {.Text = "Field", .Location = New Point(12, 45), .AutoSize = True}, _
            New Label With {.Text = "Display Format", .Location = New Point(12, 75), .AutoSize = True}, _
            cboSmyType, cboSmyFieldNm, txtSmyDisplayFmt, btnOk, btnCancel})
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmSummDet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each r As DataRow In pubdtCols
            cboSmyFieldNm.Items.Add(Trim(TCN(r("FieldName"))))
        Next
        ' A code that is missing or unknown gives IndexOf -1, which Math.Max lifts to 0 ("None").
        ' A stored "X" gives index 4, Max.
        cboSmyType.SelectedIndex = Math.Max(0, Array.IndexOf(SmyCodes, Trim(TCN(ColDataRow("SmyType")))))
        ' When no summed field is stored, the column's own field is proposed. A name that is not
        ' among pubdtCols selects nothing, which leaves the combo's Text empty.
        cboSmyFieldNm.SelectedItem = Trim(TCN(IIf(IsDBNull(ColDataRow("SmyFieldNm")), ColDataRow("FieldName"), ColDataRow("SmyFieldNm"))))
        txtSmyDisplayFmt.Text = Trim(TCN(ColDataRow("SmyDisplayFmt")))
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Load always sets a selection, and a DropDownList cannot be cleared by typing, so the
        ' index is never -1 here.
        ColDataRow("SmyType") = SmyCodes(cboSmyType.SelectedIndex)
        ' With nothing selected this stores an empty string rather than NULL.
        ColDataRow("SmyFieldNm") = cboSmyFieldNm.Text
        ColDataRow("SmyDisplayFmt") = txtSmyDisplayFmt.Text
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
