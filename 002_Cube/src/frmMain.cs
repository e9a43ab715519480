/*
 * Holds the state of the main window form, a partial class deriving from
 * System.Windows.Forms.Form. The fields fall into three kinds: plain counters, flags and strings;
 * ADO.NET objects such as DataSets, OLE DB connections, adapters and commands; and a large set of
 * DevExpress controls, including a pivot grid, navigation bar groups, dock panels and bar-manager
 * items. No method is declared here, so these fields are how the form's methods share values
 * across calls on the same instance. Field initializers run in textual order each time an instance
 * is constructed, before any constructor body. Fields without an initializer start at their type's
 * default: null for references, 0 for numbers and false for bools.
 */
using System.Drawing;
using System.ComponentModel;
using DevExpress.XtraEditors;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient ; 
using System.Windows.Forms;
using System.IO;
using System.Threading;
using DevExpress.XtraPivotGrid;
using DevExpress.Utils;
using DevExpress.XtraNavBar;
using DevExpress.Data;
using Cube;
using DevExpress.Data.Filtering;
using DevExpress.XtraBars; 

namespace Cube
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		private  string skinMask;
		private bool singleUser;
		private int id;
		/// <summary>
		/// Has no initializer, so it stays null until assigned, and reading its Tables before then
		/// throws NullReferenceException. dslevel, on the next line, is created at construction and
		/// starts as an empty DataSet with no tables.
		/// </summary>
		DataSet ds;
		DataSet dslevel=new DataSet();
		/// <summary>
		/// Both int counters start at 0, since neither has an initializer.
		/// </summary>
		int actioncounter;
		int LevelCnt;
		/// <summary>
		/// These short fields hold values from -32768 to 32767. In C#'s default unchecked context,
		/// incrementing one past 32767 wraps it to -32768 rather than throwing.
		/// </summary>
		short Keycnt;
		short RelationCnt;
		short layoutquery;
		short AppMyQry;
		short SearchRow;
		/// <summary>
		/// A rectangular two-dimensional array that is null until allocated. Once allocated, both
		/// dimensions are fixed, so holding more entries needs a new array.
		/// </summary>
		string[,] RelationNames;
		/// <summary>
		/// Both fields are null until assigned, like the other reference fields here that have no
		/// initializer.
		/// </summary>
		string[] strid;
		string sStr;
		private DevExpress.XtraEditors.ProgressBarControl progress;
		
		/// <summary>
		/// tboRptMain through tboPackageMast are eighteen strings that start as empty strings, not
		/// null. Concatenation, Length or comparisons on them therefore do not throw before real
		/// values are assigned.
		/// </summary>
		private string tboRptMain="";	
		private string tboRptBand="";
		private string tboRptCol="";
		private string tborptlevel="";
		private string tboRptSum="";
		private string tboRptDefCol="";
		private string tboRptStyle="";
		private string tboRptCustCol="";
		private string tboDomainMast="";
		private string tboUserRights="";
		private string tboRptStyleConditions="";
		private string tboRptComments="";
		private string tboRptMIS_Summary="";
		private string tboDataServer="";
		private string tboRptPara="";
		private string tboQueryStore="";
		private string tboCoMast="";
		private string tboPackageMast="";

		/// <summary>
		/// The explicit false matches the bool default, so this initializer and the one on the next
		/// line change no starting value.
		/// </summary>
		private bool blnNorecords=false;
		private bool hasdatapath=false;
		private bool ExportForm = false ;
		/// <summary>
		/// ShowSearch has no initializer and starts as false.
		/// </summary>
		private bool ShowSearch;
		/// <summary>
		/// dsRpt, dsleveldata and dsColdata start as null. The next two DataSets are created at
		/// construction, so they can be filled without first being allocated.
		/// </summary>
		private System.Data.DataSet dsRpt;     
		private System.Data.DataSet dsleveldata;
		private System.Data.DataSet dsColdata;  
		private System.Data.DataSet dsPivotColumns = new System.Data.DataSet();
		private System.Data.DataSet dsNotPivotColumns = new System.Data.DataSet();

		/// <summary>
		/// A public field rather than a property, so code outside the form can read or replace the
		/// DataSet reference directly. Nothing here keeps it non-null.
		/// </summary>
		public System.Data.DataSet DsDataExp;
		
		private bool ShowForm;
		/// <summary>
		/// The explicit false initializers on this line and the next match the bool default.
		/// </summary>
		private bool LevelView=false;
		private bool tboColCust=false;
		/// <summary>
		/// Starts as an empty string, not null.
		/// </summary>
		private string GridDisplayTbName="";
		/// <summary>
		/// Creating this array allocates 25 null slots and opens no connection; each slot needs its
		/// own OleDbConnection before use. Valid indexes are 0 to 24, so index 25 throws
		/// IndexOutOfRangeException.
		/// </summary>
		private System.Data.OleDb.OleDbConnection[] contmp = new System.Data.OleDb.OleDbConnection[25];
		System.Data.DataSet DsUp;
		/// <summary>
		/// Path.GetTempPath is called once, when the form is constructed. Its result ends with a
		/// directory separator, so a file name can be appended to it directly.
		/// </summary>
		private string Tmppath = System.IO.Path.GetTempPath();
		int CurrentLevelID;
		string RptCoName;
		string defaultstyle;
		/// <summary>
		/// Created empty, with no columns or rows. Columns must be added before rows can hold
		/// values.
		/// </summary>
		System.Data.DataTable ConnTbl= new System.Data.DataTable();
		string reporthead;
		bool email;
		/// <summary>
		/// Holds 100 string slots, indexes 0 to 99, all null until written.
		/// </summary>
		private string[] LevelQry = new string[100];
		/// <summary>
		/// A public short, so other classes can read and change it. It shares the -32768 to 32767
		/// range of the other short counters.
		/// </summary>
		public short ConCnt;

		/// <summary>
		/// thread starts as null and stopThread as false. Nothing starts a thread when the form is
		/// constructed.
		/// </summary>
		System.Threading.Thread thread;
		bool stopThread = false;

		/// <summary>
		/// dlg and exportGrid are null until assigned.
		/// </summary>
		DevExpress.Utils.WaitDialogForm dlg;
		DevExpress.XtraPivotGrid.PivotGridControl exportGrid;

		/// <summary>
		/// Starts at -1, a value no zero-based index can take, so it cannot be mistaken for the
		/// first entry before a real index is stored.
		/// </summary>
		int projectIndex = -1;

		/// <summary>
		/// The two PivotGridStyleFormatCondition fields are declared apart, with miExport between
		/// them. Declaration order does not affect how either is used.
		/// </summary>
		private DevExpress.XtraPivotGrid.PivotGridStyleFormatCondition PivotGridStyleFormatCondition1;
		private System.Windows.Forms.MenuItem miExport;
		private DevExpress.XtraPivotGrid.PivotGridStyleFormatCondition PivotGridStyleFormatCondition2;
		/// <summary>
		/// Both Font fields are null until assigned.
		/// </summary>
		private System.Drawing.Font DFont;
		private System.Drawing.Font SFont;

		/// <summary>
		/// The ListView and its two column headers are separate fields. A header shows in the list
		/// only once it is added to the list's Columns collection.
		/// </summary>
		private System.Windows.Forms.ListView lstSummary;
		private System.Windows.Forms.ColumnHeader ColumnHeader2;
		private System.Windows.Forms.ColumnHeader ColumnHeader3;
		
		/// <summary>
		/// The controls from here to Label1 are declared together. Only their types are fixed here;
		/// their layout and parent are set wherever they are created.
		/// </summary>
		private DevExpress.XtraEditors.GroupControl GroupControl3;
		private DevExpress.XtraEditors.CheckEdit chkTopValuesShowOthers;
		private DevExpress.XtraEditors.ComboBoxEdit cboValueforthefield;
		private DevExpress.XtraEditors.SimpleButton btnShowTop;
		private System.Windows.Forms.Label Label8;
		private System.Windows.Forms.Label Label7;
		private DevExpress.XtraEditors.SpinEdit spinShowTop;
		private DevExpress.XtraEditors.ComboBoxEdit cboBasedOn;
		private System.Windows.Forms.Label Label1;
	
		/// <summary>
		/// DockPanel reference, null until assigned like the other controls declared here.
		/// </summary>
		private DevExpress.XtraBars.Docking.DockPanel panelContainer1;
		private DevExpress.XtraBars.BarButtonItem i1KeyView;
		private DevExpress.XtraBars.BarButtonItem iBarButtontoggleView;
		/// <summary>
		/// The type name and the field name are split across two lines. C# ignores the line break,
		/// so this is one ordinary field declaration.
		/// </summary>
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer11;
		private DevExpress.XtraEditors.GroupControl GroupControl12;
		private DevExpress.XtraNavBar.NavBarGroup RemoveCube;
		private DevExpress.XtraEditors.ComboBoxEdit cboAvailableFields1;
		private System.Windows.Forms.Label Label3;
		private DevExpress.XtraEditors.SimpleButton btnRemovefromCube;
		private DevExpress.XtraBars.BarSubItem BarSubItem1;
		/// <summary>
		/// Three bar buttons declared side by side.
		/// </summary>
		private DevExpress.XtraBars.BarButtonItem btnEmailExcel;
		private DevExpress.XtraBars.BarButtonItem btnEmailTEXT;
		private DevExpress.XtraBars.BarButtonItem btnEmailHTML;

		private DevExpress.XtraBars.BarButtonItem BarButtonItem2;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem3;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem4;

		/// <summary>
		/// Another field declaration split over two lines, just as NavBarGroupControlContainer11
		/// was.
		/// </summary>
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer12;
		private DevExpress.XtraEditors.GroupControl GroupControl13;
		private DevExpress.XtraNavBar.NavBarGroup NavBarGroup1;
		private DevExpress.XtraEditors.GroupControl GroupControl14;
		private DevExpress.XtraEditors.SimpleButton btnUnitConversion;
		private DevExpress.XtraEditors.ComboBoxEdit cboUnitConversion;
		private System.Windows.Forms.Label Label19;
		/// <summary>
		/// A DevExpress DockPanel and the ControlContainer that goes with it are declared as a
		/// pair. The same pairing repeats for DockPanel3, DockPanel4 and DockPanel6, while
		/// FilterInfo is paired with DockPanel5_Container.
		/// </summary>
		private DevExpress.XtraBars.Docking.DockPanel DockPanel2;
		private DevExpress.XtraBars.Docking.ControlContainer DockPanel2_Container;
		private DevExpress.XtraEditors.ComboBoxEdit cboFieldUnitConversion;
		/// <summary>
		/// A WinForms ListView, which is separate from lstFilter, a WinForms ListBox declared
		/// further down.
		/// </summary>
		private System.Windows.Forms.ListView lstfilterinfo;
		private DevExpress.XtraBars.Docking.DockPanel FilterInfo;
		private DevExpress.XtraBars.Docking.ControlContainer DockPanel5_Container;
		private DevExpress.XtraEditors.GroupControl GroupControl15;
		private System.Windows.Forms.ListBox lstFilter;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer13;
		private DevExpress.XtraNavBar.NavBarGroup NavBarGroup2;
		private DevExpress.XtraEditors.GroupControl GroupControl16;
		private System.Windows.Forms.Label Label18;
		private DevExpress.XtraEditors.TextEdit txtName;
		private DevExpress.XtraEditors.ButtonEdit txtbtnFormula;
		private DevExpress.XtraEditors.SimpleButton btnFormula;
		private System.Windows.Forms.Label Label20;
		private DevExpress.XtraEditors.ComboBoxEdit cboType;
		/// <summary>
		/// A BarCheckItem, which keeps a checked state, unlike the BarButtonItem fields around it.
		/// </summary>
		private DevExpress.XtraBars.BarCheckItem BarCheckItem4;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem5;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem7;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem6;
		/// <summary>
		/// popupMenu2 is a second PopupMenu, separate from popupMenu1 declared further down.
		/// </summary>
		private DevExpress.XtraBars.PopupMenu popupMenu2;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem8;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem9;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem10;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem11;
		/// <summary>
		/// An AutoHideContainer reference, null until assigned.
		/// </summary>
		private DevExpress.XtraBars.Docking.AutoHideContainer hideContainerBottom;
		private DevExpress.XtraBars.BarButtonItem btnexit;
		/// <summary>
		/// A BarCheckItem, so it keeps an on or off state, unlike btnexit just above.
		/// </summary>
		private DevExpress.XtraBars.BarCheckItem btnRuntimeCustomization;


		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer14;
		private DevExpress.XtraEditors.SimpleButton SimpleButton1;

	
		private DevExpress.XtraNavBar.NavBarGroup NavBarGroup3;
		
		private DevExpress.XtraBars.BarButtonItem BarButtonItem12;
		private DevExpress.XtraBars.BarSubItem iPaintStyle;

		/// <summary>
		/// A single OleDbConnection held apart from the 25-slot contmp array. It is null until
		/// assigned, and declaring it opens nothing.
		/// </summary>
		System.Data.OleDb.OleDbConnection TmpCon;
		private DevExpress.XtraBars.PopupControlContainer popupControlContainer1;
		private System.Windows.Forms.ImageList imageList2;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// barManager1, declared on the next line, holds the bar-manager object, and the BarSubItem
		/// and BarButtonItem fields that follow are the bar items.
		/// </summary>
		private DevExpress.XtraBars.PopupMenu popupMenu1;
		private DevExpress.XtraBars.BarManager barManager1;
		private DevExpress.XtraBars.BarSubItem siFile;
		private DevExpress.XtraBars.BarSubItem siPrintExportTo;
		private DevExpress.XtraBars.BarSubItem siNew;
		private DevExpress.XtraBars.BarButtonItem iProject;
		private DevExpress.XtraBars.BarButtonItem iFile;
		private DevExpress.XtraBars.BarButtonItem iBlankSolution;
		private DevExpress.XtraBars.BarButtonItem iOpen;
		private DevExpress.XtraBars.BarButtonItem iClose;
		private DevExpress.XtraBars.BarButtonItem iAddNewItem;
		private DevExpress.XtraBars.BarButtonItem iAddExistingItem;
		private DevExpress.XtraBars.BarSubItem siAddProject;
		private DevExpress.XtraBars.BarButtonItem iNewProject;
		private DevExpress.XtraBars.BarButtonItem iExistingProject;
		private DevExpress.XtraBars.BarButtonItem iOpenSolution;
		private DevExpress.XtraBars.BarButtonItem iCloseSolution;
		private DevExpress.XtraBars.BarButtonItem iSaveAll;
		private DevExpress.XtraBars.BarButtonItem iPageSetup;
		private DevExpress.XtraBars.BarButtonItem iPrint;
		private DevExpress.XtraBars.BarButtonItem iExit;
		private DevExpress.XtraBars.BarSubItem siEdit;
		private DevExpress.XtraBars.BarButtonItem iUndo;
		private DevExpress.XtraBars.BarButtonItem iRedo;
		private DevExpress.XtraBars.BarButtonItem iCut;
		private DevExpress.XtraBars.BarButtonItem iCopy;
		private DevExpress.XtraBars.BarButtonItem iPaste;
		private DevExpress.XtraBars.BarButtonItem iCycle;
		private DevExpress.XtraBars.BarButtonItem iDelete;
		private DevExpress.XtraBars.BarButtonItem iSelectAll;
		private DevExpress.XtraBars.BarSubItem siFind;
		private DevExpress.XtraBars.BarButtonItem iFind;
		private DevExpress.XtraBars.BarButtonItem iReplace;
		private DevExpress.XtraBars.BarButtonItem iFindinFiles;
		private DevExpress.XtraBars.BarSubItem siLayouts;
		private DevExpress.XtraBars.BarSubItem siWindow;
		private DevExpress.XtraBars.BarSubItem siViewOptions;
		private DevExpress.XtraBars.BarButtonItem iCascade;
		private DevExpress.XtraBars.BarButtonItem iHorizontal;
		private DevExpress.XtraBars.BarButtonItem iVertical;
		private DevExpress.XtraBars.BarMdiChildrenListItem BarMdiChildrenListItem1;
		private DevExpress.XtraBars.BarButtonItem iNew;
		private DevExpress.XtraBars.BarButtonItem iOpenFile;
		private DevExpress.XtraBars.BarButtonItem iSave;
		private DevExpress.XtraBars.BarButtonItem iStart;
		/// <summary>
		/// eConfiguration and eFind are BarEditItem fields. Each is declared next to a repository
		/// item field of matching editor type.
		/// </summary>
		private DevExpress.XtraBars.BarEditItem eConfiguration;
		private DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox repositoryImageComboBox1;
		private DevExpress.XtraBars.BarEditItem eFind;
		private DevExpress.XtraEditors.Repository.RepositoryItemComboBox RepositoryItemComboBox4;
		private DevExpress.XtraBars.BarButtonItem iSolutionExplorer;
		private DevExpress.XtraBars.BarButtonItem iProperties;
		private DevExpress.XtraBars.BarButtonItem iToolbox;
		private DevExpress.XtraBars.BarButtonItem iClassView;
		private DevExpress.XtraBars.BarButtonItem iTaskList;
		private DevExpress.XtraBars.BarButtonItem iFindResults;
		private DevExpress.XtraBars.BarButtonItem iOutput;
		/// <summary>
		/// Two BarStaticItem fields declared together.
		/// </summary>
		private DevExpress.XtraBars.BarStaticItem iStatus1;
		private DevExpress.XtraBars.BarStaticItem iStatus2;
		private System.Windows.Forms.ImageList imageList1;



		/// <summary>
		/// Four BarDockControl fields.
		/// </summary>
		private DevExpress.XtraBars.BarDockControl BarDockControl1;
		private DevExpress.XtraBars.BarDockControl BarDockControl2;
		private DevExpress.XtraBars.BarDockControl BarDockControl3;
		private DevExpress.XtraBars.BarDockControl BarDockControl4;
		private System.Windows.Forms.Panel panel3;
		private System.Windows.Forms.TextBox textBox1;
		private DevExpress.XtraEditors.SimpleButton btnSubmit;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.ListView listView1;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		/// <summary>
		/// Bar1, Bar4 and Bar5 are the Bar objects declared in this class. No Bar2 or Bar3 field
		/// appears among these fields.
		/// </summary>
		private DevExpress.XtraBars.Bar Bar1;
		private DevExpress.XtraBars.Bar Bar4;
		private DevExpress.XtraBars.Bar Bar5;
		/// <summary>
		/// A BarAndDockingController, declared next to DockManager1.
		/// </summary>
		private DevExpress.XtraBars.BarAndDockingController BarAndDockingController1;
		private DevExpress.XtraBars.Docking.DockManager DockManager1;
		private System.Windows.Forms.ImageList imageList3;
		private DevExpress.XtraBars.Docking.DockPanel DockPanel3;
		private DevExpress.XtraBars.Docking.ControlContainer DockPanel3_Container;
		private DevExpress.XtraBars.Docking.DockPanel DockPanel4;
		private DevExpress.XtraBars.Docking.ControlContainer DockPanel4_Container;
		private DevExpress.XtraBars.Docking.DockPanel DockPanel6;
		private DevExpress.XtraBars.Docking.ControlContainer DockPanel6_Container;
		/// <summary>
		/// These NavBarItem fields are declared out of numeric order. Their order in the source has
		/// no effect on display order.
		/// </summary>
		private DevExpress.XtraNavBar.NavBarItem navBarItem6;
		private DevExpress.XtraNavBar.NavBarItem navBarItem7;
		private DevExpress.XtraNavBar.NavBarItem navBarItem8;
		private DevExpress.XtraNavBar.NavBarItem navBarItem9;
		private DevExpress.XtraNavBar.NavBarItem navBarItem10;
		private DevExpress.XtraNavBar.NavBarItem navBarItem11;
		private DevExpress.XtraNavBar.NavBarItem navBarItem12;
		private DevExpress.XtraNavBar.NavBarItem navBarItem13;
		private DevExpress.XtraNavBar.NavBarItem navBarItem14;
		private DevExpress.XtraNavBar.NavBarItem navBarItem15;
		private DevExpress.XtraNavBar.NavBarItem navBarItem1;
		private DevExpress.XtraNavBar.NavBarItem navBarItem2;
		private DevExpress.XtraNavBar.NavBarItem navBarItem3;
		private DevExpress.XtraNavBar.NavBarItem navBarItem4;
		private DevExpress.XtraNavBar.NavBarItem navBarItem5;
		private DevExpress.XtraNavBar.NavBarItem navBarItem20;
		private DevExpress.XtraNavBar.NavBarItem navBarItem23;
		private DevExpress.XtraNavBar.NavBarItem navBarItem16;
		private DevExpress.XtraNavBar.NavBarItem navBarItem21;
		private DevExpress.XtraNavBar.NavBarItem navBarItem22;
		private DevExpress.XtraNavBar.NavBarItem navBarItem18;
		private DevExpress.XtraNavBar.NavBarItem navBarItem17;
		private DevExpress.XtraNavBar.NavBarItem navBarItem19;
		private DevExpress.XtraNavBar.NavBarItem navBarItem24;

		/// <summary>
		/// DefaultLookAndFeel reference, null until assigned like the other controls.
		/// </summary>
		private DevExpress.LookAndFeel.DefaultLookAndFeel DefaultLookAndFeel1;

		private DevExpress.XtraBars.BarButtonItem biTabbedMDI;
		/// <summary>
		/// XtraTabbedMdiManager reference, declared next to the biTabbedMDI bar button.
		/// </summary>
		private DevExpress.XtraTabbedMdi.XtraTabbedMdiManager XtraTabbedMdiManager1;
		private DevExpress.XtraBars.BarButtonItem MyTestTelrono;
		
		private DevExpress.XtraBars.BarButtonItem iExportHTML;
		private DevExpress.XtraBars.BarButtonItem iExportMHT;
		private DevExpress.XtraBars.BarButtonItem iExportPDF;
		private DevExpress.XtraBars.BarButtonItem iExportExcel;
		private DevExpress.XtraBars.BarButtonItem iExportRTF;
		private DevExpress.XtraBars.BarButtonItem iExportText;
		private DevExpress.XtraBars.BarEditItem BarEditItem1;
		private DevExpress.XtraEditors.Repository.RepositoryItemTextEdit RepositoryItemTextEdit1;
		private DevExpress.XtraBars.BarButtonItem iPrintPreview;
		/// <summary>
		/// The iShow fields are BarCheckItem toggles, each keeping its own checked state
		/// independently of the others.
		/// </summary>
		private DevExpress.XtraBars.BarCheckItem iShowColumnGrandTotals;
		private DevExpress.XtraBars.BarCheckItem iShowColumnHeader;
		private DevExpress.XtraBars.BarCheckItem iShowColumnTotals;
		private DevExpress.XtraBars.BarCheckItem iShowDataHeaders;
		private DevExpress.XtraBars.BarCheckItem iShowFilterHeaders;
		private DevExpress.XtraBars.BarCheckItem iShowTotalSingleValue;
		private DevExpress.XtraBars.BarButtonItem BarButtonItem1;
		private DevExpress.XtraBars.BarCheckItem iShowRowGrandTotal;
		private DevExpress.XtraBars.BarCheckItem iShowRowTotals;
		private DevExpress.XtraBars.BarButtonItem iExpandAll;
		/// <summary>
		/// An adapter, its select command and a connection declared as three separate fields. The
		/// declarations do not tie them together; the command and connection are only used by the
		/// adapter once they are assigned to its properties.
		/// </summary>
		private System.Data.OleDb.OleDbDataAdapter OleDbDataAdapter1;
		private System.Data.OleDb.OleDbCommand OleDbSelectCommand1;
		private System.Data.OleDb.OleDbConnection OleDbConnection1;
		/// <summary>
		/// Typed as DataSet1, a strongly typed DataSet class rather than plain System.Data.DataSet.
		/// </summary>
		private DataSet1 _DataSet11;

		private DevExpress.XtraBars.BarCheckItem iShowGrdTotalSingleValue;
		private DevExpress.XtraBars.BarCheckItem iShowRowHeaders;
		private DevExpress.XtraBars.BarButtonItem iExpandAllRows;
		private DevExpress.XtraBars.BarButtonItem iExpandAllColumns;
		private System.Windows.Forms.Label Label2;
		private DevExpress.XtraEditors.PanelControl PanelControl1;
		
		private DevExpress.XtraBars.Docking.DockPanel DockPanel1;
		private DevExpress.XtraBars.Docking.ControlContainer DockPanel1_Container;
		/// <summary>
		/// A second adapter with both a select and an insert command, which uses the connection
		/// only after one is assigned to its commands.
		/// </summary>
		private System.Data.OleDb.OleDbDataAdapter OleDbDataAdapter2;
		private System.Data.OleDb.OleDbCommand OleDbSelectCommand2;
		private System.Data.OleDb.OleDbCommand OleDbInsertCommand1;
		/// <summary>
		/// Typed as DataSet2, so it is not interchangeable with _DataSet11 without conversion.
		/// </summary>
		private DataSet2 _DataSet21;
		private DevExpress.XtraNavBar.NavBarGroup SingleTotal;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer1;
		private DevExpress.XtraNavBar.NavBarGroup SummaryVariation;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer3;
		private DevExpress.XtraNavBar.NavBarGroup TopValues;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer4;
		private DevExpress.XtraNavBar.NavBarGroup SortBySummary;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer5;
		private DevExpress.XtraNavBar.NavBarGroup IntervalGrouping;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer6;
		/// <summary>
		/// Declared as a NavBarControl, not a NavBarGroup; StyleCondition on the next line is the
		/// NavBarGroup.
		/// </summary>
		private DevExpress.XtraNavBar.NavBarControl StyleConditions;
		private DevExpress.XtraNavBar.NavBarGroup StyleCondition;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer7;
		private DevExpress.XtraNavBar.NavBarGroup FieldsCustomization;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer8;
		
		/// <summary>
		/// PivotGridControl reference, null until assigned like the other controls here.
		/// </summary>
		private DevExpress.XtraPivotGrid.PivotGridControl PivotGridControl1;

		private DevExpress.XtraEditors.GroupControl GroupControl2;
		private DevExpress.XtraEditors.ComboBoxEdit cboSummaryVariationType;
		private System.Windows.Forms.Label Label6;
		private DevExpress.XtraEditors.GroupControl GroupControl4;
		private System.Windows.Forms.Label Sortby;
		private DevExpress.XtraEditors.GroupControl GroupControl5;
		private DevExpress.XtraEditors.ComboBoxEdit cboGroupinterval;
		private System.Windows.Forms.Label Label9;
		private DevExpress.XtraEditors.GroupControl GroupControl6;
		private DevExpress.XtraEditors.SimpleButton btnStyleConditions;
		private DevExpress.XtraEditors.GroupControl GroupControl7;
		private DevExpress.XtraEditors.SimpleButton btnShowCustomizationForm;
		private DevExpress.XtraEditors.SimpleButton btnSummaryVariationType;
		
		
		/// <summary>
		/// ComboBoxEdit reference, null until assigned.
		/// </summary>
		private DevExpress.XtraEditors.ComboBoxEdit cboFieldForSummaryVariation;
		
		private System.Windows.Forms.Label Label11;
		private System.Windows.Forms.Label Label12;
		
		private DevExpress.XtraEditors.ComboBoxEdit cboFieldSortBy;
		
		private DevExpress.XtraEditors.ComboBoxEdit cboFieldSortFor;
		private DevExpress.XtraEditors.SimpleButton btnSortbySummary;
		
		private DevExpress.XtraEditors.ComboBoxEdit cboDateField;
		
		private System.Windows.Forms.Label Label13;
		private DevExpress.XtraEditors.SimpleButton btnIntervalGrouping;
		/// <summary>
		/// cboAvailableFields is separate from cboAvailableFields1, declared earlier.
		/// </summary>
		private DevExpress.XtraEditors.ComboBoxEdit cboAvailableFields;
		private DevExpress.XtraEditors.ComboBoxEdit cboArea;
		private DevExpress.XtraEditors.SimpleButton btnAddToCube;
		
		private DevExpress.XtraBars.BarButtonItem btnRefreashForm;
		private DevExpress.XtraBars.BarCheckItem BarCheckItem1;
		private DevExpress.XtraNavBar.NavBarGroup AddToCube;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer9;
		private DevExpress.XtraEditors.GroupControl GroupControl9;
		private System.Windows.Forms.Label Label14;
		private System.Windows.Forms.Label Label15;
		private DevExpress.XtraBars.BarCheckItem BarCheckItem2;
		/// <summary>
		/// A BarCheckItem, so it keeps an on or off state.
		/// </summary>
		private DevExpress.XtraBars.BarCheckItem chkShowDrillDown;
		private DevExpress.XtraBars.BarCheckItem chkMultipalTotal;
		private DevExpress.XtraBars.BarCheckItem BarCheckItem3;
		private DevExpress.XtraEditors.GroupControl GroupControl1;
		private DevExpress.XtraEditors.ComboBoxEdit cboSummaryType;
		private DevExpress.XtraEditors.ComboBoxEdit cboField;
		private System.Windows.Forms.Label Label5;
		private System.Windows.Forms.Label Label4;
		private DevExpress.XtraBars.BarButtonItem btnSaveLayout;
		private DevExpress.XtraEditors.GroupControl GroupControl8;
		
		private System.Windows.Forms.Label Label16;
		private System.Windows.Forms.Label Label17;
		/// <summary>
		/// Two ComboBoxEdit fields, cboFieldMultipalTotal and cboFieldHideMultipal, held
		/// separately.
		/// </summary>
		private DevExpress.XtraEditors.ComboBoxEdit cboFieldMultipalTotal;
		
		
		private DevExpress.XtraEditors.SimpleButton btnMultipalTotal;
		private DevExpress.XtraEditors.SimpleButton btnHideMultipalTotal;
		private DevExpress.XtraEditors.ComboBoxEdit cboFieldHideMultipal;
		
		/// <summary>
		/// A StyleController, declared here as a field.
		/// </summary>
		private DevExpress.XtraEditors.StyleController StyleController1;
		private System.Windows.Forms.ColumnHeader ColumnHeader1;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer2;
		private DevExpress.XtraNavBar.NavBarGroup CreateGroup;
		private DevExpress.XtraNavBar.NavBarGroupControlContainer
			NavBarGroupControlContainer10;
		private DevExpress.XtraEditors.GroupControl GroupControl11;
		private DevExpress.XtraEditors.ComboBoxEdit cboRemoveGroup;
		private DevExpress.XtraEditors.SimpleButton btnRemoveGroup;
		private DevExpress.XtraEditors.ComboBoxEdit cboStyleCondition;
		private System.Windows.Forms.Label Label10;
		
		private DevExpress.XtraNavBar.NavBarGroup RemoveGroup;

		private DevExpress.XtraEditors.GroupControl GroupControl10;
		
		/// <summary>
		/// lstFieldGroupList and lstGroupList are separate DevExpress ListBoxControl fields, each
		/// keeping its own items.
		/// </summary>
		private DevExpress.XtraEditors.ListBoxControl lstFieldGroupList;
		private DevExpress.XtraEditors.SimpleButton btnCreateGroup;
		private DevExpress.XtraEditors.SimpleButton btnAddToList;
		private DevExpress.XtraEditors.SimpleButton btnRemoveFromList;
		private DevExpress.XtraEditors.ListBoxControl lstGroupList;

		private DevExpress.XtraBars.BarButtonItem btnRefresh;

		/// <summary>
		/// Starts as null, so any code restoring a cursor from it must first have stored one.
		/// </summary>
		private System.Windows.Forms.Cursor currentCursor;
		
		/// <summary>
		/// Starts as false, since it has no initializer. It is a plain bool, separate from the
		/// btnShowCustomizationForm button.
		/// </summary>
		bool showCustomization;
		/// <summary>
		/// A WinForms RichTextBox held in a private field, null until assigned.
		/// </summary>
		private System.Windows.Forms.RichTextBox _tb;
	}
}
