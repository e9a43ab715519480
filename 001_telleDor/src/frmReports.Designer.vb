Partial Class frmReports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode4 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode5 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode6 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode7 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colRptID1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptLevelId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptLevelNm = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLevelHead = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colQueryID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colParentLevelId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colParentKeys = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colChildKeys = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colViewType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBorderStyle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGrFtrShMod = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGrpPnlText = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDetailTab = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCardCaptionFormat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBandPanel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBandPanelBackground = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnFilterButton = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnFilterButtonActive = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDetailTip = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEmpty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEvenRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFilterCloseButton = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFilterPanel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFixedLine = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFocusedCell = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFocusedRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFooterPanel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupButton = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupFooter = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupPanel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHeaderPanel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHeaderPanelBackground = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHideSelectionRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHorzLine = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOddRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPreview = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRowSeparator = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSelectedRow = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVertLine = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCardBorder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCardButton = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCardCaption = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEmptySpace = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFieldCaption = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFieldValue = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFocusedCardCaption = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSeparatorLine = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsTopRows = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTopColumnId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTopRows = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.RptMainBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Ds = New _telleDor.ds
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colRptID5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colParaName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colParaQry = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsActive = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colParaType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colRptID6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colComments = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsActive1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCommentOrder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptCommID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colSummaryID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptID7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colQueryId1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCaption = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsActive2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colActivated_from = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCreated_By = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colDomainID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptGroup = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptHead = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAppName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDateRange = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptPath = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colExcelChk = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsPublic = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colOwner = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptGroupID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colcolorder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptId2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptLevelId1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptBandId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptColId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColCaption = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAutoFilldn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBestFit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFieldName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colColumnType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDisplayFmt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHeaderStyle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colImageAlign = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colImgIndex = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colminwidth = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colrCount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colShowBtnMod = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colsortorder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colstyle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colsmyfieldnm = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colsmydisplayfmt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSmytype = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colcolvisible = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colwidth = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGrpFieldNm = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGrpDisplayFmt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGrpSmyType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBandRowId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupIndex = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsEditable = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colcolfixed = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsPivot = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPivotArea = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSummaryCatg = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSummaryType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSummaryVariationType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colGroupInterval = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsDefault = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colRptId3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptColId1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colStyleId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCondition = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colValue1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colValue2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsCell = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsGrandTotalCell = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsTotalCell = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIsCustomTotalCell = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBackColor = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colForeColor = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colRptID4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptLevelId2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptBandId1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDomainID4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptBandCap = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colRptBandNm = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAutoFillDn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHeaderStyle1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBndVisible = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBndMinWidth = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBndWidth = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBndFixed = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBndOrder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBndOwnCols = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BarManager1 = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.btnAdd = New DevExpress.XtraBars.BarSubItem
        Me.miReport = New DevExpress.XtraBars.BarButtonItem
        Me.miLevel = New DevExpress.XtraBars.BarButtonItem
        Me.miBand = New DevExpress.XtraBars.BarButtonItem
        Me.miColumn = New DevExpress.XtraBars.BarButtonItem
        Me.miComments = New DevExpress.XtraBars.BarButtonItem
        Me.miMISSummary = New DevExpress.XtraBars.BarButtonItem
        Me.miParameter = New DevExpress.XtraBars.BarButtonItem
        Me.btnDelete = New DevExpress.XtraBars.BarButtonItem
        Me.btnExpandAll = New DevExpress.XtraBars.BarButtonItem
        Me.btnCollapseAll = New DevExpress.XtraBars.BarButtonItem
        Me.btnRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.btnPrint = New DevExpress.XtraBars.BarButtonItem
        Me.btnSave = New DevExpress.XtraBars.BarButtonItem
        Me.btnClose = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.SettingPanels = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.GroupReport = New DevExpress.XtraNavBar.NavBarGroup
        Me.ReportContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.cboRptType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.chkIsPublic = New DevExpress.XtraEditors.CheckEdit
        Me.btnRepApply = New DevExpress.XtraEditors.SimpleButton
        Me.chkExcelChk = New DevExpress.XtraEditors.CheckEdit
        Me.chkDateRange = New DevExpress.XtraEditors.CheckEdit
        Me.txtRptPath = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAppName = New DevExpress.XtraEditors.ButtonEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDomainID = New System.Windows.Forms.ComboBox
        Me.txtRptHead = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRptID = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.BandContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.btnBandApply = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoFillDn = New DevExpress.XtraEditors.CheckEdit
        Me.chkBndOwnCols = New DevExpress.XtraEditors.CheckEdit
        Me.chkBndVisible = New DevExpress.XtraEditors.CheckEdit
        Me.Label26 = New System.Windows.Forms.Label
        Me.cboBndFixed = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtBndMinWidth = New DevExpress.XtraEditors.SpinEdit
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtRowCount = New DevExpress.XtraEditors.SpinEdit
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboHeaderStyle = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtBndOrder = New DevExpress.XtraEditors.SpinEdit
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtRptBandNm = New DevExpress.XtraEditors.TextEdit
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtRptBandCap = New DevExpress.XtraEditors.TextEdit
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtRptBandID = New DevExpress.XtraEditors.SpinEdit
        Me.ColumnContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.btnSetConditions = New DevExpress.XtraEditors.SimpleButton
        Me.btnColApply = New DevExpress.XtraEditors.SimpleButton
        Me.chkIsDefault = New DevExpress.XtraEditors.CheckEdit
        Me.chkIsPivot = New DevExpress.XtraEditors.CheckEdit
        Me.chkAutofillDn1 = New DevExpress.XtraEditors.CheckEdit
        Me.chkBestFit = New DevExpress.XtraEditors.CheckEdit
        Me.chkColVisible = New DevExpress.XtraEditors.CheckEdit
        Me.cboGroupInterval = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.cboVariationType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboSummaryType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.cboSummaryCat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboPivotArea = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label46 = New System.Windows.Forms.Label
        Me.btnSummary = New DevExpress.XtraEditors.SimpleButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.cboColFixed = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtGroupIndex = New DevExpress.XtraEditors.SpinEdit
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtBandRowId = New DevExpress.XtraEditors.SpinEdit
        Me.Label40 = New System.Windows.Forms.Label
        Me.cboStyle = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboSortOrder = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label39 = New System.Windows.Forms.Label
        Me.cboShowBtnMod = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtRowCount1 = New DevExpress.XtraEditors.SpinEdit
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtWidth = New DevExpress.XtraEditors.SpinEdit
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtMinWidth = New DevExpress.XtraEditors.SpinEdit
        Me.cboHeaderStyle1 = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtDisplayFmt = New DevExpress.XtraEditors.TextEdit
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cboColumnType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtFieldName = New DevExpress.XtraEditors.TextEdit
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtColCaption = New DevExpress.XtraEditors.TextEdit
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtColOrder = New DevExpress.XtraEditors.SpinEdit
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtRptColId = New DevExpress.XtraEditors.SpinEdit
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtRptBandIDc = New DevExpress.XtraEditors.SpinEdit
        Me.LevelContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.btnGenCols = New DevExpress.XtraEditors.SimpleButton
        Me.NavBarControl2 = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.btnLevelApply = New DevExpress.XtraEditors.SimpleButton
        Me.chkIsTopRows = New DevExpress.XtraEditors.CheckEdit
        Me.chkDetailTab = New DevExpress.XtraEditors.CheckEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTopRows = New DevExpress.XtraEditors.SpinEdit
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtTopColID = New DevExpress.XtraEditors.SpinEdit
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboCardCaptionFormat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtChildKeys = New DevExpress.XtraEditors.PopupContainerEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtParentKeys = New DevExpress.XtraEditors.PopupContainerEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboQueryID = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboBorderStyle = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboViewType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtParentLevelID = New DevExpress.XtraEditors.TextEdit
        Me.txtLevelHead = New DevExpress.XtraEditors.TextEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtRptLevelID = New DevExpress.XtraEditors.TextEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.ParameterContainer = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.btnParaApply = New DevExpress.XtraEditors.SimpleButton
        Me.chkIsParaActive = New DevExpress.XtraEditors.CheckEdit
        Me.Label56 = New System.Windows.Forms.Label
        Me.cboParaQueryID = New System.Windows.Forms.ComboBox
        Me.cboParaType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtParaName = New DevExpress.XtraEditors.TextEdit
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.btnRptCommApply = New DevExpress.XtraEditors.SimpleButton
        Me.Label51 = New System.Windows.Forms.Label
        Me.spCommOrder = New DevExpress.XtraEditors.SpinEdit
        Me.ChkIsCommentActive = New DevExpress.XtraEditors.CheckEdit
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtRptComments = New System.Windows.Forms.TextBox
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.chkIsActiveMISQuery = New DevExpress.XtraEditors.CheckEdit
        Me.txtCap = New DevExpress.XtraEditors.TextEdit
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.cboMISQueryID = New System.Windows.Forms.ComboBox
        Me.btnMISSummaryApply = New DevExpress.XtraEditors.SimpleButton
        Me.GroupLevel = New DevExpress.XtraNavBar.NavBarGroup
        Me.GroupBand = New DevExpress.XtraNavBar.NavBarGroup
        Me.GroupColumn = New DevExpress.XtraNavBar.NavBarGroup
        Me.GroupParameters = New DevExpress.XtraNavBar.NavBarGroup
        Me.GroupComment = New DevExpress.XtraNavBar.NavBarGroup
        Me.GroupSummary = New DevExpress.XtraNavBar.NavBarGroup
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.PrintableComponentLink1 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RptMainBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingPanels.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl1.SuspendLayout()
        Me.ReportContainer.SuspendLayout()
        CType(Me.cboRptType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPublic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExcelChk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDateRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptHead.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BandContainer.SuspendLayout()
        CType(Me.chkAutoFillDn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBndOwnCols.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBndVisible.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBndFixed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBndMinWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHeaderStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBndOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptBandNm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptBandCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptBandID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColumnContainer.SuspendLayout()
        CType(Me.chkIsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsPivot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutofillDn1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBestFit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkColVisible.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboGroupInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVariationType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSummaryType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSummaryCat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPivotArea.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboColFixed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGroupIndex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBandRowId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSortOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShowBtnMod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowCount1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHeaderStyle1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisplayFmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboColumnType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFieldName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptColId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptBandIDc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LevelContainer.SuspendLayout()
        CType(Me.NavBarControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl2.SuspendLayout()
        CType(Me.chkIsTopRows.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDetailTab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTopRows.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTopColID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCardCaptionFormat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtChildKeys.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParentKeys.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBorderStyle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboViewType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParentLevelID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevelHead.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRptLevelID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterContainer.SuspendLayout()
        CType(Me.chkIsParaActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboParaType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParaName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        CType(Me.spCommOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkIsCommentActive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarGroupControlContainer3.SuspendLayout()
        CType(Me.chkIsActiveMISQuery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCap.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRptID1, Me.colRptLevelId, Me.colRptLevelNm, Me.colLevelHead, Me.colQueryID, Me.colParentLevelId, Me.colParentKeys, Me.colChildKeys, Me.colViewType, Me.colBorderStyle, Me.colGrFtrShMod, Me.colGrpPnlText, Me.colDetailTab, Me.colCardCaptionFormat, Me.colBandPanel, Me.colBandPanelBackground, Me.colColumnFilterButton, Me.colColumnFilterButtonActive, Me.colDetailTip, Me.colEmpty, Me.colEvenRow, Me.colFilterCloseButton, Me.colFilterPanel, Me.colFixedLine, Me.colFocusedCell, Me.colFocusedRow, Me.colFooterPanel, Me.colGroupButton, Me.colGroupFooter, Me.colGroupPanel, Me.colGroupRow, Me.colHeaderPanel, Me.colHeaderPanelBackground, Me.colHideSelectionRow, Me.colHorzLine, Me.colOddRow, Me.colPreview, Me.colRow, Me.colRowSeparator, Me.colSelectedRow, Me.colVertLine, Me.colCardBorder, Me.colCardButton, Me.colCardCaption, Me.colEmptySpace, Me.colFieldCaption, Me.colFieldValue, Me.colFocusedCardCaption, Me.colSeparatorLine, Me.colIsTopRows, Me.colTopColumnId, Me.colTopRows, Me.colDomainID1})
        Me.GridView2.GridControl = Me.GridControl1
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsMenu.EnableColumnMenu = False
        Me.GridView2.OptionsView.ColumnAutoWidth = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'colRptID1
        '
        Me.colRptID1.Caption = "Report ID"
        Me.colRptID1.FieldName = "RptID"
        Me.colRptID1.Name = "colRptID1"
        Me.colRptID1.Visible = True
        Me.colRptID1.VisibleIndex = 0
        Me.colRptID1.Width = 69
        '
        'colRptLevelId
        '
        Me.colRptLevelId.Caption = "Level ID"
        Me.colRptLevelId.FieldName = "RptLevelId"
        Me.colRptLevelId.Name = "colRptLevelId"
        Me.colRptLevelId.Visible = True
        Me.colRptLevelId.VisibleIndex = 1
        Me.colRptLevelId.Width = 61
        '
        'colRptLevelNm
        '
        Me.colRptLevelNm.Caption = "Level Name"
        Me.colRptLevelNm.FieldName = "RptLevelNm"
        Me.colRptLevelNm.Name = "colRptLevelNm"
        Me.colRptLevelNm.Visible = True
        Me.colRptLevelNm.VisibleIndex = 2
        Me.colRptLevelNm.Width = 124
        '
        'colLevelHead
        '
        Me.colLevelHead.Caption = "Level Head"
        Me.colLevelHead.FieldName = "LevelHead"
        Me.colLevelHead.Name = "colLevelHead"
        Me.colLevelHead.Visible = True
        Me.colLevelHead.VisibleIndex = 3
        Me.colLevelHead.Width = 139
        '
        'colQueryID
        '
        Me.colQueryID.Caption = "Query ID"
        Me.colQueryID.FieldName = "QueryID"
        Me.colQueryID.Name = "colQueryID"
        Me.colQueryID.Visible = True
        Me.colQueryID.VisibleIndex = 4
        Me.colQueryID.Width = 66
        '
        'colParentLevelId
        '
        Me.colParentLevelId.Caption = "ParentLevelId"
        Me.colParentLevelId.FieldName = "ParentLevelId"
        Me.colParentLevelId.Name = "colParentLevelId"
        Me.colParentLevelId.Width = 89
        '
        'colParentKeys
        '
        Me.colParentKeys.Caption = "ParentKeys"
        Me.colParentKeys.FieldName = "ParentKeys"
        Me.colParentKeys.Name = "colParentKeys"
        Me.colParentKeys.Width = 77
        '
        'colChildKeys
        '
        Me.colChildKeys.Caption = "ChildKeys"
        Me.colChildKeys.FieldName = "ChildKeys"
        Me.colChildKeys.Name = "colChildKeys"
        Me.colChildKeys.Width = 68
        '
        'colViewType
        '
        Me.colViewType.Caption = "ViewType"
        Me.colViewType.FieldName = "ViewType"
        Me.colViewType.Name = "colViewType"
        Me.colViewType.Width = 68
        '
        'colBorderStyle
        '
        Me.colBorderStyle.Caption = "BorderStyle"
        Me.colBorderStyle.FieldName = "BorderStyle"
        Me.colBorderStyle.Name = "colBorderStyle"
        Me.colBorderStyle.Width = 78
        '
        'colGrFtrShMod
        '
        Me.colGrFtrShMod.Caption = "GrFtrShMod"
        Me.colGrFtrShMod.FieldName = "GrFtrShMod"
        Me.colGrFtrShMod.Name = "colGrFtrShMod"
        Me.colGrFtrShMod.Width = 79
        '
        'colGrpPnlText
        '
        Me.colGrpPnlText.Caption = "GrpPnlText"
        Me.colGrpPnlText.FieldName = "GrpPnlText"
        Me.colGrpPnlText.Name = "colGrpPnlText"
        '
        'colDetailTab
        '
        Me.colDetailTab.Caption = "DetailTab"
        Me.colDetailTab.FieldName = "DetailTab"
        Me.colDetailTab.Name = "colDetailTab"
        Me.colDetailTab.Width = 67
        '
        'colCardCaptionFormat
        '
        Me.colCardCaptionFormat.Caption = "CardCaptionFormat"
        Me.colCardCaptionFormat.FieldName = "CardCaptionFormat"
        Me.colCardCaptionFormat.Name = "colCardCaptionFormat"
        Me.colCardCaptionFormat.Width = 116
        '
        'colBandPanel
        '
        Me.colBandPanel.Caption = "BandPanel"
        Me.colBandPanel.FieldName = "BandPanel"
        Me.colBandPanel.Name = "colBandPanel"
        Me.colBandPanel.Width = 72
        '
        'colBandPanelBackground
        '
        Me.colBandPanelBackground.Caption = "BandPanelBackground"
        Me.colBandPanelBackground.FieldName = "BandPanelBackground"
        Me.colBandPanelBackground.Name = "colBandPanelBackground"
        Me.colBandPanelBackground.Width = 128
        '
        'colColumnFilterButton
        '
        Me.colColumnFilterButton.Caption = "ColumnFilterButton"
        Me.colColumnFilterButton.FieldName = "ColumnFilterButton"
        Me.colColumnFilterButton.Name = "colColumnFilterButton"
        Me.colColumnFilterButton.Width = 113
        '
        'colColumnFilterButtonActive
        '
        Me.colColumnFilterButtonActive.Caption = "ColumnFilterButtonActive"
        Me.colColumnFilterButtonActive.FieldName = "ColumnFilterButtonActive"
        Me.colColumnFilterButtonActive.Name = "colColumnFilterButtonActive"
        Me.colColumnFilterButtonActive.Width = 143
        '
        'colDetailTip
        '
        Me.colDetailTip.Caption = "DetailTip"
        Me.colDetailTip.FieldName = "DetailTip"
        Me.colDetailTip.Name = "colDetailTip"
        Me.colDetailTip.Width = 63
        '
        'colEmpty
        '
        Me.colEmpty.Caption = "Empty"
        Me.colEmpty.FieldName = "Empty"
        Me.colEmpty.Name = "colEmpty"
        Me.colEmpty.Width = 52
        '
        'colEvenRow
        '
        Me.colEvenRow.Caption = "EvenRow"
        Me.colEvenRow.FieldName = "EvenRow"
        Me.colEvenRow.Name = "colEvenRow"
        Me.colEvenRow.Width = 67
        '
        'colFilterCloseButton
        '
        Me.colFilterCloseButton.Caption = "FilterCloseButton"
        Me.colFilterCloseButton.FieldName = "FilterCloseButton"
        Me.colFilterCloseButton.Name = "colFilterCloseButton"
        Me.colFilterCloseButton.Width = 104
        '
        'colFilterPanel
        '
        Me.colFilterPanel.Caption = "FilterPanel"
        Me.colFilterPanel.FieldName = "FilterPanel"
        Me.colFilterPanel.Name = "colFilterPanel"
        Me.colFilterPanel.Width = 72
        '
        'colFixedLine
        '
        Me.colFixedLine.Caption = "FixedLine"
        Me.colFixedLine.FieldName = "FixedLine"
        Me.colFixedLine.Name = "colFixedLine"
        Me.colFixedLine.Width = 67
        '
        'colFocusedCell
        '
        Me.colFocusedCell.Caption = "FocusedCell"
        Me.colFocusedCell.FieldName = "FocusedCell"
        Me.colFocusedCell.Name = "colFocusedCell"
        Me.colFocusedCell.Width = 79
        '
        'colFocusedRow
        '
        Me.colFocusedRow.Caption = "FocusedRow"
        Me.colFocusedRow.FieldName = "FocusedRow"
        Me.colFocusedRow.Name = "colFocusedRow"
        Me.colFocusedRow.Width = 83
        '
        'colFooterPanel
        '
        Me.colFooterPanel.Caption = "FooterPanel"
        Me.colFooterPanel.FieldName = "FooterPanel"
        Me.colFooterPanel.Name = "colFooterPanel"
        Me.colFooterPanel.Width = 80
        '
        'colGroupButton
        '
        Me.colGroupButton.Caption = "GroupButton"
        Me.colGroupButton.FieldName = "GroupButton"
        Me.colGroupButton.Name = "colGroupButton"
        Me.colGroupButton.Width = 83
        '
        'colGroupFooter
        '
        Me.colGroupFooter.Caption = "GroupFooter"
        Me.colGroupFooter.FieldName = "GroupFooter"
        Me.colGroupFooter.Name = "colGroupFooter"
        Me.colGroupFooter.Width = 83
        '
        'colGroupPanel
        '
        Me.colGroupPanel.Caption = "GroupPanel"
        Me.colGroupPanel.FieldName = "GroupPanel"
        Me.colGroupPanel.Name = "colGroupPanel"
        Me.colGroupPanel.Width = 77
        '
        'colGroupRow
        '
        Me.colGroupRow.Caption = "GroupRow"
        Me.colGroupRow.FieldName = "GroupRow"
        Me.colGroupRow.Name = "colGroupRow"
        Me.colGroupRow.Width = 72
        '
        'colHeaderPanel
        '
        Me.colHeaderPanel.Caption = "HeaderPanel"
        Me.colHeaderPanel.FieldName = "HeaderPanel"
        Me.colHeaderPanel.Name = "colHeaderPanel"
        Me.colHeaderPanel.Width = 83
        '
        'colHeaderPanelBackground
        '
        Me.colHeaderPanelBackground.Caption = "HeaderPanelBackground"
        Me.colHeaderPanelBackground.FieldName = "HeaderPanelBackground"
        Me.colHeaderPanelBackground.Name = "colHeaderPanelBackground"
        Me.colHeaderPanelBackground.Width = 139
        '
        'colHideSelectionRow
        '
        Me.colHideSelectionRow.Caption = "HideSelectionRow"
        Me.colHideSelectionRow.FieldName = "HideSelectionRow"
        Me.colHideSelectionRow.Name = "colHideSelectionRow"
        Me.colHideSelectionRow.Width = 107
        '
        'colHorzLine
        '
        Me.colHorzLine.Caption = "HorzLine"
        Me.colHorzLine.FieldName = "HorzLine"
        Me.colHorzLine.Name = "colHorzLine"
        Me.colHorzLine.Width = 63
        '
        'colOddRow
        '
        Me.colOddRow.Caption = "OddRow"
        Me.colOddRow.FieldName = "OddRow"
        Me.colOddRow.Name = "colOddRow"
        Me.colOddRow.Width = 63
        '
        'colPreview
        '
        Me.colPreview.Caption = "Preview"
        Me.colPreview.FieldName = "Preview"
        Me.colPreview.Name = "colPreview"
        Me.colPreview.Width = 60
        '
        'colRow
        '
        Me.colRow.Caption = "Row"
        Me.colRow.FieldName = "Row"
        Me.colRow.Name = "colRow"
        Me.colRow.Width = 43
        '
        'colRowSeparator
        '
        Me.colRowSeparator.Caption = "RowSeparator"
        Me.colRowSeparator.FieldName = "RowSeparator"
        Me.colRowSeparator.Name = "colRowSeparator"
        Me.colRowSeparator.Width = 91
        '
        'colSelectedRow
        '
        Me.colSelectedRow.Caption = "SelectedRow"
        Me.colSelectedRow.FieldName = "SelectedRow"
        Me.colSelectedRow.Name = "colSelectedRow"
        Me.colSelectedRow.Width = 84
        '
        'colVertLine
        '
        Me.colVertLine.Caption = "VertLine"
        Me.colVertLine.FieldName = "VertLine"
        Me.colVertLine.Name = "colVertLine"
        Me.colVertLine.Width = 61
        '
        'colCardBorder
        '
        Me.colCardBorder.Caption = "CardBorder"
        Me.colCardBorder.FieldName = "CardBorder"
        Me.colCardBorder.Name = "colCardBorder"
        Me.colCardBorder.Width = 77
        '
        'colCardButton
        '
        Me.colCardButton.Caption = "CardButton"
        Me.colCardButton.FieldName = "CardButton"
        Me.colCardButton.Name = "colCardButton"
        Me.colCardButton.Width = 77
        '
        'colCardCaption
        '
        Me.colCardCaption.Caption = "CardCaption"
        Me.colCardCaption.FieldName = "CardCaption"
        Me.colCardCaption.Name = "colCardCaption"
        Me.colCardCaption.Width = 82
        '
        'colEmptySpace
        '
        Me.colEmptySpace.Caption = "EmptySpace"
        Me.colEmptySpace.FieldName = "EmptySpace"
        Me.colEmptySpace.Name = "colEmptySpace"
        Me.colEmptySpace.Width = 81
        '
        'colFieldCaption
        '
        Me.colFieldCaption.Caption = "FieldCaption"
        Me.colFieldCaption.FieldName = "FieldCaption"
        Me.colFieldCaption.Name = "colFieldCaption"
        Me.colFieldCaption.Width = 81
        '
        'colFieldValue
        '
        Me.colFieldValue.Caption = "FieldValue"
        Me.colFieldValue.FieldName = "FieldValue"
        Me.colFieldValue.Name = "colFieldValue"
        Me.colFieldValue.Width = 70
        '
        'colFocusedCardCaption
        '
        Me.colFocusedCardCaption.Caption = "FocusedCardCaption"
        Me.colFocusedCardCaption.FieldName = "FocusedCardCaption"
        Me.colFocusedCardCaption.Name = "colFocusedCardCaption"
        Me.colFocusedCardCaption.Width = 122
        '
        'colSeparatorLine
        '
        Me.colSeparatorLine.Caption = "SeparatorLine"
        Me.colSeparatorLine.FieldName = "SeparatorLine"
        Me.colSeparatorLine.Name = "colSeparatorLine"
        Me.colSeparatorLine.Width = 89
        '
        'colIsTopRows
        '
        Me.colIsTopRows.Caption = "IsTopRows"
        Me.colIsTopRows.FieldName = "IsTopRows"
        Me.colIsTopRows.Name = "colIsTopRows"
        '
        'colTopColumnId
        '
        Me.colTopColumnId.Caption = "TopColumnId"
        Me.colTopColumnId.FieldName = "TopColumnId"
        Me.colTopColumnId.Name = "colTopColumnId"
        Me.colTopColumnId.Width = 85
        '
        'colTopRows
        '
        Me.colTopRows.Caption = "TopRows"
        Me.colTopRows.FieldName = "TopRows"
        Me.colTopRows.Name = "colTopRows"
        Me.colTopRows.Width = 66
        '
        'colDomainID1
        '
        Me.colDomainID1.Caption = "DomainID"
        Me.colDomainID1.FieldName = "DomainID"
        Me.colDomainID1.Name = "colDomainID1"
        Me.colDomainID1.Width = 68
        '
        'GridControl1
        '
        Me.GridControl1.DataSource = Me.RptMainBindingSource
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl1.EmbeddedNavigator.Name = ""
        GridLevelNode1.LevelTemplate = Me.GridView2
        GridLevelNode2.LevelTemplate = Me.GridView3
        GridLevelNode3.LevelTemplate = Me.GridView4
        GridLevelNode3.RelationName = "StyleConditions"
        GridLevelNode2.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3})
        GridLevelNode2.RelationName = "Columns"
        GridLevelNode4.LevelTemplate = Me.GridView5
        GridLevelNode4.RelationName = "Band"
        GridLevelNode1.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2, GridLevelNode4})
        GridLevelNode1.RelationName = "Level"
        GridLevelNode5.LevelTemplate = Me.GridView6
        GridLevelNode5.RelationName = "Parameters"
        GridLevelNode6.LevelTemplate = Me.GridView7
        GridLevelNode6.RelationName = "Comments"
        GridLevelNode7.LevelTemplate = Me.GridView8
        GridLevelNode7.RelationName = "MIS_Summary"
        Me.GridControl1.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1, GridLevelNode5, GridLevelNode6, GridLevelNode7})
        Me.GridControl1.Location = New System.Drawing.Point(3, 3)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(750, 712)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6, Me.GridView7, Me.GridView8, Me.GridView1, Me.GridView3, Me.GridView4, Me.GridView5, Me.GridView2})
        '
        'RptMainBindingSource
        '
        Me.RptMainBindingSource.DataMember = "RptMain"
        Me.RptMainBindingSource.DataSource = Me.Ds
        '
        'Ds
        '
        Me.Ds.DataSetName = "ds"
        Me.Ds.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GridView6
        '
        Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRptID5, Me.colParaName, Me.colParaQry, Me.colIsActive, Me.colDomainID5, Me.colParaType})
        Me.GridView6.GridControl = Me.GridControl1
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsBehavior.Editable = False
        Me.GridView6.OptionsMenu.EnableColumnMenu = False
        Me.GridView6.OptionsView.ShowGroupPanel = False
        '
        'colRptID5
        '
        Me.colRptID5.Caption = "Report ID"
        Me.colRptID5.FieldName = "RptID"
        Me.colRptID5.Name = "colRptID5"
        Me.colRptID5.Visible = True
        Me.colRptID5.VisibleIndex = 0
        Me.colRptID5.Width = 50
        '
        'colParaName
        '
        Me.colParaName.Caption = "Parameter Name"
        Me.colParaName.FieldName = "ParaName"
        Me.colParaName.Name = "colParaName"
        Me.colParaName.Visible = True
        Me.colParaName.VisibleIndex = 1
        Me.colParaName.Width = 71
        '
        'colParaQry
        '
        Me.colParaQry.Caption = "Parameter Query"
        Me.colParaQry.FieldName = "ParaQry"
        Me.colParaQry.Name = "colParaQry"
        Me.colParaQry.Visible = True
        Me.colParaQry.VisibleIndex = 2
        Me.colParaQry.Width = 62
        '
        'colIsActive
        '
        Me.colIsActive.Caption = "IsActive"
        Me.colIsActive.FieldName = "IsActive"
        Me.colIsActive.Name = "colIsActive"
        Me.colIsActive.Visible = True
        Me.colIsActive.VisibleIndex = 3
        Me.colIsActive.Width = 61
        '
        'colDomainID5
        '
        Me.colDomainID5.Caption = "DomainID"
        Me.colDomainID5.FieldName = "DomainID"
        Me.colDomainID5.Name = "colDomainID5"
        Me.colDomainID5.Visible = True
        Me.colDomainID5.VisibleIndex = 4
        Me.colDomainID5.Width = 68
        '
        'colParaType
        '
        Me.colParaType.Caption = "Parameter Type"
        Me.colParaType.FieldName = "ParaType"
        Me.colParaType.Name = "colParaType"
        Me.colParaType.Visible = True
        Me.colParaType.VisibleIndex = 5
        Me.colParaType.Width = 68
        '
        'GridView7
        '
        Me.GridView7.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRptID6, Me.colDomainID6, Me.colComments, Me.colIsActive1, Me.colCommentOrder, Me.colRptCommID})
        Me.GridView7.GridControl = Me.GridControl1
        Me.GridView7.Name = "GridView7"
        Me.GridView7.OptionsBehavior.Editable = False
        Me.GridView7.OptionsMenu.EnableColumnMenu = False
        Me.GridView7.OptionsView.ColumnAutoWidth = False
        Me.GridView7.OptionsView.ShowGroupPanel = False
        '
        'colRptID6
        '
        Me.colRptID6.Caption = "Report ID"
        Me.colRptID6.FieldName = "RptID"
        Me.colRptID6.Name = "colRptID6"
        Me.colRptID6.Visible = True
        Me.colRptID6.VisibleIndex = 0
        Me.colRptID6.Width = 59
        '
        'colDomainID6
        '
        Me.colDomainID6.Caption = "DomainID"
        Me.colDomainID6.FieldName = "DomainID"
        Me.colDomainID6.Name = "colDomainID6"
        Me.colDomainID6.Visible = True
        Me.colDomainID6.VisibleIndex = 1
        Me.colDomainID6.Width = 58
        '
        'colComments
        '
        Me.colComments.Caption = "Comments"
        Me.colComments.FieldName = "Comments"
        Me.colComments.Name = "colComments"
        Me.colComments.Visible = True
        Me.colComments.VisibleIndex = 2
        Me.colComments.Width = 156
        '
        'colIsActive1
        '
        Me.colIsActive1.Caption = "IsActive"
        Me.colIsActive1.FieldName = "IsActive"
        Me.colIsActive1.Name = "colIsActive1"
        Me.colIsActive1.Width = 51
        '
        'colCommentOrder
        '
        Me.colCommentOrder.Caption = "CommentOrder"
        Me.colCommentOrder.FieldName = "CommentOrder"
        Me.colCommentOrder.Name = "colCommentOrder"
        Me.colCommentOrder.Width = 85
        '
        'colRptCommID
        '
        Me.colRptCommID.Caption = "RptCommID"
        Me.colRptCommID.FieldName = "RptCommID"
        Me.colRptCommID.Name = "colRptCommID"
        Me.colRptCommID.Visible = True
        Me.colRptCommID.VisibleIndex = 3
        '
        'GridView8
        '
        Me.GridView8.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSummaryID, Me.colRptID7, Me.colDomainID7, Me.colQueryId1, Me.colCaption, Me.colIsActive2, Me.colActivated_from, Me.colCreated_By})
        Me.GridView8.GridControl = Me.GridControl1
        Me.GridView8.Name = "GridView8"
        Me.GridView8.OptionsBehavior.Editable = False
        Me.GridView8.OptionsMenu.EnableColumnMenu = False
        Me.GridView8.OptionsView.ColumnAutoWidth = False
        Me.GridView8.OptionsView.ShowGroupPanel = False
        '
        'colSummaryID
        '
        Me.colSummaryID.Caption = "SummaryID"
        Me.colSummaryID.FieldName = "SummaryID"
        Me.colSummaryID.Name = "colSummaryID"
        Me.colSummaryID.Visible = True
        Me.colSummaryID.VisibleIndex = 0
        Me.colSummaryID.Width = 67
        '
        'colRptID7
        '
        Me.colRptID7.Caption = "Report ID"
        Me.colRptID7.FieldName = "RptID"
        Me.colRptID7.Name = "colRptID7"
        Me.colRptID7.Visible = True
        Me.colRptID7.VisibleIndex = 1
        Me.colRptID7.Width = 59
        '
        'colDomainID7
        '
        Me.colDomainID7.Caption = "DomainID"
        Me.colDomainID7.FieldName = "DomainID"
        Me.colDomainID7.Name = "colDomainID7"
        Me.colDomainID7.Visible = True
        Me.colDomainID7.VisibleIndex = 2
        Me.colDomainID7.Width = 58
        '
        'colQueryId1
        '
        Me.colQueryId1.Caption = "QueryId"
        Me.colQueryId1.FieldName = "QueryId"
        Me.colQueryId1.Name = "colQueryId1"
        Me.colQueryId1.Visible = True
        Me.colQueryId1.VisibleIndex = 3
        Me.colQueryId1.Width = 52
        '
        'colCaption
        '
        Me.colCaption.Caption = "Caption"
        Me.colCaption.FieldName = "Caption"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Visible = True
        Me.colCaption.VisibleIndex = 4
        Me.colCaption.Width = 49
        '
        'colIsActive2
        '
        Me.colIsActive2.Caption = "IsActive"
        Me.colIsActive2.FieldName = "IsActive"
        Me.colIsActive2.Name = "colIsActive2"
        Me.colIsActive2.Width = 51
        '
        'colActivated_from
        '
        Me.colActivated_from.Caption = "Activated_from"
        Me.colActivated_from.FieldName = "Activated_from"
        Me.colActivated_from.Name = "colActivated_from"
        Me.colActivated_from.Width = 86
        '
        'colCreated_By
        '
        Me.colCreated_By.Caption = "Created_By"
        Me.colCreated_By.FieldName = "Created_By"
        Me.colCreated_By.Name = "colCreated_By"
        Me.colCreated_By.Width = 69
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDomainID, Me.colRptID, Me.colRptGroup, Me.colRptHead, Me.colRptType, Me.colAppName, Me.colDateRange, Me.colRptPath, Me.colExcelChk, Me.colIsPublic, Me.colOwner, Me.colRptGroupID})
        Me.GridView1.CustomizationFormBounds = New System.Drawing.Rectangle(418, 501, 208, 189)
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colDomainID
        '
        Me.colDomainID.Caption = "Domain ID"
        Me.colDomainID.FieldName = "DomainID"
        Me.colDomainID.Name = "colDomainID"
        Me.colDomainID.Width = 98
        '
        'colRptID
        '
        Me.colRptID.Caption = "Report ID"
        Me.colRptID.FieldName = "RptID"
        Me.colRptID.Name = "colRptID"
        Me.colRptID.Visible = True
        Me.colRptID.VisibleIndex = 0
        Me.colRptID.Width = 96
        '
        'colRptGroup
        '
        Me.colRptGroup.Caption = "Report Group"
        Me.colRptGroup.FieldName = "RptGroup"
        Me.colRptGroup.Name = "colRptGroup"
        Me.colRptGroup.Width = 98
        '
        'colRptHead
        '
        Me.colRptHead.Caption = "Report Head"
        Me.colRptHead.FieldName = "RptHead"
        Me.colRptHead.Name = "colRptHead"
        Me.colRptHead.Visible = True
        Me.colRptHead.VisibleIndex = 1
        Me.colRptHead.Width = 139
        '
        'colRptType
        '
        Me.colRptType.Caption = "Report Type"
        Me.colRptType.FieldName = "RptType"
        Me.colRptType.Name = "colRptType"
        Me.colRptType.Width = 95
        '
        'colAppName
        '
        Me.colAppName.Caption = "AppName"
        Me.colAppName.FieldName = "AppName"
        Me.colAppName.Name = "colAppName"
        Me.colAppName.Width = 68
        '
        'colDateRange
        '
        Me.colDateRange.Caption = "DateRange"
        Me.colDateRange.FieldName = "DateRange"
        Me.colDateRange.Name = "colDateRange"
        Me.colDateRange.Width = 76
        '
        'colRptPath
        '
        Me.colRptPath.Caption = "Report Path"
        Me.colRptPath.FieldName = "RptPath"
        Me.colRptPath.Name = "colRptPath"
        Me.colRptPath.Width = 91
        '
        'colExcelChk
        '
        Me.colExcelChk.Caption = "ExcelChk"
        Me.colExcelChk.FieldName = "ExcelChk"
        Me.colExcelChk.Name = "colExcelChk"
        Me.colExcelChk.Width = 74
        '
        'colIsPublic
        '
        Me.colIsPublic.Caption = "Published"
        Me.colIsPublic.FieldName = "IsPublic"
        Me.colIsPublic.Name = "colIsPublic"
        Me.colIsPublic.Visible = True
        Me.colIsPublic.VisibleIndex = 2
        Me.colIsPublic.Width = 85
        '
        'colOwner
        '
        Me.colOwner.Caption = "Owner"
        Me.colOwner.FieldName = "Owner"
        Me.colOwner.Name = "colOwner"
        Me.colOwner.Width = 60
        '
        'colRptGroupID
        '
        Me.colRptGroupID.Caption = "RptGroupID"
        Me.colRptGroupID.FieldName = "RptGroupID"
        Me.colRptGroupID.Name = "colRptGroupID"
        Me.colRptGroupID.Width = 79
        '
        'GridView3
        '
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colcolorder, Me.colRptId2, Me.colRptLevelId1, Me.colRptBandId, Me.colRptColId, Me.colColName, Me.colColCaption, Me.colAutoFilldn, Me.colBestFit, Me.colFieldName, Me.colColumnType, Me.colDisplayFmt, Me.colHeaderStyle, Me.colImageAlign, Me.colImgIndex, Me.colminwidth, Me.colrCount, Me.colShowBtnMod, Me.colsortorder, Me.colstyle, Me.colsmyfieldnm, Me.colsmydisplayfmt, Me.colSmytype, Me.colcolvisible, Me.colwidth, Me.colGrpFieldNm, Me.colGrpDisplayFmt, Me.colGrpSmyType, Me.colBandRowId, Me.colGroupIndex, Me.colIsEditable, Me.colcolfixed, Me.colIsPivot, Me.colPivotArea, Me.colSummaryCatg, Me.colSummaryType, Me.colSummaryVariationType, Me.colGroupInterval, Me.colIsDefault, Me.colDomainID2})
        Me.GridView3.GridControl = Me.GridControl1
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub
End Class
