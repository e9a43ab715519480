// Stands in for the grid/printing library: views with columns over a data controller
// (binding, focused row and cell values, sorting, grouping, filtering, selection, layout to XML).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using DevExpress.Data;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using ListBindingHelper = System.Windows.Forms.ListBindingHelper;

namespace DevExpress.XtraGrid.Views.Base {
	public abstract partial class ColumnView : BaseView {
		readonly GridColumnCollection columns;
		readonly DataController dataController = new DataController();
		readonly ColumnViewOptionsBehavior optionsBehavior;
		readonly ColumnViewOptionsSelection optionsSelection;
		readonly ColumnViewOptionsNavigation optionsNavigation;
		readonly ColumnViewOptionsFilter optionsFilter = new ColumnViewOptionsFilter();
		readonly List<int> selectedRows = new List<int>();
		object dataSource;
		int focusedRowHandle = GridControl.InvalidRowHandle;
		GridColumn focusedColumn;
		int topRowIndex;
		string activeFilterString = string.Empty;
		bool activeFilterEnabled = true;
		int sortCounter;

		protected ColumnView() {
			columns = new GridColumnCollection(this);
			optionsBehavior = CreateOptionsBehavior();
			optionsSelection = CreateOptionsSelection();
			optionsNavigation = CreateOptionsNavigation();
		}
		protected virtual ColumnViewOptionsBehavior CreateOptionsBehavior() { return new ColumnViewOptionsBehavior(); }
		protected virtual ColumnViewOptionsSelection CreateOptionsSelection() { return new ColumnViewOptionsSelection(); }
		protected virtual ColumnViewOptionsNavigation CreateOptionsNavigation() { return new ColumnViewOptionsNavigation(); }
		protected internal virtual GridColumn CreateColumnInstance() { return new GridColumn(); }

		public GridColumnCollection Columns { get { return columns; } }
		public DataController DataController { get { return dataController; } }
		public ColumnViewOptionsBehavior OptionsBehavior { get { return optionsBehavior; } }
		public ColumnViewOptionsSelection OptionsSelection { get { return optionsSelection; } }
		public ColumnViewOptionsNavigation OptionsNavigation { get { return optionsNavigation; } }
		public ColumnViewOptionsFilter OptionsFilter { get { return optionsFilter; } }
		public override bool Editable { get { return OptionsBehavior.Editable; } }

		#region data binding
		public object DataSource { get { return dataSource; } }
		protected internal override void OnDataSourceChanged() {
			if(GridControl == null || ParentView != null) return;
			SetDataSourceCore(GridControl.DataSource, GridControl.DataMember);
		}
		internal void SetDataSourceCore(object source, string member) {
			dataSource = source;
			dataController.SetDataSource(source, member);
			// Columns are made from the data only once the view is initialized, so designer columns are not doubled.
			if(columns.Count == 0 && AllowAutoPopulateColumns && dataController.Properties != null && IsInitialized) PopulateColumns();
			ApplySortAndGroup();
			ResetFocus();
		}
		protected override void OnEndInit() {
			if(columns.Count == 0 && AllowAutoPopulateColumns && dataController.Properties != null) PopulateColumns();
			ApplySortAndGroup();
			if(RowCount > 0 && !IsValidRowHandle(focusedRowHandle)) SetFocusedRowHandleCore(GetVisibleRowHandle(0), focusedRowHandle);
			LayoutChanged();
		}
		protected virtual bool AllowAutoPopulateColumns { get { return OptionsBehavior.AutoPopulateColumns; } }
		void ResetFocus() {
			selectedRows.Clear();
			int old = focusedRowHandle;
			focusedRowHandle = GridControl.InvalidRowHandle;
			topRowIndex = 0;
			if(RowCount > 0) SetFocusedRowHandleCore(GetVisibleRowHandle(0), old == GridControl.InvalidRowHandle ? GridControl.InvalidRowHandle : old);
			LayoutChanged();
		}
		public override void PopulateColumns() {
			if(dataController.Properties == null) return;
			BeginUpdate();
			try {
				columns.Clear();
				foreach(PropertyDescriptor pd in dataController.Properties) {
					if(typeof(IList).IsAssignableFrom(pd.PropertyType) && pd.PropertyType != typeof(byte[])) continue;
					GridColumn c = CreateColumnInstance();
					c.FieldName = pd.Name;
					c.Caption = pd.DisplayName;
					columns.Add(c);
					c.Visible = true;
				}
			} finally { EndUpdate(); }
		}
		public virtual void PopulateColumns(object dataSource) {
			PropertyDescriptorCollection props = DataController.GetItemProperties(DataController.ResolveList(dataSource, null) ?? new object[] { dataSource });
			BeginUpdate();
			try {
				columns.Clear();
				foreach(PropertyDescriptor pd in props) {
					if(typeof(IList).IsAssignableFrom(pd.PropertyType) && pd.PropertyType != typeof(byte[])) continue;
					GridColumn c = CreateColumnInstance();
					c.FieldName = pd.Name;
					c.Caption = pd.DisplayName;
					columns.Add(c);
					c.Visible = true;
				}
			} finally { EndUpdate(); }
		}
		public override void RefreshData() {
			dataController.SetDataSource(dataController.DataSource, dataController.DataMember);
			ApplySortAndGroup();
			if(!IsValidRowHandle(focusedRowHandle) && RowCount > 0) SetFocusedRowHandleCore(GetVisibleRowHandle(0), focusedRowHandle);
			LayoutChanged();
		}
		#endregion

