' Declares the state of a Windows Forms main window built on DevExpress grid, bar, docking,
' navigation-bar and printing controls, and holds no methods. The private fields near the top are
' counters, flags, strings and unsized arrays; each starts as 0, False or Nothing until some
' method assigns it. The Friend WithEvents fields hold the form's controls and components, and
' WithEvents lets any method of the class subscribe to their events through a Handles clause.
' Because the class is Partial, the compiler merges these members with every other Partial FrmMain
' declaration into one type deriving from Form.
Imports DevExpress.XtraGrid.Design
Imports DevExpress.XtraPrinting
Imports System.ComponentModel

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    ''' <summary>
    ''' Boolean fields here start as False, so every flag in this region reads as off until a method
    ''' sets it.
    ''' </summary>
    Private singleUser As Boolean
    ''' <summary>
    ''' Integer fields start at 0, which is also the lowest valid array index in Visual Basic, so an
    ''' unset value still indexes the first element.
    ''' </summary>
    Private id As Integer
    Private LevelCnt As Integer
    ''' <summary>
    ''' Int16 holds only -32768 to 32767; with Visual Basic's default overflow checking, Keycnt += 1
    ''' at 32767 throws OverflowException rather than wrapping.
    ''' </summary>
    Private Keycnt As Int16
    Private RelationCnt As Int16
    Private layoutquery As Int16
    Private AppMyQry As Int16
    Private SearchRow As Int16
    ''' <summary>
    ''' A two-dimensional array declared without bounds is Nothing until ReDim sizes it. ReDim
    ''' Preserve may change only the last dimension, so RelationNames can grow in its second index
    ''' but not its first.
    ''' </summary>
    Private RelationNames(,) As String
    ''' <summary>
    ''' Stays Nothing until ReDim or an assignment such as the result of String.Split; reading
    ''' Length or an element before then throws NullReferenceException.
    ''' </summary>
    Private strid() As String
    Private sStr As String
    ''' <summary>
    ''' These three view arrays are Public, so code outside the class can read, resize or replace
    ''' them; each is Nothing until sized.
    ''' </summary>
    Public AdGridViews() As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Public GridViews() As DevExpress.XtraGrid.Views.Grid.GridView
    Public CardViews() As DevExpress.XtraGrid.Views.Card.CardView
    ''' <summary>
    ''' The tbo strings start as Nothing, and Visual Basic's &amp; operator treats Nothing as an
    ''' empty string, so "x" &amp; tboRptMain gives "x" while the field is unset.
    ''' </summary>
    Private tboRptMain As String 'table for master
    Private tboRptBand As String 'table for footer details 
    Private tboRptCol As String 'table for columns details
    Private tborptlevel As String ' table for level details
    Private tboRptSum As String
    Private tboRptDefCol As String
    Private tboRptStyle As String
    Private tboRptCustCol As String
    Private tboRptCoMast As String
    Private tboDomainMaster As String
    Private tboQueryStore As String
    Private tboDataServer As String
    Private tboUserRights As String
    Private tboRptComments As String
    Private tboRptMIS_Summary As String
    Private tboRptRights As String
    Private blnNorecords As Boolean
    Private hasdatapath As Boolean
    Private ExportForm As Boolean
    Private ShowSearch As Boolean
    ''' <summary>
    ''' Bitmap wraps an unmanaged GDI+ image and implements IDisposable; assigning a new image here
    ''' replaces the reference without disposing the old one.
    ''' </summary>
    Private GroupPanelImage As System.Drawing.Bitmap
    Private ShowForm As Boolean
    Private LevelView As Boolean
    Private GridDisplayTbName As String
    ''' <summary>
    ''' After ReDim each element of this OleDbConnection array is Nothing, so an element must be
    ''' created before it is opened or used.
    ''' </summary>
    Private contmp() As System.Data.OleDb.OleDbConnection
    Private LevelQry() As String
    Private UpdateQuery As String
    Private CurrentLevelID As Integer
    ''' <summary>
    ''' ColInxEdit and colcntedit are separate fields; nothing in the declarations ties the count to
    ''' the array's length, so any method using both must keep them in step itself.
    ''' </summary>
    Private ColInxEdit() As String
    Private colcntedit As Integer
    Private RptCoName As String
    Private defaultstyle As String
    Private DateRange As Boolean
    ''' <summary>
    ''' A DataTable reference that is Nothing until assigned; its Rows collection cannot be read
    ''' before then.
    ''' </summary>
    Private ConnTbl As DataTable
    Private LevelSerial(,) As String
    Private ColPreview(,) As String
    ''' <summary>
    ''' Unlike the Int16 counters above, Int32 reaches 2,147,483,647 before overflowing.
    ''' </summary>
    Private colPreCnt As Int32
    Private Gridmainview As Int32
    ''' <summary>
    ''' After ReDim LevelColid(2, 3) this Integer array holds twelve zeros, whereas the string
    ''' arrays above hold Nothing in every cell.
    ''' </summary>
    Private LevelColid(,) As Integer
    Private sValue As String
    Private email As Boolean

