Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim LevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarManager1 = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.mnufile = New DevExpress.XtraBars.BarSubItem
        Me.mnuexport = New DevExpress.XtraBars.BarSubItem
        Me.Mnuhtml = New DevExpress.XtraBars.BarButtonItem
        Me.mnuxsl = New DevExpress.XtraBars.BarButtonItem
        Me.mnuxml = New DevExpress.XtraBars.BarButtonItem
        Me.mnutext = New DevExpress.XtraBars.BarButtonItem
        Me.mnuprintpreview = New DevExpress.XtraBars.BarSubItem
        Me.mnucolor = New DevExpress.XtraBars.BarButtonItem
        Me.mnubandw = New DevExpress.XtraBars.BarButtonItem
        Me.mnuPrintPrv = New DevExpress.XtraBars.BarButtonItem
        Me.mnuprint = New DevExpress.XtraBars.BarSubItem
        Me.mnuprintcolor = New DevExpress.XtraBars.BarButtonItem
        Me.mnuprintbw = New DevExpress.XtraBars.BarButtonItem
        Me.mnuPrint1 = New DevExpress.XtraBars.BarButtonItem
        Me.mnuexit = New DevExpress.XtraBars.BarButtonItem
        Me.mnuview = New DevExpress.XtraBars.BarSubItem
        Me.mnulook = New DevExpress.XtraBars.BarSubItem
        Me.mnudefault = New DevExpress.XtraBars.BarButtonItem
        Me.mnuuflat = New DevExpress.XtraBars.BarButtonItem
        Me.mnuoffice = New DevExpress.XtraBars.BarButtonItem
        Me.mnuxp = New DevExpress.XtraBars.BarButtonItem
        Me.mnumixed = New DevExpress.XtraBars.BarButtonItem
        Me.mnugroup = New DevExpress.XtraBars.BarButtonItem
        Me.mnuindicator = New DevExpress.XtraBars.BarButtonItem
        Me.mnusummary = New DevExpress.XtraBars.BarButtonItem
        Me.mnugrpfooter = New DevExpress.XtraBars.BarButtonItem
        Me.mnuheaders = New DevExpress.XtraBars.BarButtonItem
        Me.mnubands = New DevExpress.XtraBars.BarButtonItem
        Me.mnuvertical = New DevExpress.XtraBars.BarButtonItem
        Me.mnuhorizontal = New DevExpress.XtraBars.BarButtonItem
        Me.mnucolumn = New DevExpress.XtraBars.BarButtonItem
        Me.mnumultirow = New DevExpress.XtraBars.BarButtonItem
        Me.mnuautopre = New DevExpress.XtraBars.BarButtonItem
        Me.mnufullcoll = New DevExpress.XtraBars.BarButtonItem
        Me.mnufullexpn = New DevExpress.XtraBars.BarButtonItem
        Me.mnucolcust = New DevExpress.XtraBars.BarButtonItem
        Me.mnucomgroup = New DevExpress.XtraBars.BarButtonItem
        Me.mnutooptip = New DevExpress.XtraBars.BarButtonItem
        Me.mnuincsearch = New DevExpress.XtraBars.BarButtonItem
        Me.mnuoption = New DevExpress.XtraBars.BarSubItem
        Me.mnusearch = New DevExpress.XtraBars.BarButtonItem
        Me.mnureport = New DevExpress.XtraBars.BarSubItem
        Me.mnurptexport = New DevExpress.XtraBars.BarButtonItem
        Me.mnuemail = New DevExpress.XtraBars.BarSubItem
        Me.mnumailexcel = New DevExpress.XtraBars.BarButtonItem
        Me.mnumailxml = New DevExpress.XtraBars.BarButtonItem
        Me.mnumailhtml = New DevExpress.XtraBars.BarButtonItem
        Me.iPaintStyle1 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem
        Me.btnToggleToCube = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.tlbgrouppanel = New DevExpress.XtraBars.BarCheckItem
        Me.tlbindicator = New DevExpress.XtraBars.BarCheckItem
        Me.tlbsummaryfot = New DevExpress.XtraBars.BarCheckItem
        Me.tlbgrpsummary = New DevExpress.XtraBars.BarCheckItem
        Me.tlbheader = New DevExpress.XtraBars.BarCheckItem
        Me.tlbbands = New DevExpress.XtraBars.BarCheckItem
        Me.tlbvertical = New DevExpress.XtraBars.BarCheckItem
        Me.tlbhorizontal = New DevExpress.XtraBars.BarCheckItem
        Me.tlbmulticol = New DevExpress.XtraBars.BarCheckItem
        Me.tlbfullexp = New DevExpress.XtraBars.BarCheckItem
        Me.tlbbestfit = New DevExpress.XtraBars.BarCheckItem
        Me.chkSummary = New DevExpress.XtraBars.BarCheckItem
        Me.chkcomments = New DevExpress.XtraBars.BarCheckItem
        Me.tborefresh = New DevExpress.XtraBars.BarButtonItem
        Me.tbrsavelayout = New DevExpress.XtraBars.BarButtonItem
        Me.BarCheckItem1 = New DevExpress.XtraBars.BarCheckItem
        Me.btnShowAll = New DevExpress.XtraBars.BarButtonItem
        Me.btnClose1 = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem
        Me.mnuhelp = New DevExpress.XtraBars.BarSubItem
        Me.mnucontain = New DevExpress.XtraBars.BarButtonItem
        Me.mnuindex = New DevExpress.XtraBars.BarButtonItem
        Me.mnuabout = New DevExpress.XtraBars.BarButtonItem
        Me.tbrprint = New DevExpress.XtraBars.BarToolbarsListItem
        Me.mnusearchhelp = New DevExpress.XtraBars.BarButtonItem
        Me.tbrlook = New DevExpress.XtraBars.BarToolbarsListItem
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem
        Me.BarLargeButtonItem2 = New DevExpress.XtraBars.BarLargeButtonItem
        Me.mnulayout = New DevExpress.XtraBars.BarSubItem
        Me.mnusavelay = New DevExpress.XtraBars.BarButtonItem
        Me.mnurestorelay = New DevExpress.XtraBars.BarButtonItem
        Me.mnurptimport = New DevExpress.XtraBars.BarButtonItem
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem
        Me.tbrfullexpand = New DevExpress.XtraBars.BarButtonItem
        Me.btnexit = New DevExpress.XtraBars.BarButtonItem
        Me.tbrgrouppanel1 = New DevExpress.XtraBars.BarButtonItem
        Me.tbrindicator1 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem
        Me.tbrgrouppanel2 = New DevExpress.XtraBars.BarButtonItem
        Me.tbrindicator2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
        Me.tlbrgrouppanel = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem21 = New DevExpress.XtraBars.BarButtonItem
        Me.tlbautocol = New DevExpress.XtraBars.BarCheckItem
        Me.tlbautopre = New DevExpress.XtraBars.BarCheckItem
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.mnuFullExpandLevel = New DevExpress.XtraBars.BarButtonItem
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.imageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.panelContainer1 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel2 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel2_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.listView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.lstSummary = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.RuntimeCustomization = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel3_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.tboLevelNames = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnShowLevel = New DevExpress.XtraEditors.SimpleButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl
        Me.btnRowFilter = New DevExpress.XtraEditors.SimpleButton
        Me.chkRowFilter = New DevExpress.XtraEditors.CheckEdit
        Me.NavBarGroupControlContainer4 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboLevel = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboStyleCondition = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnStyleConditions = New DevExpress.XtraEditors.SimpleButton
        Me.NavBarGroupControlContainer5 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboLevelStyleFormat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboLevelIntervalGrouping = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboDateField = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnIntervalGrouping = New DevExpress.XtraEditors.SimpleButton
        Me.cboGroupinterval = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.NavBarGroupControlContainer6 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboLevelFormulaColumn = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnFormula = New DevExpress.XtraEditors.SimpleButton
        Me.cboType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtName = New DevExpress.XtraEditors.TextEdit
        Me.txtbtnFormula = New DevExpress.XtraEditors.ButtonEdit
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.ButtonEdit1 = New DevExpress.XtraEditors.ButtonEdit
        Me.AutoFilter = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroup4 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroup5 = New DevExpress.XtraNavBar.NavBarGroup
        Me.FormulaColumn = New DevExpress.XtraNavBar.NavBarGroup
        Me.percentColumn = New DevExpress.XtraNavBar.NavBarGroup
        Me.Statusbar = New System.Windows.Forms.StatusBar
        Me.Panel1 = New System.Windows.Forms.StatusBarPanel
        Me.Panel2 = New System.Windows.Forms.StatusBarPanel
        Me.Panel3 = New System.Windows.Forms.StatusBarPanel
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbrgrouppanel = New System.Windows.Forms.ToolBarButton
        Me.tbrindicator = New System.Windows.Forms.ToolBarButton
        Me.tbrsummaryfot = New System.Windows.Forms.ToolBarButton
        Me.tbrgrpsummary = New System.Windows.Forms.ToolBarButton
        Me.tbrheader = New System.Windows.Forms.ToolBarButton
        Me.tbrbands = New System.Windows.Forms.ToolBarButton
        Me.tbrvertical = New System.Windows.Forms.ToolBarButton
        Me.tbrhorizontal = New System.Windows.Forms.ToolBarButton
        Me.tbrmulticol = New System.Windows.Forms.ToolBarButton
        Me.tbrfullexp = New System.Windows.Forms.ToolBarButton
        Me.tbrbestfit = New System.Windows.Forms.ToolBarButton
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuexportrows = New System.Windows.Forms.MenuItem
        Me.XtraGridBlending1 = New DevExpress.XtraGrid.Blending.XtraGridBlending
        Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.PrintableComponentLink1 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.Bar4 = New DevExpress.XtraBars.Bar
        Me.iPaintStyle = New DevExpress.XtraBars.BarSubItem
        Me.MyGrid = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelContainer1.SuspendLayout()
        Me.DockPanel2.SuspendLayout()
        Me.DockPanel2_Container.SuspendLayout()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.RuntimeCustomization.SuspendLayout()
        Me.DockPanel3_Container.SuspendLayout()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl1.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.tboLevelNames.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer3.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.chkRowFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer4.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.cboLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStyleCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer5.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.cboLevelStyleFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLevelIntervalGrouping.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDateField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboGroupinterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer6.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.cboLevelFormulaColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtbtnFormula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "&File"
        Me.BarSubItem1.Id = 3
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Id = 1
        Me.BarLargeButtonItem1.Name = "BarLargeButtonItem1"
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.imlToolBar
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.mnufile, Me.mnuexport, Me.Mnuhtml, Me.mnuxsl, Me.mnuxml, Me.mnutext, Me.mnuprintpreview, Me.mnucolor, Me.mnubandw, Me.mnuexit, Me.mnuview, Me.BarButtonItem10, Me.mnulook, Me.mnudefault, Me.mnuuflat, Me.mnuoffice, Me.mnuxp, Me.mnumixed, Me.mnugroup, Me.mnuindicator, Me.mnusummary, Me.mnuheaders, Me.mnubands, Me.mnuvertical, Me.mnuhorizontal, Me.mnucolumn, Me.mnuautopre, Me.mnufullcoll, Me.mnufullexpn, Me.mnucolcust, Me.mnuhelp, Me.mnucontain, Me.mnuindex, Me.mnuabout, Me.tbrprint, Me.mnusearchhelp, Me.tbrlook, Me.BarSubItem2, Me.BarLargeButtonItem2, Me.mnuoption, Me.mnumultirow, Me.mnusearch, Me.mnugrpfooter, Me.mnucomgroup, Me.mnulayout, Me.mnusavelay, Me.mnurestorelay, Me.mnureport, Me.mnurptexport, Me.mnurptimport, Me.mnutooptip, Me.mnuincsearch, Me.BarStaticItem2, Me.mnuemail, Me.mnumailexcel, Me.mnumailxml, Me.mnumailhtml, Me.mnuprint, Me.mnuprintcolor, Me.mnuprintbw, Me.tbrfullexpand, Me.btnexit, Me.tbrgrouppanel1, Me.tbrindicator1, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonItem14, Me.tbrgrouppanel2, Me.tbrindicator2, Me.BarButtonItem2, Me.tlbrgrouppanel, Me.BarSubItem3, Me.BarButtonItem3, Me.BarButtonItem15, Me.iPaintStyle1, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarButtonItem18, Me.BarButtonItem19, Me.BarButtonItem20, Me.BarButtonItem21, Me.btnToggleToCube, Me.BarButtonItem23, Me.tlbgrouppanel, Me.tlbindicator, Me.tlbsummaryfot, Me.tlbgrpsummary, Me.tlbheader, Me.tlbbands, Me.tlbvertical, Me.tlbhorizontal, Me.tlbautocol, Me.tlbmulticol, Me.tlbautopre, Me.tlbfullexp, Me.tlbbestfit, Me.BarEditItem1, Me.mnuFullExpandLevel, Me.chkSummary, Me.chkcomments, Me.tborefresh, Me.tbrsavelayout, Me.BarCheckItem1, Me.btnShowAll, Me.btnClose1, Me.mnuPrint1, Me.mnuPrintPrv})
        Me.BarManager1.MainMenu = Me.Bar1
        Me.BarManager1.MaxItemId = 173
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RepositoryItemComboBox3, Me.RepositoryItemTextEdit1})
        '
        'Bar1
        '
        Me.Bar1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Bar1.Appearance.BackColor2 = System.Drawing.Color.White
        Me.Bar1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Bar1.Appearance.Options.UseBackColor = True
        Me.Bar1.Appearance.Options.UseForeColor = True
        Me.Bar1.BarName = "Main Menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(260, 125)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnufile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuview), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuoption), New DevExpress.XtraBars.LinkPersistInfo(Me.iPaintStyle1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnToggleToCube), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem23)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main Menu"
        '
        'mnufile
        '
        Me.mnufile.Caption = "&File"
        Me.mnufile.Id = 1
        Me.mnufile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexport), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnuprintpreview, False), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuPrintPrv, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnuprint, False), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuPrint1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuexit)})
        Me.mnufile.Name = "mnufile"
        '
        'mnuexport
        '
        Me.mnuexport.Caption = "&Export To"
        Me.mnuexport.Glyph = CType(resources.GetObject("mnuexport.Glyph"), System.Drawing.Image)
        Me.mnuexport.Id = 2
        Me.mnuexport.ImageIndex = 33
        Me.mnuexport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.Mnuhtml), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuxsl), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuxml), New DevExpress.XtraBars.LinkPersistInfo(Me.mnutext)})
        Me.mnuexport.Name = "mnuexport"
        '
        'Mnuhtml
        '
        Me.Mnuhtml.Caption = "&HTML"
        Me.Mnuhtml.Glyph = CType(resources.GetObject("Mnuhtml.Glyph"), System.Drawing.Image)
        Me.Mnuhtml.Id = 3
        Me.Mnuhtml.ImageIndex = 24
        Me.Mnuhtml.Name = "Mnuhtml"
        '
        'mnuxsl
        '
        Me.mnuxsl.Caption = "&Excel"
        Me.mnuxsl.Glyph = CType(resources.GetObject("mnuxsl.Glyph"), System.Drawing.Image)
        Me.mnuxsl.Id = 4
        Me.mnuxsl.Name = "mnuxsl"
        '
        'mnuxml
        '
        Me.mnuxml.Caption = "&XML"
        Me.mnuxml.Glyph = CType(resources.GetObject("mnuxml.Glyph"), System.Drawing.Image)
        Me.mnuxml.Id = 5
        Me.mnuxml.Name = "mnuxml"
        '
        'mnutext
        '
        Me.mnutext.Caption = "&Text"
        Me.mnutext.Glyph = CType(resources.GetObject("mnutext.Glyph"), System.Drawing.Image)
        Me.mnutext.Id = 6
        Me.mnutext.Name = "mnutext"
        '
        'mnuprintpreview
        '
        Me.mnuprintpreview.Caption = "Print Pre&view"
        Me.mnuprintpreview.Glyph = CType(resources.GetObject("mnuprintpreview.Glyph"), System.Drawing.Image)
        Me.mnuprintpreview.Id = 7
        Me.mnuprintpreview.ImageIndex = 31
        Me.mnuprintpreview.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnucolor), New DevExpress.XtraBars.LinkPersistInfo(Me.mnubandw)})
        Me.mnuprintpreview.Name = "mnuprintpreview"
        '
        'mnucolor
        '
        Me.mnucolor.Caption = "&Color"
        Me.mnucolor.Id = 8
        Me.mnucolor.ImageIndex = 20
        Me.mnucolor.Name = "mnucolor"
        '
        'mnubandw
        '
        Me.mnubandw.Caption = "&Black And White"
        Me.mnubandw.Id = 9
        Me.mnubandw.ImageIndex = 12
        Me.mnubandw.Name = "mnubandw"
        '
        'mnuPrintPrv
        '
        Me.mnuPrintPrv.Caption = "Print Pre&view"
        Me.mnuPrintPrv.Id = 172
        Me.mnuPrintPrv.Name = "mnuPrintPrv"
        '
        'mnuprint
        '
        Me.mnuprint.Caption = "&Print"
        Me.mnuprint.Glyph = CType(resources.GetObject("mnuprint.Glyph"), System.Drawing.Image)
        Me.mnuprint.Id = 96
        Me.mnuprint.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuprintcolor), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuprintbw)})
        Me.mnuprint.Name = "mnuprint"
        '
        'mnuprintcolor
        '
        Me.mnuprintcolor.Caption = "&Color"
        Me.mnuprintcolor.Id = 97
        Me.mnuprintcolor.ImageIndex = 20
        Me.mnuprintcolor.Name = "mnuprintcolor"
        '
        'mnuprintbw
        '
        Me.mnuprintbw.Caption = "&Black And White"
        Me.mnuprintbw.Id = 98
        Me.mnuprintbw.ImageIndex = 12
        Me.mnuprintbw.Name = "mnuprintbw"
        '
        'mnuPrint1
        '
        Me.mnuPrint1.Caption = "&print"
        Me.mnuPrint1.Id = 171
        Me.mnuPrint1.ImageIndex = 50
        Me.mnuPrint1.Name = "mnuPrint1"
        '
        'mnuexit
        '
        Me.mnuexit.Caption = "E&xit"
        Me.mnuexit.Glyph = CType(resources.GetObject("mnuexit.Glyph"), System.Drawing.Image)
        Me.mnuexit.Id = 11
        Me.mnuexit.Name = "mnuexit"
        '
        'mnuview
        '
        Me.mnuview.Caption = "&View"
        Me.mnuview.Id = 12
        Me.mnuview.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnulook), New DevExpress.XtraBars.LinkPersistInfo(Me.mnugroup, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuindicator), New DevExpress.XtraBars.LinkPersistInfo(Me.mnusummary), New DevExpress.XtraBars.LinkPersistInfo(Me.mnugrpfooter), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuheaders), New DevExpress.XtraBars.LinkPersistInfo(Me.mnubands), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuvertical, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuhorizontal), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnucolumn, False), New DevExpress.XtraBars.LinkPersistInfo(Me.mnumultirow), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnuautopre, False), New DevExpress.XtraBars.LinkPersistInfo(Me.mnufullcoll, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnufullexpn), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucolcust, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnucomgroup), New DevExpress.XtraBars.LinkPersistInfo(Me.mnutooptip), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuincsearch)})
        Me.mnuview.Name = "mnuview"
        '
        'mnulook
        '
        Me.mnulook.Border = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.mnulook.Caption = "&Look And Feel"
        Me.mnulook.Glyph = CType(resources.GetObject("mnulook.Glyph"), System.Drawing.Image)
        Me.mnulook.Id = 14
        Me.mnulook.ImageIndex = 26
        Me.mnulook.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnudefault), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuuflat), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuoffice, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuxp), New DevExpress.XtraBars.LinkPersistInfo(Me.mnumixed, True)})
        Me.mnulook.Name = "mnulook"
        Me.mnulook.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'mnudefault
        '
        Me.mnudefault.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnudefault.Caption = "&Default"
        Me.mnudefault.Id = 15
        Me.mnudefault.ImageIndex = 1
        Me.mnudefault.Name = "mnudefault"
        '
        'mnuuflat
        '
        Me.mnuuflat.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuuflat.Caption = "&Ultra Flat"
        Me.mnuuflat.Id = 16
        Me.mnuuflat.ImageIndex = 16
        Me.mnuuflat.Name = "mnuuflat"
        '
        'mnuoffice
        '
        Me.mnuoffice.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuoffice.Caption = "&Office 2003"
        Me.mnuoffice.Id = 17
        Me.mnuoffice.ImageIndex = 18
        Me.mnuoffice.Name = "mnuoffice"
        '
        'mnuxp
        '
        Me.mnuxp.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuxp.Caption = "&Xp"
        Me.mnuxp.Id = 18
        Me.mnuxp.ImageIndex = 17
        Me.mnuxp.Name = "mnuxp"
        '
        'mnumixed
        '
        Me.mnumixed.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnumixed.Caption = "&Mixed Xp"
        Me.mnumixed.Id = 19
        Me.mnumixed.ImageIndex = 15
        Me.mnumixed.Name = "mnumixed"
        '
        'mnugroup
        '
        Me.mnugroup.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnugroup.Caption = "Show Group Panel"
        Me.mnugroup.Id = 20
        Me.mnugroup.Name = "mnugroup"
        Me.mnugroup.Tag = "Show Group Panel"
        '
        'mnuindicator
        '
        Me.mnuindicator.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuindicator.Caption = "Show Indicator"
        Me.mnuindicator.Id = 21
        Me.mnuindicator.Name = "mnuindicator"
        Me.mnuindicator.Tag = "Show Indicator"
        '
        'mnusummary
        '
        Me.mnusummary.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnusummary.Caption = "Show Summary Footer"
        Me.mnusummary.Id = 22
        Me.mnusummary.Name = "mnusummary"
        Me.mnusummary.Tag = "Show Summary Footer"
        '
        'mnugrpfooter
        '
        Me.mnugrpfooter.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnugrpfooter.Caption = "Show Group Summary Footer"
        Me.mnugrpfooter.Id = 72
        Me.mnugrpfooter.Name = "mnugrpfooter"
        Me.mnugrpfooter.Tag = "Show Group Summary Footer"
        '
        'mnuheaders
        '
        Me.mnuheaders.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuheaders.Caption = "Show Headers"
        Me.mnuheaders.Id = 23
        Me.mnuheaders.Name = "mnuheaders"
        Me.mnuheaders.Tag = "Show Headers"
        '
        'mnubands
        '
        Me.mnubands.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnubands.Caption = "Show Bands"
        Me.mnubands.Id = 24
        Me.mnubands.Name = "mnubands"
        Me.mnubands.Tag = "Show Bands"
        '
        'mnuvertical
        '
        Me.mnuvertical.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuvertical.Caption = "Show Vertical Lines"
        Me.mnuvertical.Id = 25
        Me.mnuvertical.Name = "mnuvertical"
        Me.mnuvertical.Tag = "Show Vertical Lines"
        '
        'mnuhorizontal
        '
        Me.mnuhorizontal.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuhorizontal.Caption = "Show Horizontal Lines"
        Me.mnuhorizontal.Id = 26
        Me.mnuhorizontal.Name = "mnuhorizontal"
        Me.mnuhorizontal.Tag = "Show Horizontal Lines"
        '
        'mnucolumn
        '
        Me.mnucolumn.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnucolumn.Caption = "Column Auto Width"
        Me.mnucolumn.Id = 28
        Me.mnucolumn.Name = "mnucolumn"
        Me.mnucolumn.Tag = "Column Auto Width"
        '
        'mnumultirow
        '
        Me.mnumultirow.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnumultirow.Caption = "MultiSelection Row"
        Me.mnumultirow.Id = 51
        Me.mnumultirow.Name = "mnumultirow"
        Me.mnumultirow.Tag = "Multiselection Row"
        '
        'mnuautopre
        '
        Me.mnuautopre.Caption = "Auto Preview"
        Me.mnuautopre.Id = 29
        Me.mnuautopre.Name = "mnuautopre"
        Me.mnuautopre.Tag = "Auto Preview"
        '
        'mnufullcoll
        '
        Me.mnufullcoll.Caption = "Full Expands Groups"
        Me.mnufullcoll.Id = 30
        Me.mnufullcoll.Name = "mnufullcoll"
        Me.mnufullcoll.Tag = "Full Collapse"
        '
        'mnufullexpn
        '
        Me.mnufullexpn.Caption = "Full Expand"
        Me.mnufullexpn.Id = 31
        Me.mnufullexpn.Name = "mnufullexpn"
        Me.mnufullexpn.Tag = "Full Expand"
        Me.mnufullexpn.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnucolcust
        '
        Me.mnucolcust.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnucolcust.Caption = "Column Customization"
        Me.mnucolcust.Id = 32
        Me.mnucolcust.Name = "mnucolcust"
        Me.mnucolcust.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnucomgroup
        '
        Me.mnucomgroup.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnucomgroup.Caption = "Common Group Panel"
        Me.mnucomgroup.Id = 73
        Me.mnucomgroup.Name = "mnucomgroup"
        '
        'mnutooptip
        '
        Me.mnutooptip.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnutooptip.Caption = "Show Detail Tool Tips "
        Me.mnutooptip.Id = 80
        Me.mnutooptip.Name = "mnutooptip"
        Me.mnutooptip.Tag = "Tool Tips"
        '
        'mnuincsearch
        '
        Me.mnuincsearch.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mnuincsearch.Caption = "Incremental Search"
        Me.mnuincsearch.Id = 81
        Me.mnuincsearch.Name = "mnuincsearch"
        Me.mnuincsearch.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuoption
        '
        Me.mnuoption.Caption = "&Option"
        Me.mnuoption.Id = 46
        Me.mnuoption.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnusearch), New DevExpress.XtraBars.LinkPersistInfo(Me.mnureport), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuemail)})
        Me.mnuoption.Name = "mnuoption"
        '
        'mnusearch
        '
        Me.mnusearch.Caption = "&Search"
        Me.mnusearch.Glyph = CType(resources.GetObject("mnusearch.Glyph"), System.Drawing.Image)
        Me.mnusearch.Id = 71
        Me.mnusearch.Name = "mnusearch"
        '
        'mnureport
        '
        Me.mnureport.Caption = "&Report "
        Me.mnureport.Glyph = CType(resources.GetObject("mnureport.Glyph"), System.Drawing.Image)
        Me.mnureport.Id = 77
        Me.mnureport.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnurptexport)})
        Me.mnureport.Name = "mnureport"
        '
        'mnurptexport
        '
        Me.mnurptexport.Caption = "Report &Export"
        Me.mnurptexport.Glyph = CType(resources.GetObject("mnurptexport.Glyph"), System.Drawing.Image)
        Me.mnurptexport.Id = 78
        Me.mnurptexport.Name = "mnurptexport"
        '
        'mnuemail
        '
        Me.mnuemail.Caption = "e - &Mail"
        Me.mnuemail.Glyph = CType(resources.GetObject("mnuemail.Glyph"), System.Drawing.Image)
        Me.mnuemail.Id = 92
        Me.mnuemail.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnumailexcel), New DevExpress.XtraBars.LinkPersistInfo(Me.mnumailxml), New DevExpress.XtraBars.LinkPersistInfo(Me.mnumailhtml)})
        Me.mnuemail.Name = "mnuemail"
        '
        'mnumailexcel
        '
        Me.mnumailexcel.Caption = "Excel File"
        Me.mnumailexcel.Glyph = CType(resources.GetObject("mnumailexcel.Glyph"), System.Drawing.Image)
        Me.mnumailexcel.Id = 93
        Me.mnumailexcel.Name = "mnumailexcel"
        '
        'mnumailxml
        '
        Me.mnumailxml.Caption = "Xml File"
        Me.mnumailxml.Glyph = CType(resources.GetObject("mnumailxml.Glyph"), System.Drawing.Image)
        Me.mnumailxml.Id = 94
        Me.mnumailxml.Name = "mnumailxml"
        '
        'mnumailhtml
        '
        Me.mnumailhtml.Caption = "Html File"
        Me.mnumailhtml.Glyph = CType(resources.GetObject("mnumailhtml.Glyph"), System.Drawing.Image)
        Me.mnumailhtml.Id = 95
        Me.mnumailhtml.Name = "mnumailhtml"
        '
        'iPaintStyle1
        '
        Me.iPaintStyle1.Caption = "Skin Formats"
        Me.iPaintStyle1.Id = 126
        Me.iPaintStyle1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem17), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem18), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem19)})
        Me.iPaintStyle1.MenuAppearance.Menu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.iPaintStyle1.MenuAppearance.Menu.Options.UseFont = True
        Me.iPaintStyle1.Name = "iPaintStyle1"
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "User Format1"
        Me.BarButtonItem17.Id = 128
        Me.BarButtonItem17.ImageIndex = 14
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "User Format2"
        Me.BarButtonItem18.Id = 129
        Me.BarButtonItem18.ImageIndex = 15
        Me.BarButtonItem18.Name = "BarButtonItem18"
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "User Format3"
        Me.BarButtonItem19.Id = 130
        Me.BarButtonItem19.ImageIndex = 16
        Me.BarButtonItem19.Name = "BarButtonItem19"
        '
        'btnToggleToCube
        '
        Me.btnToggleToCube.Caption = "Toggle To Cube"
        Me.btnToggleToCube.Id = 133
        Me.btnToggleToCube.Name = "btnToggleToCube"
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "About"
        Me.BarButtonItem23.Id = 134
        Me.BarButtonItem23.Name = "BarButtonItem23"
        '
        'Bar2
        '
        Me.Bar2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Bar2.Appearance.Options.UseBackColor = True
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 1
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(352, 149)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbgrouppanel), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbindicator), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbsummaryfot), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbgrpsummary), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbheader), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbbands), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbvertical), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbhorizontal), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbmulticol), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbfullexp), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbbestfit), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.chkSummary, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.chkcomments), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tborefresh, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbrsavelayout, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarCheckItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnShowAll, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnClose1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.Offset = 1
        Me.Bar2.Text = "Custom 2"
        '
        'tlbgrouppanel
        '
        Me.tlbgrouppanel.Hint = "Show Group Panel"
        Me.tlbgrouppanel.Id = 137
        Me.tlbgrouppanel.ImageIndex = 10
        Me.tlbgrouppanel.Name = "tlbgrouppanel"
        '
        'tlbindicator
        '
        Me.tlbindicator.Hint = "`"
        Me.tlbindicator.Id = 139
        Me.tlbindicator.ImageIndex = 11
        Me.tlbindicator.Name = "tlbindicator"
        '
        'tlbsummaryfot
        '
        Me.tlbsummaryfot.Hint = "Show Summary Footer"
        Me.tlbsummaryfot.Id = 140
        Me.tlbsummaryfot.ImageIndex = 6
        Me.tlbsummaryfot.Name = "tlbsummaryfot"
        '
        'tlbgrpsummary
        '
        Me.tlbgrpsummary.Hint = "Show Group Summary Footer"
        Me.tlbgrpsummary.Id = 141
        Me.tlbgrpsummary.ImageIndex = 6
        Me.tlbgrpsummary.Name = "tlbgrpsummary"
        '
        'tlbheader
        '
        Me.tlbheader.Hint = "Show Headers"
        Me.tlbheader.Id = 142
        Me.tlbheader.ImageIndex = 10
        Me.tlbheader.Name = "tlbheader"
        '
        'tlbbands
        '
        Me.tlbbands.Hint = "Show Bands"
        Me.tlbbands.Id = 143
        Me.tlbbands.ImageIndex = 11
        Me.tlbbands.Name = "tlbbands"
        '
        'tlbvertical
        '
        Me.tlbvertical.Hint = "Show Vertical Lines"
        Me.tlbvertical.Id = 144
        Me.tlbvertical.ImageIndex = 4
        Me.tlbvertical.Name = "tlbvertical"
        '
        'tlbhorizontal
        '
        Me.tlbhorizontal.Hint = "Show Horizontal Lines"
        Me.tlbhorizontal.Id = 145
        Me.tlbhorizontal.ImageIndex = 9
        Me.tlbhorizontal.Name = "tlbhorizontal"
        '
        'tlbmulticol
        '
        Me.tlbmulticol.Hint = "Multiselection Row"
        Me.tlbmulticol.Id = 147
        Me.tlbmulticol.ImageIndex = 5
        Me.tlbmulticol.Name = "tlbmulticol"
        '
        'tlbfullexp
        '
        Me.tlbfullexp.Hint = "Full Expands"
        Me.tlbfullexp.Id = 149
        Me.tlbfullexp.ImageIndex = 5
        Me.tlbfullexp.Name = "tlbfullexp"
        '
        'tlbbestfit
        '
        Me.tlbbestfit.Hint = "BestFit"
        Me.tlbbestfit.Id = 150
        Me.tlbbestfit.ImageIndex = 4
        Me.tlbbestfit.Name = "tlbbestfit"
        '
        'chkSummary
        '
        Me.chkSummary.Checked = True
        Me.chkSummary.Hint = "Show Summary"
        Me.chkSummary.Id = 154
        Me.chkSummary.ImageIndex = 47
        Me.chkSummary.Name = "chkSummary"
        '
        'chkcomments
        '
        Me.chkcomments.Checked = True
        Me.chkcomments.Hint = "Show Comments"
        Me.chkcomments.Id = 155
        Me.chkcomments.ImageIndex = 45
        Me.chkcomments.Name = "chkcomments"
        '
        'tborefresh
        '
        Me.tborefresh.Caption = "Refresh"
        Me.tborefresh.Glyph = CType(resources.GetObject("tborefresh.Glyph"), System.Drawing.Image)
        Me.tborefresh.Id = 70
        Me.tborefresh.ImageIndex = 36
        Me.tborefresh.Name = "tborefresh"
        '
        'tbrsavelayout
        '
        Me.tbrsavelayout.Caption = "Save Layout"
        Me.tbrsavelayout.Glyph = CType(resources.GetObject("tbrsavelayout.Glyph"), System.Drawing.Image)
        Me.tbrsavelayout.Id = 102
        Me.tbrsavelayout.ImageIndex = 22
        Me.tbrsavelayout.Name = "tbrsavelayout"
        '
        'BarCheckItem1
        '
        Me.BarCheckItem1.Caption = "Runtime Customization"
        Me.BarCheckItem1.Checked = True
        Me.BarCheckItem1.Id = 153
        Me.BarCheckItem1.ImageIndex = 51
        Me.BarCheckItem1.Name = "BarCheckItem1"
        '
        'btnShowAll
        '
        Me.btnShowAll.Caption = "Remove Search Fields"
        Me.btnShowAll.Id = 165
        Me.btnShowAll.ImageIndex = 37
        Me.btnShowAll.Name = "btnShowAll"
        '
        'btnClose1
        '
        Me.btnClose1.Caption = "Exit"
        Me.btnClose1.Id = 167
        Me.btnClose1.ImageIndex = 19
        Me.btnClose1.Name = "btnClose1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.barDockControlTop.Appearance.Options.UseBackColor = True
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Magenta
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "")
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "")
        Me.imlToolBar.Images.SetKeyName(13, "")
        Me.imlToolBar.Images.SetKeyName(14, "")
        Me.imlToolBar.Images.SetKeyName(15, "")
        Me.imlToolBar.Images.SetKeyName(16, "")
        Me.imlToolBar.Images.SetKeyName(17, "")
        Me.imlToolBar.Images.SetKeyName(18, "")
        Me.imlToolBar.Images.SetKeyName(19, "")
        Me.imlToolBar.Images.SetKeyName(20, "")
        Me.imlToolBar.Images.SetKeyName(21, "")
        Me.imlToolBar.Images.SetKeyName(22, "")
        Me.imlToolBar.Images.SetKeyName(23, "")
        Me.imlToolBar.Images.SetKeyName(24, "")
        Me.imlToolBar.Images.SetKeyName(25, "")
        Me.imlToolBar.Images.SetKeyName(26, "")
        Me.imlToolBar.Images.SetKeyName(27, "")
        Me.imlToolBar.Images.SetKeyName(28, "")
        Me.imlToolBar.Images.SetKeyName(29, "")
        Me.imlToolBar.Images.SetKeyName(30, "")
        Me.imlToolBar.Images.SetKeyName(31, "")
        Me.imlToolBar.Images.SetKeyName(32, "")
        Me.imlToolBar.Images.SetKeyName(33, "")
        Me.imlToolBar.Images.SetKeyName(34, "")
        Me.imlToolBar.Images.SetKeyName(35, "")
        Me.imlToolBar.Images.SetKeyName(36, "")
        Me.imlToolBar.Images.SetKeyName(37, "")
        Me.imlToolBar.Images.SetKeyName(38, "")
        Me.imlToolBar.Images.SetKeyName(39, "")
        Me.imlToolBar.Images.SetKeyName(40, "")
        Me.imlToolBar.Images.SetKeyName(41, "")
        Me.imlToolBar.Images.SetKeyName(42, "")
        Me.imlToolBar.Images.SetKeyName(43, "")
        Me.imlToolBar.Images.SetKeyName(44, "")
        Me.imlToolBar.Images.SetKeyName(45, "")
        Me.imlToolBar.Images.SetKeyName(46, "")
        Me.imlToolBar.Images.SetKeyName(47, "")
        Me.imlToolBar.Images.SetKeyName(48, "")
        Me.imlToolBar.Images.SetKeyName(49, "")
        Me.imlToolBar.Images.SetKeyName(50, "Printer.ico")
        Me.imlToolBar.Images.SetKeyName(51, "runtime_customization2.gif")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Id = 13
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'mnuhelp
        '
        Me.mnuhelp.Caption = "&About"
        Me.mnuhelp.Id = 34
        Me.mnuhelp.Name = "mnuhelp"
        '
        'mnucontain
        '
        Me.mnucontain.Caption = "&Contains"
        Me.mnucontain.Id = 35
        Me.mnucontain.Name = "mnucontain"
        Me.mnucontain.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuindex
        '
        Me.mnuindex.Caption = "&Index"
        Me.mnuindex.Id = 36
        Me.mnuindex.Name = "mnuindex"
        Me.mnuindex.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuabout
        '
        Me.mnuabout.Caption = "&About"
        Me.mnuabout.Id = 38
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbrprint
        '
        Me.tbrprint.Border = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.tbrprint.Caption = "Print Prieview"
        Me.tbrprint.Id = 39
        Me.tbrprint.Name = "tbrprint"
        Me.tbrprint.ShowCustomizationItem = False
        '
        'mnusearchhelp
        '
        Me.mnusearchhelp.Caption = "&Search"
        Me.mnusearchhelp.Glyph = CType(resources.GetObject("mnusearchhelp.Glyph"), System.Drawing.Image)
        Me.mnusearchhelp.Id = 40
        Me.mnusearchhelp.Name = "mnusearchhelp"
        Me.mnusearchhelp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbrlook
        '
        Me.tbrlook.Border = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.tbrlook.Caption = "Look And Feel"
        Me.tbrlook.Enabled = False
        Me.tbrlook.Id = 41
        Me.tbrlook.Name = "tbrlook"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Id = 42
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'BarLargeButtonItem2
        '
        Me.BarLargeButtonItem2.Caption = "BarLargeButtonItem2"
        Me.BarLargeButtonItem2.Id = 43
        Me.BarLargeButtonItem2.Name = "BarLargeButtonItem2"
        '
        'mnulayout
        '
        Me.mnulayout.Caption = "&Layout"
        Me.mnulayout.Glyph = CType(resources.GetObject("mnulayout.Glyph"), System.Drawing.Image)
        Me.mnulayout.Id = 74
        Me.mnulayout.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnusavelay), New DevExpress.XtraBars.LinkPersistInfo(Me.mnurestorelay)})
        Me.mnulayout.Name = "mnulayout"
        '
        'mnusavelay
        '
        Me.mnusavelay.Caption = "&Save Layout"
        Me.mnusavelay.Glyph = CType(resources.GetObject("mnusavelay.Glyph"), System.Drawing.Image)
        Me.mnusavelay.Id = 75
        Me.mnusavelay.Name = "mnusavelay"
        '
        'mnurestorelay
        '
        Me.mnurestorelay.Caption = "&Restore Layout"
        Me.mnurestorelay.Glyph = CType(resources.GetObject("mnurestorelay.Glyph"), System.Drawing.Image)
        Me.mnurestorelay.Id = 76
        Me.mnurestorelay.Name = "mnurestorelay"
        '
        'mnurptimport
        '
        Me.mnurptimport.Caption = "Report &Import"
        Me.mnurptimport.Glyph = CType(resources.GetObject("mnurptimport.Glyph"), System.Drawing.Image)
        Me.mnurptimport.Id = 79
        Me.mnurptimport.Name = "mnurptimport"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "Level Names :"
        Me.BarStaticItem2.Id = 88
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'tbrfullexpand
        '
        Me.tbrfullexpand.Caption = "Full Expand"
        Me.tbrfullexpand.Id = 105
        Me.tbrfullexpand.Name = "tbrfullexpand"
        Me.tbrfullexpand.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnexit
        '
        Me.btnexit.Caption = "Exit"
        Me.btnexit.Glyph = CType(resources.GetObject("btnexit.Glyph"), System.Drawing.Image)
        Me.btnexit.Id = 106
        Me.btnexit.Name = "btnexit"
        '
        'tbrgrouppanel1
        '
        Me.tbrgrouppanel1.Id = 107
        Me.tbrgrouppanel1.ImageIndex = 10
        Me.tbrgrouppanel1.Name = "tbrgrouppanel1"
        '
        'tbrindicator1
        '
        Me.tbrindicator1.Id = 108
        Me.tbrindicator1.ImageIndex = 11
        Me.tbrindicator1.Name = "tbrindicator1"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Id = 109
        Me.BarButtonItem4.ImageIndex = 6
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Id = 110
        Me.BarButtonItem5.ImageIndex = 6
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Id = 111
        Me.BarButtonItem6.ImageIndex = 10
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Id = 112
        Me.BarButtonItem7.ImageIndex = 4
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Id = 113
        Me.BarButtonItem8.ImageIndex = 9
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Id = 114
        Me.BarButtonItem9.ImageIndex = 7
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Id = 115
        Me.BarButtonItem11.ImageIndex = 5
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Id = 116
        Me.BarButtonItem12.ImageIndex = 12
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Id = 117
        Me.BarButtonItem13.ImageIndex = 5
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Id = 118
        Me.BarButtonItem14.ImageIndex = 4
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'tbrgrouppanel2
        '
        Me.tbrgrouppanel2.Caption = "BarButtonItem2"
        Me.tbrgrouppanel2.Id = 119
        Me.tbrgrouppanel2.ImageIndex = 10
        Me.tbrgrouppanel2.Name = "tbrgrouppanel2"
        '
        'tbrindicator2
        '
        Me.tbrindicator2.Caption = "BarButtonItem2"
        Me.tbrindicator2.Id = 120
        Me.tbrindicator2.ImageIndex = 11
        Me.tbrindicator2.Name = "tbrindicator2"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 121
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'tlbrgrouppanel
        '
        Me.tlbrgrouppanel.Caption = "BarButtonItem3"
        Me.tlbrgrouppanel.Id = 122
        Me.tlbrgrouppanel.Name = "tlbrgrouppanel"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "iPaintStyle"
        Me.BarSubItem3.Id = 123
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Skins"
        Me.BarButtonItem3.Id = 124
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "BarButtonItem15"
        Me.BarButtonItem15.Id = 125
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "key1"
        Me.BarButtonItem16.Id = 127
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "1KEYSKIN_4"
        Me.BarButtonItem20.Id = 131
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'BarButtonItem21
        '
        Me.BarButtonItem21.Caption = "1KEYSKIN_5"
        Me.BarButtonItem21.Id = 132
        Me.BarButtonItem21.Name = "BarButtonItem21"
        '
        'tlbautocol
        '
        Me.tlbautocol.Id = 146
        Me.tlbautocol.ImageIndex = 7
        Me.tlbautocol.Name = "tlbautocol"
        '
        'tlbautopre
        '
        Me.tlbautopre.Id = 148
        Me.tlbautopre.ImageIndex = 12
        Me.tlbautopre.Name = "tlbautopre"
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Caption = "Full Expand"
        Me.BarEditItem1.Edit = Me.RepositoryItemTextEdit1
        Me.BarEditItem1.Id = 151
        Me.BarEditItem1.Name = "BarEditItem1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'mnuFullExpandLevel
        '
        Me.mnuFullExpandLevel.Caption = "Full Expand Level"
        Me.mnuFullExpandLevel.Id = 152
        Me.mnuFullExpandLevel.Name = "mnuFullExpandLevel"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.NullText = "(default)"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemComboBox3
        '
        Me.RepositoryItemComboBox3.AutoHeight = False
        Me.RepositoryItemComboBox3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox3.Name = "RepositoryItemComboBox3"
        '
        'imageList2
        '
        Me.imageList2.ImageStream = CType(resources.GetObject("imageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList2.TransparentColor = System.Drawing.Color.White
        Me.imageList2.Images.SetKeyName(0, "")
        Me.imageList2.Images.SetKeyName(1, "")
        Me.imageList2.Images.SetKeyName(2, "")
        Me.imageList2.Images.SetKeyName(3, "")
        Me.imageList2.Images.SetKeyName(4, "")
        Me.imageList2.Images.SetKeyName(5, "")
        Me.imageList2.Images.SetKeyName(6, "")
        Me.imageList2.Images.SetKeyName(7, "")
        Me.imageList2.Images.SetKeyName(8, "")
        Me.imageList2.Images.SetKeyName(9, "")
        Me.imageList2.Images.SetKeyName(10, "")
        Me.imageList2.Images.SetKeyName(11, "")
        Me.imageList2.Images.SetKeyName(12, "")
        Me.imageList2.Images.SetKeyName(13, "")
        Me.imageList2.Images.SetKeyName(14, "")
        Me.imageList2.Images.SetKeyName(15, "")
        Me.imageList2.Images.SetKeyName(16, "")
        Me.imageList2.Images.SetKeyName(17, "")
        Me.imageList2.Images.SetKeyName(18, "")
        Me.imageList2.Images.SetKeyName(19, "")
        Me.imageList2.Images.SetKeyName(20, "")
        Me.imageList2.Images.SetKeyName(21, "")
        Me.imageList2.Images.SetKeyName(22, "")
        Me.imageList2.Images.SetKeyName(23, "")
        Me.imageList2.Images.SetKeyName(24, "")
        Me.imageList2.Images.SetKeyName(25, "")
        Me.imageList2.Images.SetKeyName(26, "")
        Me.imageList2.Images.SetKeyName(27, "")
        Me.imageList2.Images.SetKeyName(28, "")
        Me.imageList2.Images.SetKeyName(29, "")
        Me.imageList2.Images.SetKeyName(30, "")
        Me.imageList2.Images.SetKeyName(31, "")
        Me.imageList2.Images.SetKeyName(32, "")
        Me.imageList2.Images.SetKeyName(33, "")
        Me.imageList2.Images.SetKeyName(34, "")
        Me.imageList2.Images.SetKeyName(35, "user-form1.gif")
        Me.imageList2.Images.SetKeyName(36, "user-form2.gif")
        Me.imageList2.Images.SetKeyName(37, "user-form3.gif")
        '
        'DockManager1
        '
        Me.DockManager1.Form = Me
        Me.DockManager1.Images = Me.imlToolBar
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.panelContainer1, Me.RuntimeCustomization})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar"})
        '
        'panelContainer1
        '
        Me.panelContainer1.ActiveChild = Me.DockPanel2
        Me.panelContainer1.Controls.Add(Me.DockPanel2)
        Me.panelContainer1.Controls.Add(Me.DockPanel1)
        Me.panelContainer1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Bottom
        Me.panelContainer1.FloatVertical = True
        Me.panelContainer1.ID = New System.Guid("0fcfdeaf-8b98-4551-a92b-5691d35e5d0a")
        Me.panelContainer1.Location = New System.Drawing.Point(0, 424)
        Me.panelContainer1.Name = "panelContainer1"
        Me.panelContainer1.Size = New System.Drawing.Size(816, 130)
        Me.panelContainer1.Tabbed = True
        Me.panelContainer1.Text = "panelContainer1"
        '
        'DockPanel2
        '
        Me.DockPanel2.Controls.Add(Me.DockPanel2_Container)
        Me.DockPanel2.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.DockPanel2.FloatSize = New System.Drawing.Size(587, 130)
        Me.DockPanel2.FloatVertical = True
        Me.DockPanel2.ID = New System.Guid("99b74103-003b-4038-abb1-a652cc6aae89")
        Me.DockPanel2.ImageIndex = 17
        Me.DockPanel2.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel2.Name = "DockPanel2"
        Me.DockPanel2.Size = New System.Drawing.Size(812, 79)
        Me.DockPanel2.TabText = "Comments"
        Me.DockPanel2.Text = "Comments - 0"
        '
        'DockPanel2_Container
        '
        Me.DockPanel2_Container.Controls.Add(Me.listView1)
        Me.DockPanel2_Container.Location = New System.Drawing.Point(0, 0)
        Me.DockPanel2_Container.Name = "DockPanel2_Container"
        Me.DockPanel2_Container.Size = New System.Drawing.Size(812, 79)
        Me.DockPanel2_Container.TabIndex = 0
        '
        'listView1
        '
        Me.listView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.columnHeader4})
        Me.listView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listView1.GridLines = True
        Me.listView1.Location = New System.Drawing.Point(0, 0)
        Me.listView1.Name = "listView1"
        Me.listView1.Size = New System.Drawing.Size(812, 79)
        Me.listView1.TabIndex = 2
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Serial No"
        '
        'columnHeader4
        '
        Me.columnHeader4.Text = "Comments"
        Me.columnHeader4.Width = 509
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.DockPanel1.FloatSize = New System.Drawing.Size(587, 130)
        Me.DockPanel1.FloatVertical = True
        Me.DockPanel1.ID = New System.Guid("b89cac7f-43a3-4ee8-8006-6d7045440634")
        Me.DockPanel1.ImageIndex = 18
        Me.DockPanel1.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Size = New System.Drawing.Size(812, 79)
        Me.DockPanel1.Text = "Summary"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.lstSummary)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(0, 0)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(812, 79)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'lstSummary
        '
        Me.lstSummary.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstSummary.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSummary.GridLines = True
        Me.lstSummary.Location = New System.Drawing.Point(0, 0)
        Me.lstSummary.Name = "lstSummary"
        Me.lstSummary.Size = New System.Drawing.Size(812, 79)
        Me.lstSummary.TabIndex = 3
        Me.lstSummary.UseCompatibleStateImageBehavior = False
        Me.lstSummary.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Serial No"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Summary"
        Me.ColumnHeader3.Width = 509
        '
        'RuntimeCustomization
        '
        Me.RuntimeCustomization.Controls.Add(Me.DockPanel3_Container)
        Me.RuntimeCustomization.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.RuntimeCustomization.ID = New System.Guid("fed1b81a-fa2e-43ab-98a0-4d92438b3420")
        Me.RuntimeCustomization.Location = New System.Drawing.Point(0, 49)
        Me.RuntimeCustomization.Name = "RuntimeCustomization"
        Me.RuntimeCustomization.Size = New System.Drawing.Size(200, 375)
        Me.RuntimeCustomization.TabsPosition = DevExpress.XtraBars.Docking.TabsPosition.Top
        Me.RuntimeCustomization.Text = "Runtime Customization"
        '
        'DockPanel3_Container
        '
        Me.DockPanel3_Container.Controls.Add(Me.NavBarControl1)
        Me.DockPanel3_Container.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel3_Container.Name = "DockPanel3_Container"
        Me.DockPanel3_Container.Size = New System.Drawing.Size(196, 349)
        Me.DockPanel3_Container.TabIndex = 0
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.NavBarGroup1
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer3)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer4)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer5)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer6)
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.NavBarControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1, Me.AutoFilter, Me.NavBarGroup4, Me.NavBarGroup5, Me.FormulaColumn, Me.percentColumn})
        Me.NavBarControl1.Location = New System.Drawing.Point(0, 0)
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.Size = New System.Drawing.Size(196, 349)
        Me.NavBarControl1.TabIndex = 0
        Me.NavBarControl1.Text = "NavBarControl1"
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "Select Level"
        Me.NavBarGroup1.ControlContainer = Me.NavBarGroupControlContainer1
        Me.NavBarGroup1.GroupClientHeight = 80
        Me.NavBarGroup1.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroup1.LargeImage = CType(resources.GetObject("NavBarGroup1.LargeImage"), System.Drawing.Image)
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Controls.Add(Me.GroupControl1)
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        Me.NavBarGroupControlContainer1.Size = New System.Drawing.Size(191, 75)
        Me.NavBarGroupControlContainer1.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.tboLevelNames)
        Me.GroupControl1.Controls.Add(Me.btnShowLevel)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(191, 75)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "GroupControl1"
        '
        'tboLevelNames
        '
        Me.tboLevelNames.Location = New System.Drawing.Point(84, 9)
        Me.tboLevelNames.Name = "tboLevelNames"
        Me.tboLevelNames.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tboLevelNames.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.tboLevelNames.Size = New System.Drawing.Size(100, 20)
        Me.tboLevelNames.TabIndex = 3
        '
        'btnShowLevel
        '
        Me.btnShowLevel.Location = New System.Drawing.Point(43, 35)
        Me.btnShowLevel.Name = "btnShowLevel"
        Me.btnShowLevel.Size = New System.Drawing.Size(75, 23)
        Me.btnShowLevel.TabIndex = 2
        Me.btnShowLevel.Text = "Apply"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Level Names :"
        '
        'NavBarGroupControlContainer3
        '
        Me.NavBarGroupControlContainer3.Controls.Add(Me.GroupControl6)
        Me.NavBarGroupControlContainer3.Name = "NavBarGroupControlContainer3"
        Me.NavBarGroupControlContainer3.Size = New System.Drawing.Size(191, 75)
        Me.NavBarGroupControlContainer3.TabIndex = 2
        '
        'GroupControl6
        '
        Me.GroupControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl6.Controls.Add(Me.btnRowFilter)
        Me.GroupControl6.Controls.Add(Me.chkRowFilter)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(191, 75)
        Me.GroupControl6.TabIndex = 0
        Me.GroupControl6.Text = "GroupControl6"
        '
        'btnRowFilter
        '
        Me.btnRowFilter.Enabled = False
        Me.btnRowFilter.Location = New System.Drawing.Point(43, 49)
        Me.btnRowFilter.Name = "btnRowFilter"
        Me.btnRowFilter.Size = New System.Drawing.Size(75, 23)
        Me.btnRowFilter.TabIndex = 26
        Me.btnRowFilter.Text = "Apply"
        '
        'chkRowFilter
        '
        Me.chkRowFilter.Location = New System.Drawing.Point(43, 13)
        Me.chkRowFilter.Name = "chkRowFilter"
        Me.chkRowFilter.Properties.Caption = "Allow Row Filter"
        Me.chkRowFilter.Size = New System.Drawing.Size(123, 18)
        Me.chkRowFilter.TabIndex = 25
        '
        'NavBarGroupControlContainer4
        '
        Me.NavBarGroupControlContainer4.Controls.Add(Me.GroupControl3)
        Me.NavBarGroupControlContainer4.Name = "NavBarGroupControlContainer4"
        Me.NavBarGroupControlContainer4.Size = New System.Drawing.Size(191, 75)
        Me.NavBarGroupControlContainer4.TabIndex = 3
        '
        'GroupControl3
        '
        Me.GroupControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl3.Controls.Add(Me.Label3)
        Me.GroupControl3.Controls.Add(Me.cboLevel)
        Me.GroupControl3.Controls.Add(Me.Label10)
        Me.GroupControl3.Controls.Add(Me.cboStyleCondition)
        Me.GroupControl3.Controls.Add(Me.btnStyleConditions)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(191, 75)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "GroupControl3"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 20)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Select Level :"
        '
        'cboLevel
        '
        Me.cboLevel.Location = New System.Drawing.Point(76, 3)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevel.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboLevel.Size = New System.Drawing.Size(88, 20)
        Me.cboLevel.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Field"
        '
        'cboStyleCondition
        '
        Me.cboStyleCondition.Location = New System.Drawing.Point(76, 24)
        Me.cboStyleCondition.Name = "cboStyleCondition"
        Me.cboStyleCondition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleCondition.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleCondition.Size = New System.Drawing.Size(88, 20)
        Me.cboStyleCondition.TabIndex = 19
        '
        'btnStyleConditions
        '
        Me.btnStyleConditions.Location = New System.Drawing.Point(36, 50)
        Me.btnStyleConditions.Name = "btnStyleConditions"
        Me.btnStyleConditions.Size = New System.Drawing.Size(112, 23)
        Me.btnStyleConditions.TabIndex = 18
        Me.btnStyleConditions.Text = "Set Condition"
        '
        'NavBarGroupControlContainer5
        '
        Me.NavBarGroupControlContainer5.Controls.Add(Me.GroupControl4)
        Me.NavBarGroupControlContainer5.Name = "NavBarGroupControlContainer5"
        Me.NavBarGroupControlContainer5.Size = New System.Drawing.Size(191, 110)
        Me.NavBarGroupControlContainer5.TabIndex = 4
        '
        'GroupControl4
        '
        Me.GroupControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl4.Controls.Add(Me.Label6)
        Me.GroupControl4.Controls.Add(Me.cboLevelStyleFormat)
        Me.GroupControl4.Controls.Add(Me.cboLevelIntervalGrouping)
        Me.GroupControl4.Controls.Add(Me.cboDateField)
        Me.GroupControl4.Controls.Add(Me.Label13)
        Me.GroupControl4.Controls.Add(Me.btnIntervalGrouping)
        Me.GroupControl4.Controls.Add(Me.cboGroupinterval)
        Me.GroupControl4.Controls.Add(Me.Label9)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(191, 110)
        Me.GroupControl4.TabIndex = 0
        Me.GroupControl4.Text = "GroupControl4"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(14, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 20)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Select Level :"
        '
        'cboLevelStyleFormat
        '
        Me.cboLevelStyleFormat.Location = New System.Drawing.Point(139, 87)
        Me.cboLevelStyleFormat.Name = "cboLevelStyleFormat"
        Me.cboLevelStyleFormat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevelStyleFormat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboLevelStyleFormat.Size = New System.Drawing.Size(36, 20)
        Me.cboLevelStyleFormat.TabIndex = 29
        Me.cboLevelStyleFormat.Visible = False
        '
        'cboLevelIntervalGrouping
        '
        Me.cboLevelIntervalGrouping.Location = New System.Drawing.Point(87, 15)
        Me.cboLevelIntervalGrouping.Name = "cboLevelIntervalGrouping"
        Me.cboLevelIntervalGrouping.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevelIntervalGrouping.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboLevelIntervalGrouping.Size = New System.Drawing.Size(88, 20)
        Me.cboLevelIntervalGrouping.TabIndex = 31
        '
        'cboDateField
        '
        Me.cboDateField.Location = New System.Drawing.Point(103, 39)
        Me.cboDateField.Name = "cboDateField"
        Me.cboDateField.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDateField.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboDateField.Size = New System.Drawing.Size(72, 20)
        Me.cboDateField.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(18, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 20)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Date Field :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnIntervalGrouping
        '
        Me.btnIntervalGrouping.Location = New System.Drawing.Point(45, 84)
        Me.btnIntervalGrouping.Name = "btnIntervalGrouping"
        Me.btnIntervalGrouping.Size = New System.Drawing.Size(75, 23)
        Me.btnIntervalGrouping.TabIndex = 28
        Me.btnIntervalGrouping.Text = "Apply"
        '
        'cboGroupinterval
        '
        Me.cboGroupinterval.Location = New System.Drawing.Point(103, 63)
        Me.cboGroupinterval.Name = "cboGroupinterval"
        Me.cboGroupinterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboGroupinterval.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboGroupinterval.Size = New System.Drawing.Size(72, 20)
        Me.cboGroupinterval.TabIndex = 27
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 19)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Group interval :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NavBarGroupControlContainer6
        '
        Me.NavBarGroupControlContainer6.Controls.Add(Me.GroupControl5)
        Me.NavBarGroupControlContainer6.Name = "NavBarGroupControlContainer6"
        Me.NavBarGroupControlContainer6.Size = New System.Drawing.Size(191, 124)
        Me.NavBarGroupControlContainer6.TabIndex = 5
        '
        'GroupControl5
        '
        Me.GroupControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl5.Controls.Add(Me.Label7)
        Me.GroupControl5.Controls.Add(Me.cboLevelFormulaColumn)
        Me.GroupControl5.Controls.Add(Me.btnFormula)
        Me.GroupControl5.Controls.Add(Me.cboType)
        Me.GroupControl5.Controls.Add(Me.Label20)
        Me.GroupControl5.Controls.Add(Me.Label18)
        Me.GroupControl5.Controls.Add(Me.txtName)
        Me.GroupControl5.Controls.Add(Me.txtbtnFormula)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(191, 124)
        Me.GroupControl5.TabIndex = 0
        Me.GroupControl5.Text = "GroupControl5"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 20)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Select Level :"
        '
        'cboLevelFormulaColumn
        '
        Me.cboLevelFormulaColumn.Location = New System.Drawing.Point(76, 7)
        Me.cboLevelFormulaColumn.Name = "cboLevelFormulaColumn"
        Me.cboLevelFormulaColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevelFormulaColumn.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboLevelFormulaColumn.Size = New System.Drawing.Size(100, 20)
        Me.cboLevelFormulaColumn.TabIndex = 49
        '
        'btnFormula
        '
        Me.btnFormula.Location = New System.Drawing.Point(63, 99)
        Me.btnFormula.Name = "btnFormula"
        Me.btnFormula.Size = New System.Drawing.Size(75, 23)
        Me.btnFormula.TabIndex = 48
        Me.btnFormula.Text = "Apply"
        '
        'cboType
        '
        Me.cboType.Location = New System.Drawing.Point(75, 54)
        Me.cboType.Name = "cboType"
        Me.cboType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboType.Size = New System.Drawing.Size(101, 20)
        Me.cboType.TabIndex = 47
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(18, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 19)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "Type :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(19, 32)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 19)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Name :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(75, 31)
        Me.txtName.Name = "txtName"
        Me.txtName.Properties.MaxLength = 25
        Me.txtName.Size = New System.Drawing.Size(100, 20)
        Me.txtName.TabIndex = 44
        '
        'txtbtnFormula
        '
        Me.txtbtnFormula.Location = New System.Drawing.Point(22, 77)
        Me.txtbtnFormula.Name = "txtbtnFormula"
        Me.txtbtnFormula.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtbtnFormula.Properties.MaxLength = 50
        Me.txtbtnFormula.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtbtnFormula.Size = New System.Drawing.Size(154, 20)
        Me.txtbtnFormula.TabIndex = 43
        '
        'NavBarGroupControlContainer2
        '
        Me.NavBarGroupControlContainer2.Controls.Add(Me.GroupControl2)
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGroupControlContainer2.Size = New System.Drawing.Size(191, 75)
        Me.NavBarGroupControlContainer2.TabIndex = 6
        '
        'GroupControl2
        '
        Me.GroupControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl2.Controls.Add(Me.SimpleButton2)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.ComboBoxEdit1)
        Me.GroupControl2.Controls.Add(Me.SimpleButton1)
        Me.GroupControl2.Controls.Add(Me.ButtonEdit1)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(191, 75)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "GroupControl2"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(52, 33)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.TabIndex = 51
        Me.SimpleButton2.Text = "Apply"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 20)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Select Level :"
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(76, 7)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(100, 20)
        Me.ComboBoxEdit1.TabIndex = 49
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(63, 99)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 48
        Me.SimpleButton1.Text = "Apply"
        '
        'ButtonEdit1
        '
        Me.ButtonEdit1.Location = New System.Drawing.Point(22, 77)
        Me.ButtonEdit1.Name = "ButtonEdit1"
        Me.ButtonEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit1.Properties.MaxLength = 50
        Me.ButtonEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ButtonEdit1.Size = New System.Drawing.Size(154, 20)
        Me.ButtonEdit1.TabIndex = 43
        '
        'AutoFilter
        '
        Me.AutoFilter.Caption = "Auto Filter"
        Me.AutoFilter.ControlContainer = Me.NavBarGroupControlContainer3
        Me.AutoFilter.GroupClientHeight = 80
        Me.AutoFilter.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.AutoFilter.LargeImage = CType(resources.GetObject("AutoFilter.LargeImage"), System.Drawing.Image)
        Me.AutoFilter.Name = "AutoFilter"
        '
        'NavBarGroup4
        '
        Me.NavBarGroup4.Caption = "Style Conditions"
        Me.NavBarGroup4.ControlContainer = Me.NavBarGroupControlContainer4
        Me.NavBarGroup4.GroupClientHeight = 80
        Me.NavBarGroup4.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroup4.LargeImage = CType(resources.GetObject("NavBarGroup4.LargeImage"), System.Drawing.Image)
        Me.NavBarGroup4.Name = "NavBarGroup4"
        '
        'NavBarGroup5
        '
        Me.NavBarGroup5.Caption = "Interval Grouping"
        Me.NavBarGroup5.ControlContainer = Me.NavBarGroupControlContainer5
        Me.NavBarGroup5.GroupClientHeight = 115
        Me.NavBarGroup5.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroup5.LargeImage = CType(resources.GetObject("NavBarGroup5.LargeImage"), System.Drawing.Image)
        Me.NavBarGroup5.Name = "NavBarGroup5"
        '
        'FormulaColumn
        '
        Me.FormulaColumn.Caption = "Formula Column"
        Me.FormulaColumn.ControlContainer = Me.NavBarGroupControlContainer6
        Me.FormulaColumn.GroupClientHeight = 129
        Me.FormulaColumn.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.FormulaColumn.LargeImage = CType(resources.GetObject("FormulaColumn.LargeImage"), System.Drawing.Image)
        Me.FormulaColumn.Name = "FormulaColumn"
        '
        'percentColumn
        '
        Me.percentColumn.Caption = "Percentage Column"
        Me.percentColumn.ControlContainer = Me.NavBarGroupControlContainer2
        Me.percentColumn.GroupClientHeight = 80
        Me.percentColumn.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.percentColumn.Name = "percentColumn"
        Me.percentColumn.Visible = False
        '
        'Statusbar
        '
        Me.Statusbar.Location = New System.Drawing.Point(0, 554)
        Me.Statusbar.Name = "Statusbar"
        Me.Statusbar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Panel1, Me.Panel2, Me.Panel3})
        Me.Statusbar.Size = New System.Drawing.Size(816, 22)
        Me.Statusbar.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Name = "Panel2"
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        '
        'imageList1
        '
        Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList1.Images.SetKeyName(0, "")
        Me.imageList1.Images.SetKeyName(1, "")
        Me.imageList1.Images.SetKeyName(2, "")
        Me.imageList1.Images.SetKeyName(3, "")
        Me.imageList1.Images.SetKeyName(4, "")
        Me.imageList1.Images.SetKeyName(5, "")
        Me.imageList1.Images.SetKeyName(6, "user-form3.gif")
        Me.imageList1.Images.SetKeyName(7, "user-form1.gif")
        Me.imageList1.Images.SetKeyName(8, "user-form2.gif")
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbrgrouppanel, Me.tbrindicator, Me.tbrsummaryfot, Me.tbrgrpsummary, Me.tbrheader, Me.tbrbands, Me.tbrvertical, Me.tbrhorizontal, Me.tbrmulticol, Me.tbrfullexp, Me.tbrbestfit})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(23, 22)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.imlToolBar
        Me.ToolBar1.Location = New System.Drawing.Point(200, 49)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(616, 28)
        Me.ToolBar1.TabIndex = 31
        Me.ToolBar1.Visible = False
        '
        'tbrgrouppanel
        '
        Me.tbrgrouppanel.ImageIndex = 10
        Me.tbrgrouppanel.Name = "tbrgrouppanel"
        Me.tbrgrouppanel.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrgrouppanel.Tag = "Show Group Panel"
        Me.tbrgrouppanel.ToolTipText = "Show Group Panel"
        '
        'tbrindicator
        '
        Me.tbrindicator.ImageIndex = 11
        Me.tbrindicator.Name = "tbrindicator"
        Me.tbrindicator.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrindicator.Tag = "Show Indicator"
        Me.tbrindicator.ToolTipText = "Show Indicator"
        '
        'tbrsummaryfot
        '
        Me.tbrsummaryfot.ImageIndex = 6
        Me.tbrsummaryfot.Name = "tbrsummaryfot"
        Me.tbrsummaryfot.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrsummaryfot.Tag = "Show Summary Footer"
        Me.tbrsummaryfot.ToolTipText = "Show Summary Footer"
        '
        'tbrgrpsummary
        '
        Me.tbrgrpsummary.ImageIndex = 6
        Me.tbrgrpsummary.Name = "tbrgrpsummary"
        Me.tbrgrpsummary.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrgrpsummary.Tag = "Show Group Summary Footer"
        Me.tbrgrpsummary.ToolTipText = "Show Group Summary Footer"
        '
        'tbrheader
        '
        Me.tbrheader.ImageIndex = 10
        Me.tbrheader.Name = "tbrheader"
        Me.tbrheader.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrheader.Tag = "Show Headers"
        Me.tbrheader.ToolTipText = "Show Headers"
        '
        'tbrbands
        '
        Me.tbrbands.ImageIndex = 11
        Me.tbrbands.Name = "tbrbands"
        Me.tbrbands.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrbands.Tag = "Show Bands"
        Me.tbrbands.ToolTipText = "Show Bands"
        '
        'tbrvertical
        '
        Me.tbrvertical.ImageIndex = 4
        Me.tbrvertical.Name = "tbrvertical"
        Me.tbrvertical.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrvertical.Tag = "Show Vertical Lines"
        Me.tbrvertical.ToolTipText = "Show Vertical Lines"
        '
        'tbrhorizontal
        '
        Me.tbrhorizontal.ImageIndex = 9
        Me.tbrhorizontal.Name = "tbrhorizontal"
        Me.tbrhorizontal.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrhorizontal.Tag = "Show Horizontal Lines"
        Me.tbrhorizontal.ToolTipText = "Show Horizontal Lines"
        '
        'tbrmulticol
        '
        Me.tbrmulticol.ImageIndex = 5
        Me.tbrmulticol.Name = "tbrmulticol"
        Me.tbrmulticol.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrmulticol.Tag = "Multiselection Row"
        Me.tbrmulticol.ToolTipText = "Multiselection Row"
        '
        'tbrfullexp
        '
        Me.tbrfullexp.ImageIndex = 5
        Me.tbrfullexp.Name = "tbrfullexp"
        Me.tbrfullexp.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbrfullexp.Tag = "Full Expand"
        Me.tbrfullexp.ToolTipText = "Full Expand"
        '
        'tbrbestfit
        '
        Me.tbrbestfit.ImageIndex = 4
        Me.tbrbestfit.Name = "tbrbestfit"
        Me.tbrbestfit.Tag = "BestFit"
        Me.tbrbestfit.ToolTipText = "BestFit"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuexportrows})
        '
        'mnuexportrows
        '
        Me.mnuexportrows.Index = 0
        Me.mnuexportrows.RadioCheck = True
        Me.mnuexportrows.Text = "Export Seleted Rows."
        '
        'XtraGridBlending1
        '
        Me.XtraGridBlending1.Enabled = False
        '
        'PrintingSystem1
        '
        Me.PrintingSystem1.Links.AddRange(New Object() {Me.PrintableComponentLink1})
        '
        'PrintableComponentLink1
        '
        Me.PrintableComponentLink1.PrintingSystem = Me.PrintingSystem1
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Money Twins"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 3"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 2
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbrgrouppanel1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.tbrindicator1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem11), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem12), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem14)})
        Me.Bar3.Text = "Custom 3"
        '
        'Bar4
        '
        Me.Bar4.BarName = "MainMenu"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar4.FloatLocation = New System.Drawing.Point(92, 126)
        Me.Bar4.FloatSize = New System.Drawing.Size(29, 21)
        Me.Bar4.OptionsBar.DrawDragBorder = False
        Me.Bar4.OptionsBar.MultiLine = True
        Me.Bar4.OptionsBar.UseWholeRow = True
        Me.Bar4.Text = "MainMenu"
        '
        'iPaintStyle
        '
        Me.iPaintStyle.Id = -1
        Me.iPaintStyle.Name = "iPaintStyle"
        '
        'MyGrid
        '
        Me.MyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyGrid.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.MyGrid.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.MyGrid.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.MyGrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.MyGrid.EmbeddedNavigator.Buttons.Edit.Enabled = False
        Me.MyGrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.MyGrid.EmbeddedNavigator.Buttons.EndEdit.Enabled = False
        Me.MyGrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.MyGrid.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Me.MyGrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.MyGrid.EmbeddedNavigator.Name = ""
        LevelNode1.RelationName = "Level1"
        Me.MyGrid.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {LevelNode1})
        Me.MyGrid.Location = New System.Drawing.Point(200, 77)
        Me.MyGrid.MainView = Me.GridView1
        Me.MyGrid.Name = "MyGrid"
        Me.MyGrid.Size = New System.Drawing.Size(616, 347)
        Me.MyGrid.TabIndex = 36
        Me.MyGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1, Me.GridView2})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.MyGrid
        Me.GridView1.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridView1.Name = "GridView1"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.MyGrid
        Me.GridView2.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridView2.Name = "GridView2"
        '
        'FrmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(816, 576)
        Me.Controls.Add(Me.MyGrid)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.RuntimeCustomization)
        Me.Controls.Add(Me.panelContainer1)
        Me.Controls.Add(Me.Statusbar)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelContainer1.ResumeLayout(False)
        Me.DockPanel2.ResumeLayout(False)
        Me.DockPanel2_Container.ResumeLayout(False)
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.RuntimeCustomization.ResumeLayout(False)
        Me.DockPanel3_Container.ResumeLayout(False)
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl1.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.tboLevelNames.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer3.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.chkRowFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer4.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.cboLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStyleCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer5.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.cboLevelStyleFormat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLevelIntervalGrouping.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDateField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboGroupinterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer6.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.cboLevelFormulaColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtbtnFormula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
