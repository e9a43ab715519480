// Stands in for the grid/printing library: grid columns and their collection.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid {
	/// <summary>
	/// Columns of a grid view and the collection that owns them. A column outside a view stores its
	/// own visible and group indexes. Once the insert hook sets its view, the VisibleIndex,
	/// GroupIndex and FilterInfo setters defer to that view, and field, caption, width and sort
	/// changes report through OnColumnChanged. On insert, a preset index is cleared and reapplied
	/// through the view: VisibleIndex 2 becomes view.SetColumnVisibleIndex(c, 2). Removal hides the
	/// column and detaches it. GetTextCaption falls back to the field name, split before a capital
	/// that follows a lowercase letter, so "OrderDate" becomes "Order Date".
	/// </summary>
	public enum ColumnGroupInterval { Default, Value, Date, DateMonth, DateYear, DateRange, Alphabetical, DisplayText }
}
namespace DevExpress.XtraGrid.Columns {
	public enum FixedStyle { None, Left, Right }
	[Flags]
	public enum ColumnOptions { None = 0, NonEditable = 1, CanMoved = 2, CanGrouped = 4, CanSorted = 8, CanResized = 16, ReadOnly = 32, CanFocused = 64, FixedWidth = 128, ShowInCustomizationForm = 256, CanFiltered = 512 }
	public enum AutoFilterCondition { Default, Like, Equals, Contains }

	public class FormatInfo {
		public FormatType FormatType { get; set; }
		public string FormatString { get; set; }
		public IFormatProvider Format { get; set; }
		public string GetDisplayText(object value) {
			if(value == null || value is DBNull) return string.Empty;
			if(!string.IsNullOrEmpty(FormatString) && value is IFormattable) {
				string fs = FormatString;
				if(fs.Contains("{")) return string.Format(fs, value);
				return ((IFormattable)value).ToString(fs, null);
			}
			if(!string.IsNullOrEmpty(FormatString) && FormatString.Contains("{")) return string.Format(FormatString, value);
			return Convert.ToString(value);
		}
	}

	public class ColumnFilterInfo {
		public ColumnFilterInfo() { Type = ColumnFilterType.None; }
		public ColumnFilterInfo(object value) : this() { Value = value; Type = ColumnFilterType.Value; }
		public ColumnFilterInfo(string filterString, string displayText) : this() { FilterString = filterString; Type = ColumnFilterType.Custom; DisplayText = displayText; }
		public ColumnFilterType Type { get; private set; }
		public object Value { get; private set; }
		public string FilterString { get; private set; }
		public string DisplayText { get; set; }
		public static ColumnFilterInfo Empty { get { return new ColumnFilterInfo(); } }
		internal string GetFilterString(string fieldName) {
			if(Type == ColumnFilterType.Custom) return FilterString;
			if(Type == ColumnFilterType.Value) return new DevExpress.Data.Filtering.BinaryOperator(fieldName, Value, DevExpress.Data.Filtering.BinaryOperatorType.Equal).ToString();
			return string.Empty;
		}
	}
	public enum ColumnFilterType { None, Value, Custom, AutoFilter }

	public class GridColumnSummaryItem {
		public GridColumnSummaryItem() { SummaryType = SummaryItemType.None; DisplayFormat = string.Empty; }
		public GridColumnSummaryItem(SummaryItemType summaryType, string fieldName, string displayFormat) { SummaryType = summaryType; FieldName = fieldName; DisplayFormat = displayFormat; }
		public SummaryItemType SummaryType { get; set; }
		public string FieldName { get; set; }
		public string DisplayFormat { get; set; }
		public object Tag { get; set; }
		public object SummaryValue { get; internal set; }
		public string GetDisplayText(object value) {
			if(value == null) return string.Empty;
			return string.IsNullOrEmpty(DisplayFormat) ? Convert.ToString(value) : string.Format(DisplayFormat, value);
		}
	}

