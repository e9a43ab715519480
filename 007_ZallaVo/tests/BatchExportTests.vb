Imports System.IO
Imports System.Runtime.InteropServices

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

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XStringToKeysym Lib "libX11.so.6" (ByVal name As String) As IntPtr
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (ByVal display As IntPtr, ByVal keysym As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (ByVal display As IntPtr, ByVal keycode As Integer, ByVal press As Boolean, ByVal delay As IntPtr) As Integer

    ' Presses keys on the X display; they go to the window that has the focus.
    Private Shared Sub XKey(ByVal ParamArray names() As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        For Each name As String In names
            Dim code As Integer = XKeysymToKeycode(display, XStringToKeysym(name))
            XTestFakeKeyEvent(display, code, True, IntPtr.Zero)
            XTestFakeKeyEvent(display, code, False, IntPtr.Zero)
        Next
        XCloseDisplay(display)
    End Sub

    ' Waits until the display has a top-level window with the given title.
    Private Shared Sub WaitForWindow(ByVal title As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim root, parent, children, name As IntPtr, count As Integer, found As Boolean
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do
            Threading.Thread.Sleep(200)
            XQueryTree(display, XDefaultRootWindow(display), root, parent, children, count)
            For i As Integer = 0 To count - 1
                If XFetchName(display, Marshal.ReadIntPtr(children, i * IntPtr.Size), name) <> 0 Then found = found OrElse Marshal.PtrToStringAnsi(name) = title
            Next
        Loop Until found OrElse waited.ElapsedMilliseconds > 60000
        XCloseDisplay(display)
        Assert.True(found, title)
        Threading.Thread.Sleep(500)
    End Sub
End Class
