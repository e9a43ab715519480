Imports System.IO
Imports System.Reflection
Imports MySqlConnector

' One test per job of frmUnlockMe, against OneKey on the local MariaDB (bash stubs/db.sh start).
Public Class frmUnlockMeTests

    ' The form with its protected key and click entry points opened to the tests.
    Private Class Driven
        Inherits UnLockMe.frmUnlockMe
        ''' <summary>
        ''' Set to True by the FormClosed handler hooked up in the constructor, so
        ''' EscapeAndCancelClose can check that each form really closed.
        ''' </summary>
        Public WasClosed As Boolean
        Public Sub New()
            ' The handler is attached before Show, so a close that happens at any later point is
            ' recorded.
            AddHandler FormClosed, Sub() WasClosed = True
            Show()
        End Sub
        Public Sub Press(ByVal key As Keys)
            OnKeyDown(New KeyEventArgs(key))
        End Sub
        Public Sub ClickOn(ByVal name As String)
            ' Find with True also searches nested containers. Index 0 takes the first match, and a
            ' name with no match throws IndexOutOfRangeException.
            InvokeOnClick(Controls.Find(name, True)(0), EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Login only fills the two text boxes. Nothing is unlocked until a test clicks the button
        ''' or sends Return.
        ''' </summary>
        Public Sub Login(ByVal user As String, ByVal password As String)
            Controls.Find("txtLoginUser", True)(0).Text = user
            Controls.Find("txtPassword", True)(0).Text = password
        End Sub
    End Class

    ''' <summary>
    ''' Each call opens its own connection and returns the first column of the first row. It returns
    ''' Nothing when no row comes back, as with the UPDATE statements.
    ''' </summary>
    Private Shared Function Sql(ByVal text As String, ByVal user As String) As Object
        Using cn As New MySqlConnection("Server=127.0.0.1;Port=3306;User ID=sa;Database=onekey"), cmd As New MySqlCommand(text, cn)
            cmd.Parameters.AddWithValue("@user", user)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Locks the user as a crashed session leaves it, runs the action, and returns the user's flags after it.
    Private Shared Function Flags(ByVal user As String, ByVal action As Action) As String
        Sql("UPDATE UserMaster SET IsLogedIn = 1, IsShutDown = 0 WHERE UserName = @user", user)
        Try
            action()
            ' CONCAT joins both flags into one string, such as "IsLogedIn=1 IsShutDown=0", so a
            ' test compares them in one Assert.Equal. The read happens before Finally resets the
            ' flags.
            Return Sql("SELECT CONCAT('IsLogedIn=', IsLogedIn, ' IsShutDown=', IsShutDown) FROM UserMaster WHERE UserName = @user", user).ToString()
        Finally
            ' This runs even if the action or the read throws. It leaves the user at IsLogedIn 0
            ' and IsShutDown 1 for the next test.
            Sql("UPDATE UserMaster SET IsLogedIn = 0, IsShutDown = 1 WHERE UserName = @user", user)
        End Try
    End Function

    ' Runs the action and returns the text of the MessageBox it shows, closed by a timer on this thread.
    Private Shared Function Message(ByVal action As Action) As String
        Dim text As String = Nothing
        ' A Windows Forms Timer ticks on this thread through the message loop. That loop keeps
        ' running while MessageBox.Show blocks inside the action, so the box can be found and
        ' closed.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' ToList copies the open forms first, because closing one
                                   ' during the loop would change Application.OpenForms.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           ' The box's text is not exposed, so it is read from the
                                           ' form's private field by reflection.
                                           text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f).ToString()
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
            Dim waited As Stopwatch = Stopwatch.StartNew()
            ' If no box appears, this pumps messages for up to 5000 ms and then returns Nothing.
            ' If the box was already closed during action(), text is set and the loop is skipped.
            While text Is Nothing AndAlso waited.ElapsedMilliseconds < 5000
                Application.DoEvents()
            End While
        End Using
        Return text
    End Function

    ' Runs the program, presses F10, types the keys into its InputBox and returns its .exe.config after, then restores it.
    Private Shared Function ConfigAfterF10(ByVal ParamArray keys() As String) As String
        Dim config As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UnLockMe.exe.config")
        Dim original As String = File.ReadAllText(config)
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", "UnLockMe.exe") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
        Try
            WaitForWindow("Unlock User Login", 30000)
            XKey("F10")
            WaitForWindow("telleDor", 30000)
            XKey(keys)
            Dim waited As Stopwatch = Stopwatch.StartNew()
            ' Polls every 200 ms for up to 5000 ms. When nothing is saved, the loop times out and
            ' the unchanged text is returned.
            While File.ReadAllText(config) = original AndAlso waited.ElapsedMilliseconds < 5000
                Threading.Thread.Sleep(200)
            End While
            Return File.ReadAllText(config)
        Finally
            ' Kill and the rewrite of the original text also run when a wait throws, so later
            ' tests start from the same config.
            program.Kill()
            File.WriteAllText(config, original)
        End Try
    End Function

    <Fact>
    Public Sub UnlockLoginFreesTheUser()
        Using form As New Driven
            Dim shown As String = Nothing
            form.Login("User", "user")
            ' Message runs inside Flags, so the box is closed before the flags are read. A wrong
            ' flag pair fails the first Assert and a wrong text fails the second.
            Assert.Equal("IsLogedIn=0 IsShutDown=1", Flags("User", Sub() shown = Message(Sub() form.ClickOn("btnUnlockLogin"))))
            Assert.Equal("User Unlocked!", shown)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordLeavesTheUserLocked()
        Using form As New Driven
            Dim shown As String = Nothing
            form.Login("User", "admin")
            ' The password "admin" does not match "User", so the flags must stay as Flags set
            ' them.
            Assert.Equal("IsLogedIn=1 IsShutDown=0", Flags("User", Sub() shown = Message(Sub() form.ClickOn("btnUnlockLogin"))))
            Assert.Equal("UserName or Password not matched!", shown)
        End Using
    End Sub

    <Fact>
    Public Sub EnterInAFieldUnlocks()
        Using form As New Driven
            Dim shown As String = Nothing
            form.Login("User", "user")
            ' Focus puts the password box in front, so the Return sent by XKey reaches a text
            ' field.
            form.Controls.Find("txtPassword", True)(0).Focus()
            Assert.Equal("IsLogedIn=0 IsShutDown=1", Flags("User", Sub() shown = Message(Sub() XKey("Return"))))
            Assert.Equal("User Unlocked!", shown)
        End Using
    End Sub

    ' F10 writes into the running program's own .exe.config, so these run the program itself.
    <Fact>
    Public Sub F10ChangesTheDataSource()
        Assert.Contains("<add key=""ExSvrName"" value=""dbhost"" />", ConfigAfterF10("d", "b", "h", "o", "s", "t", "Return"))
    End Sub

    <Fact>
    Public Sub F10LeftBlankSavesNothing()
        ' VB evaluates arguments left to right, so the expected text is read before the program
        ' starts. A blank entry must leave the file unchanged, which takes the full 5000 ms wait.
        Assert.Equal(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UnLockMe.exe.config")), ConfigAfterF10("Return"))
    End Sub

    <Fact>
    Public Sub EscapeAndCancelClose()
        ' Each way of closing gets its own form. Using disposes both of them even after they have
        ' closed.
        Using byKey As New Driven, byButton As New Driven
            byKey.Press(Keys.Escape)
            byButton.ClickOn("btnCancel")
            Assert.True(byKey.WasClosed)
            Assert.True(byButton.WasClosed)
        End Using
    End Sub

End Class
