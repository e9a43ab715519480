''' <summary>
''' Search dialog that the caller reads back through its DialogResult and the shared Constant
''' fields. Clicking search with non-blank text stores the text and the chosen column name. It then
''' returns Yes when chkNew is checked and OK otherwise. Escape cancels, and Enter runs the same
''' search step.
''' </summary>
Public Class FrmSearch

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub FrmSearch_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Close()
    End Sub

    Private Sub FrmSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Me.DialogResult = DialogResult.Cancel
        ElseIf e.KeyCode = Keys.Enter Then
            ' The event argument is passed as Nothing, and btnSearch_Click never reads it.
            Call btnSearch_Click(sender, Nothing)
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Text made only of spaces does nothing and leaves the dialog open.
        If Trim(txtSearch.Text) <> "" Then
            ' The text is stored as typed, not trimmed.
            Constant.StrSearch = txtSearch.Text
            Constant.ColName = cbocolumnname.Text
            If chkNew.Checked Then
                Me.DialogResult = DialogResult.Yes
            Else
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The button is enabled only while the text has a non-space character.
        If Trim(txtSearch.Text) = "" Then
            btnSearch.Enabled = False
        Else
            btnSearch.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub



End Class
