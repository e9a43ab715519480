
' View and Export Report from My Desk's Available Reports, as User: 007's sample grid report
' 900001 and a cube report 900003 over the same query; the City parameter filters the customers.
<Collection("UI")>
Public Class ViewReportTests
    Implements IDisposable
    ''' <summary>
    ''' My Desk as StartAs returned it. It is Nothing if no frmMainForm child appears within Pump's
    ''' 20 second limit.
    ''' </summary>
    Private ReadOnly Desk As frmMainForm

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts here with reset data,
        ' new globals, an empty message list and Stage at 0.
        Fresh()
        Dim p = Process.Start(New ProcessStartInfo("bash", "-c ""mariadb -h 127.0.0.1 -P 3306 -u sa < '" & IO.Path.Combine(Root(), "007_ZallaVo", "tests", "Data", "ZallaVoSample.sql") & "'""") With {.UseShellExecute = False})
        p.WaitForExit()
        ' This runs after the sample script, because the UPDATE only grants 'VRP,ERP' if the
        ' sample already has a rights row for 900001. User 2 gets only Export ('ERP') on the cube
        ' report.
        Db("INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic, OwnerUser, LastModifiedDateTime) VALUES ('900003', 1, 'Customer Cube', 1, 0, 1, NOW());" &
           "INSERT INTO RptLevel (RptID, RptLevelId, DomainID, RptLevelNm, QueryID) VALUES ('900003', '000001', 1, 'Customers', 9001);" &
           "UPDATE RptURights SET Rights = 'VRP,ERP' WHERE RptID = '900001';" &
           "INSERT INTO RptURights (RptID, UserID, Rights) VALUES ('900003', 2, 'ERP')")
        ' The login Answer set here stays in force until a test assigns its own.
        Desk = StartAs("User", "user")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the main window after each test keeps its forms from carrying into the next
        ' test's Fresh.
        frmMain.Close()
    End Sub

    ' The City parameter of the Customers query, picked from the cities of its data server.
    Private Sub AddCityParameter()
        ' Inside the quoted SQL, ''{City}'' stores '{City}' in the query, so the picked city is
        ' substituted as a string literal. Query 9004 supplies the pick list, and
        ' para_query_master ties parameter 1 to query 9001.
        Db("INSERT INTO query_info_master (qi_id, qi_name, qi_query, ServerId, DomainId) VALUES (9004, 'Cities', 'Select Distinct City From Customers Order By City', 9001, 1);" &
           "INSERT INTO para_master (ParameterID, ParamName, ParaCaption, ParamType, ParamVal, QueryID, DomainID) VALUES (1, 'City', 'City', 0, '', 9004, 1);" &
           "INSERT INTO para_query_master (QueryID, ParameterID) VALUES (9001, 1);" &
           "UPDATE query_info_master SET qi_query = 'Select CustomerID, CustomerName, City, Balance From Customers Where City = ''{City}'' Order By CustomerID' WHERE qi_id = 9001")
    End Sub

    ' Clicks the report in Available Reports and returns its context menu items by text.
    Private Function Menu(ByVal report As String) As Dictionary(Of String, ToolStripItem)
        ' Opens Available Reports, enters the first listed entry by double-click, then selects the
        ' named report. First throws if the report is not listed, and ToDictionary throws if two
        ' menu items share a text.
        Raise(Desk.iAvailableReports, "LinkClicked")
        Desk.lstView1.Items(0).Selected = True
        Raise(Desk.lstView1, "DoubleClick")
        Desk.lstView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = report).Selected = True
        Raise(Desk.lstView1, "Click")
        Return MyMain.ContextMenuStrip1.Items.Cast(Of ToolStripItem).ToDictionary(Function(i) i.Text)
    End Function

    ' Answers frmCallPara: Search for the City box, picks the second city (York), then Ok.
    Private Stage As Integer
    ''' <summary>
    ''' Stage steps: 0 clicks Search on frmCallPara (→1), the search opens and row 1 is confirmed
    ''' (→2), then Ok on frmCallPara (→3). Watch ticks every 50 ms, so these guards stop repeat
    ''' clicks while a posted click is pending; a later search is cancelled.
    ''' </summary>
    Private Function PickCity(ByVal f As Form) As Boolean
        Dim s = TryCast(f, frmSearch)
        If s IsNot Nothing Then
            Dim b = If(Stage < 2, s.btnOk, s.btnCancel)
            If Stage < 2 Then s.GridView1.FocusedRowHandle = 1
            Stage = 2
            ' Posting the click lets Watch_Tick return before the button's handler opens another
            ' modal loop.
            s.BeginInvoke(New Action(AddressOf b.PerformClick))
        End If
        Dim c = TryCast(f, frmCallPara)
        ' Stage 1, or an open frmSearch, holds frmCallPara back until the search has closed.
        If c IsNot Nothing AndAlso (Stage = 0 Or Stage = 2) AndAlso Not Application.OpenForms.OfType(Of frmSearch).Any() Then
            Dim b = If(Stage = 0, c.iTab.TabPages(0).Controls.OfType(Of Button).First(), c.btnOk)
            Stage += 1
            c.BeginInvoke(New Action(AddressOf b.PerformClick))
        End If
        Return True
    End Function

    <Fact>
    Public Sub ViewGridReport_ShellsZallaVoWithTheReport()
        Menu("Customer Orders")("View Report").PerformClick()
        ' The grid report opens through ZallaVo.exe; the whole command line is compared exactly,
        ' bracket by bracket.
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=900001][UserName=User][DomainID=1]", UserProf.Para)
        Assert.True(Desk.btnShowRpt.Enabled)
    End Sub

    <Fact>
    Public Sub ViewCubeReportWithParameter_PassesTheSearchedValue()
        AddCityParameter()
        ' Replacing 'ERP' with 'VRP' on the cube report makes View the only menu item offered for
        ' it.
        Db("UPDATE RptURights SET Rights = 'VRP' WHERE RptID = '900003'")
        Answer = AddressOf PickCity
        Menu("Customer Cube")("View Report").PerformClick()
        ' One string parameter (City=York) is passed; the number and date groups are sent with
        ' count 0 and an empty list.
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "Cube.exe") & " [BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=900003][UserName=User][DomainID=1]" &
                     "[NC_CountS=1][NC_ParaS=City][City=York][NC_CountN=0][NC_ParaN=][NC_CountD=0][NC_ParaD=]", UserProf.Para)
    End Sub

    <Fact>
    Public Sub ViewCubeReportWithPresetDate_PassesThePresetDate()
        Db("UPDATE RptURights SET Rights = 'VRP' WHERE RptID = '900003';" &
           "INSERT INTO para_master (ParameterID, ParamName, ParaCaption, ParamType, ParamVal, QueryID, DomainID) VALUES (2, 'Since', 'Since', 2, '2024-03-05', 0, 1);" &
           "INSERT INTO para_query_master (QueryID, ParameterID) VALUES (9001, 2)")
        Answer = Function(f)
                     Dim c = TryCast(f, frmCallPara)
                     ' Tag marks the form as answered, so later ticks do not click Ok twice.
                     If c IsNot Nothing AndAlso c.Tag Is Nothing Then
                         c.Tag = 1
                         c.BeginInvoke(New Action(AddressOf c.btnOk.PerformClick))
                     End If
                     Return True
                 End Function
        Menu("Customer Cube")("View Report").PerformClick()
        ' Only the value's ending in 2024 is required, leaving the order of day and month open.
        Assert.Matches("\[NC_CountD=1\]\[NC_ParaD=Since\]\[Since=[^\]]*2024\]", UserProf.Para)
    End Sub

    <Fact>
    Public Sub WithoutViewRight_ViewStaysHidden()
        Dim items = Menu("Customer Cube")
        ' Holding just ERP on 900003, User sees Export alone and the Show button stays disabled.
        Assert.Equal({"Export Report"}, items.Keys.ToArray())
        Assert.False(Desk.btnShowRpt.Enabled)
    End Sub

    <Fact>
    Public Sub ExportGridReportWithParameter_ZallaVoWritesTheFilteredRows()
        AddCityParameter()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "telledor-export.html")
        ' File.Delete does not throw on a missing file; removing any old copy keeps the final read
        ' to this run's output.
        IO.File.Delete(file)
        Answer = Function(f)
                     Dim x = TryCast(f, FrmExport)
                     If x IsNot Nothing AndAlso Not x.rdohtml.Checked Then
                         x.rdohtml.Checked = True
                         x.BeginInvoke(New Action(AddressOf x.btnsave.PerformClick))
                     ElseIf f.Text = "Save As" AndAlso f.Tag Is Nothing Then
                         f.Tag = file
                         ' The exact type check skips ComboBox subclasses, picking the empty plain
                         ' file-name box.
                         f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = file
                         f.BeginInvoke(New Action(AddressOf f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick))
                     End If
                     ' Handing on to PickCity answers the City parameter form in the same export
                     ' flow.
                     Return PickCity(f)
                 End Function
        Menu("Customer Orders")("Export Report").PerformClick()
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "ZallaVo.exe") & " [BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=900001][FormatTyp=1][ExName=" & file & "]" &
                     "[UserName=User][DomainID=1][NC_CountS=1][NC_ParaS=City][City=York][NC_CountN=0][NC_ParaN=][NC_CountD=0][NC_ParaD=]", UserProf.Para)

        ' The same line, started from telleDor's output folder, where its build puts ZallaVo.exe.
        Dim tests As String = IO.Path.Combine(Root(), "001_telleDor", "tests") & "/"
        ' Maps the test output under tests to the same relative folder under src, for example
        ' tests/bin/Debug/ to src/bin/Debug.
        Dim output As String = IO.Path.Combine(Root(), "001_telleDor", "src", AppDomain.CurrentDomain.BaseDirectory.Substring(tests.Length)).TrimEnd("/"c)
        ' Shell with Wait False returns the new process id at once, so the viewer runs while this
        ' test drives it.
        Using viewer = Process.GetProcessById(Shell(UserProf.Para.Replace(Application.StartupPath, output), AppWinStyle.MaximizedFocus, False))
            Try
                ' Yes to exporting with groups expanded, OK to "Report Exported Successfully",
                ' No to opening the file.
                Dim pumping As Action = Sub()
                                            ' Pump here simply runs the message loop for about 200
                                            ' ms, keeping this process's windows and Watch
                                            ' serviced between polls.
                                            Dim w As Stopwatch = Stopwatch.StartNew()
                                            Pump(Function() w.ElapsedMilliseconds >= 200)
                                        End Sub
                WaitForWindow("Export Report", , pumping)
                XKey("Return")
                WaitForWindow("ZallaVo", , pumping)
                XKey("Return")
                WaitForWindow("Export To...", , pumping)
                XKey("Tab", "space")
                Assert.True(viewer.WaitForExit(30000), "the viewer did not end")
            Finally
                ' Killing a viewer still running keeps it from outliving the test.
                If Not viewer.HasExited Then viewer.Kill()
            End Try
        End Using
        Dim html As String = IO.File.ReadAllText(file)
        ' A Birch Supplies cell present and no Alder Trading anywhere is what shows that City=York
        ' filtered ZallaVo's export.
        Assert.Contains("<td>Birch Supplies</td>", html)
        Assert.DoesNotContain("Alder Trading", html)
    End Sub
End Class