#End Region

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel2 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel2_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents lstSummary As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents listView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnHeader4 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' DefaultLookAndFeel sets the default skin and paint style applied to every DevExpress control
    ''' that uses the default look and feel.
    ''' </summary>
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents tbrgrouppanel1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbrindicator1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbrgrouppanel2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbrindicator2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlbrgrouppanel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' A GridControl shows data through its views; GridView1 and GridView2 below are views that can
    ''' be attached to it.
    ''' </summary>
    Friend WithEvents MyGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents iPaintStyle1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem21 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnToggleToCube As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RuntimeCustomization As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel3_Container As DevExpress.XtraBars.Docking.ControlContainer
    ''' <summary>
    ''' A NavBarGroupControlContainer hosts ordinary controls inside a navigation group, so the
    ''' group controls, buttons and combo boxes in this block can sit inside collapsible groups.
    ''' </summary>
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnShowLevel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tboLevelNames As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents AutoFilter As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer4 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboStyleCondition As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnStyleConditions As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavBarGroup4 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer5 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents percentColumn As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents mnuPrint1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuPrintPrv As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents panelContainer1 As DevExpress.XtraBars.Docking.DockPanel
    ''' <summary>
    ''' An ordinary private String placed among the control fields; it starts as Nothing like the
    ''' other strings.
    ''' </summary>
    Private reporthead As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    ''' <summary>
    ''' BarManager owns the bars and bar items, and the four BarDockControl fields below are the
    ''' top, bottom, left and right edges where its bars dock on the form.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnufile As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Mnuhtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuxsl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuxml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnutext As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucolor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubandw As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuview As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnulook As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuuflat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuoffice As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuxp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnumixed As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnugroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuindicator As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnusummary As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuheaders As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubands As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuvertical As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuhorizontal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucolumn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuautopre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnufullcoll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnufullexpn As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucolcust As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuhelp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnucontain As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuindex As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuabout As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' BarToolbarsListItem expands at run time into one check item per toolbar, letting the user
    ''' show or hide each bar.
    ''' </summary>
    Friend WithEvents tbrprint As DevExpress.XtraBars.BarToolbarsListItem
    Friend WithEvents tbrlook As DevExpress.XtraBars.BarToolbarsListItem
    ''' <summary>
    ''' An ImageList supplies images by index or key to controls that reference it, so reordering
    ''' its images changes which icon each of those controls shows.
    ''' </summary>
    Friend WithEvents imageList2 As System.Windows.Forms.ImageList
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarLargeButtonItem2 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents mnudefault As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A StatusBar shows its StatusBarPanel items only when ShowPanels is True; otherwise it shows
    ''' just its Text.
    ''' </summary>
    Friend WithEvents Statusbar As System.Windows.Forms.StatusBar
    Friend WithEvents Panel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuoption As DevExpress.XtraBars.BarSubItem
    Friend WithEvents imageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuexport As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuprintpreview As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnumultirow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' A repository item holds editor settings that any grid column or bar edit item referencing it
    ''' shares, so changing its items affects all of them at once.
    ''' </summary>
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents tborefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnusearchhelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnusearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnugrpfooter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnucomgroup As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnulayout As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnusavelay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurestorelay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnureport As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnurptexport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnurptimport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnutooptip As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuincsearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A Windows Forms ToolBar raises ButtonClick with the pressed ToolBarButton in e.Button; the
    ''' buttons themselves raise no Click event, so button actions are told apart inside the
    ''' toolbar's handler.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tbrgrouppanel As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrindicator As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrsummaryfot As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrgrpsummary As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrheader As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrbands As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrvertical As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrhorizontal As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrmulticol As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbrfullexp As System.Windows.Forms.ToolBarButton
    Friend WithEvents RepositoryItemComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' ContextMenu is the older Windows Forms popup menu; its MenuItem entries, such as
    ''' mnuexportrows, raise their own Click events.
    ''' </summary>
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' XtraGridBlending draws grid elements with alpha transparency over the grid's background.
    ''' </summary>
    Friend WithEvents XtraGridBlending1 As DevExpress.XtraGrid.Blending.XtraGridBlending
    Friend WithEvents mnuemail As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnumailexcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnumailxml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnumailhtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuexportrows As System.Windows.Forms.MenuItem
    Friend WithEvents tbrbestfit As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' A PrintingSystem holds the document that preview, print and export work on, and the link
    ''' below fills it with pages.
    ''' </summary>
    Friend WithEvents PrintingSystem1 As DevExpress.XtraPrinting.PrintingSystem
    ''' <summary>
    ''' A PrintableComponentLink builds pages from whatever IPrintable component is assigned to its
    ''' Component property, writing them into the PrintingSystem it belongs to.
    ''' </summary>
    Friend WithEvents PrintableComponentLink1 As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents mnuprint As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuprintcolor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuprintbw As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbrsavelayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbrfullexpand As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnexit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents iPaintStyle As DevExpress.XtraBars.BarSubItem

    ''' <summary>
    ''' Another Int16, limited to 32767 like the counters in the Declaration region.
    ''' </summary>
    Private colindex As Int16
    Private xs As XStyles
    Private tablekeyfld As String
    ''' <summary>
    ''' Holds a DataColumn reference, Nothing until assigned; a DataColumn belongs to at most one
    ''' DataTable at a time.
    ''' </summary>
    Private Ccol As DataColumn
#End Region


End Class
