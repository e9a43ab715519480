' My Desk (frmMainForm) after a login as Admin: report folders, domain switch, view types.
<Collection("UI")>
Public Class MyDeskTests
    Implements IDisposable
    ''' <summary>
    ''' Set once by StartAs in the constructor. Each fact gets a fresh desk.
    ''' </summary>
    Private ReadOnly Desk As frmMainForm

    Public Sub New()
        Fresh()
        ' Admin gets domain 2 with rights, so the switch test can pick it. In domain 1 there are
        ' R1 (public), R2 (owned by Admin, user 1) and R3 (RptType 1, shared with Admin through
        ' VRP). R4 is public in domain 2 and shows only after the switch.
        Db("INSERT INTO DomainMaster (DomainID, DomainName, DomainType) VALUES (2, 'Sales', 1);" &
           "INSERT INTO Users (UserID, DomainID, UserType, IsActive) VALUES (1, 2, 0, 1);" &
           "INSERT INTO ARights (UserID, DomainID, Rights) VALUES (1, 2, 'ACC');" &
           "INSERT INTO RptMain (RptID, DomainID, RptHead, RptType, IsPublic, OwnerUser, LastModifiedDateTime) VALUES " &
           "('R1', 1, 'Public One', 0, 1, 2, NOW()), ('R2', 1, 'Mine', 0, 0, 1, NOW()), " &
           "('R3', 1, 'Shared', 1, 0, 2, NOW()), ('R4', 2, 'Other Domain', 0, 1, 2, NOW());" &
           "INSERT INTO RptURights (RptID, UserID, Rights) VALUES ('R3', 1, 'VRP')")
        Desk = StartAs("Admin", "admin")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frmMain.Close()
    End Sub

    ''' <summary>
    ''' Clicks the link, then selects and double-clicks the first item, as a user opens it. Returns
    ''' the texts left in lstView1, joined by commas.
    ''' </summary>
    Private Function Folder(ByVal link As Object) As String
        Raise(link, "LinkClicked")
        Desk.lstView1.Items(0).Selected = True
        Raise(Desk.lstView1, "DoubleClick")
        Return String.Join(",", Desk.lstView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub Folders_ListReportsOfActiveDomain()
        Assert.Equal("Public One", Folder(Desk.ipubReports))
        Assert.Equal("Mine", Folder(Desk.imyReports))
        Assert.Equal("Shared", Folder(Desk.iAvailableReports))
        ' Still shows "Shared" from the last Folder call. Its second column reads "Cube Report"
        ' for this RptType 1 report.
        Assert.Equal("Cube Report", Desk.lstView1.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub SwitchDomain_ActivatesOtherDomain()
        Desk.cboSwitchDomain.EditValue = 2
        Desk.btnSwitchDomain.PerformClick()
        Assert.Equal("Active Domain : Sales", frmMain.lblActiveDomain.Text)
        Assert.Equal("Other Domain", Folder(Desk.ipubReports))
    End Sub

    <Fact>
    Public Sub ViewTypes_SetListViewView()
        Dim seen As New List(Of View)
        ' Records lstView1.View after each button, in order. The buttons map to LargeIcon,
        ' SmallIcon, List and Details.
        For Each b In {Desk.LargeIcons, Desk.SmallIcons, Desk.ListView, Desk.DetailView}
            b.PerformClick()
            seen.Add(Desk.lstView1.View)
        Next
        Assert.Equal({View.LargeIcon, View.SmallIcon, View.List, View.Details}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub Rights_ShowGrantedMenusAndHideImportExport()
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, frmMain.mnuDomainManager.Visibility)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, frmMain.btnReportRights.Visibility)
        Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, frmMain.mnuImpExp.Visibility)
    End Sub

    <Fact>
    Public Sub MainMenu_OpensTheFormsItNames()
        Dim opened As New List(Of String)
        For Each b In {frmMain.mnuParameterManager, frmMain.mnuDomainManager, frmMain.mnuUserManager, frmMain.mnuServerManager, frmMain.btnReportWriter, frmMain.btnReportRights, frmMain.mnuExportRep, frmMain.mnuImportRep}
            b.PerformClick()
            ' Two menu items open frmExportRep, so its Text is appended to tell export from
            ' import.
            opened.Add(frmMain.ActiveMdiChild.GetType().Name & If(TypeOf frmMain.ActiveMdiChild Is frmExportRep, ":" & frmMain.ActiveMdiChild.Text, ""))
        Next
        Assert.Equal({"frmParamManager", "frmDomainManager", "frmUserManager", "frmDataServer", "frmReports", "frmRptURights", "frmExportRep:Export Report", "frmExportRep:Import Report"}, opened)
        Assert.Empty(Messages)
    End Sub
End Class
