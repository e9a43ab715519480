// Stands in for the grid/printing library: the grid control (a WinForms Control that shows its main view,
// holds the level tree for master-detail, and prints through the IPrintable contract of the printing links).
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraGrid {
	public class ViewFocusEventArgs : EventArgs {
		public ViewFocusEventArgs(BaseView view, BaseView previousView) { View = view; PreviousView = previousView; }
		public BaseView View { get; private set; }
		public BaseView PreviousView { get; private set; }
	}
	public delegate void ViewFocusEventHandler(object sender, ViewFocusEventArgs e);

	public class BaseViewCollection : CollectionBase {
		readonly GridControl owner;
		public BaseViewCollection() { }
		internal BaseViewCollection(GridControl owner) { this.owner = owner; }
		protected override void OnInsertComplete(int index, object value) { if(owner != null) owner.AttachView((BaseView)value); }
		public BaseView this[int index] { get { return (BaseView)List[index]; } }
		public int Add(BaseView view) { return List.Contains(view) ? List.IndexOf(view) : List.Add(view); }
		public void AddRange(BaseView[] views) { foreach(BaseView v in views) Add(v); }
		public void Remove(BaseView view) { if(List.Contains(view)) List.Remove(view); }
		public bool Contains(BaseView view) { return List.Contains(view); }
		public int IndexOf(BaseView view) { return List.IndexOf(view); }
	}

	public class GridLevelNode {
		readonly GridLevelNodeCollection nodes;
		public GridLevelNode() { nodes = new GridLevelNodeCollection(this); }
		public string RelationName { get; set; }
		public BaseView LevelTemplate { get; set; }
		public GridLevelNodeCollection Nodes { get { return nodes; } }
		public GridLevelNode Parent { get; internal set; }
		public bool IsRootLevel { get { return Parent == null; } }
		public bool HasChildren { get { return nodes.Count > 0; } }
		internal GridControl Grid { get; set; }
		public GridLevelNode FindNode(string relationName) {
			foreach(GridLevelNode n in nodes) {
				if(n.RelationName == relationName) return n;
				GridLevelNode f = n.FindNode(relationName);
				if(f != null) return f;
			}
			return null;
		}
	}
	public class GridLevelNodeCollection : CollectionBase {
		readonly GridLevelNode owner;
		public GridLevelNodeCollection(GridLevelNode owner) { this.owner = owner; }
		public GridLevelNode this[int index] { get { return (GridLevelNode)List[index]; } }
		public GridLevelNode this[string relationName] { get { foreach(GridLevelNode n in List) if(n.RelationName == relationName) return n; return null; } }
		public int Add(GridLevelNode node) { return List.Add(node); }
		public GridLevelNode Add(string relationName, BaseView template) { GridLevelNode n = new GridLevelNode { RelationName = relationName, LevelTemplate = template }; Add(n); return n; }
		public void AddRange(GridLevelNode[] nodes) { foreach(GridLevelNode n in nodes) Add(n); }
		public void Remove(GridLevelNode node) { List.Remove(node); }
		protected override void OnInsertComplete(int index, object value) {
			GridLevelNode n = (GridLevelNode)value;
			n.Parent = owner.IsRootLevel && owner.Grid != null && owner == owner.Grid.LevelTree ? null : owner;
			n.Grid = owner.Grid;
			if(n.Grid != null && n.LevelTemplate != null) n.Grid.AttachView(n.LevelTemplate);
		}
	}
	public class GridLevelTree : GridLevelNode {
		internal GridLevelTree(GridControl grid) { Grid = grid; RelationName = "Level"; }
	}
	public class LevelDefaultsCollection {
		readonly Hashtable items = new Hashtable();
		readonly GridControl grid;
		internal LevelDefaultsCollection(GridControl grid) { this.grid = grid; }
		public void Add(string relationName, BaseView view) { items[relationName] = view; if(view != null) grid.AttachView(view); }
		public void Remove(string relationName) { items.Remove(relationName); }
		public void Clear() { items.Clear(); }
		public int Count { get { return items.Count; } }
		public bool Contains(string relationName) { return items.ContainsKey(relationName); }
		public BaseView this[string relationName] { get { return items[relationName] as BaseView; } set { Add(relationName, value); } }
	}

	[ToolboxItem(true)]
	public class GridControl : Control, ISupportInitialize, IPrintable, ISupportLookAndFeel {
		public const int InvalidRowHandle = -999999;
		public const int NewItemRowHandle = -999998;
		public const int AutoFilterRowHandle = -999997;
		object dataSource;
		string dataMember = string.Empty;
		BaseView mainView, focusedView;
		readonly BaseViewCollection views = new BaseViewCollection();
		readonly BaseViewCollection viewCollection;
		readonly GridLevelTree levelTree;
		readonly LevelDefaultsCollection levelDefaults;
		readonly UserLookAndFeel lookAndFeel;
		readonly VScrollBar vScroll = new VScrollBar();
		readonly ControlNavigator embeddedNavigator = new ControlNavigator();
		int lockUpdate;

		public GridControl() {
			viewCollection = new BaseViewCollection(this);
			levelTree = new GridLevelTree(this);
			levelDefaults = new LevelDefaultsCollection(this);
			lookAndFeel = new UserLookAndFeel(this);
			SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.Selectable | ControlStyles.ResizeRedraw, true);
			BackColor = SystemColors.Window;
			vScroll.Dock = DockStyle.Right;
			vScroll.Visible = false;
			vScroll.Scroll += (s, e) => { ColumnView v = DefaultView as ColumnView; if(v != null) v.TopRowIndex = vScroll.Value; };
			Controls.Add(vScroll);
			Size = new Size(400, 200);
			// The navigator's EndEdit button posts the cell being edited and ends the row edit.
			embeddedNavigator.Buttons.EndEdit.Click += (s, e) => { ColumnView v = (focusedView ?? mainView) as ColumnView; if(v != null) v.UpdateCurrentRow(); };
		}
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public ControlNavigator EmbeddedNavigator { get { return embeddedNavigator; } }
		/// <summary>
		/// UseEmbeddedNavigator and ShowOnlyPredefinedDetails are only stored in this stub. The
		/// navigator is never shown and details are not limited to the level tree, unlike the
		/// library.
		/// </summary>
		public bool UseEmbeddedNavigator { get; set; }
		public bool ShowOnlyPredefinedDetails { get; set; }
		public object DataSource {
			get { return dataSource; }
			set { dataSource = value; OnDataSourceChanged(); }
		}
		public string DataMember {
			get { return dataMember; }
			set { dataMember = value ?? string.Empty; OnDataSourceChanged(); }
		}
		void OnDataSourceChanged() {
			if(mainView == null && dataSource != null) MainView = new DevExpress.XtraGrid.Views.Grid.GridView();
			if(mainView != null) mainView.OnDataSourceChanged();
			UpdateScrollBar();
			Invalidate();
		}
		public BaseView MainView {
			get { return mainView; }
			set {
				if(mainView == value) return;
				if(mainView != null && value != null) views.Remove(mainView);
				mainView = value;
				if(value != null) {
					AttachView(value);
					views.Add(value);
					value.OnDataSourceChanged();
				}
				FocusedView = value;
				Invalidate();
			}
		}
		public BaseView DefaultView { get { return mainView; } }
		public BaseView FocusedView {
			get { return focusedView; }
			set {
				if(focusedView == value) return;
				BaseView prev = focusedView;
				focusedView = value;
				if(FocusedViewChanged != null) FocusedViewChanged(this, new ViewFocusEventArgs(value, prev));
			}
		}
		public event ViewFocusEventHandler FocusedViewChanged;
		public BaseViewCollection Views { get { return views; } }
		public BaseViewCollection ViewCollection { get { return viewCollection; } }
		public GridLevelTree LevelTree { get { return levelTree; } }
		public LevelDefaultsCollection LevelDefaults { get { return levelDefaults; } }
		internal void AttachView(BaseView view) {
			if(view.GridControl != this) view.SetGridControl(this);
			viewCollection.Add(view);
		}
		internal BaseView GetLevelDefaultView(BaseView parent, string relationName) {
			GridLevelNode node = levelTree.FindNode(relationName);
			if(node != null && node.LevelTemplate != null) return node.LevelTemplate;
			return levelDefaults[relationName];
		}
		public void ForceInitialize() { if(mainView != null) mainView.OnDataSourceChanged(); }
		public void RefreshDataSource() { if(mainView != null) mainView.RefreshData(); Invalidate(); }
		/// <summary>
		/// The update lock is counted but never checked. EndUpdate therefore repaints on every
		/// call, and painting goes on while the lock is held. The library defers repainting until
		/// the outermost EndUpdate.
		/// </summary>
		public void BeginUpdate() { lockUpdate++; }
		public void EndUpdate() { if(lockUpdate > 0) lockUpdate--; Invalidate(); }
		/// <summary>
		/// BeginInit does nothing in this stub, and only EndInit acts, by rebinding the main view;
		/// the library suspends its work between the two calls.
		/// </summary>
		public void BeginInit() { }
		public void EndInit() { if(mainView != null) mainView.OnDataSourceChanged(); }
		/// <summary>
		/// SwitchPaintStyle ignores its argument in this stub, unlike the library, which applies
		/// the named paint style.
		/// </summary>
		public void SwitchPaintStyle(string paintStyleName) { }
		public string[] AvailablePaintStyles { get { return new string[] { "Default", "Flat", "Style3D", "UltraFlat", "WindowsXP", "Office2003", "Skin" }; } }
		public DevExpress.Utils.ViewStyleCollection Styles { get; } = new DevExpress.Utils.ViewStyleCollection();

		internal void UpdateScrollBar() {
			ColumnView v = mainView as ColumnView;
			int count = v == null ? 0 : v.RowCount;
			vScroll.Maximum = Math.Max(0, count - 1);
			vScroll.LargeChange = 5;
			vScroll.Visible = count > 5;
			if(v != null) vScroll.Value = Math.Min(vScroll.Maximum, Math.Max(0, v.TopRowIndex));
		}
		protected override void OnPaint(PaintEventArgs e) {
			base.OnPaint(e);
			Rectangle r = ClientRectangle;
			if(vScroll.Visible) r.Width -= vScroll.Width;
			if(mainView != null) mainView.Draw(e.Graphics, r);
			ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
		}
		protected override void OnMouseDown(MouseEventArgs e) { base.OnMouseDown(e); Focus(); if(mainView != null) { mainView.OnMouseDownCore(e); mainView.RaiseMouseDown(e); } }
		protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); if(mainView != null) mainView.RaiseMouseUp(e); }
		protected override void OnClick(EventArgs e) { base.OnClick(e); if(mainView != null) mainView.RaiseClick(e); }
		protected override void OnDoubleClick(EventArgs e) { base.OnDoubleClick(e); if(mainView != null) mainView.RaiseDoubleClick(e); }
		protected override void OnMouseDoubleClick(MouseEventArgs e) { base.OnMouseDoubleClick(e); if(mainView != null) mainView.OnMouseDoubleClickCore(e); }
		protected override void OnMouseWheel(MouseEventArgs e) { base.OnMouseWheel(e); if(mainView != null) mainView.OnMouseWheelCore(e); UpdateScrollBar(); }
		protected override bool IsInputKey(Keys keyData) {
			Keys k = keyData & Keys.KeyCode;
			return k == Keys.Up || k == Keys.Down || k == Keys.Left || k == Keys.Right || k == Keys.PageUp || k == Keys.PageDown || k == Keys.Home || k == Keys.End || base.IsInputKey(keyData);
		}
		protected override void OnKeyDown(KeyEventArgs e) {
			base.OnKeyDown(e);
			if(mainView == null) return;
			mainView.RaiseKeyDown(e);
			if(!e.Handled) mainView.OnKeyDownCore(e);
			UpdateScrollBar();
		}
		protected override void OnKeyUp(KeyEventArgs e) { base.OnKeyUp(e); if(mainView != null) mainView.RaiseKeyUp(e); }
		protected override void OnKeyPress(KeyPressEventArgs e) { base.OnKeyPress(e); if(mainView != null) mainView.RaiseKeyPress(e); }
		protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); if(mainView != null) mainView.RaiseGotFocus(); }
		protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); if(mainView != null) mainView.RaiseLostFocus(); }

		#region printing
		public void ShowPrintPreview() {
			PrintableComponentLink link = new PrintableComponentLink(new PrintingSystem());
			link.Component = this;
			link.CreateDocument();
			link.ShowPreview();
		}
		public void Print() {
			PrintableComponentLink link = new PrintableComponentLink(new PrintingSystem());
			link.Component = this;
			link.CreateDocument();
			link.PrintingSystem.Print();
		}
		/// <summary>
		/// This is always true in this stub, while the library reports whether the printing library
		/// can be loaded.
		/// </summary>
		public bool IsPrintingAvailable { get { return true; } }
		/// <summary>
		/// Initialize and Finalize do nothing in this stub, so printing rests entirely on
		/// CreateArea handing each area to the main view.
		/// </summary>
		void IPrintable.Initialize(PrintingSystem ps, ILink link) { }
		void IPrintable.Finalize(PrintingSystem ps, ILink link) { }
		bool IPrintable.HasPropertyEditor() { return false; }
		UserControl IPrintable.PropertyEditorControl { get { return null; } }
		void IPrintable.CreateArea(string areaName, BrickGraphics graph) {
			BaseView view = mainView;
			if(view != null) view.CreatePrintArea(areaName, graph);
		}
		#endregion
	}

	public class NavigatorButton {
		public bool Enabled { get; set; } = true;
		public bool Visible { get; set; } = true;
		public string Hint { get; set; }
		public int ImageIndex { get; set; }
		public event EventHandler Click;
		public void DoClick() { if(Click != null) Click(this, EventArgs.Empty); }
	}
	public class NavigatorButtons {
		public NavigatorButton First { get; } = new NavigatorButton();
		public NavigatorButton Prev { get; } = new NavigatorButton();
		public NavigatorButton PrevPage { get; } = new NavigatorButton();
		public NavigatorButton Next { get; } = new NavigatorButton();
		public NavigatorButton NextPage { get; } = new NavigatorButton();
		public NavigatorButton Last { get; } = new NavigatorButton();
		public NavigatorButton Append { get; } = new NavigatorButton();
		public NavigatorButton Remove { get; } = new NavigatorButton();
		public NavigatorButton Edit { get; } = new NavigatorButton();
		public NavigatorButton EndEdit { get; } = new NavigatorButton();
		public NavigatorButton CancelEdit { get; } = new NavigatorButton();
		public object ImageList { get; set; }
	}
	public class ControlNavigator {
		public NavigatorButtons Buttons { get; } = new NavigatorButtons();
		public string Name { get; set; }
		public string TextStringFormat { get; set; }
	}
}
