''' <summary>
''' Hosts the main MDI window. When it first shows, it asks for a login and closes if that dialog
''' does not return OK; otherwise it opens frmMainForm as a child. Each menu item passes a new child
''' form to ShowForm, with export and import sharing one handler. Activation opens as a modal dialog
''' instead.
''' </summary>
Public Class frmMainWindow

    Private Sub frmMainWindow_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Closing this window ends Application.Run in Main, so a cancelled login exits the
        ' program.
        If New frmLogin().ShowDialog(Me) <> DialogResult.OK Then
            Me.Close()
            Exit Sub
        End If
        ShowForm(New frmMainForm With {.MdiParent = Me})
    End Sub

    Private Sub mnuParameterManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuParameterManager.ItemClick
        ShowForm(New frmParamManager With {.MdiParent = Me})
    End Sub

    Private Sub mnuDomainManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDomainManager.ItemClick
        ShowForm(New frmDomainManager With {.MdiParent = Me})
    End Sub

    Private Sub mnuUserManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserManager.ItemClick
        ShowForm(New frmUserManager With {.MdiParent = Me})
    End Sub

    Private Sub mnuServerManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuServerManager.ItemClick
        ShowForm(New frmDataServer With {.MdiParent = Me})
    End Sub

    Private Sub btnReportWriter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnReportWriter.ItemClick
        ShowForm(New frmReports With {.MdiParent = Me})
    End Sub

    Private Sub btnReportRights_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnReportRights.ItemClick
        ShowForm(New frmRptURights With {.MdiParent = Me})
    End Sub

    Private Sub mnuExportRep_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExportRep.ItemClick, mnuImportRep.ItemClick
        ' PubImportExport is True when the export item was clicked and False when the import item
        ' was clicked.
        ShowForm(New frmExportRep With {.MdiParent = Me, .PubImportExport = (e.Item Is mnuExportRep)})
    End Sub

    Private Sub mnuActivation_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuActivation.ItemClick
        ' Activation is owned by this window but is not an MDI child, so it blocks the other forms
        ' until it is closed.
        Dim frm As New frmActivation
        frm.ShowDialog(Me)
    End Sub
End Class
