// Stands in for the grid/printing library: popup menu items.
using System;
using System.Collections;

namespace DevExpress.Utils.Menu {
	public class DXMenuItem {
		public DXMenuItem() : this(string.Empty) { }
		public DXMenuItem(string caption) { Caption = caption; Visible = true; Enabled = true; }
		public DXMenuItem(string caption, EventHandler click) : this(caption) { if(click != null) Click += click; }
		public string Caption { get; set; }
		public bool Visible { get; set; }
		public bool Enabled { get; set; }
		public bool BeginGroup { get; set; }
		public object Tag { get; set; }
		public event EventHandler Click;
		public void OnClick() { if(Click != null) Click(this, EventArgs.Empty); }
	}
	public class DXMenuItemCollection : CollectionBase {
		public DXMenuItem this[int index] { get { return (DXMenuItem)List[index]; } }
		public int Add(DXMenuItem item) { return List.Add(item); }
		public void Remove(DXMenuItem item) { List.Remove(item); }
	}
	public class DXPopupMenu : DXMenuItem {
		readonly DXMenuItemCollection items = new DXMenuItemCollection();
		public DXMenuItemCollection Items { get { return items; } }
	}
}
