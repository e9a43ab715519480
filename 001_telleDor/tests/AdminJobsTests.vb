Imports System.Reflection

' The administration jobs opened from the main window (domains, users, data servers,
' parameters, report rights) and the activation form, as Admin against the OneKey database.
<Collection("UI")>
Public Class AdminJobsTests
    Implements IDisposable
    ''' <summary>
    ''' Shared so that the shared YesClicker_Tick below can bind to it through Handles. It ticks
    ''' every 10 ms, but only between the Start and Stop calls in Yes.
    ''' </summary>
    Private Shared WithEvents YesClicker As New Timer With {.Interval = 10}

    ''' <summary>
    ''' Each fact gets a new instance, so this runs before every test. It resets the data, logs in
    ''' as Admin, shows the main window and waits until the window has an MDI child. Open and the
    ''' menu items are used only after that point.
    ''' </summary>
    Public Sub New()
        Fresh()
        ' Registered before frmMain.Show so that the handler is already set when the login form
        ' appears. The handler fills the form and submits it once.
        OnDialog(Of frmLogin)(Sub(l)
                                  l.txtUser.Text = "Admin"
                                  l.txtPassword.Text = "admin"
                                  l.btnLogin.PerformClick()
                              End Sub)
        frmMain.Show()
        ' Pump is given the condition "the main window has at least one MDI child". The
        ' constructor therefore returns only after the desk side of the main window is up.
        Pump(Function() frmMain.MdiChildren.Length > 0)
    End Sub

    ' Closes the main window and gives the next user of OneKey the seed data back.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the main window first, then runs the reset script and waits for it. WaitForExit
        ' makes the seed data come back before the next test's constructor runs. The script path
        ' is quoted so that a Root containing spaces stays a single argument.
        frmMain.Close()
        Process.Start("bash", """" & IO.Path.Combine(Root(), "stubs", "db.sh") & """ reset").WaitForExit()
    End Sub

    ' Opens a job from its main-window item.
    Private Function Open(Of T As Form)(ByVal item As DevExpress.XtraBars.BarItem) As T
        ' Last picks the newest MDI child of type T. If an older form of the same type is still
        ' open, the one just opened is returned. If the click opened no such form, this throws.
        item.PerformClick()
        Return frmMain.MdiChildren.OfType(Of T).Last()
    End Function

    ' Fills each dialog of type T once when it opens modally.
    Private Sub OnDialog(Of T As Form)(ByVal fill As Action(Of T))
        ' done.Add returns False for a form that has already been seen. So fill runs at most once
        ' per dialog instance, however often the Answer function is called with it.
        Dim done As New HashSet(Of Form)
        ' Assigning Answer replaces the earlier function. After a second OnDialog call, only the
        ' newest fill is in effect. The function returns True for every form, whether or not it is
        ' of type T.
        Answer = Function(f)
                     ' BeginInvoke queues the fill to run after the current call returns, so the
                     ' dialog is filled while it is running. The IsDisposed check skips Close when
                     ' the fill's own button, such as Save or OK, has already closed and disposed
                     ' the dialog.
                     If TypeOf f Is T AndAlso done.Add(f) Then f.BeginInvoke(New Action(Sub()
                                                                                               fill(CType(f, T))
                                                                                               If Not f.IsDisposed Then f.Close()
                                                                                           End Sub))
                     Return True
                 End Function
    End Sub

    ' Runs an action answering Yes to its message boxes (the common watcher would close them).
    Private Sub Yes(ByVal action As Action)
        ' Reflection reads the private shared _Watch Timer of Ui and stops it while YesClicker
        ' answers the boxes. Finally restarts it even when action throws, so later tests find it
        ' running again.
        Dim watch = CType(GetType(Ui).GetField("_Watch", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), Timer)
        watch.Stop()
        YesClicker.Start()
        Try
            action()
        Finally
            YesClicker.Stop()
            watch.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Message boxes are matched by type name and read through their private fields. msgbox_text is
    ''' added to Messages, which is what the tests assert on. A Yes/No or Yes/No/Cancel box is
    ''' answered Yes by setting its DialogResult. Any other box is closed. ToList copies OpenForms
    ''' first because closing a form changes that collection during the loop.
    ''' </summary>
    Private Shared Sub YesClicker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles YesClicker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                Dim b = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), MessageBoxButtons)
                If b = MessageBoxButtons.YesNo OrElse b = MessageBoxButtons.YesNoCancel Then f.DialogResult = DialogResult.Yes Else f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clearing first leaves exactly one item selected. First throws when no item has the text, so
    ''' a missing row fails the test right here rather than at a later assert.
    ''' </summary>
    Private Sub SelectItem(ByVal list As ListView, ByVal text As String)
        list.SelectedItems.Clear()
        list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = text).Selected = True
    End Sub

    ''' <summary>
    ''' Adds "Sales" through the frmDomain dialog, edits its description, then deletes it while
    ''' answering Yes. At the end the list holds only the seed "Default" domain.
    ''' </summary>
    <Fact>
    Public Sub Domains_AddEditDelete()
        Dim m = Open(Of frmDomainManager)(frmMain.mnuDomainManager)
        OnDialog(Of frmDomain)(Sub(d)
                                   d.txtDomainName.Text = "Sales"
                                   d.txtCoName.Text = "Acme"
                                   ' Setting Text raises no key events, so KeyUp is raised by
                                   ' hand, as if the user had typed.
                                   Raise(d.txtDomainName, "KeyUp", New KeyEventArgs(Keys.S))
                                   d.btnSave.PerformClick()
                               End Sub)
        m.btnAddDomain.PerformClick()
        ' The expected value is the new row's name, company and DomainType, separated by tabs. A
        ' domain added here has DomainType 1.
        Assert.Equal("Sales" & vbTab & "Acme" & vbTab & "1", Db("SELECT DomainName, CompanyName, DomainType FROM DomainMaster WHERE DomainName='Sales'"))
        SelectItem(m.lstDomains, "Sales")
        ' This handler replaces the add handler. The edit dialog therefore changes only the
        ' description, and name and company are kept.
        OnDialog(Of frmDomain)(Sub(d)
                                   d.txtDomainDesc.Text = "East"
                                   Raise(d.txtDomainDesc, "KeyUp", New KeyEventArgs(Keys.T))
                                   d.btnSave.PerformClick()
                               End Sub)
        m.btnEditDomain.PerformClick()
        Assert.Equal("East", Db("SELECT DomainDescription FROM DomainMaster WHERE DomainName='Sales'"))
        SelectItem(m.lstDomains, "Sales")
        ' Deleting asks for confirmation, and Yes answers it. Without Yes the count would not drop
        ' to 0.
        Yes(AddressOf m.btnDeleteDomain.PerformClick)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM DomainMaster WHERE DomainName='Sales'"))
        Assert.Equal({"Default"}, m.lstDomains.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub Domains_DeleteInUse_Refused()
        Dim m = Open(Of frmDomainManager)(frmMain.mnuDomainManager)
        ' "Default" still has entries, so the delete is refused. Yes is not used here, and the
        ' single DomainMaster row remains.
        SelectItem(m.lstDomains, "Default")
        m.btnDeleteDomain.PerformClick()
        Assert.Equal({"There are Entries belongs to this Domain, Can't Delete..."}, Messages)
        Assert.Equal("1", Db("SELECT COUNT(*) FROM DomainMaster"))
    End Sub

    <Fact>
    Public Sub Users_AddEditDelete()
        ' Removing UserID 2 and its rows leaves only Admin in UserMaster. The new-user button is
        ' then not refused, as it is in Users_NewBeyondCap_Refused, where two rows bring "Can't
        ' Create More than 1 User". Domain 2 is added for the edit step to assign.
        Db("DELETE FROM ARights WHERE UserID=2; DELETE FROM Users WHERE UserID=2; DELETE FROM UserMaster WHERE UserID=2;" &
           "INSERT INTO DomainMaster (DomainID, DomainName, DomainType) VALUES (2, 'Sales', 1)")
        Dim m = Open(Of frmUserManager)(frmMain.mnuUserManager)
        ' Every user test raises Enter on TreeView1 before it uses ListView1 or the new-user
        ' button.
        Raise(m.TreeView1, "Enter")
        OnDialog(Of frmUser_New)(Sub(u)
                                     u.txtUserName.Text = "Clerk"
                                     u.txtNewPassword.Text = "pw"
                                     u.txtConfirmPassword.Text = "pw"
                                     u.btnOK.PerformClick()
                                 End Sub)
        m.btnNewUser1.PerformClick()
        ' The new row must have IsShutDown=1. id is pasted into the later queries, so they all
        ' target this user.
        Dim id = Db("SELECT UserID FROM UserMaster WHERE UserName='Clerk' AND Password='pw' AND IsShutDown=1")
        ' A new user is expected to get DomainID 1, UserType 2 and rights ACC.
        Assert.Equal("1" & vbTab & "2" & vbTab & "ACC", Db("SELECT U.DomainID, U.UserType, A.Rights FROM Users U JOIN ARights A ON A.UserID=U.UserID WHERE U.UserID=" & id))
        SelectItem(m.ListView1, "Clerk")
        ' The edit changes the password first, which brings the "not yet saved" message asserted
        ' below. It then moves domain 2 from available to selected, and the click on it loads its
        ' rights list. The first right is checked, user type index 1 is picked, Apply stores that
        ' for domain 2, and OK saves everything.
        OnDialog(Of frmUser_New)(Sub(u)
                                     u.txtOldPassword.Text = "pw"
                                     u.txtNewPassword.Text = "pw2"
                                     u.txtConfirmPassword.Text = "pw2"
                                     u.btnchnPass.PerformClick()
                                     u.XtraTabControl1.SelectedTabPage = u.XtraTabPage2
                                     u.lstAvilableDomain.SelectedValue = 2
                                     u.btnAdd.PerformClick()
                                     u.lstSelectedDomain.SelectedValue = 2
                                     Raise(u.lstSelectedDomain, "Click")
                                     u.lstCh1.Items(0).CheckState = CheckState.Checked
                                     u.cboUserType.SelectedIndex = 1
                                     u.btnApply.PerformClick()
                                     u.btnOK.PerformClick()
                                 End Sub)
        m.btnEditUser.PerformClick()
        Assert.Equal({"Password has been changed, but not yet saved..."}, Messages)
        Assert.Equal("pw2", Db("SELECT Password FROM UserMaster WHERE UserID=" & id))
        ' The join matches both UserID and DomainID, so this reads the domain-2 rows only.
        ' UserType 1 is the index picked, and the rights are ACC,APM.
        Assert.Equal("1" & vbTab & "ACC,APM", Db("SELECT U.UserType, A.Rights FROM Users U JOIN ARights A ON A.UserID=U.UserID AND A.DomainID=U.DomainID WHERE U.DomainID=2 AND U.UserID=" & id))
        SelectItem(m.ListView1, "Clerk")
        Yes(AddressOf m.btnDeleteUser.PerformClick)
        ' Adding the three counts gives 0 only if the delete removed the user from UserMaster,
        ' Users and ARights alike.
        Assert.Equal("0", Db("SELECT (SELECT COUNT(*) FROM UserMaster WHERE UserID=" & id & ") + (SELECT COUNT(*) FROM Users WHERE UserID=" & id & ") + (SELECT COUNT(*) FROM ARights WHERE UserID=" & id & ")"))
        Assert.Equal({"Admin"}, m.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub Users_RemoveDomain_DeletesMembershipAndRights()
        ' Gives User (UserID 2) a second domain with its rights, then removes that domain in the
        ' dialog. The counts then read 1 each, which shows that only the domain-2 membership and
        ' rights rows were deleted.
        Db("INSERT INTO DomainMaster (DomainID, DomainName, DomainType) VALUES (2, 'Sales', 1);" &
           "INSERT INTO Users (UserID, DomainID, UserType, IsActive) VALUES (2, 2, 2, 1);" &
           "INSERT INTO ARights (UserID, DomainID, Rights) VALUES (2, 2, 'ACC')")
        Dim m = Open(Of frmUserManager)(frmMain.mnuUserManager)
        Raise(m.TreeView1, "Enter")
        SelectItem(m.ListView1, "User")
        OnDialog(Of frmUser_New)(Sub(u)
                                     u.XtraTabControl1.SelectedTabPage = u.XtraTabPage2
                                     u.lstSelectedDomain.SelectedValue = 2
                                     u.btnRemove.PerformClick()
                                     u.btnOK.PerformClick()
                                 End Sub)
        m.btnEditUser.PerformClick()
        Assert.Equal("1" & vbTab & "1", Db("SELECT (SELECT COUNT(*) FROM Users WHERE UserID=2), (SELECT COUNT(*) FROM ARights WHERE UserID=2)"))
    End Sub

    <Fact>
    Public Sub Users_NewBeyondCap_Refused()
        Dim m = Open(Of frmUserManager)(frmMain.mnuUserManager)
        Raise(m.TreeView1, "Enter")
        ' The seed has two UserMaster rows. The click is refused with the cap message, and no row
        ' is added.
        m.btnNewUser1.PerformClick()
        Assert.Equal({"Can't Create More than 1 User"}, Messages)
        Assert.Equal("2", Db("SELECT COUNT(*) FROM UserMaster"))
    End Sub

    <Fact>
    Public Sub Users_DeleteLoggedIn_Refused()
        ' Marks User as logged in. The delete is refused without Yes being needed, and the count
        ' stays 2.
        Db("UPDATE UserMaster SET IsLogedIn=1 WHERE UserName='User'")
        Dim m = Open(Of frmUserManager)(frmMain.mnuUserManager)
        Raise(m.TreeView1, "Enter")
        SelectItem(m.ListView1, "User")
        m.btnDeleteUser.PerformClick()
        Assert.Equal({"Already Logged in user Can't be deleted..."}, Messages)
        Assert.Equal("2", Db("SELECT COUNT(*) FROM UserMaster"))
    End Sub

    <Fact>
    Public Sub Users_DeleteDefaultUser_Refused()
        ' The constructor's login leaves Admin marked as logged in. Clearing that flag makes this
        ' test reach the default-user refusal instead of the logged-in refusal. Last is used
        ' because the confirmation text is recorded before the refusal.
        Db("UPDATE UserMaster SET IsLogedIn=0 WHERE UserName='Admin'")
        Dim m = Open(Of frmUserManager)(frmMain.mnuUserManager)
        Raise(m.TreeView1, "Enter")
        SelectItem(m.ListView1, "Admin")
        Yes(AddressOf m.btnDeleteUser.PerformClick)
        Assert.Equal("Default User's can't be deleted!", Messages.Last())
        Assert.Equal("1", Db("SELECT COUNT(*) FROM ARights WHERE UserID=1"))
    End Sub

    <Fact>
    Public Sub Users_DeleteDefaultUserAfterAnother_Refused()
        ' First deletes User (UserID 2), then tries Admin. The refusal still holds: UserID 1 is
        ' kept and UserID 2 is gone.
        Db("UPDATE UserMaster SET IsLogedIn=0 WHERE UserName='Admin'")
        Dim m = Open(Of frmUserManager)(frmMain.mnuUserManager)
        Raise(m.TreeView1, "Enter")
        SelectItem(m.ListView1, "User")
        Yes(AddressOf m.btnDeleteUser.PerformClick)
        SelectItem(m.ListView1, "Admin")
        Yes(AddressOf m.btnDeleteUser.PerformClick)
        Assert.Equal("Default User's can't be deleted!", Messages.Last())
        Assert.Equal("1" & vbTab & "0", Db("SELECT (SELECT COUNT(*) FROM UserMaster WHERE UserID=1), (SELECT COUNT(*) FROM UserMaster WHERE UserID=2)"))
    End Sub

    <Fact>
    Public Sub DataServers_AddEditDelete()
        Dim m = Open(Of frmDataServer)(frmMain.mnuServerManager)
        ' Domain index 0 is selected before adding, so the new server is stored with DomainID 1.
        m.lstDomains.SelectedIndex = 0
        OnDialog(Of frmSvrConfig)(Sub(c)
                                      c.txtServerName.Text = "Sales DB"
                                      ' The chosen index is stored as ServerBackEnd: index 1 gives
                                      ' 1, and index 6 in the edit gives 6. ServerPath stays NULL
                                      ' until the edit sets it.
                                      c.cboServerBackEnd.SelectedIndex = 1
                                      c.txtDataServerName.Text = "localhost"
                                      c.txtDatabaseName.Text = "sales"
                                      c.txtServerUser.Text = "sa"
                                      c.txtServerPassword.Text = "pw"
                                      c.btnSave.PerformClick()
                                  End Sub)
        m.btnAddSvr.PerformClick()
        Assert.Equal("1" & vbTab & "1" & vbTab & "localhost" & vbTab & "sales" & vbTab & "sa" & vbTab & "pw" & vbTab & "NULL", Db("SELECT DomainID, ServerBackEnd, DataServerName, DatabaseName, ServerUser, ServerPassword, ServerPath FROM DataServer WHERE ServerName='Sales DB'"))
        SelectItem(m.lstViewSvrs, "Sales DB")
        OnDialog(Of frmSvrConfig)(Sub(c)
                                      c.txtServerName.Text = "Sales XML"
                                      c.cboServerBackEnd.SelectedIndex = 6
                                      ' An empty user box is stored as NULL, not as an empty
                                      ' string.
                                      c.txtServerUser.Text = ""
                                      c.txtServerPath.Text = "/data/sales"
                                      c.btnSave.PerformClick()
                                  End Sub)
        m.btnEditSvr.PerformClick()
        Assert.Equal("6" & vbTab & "NULL" & vbTab & "/data/sales", Db("SELECT ServerBackEnd, ServerUser, ServerPath FROM DataServer WHERE ServerName='Sales XML'"))
        SelectItem(m.lstViewSvrs, "Sales XML")
        Yes(AddressOf m.btnDelSvr.PerformClick)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM DataServer"))
        Assert.Empty(m.lstViewSvrs.Items)
    End Sub

    <Fact>
    Public Sub DataServers_DeleteUsedByQuery_Refused()
        ' ServerID 5 matches the query's ServerId, which is what ties the server to a query. Even
        ' after Yes, the refusal keeps the row.
        Db("INSERT INTO DataServer (ServerID, ServerName, DomainID, ServerBackEnd) VALUES (5, 'Used', 1, 9);" &
           "INSERT INTO query_info_master (qi_name, ServerId, DomainId) VALUES ('q', 5, 1)")
        Dim m = Open(Of frmDataServer)(frmMain.mnuServerManager)
        m.lstDomains.SelectedIndex = 0
        SelectItem(m.lstViewSvrs, "Used")
        Yes(AddressOf m.btnDelSvr.PerformClick)
        Assert.Equal("This server is associated with Queries, so can not be deleted...!", Messages.Last())
        Assert.Equal("1", Db("SELECT COUNT(*) FROM DataServer"))
    End Sub

    <Fact>
    Public Sub Parameters_AddEditDelete()
        ' q is the new query's id as returned text. It is converted with CInt to pick the query,
        ' and it is compared as text in the expected value.
        Dim q = Db("INSERT INTO query_info_master (qi_name, DomainId) VALUES ('Regions', 1); SELECT LAST_INSERT_ID()")
        Dim m = Open(Of frmParamManager)(frmMain.mnuParameterManager)
        m.lstDomains.SelectedIndex = 0
        OnDialog(Of frmPara)(Sub(p)
                                 p.txtParameterName.Text = "Region"
                                 Raise(p.txtParameterName, "KeyUp", New KeyEventArgs(Keys.N))
                                 p.txtParaCaption.Text = "Region"
                                 p.txtParameterDescription.Text = "Sales region"
                                 p.cboParameterType.SelectedIndex = 2
                                 p.txtParameterValue.Text = "01/01/2020"
                                 p.btnSave.PerformClick()
                             End Sub)
        m.btnAddPara.PerformClick()
        ' ParamType 2 comes from index 2. IsQuery 0 and QueryID NULL hold while no query is
        ' chosen.
        Assert.Equal("1" & vbTab & "Sales region" & vbTab & "2" & vbTab & "01/01/2020" & vbTab & "0" & vbTab & "NULL", Db("SELECT DomainID, ParamDesc, ParamType, ParamVal, IsQuery, QueryID FROM para_master WHERE ParamName='Region'"))
        SelectItem(m.lstViewPara, "Region")
        OnDialog(Of frmPara)(Sub(p)
                                 p.cboParameterType.SelectedIndex = 1
                                 p.txtParameterValue.Text = "5"
                                 ' Clicking IsQuery switches the parameter to query mode, so the
                                 ' chosen query is stored. The row then reads ParamType 1, value
                                 ' 5, IsQuery 1 and QueryID q.
                                 Raise(p.IsQuery, "Click")
                                 p.cboParameterQuery1.SelectedValue = CInt(q)
                                 p.btnSave.PerformClick()
                             End Sub)
        m.btnEditPara.PerformClick()
        Assert.Equal("1" & vbTab & "5" & vbTab & "1" & vbTab & q, Db("SELECT ParamType, ParamVal, IsQuery, QueryID FROM para_master WHERE ParamName='Region'"))
        SelectItem(m.lstViewPara, "Region")
        Yes(AddressOf m.btnDelPara.PerformClick)
        Assert.Equal("0", Db("SELECT COUNT(*) FROM para_master"))
        Assert.Empty(m.lstViewPara.Items)
    End Sub

    <Fact>
    Public Sub Parameters_DeleteUsedByQuery_Refused()
        ' para_query_master refers to ParameterID 7. The delete shows the database's foreign-key
        ' error as its message, and the row stays.
        Db("INSERT INTO para_master (ParameterID, ParamName, DomainID) VALUES (7, 'Region', 1);" &
           "INSERT INTO para_query_master (QueryID, ParameterID, ParamValue) VALUES (1, 7, 'North')")
        Dim m = Open(Of frmParamManager)(frmMain.mnuParameterManager)
        m.lstDomains.SelectedIndex = 0
        SelectItem(m.lstViewPara, "Region")
        Yes(AddressOf m.btnDelPara.PerformClick)
        Assert.Contains("foreign key constraint fails", Messages.Last())
        Assert.Equal("1", Db("SELECT COUNT(*) FROM para_master"))
    End Sub

    <Fact>
    Public Sub ReportRights_SaveInsertsThenSelectAllUpdates()
        ' One report, not public, owned by user 1. The first save inserts a RptURights row for
        ' UserID 2 with VRP and Owner 1. Select-all on the focused row and a second save update
        ' that same row to ERP,VRP, and the button caption switches to its deselect text.
        Db("INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic, OwnerUser) VALUES ('R1', 1, 'Sales', 0, 0, 1)")
        Dim r = Open(Of frmRptURights)(frmMain.btnReportRights)
        Assert.Equal(1, r.GridView1.RowCount)
        r.GridView1.GetDataRow(0).Item("View Report") = True
        r.btnSave.PerformClick()
        Assert.Equal("VRP" & vbTab & "1", Db("SELECT Rights, Owner FROM RptURights WHERE RptID='R1' AND UserID=2"))
        r.GridView1.FocusedRowHandle = 0
        r.btnSelectAll.PerformClick()
        r.btnSave.PerformClick()
        Assert.Equal("ERP,VRP", Db("SELECT Rights FROM RptURights WHERE RptID='R1' AND UserID=2"))
        Assert.Equal("Deselect All Rights", r.btnSelectAll.Caption)
    End Sub

    <Fact>
    Public Sub Activation_WrongCode_Refused()
        ' Wrong codes are refused with a message, and sign is left without an activation or
        ' registration key.
        OnDialog(Of frmActivation)(Sub(a)
                                       a.txtRegCode.Text = "ABCDEFGHIJKL"
                                       a.txtActCode.Text = "000000"
                                       a.btnRegister.PerformClick()
                                   End Sub)
        frmMain.mnuActivation.PerformClick()
        Assert.Equal({"Registration Code and Activation Code are Invalid"}, Messages)
        Assert.Equal("", Db("SELECT CONCAT(ActKey, RegKey) FROM sign"))
    End Sub
End Class
