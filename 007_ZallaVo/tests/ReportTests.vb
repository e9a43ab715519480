Imports System.Threading
Imports ZallaVo

' Each test starts the viewer through MyMain.Main with the values telleDor's command line
' "[BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=..][UserName=..][DomainID=1]" gives
' (the test host's own command line carries no [Key=] pairs, so ReadEXECommand keeps them).
' A timer on the form's thread closes message boxes; once none is up it reads the shown form
' and closes it.
Public Class ReportTests
    Implements IClassFixture(Of SampleData)

    Private Class Outcome
        Public Shown As Boolean
        Public Probe As Dictionary(Of String, Object)
        Public Messages As Integer
        Public Failure As Exception
    End Class

    Private Function Start(ByVal rptId As String, ByVal userName As String, Optional ByVal probe As Func(Of FrmMain, Dictionary(Of String, Object)) = Nothing) As Outcome
        Dim result As New Outcome
        Dim t As New Thread(Sub()
                                Constant.gSvr = 9
                                Constant.AppPath = "OneKey"
                                Constant.AppExServerName = "localhost"
                                Constant.AppRptId = rptId
                                Constant.AppUsernm = userName
                                Constant.AppDomainId = "1"
                                Dim timer As New System.Windows.Forms.Timer With {.Interval = 250}
                                ' A viewer that closes itself while it loads can still be up at one tick, never at two.
                                Dim seen As New List(Of Form)
                                AddHandler timer.Tick, Sub()
                                                           Dim forms = Application.OpenForms.Cast(Of Form)().ToArray()
                                                           Dim boxes = forms.Where(Function(f) f.GetType().Name.Contains("MessageBox")).ToArray()
                                                           For Each box In boxes
                                                               result.Messages += 1
                                                               box.Close()
                                                           Next
                                                           If boxes.Length > 0 Then Return
                                                           For Each f In forms.OfType(Of FrmMain)().Where(Function(m) m.Visible)
                                                               If Not seen.Contains(f) Then
                                                                   seen.Add(f)
                                                                   Continue For
                                                               End If
                                                               result.Shown = True
                                                               If probe IsNot Nothing Then result.Probe = probe(f)
                                                               f.Close()
                                                           Next
                                                       End Sub
                                timer.Start()
                                Try
                                    MyMain.Main()
                                Catch ex As Exception
                                    result.Failure = ex
                                End Try
                                timer.Stop()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(TimeSpan.FromMinutes(3)), "the viewer did not close")
        Assert.Null(result.Failure)
        Return result
    End Function

    <Fact>
    Public Sub ReportShowsItsLevelsColumnsBandsAndSummary()
        Dim r = Start("900001", "Admin", Function(f)
                                             Dim d As New Dictionary(Of String, Object)
                                             Dim master As DataTable = f.MyGrid.DataSource
                                             Dim view As Object = f.MyGrid.MainView
                                             Dim orders As Object = f.MyGrid.LevelDefaults("Orders")
                                             d("master") = master.TableName & ":" & master.Rows.Count
                                             d("detail") = master.DataSet.Tables("000002").Rows.Count
                                             d("children") = master.Rows(0).GetChildRows("Orders").Length
                                             d("caption") = view.Columns.ColumnByFieldName("CustomerName").Caption & ":" & view.Columns.ColumnByFieldName("CustomerName").Width
                                             d("group") = view.Columns.ColumnByFieldName("City").GroupIndex
                                             d("bands") = orders.Bands.Count & ":" & orders.Bands(1).Caption
                                             d("amount") = orders.Columns.ColumnByFieldName("Amount").OwnerBand.Caption
                                             d("summary") = f.lstSummary.Items(0).SubItems(1).Text
                                             d("export") = f.mnuexport.Visibility.ToString()
                                             Return d
                                         End Function)
        Assert.Equal(0, r.Messages)
        Assert.Equal("000001:3", r.Probe("master"))
        Assert.Equal(5, r.Probe("detail"))
        Assert.Equal(3, r.Probe("children"))
        Assert.Equal("Customer:200", r.Probe("caption"))
        Assert.Equal(0, r.Probe("group"))
        Assert.Equal("2:Values", r.Probe("bands"))
        Assert.Equal("Values", r.Probe("amount"))
        Assert.Equal("Orders = 5", r.Probe("summary"))
        Assert.NotEqual("Never", r.Probe("export"))
    End Sub

    ' A click on the expand button left of a customer's first cell (past the row indicator and the City
    ' group indent) opens the customer's orders below the row.
    <Fact>
    Public Sub ExpandButtonOfACustomerShowsItsOrders()
        Dim r = Start("900001", "Admin", Function(f)
                                             Dim view As Object = f.MyGrid.MainView
                                             view.ExpandAllGroups()
                                             f.MyGrid.Refresh()
                                             Dim row As Object = view.ViewInfo.RowsInfo.GetInfoByHandle(0)
                                             Dim click As New MouseEventArgs(MouseButtons.Left, 1, row.Bounds.X + 14 + 16 + 8, row.Bounds.Y + 8, 0)
                                             GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.MyGrid, {click})
                                             Dim orders As Object = view.GetVisibleDetailView(0)
                                             Return New Dictionary(Of String, Object) From {{"orders", If(orders Is Nothing, 0, orders.RowCount)}}
                                         End Function)
        Assert.Equal(3, r.Probe("orders"))
    End Sub

    <Fact>
    Public Sub MissingReportIdClosesWithoutShowingTheGrid()
        Dim r = Start("999999", "Admin")
        Assert.False(r.Shown)
        Assert.Equal(0, r.Messages)
    End Sub

    <Fact>
    Public Sub UserWithoutARightsRowIsToldAndTheFormCloses()
        Dim r = Start("900002", "User")
        Assert.False(r.Shown)
        Assert.Equal(1, r.Messages)
    End Sub

    <Fact>
    Public Sub ViewOnlyRightHidesTheReportAndExportMenus()
        Dim r = Start("900001", "User", Function(f) New Dictionary(Of String, Object) From {
                                            {"report", f.mnureport.Visibility.ToString()},
                                            {"export", f.mnuexport.Visibility.ToString()}})
        Assert.True(r.Shown)
        Assert.Equal("Never", r.Probe("report"))
        Assert.Equal("Never", r.Probe("export"))
    End Sub
End Class
