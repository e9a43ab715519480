' Handles the form's print, print-preview and HTML export menu items for the grid in MyGrid. Each
' print handler follows the same path: show a wait cursor and wait dialog, set print options on
' the views, then point PrintableComponentLink1 at MyGrid, build the document and either preview
' or print it. When GridDisplayTbName is "All", the options go to every advanced, grid and card
' view; otherwise they go only to CurrentView. The options must be set before CreateDocument,
' because the document is built from the views as they stand at that moment. Handlers that turn
' UsePrintStyles on also whiten four print styles of CurrentView, while handlers that turn it off
' print with the views' own appearance. The export handler takes its target file from goSvr or
' from a save dialog and passes an HTML provider to ExportTo.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraPrinting
Imports Microsoft.Win32
Imports DevExpress.XtraBars
Imports DevExpress.XtraExport
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a preview with print styles on and with white header, footer, group footer and group
    ''' row backgrounds. The old cursor is kept in acursor and restored at the end on both branches.
    ''' </summary>
    Private Sub mnubandw_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubandw.ItemClick
        Dim aStyle1 As ViewStyle
        Dim acursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        ' The wait dialog is stored in the shared dlg field and is closed near the end of the
        ' method, whichever branch runs.
        dlg = New DevExpress.Utils.WaitDialogForm("Generating Preview...", "telleDor Reporting")
        ' Int16 counters limit each loop to 32767 views. A count of zero gives an upper bound of
        ' -1, so that loop is skipped.
        Dim i As Int16
        ' With "All", every view in the three arrays is set, so master and detail views print
        ' alike. Any other value touches only CurrentView.
        If GridDisplayTbName = "All" Then
            For i = 0 To AdvGridCnt - 1
                ' PrintDetails and the two ExpandAll options make the printout include detail rows
                ' and all groups expanded, whatever is collapsed on screen.
                AdGridViews(i).OptionsPrint.PrintDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllGroups = True
                AdGridViews(i).OptionsPrint.UsePrintStyles = True
            Next
            For i = 0 To GridCnt - 1
                GridViews(i).OptionsPrint.PrintDetails = True
                GridViews(i).OptionsPrint.ExpandAllDetails = True
                GridViews(i).OptionsPrint.ExpandAllGroups = True
                GridViews(i).OptionsPrint.UsePrintStyles = True
            Next
            ' Card views get only the print-style switch. The detail and group options are set
            ' just for the two grid view arrays.
            For i = 0 To CardCnt - 1
                CardViews(i).OptionsPrint.UsePrintStyles = True
            Next
        Else
            CurrentView.OptionsPrint.UsePrintStyles = True
        End If


        ' CurrentView gets print styles on in both branches, since its PrintStyles are edited
        ' next.
        With CurrentView.OptionsPrint
            .UsePrintStyles = True
        End With
        ' Styles are looked up by name on CurrentView. The four BackColor assignments below change
        ' these style objects, which apply because UsePrintStyles is on.
        aStyle1 = CurrentView.PrintStyles("HeaderPanel")
        Dim aStyle2 As ViewStyle = CurrentView.PrintStyles("FooterPanel")

        Dim aStyle3 As ViewStyle = CurrentView.PrintStyles("GroupFooter")
        Dim aStyle4 As ViewStyle = CurrentView.PrintStyles("GroupRow")

        aStyle1.BackColor = Color.White
        aStyle2.BackColor = Color.White
        aStyle3.BackColor = Color.White
        aStyle4.BackColor = Color.White
        ' If the printing library is not available, no document is built and only a message is
        ' shown. The wait dialog is still closed afterward.
        If DevExpress.XtraPrinting.PrintHelper.IsPrintingAvailable Then
            PrintableComponentLink1.Component = MyGrid
            ' CreateDocument must run after the option changes above. ShowPreview then displays
            ' the pages that were built.
            PrintableComponentLink1.CreateDocument()
            PrintableComponentLink1.ShowPreview()

        Else
            MessageBox.Show(Me, "XtraPrinting Library is not found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dlg.Close()
        Cursor.Current = acursor
    End Sub

    ''' <summary>
    ''' Opens the print dialog with print styles turned off, so the views print with their on-screen
    ''' appearance. The wait dialog and cursor are reset inside each branch rather than once at the
    ''' end.
    ''' </summary>
    Private Sub mnuprintcolor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuprintcolor.ItemClick
        Dim acursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        dlg = New DevExpress.Utils.WaitDialogForm("Wait Printing...", "telleDor Reporting")
        Dim i As Int16
        If GridDisplayTbName = "All" Then
            For i = 0 To AdvGridCnt - 1
                AdGridViews(i).OptionsPrint.PrintDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllGroups = True
                AdGridViews(i).OptionsPrint.UsePrintStyles = False
            Next
            For i = 0 To GridCnt - 1
                GridViews(i).OptionsPrint.PrintDetails = True
                GridViews(i).OptionsPrint.ExpandAllDetails = True
                GridViews(i).OptionsPrint.ExpandAllGroups = True
                GridViews(i).OptionsPrint.UsePrintStyles = False
            Next
            For i = 0 To CardCnt - 1
                CardViews(i).OptionsPrint.UsePrintStyles = False
            Next
        Else
            ' Because print styles are off here, this handler does not change any print style
            ' colors.
            CurrentView.OptionsPrint.UsePrintStyles = False
        End If
        If PrintHelper.IsPrintingAvailable Then

            PrintableComponentLink1.Component = MyGrid
            PrintableComponentLink1.CreateDocument()
            ' PrintDlg lets the user choose a printer before printing. The wait dialog stays open
            ' until it returns.
            PrintableComponentLink1.PrintingSystem.PrintDlg()
            dlg.Close()
            Cursor.Current = acursor

        Else
            ' On this path the wait dialog is closed and the cursor restored before the message
            ' box appears.
            dlg.Close()
            Cursor.Current = acursor
            MessageBox.Show(Me, "XtraPrinting Library is not found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Prints straight to the default printer with no dialog, using print styles with white
    ''' backgrounds as the preview handlers do.
    ''' </summary>
    Private Sub mnuprintbw_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuprintbw.ItemClick
        Dim aStyle1 As ViewStyle
        Dim acursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        dlg = New DevExpress.Utils.WaitDialogForm("Wait Printing...", "telleDor Reporting")

        Dim i As Int16
        If GridDisplayTbName = "All" Then
            For i = 0 To AdvGridCnt - 1
                AdGridViews(i).OptionsPrint.PrintDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllGroups = True
                AdGridViews(i).OptionsPrint.UsePrintStyles = True
            Next
            For i = 0 To GridCnt - 1
                GridViews(i).OptionsPrint.PrintDetails = True
                GridViews(i).OptionsPrint.ExpandAllDetails = True
                GridViews(i).OptionsPrint.ExpandAllGroups = True
                GridViews(i).OptionsPrint.UsePrintStyles = True
            Next
            For i = 0 To CardCnt - 1
                CardViews(i).OptionsPrint.UsePrintStyles = True
            Next
        Else
            CurrentView.OptionsPrint.UsePrintStyles = True
        End If

        aStyle1 = CurrentView.PrintStyles("HeaderPanel")
        Dim aStyle2 As ViewStyle = CurrentView.PrintStyles("FooterPanel")

        Dim aStyle3 As ViewStyle = CurrentView.PrintStyles("GroupFooter")
        Dim aStyle4 As ViewStyle = CurrentView.PrintStyles("GroupRow")

        aStyle1.BackColor = Color.White
        aStyle2.BackColor = Color.White
        aStyle3.BackColor = Color.White
        aStyle4.BackColor = Color.White

        CurrentView.OptionsPrint.UsePrintStyles = True
        CurrentView.OptionsPrint.UsePrintStyles = True

        If DevExpress.XtraPrinting.PrintHelper.IsPrintingAvailable Then

            PrintableComponentLink1.Component = MyGrid
            PrintableComponentLink1.CreateDocument()

            ' Print sends the document without showing a printer dialog. The wait dialog is closed
            ' only after it returns.
            PrintableComponentLink1.PrintingSystem.Print()
        Else
            MessageBox.Show(Me, "XtraPrinting Library is not found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dlg.Close()
        Cursor.Current = acursor
    End Sub

    ''' <summary>
    ''' Follows the same steps as mnuprintcolor_ItemClick: print styles off, the print dialog shown,
    ''' and the wait dialog and cursor reset in each branch.
    ''' </summary>
    Private Sub mnuPrint1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPrint1.ItemClick
        Dim acursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        dlg = New DevExpress.Utils.WaitDialogForm("Wait Printing...", "telleDor Reporting")

        Dim i As Int16
        If GridDisplayTbName = "All" Then
            For i = 0 To AdvGridCnt - 1
                AdGridViews(i).OptionsPrint.PrintDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllGroups = True
                AdGridViews(i).OptionsPrint.UsePrintStyles = False
            Next
            For i = 0 To GridCnt - 1
                GridViews(i).OptionsPrint.PrintDetails = True
                GridViews(i).OptionsPrint.ExpandAllDetails = True
                GridViews(i).OptionsPrint.ExpandAllGroups = True
                GridViews(i).OptionsPrint.UsePrintStyles = False
            Next
            For i = 0 To CardCnt - 1
                CardViews(i).OptionsPrint.UsePrintStyles = False
            Next
        Else
            CurrentView.OptionsPrint.UsePrintStyles = False
        End If


        If DevExpress.XtraPrinting.PrintHelper.IsPrintingAvailable Then

            PrintableComponentLink1.Component = MyGrid
            PrintableComponentLink1.CreateDocument()
            PrintableComponentLink1.PrintingSystem.PrintDlg()
            dlg.Close()
            Cursor.Current = acursor
        Else
            dlg.Close()
            Cursor.Current = acursor
            MessageBox.Show(Me, "XtraPrinting Library is not found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Shows a preview as mnubandw_ItemClick does, with print styles on and white style
    ''' backgrounds. It also sets a page header and footer on the link before the document is built.
    ''' </summary>
    Private Sub mnuPrintPrv_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPrintPrv.ItemClick
        Dim aStyle1 As ViewStyle

        Dim acursor As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        dlg = New DevExpress.Utils.WaitDialogForm("Generating Preview...", "telleDor Reporting")

        Dim i As Int16
        If GridDisplayTbName = "All" Then
            For i = 0 To AdvGridCnt - 1
                AdGridViews(i).OptionsPrint.PrintDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllDetails = True
                AdGridViews(i).OptionsPrint.ExpandAllGroups = True
                AdGridViews(i).OptionsPrint.UsePrintStyles = True
            Next
            For i = 0 To GridCnt - 1
                GridViews(i).OptionsPrint.PrintDetails = True
                GridViews(i).OptionsPrint.ExpandAllDetails = True
                GridViews(i).OptionsPrint.ExpandAllGroups = True
                GridViews(i).OptionsPrint.UsePrintStyles = True
            Next
            For i = 0 To CardCnt - 1
                CardViews(i).OptionsPrint.UsePrintStyles = True
            Next
        Else
            CurrentView.OptionsPrint.UsePrintStyles = True

        End If

        CurrentView.OptionsPrint.UsePrintStyles = True
        aStyle1 = CurrentView.PrintStyles("HeaderPanel")
        Dim aStyle2 As ViewStyle = CurrentView.PrintStyles("FooterPanel")

        Dim aStyle3 As ViewStyle = CurrentView.PrintStyles("GroupFooter")
        Dim aStyle4 As ViewStyle = CurrentView.PrintStyles("GroupRow")


        aStyle1.BackColor = Color.White
        aStyle2.BackColor = Color.White
        aStyle3.BackColor = Color.White
        aStyle4.BackColor = Color.White

        If DevExpress.XtraPrinting.PrintHelper.IsPrintingAvailable Then

            ' The page header and footer are assigned before CreateDocument so that they become
            ' part of the built pages.
            PrintableComponentLink1.PageHeaderFooter = "ddf"
            PrintableComponentLink1.Component = MyGrid
            PrintableComponentLink1.CreateDocument()

            PrintableComponentLink1.ShowPreview()


        Else
            MessageBox.Show(Me, "XtraPrinting Library is not found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dlg.Close()
        Cursor.Current = acursor
    End Sub

    ''' <summary>
    ''' Exports the grid to HTML. The target is the path in goSvr.ExName when goSvr.FormatTyp is "1"
    ''' and that path is set; otherwise it is a file chosen in a save dialog.
    ''' </summary>
    Private Sub Mnuhtml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Mnuhtml.ItemClick
        Dim flg As Object
        Dim FileName1 As String
        Dim str As Object

        ' VB's And evaluates both sides. Any FormatTyp other than "1", or an empty ExName, falls
        ' through to the save dialog branch.
        If goSvr.FormatTyp = "1" And goSvr.ExName <> "" Then
            If goSvr.ExName <> "" Then

                ' email is set to False before each export in this handler.
                email = False
                ' The view type is compared by its full type name, so only an exact CardView skips
                ' the question. A card view is always exported with True and is not opened
                ' afterward.
                If MyGrid.MainView.GetType.ToString() <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    ' Yes exports with True, No exports with False, and Cancel returns without
                    ' exporting. flg is declared as Object, so its comparison with MsgBoxResult is
                    ' late bound.
                    flg = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If flg = MsgBoxResult.Yes Or flg = MsgBoxResult.No Then
                        If flg = MsgBoxResult.Yes Then
                            ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(goSvr.ExName), True)
                        Else
                            ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(goSvr.ExName), False)
                        End If

                        MsgBox("Report Exported Successfully")
                        ' OpenFile receives the same path that was just exported to.
                        OpenFile(goSvr.ExName)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(goSvr.ExName), True)
                    MsgBox("Report Exported Successfully")
                End If
            End If
        Else
            ' An empty result, such as from cancelling the dialog, ends the handler without
            ' exporting anything.
            FileName1 = ShowSaveFileDialog("HTML Document", "HTML Documents|*.html")
            If FileName1 <> "" Then
                email = False
                If MyGrid.MainView.GetType.ToString() <> "DevExpress.XtraGrid.Views.Card.CardView" Then
                    ' The same Yes, No and Cancel handling as the branch above applies, with the
                    ' chosen file name as the target.
                    str = MsgBox("Do you want to Export Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
                    If str = MsgBoxResult.Yes Or str = MsgBoxResult.No Then
                        If str = MsgBoxResult.Yes Then
                            ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(FileName1), True)
                        Else
                            ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(FileName1), False)
                        End If

                        MsgBox("Report Exported Successfully")
                        OpenFile(FileName1)
                    Else
                        Exit Sub
                    End If
                Else
                    ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(FileName1), True)
                    MsgBox("Report Exported Successfully")
                End If
            Else
                Exit Sub
            End If
        End If

    End Sub

End Class