		#region columns
		public GridColumnReadOnlyCollection VisibleColumns {
			get { return new GridColumnReadOnlyCollection(columns.Cast<GridColumn>().Where(c => c.Visible).OrderBy(c => c.VisibleIndex)); }
		}
		public GridColumnReadOnlyCollection SortedColumns {
			get { return new GridColumnReadOnlyCollection(columns.Cast<GridColumn>().Where(c => c.SortOrder != ColumnSortOrder.None).OrderBy(c => c.SortIndex)); }
		}
		public GridColumnReadOnlyCollection GroupedColumns {
			get { return new GridColumnReadOnlyCollection(columns.Cast<GridColumn>().Where(c => c.GroupIndex >= 0).OrderBy(c => c.GroupIndex)); }
		}
		public int GroupCount { get { return columns.Cast<GridColumn>().Count(c => c.GroupIndex >= 0); } }
		internal int NextSortIndex() { return ++sortCounter + 1000; }
		internal void SetColumnVisibleIndex(GridColumn column, int index) {
			var visible = columns.Cast<GridColumn>().Where(c => c.Visible && c != column).OrderBy(c => c.VisibleIndex).ToList();
			if(index >= 0) visible.Insert(Math.Min(index, visible.Count), column);
			else column.SetVisibleIndexCore(-1);
			for(int i = 0; i < visible.Count; i++) visible[i].SetVisibleIndexCore(i);
			LayoutChanged();
		}
		internal void SetColumnGroupIndex(GridColumn column, int index) {
			var grouped = columns.Cast<GridColumn>().Where(c => c.GroupIndex >= 0 && c != column).OrderBy(c => c.GroupIndex).ToList();
			if(index >= 0) grouped.Insert(Math.Min(index, grouped.Count), column);
			else column.SetGroupIndexCore(-1);
			for(int i = 0; i < grouped.Count; i++) grouped[i].SetGroupIndexCore(i);
			ApplySortAndGroup();
			LayoutChanged();
		}
		internal void OnColumnChanged(GridColumn column, bool data) {
			if(data) ApplySortAndGroup();
			LayoutChanged();
		}
		internal void OnColumnsChanged() { LayoutChanged(); }
		public void ClearSorting() {
			BeginUpdate();
			try { foreach(GridColumn c in columns) c.SortOrder = ColumnSortOrder.None; } finally { EndUpdate(); }
		}
		public void ClearGrouping() {
			foreach(GridColumn c in columns) c.SetGroupIndexCore(-1);
			ApplySortAndGroup();
			LayoutChanged();
		}
		protected internal virtual void ApplySortAndGroup() {
			var sort = new List<KeyValuePair<string, ColumnSortOrder>>();
			foreach(GridColumn c in SortedColumns) sort.Add(new KeyValuePair<string, ColumnSortOrder>(c.FieldName, c.SortOrder));
			var groups = new List<string>();
			foreach(GridColumn c in GroupedColumns) groups.Add(c.FieldName);
			var keys = new Dictionary<string, Func<object, object>>();
			foreach(GridColumn c in GroupedColumns) {
				ColumnGroupInterval gi = c.GroupInterval;
				if(gi == ColumnGroupInterval.Date) keys[c.FieldName] = v => v is DateTime ? (object)((DateTime)v).Date : v;
				else if(gi == ColumnGroupInterval.DateMonth) keys[c.FieldName] = v => v is DateTime ? (object)new DateTime(((DateTime)v).Year, ((DateTime)v).Month, 1) : v;
				else if(gi == ColumnGroupInterval.DateYear) keys[c.FieldName] = v => v is DateTime ? (object)new DateTime(((DateTime)v).Year, 1, 1) : v;
				else if(gi == ColumnGroupInterval.Alphabetical) keys[c.FieldName] = v => v == null || v is DBNull || Convert.ToString(v).Length == 0 ? v : Convert.ToString(v).Substring(0, 1).ToUpper();
			}
			dataController.GroupKeys = keys;
			dataController.SortInfo = sort;
			dataController.GroupInfo = groups;
			dataController.FilterExpression = BuildFilter();
		}
		public virtual void BestFitColumns() { foreach(GridColumn c in VisibleColumns) BestFitColumn(c); }
		/// <summary>
		/// Does nothing here, so BestFitColumns leaves every width unchanged. The real grid sizes
		/// each column to its content.
		/// </summary>
		internal protected virtual void BestFitColumn(GridColumn column) { }
		#endregion

