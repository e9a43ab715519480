' Asks the value of one query parameter (frmQueryEdit.btnExecuteSQL): shows sParaName, returns
' the typed value in sParamVal with DialogResult OK.
Public Class frmParamValue
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The caller sets this before showing the dialog, because Load copies it into the label.
    ''' </summary>
    Public sParaName As String
    ''' <summary>
    ''' Only btnOk fills this, so after Cancel it keeps its earlier value.
    ''' </summary>
    Public sParamVal As String
    Friend WithEvents lblParaName As New Label With {.Location = New Point(12, 15), .AutoSize = True}
    Friend WithEvents txtParamVal As New TextBox With {.Location = New Point(12, 40), .Width = 260}
    Friend WithEvents btnOk As New Button With {.Text = "OK", .Location = New Point(116, 75)}
    ''' <summary>
    ''' Its DialogResult closes the dialog with Cancel without any handler.
    ''' </summary>
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(197, 75), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Parameter Value"
        Me.ClientSize = New Size(284, 110)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {lblParaName, txtParamVal, btnOk, btnCancel})
        ' Enter presses OK and Escape presses Cancel.
        Me.AcceptButton = btnOk
        Me.CancelButton = btnCancel
    End Sub

    Private Sub frmParamValue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblParaName.Text = sParaName
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        sParamVal = txtParamVal.Text
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