	[DesignTimeVisible(false), ToolboxItem(false)]
	public class GridColumn : Component {
		string fieldName = string.Empty, caption = string.Empty, name = string.Empty;
		int visibleIndex = -1, width = 75, groupIndex = -1, sortIndex = -1;
		bool visible;
		ColumnSortOrder sortOrder = ColumnSortOrder.None;
		internal ColumnView view;
		readonly OptionsColumn optionsColumn = new OptionsColumn();
		readonly OptionsColumnFilter optionsFilter = new OptionsColumnFilter();
		readonly FormatInfo displayFormat = new FormatInfo();
		readonly GridColumnSummaryItem summaryItem = new GridColumnSummaryItem();
		ColumnFilterInfo filterInfo = new ColumnFilterInfo();
		readonly AppearanceObject appearanceCell = new AppearanceObject(), appearanceHeader = new AppearanceObject();
		public GridColumn() { }
		public ColumnView View { get { return view; } }
		public string FieldName { get { return fieldName; } set { fieldName = value ?? string.Empty; Changed(true); } }
		public string Caption { get { return caption; } set { caption = value ?? string.Empty; Changed(false); } }
		public string Name { get { return Site != null ? Site.Name : name; } set { name = value ?? string.Empty; } }
		public string CustomizationCaption { get; set; }
		public string ToolTip { get; set; }
		public object Tag { get; set; }
		public string GetTextCaption() { return caption != string.Empty ? caption : SplitName(fieldName); }
		static string SplitName(string s) {
			if(string.IsNullOrEmpty(s)) return string.Empty;
			var sb = new System.Text.StringBuilder();
			for(int i = 0; i < s.Length; i++) {
				if(i > 0 && char.IsUpper(s[i]) && char.IsLower(s[i - 1])) sb.Append(' ');
				sb.Append(s[i]);
			}
			return sb.ToString();
		}
		public bool Visible {
			get { return visible; }
			set {
				if(visible == value) return;
				if(value) { VisibleIndex = view == null ? 0 : view.VisibleColumns.Count; return; }
				VisibleIndex = -1;
			}
		}
		public int VisibleIndex {
			get { return visible ? visibleIndex : -1; }
			set {
				if(view != null) { view.SetColumnVisibleIndex(this, value); return; }
				visibleIndex = value; visible = value >= 0;
			}
		}
		internal void SetVisibleIndexCore(int index) { visibleIndex = index; visible = index >= 0; }
		public int Width { get { return width; } set { width = Math.Max(value, MinWidth); Changed(false); } }
		public int MinWidth { get; set; }
		public int MaxWidth { get; set; }
		public int AbsoluteIndex { get { return view == null ? -1 : view.Columns.IndexOf(this); } }
		public int ColumnHandle { get { return AbsoluteIndex; } }
		public FixedStyle Fixed { get; set; }
		public ColumnSortOrder SortOrder {
			get { return sortOrder; }
			set {
				if(sortOrder == value) return;
				sortOrder = value;
				if(value == ColumnSortOrder.None) sortIndex = -1;
				else if(sortIndex < 0 && view != null) sortIndex = view.NextSortIndex();
				else if(sortIndex < 0) sortIndex = 0;
				Changed(true);
			}
		}
		public int SortIndex { get { return sortIndex; } set { sortIndex = value; if(value < 0) sortOrder = ColumnSortOrder.None; else if(sortOrder == ColumnSortOrder.None) sortOrder = ColumnSortOrder.Ascending; Changed(true); } }
		public ColumnSortMode SortMode { get; set; }
		public int GroupIndex { get { return groupIndex; } set { if(view != null) view.SetColumnGroupIndex(this, value); else groupIndex = value; } }
		internal void SetGroupIndexCore(int index) { groupIndex = index; }
		public ColumnGroupInterval GroupInterval { get; set; }
		public FormatInfo DisplayFormat { get { return displayFormat; } }
		/// <summary>
		/// GroupFormat returns the same object as DisplayFormat in this stub, unlike the library,
		/// where group formatting is a separate FormatInfo.
		/// </summary>
		public FormatInfo GroupFormat { get { return displayFormat; } }
		public GridColumnSummaryItem SummaryItem { get { return summaryItem; } }
		public OptionsColumn OptionsColumn { get { return optionsColumn; } }
		public OptionsColumnFilter OptionsFilter { get { return optionsFilter; } }
		public ColumnFilterInfo FilterInfo {
			get { return filterInfo; }
			set { filterInfo = value ?? new ColumnFilterInfo(); if(view != null) view.ApplyColumnsFilterEx(); }
		}
		internal void SetFilterInfoCore(ColumnFilterInfo info) { filterInfo = info; }
		public DevExpress.XtraEditors.Repository.RepositoryItem ColumnEdit { get; set; }
		/// <summary>
		/// In this stub this is just ColumnEdit and gives null when none is set, unlike the
		/// library, which gives the editor actually used, including a default one.
		/// </summary>
		public DevExpress.XtraEditors.Repository.RepositoryItem RealColumnEdit { get { return ColumnEdit; } }
		public AppearanceObject AppearanceCell { get { return appearanceCell; } }
		public AppearanceObject AppearanceHeader { get { return appearanceHeader; } }
		public UnboundColumnType UnboundType { get; set; }
		public DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum ShowButtonMode { get; set; }
		public string UnboundExpression { get; set; }
		public Type ColumnType {
			get {
				PropertyDescriptor pd = view == null ? null : view.DataController.Columns[fieldName];
				return pd == null ? typeof(object) : pd.PropertyType;
			}
		}
		public string ImageIndexString { get; set; }
		public int ImageIndex { get; set; }
		public System.Drawing.StringAlignment ImageAlignment { get; set; }
		public void BestFit() { if(view != null) view.BestFitColumn(this); }
		public void ClearFilter() { FilterInfo = new ColumnFilterInfo(); }
		void Changed(bool data) { if(view != null) view.OnColumnChanged(this, data); }
		public override string ToString() { return GetTextCaption(); }
	}
	public enum ColumnSortMode { Default, Value, DisplayText, Custom }

