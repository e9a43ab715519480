// Stands in for the grid/printing library: the bar manager that turns its bars into WinForms tool strips on its form.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars {
	public class OptionsBar {
		public bool AllowQuickCustomization { get; set; } = true;
		public bool DrawDragBorder { get; set; } = true;
		public bool MultiLine { get; set; }
		public bool UseWholeRow { get; set; }
		public bool AllowDelete { get; set; }
		public bool DisableClose { get; set; }
		public bool DisableCustomization { get; set; }
	}

	public class Bar : BarLinksHolder {
		readonly LinksInfo links = new LinksInfo();
		readonly OptionsBar optionsBar = new OptionsBar();
		readonly AppearanceObject appearance = new AppearanceObject();
		internal ToolStrip strip;
		public Bar() { links.Changed += (s, e) => { if(Manager != null) Manager.OnLinksChanged(); }; }
		public Bar(BarManager manager) : this() { manager.Bars.Add(this); }
		public Bar(BarManager manager, string name) : this(manager) { BarName = name; Text = name; }
		public BarManager Manager { get; internal set; }
		public string BarName { get; set; }
		public string Text { get; set; }
		public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
		public int DockRow { get; set; }
		public int DockCol { get; set; }
		public int Offset { get; set; }
		public Point FloatLocation { get; set; }
		public Size FloatSize { get; set; }
		public bool Visible { get; set; } = true;
		public OptionsBar OptionsBar { get { return optionsBar; } }
		public AppearanceObject Appearance { get { return appearance; } }
		public LinksInfo LinksPersistInfo { get { return links; } }
		public IEnumerable<BarItemLink> ItemLinks { get { foreach(LinkPersistInfo i in links) yield return new BarItemLink(i.Item, i); } }
		public BarItemLink AddItem(BarItem item) {
			LinkPersistInfo info = new LinkPersistInfo(item);
			links.Add(info);
			return new BarItemLink(item, info);
		}
		public void AddItems(BarItem[] items) { foreach(BarItem i in items) AddItem(i); }
		public void ClearLinks() { links.Clear(); if(Manager != null) Manager.OnLinksChanged(); }
		public bool IsMainMenu { get { return Manager != null && Manager.MainMenu == this; } }
		public bool IsStatusBar { get { return Manager != null && Manager.StatusBar == this; } }
	}
	public class Bars : CollectionBase {
		readonly BarManager manager;
		internal Bars(BarManager manager) { this.manager = manager; }
		public Bar this[int index] { get { return (Bar)List[index]; } }
		public Bar this[string name] { get { foreach(Bar b in List) if(b.BarName == name) return b; return null; } }
		public int Add(Bar bar) { return List.Add(bar); }
		public void AddRange(Bar[] bars) { foreach(Bar b in bars) Add(b); }
		public void Remove(Bar bar) { List.Remove(bar); }
		protected override void OnInsertComplete(int index, object value) { ((Bar)value).Manager = manager; manager.OnLinksChanged(); }
	}
	public class BarItems : CollectionBase {
		readonly BarManager manager;
		internal BarItems(BarManager manager) { this.manager = manager; }
		public BarItem this[int index] { get { return (BarItem)List[index]; } }
		public BarItem this[string name] { get { foreach(BarItem b in List) if(b.Name == name) return b; return null; } }
		public int Add(BarItem item) { return List.Contains(item) ? List.IndexOf(item) : List.Add(item); }
		public void AddRange(BarItem[] items) { foreach(BarItem i in items) Add(i); }
		public void Remove(BarItem item) { List.Remove(item); }
		public bool Contains(BarItem item) { return List.Contains(item); }
		public BarItem FindById(int id) { foreach(BarItem b in List) if(b.Id == id) return b; return null; }
		protected override void OnInsertComplete(int index, object value) { ((BarItem)value).SetManager(manager); }
	}
	public class BarDockControls : CollectionBase {
		public BarDockControl this[int index] { get { return (BarDockControl)List[index]; } }
		public int Add(BarDockControl control) { return List.Add(control); }
		public void AddRange(BarDockControl[] controls) { foreach(BarDockControl c in controls) Add(c); }
	}
	[ToolboxItem(false)]
	public class BarDockControl : Panel {
		readonly AppearanceObject appearance = new AppearanceObject();
		public BarDockControl() { Size = new Size(0, 0); }
		public BarManager Manager { get; set; }
		public AppearanceObject Appearance { get { return appearance; } }
	}
	public class BarAndDockingController : Component {
		public BarAndDockingController() { }
		public BarAndDockingController(IContainer container) { if(container != null) container.Add(this); }
		public string PaintStyleName { get; set; } = "Default";
		public void ResetStyleDefaults() { PaintStyleName = "Default"; }
		public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel(null);
	}

	[ToolboxItem(true)]
	public class BarManager : Component, ISupportInitialize {
		readonly Bars bars;
		readonly BarItems items;
		readonly BarDockControls dockControls = new BarDockControls();
		readonly DevExpress.XtraEditors.Repository.RepositoryItemCollection repositoryItems = new DevExpress.XtraEditors.Repository.RepositoryItemCollection();
		BarAndDockingController controller;
		Control form;
		int initCount;
		readonly List<ToolStrip> strips = new List<ToolStrip>();
		public BarManager() { bars = new Bars(this); items = new BarItems(this); }
		public BarManager(IContainer container) : this() { if(container != null) container.Add(this); }
		public Bars Bars { get { return bars; } }
		public BarItems Items { get { return items; } }
		public BarDockControls DockControls { get { return dockControls; } }
		public DevExpress.XtraEditors.Repository.RepositoryItemCollection RepositoryItems { get { return repositoryItems; } }
		public Control Form { get { return form; } set { form = value; OnLinksChanged(); } }
		public object Images { get; set; }
		public object LargeImages { get; set; }
		public int MaxItemId { get; set; }
		public Bar MainMenu { get; set; }
		public Bar StatusBar { get; set; }
		public bool AllowCustomization { get; set; }
		public bool AllowQuickCustomization { get; set; }
		public bool AllowShowToolbarsPopup { get; set; }
		public object DockManager { get; set; }
		public BarAndDockingController Controller { get { return controller; } set { controller = value; } }
		public BarAndDockingController GetController() { if(controller == null) controller = new BarAndDockingController(); return controller; }
		public int GetNewItemId() { return MaxItemId++; }
		public event ItemClickEventHandler ItemClick;
		internal void RaiseItemClick(ItemClickEventArgs e) { if(ItemClick != null) ItemClick(this, e); }
		public void BeginInit() { initCount++; }
		public void EndInit() { if(initCount > 0) initCount--; OnLinksChanged(); }
		public void ForceInitialize() { Build(); }
		public void BeginUpdate() { initCount++; }
		public void EndUpdate() { EndInit(); }
		internal void OnLinksChanged() { if(initCount == 0 && form != null) Build(); }

		// Each bar becomes a MenuStrip, StatusStrip or ToolStrip in the dock control on its side (or on the form).
		void Build() {
			if(form == null) return;
			foreach(ToolStrip s in strips) { if(s.Parent != null) s.Parent.Controls.Remove(s); s.Dispose(); }
			strips.Clear();
			foreach(BarItem item in items) item.uiItems.Clear();
			foreach(Bar bar in bars) {
				if(!bar.Visible) continue;
				ToolStrip strip = bar.IsMainMenu ? new MenuStrip() : bar.IsStatusBar ? new StatusStrip() : new ToolStrip();
				strip.Text = bar.Text;
				foreach(LinkPersistInfo link in bar.LinksPersistInfo) AddLink(strip.Items, link, bar.IsMainMenu);
				// None, Standalone and floating bars all land on top here, and DockRow, DockCol
				// and Offset are ignored; the library floats and orders bars by them.
				DockStyle dock = bar.DockStyle == BarDockStyle.Bottom ? DockStyle.Bottom : bar.DockStyle == BarDockStyle.Left ? DockStyle.Left : bar.DockStyle == BarDockStyle.Right ? DockStyle.Right : DockStyle.Top;
				strip.Dock = dock;
				Control host = FindDockControl(dock) ?? form;
				host.Controls.Add(strip);
				if(host is BarDockControl) UpdateDockSize((BarDockControl)host);
				bar.strip = strip;
				strips.Add(strip);
			}
		}
		Control FindDockControl(DockStyle dock) {
			foreach(BarDockControl c in dockControls) if(c.Dock == dock) return c;
			return null;
		}
		static void UpdateDockSize(BarDockControl c) {
			int size = 0;
			foreach(Control s in c.Controls) size += c.Dock == DockStyle.Left || c.Dock == DockStyle.Right ? s.Width : s.Height;
			if(c.Dock == DockStyle.Left || c.Dock == DockStyle.Right) c.Width = size; else c.Height = size;
		}
		void AddLink(ToolStripItemCollection target, LinkPersistInfo link, bool inMenu) {
			BarItem item = link.Item;
			if(item == null) return;
			if(link.BeginGroup && target.Count > 0) target.Add(new ToolStripSeparator());
			// The link's own Caption, Glyph, Width and PaintStyle are not applied here, unlike the
			// library.
			ToolStripItem ui = item.CreateUI(inMenu);
			item.Register(ui);
			if(!link.Visible) ui.Visible = false;
			BarSubItem sub = item as BarSubItem;
			if(sub != null) {
				ToolStripDropDownItem dd = (ToolStripDropDownItem)ui;
				foreach(LinkPersistInfo child in sub.LinksPersistInfo) AddLink(dd.DropDownItems, child, true);
				// The bounds passed here have zero width rather than the menu bar's area, and
				// Handled has no effect on painting.
				dd.DropDown.Paint += (s, e) => sub.RaisePaintMenuBar(new BarCustomDrawEventArgs(e.Graphics, new Rectangle(0, 0, 0, dd.DropDown.Height)));
			}
			target.Add(ui);
		}
		protected override void Dispose(bool disposing) {
			if(disposing) foreach(ToolStrip s in strips) s.Dispose();
			base.Dispose(disposing);
		}
	}

	public class PopupMenu : Component, BarLinksHolder {
		readonly LinksInfo links = new LinksInfo();
		public PopupMenu() { }
		public PopupMenu(IContainer container) { if(container != null) container.Add(this); }
		public BarManager Manager { get; set; }
		public LinksInfo LinksPersistInfo { get { return links; } }
		public BarItemLink AddItem(BarItem item) { LinkPersistInfo info = new LinkPersistInfo(item); links.Add(info); return new BarItemLink(item, info); }
		public void ShowPopup(Point p) {
			ContextMenuStrip menu = new ContextMenuStrip();
			// BeginGroup separators, hidden links and sub-item children are skipped here, unlike
			// the library's popup menu.
			foreach(LinkPersistInfo link in links) {
				if(link.Item == null) continue;
				ToolStripItem ui = link.Item.CreateUI(true);
				link.Item.Register(ui);
				menu.Items.Add(ui);
			}
			menu.Show(p);
		}
	}

	[ToolboxItem(false)]
	public class PopupControlContainer : Control {
		public PopupControlContainer() { Visible = false; }
		public BarManager Manager { get; set; }
		public bool ShowCloseButton { get; set; }
		public bool ShowSizeGrip { get; set; }
		/// <summary>
		/// Only moves and shows the control inside its parent; the library opens it as a popup
		/// window at the point.
		/// </summary>
		public virtual void ShowPopup(BarManager manager, Point p) { Location = p; Visible = true; }
		public virtual void ShowPopup(Point p) { ShowPopup(Manager, p); }
		public virtual void HidePopup() { Visible = false; }
	}

	public abstract class BarManagerConfigurator {
		protected BarManager manager;
		protected BarManagerConfigurator(BarManager manager) { this.manager = manager; }
		public virtual void Configure() {
			manager.BeginInit();
			try { GonfigInternal(); } finally { manager.EndInit(); }
		}
		protected virtual void GonfigInternal() { }
		protected virtual Bar CreateBar() { return new Bar(); }
		Bar AddBarCore(string name, int dockCol, int dockRow, BarDockStyle dockStyle, string text) {
			Bar bar = CreateBar();
			bar.BarName = name; bar.DockCol = dockCol; bar.DockRow = dockRow; bar.DockStyle = dockStyle; bar.Text = text;
			manager.Bars.Add(bar);
			return bar;
		}
		protected Bar AddBar(string name, int dockCol, int dockRow, BarDockStyle dockStyle, string text) { return AddBarCore(name, dockCol, dockRow, dockStyle, text); }
		protected Bar AddStatusBar(string name, int dockCol, int dockRow, BarDockStyle dockStyle, string text) { Bar b = AddBarCore(name, dockCol, dockRow, dockStyle, text); manager.StatusBar = b; return b; }
		protected Bar AddMainMenuBar(string name, int dockCol, int dockRow, BarDockStyle dockStyle, string text) { Bar b = AddBarCore(name, dockCol, dockRow, dockStyle, text); manager.MainMenu = b; return b; }
		protected virtual BarItem AddBarItem(BarLinksHolder barLinksHolder, BarItem barItem, string caption, int id, string name, bool enabled, string hint, int imageIndex, bool beginGroup) {
			barItem.Caption = caption; barItem.Id = id; barItem.Name = name; barItem.Enabled = enabled; barItem.Hint = hint; barItem.ImageIndex = imageIndex;
			manager.Items.Add(barItem);
			AddItemInfo(barLinksHolder, barItem, beginGroup);
			return barItem;
		}
		protected BarSubItem AddBarSubItem(BarLinksHolder barLinksHolder, BarSubItem barItem, string caption, int id, string name, bool enabled, string hint, int imageIndex, bool beginGroup) {
			return (BarSubItem)AddBarItem(barLinksHolder, barItem, caption, id, name, enabled, hint, imageIndex, beginGroup);
		}
		protected void AddItemInfo(BarLinksHolder barLinksHolder, BarItem barItem, bool beginGroup) {
			if(barLinksHolder == null) return;
			barLinksHolder.LinksPersistInfo.Add(new LinkPersistInfo(barItem, beginGroup));
		}
		protected void AddComponentToContainer(IComponent component) {
			if(manager.Container != null && component.Site == null) manager.Container.Add(component);
		}
	}
}
