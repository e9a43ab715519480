Imports System.IO
Imports System.Threading
Imports ZallaVo

' One test per job of the viewer: report 900001 is opened as Admin through MyMain.Main (as in
' ReportTests), the job is run from the shown form's own menu items on its thread, and a timer on
' that thread answers the dialogs the job brings up before the viewer is closed.
Public Class JobTests
    Implements IClassFixture(Of SampleData)

    ''' <summary>
    ''' Creating the folder in the field initializer makes sure it exists before any test writes to
    ''' it; CreateDirectory does not fail when the folder is already there.
    ''' </summary>
    Private ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "zallavo-jobs")).FullName

    ' Runs job on the viewer. answer(dialog) may answer a dialog itself and return True; otherwise
    ' a message box gets Yes ("Do you want to open this file?" gets No) and other dialogs Cancel.
    ' Returns the texts of the message boxes and the captions of the other dialogs, in order.
    Private Function Run(ByVal job As Action(Of FrmMain), Optional ByVal answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        ' These locals are shared by the viewer thread's lambdas and this thread. seen keeps first
        ' sightings in order, handled holds the last time each dialog was answered, failure keeps
        ' the first exception caught, and started becomes True once the job has been queued. They
        ' are read only after Join.
        Dim seen As New List(Of String), handled As New Dictionary(Of Form, Date), failure As Exception = Nothing, started As Boolean
        ' The viewer runs on its own thread, so this thread can wait with a time limit instead of
        ' being stuck in the viewer's message loop when a dialog goes unanswered.
        Dim t As New Thread(Sub()
                                ' The Constant fields are set on the viewer thread before
                                ' MyMain.Main is called, so the viewer opens report 900001 for
                                ' Admin in domain 1 with the same settings that BatchExportTests
                                ' passes on the command line.
                                Constant.gSvr = 9
                                Constant.AppPath = "OneKey"
                                Constant.AppExServerName = "localhost"
                                Constant.AppRptId = "900001"
                                Constant.AppUsernm = "Admin"
                                Constant.AppDomainId = "1"
                                ' A Windows Forms timer ticks through the message loop of the
                                ' thread that created it. Each modal dialog runs a nested loop on
                                ' this same thread, so ticks keep arriving while a dialog is open.
                                ' The 200 ms interval sets how soon a dialog gets its answer.
                                Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                                AddHandler timer.Tick, Sub()
                                                           ' A dialog still open a second after its answer is answered again.
                                                           For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not TypeOf x Is FrmMain AndAlso (Not handled.ContainsKey(x) OrElse handled(x) < Now.AddSeconds(-1))).ToArray()
                                                               ' text is "" for any window that is not a message
                                                               ' box. That decides both what is logged and which
                                                               ' default answer is given.
                                                               Dim text = MessageOf(d)
                                                               ' Only the first sighting of a dialog is logged. A
                                                               ' dialog answered again is not listed twice. Message
                                                               ' boxes log their text and other dialogs log their
                                                               ' caption.
                                                               If Not handled.ContainsKey(d) Then seen.Add(If(text = "", d.Text, text))
                                                               ' The time is set again on every answer, which
                                                               ' restarts the one-second wait in the filter above.
                                                               handled(d) = Now
                                                               Dim dialog = d
                                                               ' The answer is queued instead of being run inside
                                                               ' Tick. Clicks that open or close forms then happen
                                                               ' after this handler has finished its loop over the
                                                               ' open dialogs.
                                                               d.BeginInvoke(New MethodInvoker(Sub()
                                                                                                   ' answer returning True means it has dealt with the
                                                                                                   ' dialog itself. False falls through to the default
                                                                                                   ' answer.
                                                                                                   If answer IsNot Nothing AndAlso answer(dialog) Then Return
                                                                                                   ' Default answers: a window with no message text
                                                                                                   ' gets Cancel, "Do you want to open…" gets No, and
                                                                                                   ' every other message box gets Yes. Setting
                                                                                                   ' DialogResult on a modal form closes it, so even an
                                                                                                   ' OK-only box such as "Report Exported Successfully"
                                                                                                   ' is dismissed.
                                                                                                   dialog.DialogResult = If(text = "", DialogResult.Cancel, If(text.StartsWith("Do you want to open"), DialogResult.No, DialogResult.Yes))
                                                                                               End Sub))
                                                           Next
                                                           ' started makes sure the job is queued only once, on
                                                           ' the first tick after a visible FrmMain exists,
                                                           ' which means the report has loaded and the form is
                                                           ' shown.
                                                           If started Then Return
                                                           Dim main = Application.OpenForms.OfType(Of FrmMain)().FirstOrDefault(Function(m) m.Visible)
                                                           If main Is Nothing Then Return
                                                           started = True
                                                           ' Run after this tick, so the timer keeps ticking in the job's dialogs.
                                                           main.BeginInvoke(New MethodInvoker(Sub()
                                                                                                  ' An exception from the job is stored rather than
                                                                                                  ' thrown. The viewer is still closed below, and Run
                                                                                                  ' reports the exception after Join together with the
                                                                                                  ' dialogs seen.
                                                                                                  Try
                                                                                                      job(main)
                                                                                                  Catch ex As Exception
                                                                                                      failure = ex
                                                                                                  End Try
                                                                                                  ' The viewer is closed after the job whether or not
                                                                                                  ' it threw; Join below waits for Main to return
                                                                                                  ' after this.
                                                                                                  main.Close()
                                                                                              End Sub))
                                                       End Sub
                                ' The timer starts before Main, so it is already ticking when Main
                                ' shows the viewer and any dialogs that come up while it loads.
                                timer.Start()
                                Try
                                    ' An exception from Main, such as one thrown while loading the
                                    ' report, is kept in failure the same way as one from the job.
                                    MyMain.Main()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                timer.Stop()
                            End Sub)
        ' Windows Forms and the clipboard need a single-threaded apartment. The clipboard calls in
        ' the copy tests would throw ThreadStateException on an MTA thread.
        t.SetApartmentState(ApartmentState.STA)
        ' As a background thread, a viewer that never closes does not keep the test process alive
        ' once Join has timed out.
        t.IsBackground = True
        t.Start()
        ' A hung viewer fails the test after 60 seconds instead of blocking the whole run.
        Assert.True(t.Join(TimeSpan.FromSeconds(60)), "the viewer did not close")
        ' If started is False, no visible FrmMain ever appeared, for example because Main returned
        ' or threw before showing the report.
        Assert.True(started, "the viewer did not show report 900001")
        ' The dialogs seen so far are joined with " | ", for example "job failed after Print |
        ' About", to show how far the job got before it threw.
        If failure IsNot Nothing Then Throw New Exception("job failed after " & String.Join(" | ", seen), failure)
        Return seen
    End Function

    ' The text of a message box; "" for other windows.
    Private Shared Function MessageOf(ByVal d As Form) As String
        ' Message boxes here are forms with a private msgbox_text field, which is read by
        ' reflection. ?. gives Nothing for any other form type, and & "" turns Nothing into "".
        Return d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(d) & ""
    End Function

    ' Types a path into a file dialog's name box and presses its Save/Open button.
    Private Shared Function ChooseFile(ByVal d As Form, ByVal file As String) As Boolean
        ' The file name box is taken to be the first DropDown-style combo box among the dialog's
        ' direct children. Dialogs without one, message boxes included, return False and so get
        ' the default answer.
        Dim names = d.Controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).ToArray()
        If names.Length = 0 Then Return False
        names(0).Text = file
        ' First throws if neither a Save nor an Open button is a direct child of the dialog.
        d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
        Return True
    End Function

    ' A button of a dialog, by its caption.
    Private Shared Sub Click(ByVal d As Form, ByVal caption As String)
        ' Unlike ChooseFile, this walks the whole control tree depth-first with an explicit stack,
        ' because a dialog's buttons can sit inside panels.
        Dim stack As New Stack(Of Control)(New Control() {d})
        While stack.Count > 0
            Dim c = stack.Pop()
            ' "&" is removed so that a mnemonic caption such as "&OK" matches "OK". PerformClick
            ' is called late-bound because ButtonBase itself does not declare it.
            If TypeOf c Is ButtonBase AndAlso c.Text.Replace("&", "") = caption Then CType(c, Object).PerformClick() : Return
            For Each k As Control In c.Controls
                stack.Push(k)
            Next
        End While
        Throw New Exception("no button " & caption & " on " & d.Text)
    End Sub

    ' Calls a control's protected On<Event> method, as a click on it would (the buttons of the
    ' hidden customization panel take no PerformClick).
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        ' The protected method is looked up by name and by e's type, with NonPublic and Instance,
        ' and then invoked. Example: "OnClick" with EventArgs.Empty, or "OnKeyDown" with a
        ' KeyEventArgs.
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    ' Runs a query on the database with the mariadb client and returns what it prints.
    Private Shared Function Sql(ByVal query As String) As String
        ' -N and -B print bare tab-separated values with no header, so a one-value query returns
        ' just that value after Trim, for example "240". The query sits inside double quotes and
        ' can hold several statements separated by ";".
        Dim p = Process.Start(New ProcessStartInfo("mariadb", "-h 127.0.0.1 -P 3306 -u sa -N -B OneKey -e """ & query & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is read to the end before WaitForExit, so a full pipe cannot stall the
        ' client.
        Dim output = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    <Fact>
    Public Sub ExportsHtmlExcelXmlAndTextWithTheGridsRows()
        ' The paths are listed in the same order as the menu items clicked below, so files(i)
        ' belongs to item i.
        Dim files = New String() {"r.html", "r.xls", "r.xml", "r.txt"}.Select(Function(n) Path.Combine(Dir, n)).ToArray()
        For Each f In files
            File.Delete(f)
        Next
        Dim i As Integer
        ' Each export's save dialog is answered while its PerformClick is still running. i
        ' therefore still holds the index of the item being clicked when answer picks files(i),
        ' and it is advanced only afterwards.
        Dim seen As List(Of String) = Run(Sub(m)
                           For Each item In New DevExpress.XtraBars.BarItem() {m.Mnuhtml, m.mnuxsl, m.mnuxml, m.mnutext}
                               item.PerformClick()
                               i += 1
                           Next
                       End Sub, Function(d) d.Text.StartsWith("Export To") AndAlso ChooseFile(d, files(i)))
        ' Every one of the four formats must contain the customer names from the grid's rows.
        For Each f In files
            Dim content = File.ReadAllText(f)
            Assert.Contains("Birch Supplies", content)
            Assert.Contains("Cedar Stores", content)
        Next
        ' Each export shows one success message, so exactly four are expected.
        Assert.Equal(4, seen.Where(Function(s) s = "Report Exported Successfully").Count())
    End Sub

    <Fact>
    Public Sub PrintPreviewDrawsThePageHeaderAndBandsAndPrintOffersThePrinters()
        Dim file = Path.Combine(Dir, "preview.txt")
        Dim seen = Run(Sub(m)
                           m.mnuPrintPrv.PerformClick()
                           ' The preview's printing system is exported to text before the preview
                           ' is closed, and that text is what the assertions below read.
                           m.PrintableComponentLink1.PrintingSystem.ExportToText(file)
                           m.PrintableComponentLink1.PrintingSystem.PreviewFormEx.Close()
                           m.mnuPrint1.PerformClick()
                       End Sub)
        ' Only the print dialog's caption is logged. It gets the default Cancel, so nothing is
        ' printed.
        Assert.Equal(New String() {"Print"}, seen.ToArray())
        Dim lines = IO.File.ReadAllLines(file)
        ' The page header is expected within the first two lines of the text export: the report
        ' title and "Page 1 of 1".
        Assert.Contains("Customer Orders", lines(0) & lines(1))
        Assert.Contains("Page 1 of 1", lines(0) & lines(1))
        Assert.Contains(lines, Function(l) l.Contains("Birch Supplies"))
        ' The Orders level's bands over their columns.
        Dim header = Array.FindIndex(lines, Function(l) l.Contains("Order No"))
        ' The line directly above the column header containing "Order No" must hold only the band
        ' captions, "Order" and then "Values".
        Assert.Matches("^\s*Order\s+Values\s*$", lines(header - 1))
    End Sub

    <Fact>
    Public Sub MailsTheExcelExportAsAnAttachment()
        Dim pickup = "/tmp/zallavo-mail-tests"
        ' The folder is emptied first, so the sent message can be read back as the only file in
        ' it.
        If Directory.Exists(pickup) Then Directory.Delete(pickup, True)
        Dim seen = Run(Sub(m) m.mnumailexcel.PerformClick(), Function(d)
                                                                  If Not TypeOf d Is FrmEMail Then Return False
                                                                  CType(d, FrmEMail).txtTo.Text = "manager@localhost"
                                                                  Click(d, "Send")
                                                                  Return True
                                                              End Function)
        Dim mail = IO.File.ReadAllText(Directory.GetFiles(pickup).Single())
        Assert.Contains("manager@localhost", mail)
        Assert.Contains("tmp900001.xls", mail)
        ' The temporary attachment must be gone from the temp folder once the mail has been sent.
        Assert.False(IO.File.Exists(Path.Combine(Path.GetTempPath(), "tmp900001.xls")))
    End Sub

    <Fact>
    Public Sub LayoutSavedToAFileIsRestored()
        Dim file = Path.Combine(Dir, "layout.xml")
        IO.File.Delete(file)
        Dim width As Integer
        Run(Sub(m)
                m.mnusavelay.PerformClick()
                ' The layout is saved while the width is still 200. The width is then changed to
                ' 50 and the layout restored from the same file, given by ChooseFile to both
                ' dialogs. The restored width must be 200 again.
                CType(m.MyGrid.MainView, Object).Columns.ColumnByFieldName("CustomerName").Width = 50
                m.mnurestorelay.PerformClick()
                width = CType(m.MyGrid.MainView, Object).Columns.ColumnByFieldName("CustomerName").Width
            End Sub, Function(d) ChooseFile(d, file))
        Assert.Equal(200, width)
    End Sub

    <Fact>
    Public Sub LayoutSavedToTheDatabaseKeepsTheColumnWidth()
        Run(Sub(m)
                CType(m.MyGrid.MainView, Object).Columns.ColumnByFieldName("CustomerName").Width = 240
                m.tbrsavelayout.PerformClick()
            End Sub)
        ' The CustomerName column is stored as ColName "CCustomerName" in RptColumn, and -N -B
        ' returns its width as the text "240".
        Assert.Equal("240", Sql("Select Width From RptColumn Where RptId = '900001' And ColName = 'CCustomerName'"))
    End Sub

    <Fact>
    Public Sub DefinitionExportedIsImportedUnderANewId()
        Dim file = Path.Combine(Dir, "def.xml")
        ' All rows of report 900009 are removed from the four tables first, so every run imports
        ' into an id that starts out empty.
        Sql("Delete From RptColumn Where RptId = '900009'; Delete From RptBand Where RptId = '900009'; Delete From RptLevel Where RptId = '900009'; Delete From RptMain Where RptId = '900009'")
        Dim rows As Integer
        Dim seen = Run(Sub(m)
                           m.mnurptexport.PerformClick()
                           ' The export has already returned by this point. The import dialog is
                           ' answered with def900001.xml rather than the def.xml chosen for the
                           ' export, since the exported files carry the report id, as the check on
                           ' def900001data.xml shows.
                           file = Path.Combine(Dir, "def900001.xml")
                           m.mnurptimport.PerformClick()
                           rows = CType(m.MyGrid.DataSource, DataTable).Rows.Count
                       End Sub, Function(d)
                                    ' The id prompt gets the new id 900009 and "There is same
                                    ' Report" is answered No. Any other dialog goes to ChooseFile,
                                    ' which returns False when the dialog has no name box, so that
                                    ' dialog gets the default answer.
                                    If d.Text = "Enter ReportID" Then
                                        d.Controls.OfType(Of TextBox)().First().Text = "900009"
                                        Click(d, "OK")
                                        Return True
                                    End If
                                    If MessageOf(d).StartsWith("There is same Report") Then d.DialogResult = DialogResult.No : Return True
                                    Return ChooseFile(d, file)
                                End Function)
        Assert.True(IO.File.Exists(Path.Combine(Dir, "def900001data.xml")))
        Assert.Contains("Report Imported Successfully.", seen)
        ' The imported definition must bring both of the report's levels under the new id, and the
        ' grid must show the 3 master rows.
        Assert.Equal("2", Sql("Select Count(*) From RptLevel Where RptId = '900009'"))
        Assert.Equal(3, rows)
    End Sub

    ''' <summary>
    ''' rows is filled through the local count, because a VB lambda cannot capture a ByRef
    ''' parameter. It holds the main view's RowCount after the search dialog has been filled in with
    ''' the text and the CustomerName column and then clicked.
    ''' </summary>
    Private Function Search(ByVal text As String, ByRef rows As Integer) As List(Of String)
        Dim count As Integer
        Dim seen = Run(Sub(m)
                           m.mnusearch.PerformClick()
                           count = CType(m.MyGrid.MainView, Object).RowCount
                       End Sub, Function(d)
                                    If Not TypeOf d Is FrmSearch Then Return False
                                    CType(d, FrmSearch).txtSearch.Text = text
                                    CType(d, FrmSearch).cbocolumnname.Text = "CustomerName"
                                    Click(d, "Search")
                                    Return True
                                End Function)
        rows = count
        Return seen
    End Function

    <Fact>
    Public Sub SearchFiltersTheRowsHoldingTheText()
        Dim rows As Integer
        Dim seen = Search("Birch Supplies", rows)
        Assert.DoesNotContain("No Record Found", seen)
        Assert.Equal(1, rows)
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchSaysSoAndShowsAllRows()
        Dim rows As Integer
        Dim seen = Search("Nobody", rows)
        Assert.Contains("No Record Found", seen)
        ' When nothing matches, the message is shown and the filter is not applied, so more than
        ' one row stays visible.
        Assert.True(rows > 1)
    End Sub

    <Fact>
    Public Sub HiddenToolBarButtonAndViewMenuToggleTheGroupPanelAndFooter()
        Dim panel, footer As Boolean
        Run(Sub(m)
                ' Pushed is set to False before the toolbar's OnButtonClick is raised, matching
                ' the state a real click leaves the button in. The toolbar is hidden, so it cannot
                ' be clicked.
                m.tbrgrouppanel.Pushed = False
                Raise(m.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(m.tbrgrouppanel))
                panel = CType(m.MyGrid.MainView, Object).OptionsView.ShowGroupPanel
                m.mnusummary.PerformClick()
                footer = CType(m.MyGrid.MainView, Object).OptionsView.ShowFooter
            End Sub)
        Assert.False(panel)
        ' The summary menu item is expected to turn the footer on.
        Assert.Equal(True, footer)
    End Sub

    <Fact>
    Public Sub SingleLevelShowsThatLevelAloneAndRefreshBringsAllBack()
        Dim alone, all As String
        Run(Sub(m)
                m.tboLevelNames.EditValue = "Orders"
                m.btnShowLevel.PerformClick()
                ' Stored as "rows:levels". Orders alone gives 5 rows and no child levels; after
                ' the refreshes the grid is back to "3:1", with 3 master rows and 1 child level.
                alone = CType(m.MyGrid.DataSource, DataTable).Rows.Count & ":" & m.MyGrid.LevelDefaults.Count
                m.tborefresh.PerformClick()
                m.tborefresh.PerformClick()
                all = CType(m.MyGrid.DataSource, DataTable).Rows.Count & ":" & m.MyGrid.LevelDefaults.Count
            End Sub)
        Assert.Equal("5:0", alone)
        Assert.Equal("3:1", all)
    End Sub

    <Fact>
    Public Sub AutoFilterRowIsShownWhenTicked()
        Dim shown As Boolean
        Run(Sub(m)
                ' The tick is set before OnClick is raised, so the button sees the row filter as
                ' ticked.
                m.chkRowFilter.Checked = True
                Raise(m.btnRowFilter, "OnClick", EventArgs.Empty)
                shown = CType(m.MyGrid.MainView, Object).OptionsView.ShowAutoFilterRow
            End Sub)
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub StyleConditionAddedInTheEditorColoursTheColumn()
        Dim condition As String = ""
        Run(Sub(m)
                m.cboStyleCondition.EditValue = "Balance"
                Raise(m.btnStyleConditions, "OnClick", EventArgs.Empty)
                ' The editor added a single condition (Greater than 300, yellow back colour) to
                ' the Balance column chosen in cboStyleCondition, and FormatConditions(0) is taken
                ' to be that condition.
                Dim c = CType(m.MyGrid.MainView, Object).FormatConditions(0)
                condition = c.Condition.ToString() & ":" & c.Value1 & ":" & c.Appearance.BackColor.Name & ":" & c.Column.FieldName
            End Sub, Function(d)
                         If Not TypeOf d Is ConditionsEditor Then Return False
                         Dim ce = CType(d, ConditionsEditor)
                         ce.sbAdd.PerformClick()
                         ce.icbCondition.EditValue = DevExpress.XtraGrid.FormatConditionEnum.Greater
                         ce.seValue1.EditValue = 300
                         ce.ColorBack.EditValue = Drawing.Color.Yellow
                         ce.btnApply.PerformClick()
                         ce.btnexit.PerformClick()
                         Return True
                     End Function)
        Assert.Equal("Greater:300:Yellow:Balance", condition)
    End Sub

    <Fact>
    Public Sub FormulaColumnFromTheFormulaDialogIsAddedToTheGrid()
        Dim value As Object = Nothing
        Run(Sub(m)
                ' txtName gives the new column's name. txtbtnFormula opens the formula dialog,
                ' which is answered with "Balance * 2", and btnFormula adds the column.
                m.txtName.Text = "Twice"
                Raise(m.txtbtnFormula, "OnClick", EventArgs.Empty)
                Raise(m.btnFormula, "OnClick", EventArgs.Empty)
                Dim row = CType(m.MyGrid.DataSource, DataTable).Select("CustomerID = 1")(0)
                value = CType(m.MyGrid.MainView, Object).Columns.ColumnByFieldName("Twice").Caption & ":" & row("Twice")
            End Sub, Function(d)
                         If Not TypeOf d Is frmFormulaColumn Then Return False
                         CType(d, frmFormulaColumn).txtFormula.Text = "Balance * 2"
                         CType(d, frmFormulaColumn).btnOk.PerformClick()
                         Return True
                     End Function)
        ' The caption is upper-cased to "TWICE". The value 2401.00 means customer 1 has a balance
        ' of 1200.50, since 1200.50 × 2 = 2401.00.
        Assert.Equal("TWICE:2401.00", value)
    End Sub

    <Fact>
    Public Sub ColumnMenuFreezesTheColumnAndOpensItsCustomization()
        Dim fixedStyle As String = "", picked As String = ""
        Run(Sub(m)
                Dim view As Object = m.MyGrid.MainView
                view.FocusedColumn = view.Columns.ColumnByFieldName("CustomerName")
                Dim menu As New DevExpress.XtraGrid.Menu.GridViewColumnMenu(view, view.FocusedColumn)
                ' The menu is passed through the view's private RaiseShowGridMenu, so the viewer's
                ' grid-menu handling adds its own items. Those items are then found by caption and
                ' run with OnClick.
                view.GetType().GetMethod("RaiseShowGridMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(view, New Object() {New DevExpress.XtraGrid.Views.Grid.GridMenuEventArgs(menu)})
                menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem)().First(Function(x) x.Caption = "Column Freezing").OnClick()
                fixedStyle = view.FocusedColumn.Fixed.ToString()
                menu.Items.Cast(Of DevExpress.Utils.Menu.DXMenuItem)().First(Function(x) x.Caption = "Column Customization").OnClick()
            End Sub, Function(d)
                         If Not TypeOf d Is FrmColCust Then Return False
                         picked = CType(d, FrmColCust).cbocol.Text & ":" & CType(d, FrmColCust).cbooparator.Text
                         d.Close()
                         Return True
                     End Function)
        Assert.Equal("Left", fixedStyle)
        ' The customization dialog must open with the focused column's caption and the operator
        ' "Equal" already chosen. It is closed without being applied.
        Assert.Equal("Customer:Equal", picked)
    End Sub

    <Fact>
    Public Sub ExportSelectedRowsCopiesThemWithTheCaptions()
        Dim copied As String = "", second As String = "", third As String = ""
        Run(Sub(m)
                Dim view As Object = m.MyGrid.MainView
                ' Rows 0 and 2 are selected and row 1 is not, so row 1's customer must be missing
                ' from the copy. The clipboard is set to "-" first so that stale contents cannot
                ' pass the checks.
                view.OptionsSelection.MultiSelect = True
                view.SelectRow(0)
                view.SelectRow(2)
                second = view.GetRowCellValue(1, view.Columns.ColumnByFieldName("CustomerName"))
                third = view.GetRowCellValue(2, view.Columns.ColumnByFieldName("CustomerName"))
                Clipboard.SetText("-")
                m.mnuexportrows.PerformClick()
                copied = Clipboard.GetText()
            End Sub)
        ' The copy begins with a header line of column captions separated by tabs.
        Assert.StartsWith("Customer No" & vbTab & "Customer" & vbTab, copied)
        Assert.Contains("Alder Trading", copied)
        Assert.Contains(third, copied)
        Assert.DoesNotContain(second, copied)
    End Sub

    <Fact>
    Public Sub SummaryAndCommentsPanelsFollowTheirToolbarChecks()
        Dim states As New List(Of String)
        Run(Sub(m)
                For i As Integer = 1 To 2
                    m.chkSummary.PerformClick()
                    m.chkcomments.PerformClick()
                    ' One state is recorded per pass, and both checks are clicked in each pass.
                    ' The two passes must produce one all-on state and one all-off state, in
                    ' either order.
                    states.Add(m.chkSummary.Checked & ":" & m.DockPanel1.Visible & ":" & m.chkcomments.Checked & ":" & m.DockPanel2.Visible)
                Next
            End Sub)
        Assert.Contains("True:True:True:True", states)
        Assert.Contains("False:False:False:False", states)
    End Sub

    <Fact>
    Public Sub AboutShowsItsBoxAndExitClosesTheViewer()
        Dim open As Boolean = True, shown As String = ""
        Dim seen = Run(Sub(m)
                           ' BarButtonItem23 opens the About box, which answer reads and closes
                           ' with OK. btnexit then closes the viewer, so Visible must be False.
                           m.BarButtonItem23.PerformClick()
                           m.btnexit.PerformClick()
                           open = m.Visible
                       End Sub, Function(d)
                                    shown = CType(d, frmAboutUs).lblProduct.Text
                                    Click(d, "OK")
                                    Return True
                                End Function)
        Assert.Equal(New String() {"About"}, seen.ToArray())
        ' The About label follows the assembly name and version.
        Assert.Equal("ZallaVo 1.0.0.0", shown)
        Assert.False(open)
    End Sub

    <Fact>
    Public Sub IntervalGroupingGroupsTheOrderDatesByMonth()
        Dim caption As String = "", interval As String = ""
        Run(Sub(m)
                Dim master As Object = m.MyGrid.MainView
                ' Expanding the first master row brings the Orders detail view into Views. It is
                ' found by the name "000002", the RptLevelId that CreateStructure gives a level's
                ' view.
                master.SetMasterRowExpanded(master.GetRowHandle(0), True)
                Dim orders As Object = m.MyGrid.Views.Cast(Of Object)().First(Function(v) v.Name = "000002")
                orders.Columns.ColumnByFieldName("OrderDate").GroupIndex = 0
                ' The level, the date field and the DateMonth interval are chosen in the combos
                ' before the button's OnClick is raised. The button then renames the column with
                ' the interval, giving "OrderDate(Month)", and sets its GroupInterval.
                m.cboLevelIntervalGrouping.SelectedIndex = 1
                m.cboDateField.EditValue = "OrderDate"
                m.cboGroupinterval.SelectedItem = m.cboGroupinterval.Properties.Items.Cast(Of Object)().First(Function(x) x.ToString() = "DateMonth")
                Raise(m.btnIntervalGrouping, "OnClick", EventArgs.Empty)
                caption = orders.Columns.ColumnByFieldName("OrderDate").Caption
                interval = orders.Columns.ColumnByFieldName("OrderDate").GroupInterval.ToString()
            End Sub)
        Assert.Equal("OrderDate(Month)", caption)
        Assert.Equal("DateMonth", interval)
    End Sub

    <Fact>
    Public Sub SkinMenuSetsTheChosenSkin()
        Dim skin As String = ""
        Run(Sub(m)
                ' The last "Skin: " item is clicked. The active skin name with the prefix added,
                ' the item's caption and iPaintStyle1's caption must then all be the same text.
                Dim item = m.BarManager1.Items.Cast(Of DevExpress.XtraBars.BarItem)().Last(Function(x) x.Caption.StartsWith("Skin: "))
                item.PerformClick()
                skin = "Skin: " & DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName & "|" & item.Caption & "|" & m.iPaintStyle1.Caption
            End Sub)
        Dim parts = skin.Split("|"c)
        Assert.Equal(parts(1), parts(0))
        Assert.Equal(parts(1), parts(2))
    End Sub

    <Fact>
    Public Sub CtrlCOnTheFormCopiesTheSelectedRows()
        Dim copied As String = ""
        Run(Sub(m)
                Dim view As Object = m.MyGrid.MainView
                view.OptionsSelection.MultiSelect = True
                view.SelectRow(0)
                Clipboard.SetText("-")
                ' Ctrl+C is sent to the form's own OnKeyDown rather than to the grid, and selected
                ' row 0 (Alder Trading) must reach the clipboard.
                Raise(m, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
                copied = Clipboard.GetText()
            End Sub)
        Assert.Contains("Alder Trading", copied)
    End Sub
End Class