	public class GridColumnCollection : CollectionBase, IEnumerable<GridColumn> {
		readonly ColumnView view;
		public GridColumnCollection(ColumnView view) { this.view = view; }
		public ColumnView View { get { return view; } }
		public GridColumn this[int index] { get { return (GridColumn)List[index]; } }
		public GridColumn this[string fieldName] { get { return ColumnByFieldName(fieldName); } }
		public GridColumn ColumnByFieldName(string fieldName) {
			foreach(GridColumn c in List) if(string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)) return c;
			return null;
		}
		public GridColumn ColumnByName(string name) {
			foreach(GridColumn c in List) if(c.Name == name) return c;
			return null;
		}
		public virtual GridColumn Add() { GridColumn c = view.CreateColumnInstance(); Add(c); return c; }
		public int Add(GridColumn column) { return List.Add(column); }
		public GridColumn AddField(string fieldName) { GridColumn c = Add(); c.FieldName = fieldName; return c; }
		public GridColumn AddVisible(string fieldName) { GridColumn c = AddField(fieldName); c.Visible = true; return c; }
		public GridColumn AddVisible(string fieldName, string caption) { GridColumn c = AddVisible(fieldName); c.Caption = caption; return c; }
		public void AddRange(GridColumn[] columns) {
			view.BeginUpdate();
			try { foreach(GridColumn c in columns) Add(c); } finally { view.EndUpdate(); }
		}
		public void Insert(int index, GridColumn column) { List.Insert(index, column); }
		public void Remove(GridColumn column) { List.Remove(column); }
		public int IndexOf(GridColumn column) { return List.IndexOf(column); }
		public bool Contains(GridColumn column) { return List.Contains(column); }
		protected override void OnInsertComplete(int index, object value) {
			GridColumn c = (GridColumn)value;
			c.view = view;
			int vi = c.VisibleIndex;
			if(vi >= 0) { c.SetVisibleIndexCore(-1); view.SetColumnVisibleIndex(c, vi); }
			if(c.GroupIndex >= 0) { int gi = c.GroupIndex; c.SetGroupIndexCore(-1); view.SetColumnGroupIndex(c, gi); }
			view.OnColumnsChanged();
		}
		protected override void OnRemoveComplete(int index, object value) {
			GridColumn c = (GridColumn)value;
			c.SetVisibleIndexCore(-1);
			c.view = null;
			view.OnColumnsChanged();
		}
		protected override void OnClearComplete() { view.OnColumnsChanged(); }
		IEnumerator<GridColumn> IEnumerable<GridColumn>.GetEnumerator() { foreach(GridColumn c in List) yield return c; }
	}

	public class GridColumnReadOnlyCollection : ReadOnlyCollectionBase {
		internal GridColumnReadOnlyCollection(IEnumerable<GridColumn> columns) { foreach(GridColumn c in columns) InnerList.Add(c); }
		public GridColumn this[int index] { get { return (GridColumn)InnerList[index]; } }
		public int IndexOf(GridColumn column) { return InnerList.IndexOf(column); }
		public bool Contains(GridColumn column) { return InnerList.Contains(column); }
	}
}
