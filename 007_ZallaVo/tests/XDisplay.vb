Imports System.Runtime.InteropServices

' Keys and top-level window titles on the X display, for tests that answer another process's windows as a
' user would. Shared by the VB test projects of 001, 005 and 007 (linked into the other two).
Module XDisplay
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XStringToKeysym Lib "libX11.so.6" (ByVal name As String) As IntPtr
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (ByVal display As IntPtr, ByVal keysym As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (ByVal display As IntPtr, ByVal keycode As Integer, ByVal press As Boolean, ByVal delay As IntPtr) As Integer

    ' Presses keys on the X display; they go to the window that has the focus.
    Sub XKey(ByVal ParamArray names() As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        For Each name As String In names
            Dim code As Integer = XKeysymToKeycode(display, XStringToKeysym(name))
            XTestFakeKeyEvent(display, code, True, IntPtr.Zero)
            XTestFakeKeyEvent(display, code, False, IntPtr.Zero)
        Next
        XCloseDisplay(display)
    End Sub

    ' Waits until the display has a top-level window with the given title, running pause (default: a
    ' 200 ms sleep) before each look.
    Sub WaitForWindow(ByVal title As String, Optional ByVal timeoutMs As Integer = 60000, Optional ByVal pause As Action = Nothing)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim root, parent, children, name As IntPtr, count As Integer, found As Boolean
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do
            If pause Is Nothing Then Threading.Thread.Sleep(200) Else pause()
            XQueryTree(display, XDefaultRootWindow(display), root, parent, children, count)
            For i As Integer = 0 To count - 1
                If XFetchName(display, Marshal.ReadIntPtr(children, i * IntPtr.Size), name) <> 0 Then found = found OrElse Marshal.PtrToStringAnsi(name) = title
            Next
        Loop Until found OrElse waited.ElapsedMilliseconds > timeoutMs
        XCloseDisplay(display)
        Assert.True(found, title)
        Threading.Thread.Sleep(500)
    End Sub
End Module
