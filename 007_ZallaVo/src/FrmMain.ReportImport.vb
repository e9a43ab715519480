' Moves report definitions from XML files into the report tables, and writes the on-screen grid
' layout back to the column table. Importing reads an XML file that carries its own schema. It
' then settles a clash with an existing report id, either by deleting the old rows or by renaming
' the import. After that it copies the main, level, band and column rows into tables loaded
' through goCn and sends each one with DSUpdate. Saving the layout walks the report's levels in
' order, pairs each level with the next unused grid, banded or card view of the kind LevelSerial
' records, and copies width, grouping, visibility, order and summary settings into the column rows
' of goSvr.RptId. Both paths share the connection mCn and the table-name fields tboRptMain,
' tborptlevel, tboRptBand and tboRptCol.
Imports System.Data.OleDb
Imports System.Resources
Imports System.Xml
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a value for use inside single-quoted SQL and filter text: concatenating with an
    ''' empty string turns Nothing into an empty string, then each single quote is doubled, so it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        Return Replace(Value & "", "'", "''")
    End Function

#Region "Import Report"
    ''' <summary>
    ''' Imports one report from an XML file the user picks; only the first row of the main table is
    ''' treated as the report, and its Rptid keys all child rows. Any exception is shown in a
    ''' message box, and tables already written by DSUpdate before the failure stay written.
    ''' </summary>
    Private Sub ImportReport()
        Dim dsImport As New DataSet
        Dim DsIRpt As New DataSet
        Dim dsTemp As New DataSet
        Try
            Dim fd As New OpenFileDialog
            Dim ImportFile As String
            Dim StrSql As String
            Dim CallImportPro As Boolean
            Dim datafile As String
            Dim InRow, tInRow, nInRow As DataRow
            Dim NewRpId As String
            fd.Filter = "Xml files (*.xml)|*.xml"
            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ImportFile = fd.FileName
                ' ReadSchema applies the schema stored in the file, so the imported tables carry
                ' the column names and types that the later ImportRow calls copy into the database
                ' tables.
                dsImport.ReadXml(ImportFile, XmlReadMode.ReadSchema)
                'Create Datafile
                datafile = ImportFile.Insert(ImportFile.Length - 4, "data")

