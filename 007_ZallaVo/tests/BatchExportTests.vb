Imports System.IO

' telleDor's Export Report starts the viewer with [FormatTyp=n][ExName=file]: the form stays
' hidden, asks whether groups are expanded, writes the file and ends. The questions are answered
' with keys on the X display, as the user would.
Public Class BatchExportTests
    Implements IClassFixture(Of SampleData)

    <Fact>
    Public Sub BatchExportWritesTheHtmlFileAndEnds()
        Dim file As String = Path.Combine(Path.GetTempPath(), "zallavo-batch.html")
        IO.File.Delete(file)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZallaVo.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ ""[BackEnd=9][Path=OneKey][ExSvrName=localhost][RptID=900001][UserName=Admin][DomainID=1][FormatTyp=1][ExName=" & file & "]""") With {.UseShellExecute = False}
        Using p As Process = Process.Start(info)
            Try
                ' Yes: export with the groups expanded; then OK to "Report Exported Successfully";
                ' then No to opening the file.
                WaitForWindow("Export Report")
                XKey("Return")
                WaitForWindow("ZallaVo")
                XKey("Return")
                WaitForWindow("Export To...")
                XKey("Tab", "space")
                Assert.True(p.WaitForExit(30000), "the viewer did not end")
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
        Dim html As String = IO.File.ReadAllText(file)
        Assert.Contains("<td>Alder Trading</td>", html)
        Assert.Contains("<td>Birch Supplies</td>", html)
        Assert.Contains("<td>Cedar Stores</td>", html)
    End Sub
End Class
