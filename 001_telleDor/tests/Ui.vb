Imports System.Reflection

' Helpers for the tests: the OneKey database, the program's globals and the modal windows.
Module Ui
    Public Messages As New List(Of String)
    Public Answer As Func(Of Form, Boolean)
    ' The button a message box is answered with; closed without one otherwise.
    Public Reply As String
    Private WithEvents Watch As Timer

    Function Root() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(d, "stubs", "db.sh"))
            d = IO.Path.GetDirectoryName(d.TrimEnd("/"c))
        Loop
        Return d
    End Function

    Function Db(ByVal sql As String) As String
        Dim p = Process.Start(New ProcessStartInfo("mariadb", "-h 127.0.0.1 -P 3306 -u sa onekey -N -e """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim s = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return s.Trim()
    End Function

    ' Fresh OneKey data and the globals the start sets (BackEnd 9, catalog OneKey, this machine).
    Sub Fresh()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
        Process.Start("bash", """" & IO.Path.Combine(Root(), "stubs", "db.sh") & """ reset").WaitForExit()
        goCn = New clsCn
        goSvr = New clsServer
        gSvr = 9
        goSvr.DataPath = "OneKey"
        goSvr.ExSvrName = "localhost"
        u_UserName = Nothing
        dsUser = New DataSet
        frmMain = New frmMainWindow
        Messages.Clear()
        Answer = Nothing
        Reply = Nothing
        If Watch Is Nothing Then Watch = New Timer With {.Interval = 50}
        Watch.Start()
    End Sub

    ' Closes every message box (keeping its text) and hands other modal windows to Answer.
    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                Dim button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = Reply)
                If button IsNot Nothing Then button.PerformClick() Else f.Close()
            ElseIf f.Modal AndAlso Answer IsNot Nothing Then
                Answer(f)
            End If
        Next
    End Sub

    ' Raises an event of a control or component as its own code would.
    Sub Raise(ByVal target As Object, ByVal name As String, Optional ByVal args As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod("On" & name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If m IsNot Nothing AndAlso m.GetParameters().Length = 1 Then
            m.Invoke(target, {If(args, EventArgs.Empty)})
            Return
        End If
        Dim t = target.GetType()
        Do
            Dim f = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            If f IsNot Nothing Then
                Dim d = CType(f.GetValue(target), [Delegate])
                If d IsNot Nothing Then d.DynamicInvoke(target, args)
                Return
            End If
            t = t.BaseType
        Loop
    End Sub

    Sub Pump(ByVal done As Func(Of Boolean))
        Dim until = Now.AddSeconds(20)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Shows the main window, answers its login form as the given user and returns My Desk.
    Function StartAs(ByVal user As String, ByVal password As String) As frmMainForm
        Answer = Function(f)
                     Dim l = TryCast(f, frmLogin)
                     If l IsNot Nothing AndAlso l.txtUser.Text = "" Then
                         l.txtUser.Text = user
                         l.txtPassword.Text = password
                         l.BeginInvoke(New Action(AddressOf l.btnLogin.PerformClick))
                     End If
                     Return True
                 End Function
        frmMain.Show()
        Pump(Function() frmMain.MdiChildren.Length > 0)
        Return frmMain.MdiChildren.OfType(Of frmMainForm).FirstOrDefault()
    End Function

    ' Logs in through frmLogin as the given user and returns the form.
    Function Login(ByVal user As String, ByVal password As String) As frmLogin
        Dim f As New frmLogin
        f.Show()
        f.txtUser.Text = user
        f.txtPassword.Text = password
        f.btnLogin.PerformClick()
        Return f
    End Function
End Module