' Label target: after the user types a new report id, control jumps back here so the new id is
' checked against the database again before anything is written.
INSERTQRY:      goCn.OpenRecordsetEditable(DsIRpt, "Select * From " & tboRptMain, mCn, tboRptMain)
                ' An empty main table in the file skips the whole import without any message.
                If dsImport.Tables(tboRptMain).Rows.Count > 0 Then
                    Dim I As Integer
                    ' Scans every stored report for the imported Rptid; CallImportPro ends True
                    ' only on a match, and stays False when the table has no rows.
                    For I = 0 To DsIRpt.Tables(tboRptMain).Rows.Count - 1
                        If DsIRpt.Tables(tboRptMain).Rows(I).Item("Rptid") = dsImport.Tables(tboRptMain).Rows(0).Item("Rptid") Then
                            CallImportPro = True
                            Exit For
                        Else
                            CallImportPro = False
                        End If
                    Next
                    If CallImportPro = True Then
                        If MsgBox("There is same Report In the database." & Chr(10) & " Do you want to Overwrite  it", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            ' Overwrite removes the old report from all four tables before the
                            ' inserts below run; these deletes are executed at once and are not
                            ' undone if a later step throws.
                            StrSql = "Delete * From " & tboRptMain & " Where Rptid='" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'"
                            goCn.dbCmd(StrSql, mCn)
                            StrSql = "Delete * From " & tborptlevel & " Where Rptid='" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'"
                            goCn.dbCmd(StrSql, mCn)
                            StrSql = "Delete * From " & tboRptBand & " Where Rptid='" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'"
                            goCn.dbCmd(StrSql, mCn)
                            StrSql = "Delete * From " & tboRptCol & " Where Rptid='" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'"
                            goCn.dbCmd(StrSql, mCn)
                        Else
                            If MessageBox.Show("You want to change the Report Id ?", "Change ReportId", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ' InputBox returns an empty string both for a blank entry and for
                                ' Cancel, and both abort the import.
                                NewRpId = InputBox("Enter the New ReportId you Want.", "Enter ReportID")
                                If NewRpId = "" Then
                                    MsgBox("The Report Will not Imported Properlly", MsgBoxStyle.Critical, "Import Error")
                                    Exit Sub
                                End If
                                ' The new id is written into the main row and every child row, so
                                ' the four tables still join on the same Rptid once inserted.
                                dsImport.Tables(tboRptMain).Rows(0).Item("RptId") = NewRpId
                                If dsImport.Tables.Contains(tborptlevel) Then
                                    For Each tInRow In dsImport.Tables(tborptlevel).Rows
                                        tInRow("RptId") = NewRpId
                                    Next
                                End If
                                If dsImport.Tables.Contains(tboRptBand) Then
                                    For Each tInRow In dsImport.Tables(tboRptBand).Rows
                                        tInRow("RptId") = NewRpId
                                    Next
                                End If
                                If dsImport.Tables.Contains(tboRptCol) Then
                                    For Each tInRow In dsImport.Tables(tboRptCol).Rows
                                        tInRow("RptId") = NewRpId
                                    Next
                                End If
                                ' Clearing DsIRpt before the jump lets OpenRecordsetEditable
                                ' refill the main table without rows left over from the first
                                ' check.
                                DsIRpt.Clear()
                                GoTo INSERTQRY
                            End If
                            ' Declining both overwrite and rename leaves the database untouched.
                            MsgBox("The Report Will not Imported Properlly", MsgBoxStyle.Critical, "Import Error")
                            Exit Sub
                        End If
                    End If

                    ' All four tables are reloaded into one DataSet so each ImportRow target has
                    ' the database schema; ImportRow keeps each row's values and RowState from
                    ' dsImport.
                    DsIRpt.Clear()
                    goCn.OpenRecordsetEditable(DsIRpt, "Select * From " & tboRptMain, mCn, tboRptMain)
                    goCn.OpenRecordsetEditable(DsIRpt, "Select * From " & tborptlevel, mCn, tborptlevel)
                    goCn.OpenRecordsetEditable(DsIRpt, "Select * From " & tboRptBand, mCn, tboRptBand)
                    goCn.OpenRecordsetEditable(DsIRpt, "Select * From " & tboRptCol, mCn, tboRptCol)
                    'Import Main Report From The Ds and insert into database
                    InRow = dsImport.Tables(tboRptMain).Rows(0)
                    DsIRpt.Tables(tboRptMain).ImportRow(InRow)

                    ' Each DSUpdate call gets one table name and a select limited to the report's
                    ' Rptid; the main row is sent first, ahead of levels, bands and columns.
                    goCn.DSUpdate(DsIRpt, mCn, "Select * from " & tboRptMain & " where Rptid= '" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'", tboRptMain)

                    'Import Report Level from The Ds and inseet into database
                    If dsImport.Tables.Contains(tborptlevel) Then
                        For Each InRow In dsImport.Tables(tborptlevel).Rows
                            ' datafile is the chosen path with data inserted before its last four
                            ' characters, so C:\Rpt\Sales.xml gives C:\Rpt\Salesdata.xml; every
                            ' imported level gets that LDataPath and an LBackEnd of 6 before it is
                            ' copied.
                            InRow("LDataPath") = datafile
                            InRow("LBackEnd") = 6
                            DsIRpt.Tables(tborptlevel).ImportRow(InRow)
                        Next

                        goCn.DSUpdate(DsIRpt, mCn, "Select * from " & tborptlevel & " where Rptid= '" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'", tborptlevel)
                    End If
                    dsRpt.AcceptChanges()
                    'Import Report Band  from The Ds and inseet into database

                    If dsImport.Tables.Contains(tboRptBand) Then
                        ' Band rows are copied as they are in the file, apart from any renamed
                        ' Rptid.
                        For Each nInRow In dsImport.Tables(tboRptBand).Rows
                            DsIRpt.Tables(tboRptBand).ImportRow(nInRow)
                        Next
                        goCn.DSUpdate(DsIRpt, mCn, "Select * from " & tboRptBand & " where Rptid = '" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'", tboRptBand)
                    End If
                    dsRpt.AcceptChanges()
                    'Import Report Coulmn  from The Ds and inseet into database
                    If dsImport.Tables.Contains(tboRptCol) Then
                        ' Column rows likewise keep every stored setting from the file, including
                        ' width, order and summary fields.
                        For Each InRow In dsImport.Tables(tboRptCol).Rows
                            DsIRpt.Tables(tboRptCol).ImportRow(InRow)
                        Next
                        goCn.DSUpdate(DsIRpt, mCn, "Select * from " & tboRptCol & " where Rptid= '" & SqlText(dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")) & "'", tboRptCol)
                    End If

                    ' AcceptChanges after the last update marks the copied rows as unchanged in
                    ' DsIRpt.
                    DsIRpt.AcceptChanges()
                    MsgBox("Report Imported Successfully.", MsgBoxStyle.Information, "Import Successfully")
                    ' Setting goSvr.RptId before RefreshGrid makes the imported report the current
                    ' one when the grid is refreshed.
                    goSvr.RptId = dsImport.Tables(tboRptMain).Rows(0).Item("Rptid")
                    RefreshGrid()
                End If
            End If
        Catch ex As Exception
            MsgBox("Error = " & ex.Message & " And  Source =" & ex.Source, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
#End Region

#Region "Save Layout To DataBase"

    ''' <summary>
    ''' Copies the current layout of each displayed view back into the column rows of report
    ''' goSvr.RptId. RadId walks the levels, and GridIdx, AdvIdx and CardIdx are per-kind cursors
    ''' into GridViews, AdGridViews and CardViews that persist across outer iterations. Each level
    ''' therefore uses the next unused view of its kind: 0 grid, 2 or 3 banded, 1 card, as given by
    ''' LevelSerial(RadId, 1).
    ''' </summary>
    Private Sub SaveLayoutToDb()
        Dim OldCur As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim dsUpd As New DataSet
        Dim StrSqlMain As String
        Dim rowedit As DataRow
        Dim RadId, IdCnt, ColId As Int16
        Dim GridIdx, AdvIdx, CardIdx, StartRad As Int16
        Dim PRow As DataRow()
        ' Only the column rows of the current report are loaded; the same query is reused for the
        ' final update.
        StrSqlMain = "Select * from " & tboRptCol & " where Rptid ='" & SqlText(goSvr.RptId) & "'"
        goCn.OpenRecordsetEditable(dsUpd, StrSqlMain, mCn, tboRptCol)
        ' Example with RelationCnt 2 and level kinds 0, 2, 0: level 0 takes GridViews(0) and RadId
        ' becomes 1. The grid pass finds no more kind-0 levels, so the banded pass gives level 1
        ' AdGridViews(0) and RadId becomes 2. The step-back sets it to 1 and Next makes it 2, then
        ' level 2 takes GridViews(1), RadId reaches 3 and control jumps to SaveChanges.
        For RadId = 0 To RelationCnt
            StartRad = RadId
            For IdCnt = GridIdx To GridCnt - 1
                ' Several consecutive grid levels can be handled in one pass, because RadId
                ' advances after each match and the next IdCnt is tested against the new level.
                If LevelSerial(RadId, 1) = 0 And RadId <= RelationCnt Then
                    GridIdx = IdCnt + 1
                    For ColId = 0 To GridViews(IdCnt).Columns.Count - 1

                        ' Rows are matched by level id and the column's Name, not its FieldName; a
                        ' column with no stored row is not saved.
                        For Each rowedit In dsUpd.Tables(tboRptCol).Select("RptlevelId='" & LevelSerial(RadId, 0) & "' and ColName ='" & GridViews(IdCnt).Columns(ColId).Name & "'")
                            ' Width is written to both Width and minwidth.
                            rowedit("Width") = GridViews(IdCnt).Columns(ColId).Width
                            rowedit("minwidth") = GridViews(IdCnt).Columns(ColId).Width
                            ' GroupIndex is -1 for an ungrouped column, so the stored value is 0
                            ' when ungrouped and 1 for the first grouping level.
                            rowedit("GroupIndex") = GridViews(IdCnt).Columns(ColId).GroupIndex + 1

                            ' A negative VisibleIndex means the column is hidden; only visible
                            ' columns overwrite colorder, so a hidden grid column also keeps its
                            ' stored order.
                            If GridViews(IdCnt).Columns(ColId).VisibleIndex < 0 Then
                                rowedit("colvisible") = False
                            Else
                                rowedit("colvisible") = True
                            End If

                            If GridViews(IdCnt).Columns(ColId).VisibleIndex >= 0 Then
                                rowedit("colvisible") = True
                                rowedit("colorder") = GridViews(IdCnt).Columns(ColId).VisibleIndex
                            End If

                            ' Summary types map to one-letter codes: A average, C count, X max, M
                            ' min, S sum, N none; any other type leaves the row's summary fields
                            ' as they were. Every grid summary gets the display format #.00.
                            If GridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Average Then
                                rowedit("Smytype") = "A"
                                rowedit("smyfieldnm") = GridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf GridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count Then
                                rowedit("Smytype") = "C"
                                rowedit("smyfieldnm") = GridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf GridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max Then
                                rowedit("Smytype") = "X"
                                rowedit("smyfieldnm") = GridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf GridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Min Then
                                rowedit("Smytype") = "M"
                                rowedit("smyfieldnm") = GridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf GridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum Then
                                rowedit("Smytype") = "S"
                                rowedit("smyfieldnm") = GridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf GridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None Then
                                rowedit("Smytype") = "N"
                                rowedit("smyfieldnm") = GridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            End If
                        Next
                    Next
                    ' After a match RadId moves to the next level; once every level is handled,
                    ' the remaining passes are skipped.
                    RadId = RadId + 1
                    If RadId > RelationCnt Then
                        GoTo SaveChanges
                    End If
                End If
            Next

            For IdCnt = AdvIdx To AdvGridCnt - 1
                ' Level kinds 2 and 3 are both served from AdGridViews and share the AdvIdx
                ' cursor.
                If LevelSerial(RadId, 1) = 2 Or LevelSerial(RadId, 1) = 3 Then
                    AdvIdx = IdCnt + 1
                    For ColId = 0 To AdGridViews(IdCnt).Columns.Count - 1
                        For Each rowedit In dsUpd.Tables(tboRptCol).Select("RptlevelId='" & LevelSerial(RadId, 0) & "' and ColName ='" & AdGridViews(IdCnt).Columns(ColId).Name & "'")
                            rowedit("Width") = AdGridViews(IdCnt).Columns(ColId).Width
                            rowedit("minwidth") = AdGridViews(IdCnt).Columns(ColId).Width
                            rowedit("GroupIndex") = AdGridViews(IdCnt).Columns(ColId).GroupIndex + 1

                            If AdGridViews(IdCnt).Columns(ColId).VisibleIndex < 0 Then
                                rowedit("colvisible") = False
                            Else
                                rowedit("colvisible") = True
                            End If

                            ' Hidden banded columns keep their stored colorder.
                            If AdGridViews(IdCnt).Columns(ColId).VisibleIndex >= 0 Then
                                rowedit("colvisible") = True
                                rowedit("colorder") = AdGridViews(IdCnt).Columns(ColId).VisibleIndex
                            End If

                            If AdGridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Average Then
                                rowedit("Smytype") = "A"
                                rowedit("smyfieldnm") = AdGridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf AdGridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count Then
                                ' Banded count summaries use #0, while every other summary uses
                                ' #.00.
                                rowedit("Smytype") = "C"
                                rowedit("smyfieldnm") = AdGridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#0"
                            ElseIf AdGridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max Then
                                rowedit("Smytype") = "X"
                                rowedit("smyfieldnm") = AdGridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf AdGridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Min Then
                                rowedit("Smytype") = "M"
                                rowedit("smyfieldnm") = AdGridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf AdGridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum Then
                                rowedit("Smytype") = "S"
                                rowedit("smyfieldnm") = AdGridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            ElseIf AdGridViews(IdCnt).Columns(ColId).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.None Then
                                rowedit("Smytype") = "N"
                                rowedit("smyfieldnm") = AdGridViews(IdCnt).Columns(ColId).FieldName
                                rowedit("smydisplayfmt") = "#.00"
                            End If
                        Next
                    Next
                    RadId = RadId + 1
                    If RadId > RelationCnt Then
                        GoTo SaveChanges
                    End If
                End If
            Next

            ' Card levels use up a CardViews entry and advance RadId; the matching rows are
            ' collected in PRow, but none of their fields is changed.
            For IdCnt = CardIdx To CardCnt - 1
                If LevelSerial(RadId, 1) = 1 Then
                    CardIdx = IdCnt + 1
                    For ColId = 0 To CardViews(IdCnt).Columns.Count - 1
                        PRow = dsUpd.Tables(tboRptCol).Select("RptlevelId='" & LevelSerial(RadId, 0) & "' and ColName ='" & CardViews(IdCnt).Columns(ColId).Name & "'")
                    Next
                    RadId = RadId + 1
                    If RadId > RelationCnt Then
                        GoTo SaveChanges
                    End If
                End If
            Next
            ' A pass that consumed levels has already moved RadId on.
            If RadId > StartRad Then RadId = RadId - 1
        Next
' Reached either when the level loop ends or by jumping out once RadId passes RelationCnt.
SaveChanges:
        ' The database is written only when some row changed, and AcceptChanges afterwards clears
        ' the pending state.
        If dsUpd.HasChanges = True Then
            goCn.DSUpdate(dsUpd, mCn, StrSqlMain, tboRptCol)
            dsUpd.AcceptChanges()
        End If
        ' Restores the cursor saved on entry.
        System.Windows.Forms.Cursor.Current = OldCur
    End Sub


#End Region
End Class
