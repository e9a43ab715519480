// Stands in for the grid/printing library: list items and event arguments of editors.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Controls {
	/// <summary>
	/// Plain data holders for editor list items, item-check and query-result event arguments, and
	/// lookup column settings. A CheckedListBoxItem that has an owning control pushes each later
	/// CheckState change back to that control, which updates the matching row's check box.
	/// </summary>
	public class ImageComboBoxItem {
		public ImageComboBoxItem() : this(string.Empty, null, -1) { }
		public ImageComboBoxItem(object value) : this(Convert.ToString(value), value, -1) { }
		public ImageComboBoxItem(string description, object value, int imageIndex) { Description = description; Value = value; ImageIndex = imageIndex; }
		public ImageComboBoxItem(object description, object value, int imageIndex) : this(Convert.ToString(description), value, imageIndex) { }
		public string Description { get; set; }
		public object Value { get; set; }
		public int ImageIndex { get; set; }
		public override string ToString() { return Description; }
	}
	public class ImageListBoxItem {
		public ImageListBoxItem(object value) { Value = value; ImageIndex = -1; }
		public ImageListBoxItem(object value, int imageIndex) { Value = value; ImageIndex = imageIndex; }
		public object Value { get; set; }
		public int ImageIndex { get; set; }
		public override string ToString() { return Convert.ToString(Value); }
	}
	public class CheckedListBoxItem {
		public CheckedListBoxItem() { }
		public CheckedListBoxItem(object value) { Value = value; }
		public CheckedListBoxItem(object value, bool isChecked) { Value = value; CheckState = isChecked ? CheckState.Checked : CheckState.Unchecked; }
		public CheckedListBoxItem(object value, string description, CheckState checkState) { Value = value; Description = description; CheckState = checkState; }
		public object Value { get; set; }
		public string Description { get; set; }
		CheckState checkState;
		public CheckState CheckState { get { return checkState; } set { checkState = value; if(Owner != null) Owner.Sync(this); } }
		internal DevExpress.XtraEditors.CheckedListBoxControl Owner { get; set; }
		public override string ToString() { return Description ?? Convert.ToString(Value); }
	}
	public class ItemCheckEventArgs : EventArgs {
		public ItemCheckEventArgs(int index, CheckState state) { Index = index; State = state; }
		public int Index { get; private set; }
		public CheckState State { get; private set; }
	}
	public delegate void ItemCheckEventHandler(object sender, ItemCheckEventArgs e);
	public class QueryResultValueEventArgs : EventArgs {
		public QueryResultValueEventArgs(object value) { Value = value; }
		public object Value { get; set; }
	}
	public delegate void QueryResultValueEventHandler(object sender, QueryResultValueEventArgs e);
	public class LookUpColumnInfo {
		public LookUpColumnInfo() { Visible = true; }
		public LookUpColumnInfo(string fieldName) : this() { FieldName = fieldName; Caption = fieldName; }
		public LookUpColumnInfo(string fieldName, string caption) : this(fieldName) { Caption = caption; }
		public LookUpColumnInfo(string fieldName, string caption, int width) : this(fieldName, caption) { Width = width; }
		public LookUpColumnInfo(string fieldName, string caption, int width, FormatType formatType, string formatString, bool visible, HorzAlignment alignment, ColumnSortOrder sortOrder)
			: this(fieldName, caption, width) { FormatType = formatType; FormatString = formatString; Visible = visible; Alignment = alignment; SortOrder = sortOrder; }
		public string FieldName { get; set; }
		public string Caption { get; set; }
		public int Width { get; set; }
		public FormatType FormatType { get; set; }
		public string FormatString { get; set; }
		public bool Visible { get; set; }
		public HorzAlignment Alignment { get; set; }
		public ColumnSortOrder SortOrder { get; set; }
	}
	public class LookUpColumnInfoCollection : System.Collections.CollectionBase {
		public LookUpColumnInfo this[int index] { get { return (LookUpColumnInfo)List[index]; } }
		public int Add(LookUpColumnInfo column) { return List.Add(column); }
		public void AddRange(LookUpColumnInfo[] columns) { foreach(LookUpColumnInfo c in columns) Add(c); }
	}
	public enum ProgressViewStyle { Solid, Broken }
}
