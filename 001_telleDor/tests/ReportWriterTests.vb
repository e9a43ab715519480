' The report writer (frmReports, frmQueryEdit), a report it writes opened in ZallaVo from My Desk,
' report definition import/export (frmExportRep) and requests (frmNewRequest from My Desk), against
' the OneKey database and the user database of ReportData.sql (the data server of query 1, whose
' parameter is Region).
<Collection("UI")>
Public Class ReportWriterTests
    Public Sub New()
        ' Before each fact: load ReportData.sql into the local database as sa and wait for it to
        ' finish. Then register data server 1, query 1 (filtered on {Region}, quoted in the SQL),
        ' and parameter Region linked to query 1, and log in as Admin.
        Fresh()
        ' The script path sits in single quotes inside the bash -c command, so a path with spaces
        ' stays one file.
        Process.Start("bash", "-c ""mariadb -h 127.0.0.1 -P 3306 -u sa < '" & IO.Path.Combine(Root(), "001_telleDor", "tests", "ReportData.sql") & "'""").WaitForExit()
        Db("INSERT INTO DataServer (ServerID, ServerName, DomainID, ServerBackEnd, ServerPath) VALUES (1, 'Sample', 1, 9, 'TelleDorSample');" &
           "INSERT INTO query_info_master (qi_id, qi_name, qi_query, ServerId, DomainId) VALUES (1, 'Sales', 'SELECT Region, SaleDate, Amount, Paid FROM Sales WHERE Region = ''{Region}''', 1, 1);" &
           "INSERT INTO para_master (ParameterID, ParamName, ParamType, DomainID) VALUES (1, 'Region', 0, 1);" &
           "INSERT INTO para_query_master (QueryID, ParameterID) VALUES (1, 1)")
        Login("Admin", "admin").Close()
    End Sub

    Private Function Writer() As frmReports
        Dim f As New frmReports
        ' Shown without being modal, so the test keeps control and drives the form directly.
        f.Show()
        Return f
    End Function

    ' Closes a form and lets its closing messages run out: under Mono the first modal window
    ' opened after frmReports closes returns at once otherwise.
    Private Sub Shut(ByVal f As Form)
        f.Close()
        Application.DoEvents()
    End Sub

    ' The writer's data (its ds1).
    Private Function Data(ByVal f As frmReports) As DataSet
        Return GetType(frmReports).GetField("ds1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
    End Function

    ' Makes a row of the writer's data current, as a click on its node in the tree does.
    Private Sub Pick(ByVal f As frmReports, ByVal table As String, Optional ByVal index As Integer = 0)
        Dim t = GetType(frmReports)
        ' ShowDataInPanel is called after CurrentDataRow is set, so the panel shows this row.
        ' Later menu items attach new nodes under it.
        t.GetField("CurrentDataRow", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, Data(f).Tables(table).Rows(index))
        t.GetMethod("ShowDataInPanel", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)
    End Sub

    ' Answers a file dialog with a path, as typing it and pressing Save/Open does.
    Private Sub Choose(ByVal dialog As FileDialog, ByVal path As String)
        Dim bf = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' Both are private fields of FileDialog, reached by reflection. Text is set first, so the
        ' click on the save/open button takes that path.
        CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dialog), ComboBox).Text = path
        CType(GetType(FileDialog).GetField("openSaveButton", bf).GetValue(dialog), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub ReportWriter_NewDefinition_SavedToNineTablesAndReadBack()
        Dim f = Writer()
        ' Pick(RptMain) comes before comments, MIS summary and level so that each attaches to the
        ' report. The band follows the level just added, and Pick(RptLevel) comes before the
        ' column.
        f.miReport.PerformClick()
        f.txtRptHead.Text = "Sales by Month"
        f.btnRepApply.PerformClick()
        f.miParameter.PerformClick()
        f.txtParaName.Text = "Month"
        f.btnParaApply.PerformClick()
        Pick(f, "RptMain")
        f.miComments.PerformClick()
        f.txtRptComments.Text = "Monthly totals"
        f.btnRptCommApply.PerformClick()
        Pick(f, "RptMain")
        f.miMISSummary.PerformClick()
        f.txtCap.Text = "Totals"
        f.cboMISQueryID.SelectedIndex = 0
        f.btnMISSummaryApply.PerformClick()
        Pick(f, "RptMain")
        f.miLevel.PerformClick()
        f.cboQueryID.SelectedIndex = 0
        f.btnLevelApply.PerformClick()
        f.miBand.PerformClick()
        f.btnBandApply.PerformClick()
        Pick(f, "RptLevel")
        f.miColumn.PerformClick()
        f.txtColCaption.Text = "Amount"
        f.btnColApply.PerformClick()
        f.btnSave.PerformClick()
        ' One count per table. Style conditions are 0 because none were added.
        Assert.Equal({"Rows Affected" & vbCrLf & "Main : 1" & vbCrLf & "Comments : 1" & vbCrLf & "Level : 1" & vbCrLf & "Columns : 1" & vbCrLf & "Band : 1" & vbCrLf & "Style Conditions : 0" & vbCrLf & "MIS Summary : 1" & vbCrLf & "Parameter : 1"}, Messages)
        ' The first report is numbered 000001, and its creator gets ERP,VRP in RptURights.
        Assert.Equal("000001" & vbTab & "Sales by Month" & vbTab & "ERP,VRP", Db("SELECT m.RptID, m.RptHead, u.Rights FROM RptMain m JOIN RptURights u ON u.RptID = m.RptID"))
        ' CONCAT_WS joins single-row subqueries. The level is 000001, and the band carries the
        ' default name b1.
        Assert.Equal("Month|Monthly totals|Totals|000001|b1|Amount", Db("SELECT CONCAT_WS('|', (SELECT ParaName FROM RptPara), (SELECT Comments FROM RptComments), (SELECT Caption FROM RptMIS_Summary), (SELECT RptLevelId FROM RptLevel), (SELECT RptBandNm FROM RptBand), (SELECT ColCaption FROM RptColumn))"))
        Shut(f)
        Dim g = Writer()
        ' A new writer loads the saved report back and shows its heading.
        Assert.Equal(1, g.GridView1.RowCount)
        Assert.Equal("Sales by Month", g.txtRptHead.Text)
        Shut(g)
    End Sub

    ' Adds a level on a query and generates its columns through frmQueryEdit, as the user does
    ' (a Region parameter is answered North).
    Private Sub AddLevel(ByVal f As frmReports, ByVal query As Integer, Optional ByVal parentKey As String = "")
        ' With parentKey set, the new level hangs under level 000001, joined on the same field on
        ' both sides.
        Pick(f, "RptMain")
        f.miLevel.PerformClick()
        f.cboQueryID.SelectedValue = query
        ' Setting SelectedValue raises no Validated event, so it is raised by hand.
        Raise(f.cboQueryID, "Validated")
        If parentKey <> "" Then
            f.txtParentLevelID.Text = "000001"
            f.txtParentKeys.Text = parentKey
            f.txtChildKeys.Text = parentKey
        End If
        f.btnLevelApply.PerformClick()
        ' Set after Apply, so it only answers dialogs from the generation step. North fills an
        ' empty parameter box once. Tag works as a step counter on frmQueryEdit: Nothing becomes 1
        ' and runs the SQL; 1 with rows in the grid becomes 2 and generates and saves the columns.
        ' Each step therefore runs once.
        Answer = Function(w)
                     Dim p = TryCast(w, frmParamValue)
                     If p IsNot Nothing AndAlso p.txtParamVal.Text = "" Then
                         p.txtParamVal.Text = "North"
                         p.BeginInvoke(New Action(AddressOf p.btnOk.PerformClick))
                     End If
                     Dim q = TryCast(w, frmQueryEdit)
                     If q IsNot Nothing AndAlso q.Tag Is Nothing Then
                         q.Tag = 1
                         q.BeginInvoke(New Action(AddressOf q.btnExecuteSQL.PerformClick))
                     ElseIf q IsNot Nothing AndAlso q.Tag = 1 AndAlso q.GridView1.RowCount > 0 Then
                         q.Tag = 2
                         q.BeginInvoke(New Action(Sub()
                                                      q.btnGenRptCols.PerformClick()
                                                      q.btnSave.PerformClick()
                                                  End Sub))
                     End If
                     Return True
                 End Function
        f.btnGenCols.PerformClick()
    End Sub

    <Fact>
    Public Sub GenerateColumns_RunsLevelQueryWithParameter_AddsItsColumns_ThatASecondSaveUpdates()
        Dim f = Writer()
        f.miReport.PerformClick()
        f.txtRptHead.Text = "Sales"
        f.btnRepApply.PerformClick()
        AddLevel(f, 1)
        f.btnSave.PerformClick()
        Assert.Equal("Columns Created Successfully", Messages(0))
        ' One column per field of query 1, in select order, each with its generated ColumnType.
        Assert.Equal("Region C|SaleDate D|Amount N|Paid L", Db("SELECT GROUP_CONCAT(CONCAT(FieldName, ' ', ColumnType) ORDER BY RptColId SEPARATOR '|') FROM RptColumn"))
        ' In the same session: the rows the first save inserted hold what the server stored (ColPreview's default).
        Pick(f, "RptColumn")
        f.txtColCaption.Text = "Sales Region"
        f.btnColApply.PerformClick()
        f.btnSave.PerformClick()
        Assert.Contains("Columns : 1" & vbCrLf, Messages.Last)
        Assert.Equal("Sales Region", Db("SELECT ColCaption FROM RptColumn WHERE FieldName = 'Region'"))
        Shut(f)
    End Sub

    <Fact>
    Public Sub TwoLevelReportWithGeneratedColumns_OpensInZallaVoFromMyDesk()
        ' Query 2 lists the distinct regions for the master level. Query 3 lists all sales for the
        ' child level, linked on Region.
        Db("INSERT INTO query_info_master (qi_id, qi_name, qi_query, ServerId, DomainId) VALUES (2, 'Regions', 'SELECT DISTINCT Region FROM Sales', 1, 1), (3, 'All sales', 'SELECT Region, SaleDate, Amount FROM Sales', 1, 1)")
        Dim f = Writer()
        f.miReport.PerformClick()
        f.txtRptHead.Text = "Sales by Region"
        f.btnRepApply.PerformClick()
        AddLevel(f, 2)
        AddLevel(f, 3, "Region")
        f.miBand.PerformClick()
        f.btnBandApply.PerformClick()
        Pick(f, "RptMain")
        f.miComments.PerformClick()
        f.txtRptComments.Text = "All regions"
        f.btnRptCommApply.PerformClick()
        f.btnSave.PerformClick()
        Shut(f)
        Dim desk As New frmMainForm
        desk.Show()
        Raise(desk.imyReports, "LinkClicked")
        desk.lstView1.Items(0).Selected = True
        Raise(desk.lstView1, "DoubleClick")
        desk.lstView1.Items(0).Selected = True
        Raise(desk.lstView1, "Click")
        MyMain.ContextMenuStrip1.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "View Report").PerformClick()
        desk.Close()
        ' UserProf.Para holds the viewer's command line: ZallaVo.exe beside the application,
        ' followed by bracketed values. The test then loads the viewer assembly and sets those
        ' same values in its Constant fields.
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=000001][UserName=Admin][DomainID=1]", UserProf.Para)

        ' The viewer that telleDor's build puts beside it, given the values of that line.
        Dim tests As String = IO.Path.Combine(Root(), "001_telleDor", "tests") & "/"
        ' BaseDirectory minus the tests prefix is the relative build folder, reused under src. For
        ' example, a base of tests/bin/Debug/ gives src/bin/Debug/ZallaVo.exe.
        Dim viewer = Reflection.Assembly.LoadFrom(IO.Path.Combine(Root(), "001_telleDor", "src", AppDomain.CurrentDomain.BaseDirectory.Substring(tests.Length), "ZallaVo.exe"))
        Dim constant = viewer.GetType("ZallaVo.Constant")
        For Each v In New Dictionary(Of String, Object) From {{"gSvr", CByte(9)}, {"AppPath", "OneKey"}, {"AppExServerName", "localhost"}, {"AppRptId", "000001"}, {"AppUsernm", "Admin"}, {"AppDomainId", "1"}}
            constant.GetField(v.Key).SetValue(Nothing, v.Value)
        Next
        Dim shown As String = ""
        ' The viewer's Main runs on this thread. The timer polls every 250 ms for its visible main
        ' form, records the master row count, the first Region and that row's child count, and
        ' closes the form so Main returns. Any exception text is recorded in place of the values.
        Dim t As New Timer With {.Interval = 250}
        AddHandler t.Tick, Sub()
                               Dim m = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().FullName = "ZallaVo.FrmMain" AndAlso x.Visible)
                               If m Is Nothing Then Return
                               Try
                                   Dim master As DataTable = CObj(m.GetType().GetProperty("MyGrid", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(m)).DataSource
                                   shown = master.Rows.Count & " " & master.Rows(0)("Region") & " " & master.Rows(0).GetChildRows(master.ChildRelations(0)).Length
                               Catch ex As Exception
                                   shown = ex.Message
                               End Try
                               m.Close()
                           End Sub
        t.Start()
        viewer.GetType("ZallaVo.MyMain").GetMethod("Main").Invoke(Nothing, Nothing)
        t.Stop()
        ' Two regions in the master grid. The first is North, which has two child rows.
        Assert.Equal("2 North 2", shown)
        ' The first two entries are the generation messages, one for each AddLevel call.
        Assert.Equal({"Columns Created Successfully", "Columns Created Successfully", "Rows Affected" & vbCrLf & "Main : 1" & vbCrLf & "Comments : 1" & vbCrLf & "Level : 2" & vbCrLf & "Columns : 4" & vbCrLf & "Band : 1" & vbCrLf & "Style Conditions : 0" & vbCrLf & "MIS Summary : 0" & vbCrLf & "Parameter : 0", "File not found."}, Messages)
    End Sub

    <Fact>
    Public Sub ExportImport_DefinitionReimported_KeepsURights()
        ' URights starts as VRP. After the export, the head, URights and column 2 are changed in
        ' the database. The import restores the head, column 2 and the band, but keeps the changed
        ' URights ERP,VRP.
        Db("INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic, OwnerUser, URights) VALUES ('000007', 1, 'Stock', 0, 1, 1, 'VRP');" &
           "INSERT INTO RptLevel (RptID, RptLevelId, DomainID, LevelHead, QueryID) VALUES ('000007', '000001', 1, 'Items', 1);" &
           "INSERT INTO RptBand (RptID, RptLevelId, RptBandId, DomainID, RptBandNm) VALUES ('000007', '000001', 1, 1, 'b1');" &
           "INSERT INTO RptColumn (RptId, RptLevelId, RptColId, DomainID, FieldName) VALUES ('000007', '000001', 1, 1, 'Qty'), ('000007', '000001', 2, 1, 'Price')")
        ' A GUID in N format makes the temp name unique for each run.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "rw" & Guid.NewGuid().ToString("N") & ".xml")
        Dim f As New frmExportRep With {.PubImportExport = True}
        f.Show()
        f.cboReports.SelectedIndex = 0
        ' DialogForm is matched by type name. The path is chosen after the dialog starts, through
        ' BeginInvoke.
        Answer = Function(w)
                     If w.GetType().Name = "DialogForm" Then w.BeginInvoke(New Action(Sub() Choose(f.SaveFileDialog1, file)))
                     Return True
                 End Function
        f.btnOk.PerformClick()
        f.Close()
        Assert.Equal({"Report Exported Successfully!"}, Messages)
        Db("UPDATE RptMain SET RptHead = 'Changed', URights = 'ERP,VRP'; DELETE FROM RptColumn WHERE RptColId = 2")
        Dim g As New frmExportRep With {.PubImportExport = False}
        g.Show()
        Answer = Function(w)
                     If w.GetType().Name = "DialogForm" Then w.BeginInvoke(New Action(Sub() Choose(g.OpenFileDialog1, file)))
                     Return True
                 End Function
        ' Opens the file dialog that the Answer above fills in. The file is deleted before the
        ' asserts.
        g.cboReports.PerformButtonClick()
        g.btnOk.PerformClick()
        g.Close()
        IO.File.Delete(file)
        Assert.Equal("Report Imported Successfully", Messages.Last().Trim())
        Assert.Equal("Stock" & vbTab & "ERP,VRP" & vbTab & "Qty,Price" & vbTab & "b1", Db("SELECT RptHead, URights, (SELECT GROUP_CONCAT(FieldName ORDER BY RptColId) FROM RptColumn), (SELECT RptBandNm FROM RptBand) FROM RptMain"))
    End Sub

    <Fact>
    Public Sub Requests_NewRequestInOutboxAndInbox_OpeningItSetsStatus()
        Dim desk As New frmMainForm
        desk.Show()
        ' New mode with an empty purpose fills in and saves the request, raising KeyUp as if
        ' typed. Edit mode with status index 0 sets index 3 and saves. Opening from Inbox
        ' therefore stores Status 3.
        Answer = Function(w)
                     Dim r = TryCast(w, frmNewRequest)
                     If r IsNot Nothing AndAlso r.addNMode AndAlso r.txtRqstPurpose.Text = "" Then
                         r.txtRqstPurpose.Text = "Monthly stock"
                         r.txtRqustDesc.Text = "Stock per item and month"
                         r.cboPriority.SelectedIndex = 2
                         r.BeginInvoke(New Action(Sub()
                                                      Raise(r.txtRqustDesc, "KeyUp", New KeyEventArgs(Keys.K))
                                                      r.btnSave.PerformClick()
                                                  End Sub))
                     ElseIf r IsNot Nothing AndAlso Not r.addNMode AndAlso r.cboReqstStatus.SelectedIndex = 0 Then
                         r.cboReqstStatus.SelectedIndex = 3
                         r.BeginInvoke(New Action(AddressOf r.btnSave.PerformClick))
                     End If
                     Return True
                 End Function
        Raise(desk.iNewRequest, "LinkClicked")
        Raise(desk.iOutbox, "LinkClicked")
        ' Outbox shows the request's first five columns: purpose, user, status, kind and priority.
        Assert.Equal("Monthly stock|Admin|Not Started|New Report|High", String.Join("|", desk.lstView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(5).Select(Function(i) i.Text)))
        Raise(desk.iInbox, "LinkClicked")
        desk.lstView1.Items(0).Selected = True
        Raise(desk.lstView1, "Click")
        Raise(desk.lstView1, "DoubleClick")
        Assert.Equal("Monthly stock" & vbTab & "1" & vbTab & "1" & vbTab & "3", Db("SELECT Purpose, UserID, AssignTo, Status FROM RptRequest"))
        desk.Close()
    End Sub

    ' A report with one level (query 1) and one column, as the writer saves it.
    Private Sub SeedReport()
        ' One report, 000007, with level 000001 on query 1 and one column whose flags are all
        ' given.
        Db("INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic, OwnerUser) VALUES ('000007', 1, 'Stock', 0, 1, 1);" &
           "INSERT INTO RptLevel (RptID, RptLevelId, DomainID, LevelHead, QueryID) VALUES ('000007', '000001', 1, 'Items', 1);" &
           "INSERT INTO RptColumn (RptId, RptLevelId, RptColId, DomainID, FieldName, ColCaption, ColumnType, HeaderStyle, Style, ShowBtnMod, SortOrder, AutoFilldn, BestFit, colvisible, PivotArea, SummaryCatg, SummaryType, SummaryVariationType, GroupInterval) " &
           "VALUES ('000007', '000001', 1, 1, 'Qty', 'Qty', 'N', 1, 1, 0, 'N', 1, 0, 1, 1, 1, 1, 1, 1)")
    End Sub

    <Fact>
    Public Sub Close_WithUnsavedReport_OffersSave()
        Dim f = Writer()
        f.miReport.PerformClick()
        f.txtRptHead.Text = "Unsaved"
        f.btnRepApply.PerformClick()
        ' The unsaved heading brings the save prompt. The prompt is closed unanswered, the writer
        ' is disposed, and nothing is written.
        f.btnClose.PerformClick()
        Application.DoEvents()
        Assert.Equal({"Do you want to Save Changes ?"}, Messages)
        Assert.True(f.IsDisposed)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM RptMain"))
    End Sub

    <Fact>
    Public Sub Exit_WithReportCurrent_ClosesTheWriterOnly()
        SeedReport()
        Dim f = Writer()
        Pick(f, "RptMain")
        ' An exception raised while the form closes; run from telleDor's start, it ends the program.
        Dim failed As Threading.ThreadExceptionEventHandler = Sub(s, e) Messages.Add(e.Exception.Message)
        AddHandler Application.ThreadException, failed
        f.btnClose.PerformClick()
        RemoveHandler Application.ThreadException, failed
        Assert.True(f.IsDisposed)
        Assert.Empty(Messages)
    End Sub

    ' The dialog closed (Cancel) keeps the stored row; Yes writes the proposed change over it.
    <Theory>
    <InlineData(Nothing, "Theirs")>
    <InlineData("Yes", "Mine")>
    Public Sub Save_ReportChangedUnderneath_ShowsConcurrencyDialog(ByVal button As String, ByVal stored As String)
        SeedReport()
        Dim f = Writer()
        Pick(f, "RptMain")
        f.txtRptHead.Text = "Mine"
        f.btnRepApply.PerformClick()
        Db("UPDATE RptMain SET RptHead = 'Theirs'")
        ' Reply is Nothing (the dialog is closed) or Yes. The first message starts with the
        ' original record and contains the stored "Theirs". Either way the writer stays open.
        Reply = button
        f.btnSave.PerformClick()
        Assert.StartsWith("Original record in DataSet:", Messages(0))
        Assert.Contains("Theirs", Messages(0))
        Assert.Equal(stored, Db("SELECT RptHead FROM RptMain"))
        Assert.False(f.IsDisposed)
        Shut(f)
    End Sub

    ' Another session removed the report: the save says so and the edit stays to be saved again.
    <Fact>
    Public Sub Save_ReportRemovedUnderneath_SaysSoAndKeepsTheEdit()
        SeedReport()
        Dim f = Writer()
        Pick(f, "RptMain")
        f.txtRptHead.Text = "Mine"
        f.btnRepApply.PerformClick()
        ' The row is gone before the save. The edit "Mine" stays in ds1.
        Db("DELETE FROM RptMain")
        f.btnSave.PerformClick()
        Assert.Equal("The record no longer exists in the database.", Messages(0))
        Assert.Equal("Mine", Data(f).Tables("RptMain").Rows(0)("RptHead"))
        Shut(f)
    End Sub

    ' A report deleted here that another session changed: the conflict dialog shows, and Yes deletes it.
    <Fact>
    Public Sub Delete_ReportChangedUnderneath_ShowsConcurrencyDialog()
        SeedReport()
        Dim f = Writer()
        Pick(f, "RptMain")
        ' Yes answers the delete prompt. The database change comes after the delete and before the
        ' save, and Yes in the conflict dialog still removes the row.
        Reply = "Yes"
        f.btnDelete.PerformClick()
        Db("UPDATE RptMain SET RptHead = 'Theirs'")
        f.btnSave.PerformClick()
        Assert.Contains("Theirs", Messages.First(Function(m) m.StartsWith("Original record")))
        Assert.Equal("0", Db("SELECT COUNT(*) FROM RptMain"))
        Shut(f)
    End Sub

    ' The database refuses the new comment: the save fails and the comment stays in the writer.
    <Fact>
    Public Sub Save_CommentRefused_KeepsTheComment()
        SeedReport()
        ' The trigger refuses every insert into RptComments. It is dropped before the asserts, so
        ' it is gone even if one of them fails.
        Db("CREATE TRIGGER RefuseComment BEFORE INSERT ON RptComments FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'refused'")
        Dim f = Writer()
        Pick(f, "RptMain")
        f.miComments.PerformClick()
        f.txtRptComments.Text = "Monthly totals"
        f.btnRptCommApply.PerformClick()
        f.btnSave.PerformClick()
        Db("DROP TRIGGER RefuseComment")
        Assert.Contains("Save Failed!", Messages)
        Assert.Equal("Monthly totals", Data(f).Tables("RptComments").Rows(0)("Comments"))
        Shut(f)
    End Sub

    <Fact>
    Public Sub StyleConditionsAndSummary_OfColumn_SavedWithReport()
        SeedReport()
        Dim f = Writer()
        Pick(f, "RptColumn")
        ' PivotArea index 4 is set before Apply. Conditions get one row with Value1 100. The
        ' summary takes type index 1 with format #,##0, and both are stored with the column on
        ' save.
        f.cboPivotArea.SelectedIndex = 4
        Answer = Function(w)
                     Dim c = TryCast(w, frmStyleConditions)
                     If c IsNot Nothing AndAlso c.grdConditions.Rows.Count = 0 Then
                         c.BeginInvoke(New Action(Sub()
                                                      c.btnAdd.PerformClick()
                                                      c.grdConditions.Rows(0).Cells("Value1").Value = 100
                                                      c.btnOk.PerformClick()
                                                  End Sub))
                     End If
                     Dim d = TryCast(w, frmSummDet)
                     If d IsNot Nothing AndAlso d.cboSmyType.SelectedIndex = 0 Then
                         d.cboSmyType.SelectedIndex = 1
                         d.txtSmyDisplayFmt.Text = "#,##0"
                         d.BeginInvoke(New Action(AddressOf d.btnOk.PerformClick))
                     End If
                     Return True
                 End Function
        f.btnSetConditions.PerformClick()
        f.btnColApply.PerformClick()
        f.btnSummary.PerformClick()
        f.btnSave.PerformClick()
        ' The condition row is keyed to report 000007, column 1 and level 000001.
        Assert.Equal("1" & vbTab & "100" & vbTab & "1", Db("SELECT StyleId, Value1, IsCell FROM RptStyleConditions WHERE RptId = '000007' AND RptColId = 1 AND RptLevelId = '000001'"))
        Assert.Equal("S" & vbTab & "Qty" & vbTab & "#,##0", Db("SELECT SmyType, SmyFieldNm, SmyDisplayFmt FROM RptColumn"))
        Shut(f)
    End Sub

    <Fact>
    Public Sub Print_ReportList_PreviewWithPageHeader()
        SeedReport()
        Dim f = Writer()
        ' Print builds at least one page and shows the preview form, which is closed before the
        ' writer.
        f.btnPrint.PerformClick()
        Assert.True(f.PrintableComponentLink1.PrintingSystem.Pages.Count > 0)
        Assert.True(f.PrintableComponentLink1.PreviewFormEx.Visible)
        f.PrintableComponentLink1.PreviewFormEx.Close()
        Shut(f)
    End Sub

    <Fact>
    Public Sub Delete_ReportAnsweredYes_RemovedWithItsRowsOnSave()
        SeedReport()
        Dim f = Writer()
        Pick(f, "RptMain")
        ' Answers Yes to the delete prompt while the helpers' watch (which closes it unanswered) waits.
        Dim watch As Timer = GetType(Ui).GetField("_Watch", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        watch.Stop()
        Dim yes As New Timer With {.Interval = 10}
        AddHandler yes.Tick, Sub()
                                 For Each mb As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                     Dim b = mb.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Text = "Yes")
                                     If b IsNot Nothing Then b.PerformClick()
                                 Next
                             End Sub
        yes.Start()
        f.btnDelete.PerformClick()
        yes.Stop()
        watch.Start()
        f.btnSave.PerformClick()
        ' Saving after the delete removes the report together with its level and column rows.
        Assert.Equal("0|0|0", Db("SELECT CONCAT_WS('|', (SELECT COUNT(*) FROM RptMain), (SELECT COUNT(*) FROM RptLevel), (SELECT COUNT(*) FROM RptColumn))"))
        Shut(f)
    End Sub
End Class