		public DevExpress.XtraGrid.Export.BaseExportLink CreateExportLink(DevExpress.XtraExport.IExportProvider provider) { return new DevExpress.XtraGrid.Export.GridViewExportLink(this, provider); }
		#region filter
		public string RowFilter { get { return BuildFilter(false); } }
		public string ActiveFilterString {
			get { return activeFilterString; }
			set { activeFilterString = value ?? string.Empty; ApplyColumnsFilterEx(); }
		}
		public bool ActiveFilterEnabled { get { return activeFilterEnabled; } set { activeFilterEnabled = value; ApplyColumnsFilterEx(); } }
		public string FilterPanelText { get { return BuildFilter(false); } }
		protected internal virtual string ExtraFilter { get { return string.Empty; } }
		protected internal virtual string ExtraFilterText { get { return string.Empty; } }
		string BuildFilter() { return BuildFilter(true); }
		string BuildFilter(bool withExtra) {
			var parts = new List<string>();
			if(activeFilterEnabled) {
				if(activeFilterString != string.Empty) parts.Add("(" + activeFilterString + ")");
				foreach(GridColumn c in columns) {
					string f = c.FilterInfo.GetFilterString(c.FieldName);
					if(!string.IsNullOrEmpty(f)) parts.Add("(" + f + ")");
				}
			}
			if(withExtra && !string.IsNullOrEmpty(ExtraFilter)) parts.Add("(" + ExtraFilter + ")");
			return string.Join(" AND ", parts);
		}
		public virtual void ApplyColumnsFilterEx() {
			dataController.FilterExpression = BuildFilter();
			ResetFocus();
			if(ColumnFilterChanged != null) ColumnFilterChanged(this, EventArgs.Empty);
		}
		public void ClearColumnsFilter() {
			foreach(GridColumn c in columns) c.SetFilterInfoCore(new ColumnFilterInfo());
			activeFilterString = string.Empty;
			ApplyColumnsFilterEx();
		}
		public void ClearFilter() { ClearColumnsFilter(); }
		public event EventHandler ColumnFilterChanged;
		#endregion

