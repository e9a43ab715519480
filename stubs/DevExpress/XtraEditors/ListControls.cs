// Stands in for the grid/printing library: list box controls (plain, image and checked) over WinForms list boxes.
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors {
	/// <summary>
	/// List box editors built on the WinForms ListBox and CheckedListBox. ListBoxItemCollection
	/// forwards to the base list's items and also matches an ImageListBoxItem by its Value. Clear
	/// drops a data source instead when one is set. CheckedListBoxItemCollection copies each
	/// insert, removal and clear into the base list. A syncing flag is set while code pushes an
	/// item's check state into the base list, so that change is not echoed back to the item or
	/// raised as the control's own ItemCheck.
	/// </summary>
	public class ListBoxItemCollection : IEnumerable {
		readonly ListBox owner;
		internal ListBoxItemCollection(ListBox owner) { this.owner = owner; }
		ListBox.ObjectCollection Items { get { return ((ListBoxControl)owner).BaseItems; } }
		public object this[int index] { get { return Items[index]; } set { Items[index] = value; } }
		public int Count { get { return Items.Count; } }
		public int Add(object item) { return Items.Add(item); }
		public void AddRange(object[] items) { Items.AddRange(items); }
		public void Insert(int index, object item) { Items.Insert(index, item); }
		public void Remove(object item) { int i = IndexOf(item); if(i >= 0) Items.RemoveAt(i); }
		public void RemoveAt(int index) { Items.RemoveAt(index); }
		public void Clear() { if(owner.DataSource != null) owner.DataSource = null; else Items.Clear(); }
		public bool Contains(object item) { return IndexOf(item) >= 0; }
		public int IndexOf(object item) {
			for(int i = 0; i < Items.Count; i++) if(object.Equals(Items[i], item) || Items[i] is ImageListBoxItem && object.Equals(((ImageListBoxItem)Items[i]).Value, item)) return i;
			return -1;
		}
		public void BeginUpdate() { owner.BeginUpdate(); }
		public void EndUpdate() { owner.EndUpdate(); }
		public IEnumerator GetEnumerator() { return Items.GetEnumerator(); }
	}
	public class ListBoxControl : ListBox, ISupportInitialize {
		void ISupportInitialize.BeginInit() { }
		void ISupportInitialize.EndInit() { }
		readonly ListBoxItemCollection items;
		public ListBoxControl() { items = new ListBoxItemCollection(this); IntegralHeight = false; }
		internal ListBox.ObjectCollection BaseItems { get { return base.Items; } }
		public new ListBoxItemCollection Items { get { return items; } }
		public object GetItem(int index) { return GetItemValue(index); }
		public object GetItemValue(int index) { object i = base.Items[index]; return i is ImageListBoxItem ? ((ImageListBoxItem)i).Value : i; }
		public string GetItemText(int index) { return Convert.ToString(base.Items[index]); }
		public object StyleController { get; set; }
		public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
		public bool HotTrackItems { get; set; }
	}
	public class ImageListBoxControl : ListBoxControl {
		public object ImageList { get; set; }
	}
	public class CheckedListBoxItemCollection : CollectionBase {
		readonly CheckedListBoxControl owner;
		internal CheckedListBoxItemCollection(CheckedListBoxControl owner) { this.owner = owner; }
		public CheckedListBoxItem this[int index] { get { return (CheckedListBoxItem)List[index]; } }
		public int Add(CheckedListBoxItem item) { return List.Add(item); }
		public int Add(object value) { return Add(new CheckedListBoxItem(value)); }
		public int Add(object value, bool isChecked) { return Add(new CheckedListBoxItem(value, isChecked)); }
		public int Add(object value, string description, CheckState checkState, bool enabled) { return Add(new CheckedListBoxItem(value, description, checkState)); }
		public int Add(object value, CheckState checkState, bool enabled) { return Add(new CheckedListBoxItem(value, null, checkState)); }
		public int Add(object value, string description, bool isChecked) { return Add(new CheckedListBoxItem(value, description, isChecked ? CheckState.Checked : CheckState.Unchecked)); }
		public void AddRange(CheckedListBoxItem[] items) { foreach(CheckedListBoxItem i in items) Add(i); }
		public void Remove(CheckedListBoxItem item) { List.Remove(item); }
		protected override void OnInsertComplete(int index, object value) { owner.InsertItem(index, (CheckedListBoxItem)value); }
		protected override void OnRemoveComplete(int index, object value) { owner.RemoveItemAt(index); }
		protected override void OnClearComplete() { owner.ClearItems(); }
	}
	public class CheckedListBoxControl : CheckedListBox, ISupportInitialize {
		void ISupportInitialize.BeginInit() { }
		void ISupportInitialize.EndInit() { }
		readonly CheckedListBoxItemCollection items;
		bool syncing;
		public CheckedListBoxControl() {
			items = new CheckedListBoxItemCollection(this);
			CheckOnClick = true;
			IntegralHeight = false;
			base.ItemCheck += (s, e) => {
				if(syncing) return;
				items[e.Index].CheckState = e.NewValue;
				if(ItemCheck != null) ItemCheck(this, new DevExpress.XtraEditors.Controls.ItemCheckEventArgs(e.Index, e.NewValue));
			};
		}
		public new CheckedListBoxItemCollection Items { get { return items; } }
		public new event DevExpress.XtraEditors.Controls.ItemCheckEventHandler ItemCheck;
		internal void InsertItem(int index, CheckedListBoxItem item) {
			item.Owner = this;
			syncing = true;
			try { base.Items.Insert(index, item); SetItemCheckState(index, item.CheckState); } finally { syncing = false; }
		}
		internal void RemoveItemAt(int index) { base.Items.RemoveAt(index); }
		internal void ClearItems() { base.Items.Clear(); }
		internal void Sync(CheckedListBoxItem item) {
			int i = items.List().IndexOf(item);
			if(i < 0) return;
			syncing = true;
			try { SetItemCheckState(i, item.CheckState); } finally { syncing = false; }
		}
		public void SetItemChecked(int index, bool value, bool raise) { SetItemChecked(index, value); }
		public void CheckAll() { for(int i = 0; i < items.Count; i++) SetItemChecked(i, true); }
		public void UnCheckAll() { for(int i = 0; i < items.Count; i++) SetItemChecked(i, false); }
	}
	static class CollectionHelper {
		public static IList List(this CollectionBase c) { return ((IList)c); }
	}
}
