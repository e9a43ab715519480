// Stands in for the grid/printing library: the navigation bar (groups stacked as header buttons over their
// links or control containers; a link's click raises its item's LinkClicked).
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;

namespace DevExpress.XtraNavBar {
	public enum NavBarGroupStyle { Default, LargeIconsList, SmallIconsList, LargeIconsText, SmallIconsText, ControlContainer }
	[Flags]
	public enum NavBarDragDrop { None = 0, AllowDrag = 1, AllowDrop = 2, AllowOuterDrop = 4, Default = 8 }

	public class NavBarLinkEventArgs : EventArgs {
		public NavBarLinkEventArgs(NavBarItemLink link) { Link = link; }
		public NavBarItemLink Link { get; private set; }
	}
	public delegate void NavBarLinkEventHandler(object sender, NavBarLinkEventArgs e);

	[DesignTimeVisible(false), ToolboxItem(false)]
	public class NavBarItem : Component {
		string caption = string.Empty;
		public NavBarItem() { }
		public NavBarItem(string caption) { this.caption = caption; }
		public string Caption { get { return caption; } set { caption = value ?? string.Empty; if(NavBar != null) NavBar.Rebuild(); } }
		public string Name { get; set; }
		public string Hint { get; set; }
		public bool Enabled { get; set; } = true;
		public bool Visible { get; set; } = true;
		public int SmallImageIndex { get; set; } = -1;
		public int LargeImageIndex { get; set; } = -1;
		public Image SmallImage { get; set; }
		public Image LargeImage { get; set; }
		public object Tag { get; set; }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		internal NavBarControl NavBar { get; set; }
		public event NavBarLinkEventHandler LinkClicked;
		public event NavBarLinkEventHandler LinkPressed;
		internal void RaiseLinkClicked(NavBarItemLink link) {
			NavBarLinkEventArgs e = new NavBarLinkEventArgs(link);
			// The same click raises LinkPressed and then LinkClicked, one right after the other.
			// In the library, LinkPressed fires when a link is pressed, separately from the click.
			if(LinkPressed != null) LinkPressed(this, e);
			if(LinkClicked != null) LinkClicked(this, e);
			if(NavBar != null) NavBar.RaiseLinkClicked(e);
		}
	}
	public class NavBarItemLink {
		public NavBarItemLink() { }
		public NavBarItemLink(NavBarItem item) { Item = item; }
		public NavBarItem Item { get; set; }
		public NavBarGroup Group { get; internal set; }
		public string Caption { get { return Item == null ? string.Empty : Item.Caption; } }
		public bool Visible { get { return Item == null || Item.Visible; } }
		public void PerformClick() { if(Item != null && Item.Enabled) Item.RaiseLinkClicked(this); }
	}
	public class NavLinkCollection : CollectionBase {
		readonly NavBarGroup group;
		internal NavLinkCollection(NavBarGroup group) { this.group = group; }
		public NavBarItemLink this[int index] { get { return (NavBarItemLink)List[index]; } }
		public int Add(NavBarItemLink link) { return List.Add(link); }
		public NavBarItemLink Add(NavBarItem item) { NavBarItemLink l = new NavBarItemLink(item); Add(l); return l; }
		public void AddRange(NavBarItemLink[] links) { foreach(NavBarItemLink l in links) Add(l); }
		protected override void OnInsertComplete(int index, object value) { ((NavBarItemLink)value).Group = group; if(group.NavBar != null) group.NavBar.Rebuild(); }
	}
	[DesignTimeVisible(false), ToolboxItem(false)]
	public class NavBarGroup : Component {
		readonly NavLinkCollection itemLinks;
		string caption = string.Empty;
		bool expanded, visible = true;
		public NavBarGroup() { itemLinks = new NavLinkCollection(this); }
		public NavBarGroup(string caption) : this() { this.caption = caption; }
		public string Caption { get { return caption; } set { caption = value ?? string.Empty; Changed(); } }
		public string Name { get; set; }
		public bool Expanded { get { return expanded; } set { expanded = value; Changed(); } }
		public bool Visible { get { return visible; } set { visible = value; Changed(); } }
		public NavBarGroupStyle GroupStyle { get; set; }
		public NavBarGroupControlContainer ControlContainer { get; set; }
		public int GroupClientHeight { get; set; } = 100;
		public NavBarDragDrop DragDropFlags { get; set; }
		public Image LargeImage { get; set; }
		public Image SmallImage { get; set; }
		public int LargeImageIndex { get; set; } = -1;
		public int SmallImageIndex { get; set; } = -1;
		public string Hint { get; set; }
		public object Tag { get; set; }
		public AppearanceObject Appearance { get; } = new AppearanceObject();
		public NavLinkCollection ItemLinks { get { return itemLinks; } }
		public NavBarItemLink AddItem() { NavBarItem i = new NavBarItem(); return itemLinks.Add(i); }
		internal NavBarControl NavBar { get; set; }
		void Changed() { if(NavBar != null) NavBar.Rebuild(); }
	}
	public class NavGroupCollection : CollectionBase {
		readonly NavBarControl owner;
		internal NavGroupCollection(NavBarControl owner) { this.owner = owner; }
		public NavBarGroup this[int index] { get { return (NavBarGroup)List[index]; } }
		public NavBarGroup this[string caption] { get { foreach(NavBarGroup g in List) if(g.Caption == caption) return g; return null; } }
		public int Add(NavBarGroup group) { return List.Add(group); }
		public NavBarGroup Add() { NavBarGroup g = new NavBarGroup(); Add(g); return g; }
		public void AddRange(NavBarGroup[] groups) { foreach(NavBarGroup g in groups) Add(g); }
		public void Remove(NavBarGroup group) { List.Remove(group); }
		protected override void OnInsertComplete(int index, object value) { ((NavBarGroup)value).NavBar = owner; owner.Rebuild(); }
		protected override void OnRemoveComplete(int index, object value) { owner.Rebuild(); }
	}
	public class NavItemCollection : CollectionBase {
		readonly NavBarControl owner;
		internal NavItemCollection(NavBarControl owner) { this.owner = owner; }
		public NavBarItem this[int index] { get { return (NavBarItem)List[index]; } }
		public int Add(NavBarItem item) { return List.Add(item); }
		public void AddRange(NavBarItem[] items) { foreach(NavBarItem i in items) Add(i); }
		protected override void OnInsertComplete(int index, object value) { ((NavBarItem)value).NavBar = owner; }
	}
	[ToolboxItem(false)]
	public class NavBarGroupControlContainer : Panel {
		public NavBarGroupControlContainer() { }
		public NavBarControl NavBar { get { return Parent as NavBarControl; } }
	}