		#region rows
		public int RowCount { get { return dataController.VisibleCount; } }
		public int DataRowCount { get { return dataController.DataRowCount; } }
		public bool IsValidRowHandle(int rowHandle) { return dataController.IsValidDataRow(rowHandle) || dataController.IsGroupRowHandle(rowHandle); }
		public bool IsGroupRow(int rowHandle) { return dataController.IsGroupRowHandle(rowHandle); }
		public bool IsDataRow(int rowHandle) { return dataController.IsValidDataRow(rowHandle); }
		public bool IsFilterRow(int rowHandle) { return rowHandle == GridControl.AutoFilterRowHandle; }
		public bool IsNewItemRow(int rowHandle) { return rowHandle == GridControl.NewItemRowHandle; }
		public int GetVisibleRowHandle(int visibleIndex) { return dataController.GetVisibleHandle(visibleIndex); }
		public int GetVisibleIndex(int rowHandle) { return dataController.GetVisibleIndex(rowHandle); }
		public int GetDataSourceRowIndex(int rowHandle) { return dataController.GetListSourceRowIndex(rowHandle); }
		public int GetRowHandle(int dataSourceIndex) { return dataController.GetRowHandleByListIndex(dataSourceIndex); }
		public virtual object GetRow(int rowHandle) { return dataController.GetRow(rowHandle); }
		public DataRow GetDataRow(int rowHandle) { DataRowView rv = GetRow(rowHandle) as DataRowView; return rv == null ? null : rv.Row; }
		public DataRow GetFocusedDataRow() { return GetDataRow(FocusedRowHandle); }
		public object GetFocusedRow() { return GetRow(FocusedRowHandle); }
		public object GetRowCellValue(int rowHandle, GridColumn column) { return column == null ? null : GetRowCellValue(rowHandle, column.FieldName); }
		public object GetRowCellValue(int rowHandle, string fieldName) { return dataController.GetRowValue(rowHandle, fieldName); }
		public string GetRowCellDisplayText(int rowHandle, GridColumn column) { return column == null ? string.Empty : column.DisplayFormat.GetDisplayText(GetRowCellValue(rowHandle, column)); }
		public string GetRowCellDisplayText(int rowHandle, string fieldName) { return GetRowCellDisplayText(rowHandle, columns.ColumnByFieldName(fieldName)); }
		public object GetFocusedRowCellValue(GridColumn column) { return GetRowCellValue(FocusedRowHandle, column); }
		public object GetFocusedRowCellValue(string fieldName) { return GetRowCellValue(FocusedRowHandle, fieldName); }
		public string GetFocusedRowCellDisplayText(GridColumn column) { return GetRowCellDisplayText(FocusedRowHandle, column); }
		public string GetFocusedRowCellDisplayText(string fieldName) { return GetRowCellDisplayText(FocusedRowHandle, fieldName); }
		public void SetRowCellValue(int rowHandle, GridColumn column, object value) {
			if(column == null) return;
			dataController.SetRowValue(rowHandle, column.FieldName, value);
			if(CellValueChanged != null) CellValueChanged(this, new CellValueChangedEventArgs(rowHandle, column, value));
			LayoutChanged();
		}
		public void SetRowCellValue(int rowHandle, string fieldName, object value) { SetRowCellValue(rowHandle, columns.ColumnByFieldName(fieldName), value); }
		public void SetFocusedRowCellValue(GridColumn column, object value) { SetRowCellValue(FocusedRowHandle, column, value); }
		public void SetFocusedRowCellValue(string fieldName, object value) { SetRowCellValue(FocusedRowHandle, fieldName, value); }
		public object FocusedValue { get { return GetFocusedRowCellValue(FocusedColumn); } }
		public virtual void RefreshRow(int rowHandle) { Invalidate(); }
		/// <summary>
		/// No in-place editor exists here. PostEditor always reports success, and CloseEditor,
		/// ShowEditor and HideEditor do nothing. The real view opens, posts and closes cell
		/// editors.
		/// </summary>
		public virtual bool PostEditor() { return true; }
		/// <summary>
		/// Only ends the data controller's current-row edit and returns true. The real view first
		/// validates the row, raising ValidateRow and then RowUpdated, and can return false.
		/// </summary>
		public virtual bool UpdateCurrentRow() { dataController.EndCurrentRowEdit(); return true; }
		public virtual void CloseEditor() { }
		public virtual void ShowEditor() { }
		public virtual void HideEditor() { }
		public virtual void DeleteRow(int rowHandle) {
			object row = GetRow(rowHandle);
			if(row is DataRowView) ((DataRowView)row).Delete();
			else if(dataController.ListSource != null && row != null) dataController.ListSource.Remove(row);
			RefreshData();
		}
		public virtual void DeleteSelectedRows() {
			// Deletes only selected rows that are DataRowView items. With any other list source
			// nothing is removed, even though DeleteRow above removes such items from the list.
			// The real view deletes selected rows from any source.
			var rows = GetSelectedRows().Where(IsDataRow).Select(GetRow).ToList();
			foreach(object row in rows) { if(row is DataRowView) ((DataRowView)row).Delete(); }
			RefreshData();
		}
		public virtual void AddNewRow() {
			IBindingList bl = dataController.ListSource as IBindingList;
			// Acts only when the list source is an IBindingList that allows new items, and it
			// never raises InitNewRow. Afterwards it focuses handle DataRowCount - 1. The real
			// view moves focus to its new item row and raises InitNewRow there.
			if(bl != null && bl.AllowNew) { bl.AddNew(); RefreshData(); FocusedRowHandle = DataRowCount - 1; }
		}
		#endregion

