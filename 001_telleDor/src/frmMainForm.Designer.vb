<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainForm))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RptPublicBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsMain1 = New _telleDor.dsMain
        Me.DsMain1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.actDomain2 = New DevExpress.XtraBars.BarEditItem
        Me.actDomain = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.btnShowRpt = New DevExpress.XtraBars.BarButtonItem
        Me.mnuViewTypes = New DevExpress.XtraBars.BarSubItem
        Me.LargeIcons = New DevExpress.XtraBars.BarButtonItem
        Me.SmallIcons = New DevExpress.XtraBars.BarButtonItem
        Me.DetailView = New DevExpress.XtraBars.BarButtonItem
        Me.ListView = New DevExpress.XtraBars.BarButtonItem
        Me.btnClose = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.grpReports = New DevExpress.XtraNavBar.NavBarGroup
        Me.ipubReports = New DevExpress.XtraNavBar.NavBarItem
        Me.imyReports = New DevExpress.XtraNavBar.NavBarItem
        Me.iAvailableReports = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.cboSwitchDomain = New DevExpress.XtraEditors.LookUpEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSwitchDomain = New DevExpress.XtraEditors.SimpleButton
        Me.grpRequests = New DevExpress.XtraNavBar.NavBarGroup
        Me.iNewRequest = New DevExpress.XtraNavBar.NavBarItem
        Me.iInbox = New DevExpress.XtraNavBar.NavBarItem
        Me.iOutbox = New DevExpress.XtraNavBar.NavBarItem
        Me.GrpSwitchDomain = New DevExpress.XtraNavBar.NavBarGroup
        Me.iScheduling = New DevExpress.XtraNavBar.NavBarItem
        Me.iNewReportRequest = New DevExpress.XtraNavBar.NavBarItem
        Me.iImportReport = New DevExpress.XtraNavBar.NavBarItem
        Me.iExportReport = New DevExpress.XtraNavBar.NavBarItem
        Me.iimportfrmDomains = New DevExpress.XtraNavBar.NavBarItem
        Me.iimportreportwithdata = New DevExpress.XtraNavBar.NavBarItem
        Me.mnuReports = New DevExpress.XtraBars.BarButtonItem
        Me.mnuData = New DevExpress.XtraBars.BarSubItem
        Me.btnSvrManager = New DevExpress.XtraBars.BarButtonItem
        Me.btnAddQry = New DevExpress.XtraBars.BarButtonItem
        Me.btnEditSvr = New DevExpress.XtraBars.BarButtonItem
        Me.btnDelSvr = New DevExpress.XtraBars.BarButtonItem
        Me.mnuUser = New DevExpress.XtraBars.BarSubItem
        Me.btnUserProfileManager = New DevExpress.XtraBars.BarButtonItem
        Me.btnUserManager = New DevExpress.XtraBars.BarButtonItem
        Me.btnAddUserProfile = New DevExpress.XtraBars.BarButtonItem
        Me.btnEditUserProfile = New DevExpress.XtraBars.BarButtonItem
        Me.btnDelUserProfile = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.mnuTools = New DevExpress.XtraBars.BarSubItem
        Me.btnChngPassword = New DevExpress.XtraBars.BarButtonItem
        Me.mnuChngDetSeting = New DevExpress.XtraBars.BarButtonItem
        Me.btnEditQry = New DevExpress.XtraBars.BarButtonItem
        Me.btnDelQry = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem
        Me.btnLogOut = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.mnuRqst = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem
        Me.mnuUserRights = New DevExpress.XtraBars.BarSubItem
        Me.btnAdminRhts = New DevExpress.XtraBars.BarButtonItem
        Me.btnRptRhts = New DevExpress.XtraBars.BarButtonItem
        Me.btnAssignRhts = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDomainManager = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.actDomain1 = New DevExpress.XtraBars.BarStaticItem
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.lstView1 = New System.Windows.Forms.ListView
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        CType(Me.RptPublicBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsMain1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.actDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl1.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        CType(Me.cboSwitchDomain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "report.gif")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        Me.ImageList1.Images.SetKeyName(14, "")
        Me.ImageList1.Images.SetKeyName(15, "")
        Me.ImageList1.Images.SetKeyName(16, "")
        Me.ImageList1.Images.SetKeyName(17, "")
        Me.ImageList1.Images.SetKeyName(18, "")
        Me.ImageList1.Images.SetKeyName(19, "large-icon.gif")
        Me.ImageList1.Images.SetKeyName(20, "small-icon.gif")
        Me.ImageList1.Images.SetKeyName(21, "detail-view.gif")
        Me.ImageList1.Images.SetKeyName(22, "list-view.gif")
        Me.ImageList1.Images.SetKeyName(23, "Reports.ico")
        Me.ImageList1.Images.SetKeyName(24, "export-report-domain.gif")
        Me.ImageList1.Images.SetKeyName(25, "import-data-report.gif")
        Me.ImageList1.Images.SetKeyName(26, "import-report-domain.gif")
        Me.ImageList1.Images.SetKeyName(27, "report-export1.gif")
        Me.ImageList1.Images.SetKeyName(28, "report-import1.gif")
        '
        'RptPublicBindingSource
        '
        Me.RptPublicBindingSource.DataMember = "RptPublic"
        Me.RptPublicBindingSource.DataSource = Me.DsMain1
        '
        'DsMain1
        '
        Me.DsMain1.DataSetName = "dsMain"
        Me.DsMain1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsMain1BindingSource
        '
        Me.DsMain1BindingSource.DataSource = Me.DsMain1
        Me.DsMain1BindingSource.Position = 0
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImageList1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuReports, Me.actDomain2, Me.mnuViewTypes, Me.LargeIcons, Me.SmallIcons, Me.DetailView, Me.ListView, Me.mnuData, Me.btnSvrManager, Me.btnEditSvr, Me.btnDelSvr, Me.mnuUser, Me.btnAddUserProfile, Me.btnEditUserProfile, Me.btnDelUserProfile, Me.BarButtonItem1, Me.mnuTools, Me.btnChngPassword, Me.mnuChngDetSeting, Me.btnAddQry, Me.btnEditQry, Me.btnDelQry, Me.BarButtonItem12, Me.btnLogOut, Me.BarSubItem1, Me.mnuRqst, Me.BarButtonItem2, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem3, Me.mnuUserRights, Me.BarButtonItem4, Me.BarButtonItem14, Me.BarButtonItem15, Me.BarButtonItem16, Me.btnAdminRhts, Me.btnRptRhts, Me.btnAssignRhts, Me.BarButtonItem17, Me.mnuDomainManager, Me.btnUserProfileManager, Me.btnUserManager, Me.BarButtonItem5, Me.btnClose, Me.btnShowRpt, Me.BarEditItem1, Me.actDomain1})
        Me.BarManager1.LargeImages = Me.ImageList1
        Me.BarManager1.MaxItemId = 74
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.actDomain, Me.RepositoryItemImageComboBox1, Me.RepositoryItemGridLookUpEdit1})
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.actDomain2, "", False, True, True, 275), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnShowRpt, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuViewTypes, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnClose, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.Text = "Custom 2"
        '
        'actDomain2
        '
        Me.actDomain2.Caption = "BarEditItem1"
        Me.actDomain2.Edit = Me.actDomain
        Me.actDomain2.EditValue = ""
        Me.actDomain2.Enabled = False
        Me.actDomain2.Id = 3
        Me.actDomain2.Name = "actDomain2"
        '
        'actDomain
        '
        Me.actDomain.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.actDomain.Appearance.Options.UseFont = True
        Me.actDomain.AutoHeight = False
        Me.actDomain.Name = "actDomain"
        '
        'btnShowRpt
        '
        Me.btnShowRpt.Caption = "Show Report"
        Me.btnShowRpt.Id = 70
        Me.btnShowRpt.ImageIndex = 23
        Me.btnShowRpt.Name = "btnShowRpt"
        '
        'mnuViewTypes
        '
        Me.mnuViewTypes.Caption = "View Types"
        Me.mnuViewTypes.Id = 4
        Me.mnuViewTypes.ImageIndex = 20
        Me.mnuViewTypes.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.LargeIcons), New DevExpress.XtraBars.LinkPersistInfo(Me.SmallIcons), New DevExpress.XtraBars.LinkPersistInfo(Me.DetailView), New DevExpress.XtraBars.LinkPersistInfo(Me.ListView)})
        Me.mnuViewTypes.Name = "mnuViewTypes"
        '
        'LargeIcons
        '
        Me.LargeIcons.Caption = "Large Icons"
        Me.LargeIcons.Id = 5
        Me.LargeIcons.ImageIndex = 19
        Me.LargeIcons.Name = "LargeIcons"
        Me.LargeIcons.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SmallIcons
        '
        Me.SmallIcons.Caption = "Small Icons"
        Me.SmallIcons.Id = 6
        Me.SmallIcons.ImageIndex = 20
        Me.SmallIcons.Name = "SmallIcons"
        Me.SmallIcons.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DetailView
        '
        Me.DetailView.Caption = "Detail View"
        Me.DetailView.Id = 7
        Me.DetailView.ImageIndex = 21
        Me.DetailView.Name = "DetailView"
        '
        'ListView
        '
        Me.ListView.Caption = "List View"
        Me.ListView.Id = 8
        Me.ListView.ImageIndex = 22
        Me.ListView.Name = "ListView"
        '
        'btnClose
        '
        Me.btnClose.Caption = "Exit"
        Me.btnClose.Id = 69
        Me.btnClose.ImageIndex = 16
        Me.btnClose.Name = "btnClose"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1028, 26)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 746)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1028, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 26)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 720)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1028, 26)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 720)
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar"})
        '
        'DockPanel1
        '
        Me.DockPanel1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockPanel1.Appearance.Options.UseFont = True
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DockPanel1.ID = New System.Guid("a9774a5e-cc26-4668-a335-3c639f456a1e")
        Me.DockPanel1.Location = New System.Drawing.Point(0, 26)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Size = New System.Drawing.Size(243, 720)
        Me.DockPanel1.Text = "TELLEDOR User Desk"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.NavBarControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(239, 694)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.grpReports
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.NavBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavBarControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.grpReports, Me.grpRequests, Me.GrpSwitchDomain})
        Me.NavBarControl1.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.ipubReports, Me.imyReports, Me.iAvailableReports, Me.iScheduling, Me.iNewReportRequest, Me.iNewRequest, Me.iInbox, Me.iOutbox, Me.iImportReport, Me.iExportReport, Me.iimportfrmDomains, Me.iimportreportwithdata})
        Me.NavBarControl1.LargeImages = Me.ImageList1
        Me.NavBarControl1.Location = New System.Drawing.Point(0, 0)
        Me.NavBarControl1.LookAndFeel.SkinName = "Money Twins"
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.Size = New System.Drawing.Size(239, 694)
        Me.NavBarControl1.SmallImages = Me.ImageList1
        Me.NavBarControl1.TabIndex = 2
        Me.NavBarControl1.Text = "NavBarControl1"
        Me.NavBarControl1.View = New DevExpress.XtraNavBar.ViewInfo.SkinExplorerBarViewInfoRegistrator
        '
        'grpReports
        '
        Me.grpReports.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReports.Appearance.Options.UseFont = True
        Me.grpReports.Caption = "Reports"
        Me.grpReports.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.grpReports.Expanded = True
        Me.grpReports.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.grpReports.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.ipubReports), New DevExpress.XtraNavBar.NavBarItemLink(Me.imyReports), New DevExpress.XtraNavBar.NavBarItemLink(Me.iAvailableReports)})
        Me.grpReports.Name = "grpReports"
        '
        'ipubReports
        '
        Me.ipubReports.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ipubReports.Appearance.Options.UseFont = True
        Me.ipubReports.Caption = "Public Reports"
        Me.ipubReports.LargeImageIndex = 6
        Me.ipubReports.Name = "ipubReports"
        Me.ipubReports.SmallImageIndex = 6
        '
        'imyReports
        '
        Me.imyReports.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imyReports.Appearance.Options.UseFont = True
        Me.imyReports.Caption = "My Reports"
        Me.imyReports.LargeImageIndex = 7
        Me.imyReports.Name = "imyReports"
        Me.imyReports.SmallImageIndex = 7
        '
        'iAvailableReports
        '
        Me.iAvailableReports.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iAvailableReports.Appearance.Options.UseFont = True
        Me.iAvailableReports.Caption = "Available Reports"
        Me.iAvailableReports.LargeImageIndex = 8
        Me.iAvailableReports.Name = "iAvailableReports"
        Me.iAvailableReports.SmallImageIndex = 8
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Controls.Add(Me.cboSwitchDomain)
        Me.NavBarGroupControlContainer1.Controls.Add(Me.Label1)
        Me.NavBarGroupControlContainer1.Controls.Add(Me.btnSwitchDomain)
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        Me.NavBarGroupControlContainer1.Size = New System.Drawing.Size(234, 88)
        Me.NavBarGroupControlContainer1.TabIndex = 0
        '
        'cboSwitchDomain
        '
        Me.cboSwitchDomain.Location = New System.Drawing.Point(112, 15)
        Me.cboSwitchDomain.Name = "cboSwitchDomain"
        Me.cboSwitchDomain.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSwitchDomain.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DomainID", "DomainID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DomainName", "Domain Name", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DomainDescription", "DomainDescription", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CompanyName", "CompanyName", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DomainType", "DomainType", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Owner", "Owner", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RecStat", "RecStat", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CreatedDateTime", "CreatedDateTime", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LastModifiedUserID", "LastModifiedUserID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LastModifiedDateTime", "LastModifiedDateTime", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
        Me.cboSwitchDomain.Size = New System.Drawing.Size(119, 20)
        Me.cboSwitchDomain.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(30, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select Domain"
        '
        'btnSwitchDomain
        '
        Me.btnSwitchDomain.Location = New System.Drawing.Point(64, 55)
        Me.btnSwitchDomain.Name = "btnSwitchDomain"
        Me.btnSwitchDomain.Size = New System.Drawing.Size(94, 27)
        Me.btnSwitchDomain.TabIndex = 1
        Me.btnSwitchDomain.Text = "Switch Domain"
        '
        'grpRequests
        '
        Me.grpRequests.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRequests.Appearance.Options.UseFont = True
        Me.grpRequests.Caption = "Requests"
        Me.grpRequests.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.grpRequests.Expanded = True
        Me.grpRequests.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.iNewRequest), New DevExpress.XtraNavBar.NavBarItemLink(Me.iInbox), New DevExpress.XtraNavBar.NavBarItemLink(Me.iOutbox)})
        Me.grpRequests.Name = "grpRequests"
        '
        'iNewRequest
        '
        Me.iNewRequest.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iNewRequest.Appearance.Options.UseFont = True
        Me.iNewRequest.Caption = "New Request"
        Me.iNewRequest.Name = "iNewRequest"
        Me.iNewRequest.SmallImageIndex = 14
        '
        'iInbox
        '
        Me.iInbox.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iInbox.Appearance.Options.UseFont = True
        Me.iInbox.Caption = "Inbox"
        Me.iInbox.Name = "iInbox"
        Me.iInbox.SmallImageIndex = 10
        '
        'iOutbox
        '
        Me.iOutbox.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iOutbox.Appearance.Options.UseFont = True
        Me.iOutbox.Caption = "Outbox"
        Me.iOutbox.Name = "iOutbox"
        Me.iOutbox.SmallImageIndex = 11
        '
        'GrpSwitchDomain
        '
        Me.GrpSwitchDomain.Caption = "Switch Domain"
        Me.GrpSwitchDomain.ControlContainer = Me.NavBarGroupControlContainer1
        Me.GrpSwitchDomain.DragDropFlags = DevExpress.XtraNavBar.NavBarDragDrop.None
        Me.GrpSwitchDomain.Expanded = True
        Me.GrpSwitchDomain.GroupClientHeight = 93
        Me.GrpSwitchDomain.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.GrpSwitchDomain.Name = "GrpSwitchDomain"
        '
        'iScheduling
        '
        Me.iScheduling.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iScheduling.Appearance.Options.UseFont = True
        Me.iScheduling.Caption = "Scheduling"
        Me.iScheduling.Name = "iScheduling"
        Me.iScheduling.SmallImageIndex = 12
        '
        'iNewReportRequest
        '
        Me.iNewReportRequest.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iNewReportRequest.Appearance.Options.UseFont = True
        Me.iNewReportRequest.Caption = "New Report Request"
        Me.iNewReportRequest.Name = "iNewReportRequest"
        Me.iNewReportRequest.SmallImageIndex = 11
        '
        'iImportReport
        '
        Me.iImportReport.Caption = "Import Report"
        Me.iImportReport.LargeImageIndex = 27
        Me.iImportReport.Name = "iImportReport"
        Me.iImportReport.SmallImageIndex = 27
        '
        'iExportReport
        '
        Me.iExportReport.Caption = "Export Report"
        Me.iExportReport.Name = "iExportReport"
        Me.iExportReport.SmallImageIndex = 26
        '
        'iimportfrmDomains
        '
        Me.iimportfrmDomains.Caption = "Import Report From Domains"
        Me.iimportfrmDomains.Name = "iimportfrmDomains"
        Me.iimportfrmDomains.SmallImageIndex = 25
        '
        'iimportreportwithdata
        '
        Me.iimportreportwithdata.Caption = "Import Report With Data"
        Me.iimportreportwithdata.Name = "iimportreportwithdata"
        Me.iimportreportwithdata.SmallImageIndex = 24
        '
        'mnuReports
        '
        Me.mnuReports.Caption = "Create New Report"
        Me.mnuReports.Id = 1
        Me.mnuReports.Name = "mnuReports"
        '
        'mnuData
        '
        Me.mnuData.Caption = "Data Manager"
        Me.mnuData.Id = 14
        Me.mnuData.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnSvrManager), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAddQry, True)})
        Me.mnuData.Name = "mnuData"
        '
        'btnSvrManager
        '
        Me.btnSvrManager.Caption = "Server Manager..."
        Me.btnSvrManager.Id = 15
        Me.btnSvrManager.Name = "btnSvrManager"
        '
        'btnAddQry
        '
        Me.btnAddQry.Caption = "Query Builder..."
        Me.btnAddQry.Id = 29
        Me.btnAddQry.Name = "btnAddQry"
        '
        'btnEditSvr
        '
        Me.btnEditSvr.Caption = "Edit Server"
        Me.btnEditSvr.Id = 16
        Me.btnEditSvr.Name = "btnEditSvr"
        '
        'btnDelSvr
        '
        Me.btnDelSvr.Caption = "Delete Server"
        Me.btnDelSvr.Id = 17
        Me.btnDelSvr.Name = "btnDelSvr"
        '
        'mnuUser
        '
        Me.mnuUser.Caption = "Users Manager"
        Me.mnuUser.Id = 19
        Me.mnuUser.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnUserProfileManager, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnUserManager, True)})
        Me.mnuUser.Name = "mnuUser"
        '
        'btnUserProfileManager
        '
        Me.btnUserProfileManager.Caption = "Profile Manager..."
        Me.btnUserProfileManager.Id = 66
        Me.btnUserProfileManager.Name = "btnUserProfileManager"
        '
        'btnUserManager
        '
        Me.btnUserManager.Caption = "User Manager"
        Me.btnUserManager.Id = 67
        Me.btnUserManager.Name = "btnUserManager"
        '
        'btnAddUserProfile
        '
        Me.btnAddUserProfile.Caption = "Add New User"
        Me.btnAddUserProfile.Id = 20
        Me.btnAddUserProfile.Name = "btnAddUserProfile"
        '
        'btnEditUserProfile
        '
        Me.btnEditUserProfile.Caption = "Edit User Profile"
        Me.btnEditUserProfile.Id = 21
        Me.btnEditUserProfile.Name = "btnEditUserProfile"
        '
        'btnDelUserProfile
        '
        Me.btnDelUserProfile.Caption = "Delete User Profile"
        Me.btnDelUserProfile.Id = 22
        Me.btnDelUserProfile.Name = "btnDelUserProfile"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 23
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'mnuTools
        '
        Me.mnuTools.Caption = "Tools"
        Me.mnuTools.Id = 24
        Me.mnuTools.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnChngPassword), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuChngDetSeting)})
        Me.mnuTools.Name = "mnuTools"
        '
        'btnChngPassword
        '
        Me.btnChngPassword.Caption = "Change My Password"
        Me.btnChngPassword.Id = 25
        Me.btnChngPassword.Name = "btnChngPassword"
        '
        'mnuChngDetSeting
        '
        Me.mnuChngDetSeting.Caption = "Change My Details/Settings"
        Me.mnuChngDetSeting.Id = 26
        Me.mnuChngDetSeting.Name = "mnuChngDetSeting"
        '
        'btnEditQry
        '
        Me.btnEditQry.Caption = "Edit Query"
        Me.btnEditQry.Id = 30
        Me.btnEditQry.Name = "btnEditQry"
        '
        'btnDelQry
        '
        Me.btnDelQry.Caption = "Delete Query"
        Me.btnDelQry.Id = 31
        Me.btnDelQry.Name = "btnDelQry"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "BarButtonItem12"
        Me.BarButtonItem12.Id = 33
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'btnLogOut
        '
        Me.btnLogOut.Caption = "Log Out"
        Me.btnLogOut.Id = 36
        Me.btnLogOut.Name = "btnLogOut"
        Me.btnLogOut.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "BarSubItem1"
        Me.BarSubItem1.Id = 37
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'mnuRqst
        '
        Me.mnuRqst.Caption = "New Requests"
        Me.mnuRqst.Id = 38
        Me.mnuRqst.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem7, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem17), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3, True)})
        Me.mnuRqst.Name = "mnuRqst"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "New Report Request"
        Me.BarButtonItem2.Id = 39
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Report Access Request"
        Me.BarButtonItem7.Id = 44
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "Assign Rights Request"
        Me.BarButtonItem17.Id = 64
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Domain Access Request"
        Me.BarButtonItem8.Id = 45
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "New Request"
        Me.BarButtonItem3.Id = 49
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Reply To Request"
        Me.BarButtonItem9.Id = 46
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Action On Request"
        Me.BarButtonItem10.Id = 47
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Delete Request"
        Me.BarButtonItem11.Id = 48
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'mnuUserRights
        '
        Me.mnuUserRights.Caption = "User Rights"
        Me.mnuUserRights.Id = 51
        Me.mnuUserRights.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnAdminRhts), New DevExpress.XtraBars.LinkPersistInfo(Me.btnRptRhts), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAssignRhts, True)})
        Me.mnuUserRights.Name = "mnuUserRights"
        '
        'btnAdminRhts
        '
        Me.btnAdminRhts.Caption = "Admin Rights"
        Me.btnAdminRhts.Id = 61
        Me.btnAdminRhts.Name = "btnAdminRhts"
        '
        'btnRptRhts
        '
        Me.btnRptRhts.Caption = "Report Rights"
        Me.btnRptRhts.Id = 62
        Me.btnRptRhts.Name = "btnRptRhts"
        '
        'btnAssignRhts
        '
        Me.btnAssignRhts.Caption = "Assign Rights"
        Me.btnAssignRhts.Id = 63
        Me.btnAssignRhts.Name = "btnAssignRhts"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "BarButtonItem4"
        Me.BarButtonItem4.Id = 52
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "Add"
        Me.BarButtonItem14.Id = 58
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "Edit"
        Me.BarButtonItem15.Id = 59
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "Delete"
        Me.BarButtonItem16.Id = 60
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'mnuDomainManager
        '
        Me.mnuDomainManager.Caption = "Domain Manager"
        Me.mnuDomainManager.Id = 65
        Me.mnuDomainManager.Name = "mnuDomainManager"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Close"
        Me.BarButtonItem5.Id = 68
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Caption = "BarEditItem1"
        Me.BarEditItem1.Edit = Me.RepositoryItemGridLookUpEdit1
        Me.BarEditItem1.Id = 72
        Me.BarEditItem1.Name = "BarEditItem1"
        '
        'RepositoryItemGridLookUpEdit1
        '
        Me.RepositoryItemGridLookUpEdit1.AutoHeight = False
        Me.RepositoryItemGridLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemGridLookUpEdit1.Name = "RepositoryItemGridLookUpEdit1"
        Me.RepositoryItemGridLookUpEdit1.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'actDomain1
        '
        Me.actDomain1.Caption = "BarStaticItem1"
        Me.actDomain1.Id = 73
        Me.actDomain1.Name = "actDomain1"
        Me.actDomain1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.AutoHeight = False
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageComboBox1.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "Alex", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "Jordan", -1)})
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        '
        'lstView1
        '
        Me.lstView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstView1.LabelWrap = False
        Me.lstView1.LargeImageList = Me.ImageList1
        Me.lstView1.Location = New System.Drawing.Point(3, 3)
        Me.lstView1.MultiSelect = False
        Me.lstView1.Name = "lstView1"
        Me.lstView1.Size = New System.Drawing.Size(779, 714)
        Me.lstView1.SmallImageList = Me.ImageList1
        Me.lstView1.TabIndex = 15
        Me.lstView1.UseCompatibleStateImageBehavior = False
        Me.lstView1.View = System.Windows.Forms.View.Details
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lstView1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(243, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(785, 720)
        Me.PanelControl1.TabIndex = 4
        Me.PanelControl1.Text = "PanelControl1"
        '
        'frmMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMainForm"
        Me.Text = "My Desk"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RptPublicBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsMain1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.actDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl1.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.PerformLayout()
        CType(Me.cboSwitchDomain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents RptPublicBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsMain1 As _telleDor.dsMain
    Friend WithEvents DsMain1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents mnuReports As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents grpReports As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents ipubReports As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents imyReports As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iAvailableReports As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents grpRequests As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents iNewRequest As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iInbox As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iOutbox As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iScheduling As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iNewReportRequest As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents actDomain2 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents actDomain As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents mnuViewTypes As DevExpress.XtraBars.BarSubItem
    Friend WithEvents LargeIcons As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SmallIcons As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DetailView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ListView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuData As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnSvrManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEditSvr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDelSvr As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUser As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnAddUserProfile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEditUserProfile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDelUserProfile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTools As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnChngPassword As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuChngDetSeting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents btnAddQry As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEditQry As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDelQry As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLogOut As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuRqst As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUserRights As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuDomainManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAdminRhts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRptRhts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAssignRhts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lstView1 As System.Windows.Forms.ListView
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUserManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnUserProfileManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnShowRpt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents GrpSwitchDomain As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents btnSwitchDomain As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iImportReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iExportReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iimportfrmDomains As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents iimportreportwithdata As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents actDomain1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents cboSwitchDomain As DevExpress.XtraEditors.LookUpEdit

End Class