	/// <summary>
	/// The look is built from child WinForms controls: a flat Button for each group header and
	/// LinkLabels in a FlowLayoutPanel, all docked to the top. The library's control paints its
	/// groups and links itself, so code that walks Controls here finds children the library would
	/// not have.
	/// </summary>
	public class NavBarControl : Panel, ISupportInitialize, ISupportLookAndFeel {
		readonly NavGroupCollection groups;
		readonly NavItemCollection items;
		readonly UserLookAndFeel lookAndFeel;
		int initCount;
		NavBarGroup activeGroup;
		public NavBarControl() {
			groups = new NavGroupCollection(this);
			items = new NavItemCollection(this);
			lookAndFeel = new UserLookAndFeel(this);
			AutoScroll = true;
			BackColor = SystemColors.Control;
		}
		public NavGroupCollection Groups { get { return groups; } }
		public NavItemCollection Items { get { return items; } }
		public UserLookAndFeel LookAndFeel { get { return lookAndFeel; } }
		public object View { get; set; }
		public object LargeImages { get; set; }
		public object SmallImages { get; set; }
		public object PaintStyleName { get; set; }
		public int StoreDefaultPaintStyleName { get; set; }
		/// <summary>
		/// Setting ActiveGroup here only expands the group and raises no ActiveGroupChanged,
		/// whereas the library raises that event when the active group changes. In this stub only a
		/// header click in Rebuild raises it.
		/// </summary>
		public NavBarGroup ActiveGroup { get { return activeGroup; } set { activeGroup = value; if(value != null) value.Expanded = true; } }
		public event NavBarLinkEventHandler LinkClicked;
		public event EventHandler ActiveGroupChanged;
		internal void RaiseLinkClicked(NavBarLinkEventArgs e) { if(LinkClicked != null) LinkClicked(this, e); }
		public void BeginInit() { initCount++; }
		public void EndInit() { if(initCount > 0) initCount--; Rebuild(); }
		public void BeginUpdate() { initCount++; }
		public void EndUpdate() { EndInit(); }

		// Lays the groups out from the top: a header button, then the links or the control container when expanded.
		internal void Rebuild() {
			if(initCount > 0) return;
			SuspendLayout();
			try {
				for(int i = Controls.Count - 1; i >= 0; i--) {
					Control c = Controls[i];
					if(c.Tag is NavBarGroup) { Controls.RemoveAt(i); c.Dispose(); }
					else if(c is NavBarGroupControlContainer) c.Visible = false;
				}
				var order = new System.Collections.Generic.List<Control>();
				foreach(NavBarGroup g in groups) {
					if(!g.Visible) continue;
					NavBarGroup group = g;
					Button header = new Button { Text = g.Caption, Dock = DockStyle.Top, Height = 24, Tag = g, FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft };
					// View and PaintStyleName are never read, so every group expands and collapses
					// on its own, explorer-bar style. The library's side-bar styles instead show
					// one active group at a time.
					header.Click += (s, e) => { group.Expanded = !group.Expanded; activeGroup = group; if(ActiveGroupChanged != null) ActiveGroupChanged(this, EventArgs.Empty); };
					order.Add(header);
					if(!g.Expanded) continue;
					if(g.GroupStyle == NavBarGroupStyle.ControlContainer && g.ControlContainer != null) {
						NavBarGroupControlContainer cc = g.ControlContainer;
						cc.Dock = DockStyle.Top;
						cc.Height = g.GroupClientHeight;
						cc.Visible = true;
						if(cc.Parent != this) Controls.Add(cc);
						order.Add(cc);
					} else {
						FlowLayoutPanel links = new FlowLayoutPanel { Dock = DockStyle.Top, FlowDirection = FlowDirection.TopDown, AutoSize = true, Tag = g, WrapContents = false };
						foreach(NavBarItemLink link in g.ItemLinks) {
							if(link.Item == null || !link.Item.Visible) continue;
							NavBarItemLink l = link;
							LinkLabel label = new LinkLabel { Text = link.Caption, AutoSize = true, Enabled = link.Item.Enabled, Margin = new Padding(12, 3, 3, 3) };
							label.LinkClicked += (s, e) => l.PerformClick();
							links.Controls.Add(label);
						}
						order.Add(links);
					}
				}
				// Docked controls stack from the end of the collection, so the first group goes last.
				foreach(Control c in order) if(c.Parent != this) Controls.Add(c);
				for(int i = 0; i < order.Count; i++) Controls.SetChildIndex(order[i], order.Count - 1 - i);
			} finally { ResumeLayout(true); }
		}
		protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); Rebuild(); }
	}
}
namespace DevExpress.XtraNavBar.ViewInfo {
	public class SkinExplorerBarViewInfoRegistrator { }
	public class BaseViewInfoRegistrator { }
}