		#region focus and selection
		public virtual int FocusedRowHandle {
			get { return focusedRowHandle; }
			set { SetFocusedRowHandleCore(value, focusedRowHandle); }
		}
		protected void SetFocusedRowHandleCore(int value, int prev) {
			if(value == focusedRowHandle && prev == focusedRowHandle) return;
			focusedRowHandle = value;
			dataController.CurrentControllerRow = value;
			if(!OptionsSelection.MultiSelect) { selectedRows.Clear(); if(IsValidRowHandle(value)) selectedRows.Add(value); }
			else if(IsValidRowHandle(value) && !selectedRows.Contains(value)) { selectedRows.Clear(); selectedRows.Add(value); }
			if(value != prev || prev == GridControl.InvalidRowHandle) OnFocusedRowChanged(prev, value);
			Invalidate();
		}
		protected virtual void OnFocusedRowChanged(int prev, int focused) {
			if(FocusedRowChanged != null) FocusedRowChanged(this, new FocusedRowChangedEventArgs(prev, focused));
		}
		public GridColumn FocusedColumn {
			get { return focusedColumn; }
			set {
				if(focusedColumn == value) return;
				GridColumn prev = focusedColumn;
				focusedColumn = value;
				if(FocusedColumnChanged != null) FocusedColumnChanged(this, new FocusedColumnChangedEventArgs(prev, value));
				Invalidate();
			}
		}
		public int TopRowIndex {
			get { return topRowIndex; }
			set { topRowIndex = Math.Max(0, Math.Min(value, Math.Max(0, RowCount - 1))); VisualClientUpdateRowIndexes(topRowIndex); Invalidate(); }
		}
		protected void SetTopRowIndexCore(int value) { topRowIndex = value; }
		public int[] GetSelectedRows() { return selectedRows.Where(IsValidRowHandle).ToArray(); }
		public int SelectedRowsCount { get { return GetSelectedRows().Length; } }
		public void SelectRow(int rowHandle) { if(IsValidRowHandle(rowHandle) && !selectedRows.Contains(rowHandle)) { selectedRows.Add(rowHandle); RaiseSelectionChanged(); } }
		public void UnselectRow(int rowHandle) { if(selectedRows.Remove(rowHandle)) RaiseSelectionChanged(); }
		public bool IsRowSelected(int rowHandle) { return selectedRows.Contains(rowHandle); }
		public void ClearSelection() { selectedRows.Clear(); RaiseSelectionChanged(); }
		public void SelectAll() { selectedRows.Clear(); for(int i = 0; i < RowCount; i++) selectedRows.Add(GetVisibleRowHandle(i)); RaiseSelectionChanged(); }
		public void SelectRange(int startRowHandle, int endRowHandle) {
			int a = GetVisibleIndex(startRowHandle), b = GetVisibleIndex(endRowHandle);
			for(int i = Math.Min(a, b); i <= Math.Max(a, b); i++) if(i >= 0) SelectRow(GetVisibleRowHandle(i));
		}
		void RaiseSelectionChanged() { Invalidate(); if(SelectionChanged != null) SelectionChanged(this, EventArgs.Empty); }
		public void MoveFirst() { if(RowCount > 0) FocusedRowHandle = GetVisibleRowHandle(0); }
		public void MoveLast() { if(RowCount > 0) FocusedRowHandle = GetVisibleRowHandle(RowCount - 1); }
		public void MoveLastVisible() { MoveLast(); }
		public void MoveNext() { int i = GetVisibleIndex(FocusedRowHandle); if(i + 1 < RowCount) FocusedRowHandle = GetVisibleRowHandle(i + 1); }
		public void MovePrev() { int i = GetVisibleIndex(FocusedRowHandle); if(i > 0) FocusedRowHandle = GetVisibleRowHandle(i - 1); }
		public virtual void MakeRowVisible(int rowHandle, bool invalidate) {
			int vi = GetVisibleIndex(rowHandle);
			if(vi < 0) return;
			if(vi < topRowIndex) topRowIndex = vi;
			int page = Math.Max(1, VisualClientPageRowCount - 1);
			if(vi >= topRowIndex + page) topRowIndex = vi - page + 1;
			if(invalidate) Invalidate();
		}
		// A detail clone takes the template's options and, when asked, its event handlers.
		public override void Assign(BaseView v, bool copyEvents) {
			// Beyond the base copy, only OptionsBehavior.Editable and OptionsSelection.MultiSelect
			// come from the template, plus seven row and cell events when copyEvents is set. The
			// real Assign copies every option set.
			base.Assign(v, copyEvents);
			ColumnView cv = v as ColumnView;
			if(cv == null) return;
			OptionsBehavior.Editable = cv.OptionsBehavior.Editable;
			OptionsSelection.MultiSelect = cv.OptionsSelection.MultiSelect;
			if(!copyEvents) return;
			FocusedRowChanged += cv.FocusedRowChanged; FocusedColumnChanged += cv.FocusedColumnChanged; CellValueChanged += cv.CellValueChanged;
			SelectionChanged += cv.SelectionChanged; InitNewRow += cv.InitNewRow; RowUpdated += cv.RowUpdated; ValidateRow += cv.ValidateRow;
		}
		public event FocusedRowChangedEventHandler FocusedRowChanged;
		public event FocusedColumnChangedEventHandler FocusedColumnChanged;
		public event CellValueChangedEventHandler CellValueChanged;
		public event CellValueChangedEventHandler CellValueChanging;
		public event EventHandler SelectionChanged;
		#endregion

