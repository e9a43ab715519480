// Stands in for the grid/printing library: bar items (menu and toolbar commands) and their links.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars {
	// A place that holds item links: a bar or a sub-menu.
	public interface BarLinksHolder {
		LinksInfo LinksPersistInfo { get; }
		BarItemLink AddItem(BarItem item);
	}

	public class LinkPersistInfo {
		public LinkPersistInfo() { }
		public LinkPersistInfo(BarItem item) { Item = item; }
		public LinkPersistInfo(BarItem item, bool beginGroup) { Item = item; BeginGroup = beginGroup; }
		public LinkPersistInfo(BarLinkUserDefines userDefine, BarItem item, BarItemPaintStyle paintStyle) { UserDefine = userDefine; Item = item; PaintStyle = paintStyle; }
		public LinkPersistInfo(BarLinkUserDefines userDefine, bool visible, BarItem item, bool beginGroup) { UserDefine = userDefine; Visible = visible; Item = item; BeginGroup = beginGroup; }
		/// <summary>
		/// mostRecentlyUsed is dropped here; the library keeps it on the link.
		/// </summary>
		public LinkPersistInfo(BarLinkUserDefines userDefine, BarItem item, string caption, bool beginGroup, bool mostRecentlyUsed, bool visible, int width)
			{ UserDefine = userDefine; Item = item; Caption = caption; BeginGroup = beginGroup; Visible = visible; Width = width; }
		public LinkPersistInfo(BarLinkUserDefines userDefine, BarItem item, string caption, bool beginGroup, bool mostRecentlyUsed, bool visible, int width, Image glyph, BarItemPaintStyle paintStyle)
			: this(userDefine, item, caption, beginGroup, mostRecentlyUsed, visible, width) { Glyph = glyph; PaintStyle = paintStyle; }
		public BarItem Item { get; set; }
		public bool BeginGroup { get; set; }
		public bool Visible { get; set; } = true;
		public string Caption { get; set; }
		public int Width { get; set; }
		public Image Glyph { get; set; }
		public BarLinkUserDefines UserDefine { get; set; }
		public BarItemPaintStyle PaintStyle { get; set; }
	}
	public class LinksInfo : CollectionBase {
		internal event EventHandler Changed;
		public LinkPersistInfo this[int index] { get { return (LinkPersistInfo)List[index]; } }
		public int Add(LinkPersistInfo info) { return List.Add(info); }
		public void AddRange(LinkPersistInfo[] infos) { foreach(LinkPersistInfo i in infos) List.Add(i); }
		protected override void OnInsertComplete(int index, object value) { if(Changed != null) Changed(this, EventArgs.Empty); }
		protected override void OnRemoveComplete(int index, object value) { if(Changed != null) Changed(this, EventArgs.Empty); }
	}
	public class BarItemLink {
		internal BarItemLink(BarItem item, LinkPersistInfo info) { Item = item; Info = info; }
		public BarItem Item { get; private set; }
		internal LinkPersistInfo Info { get; private set; }
		public bool BeginGroup { get { return Info.BeginGroup; } set { Info.BeginGroup = value; } }
		/// <summary>
		/// Always the item's caption, even when UserDefine includes Caption; the library shows the
		/// link's own caption then.
		/// </summary>
		public string Caption { get { return Item.Caption; } }
	}

	[DesignTimeVisible(false), ToolboxItem(false)]
	public class BarItem : Component {
		string caption = string.Empty, name = string.Empty;
		bool enabled = true;
		BarItemVisibility visibility = BarItemVisibility.Always;
		BarManager manager;
		internal readonly List<ToolStripItem> uiItems = new List<ToolStripItem>();
		public BarItem() { }
		public virtual BarManager Manager { get { return manager; } set { if(manager == value) return; manager = value; if(value != null) value.Items.Add(this); } }
		internal void SetManager(BarManager m) { manager = m; }
		public string Caption { get { return caption; } set { caption = value ?? string.Empty; UpdateUI(); } }
		public string Name { get { return Site != null ? Site.Name : name; } set { name = value ?? string.Empty; } }
		public string Description { get; set; }
		public string Hint { get; set; }
		public int Id { get; set; }
		public int ImageIndex { get; set; } = -1;
		public int LargeImageIndex { get; set; } = -1;
		public Image Glyph { get; set; }
		public Image LargeGlyph { get; set; }
		public object Tag { get; set; }
		public Shortcut ItemShortcut { get; set; }
		public BarItemPaintStyle PaintStyle { get; set; }
		public BarItemBorderStyle Border { get; set; }
		public bool Enabled { get { return enabled; } set { enabled = value; UpdateUI(); } }
		public BarItemVisibility Visibility { get { return visibility; } set { visibility = value; UpdateUI(); } }
		public int Width { get; set; }
		public event ItemClickEventHandler ItemClick;
		public event ItemClickEventHandler ItemPress;
		public void PerformClick() { OnClick(null); }
		protected internal virtual void OnClick(BarItemLink link) {
			if(!enabled) return;
			ItemClickEventArgs e = new ItemClickEventArgs(this, link);
			if(ItemPress != null) ItemPress(this, e);
			if(ItemClick != null) ItemClick(this, e);
			if(manager != null) manager.RaiseItemClick(e);
		}
		internal virtual ToolStripItem CreateUI(bool inMenu) {
			ToolStripItem ui = inMenu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
			ui.Click += (s, e) => OnClick(null);
			return ui;
		}
		internal void Register(ToolStripItem ui) { uiItems.Add(ui); UpdateUI(ui); }
		protected void UpdateUI() { foreach(ToolStripItem ui in uiItems) UpdateUI(ui); }
		internal virtual void UpdateUI(ToolStripItem ui) {
			ui.Text = caption;
			ui.Enabled = enabled;
			ui.Visible = visibility != BarItemVisibility.Never && visibility != BarItemVisibility.OnlyInCustomizing;
			ui.ToolTipText = Hint;
			// Only Glyph gives a picture; ImageIndex into the manager's Images is ignored here,
			// unlike the library.
			if(Glyph != null) ui.Image = Glyph;
		}
	}

	public class BarButtonItem : BarItem {
		bool down;
		public BarButtonItem() { }
		public BarButtonItem(BarManager manager, string caption) : this() { Caption = caption; Manager = manager; }
		public BarButtonItem(BarManager manager, string caption, int imageIndex) : this(manager, caption) { ImageIndex = imageIndex; }
		public BarButtonStyle ButtonStyle { get; set; }
		/// <summary>
		/// Check buttons sharing a GroupIndex do not uncheck each other here, unlike the library.
		/// </summary>
		public int GroupIndex { get; set; }
		public bool AllowAllUp { get; set; }
		public bool ActAsDropDown { get; set; }
		/// <summary>
		/// Stored only: the button never opens this container here, while the library shows it from
		/// the drop-down arrow.
		/// </summary>
		public PopupControlContainer DropDownControl { get; set; }
		public bool Down { get { return down; } set { down = value; UpdateUI(); if(DownChanged != null) DownChanged(this, new ItemClickEventArgs(this, null)); } }
		public event ItemClickEventHandler DownChanged;
		protected internal override void OnClick(BarItemLink link) {
			// A check-style button changes its state before ItemClick runs.
			if(Enabled && (ButtonStyle == BarButtonStyle.Check || ButtonStyle == BarButtonStyle.CheckDropDown)) Down = !down;
			base.OnClick(link);
		}
		internal override void UpdateUI(ToolStripItem ui) {
			base.UpdateUI(ui);
			if(ui is ToolStripMenuItem) ((ToolStripMenuItem)ui).Checked = down;
			if(ui is ToolStripButton) ((ToolStripButton)ui).Checked = down;
		}
	}
	public class BarLargeButtonItem : BarButtonItem {
		public BarLargeButtonItem() { }
		public BarLargeButtonItem(BarManager manager, string caption) : base(manager, caption) { }
		public bool CaptionAlignment { get; set; }
	}
	public class BarCheckItem : BarItem {
		bool isChecked;
		public BarCheckItem() { }
		public BarCheckItem(BarManager manager, bool check) { Manager = manager; isChecked = check; }
		public BarCheckItem(BarManager manager) { Manager = manager; }
		public int GroupIndex { get; set; }
		public bool Checked {
			get { return isChecked; }
			set { if(isChecked == value) return; isChecked = value; UpdateUI(); if(CheckedChanged != null) CheckedChanged(this, new ItemClickEventArgs(this, null)); }
		}
		public event ItemClickEventHandler CheckedChanged;
		protected internal override void OnClick(BarItemLink link) {
			if(Enabled) Checked = !isChecked;
			base.OnClick(link);
		}
		internal override void UpdateUI(ToolStripItem ui) {
			base.UpdateUI(ui);
			if(ui is ToolStripMenuItem) ((ToolStripMenuItem)ui).Checked = isChecked;
			if(ui is ToolStripButton) ((ToolStripButton)ui).Checked = isChecked;
		}
	}
	public class BarStaticItem : BarItem {
		public BarStaticItem() { }
		public StringAlignment TextAlignment { get; set; }
		public BarStaticItemSize AutoSize { get; set; }
		public bool LeftIndent { get; set; }
		public bool RightIndent { get; set; }
		internal override ToolStripItem CreateUI(bool inMenu) { return new ToolStripStatusLabel(); }
	}
	public class BarEditItem : BarItem {
		object editValue;
		public BarEditItem() { }
		public BarEditItem(BarManager manager, DevExpress.XtraEditors.Repository.RepositoryItem edit) { Manager = manager; Edit = edit; }
		public DevExpress.XtraEditors.Repository.RepositoryItem Edit { get; set; }
		public object EditValue {
			get { return editValue; }
			set { editValue = value; UpdateUI(); if(EditValueChanged != null) EditValueChanged(this, EventArgs.Empty); }
		}
		public event EventHandler EditValueChanged;
		/// <summary>
		/// Shows the value as label text; the library hosts an in-place editor built from Edit.
		/// </summary>
		internal override ToolStripItem CreateUI(bool inMenu) { return new ToolStripStatusLabel(); }
		internal override void UpdateUI(ToolStripItem ui) {
			base.UpdateUI(ui);
			ui.Text = (string.IsNullOrEmpty(Caption) ? "" : Caption + " ") + Convert.ToString(editValue);
		}
	}
	public class BarSubItem : BarItem, BarLinksHolder {
		readonly LinksInfo links = new LinksInfo();
		readonly AppearancesMenu menuAppearance = new AppearancesMenu();
		public BarSubItem() { links.Changed += (s, e) => { if(Manager != null) Manager.OnLinksChanged(); }; }
		public BarSubItem(BarManager manager, string caption) : this() { Caption = caption; Manager = manager; }
		public LinksInfo LinksPersistInfo { get { return links; } }
		public AppearancesMenu MenuAppearance { get { return menuAppearance; } }
		public bool ShowNavigationHeader { get; set; }
		public event BarCustomDrawEventHandler PaintMenuBar;
		public BarItemLink AddItem(BarItem item) {
			LinkPersistInfo info = new LinkPersistInfo(item);
			links.Add(info);
			return new BarItemLink(item, info);
		}
		public void AddItems(BarItem[] items) { foreach(BarItem i in items) AddItem(i); }
		public void ClearLinks() { links.Clear(); if(Manager != null) Manager.OnLinksChanged(); }
		public IEnumerable<BarItemLink> ItemLinks { get { foreach(LinkPersistInfo i in links) yield return new BarItemLink(i.Item, i); } }
		internal void RaisePaintMenuBar(BarCustomDrawEventArgs e) { if(PaintMenuBar != null) PaintMenuBar(this, e); }
		internal override ToolStripItem CreateUI(bool inMenu) {
			ToolStripDropDownItem ui = inMenu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
			ui.Click += (s, e) => OnClick(null);
			return ui;
		}
	}
	public class AppearancesMenu {
		public AppearanceObject Menu { get; } = new AppearanceObject();
		public AppearanceObject MenuBar { get; } = new AppearanceObject();
		public AppearanceObject MenuCaption { get; } = new AppearanceObject();
	}
	/// <summary>
	/// Shows as a plain button with no entries here; the library lists the manager's toolbars in
	/// it.
	/// </summary>
	public class BarToolbarsListItem : BarItem {
		public bool ShowCustomizationItem { get; set; }
	}
	/// <summary>
	/// Shows as a plain button with no entries here; the library lists the form's MDI children in
	/// it.
	/// </summary>
	public class BarMdiChildrenListItem : BarItem { }
}
