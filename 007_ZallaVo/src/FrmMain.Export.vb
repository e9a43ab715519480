' Builds the main grid's view for one report level and sends report content out to files, mail or
' the clipboard. CreateSaperateGrid finds the level row in dsRpt by its heading. It picks the
' matching table name from strid and rebuilds MyGrid with a view type chosen by that row's
' viewtype, bound to that table in dsleveldata. The three mail handlers write the grid to a temp
' file through ExportTo and pass its path to FrmEMail via Constant.goSvr.SendMailFile, deleting
' the file afterwards. MultiSelectRows copies selected rows of CurrentView as tab-separated text,
' and ExportReport saves the report's definitions and level data as two XML files with schema.
Imports System.IO
Imports Microsoft.Win32
Imports System.Xml

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds MyGrid for the level whose trimmed LevelHead equals tboname. Row index i selects
    ''' the level settings, and the position j whose strid entry equals that row's RptLevelId names
    ''' the table to bind. The form-level wait dialog dlg stays open until the end.
    ''' </summary>
    Private Sub CreateSaperateGrid(ByVal tboname As String)
        ' i and j start at 0 and keep that value when no match is found, so the first level row
        ' and strid(0) are then used.
        Dim i, j As Int16
        Dim cn As New OleDb.OleDbConnection
        Dim p, id As Int16
        Dim dsTmp As New DataSet
        dlg = New DevExpress.Utils.WaitDialogForm("Creating " & tboname & " View", "telleDor Reporting")

        ' Linear search that skips null headings; the first match wins, so duplicate headings
        ' resolve to the lowest row index.
        For p = 0 To dsRpt.Tables(tborptlevel).Rows.Count - 1
            If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(p).Item("LevelHead")) Then
                If tboname = Trim(dsRpt.Tables(tborptlevel).Rows(p).Item("LevelHead")) Then
                    i = p
                    Exit For
                End If
            End If
        Next
        If Not IsDBNull(dsRpt.Tables(tborptlevel).Rows(p).Item("RptLevelId")) Then
            ' The level row count also bounds this scan, so strid is read at positions 0 to
            ' Count-1. The stored id is trimmed before comparing: " 3 " matches an entry "3".
            For id = 0 To dsRpt.Tables(tborptlevel).Rows.Count - 1
                If strid(id) = Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId")) Then
                    j = id
                    Exit For
                End If
            Next
        End If

        ' The old data source and main view are detached before a view of a possibly different
        ' type is attached; ResumeLayout at the end pairs with this suspend.
        MyGrid.SuspendLayout()
        MyGrid.LevelDefaults.Clear()
        MyGrid.DataSource = Nothing
        MyGrid.ForceInitialize()

        MyGrid.MainView = Nothing

        ' With relations cleared, the bound table carries no master-detail links into the new
        ' view.
        dsleveldata.Relations.Clear()
        ' viewtype picks the view: 0 plain grid, 1 card view, 2 and 3 advanced banded grids; any
        ' other value assigns no view here.
        Select Case CInt(dsRpt.Tables(tborptlevel).Rows(i).Item("viewtype"))

            ' Each case uses the same order: set MainView, bind DataSource, create columns from
            ' the table, then let CreateStructure and CreateColumn apply the stored layout to
            ' those columns.
            Case 0
                Dim tempView As New DevExpress.XtraGrid.Views.Grid.GridView

                MyGrid.MainView = tempView
                MyGrid.DataSource = dsleveldata.Tables(strid(j))
                tempView.PopulateColumns(dsleveldata.Tables(strid(j)))
                AddHandler tempView.ShowGridMenu, AddressOf CurrentView_ShowGridMenu ' used to customize menu
                AddHandler tempView.FocusedColumnChanged, AddressOf CurrentView_FocusedColumnChanged  ' track selected columns
                AddHandler tempView.ShowCustomizationForm, AddressOf CurrentView_ShowCustomizationForm
                AddHandler tempView.HideCustomizationForm, AddressOf CurrentView_HideCustomizationForm
                AddHandler tempView.KeyDown, AddressOf CurrentView_KeyDown
                AddHandler tempView.CalcPreviewText, AddressOf CurrentView_CalcPreviewText
                ' CreateColumn's last two flags are False, False here, False, True for the card
                ' view and True, False for banded views; CreateStructure's last flag is True only
                ' for the card view.
                CreateStructure(tempView, Constant.goSvr.RptId, i, False)
                CreateColumn(tempView, dsleveldata, strid(j), Constant.goSvr.RptId, Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId")), False, False)
                tempView.OptionsView.ShowFooter = True
                tempView.OptionsView.ColumnAutoWidth = False
                tempView.OptionsBehavior.Editable = False
                tempView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
                tempView.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto

            Case 1
                ' The card view gets none of the menu, column, customization, key or preview
                ' handlers the grid views receive, and no footer or scroll settings.
                Dim CardView As New DevExpress.XtraGrid.Views.Card.CardView
                MyGrid.MainView = CardView
                MyGrid.DataSource = dsleveldata.Tables(strid(j))
                CardView.PopulateColumns(dsleveldata.Tables(strid(j)))
                CreateStructure(CardView, Constant.goSvr.RptId, i, True)
                CreateColumn(CardView, dsleveldata, strid(j), Constant.goSvr.RptId, Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId")), False, True)
                CardView.OptionsBehavior.Editable = False
            Case 2
                Dim adgrid As New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
                MyGrid.MainView = adgrid
                MyGrid.DataSource = dsleveldata.Tables(strid(j))
                adgrid.PopulateColumns(dsleveldata.Tables(strid(j)))
                AddHandler adgrid.ShowGridMenu, AddressOf CurrentView_ShowGridMenu ' used to customize menu
                AddHandler adgrid.FocusedColumnChanged, AddressOf CurrentView_FocusedColumnChanged
                AddHandler adgrid.ShowCustomizationForm, AddressOf CurrentView_ShowCustomizationForm
                AddHandler adgrid.HideCustomizationForm, AddressOf CurrentView_HideCustomizationForm
                AddHandler adgrid.KeyDown, AddressOf CurrentView_KeyDown
                AddHandler adgrid.CalcPreviewText, AddressOf CurrentView_CalcPreviewText
                CreateStructure(adgrid, Constant.goSvr.RptId, i, False)
                ' Bands are built between CreateStructure and CreateColumn. Apart from the view
                ' type and the banded flag, this is the only step that differs from case 0.
                CreateBands(adgrid, Constant.goSvr.RptId, Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId")))
                CreateColumn(adgrid, dsleveldata, strid(j), Constant.goSvr.RptId, Trim(dsRpt.Tables(tborptlevel).Rows(i).Item("RptLevelId")), True, False)
                adgrid.OptionsView.ShowFooter = True
                adgrid.OptionsView.ColumnAutoWidth = False
                adgrid.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
                adgrid.OptionsBehavior.Editable = False
                adgrid.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto

            Case 3
                Dim adgrid As New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
                MyGrid.MainView = adgrid
                MyGrid.DataSource = dsleveldata.Tables(strid(j))
                adgrid.PopulateColumns(dsleveldata.Tables(strid(j)))
                AddHandler adgrid.ShowGridMenu, AddressOf CurrentView_ShowGridMenu ' used to customize menu
                AddHandler adgrid.FocusedColumnChanged, AddressOf CurrentView_FocusedColumnChanged
                AddHandler adgrid.ShowCustomizationForm, AddressOf CurrentView_ShowCustomizationForm
                AddHandler adgrid.HideCustomizationForm, AddressOf CurrentView_HideCustomizationForm
                AddHandler adgrid.KeyDown, AddressOf CurrentView_KeyDown
                AddHandler adgrid.CalcPreviewText, AddressOf CurrentView_CalcPreviewText
                CreateStructure(adgrid, Constant.goSvr.RptId, i, False)
                ' This case reads the level id from row p, the heading search's loop index, where
                ' case 2 uses row i. The two name the same row whenever the search found a match.
                CreateBands(adgrid, Constant.goSvr.RptId, Trim(dsRpt.Tables(tborptlevel).Rows(p).Item("RptLevelId")))
                CreateColumn(adgrid, dsleveldata, strid(j), Constant.goSvr.RptId, Trim(dsRpt.Tables(tborptlevel).Rows(p).Item("RptLevelId")), True, False)
                adgrid.OptionsView.ShowFooter = True
                adgrid.OptionsView.ColumnAutoWidth = False
                adgrid.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
                adgrid.OptionsBehavior.Editable = False


                adgrid.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto

        End Select

        ' MenuApply runs after the new view is in place, then the grid refreshes before layout
        ' resumes.
        MenuApply()
        MyGrid.Refresh()
        MyGrid.RefreshDataSource()
        MyGrid.ResumeLayout()

        dlg.Close()

    End Sub

    ' functions for export
    ' ========================================================================
    Private Sub mnumailexcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumailexcel.ItemClick
        ' Emails the current grid as an Excel file built in the temp folder.
        Dim fname As String
        ' A file in the temp folder: id " R12 " gives "tmpR12.xls" there. An
        ' earlier file of that name is deleted so the export starts fresh.
        fname = IO.Path.GetTempPath() + "tmp" + Constant.goSvr.RptId.Trim + ".xls"
        If System.IO.File.Exists(fname) Then
            System.IO.File.Delete(fname)
        End If

        ' Yes passes True and No passes False to ExportTo; Cancel, or closing the box, returns
        ' before any file is written.
        Dim dlgResult As Object = MsgBox("Do you want to E-Mail Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
        If dlgResult = MsgBoxResult.Yes Or dlgResult = MsgBoxResult.No Then
            If dlgResult = MsgBoxResult.Yes Then
                ExportTo(New DevExpress.XtraExport.ExportXlsProvider(fname), True)
            Else
                ExportTo(New DevExpress.XtraExport.ExportXlsProvider(fname), False)
            End If
            ' FrmEMail reads the path from Constant.goSvr.SendMailFile. ShowDialog blocks, so the
            ' file is deleted only after the mail form closes.
            Constant.goSvr.SendMailFile = fname
            Dim MDlg As New FrmEMail
            MDlg.ShowDialog()

            System.IO.File.Delete(fname)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Excel handler, but written by the HTML provider to the same temp file name,
    ''' so each run removes a file left by either handler.
    ''' </summary>
    Private Sub mnumailhtml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumailhtml.ItemClick
        Dim fname As String
        fname = IO.Path.GetTempPath() + "tmp" + Constant.goSvr.RptId.Trim + ".xls"
        If System.IO.File.Exists(fname) Then
            System.IO.File.Delete(fname)
        End If

        Dim dlgResult As Object = MsgBox("Do you want to E-Mail Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
        If dlgResult = MsgBoxResult.Yes Or dlgResult = MsgBoxResult.No Then
            If dlgResult = MsgBoxResult.Yes Then
                ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(fname), True)
            Else
                ExportTo(New DevExpress.XtraExport.ExportHtmlProvider(fname), False)
            End If
            Constant.goSvr.SendMailFile = fname
            Dim MDlg As New FrmEMail
            MDlg.ShowDialog()

            System.IO.File.Delete(fname)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same flow again, written by the XML provider to the same temp file name.
    ''' </summary>
    Private Sub mnumailxml_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumailxml.ItemClick
        Dim fname As String
        fname = IO.Path.GetTempPath() + "tmp" + Constant.goSvr.RptId.Trim + ".xls"
        If System.IO.File.Exists(fname) Then
            System.IO.File.Delete(fname)
        End If

        Dim dlgResult As Object = MsgBox("Do you want to E-Mail Report with expanded group?", MsgBoxStyle.YesNoCancel, "Export Report")
        If dlgResult = MsgBoxResult.Yes Or dlgResult = MsgBoxResult.No Then
            If dlgResult = MsgBoxResult.Yes Then
                ExportTo(New DevExpress.XtraExport.ExportXmlProvider(fname), True)
            Else
                ExportTo(New DevExpress.XtraExport.ExportXmlProvider(fname), False)
            End If
            Constant.goSvr.SendMailFile = fname
            Dim MDlg As New FrmEMail
            MDlg.ShowDialog()

            System.IO.File.Delete(fname)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds tab-separated text: a header line of column captions, then one line per selected row.
    ''' Every field is followed by a tab and every line ends in LF. Columns A, B and one selected
    ''' row 1, 2 give "A⟶B⟶↵1⟶2⟶↵".
    ''' </summary>
    Private Sub MultiSelectRows()
        Dim strContents As String
        Dim oldCursor As Cursor

        ' Returns at once, without changing the cursor or the clipboard, when the view reports no
        ' selection array.
        If CurrentView.GetSelectedRows Is Nothing Then Exit Sub

        strContents = ""
        ' The previous cursor is saved so it can be restored once the text is on the clipboard.
        oldCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        For j As Integer = 0 To CurrentView.Columns.Count - 1
            strContents = strContents & CurrentView.Columns(j).Caption & ControlChars.Tab
        Next

        strContents = strContents & vbLf
        For j As Integer = 0 To CurrentView.SelectedRowsCount - 1
            For i As Integer = 0 To CurrentView.Columns.Count - 1
                ' GetSelectedRows gives row handles; the j-th handle names the row and the column
                ' object names the cell.
                strContents = strContents & CurrentView.GetRowCellValue(CurrentView.GetSelectedRows(j), CurrentView.Columns(i)) & ControlChars.Tab
            Next

            strContents = strContents & vbLf
        Next

        Clipboard.SetDataObject(strContents)
        Cursor.Current = oldCursor
    End Sub

    ''' <summary>
    ''' Nothing happens when RptId is empty, the dialog is cancelled or the chosen name does not end
    ''' in ".xml". "C:\r.xml" with RptId "R12" writes "C:\rR12.xml" for the definitions and
    ''' "C:\rR12data.xml" for the data.
    ''' </summary>
    Private Sub ExportReport()
        Dim ds As New DataSet
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        Dim strsql As String
        If Constant.goSvr.RptId <> "" Then
            dlg.Filter = "Xmlfiles (*.xml)|*.xml"
            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                'Report master, level, band and column definitions
                strsql = "Select * From " & tboRptMain & " Where Rptid = '" & Replace(Constant.goSvr.RptId, "'", "''") & "'"
                Constant.goCn.OpenRecordsetEditable(ds, strsql, Constant.mCn, tboRptMain)

                strsql = "Select * From " & tborptlevel & " Where Rptid = '" & Replace(Constant.goSvr.RptId, "'", "''") & "'"
                Constant.goCn.OpenRecordsetEditable(ds, strsql, Constant.mCn, tborptlevel)

                strsql = "Select * From " & tboRptBand & " Where Rptid= '" & Replace(Constant.goSvr.RptId, "'", "''") & "'"
                Constant.goCn.OpenRecordsetEditable(ds, strsql, Constant.mCn, tboRptBand)

                strsql = "Select * From " & tboRptCol & " where Rptid = '" & Replace(Constant.goSvr.RptId, "'", "''") & "'"
                Constant.goCn.OpenRecordsetEditable(ds, strsql, Constant.mCn, tboRptCol)
                If dlg.FileName.EndsWith(".xml") Then
                    ' The id goes in just before the last four characters, ".xml", and the changed
                    ' name is stored back in the dialog's FileName.
                    dlg.FileName = dlg.FileName.Insert(dlg.FileName.Length - 4, Constant.goSvr.RptId)
                    ds.WriteXml(dlg.FileName, XmlWriteMode.WriteSchema)

                    'extracting report data
                    strsql = dlg.FileName

                    ' The data file name comes from the id-bearing name, with "data" inserted
                    ' before ".xml".
                    strsql = strsql.Insert(strsql.Length - 4, "data")
                    ' Clearing relations means the data file holds no relations, and dsleveldata
                    ' stays without them afterwards.
                    dsleveldata.Relations.Clear()
                    dsleveldata.WriteXml(strsql, XmlWriteMode.WriteSchema)
                    MsgBox("Report Exported Successfully.", MsgBoxStyle.Information, "Export Successfully")
                End If
            End If
        End If
    End Sub

End Class