		#region view / data controller callbacks
		protected virtual void VisualClientUpdateRowIndexes(int newTopRowIndex) { }
		protected virtual void VisualClientUpdateRows() { }
		protected virtual void VisualClientUpdateLayout() { }
		protected virtual void VisualClientUpdateScrollBar() { }
		protected virtual void VisualClientUpdateTotalSummary() { }
		protected virtual int VisualClientTopRowIndex { get { return topRowIndex; } }
		/// <summary>
		/// A fixed 20 rows, whatever the view's height. MakeRowVisible therefore treats a page as
		/// Math.Max(1, 20 - 1) = 19 rows. The real view counts the rows that fit its client area.
		/// </summary>
		protected virtual int VisualClientPageRowCount { get { return 20; } }
		protected internal virtual int AccessibleIndex2RowHandle(int index) { return GetVisibleRowHandle(index); }
		protected internal virtual int RowHandle2AccessibleIndex(int rowHandle) { return GetVisibleIndex(rowHandle); }
		protected internal virtual int VisibleIndex2AccessibleIndex(int visibleIndex) { return visibleIndex; }
		public event InitNewRowEventHandler InitNewRow;
		public event RowObjectEventHandler RowUpdated;
		public event ValidateRowEventHandler ValidateRow;
		protected internal void RaiseInitNewRow(InitNewRowEventArgs e) { if(InitNewRow != null) InitNewRow(this, e); }
		protected internal void RaiseRowUpdated(RowObjectEventArgs e) { if(RowUpdated != null) RowUpdated(this, e); }
		protected internal void RaiseValidateRow(ValidateRowEventArgs e) { if(ValidateRow != null) ValidateRow(this, e); }
		protected virtual void OnPostRowException(ControllerRowExceptionEventArgs e) { throw e.Exception; }
		#endregion
	}
}
