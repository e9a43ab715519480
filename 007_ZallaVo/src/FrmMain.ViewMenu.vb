' Handles the main form's View menu and toolbar items, working on the grid through CurrentView,
' MyGrid.MainView, MainView and the view arrays AdGridViews and GridViews. The three export
' handlers follow one pattern. When the server settings preselect that format and give a file
' name, they export to that name with no dialog; otherwise they ask for a path. For any view that
' is not a card view, they ask whether groups should be expanded, pass the answer to ExportTo and
' then open the file. Most toggle items pass their Tag and Down state to GridProperties, so each
' item's Tag decides which grid property changes. Other handlers switch detail zoom, expand or
' collapse all groups, save and restore layouts, and refresh the data.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraExport
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card
Imports System.Reflection.BindingFlags

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports to Excel. A FormatTyp of "2" together with a non-empty ExName means the path is
    ''' preset and no save dialog is shown. Any other FormatTyp, or an empty ExName, takes the
    ''' dialog branch instead.
    ''' </summary>
    Private Sub mnuxsl_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuxsl.ItemClick
        Dim choice As Object
        If Constant.goSvr.FormatTyp = "2" And Constant.goSvr.ExName <> "" Then
            If Constant.goSvr.ExName <> "" Then
                ' Clears the form-level email flag on every export path before ExportTo runs.
                email = False
                ' The view type is compared by its full type name string. Card views have no
                ' groups, so they skip the question and go to the Else branch.
                If MyGrid.MainView.GetType().ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    choice = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    ' Cancel exits without exporting. Yes becomes True and No becomes False as
                    ' ExportTo's second argument.
                    If choice = MsgBoxResult.Yes Or choice = MsgBoxResult.No Then
                        If choice = MsgBoxResult.Yes Then
                            ExportTo(New ExportXlsProvider(Constant.goSvr.ExName), True)
                        Else
                            ExportTo(New ExportXlsProvider(Constant.goSvr.ExName), False)
                        End If
                        MsgBox("Report Exported Successfully")
                        ' Only the grouped-view path opens the exported file. The card-view path
                        ' below just reports success.
                        OpenFile(Constant.goSvr.ExName)
                    Else
                        Exit Sub
                    End If
                Else
                    ' For card views, ExportTo's second argument is fixed at True, with no prompt
                    ' and no file opening afterward.
                    ExportTo(New ExportXlsProvider(Constant.goSvr.ExName), True)
                    MsgBox("Report Exported Successfully")
                End If
            End If
        Else
            Dim exportfile As String
            ' An empty string from the save dialog is treated as a cancel. The handler then exits
            ' without touching the email flag or exporting.
            exportfile = ShowSaveFileDialog("Excel Document", "Excel Documents|*.xls")
            If exportfile <> "" Then
                email = False
                If MyGrid.MainView.GetType().ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    choice = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If choice = MsgBoxResult.Yes Or choice = MsgBoxResult.No Then
                        If choice = MsgBoxResult.Yes Then
                            ExportTo(New ExportXlsProvider(exportfile), True)
                        Else
                            ExportTo(New ExportXlsProvider(exportfile), False)
                        End If
                        MsgBox("Report Exported Successfully")
                        OpenFile(exportfile)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New ExportXlsProvider(exportfile), True)
                    MsgBox("Report Exported Successfully")
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' XML counterpart of the Excel export. The preset path is used only when FormatTyp is "4" and
    ''' ExName is non-empty; otherwise the user picks a file.
    ''' </summary>
    Private Sub mnuxml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuxml.ItemClick
        Dim choice As Object
        If Constant.goSvr.FormatTyp = "4" And Constant.goSvr.ExName <> "" Then
            If Constant.goSvr.ExName <> "" Then
                email = False
                ' Same CardView test as the other exports. Grouped views get the expand prompt;
                ' card views export straight away with True.
                If MyGrid.MainView.GetType().ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    choice = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If choice = MsgBoxResult.Yes Or choice = MsgBoxResult.No Then
                        If choice = MsgBoxResult.Yes Then
                            ExportTo(New ExportXmlProvider(Constant.goSvr.ExName), True)
                        Else
                            ExportTo(New ExportXmlProvider(Constant.goSvr.ExName), False)
                        End If
                        MsgBox("Report Exported Successfully")
                        OpenFile(Constant.goSvr.ExName)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New ExportXmlProvider(Constant.goSvr.ExName), True)
                    MsgBox("Report Exported Successfully")
                End If
            End If
        Else
            Dim exportfile As String
            ' The filter limits the save dialog to .xml. An empty result leaves the handler at the
            ' final Exit Sub.
            exportfile = ShowSaveFileDialog("XML Document", "XML Documents|*.xml")
            If exportfile <> "" Then
                email = False
                If MyGrid.MainView.GetType().ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    choice = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If choice = MsgBoxResult.Yes Or choice = MsgBoxResult.No Then
                        If choice = MsgBoxResult.Yes Then
                            ExportTo(New ExportXmlProvider(exportfile), True)
                        Else
                            ExportTo(New ExportXmlProvider(exportfile), False)
                        End If
                        MsgBox("Report Exported Successfully")
                        OpenFile(exportfile)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New ExportXmlProvider(exportfile), True)
                    MsgBox("Report Exported Successfully")
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Plain-text counterpart of the Excel export. The preset path is used only when FormatTyp is
    ''' "3" and ExName is non-empty.
    ''' </summary>
    Private Sub mnutext_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnutext.ItemClick
        Dim choice As Object
        If Constant.goSvr.FormatTyp = "3" And Constant.goSvr.ExName <> "" Then
            If Constant.goSvr.ExName <> "" Then
                email = False
                If MyGrid.MainView.GetType().ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    choice = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If choice = MsgBoxResult.Yes Or choice = MsgBoxResult.No Then
                        If choice = MsgBoxResult.Yes Then
                            ExportTo(New ExportTxtProvider(Constant.goSvr.ExName), True)
                        Else
                            ExportTo(New ExportTxtProvider(Constant.goSvr.ExName), False)
                        End If
                        MsgBox("Report Exported Successfully")
                        OpenFile(Constant.goSvr.ExName)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New ExportTxtProvider(Constant.goSvr.ExName), True)
                    MsgBox("Report Exported Successfully")
                End If
            End If
        Else
            Dim exportfile As String
            ' The filter limits the save dialog to .txt. After a successful grouped export, the
            ' chosen file is opened the same way as in the other formats.
            exportfile = ShowSaveFileDialog("Text Document", "Text Documents|*.txt")
            If exportfile <> "" Then
                email = False
                If MyGrid.MainView.GetType().ToString <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    choice = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If choice = MsgBoxResult.Yes Or choice = MsgBoxResult.No Then
                        If choice = MsgBoxResult.Yes Then
                            ExportTo(New ExportTxtProvider(exportfile), True)
                        Else
                            ExportTo(New ExportTxtProvider(exportfile), False)
                        End If
                        MsgBox("Report Exported Successfully")
                        OpenFile(exportfile)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New ExportTxtProvider(exportfile), True)
                    MsgBox("Report Exported Successfully")
                End If
            Else
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Like the other toggle handlers that call GridProperties, this passes the item's Tag as the
    ''' property selector and its Down state as the new on/off value. Down is read after the click
    ''' has flipped it.
    ''' </summary>
    Private Sub mnugroup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnugroup.ItemClick
        Call GridProperties(mnugroup.Tag, mnugroup.Down)
    End Sub
    Private Sub mnuindicator_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuindicator.ItemClick

        Call GridProperties(mnuindicator.Tag, mnuindicator.Down)
    End Sub
    Private Sub mnusummary_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusummary.ItemClick
        Call GridProperties(mnusummary.Tag, mnusummary.Down)
    End Sub
    Private Sub mnugrpfooter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnugrpfooter.ItemClick
        Call GridProperties(mnugrpfooter.Tag, mnugrpfooter.Down)
    End Sub
    Private Sub mnutooptip_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnutooptip.ItemClick
        Call GridProperties(mnutooptip.Tag, mnutooptip.Down)
    End Sub
    Private Sub mnuheaders_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuheaders.ItemClick
        Call GridProperties(mnuheaders.Tag, mnuheaders.Down)
    End Sub
    Private Sub mnubands_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubands.ItemClick
        Call GridProperties(mnubands.Tag, mnubands.Down)
    End Sub
    Private Sub mnuvertical_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuvertical.ItemClick
        Call GridProperties(mnuvertical.Tag, mnuvertical.Down)
    End Sub
    Private Sub mnuhorizontal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuhorizontal.ItemClick
        Call GridProperties(mnuhorizontal.Tag, mnuhorizontal.Down)
    End Sub
    Private Sub mnucolumn_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucolumn.ItemClick
        Call GridProperties(mnucolumn.Tag, mnucolumn.Down)
    End Sub
    Private Sub mnuautopre_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuautopre.ItemClick
        ' Flips ShowPreview on CurrentView directly, independent of any menu item state.
        If CurrentView.OptionsView.ShowPreview = True Then
            CurrentView.OptionsView.ShowPreview = False
        Else
            CurrentView.OptionsView.ShowPreview = True
        End If
    End Sub
    Private Sub mnufullcoll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnufullcoll.ItemClick

        ' The menu caption itself stores the state. When it reads "Full Collapse Groups", the
        ' groups are collapsed, and both the caption and the toolbar hint are swapped so the next
        ' click does the opposite. tlbfullexp.Checked is True after an expand and False after a
        ' collapse.
        If CurrentView.GetType().Name <> "CardView" Then
            If mnufullcoll.Caption = "Full Collapse Groups" Then
                tlbfullexp.Hint = "Full Expands Groups"
                mnufullcoll.Caption = "Full Expands Groups"
                tlbfullexp.Checked = False
                CurrentView.CollapseAllGroups()
            Else
                tlbfullexp.Hint = "Full Collapse Groups"
                mnufullcoll.Caption = "Full Collapse Groups"
                tlbfullexp.Checked = True
                CurrentView.ExpandAllGroups()
            End If
        Else
            ' Card views have no groups to expand or collapse, so only a message is shown and no
            ' caption changes.
            MsgBox("This Feature is not applicable for CardView")
        End If
    End Sub
    Private Sub mnumultirow_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumultirow.ItemClick

        Call GridProperties(mnumultirow.Tag, mnumultirow.Down)
    End Sub
    Private Sub mnufullexpn_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnufullexpn.ItemClick
        ' Routed through GridProperties like the other check items. This is separate from
        ' mnufullcoll, which expands and collapses groups itself.
        Call GridProperties(mnufullexpn.Tag, mnufullexpn.Down)

    End Sub
    Private Sub mnuincsearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuincsearch.ItemClick
        Call GridProperties(mnuincsearch.Tag, mnuincsearch.Down)
    End Sub


    ''' <summary>
    ''' Sets both detail-zoom options on CurrentView together. For example, (True, False) allows
    ''' zooming into a detail but does not zoom automatically.
    ''' </summary>
    Private Sub SetZoom(ByVal allow As Boolean, ByVal autoZoom As Boolean)
        CurrentView.OptionsDetail.AllowZoomDetail = allow
        CurrentView.OptionsDetail.AutoZoomDetail = autoZoom
    End Sub
    ''' <summary>
    ''' Chooses a zoom mode by the pressed link's caption text, so renaming a link breaks the match.
    ''' An unmatched caption leaves the zoom options unchanged.
    ''' </summary>
    Private Sub navBarControl1_LinkPressed(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        Dim caption As String = e.Link.Item.Caption
        If caption = "Auto Zoom" Then
            SetZoom(True, True)
        ElseIf caption = "Manual Zoom" Then
            SetZoom(True, False)
        ElseIf caption = "No Zoom" Then
            SetZoom(False, False)
        End If
        ' Runs for every caption, matched or not, so all open details are closed after any link
        ' press.
        CurrentView.CollapseAllDetails()
    End Sub
    Private Sub NavBarItem1_LinkPressed(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        CurrentView.OptionsDetail.AllowZoomDetail = True
        CurrentView.OptionsDetail.AutoZoomDetail = True
    End Sub
    Private Sub NavBarItem2_LinkPressed(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        CurrentView.OptionsDetail.AllowZoomDetail = True
        CurrentView.OptionsDetail.AutoZoomDetail = False
    End Sub
    ''' <summary>
    ''' Only AllowZoomDetail is cleared. AutoZoomDetail keeps its previous value, unlike
    ''' SetZoom(False, False), which clears both.
    ''' </summary>
    Private Sub NavBarItem3_LinkPressed(ByVal sender As Object, ByVal e As NavBarLinkEventArgs)
        CurrentView.OptionsDetail.AllowZoomDetail = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause and an empty body, so clicking doesn't run anything here unless it is
    ''' wired elsewhere.
    ''' </summary>
    Private Sub mnualpha_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
    End Sub
    Private Sub mnusavelay_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnusavelay.ItemClick
        Dim filename As String
        ' The returned path goes straight to SaveLayoutToXml together with CurrentView, with no
        ' check for an empty result.
        filename = ShowSaveFileDialog("Xml Layout Save", "xml Layout File|*.xml")
        SaveLayoutToXml(filename, CurrentView)


    End Sub
    Private Sub mnurestorelay_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurestorelay.ItemClick
        ' The layout is restored only when the dialog returns OK and the file name is non-empty.
        Dim fileopen As New OpenFileDialog
        fileopen.Filter = "(*.xml)|*.xml"
        If fileopen.ShowDialog() = DialogResult.OK Then
            If fileopen.FileName <> "" Then
                ' Besides the file and CurrentView, the restore receives the shared connection
                ' Constant.mCn and AppMyQry.
                RestoreLayoutFromXmlFile(fileopen.FileName, CurrentView, Constant.mCn, AppMyQry)
            End If
        End If

    End Sub

    Private Sub mnucolcust_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucolcust.ItemClick
    End Sub
    ''' <summary>
    ''' Handles every advanced grid view first, then every plain grid view. A view that currently
    ''' shows children in its group panel has that option turned off and its details collapsed. Any
    ''' other view gets its group panel shown or hidden as the inverse of mnucomgroup.Down.
    ''' </summary>
    Private Sub mnucomgroup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucomgroup.ItemClick
        Dim count As Int16
        ' The loop runs from 0 to AdvGridCnt - 1, so a count of zero skips it. The Int16 counter
        ' limits either loop to at most 32767 views.
        For count = 0 To AdvGridCnt - 1
            If AdGridViews(count).OptionsView.ShowChildrenInGroupPanel = True Then
                AdGridViews(count).OptionsView.ShowChildrenInGroupPanel = False
                AdGridViews(count).CollapseAllDetails()
            Else
                AdGridViews(count).OptionsView.ShowGroupPanel = Not (mnucomgroup.Down)
            End If
        Next
        ' Same per-view rule for plain grid views, bounded by GridCnt.
        For count = 0 To GridCnt - 1
            If GridViews(count).OptionsView.ShowChildrenInGroupPanel = True Then
                GridViews(count).OptionsView.ShowChildrenInGroupPanel = False
                GridViews(count).CollapseAllDetails()
            Else
                GridViews(count).OptionsView.ShowGroupPanel = Not (mnucomgroup.Down)
            End If
        Next
        ' The message appears only when card views exist and there are no grid views of either
        ' kind. For example, CardCnt = 1, GridCnt = 0, AdvGridCnt = 0 shows the message and leaves
        ' MainView untouched.
        If CardCnt > 0 And GridCnt = 0 And AdvGridCnt = 0 Then
            MsgBox("This feature is not applicable for CardView")
        Else
            ' Otherwise MainView's group panel is forced visible, and its child display follows
            ' mnucomgroup.Down. This runs after the loops, so MainView ends in this state even if
            ' it is also among the arrays.
            MainView.OptionsView.ShowChildrenInGroupPanel = mnucomgroup.Down
            MainView.OptionsView.ShowGroupPanel = True
        End If

    End Sub
    Private Sub tborefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tborefresh.ItemClick
        ' When the level selector already shows "All", the grid is reloaded through RefreshGrid.
        ' Otherwise the selector is only reset to "All", and RefreshGrid is not called in that
        ' branch.
        If tboLevelNames.EditValue = "All" Then
            RefreshGrid()
        Else
            tboLevelNames.EditValue = "All"

        End If
    End Sub

End Class
