''' <summary>
''' Asks the user for an export format and a target file, and hands both to goSvr through FormatTyp
''' (a numeric code stored as a string) and ExName (the chosen path). The form closes with
''' DialogResult OK after a path is picked. Cancel, Escape or dismissing a save dialog blank both
''' values instead.
''' </summary>
Public Class FrmExport

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim x1 As New SaveFileDialog

        If rdoxml.Checked = True Then
            ' Format codes used in this form are 4 XML, 1 HTML, 3 text and 2 Excel; the same
            ' SaveFileDialog is reused with a matching filter.
            goSvr.FormatTyp = CStr(4)
            x1.Filter = "XML Documents|*.xml"
            If x1.ShowDialog() = DialogResult.OK Then
                goSvr.ExName = x1.FileName
            Else
                ' Dismissing the dialog clears the format too, so goSvr never holds a format
                ' without a path, and Exit Sub stops the later format blocks from running.
                goSvr.FormatTyp = ""
                goSvr.ExName = ""
                DialogResult = DialogResult.Cancel
                Close()
                Exit Sub
            End If
        End If
        If rdohtml.Checked = True Then
            goSvr.FormatTyp = CStr(1)
            x1.Filter = "Html Files(*.html)|*.html"
            If x1.ShowDialog() = DialogResult.OK Then
                goSvr.ExName = x1.FileName
            Else
                goSvr.FormatTyp = ""
                goSvr.ExName = ""
                DialogResult = DialogResult.Cancel
                Close()
                Exit Sub
            End If
        End If
        If rdotext.Checked = True Then
            goSvr.FormatTyp = CStr(3)
            x1.Filter = "Text Files(*.txt)|*.txt"
            If x1.ShowDialog() = DialogResult.OK Then
                goSvr.ExName = x1.FileName
            Else
                goSvr.FormatTyp = ""
                goSvr.ExName = ""
                DialogResult = DialogResult.Cancel
                Close()
                Exit Sub
            End If
        End If
        If rdoexcel.Checked = True Then
            goSvr.FormatTyp = CStr(2)
            x1.Filter = "Excel Files(*.xls)|*.xls"
            If x1.ShowDialog() = DialogResult.OK Then
                goSvr.ExName = x1.FileName
            Else
                goSvr.FormatTyp = ""
                goSvr.ExName = ""
                DialogResult = DialogResult.Cancel
                Close()
                Exit Sub
            End If
        End If
        ' Also reached when no format button is checked, in which case goSvr keeps whatever values
        ' it already had.
        DialogResult = DialogResult.OK

        Close()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        ' Empty strings in both values tell the code reading goSvr that nothing is to be exported.
        goSvr.FormatTyp = ""
        goSvr.ExName = ""
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Clears the values like Cancel but leaves DialogResult unset before closing.
        If e.KeyCode = Keys.Escape Then
            goSvr.FormatTyp = ""
            goSvr.ExName = ""
            Close()
        End If
    End Sub

    Private Sub FrmExport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub rdoxml_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoxml.CheckedChanged

    End Sub

End Class
