' The start, the main window and the login form, against the OneKey database.
<Collection("UI")>
Public Class LoginTests
    ''' <summary>
    ''' Runs before each fact. There is no Dispose, so each fact closes the forms it opened.
    ''' </summary>
    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub Start_OpensMainWindowThenLogin()
        Dim seen As String = Nothing
        ' seen records the server name and whether frmMain was visible the first time the login
        ' form appears, and then cancels the login. Main returning, with frmMain disposed, shows
        ' that cancelling the login ends the start.
        Answer = Function(f)
                     If TypeOf f Is frmLogin AndAlso seen Is Nothing Then
                         seen = goSvr.ExSvrName & "|" & frmMain.Visible
                         f.BeginInvoke(New Action(AddressOf CType(f, frmLogin).btnCancel.PerformClick))
                     End If
                     Return True
                 End Function
        MyMain.Main()
        Assert.Equal("localhost|True", seen)
        Assert.True(frmMain.IsDisposed)
    End Sub

    <Fact>
    Public Sub Login_RightUser_ShowsNameMenusAndMyDesk()
        Assert.NotNull(StartAs("User", "user"))
        Assert.Equal("User : User", frmMain.lblUserName.Text)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, frmMain.mnuUserManager.Visibility)
        Assert.Equal("1" & vbTab & "0", Db("SELECT IsLogedIn, IsShutDown FROM UserMaster WHERE UserName='User'"))
        frmMain.Close()
    End Sub

    <Fact>
    Public Sub Login_UserWithNoDomainRows_SeesEveryDomainWithoutWritingRows()
        ' With no Users rows for UserID 2, the login still offers domain 1 in dsUser and writes no
        ' Users row for that user.
        Db("DELETE FROM Users WHERE UserID=2")
        Login("User", "user").Close()
        Assert.Equal({"1"}, dsUser.Tables("DomainMaster").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DomainID"))))
        Assert.Equal("0", Db("SELECT COUNT(*) FROM Users WHERE UserID=2"))
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_Fails()
        Dim f = Login("Admin", "wrong")
        Assert.Equal({"Login Failed"}, Messages)
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.Equal("", f.txtPassword.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Login_UserAlreadyLoggedIn_Refused()
        ' IsLogedIn 1 with IsShutDown 0 marks a session that never ended. The login is refused and
        ' u_UserName stays Nothing.
        Db("UPDATE UserMaster SET IsLogedIn=1, IsShutDown=0 WHERE UserName='Admin'")
        Dim f = Login("Admin", "admin")
        Assert.Equal({"Login Failed"}, Messages)
        Assert.Null(u_UserName)
        f.Close()
    End Sub

    <Fact>
    Public Sub Login_SameUserAgainInSession_UnlocksAndLogsIn()
        ' Logging the same user in twice within this session passes without messages the second
        ' time.
        Login("Admin", "admin").Close()
        Dim f = Login("Admin", "admin")
        Assert.Empty(Messages)
        Assert.Equal(DialogResult.OK, f.DialogResult)
    End Sub

    <Fact>
    Public Sub Login_MoreThanTwoUsers_ClosesWithMessage()
        ' A third user makes three UserMaster rows. The login form closes itself with the vendor
        ' message, and Pump waits until it is disposed.
        Db("INSERT INTO UserMaster (UserID, UserName, Password, DefaultDomainID, IsLogedIn, IsShutDown) VALUES (3, 'Third', 'third', 1, 0, 1)")
        Dim f As New frmLogin
        f.Show()
        Pump(Function() f.IsDisposed)
        Assert.Equal({"Please Contact your Software Vender"}, Messages)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub LoginF12_UnlockMe_UnlocksUserOnExSvrName()
        Db("UPDATE UserMaster SET IsLogedIn=1, IsShutDown=0 WHERE UserName='Admin'")
        ' The function returns False for forms other than frmUnlockMe. It fills the unlock form
        ' once, while its user box is empty, and closes it once a message has been recorded. F12
        ' on the login form opens it, and Admin ends with IsLogedIn 0 and IsShutDown 1.
        Answer = Function(f)
                     Dim u = TryCast(f, frmUnlockMe)
                     If u Is Nothing Then Return False
                     If u.txtLoginUser.Text = "" Then
                         u.txtLoginUser.Text = "Admin"
                         u.txtPassword.Text = "admin"
                         u.BeginInvoke(New Action(AddressOf u.btnUnlockLogin.PerformClick))
                     ElseIf Messages.Count > 0 Then
                         u.Close()
                     End If
                     Return True
                 End Function
        Dim l As New frmLogin
        l.Show()
        Raise(l, "KeyDown", New KeyEventArgs(Keys.F12))
        Assert.Equal({"User Unlocked!"}, Messages)
        Assert.Equal("0" & vbTab & "1", Db("SELECT IsLogedIn, IsShutDown FROM UserMaster WHERE UserName='Admin'"))
        l.Close()
    End Sub
End Class
