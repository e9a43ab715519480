// Stands in for the grid/printing library: the data controller behind a grid view
// (rows of a bound list, filtered, sorted and grouped; row handles >= 0 are data rows, < 0 group rows).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;

namespace DevExpress.Data {
	public class DataColumnInfoCollection {
		readonly DataController owner;
		internal DataColumnInfoCollection(DataController owner) { this.owner = owner; }
		public PropertyDescriptor this[string name] {
			get { return owner.Properties == null || name == null ? null : owner.Properties.Find(name, true); }
		}
		public int Count { get { return owner.Properties == null ? 0 : owner.Properties.Count; } }
	}

	public class GroupRowInfo {
		public int Level;
		public string FieldName;
		public object Value;
		public int ChildStart; // index into the sorted data rows
		public int ChildCount;
		public bool Expanded;
		public int Handle;
	}

	public class DataController {
		public const int InvalidRow = -2147483648;
		IList list;
		PropertyDescriptorCollection properties;
		List<int> rows = new List<int>();            // list indexes of data rows, filtered and sorted
		List<GroupRowInfo> groups = new List<GroupRowInfo>();
		List<int> visibleHandles = new List<int>();
		string filterExpression = string.Empty;
		readonly DataColumnInfoCollection columns;
		public DataController() { columns = new DataColumnInfoCollection(this); }

		public object DataSource { get; private set; }
		public string DataMember { get; private set; }
		public IList ListSource { get { return list; } }
		public PropertyDescriptorCollection Properties { get { return properties; } }
		public DataColumnInfoCollection Columns { get { return columns; } }
		public int CurrentControllerRow { get; set; }
		public bool AllGroupsExpanded { get; set; }
		public IList<KeyValuePair<string, ColumnSortOrder>> SortInfo { get; set; }
		public IList<string> GroupInfo { get; set; }
		public Func<int, bool> ExtraRowFilter { get; set; }
		// Maps a group field's value to its group key (date parts for interval grouping).
		public IDictionary<string, Func<object, object>> GroupKeys { get; set; }

		public void SetDataSource(object dataSource, string dataMember) {
			DataSource = dataSource; DataMember = dataMember ?? string.Empty;
			list = ResolveList(dataSource, DataMember);
			properties = GetItemProperties(list);
			Refresh();
		}
		// Resolves a data source and member the way WinForms binding does (DataSet + table name, IListSource, IList).
		public static IList ResolveList(object dataSource, string dataMember) {
			if(dataSource == null) return null;
			if(dataSource is DataSet && !string.IsNullOrEmpty(dataMember)) {
				DataSet ds = (DataSet)dataSource;
				// Only the table part of a dotted member is used, so "Table.Relation" yields the
				// parent table's rows, unlike WinForms binding, which follows the relation to the
				// child rows.
				string[] parts = dataMember.Split('.');
				if(!ds.Tables.Contains(parts[0])) return null;
				return ds.Tables[parts[0]].DefaultView;
			}
			if(dataSource is DataViewManager && !string.IsNullOrEmpty(dataMember)) {
				DataViewManager dvm = (DataViewManager)dataSource;
				return dvm.DataSet.Tables.Contains(dataMember) ? dvm.CreateDataView(dvm.DataSet.Tables[dataMember]) : null;
			}
			if(dataSource is IListSource) {
				IList l = ((IListSource)dataSource).GetList();
				if(!string.IsNullOrEmpty(dataMember) && dataSource is DataTable == false) return ResolveList(l, dataMember);
				return l;
			}
			return dataSource as IList;
		}
		public static PropertyDescriptorCollection GetItemProperties(IList list) {
			if(list == null) return null;
			if(list is ITypedList) return ((ITypedList)list).GetItemProperties(null);
			if(list.Count > 0 && list[0] != null) return TypeDescriptor.GetProperties(list[0]);
			System.Reflection.PropertyInfo indexer = list.GetType().GetProperty("Item", new[] { typeof(int) });
			if(indexer != null && indexer.PropertyType != typeof(object)) return TypeDescriptor.GetProperties(indexer.PropertyType);
			return new PropertyDescriptorCollection(new PropertyDescriptor[0]);
		}
		public string FilterExpression {
			get { return filterExpression; }
			set { filterExpression = value ?? string.Empty; Refresh(); }
		}
		public void BeginCurrentRowEdit() {
			IEditableObject row = GetRow(CurrentControllerRow) as IEditableObject;
			if(row != null) row.BeginEdit();
		}
		public void EndCurrentRowEdit() {
			IEditableObject row = GetRow(CurrentControllerRow) as IEditableObject;
			if(row != null) row.EndEdit();
		}

		public void Refresh() {
			rows.Clear();
			if(list != null) {
				bool[] pass = Filter();
				for(int i = 0; i < list.Count; i++)
					if(pass == null || pass[i]) if(ExtraRowFilter == null || ExtraRowFilter(i)) rows.Add(i);
				Sort();
			}
			BuildGroups();
		}

		/// <summary>
		/// Filtering takes effect only when the list is a DataView, and the expression is parsed in
		/// ADO.NET row-filter syntax; for any other list every row passes. The library instead
		/// evaluates its own criteria language on any data source.
		/// </summary>
		bool[] Filter() {
			if(string.IsNullOrEmpty(filterExpression)) return null;
			DataTable table = null;
			if(list is DataView) table = ((DataView)list).Table;
			if(table == null) return null;
			bool[] pass = new bool[list.Count];
			DataView dv = new DataView(table, filterExpression, null, DataViewRowState.CurrentRows);
			HashSet<DataRow> ok = new HashSet<DataRow>();
			foreach(DataRowView rv in dv) ok.Add(rv.Row);
			for(int i = 0; i < list.Count; i++) pass[i] = ok.Contains(((DataRowView)list[i]).Row);
			return pass;
		}

		List<KeyValuePair<string, ColumnSortOrder>> EffectiveSort() {
			var sort = new List<KeyValuePair<string, ColumnSortOrder>>();
			if(GroupInfo != null)
				foreach(string g in GroupInfo) {
					ColumnSortOrder o = ColumnSortOrder.Ascending;
					if(SortInfo != null) foreach(var s in SortInfo) if(s.Key == g && s.Value != ColumnSortOrder.None) o = s.Value;
					sort.Add(new KeyValuePair<string, ColumnSortOrder>(g, o));
				}
			if(SortInfo != null)
				foreach(var s in SortInfo) if(s.Value != ColumnSortOrder.None && (GroupInfo == null || !GroupInfo.Contains(s.Key))) sort.Add(s);
			return sort;
		}

		void Sort() {
			var sort = EffectiveSort();
			if(sort.Count == 0) return;
			var pds = new List<PropertyDescriptor>();
			foreach(var s in sort) pds.Add(Columns[s.Key]);
			int[] arr = rows.ToArray();
			int[] order = new int[arr.Length];
			for(int i = 0; i < order.Length; i++) order[i] = i;
			Comparison<int> cmp = (a, b) => {
				for(int k = 0; k < sort.Count; k++) {
					if(pds[k] == null) continue;
					int c = CompareValues(pds[k].GetValue(list[arr[a]]), pds[k].GetValue(list[arr[b]]));
					if(c != 0) return sort[k].Value == ColumnSortOrder.Descending ? -c : c;
				}
				return a.CompareTo(b);
			};
			Array.Sort(order, cmp);
			rows.Clear();
			foreach(int i in order) rows.Add(arr[i]);
		}

		public static int CompareValues(object x, object y) {
			bool xn = x == null || x is DBNull, yn = y == null || y is DBNull;
			if(xn || yn) return xn == yn ? 0 : (xn ? -1 : 1);
			if(x.GetType() == y.GetType() && x is IComparable) return ((IComparable)x).CompareTo(y);
			try { return Convert.ToDecimal(x).CompareTo(Convert.ToDecimal(y)); } catch { }
			return string.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCulture);
		}

		void BuildGroups() {
			var oldExpanded = new Dictionary<string, bool>();
			foreach(GroupRowInfo g in groups) oldExpanded[GroupKey(g)] = g.Expanded;
			groups.Clear();
			if(GroupInfo != null && GroupInfo.Count > 0 && list != null) BuildLevel(0, 0, rows.Count, "", oldExpanded);
			BuildVisible();
		}
		string GroupKey(GroupRowInfo g) { return g.Level + "|" + g.FieldName + "|" + Convert.ToString(g.Value) + "|" + g.ChildStart; }
		void BuildLevel(int level, int start, int end, string parentKey, Dictionary<string, bool> oldExpanded) {
			PropertyDescriptor pd = Columns[GroupInfo[level]];
			Func<object, object> key;
			if(GroupKeys == null || !GroupKeys.TryGetValue(GroupInfo[level], out key)) key = v => v;
			int i = start;
			while(i < end) {
				object v = key(pd == null ? null : pd.GetValue(list[rows[i]]));
				int j = i + 1;
				while(j < end && CompareValues(v, key(pd == null ? null : pd.GetValue(list[rows[j]]))) == 0) j++;
				GroupRowInfo g = new GroupRowInfo { Level = level, FieldName = GroupInfo[level], Value = v, ChildStart = i, ChildCount = j - i, Expanded = AllGroupsExpanded };
				bool e; if(oldExpanded.TryGetValue(GroupKey(g), out e)) g.Expanded = e;
				g.Handle = -(groups.Count + 1);
				groups.Add(g);
				if(level + 1 < GroupInfo.Count) BuildLevel(level + 1, i, j, parentKey, oldExpanded);
				i = j;
			}
		}
		public void BuildVisible() {
			visibleHandles.Clear();
			if(groups.Count == 0) {
				for(int i = 0; i < rows.Count; i++) visibleHandles.Add(i);
				return;
			}
			int gi = 0;
			AddVisible(ref gi, 0, true);
		}
		void AddVisible(ref int gi, int level, bool parentVisible) {
			while(gi < groups.Count && groups[gi].Level == level) {
				GroupRowInfo g = groups[gi++];
				if(parentVisible) visibleHandles.Add(g.Handle);
				bool childVisible = parentVisible && g.Expanded;
				if(gi < groups.Count && groups[gi].Level > level) AddVisible(ref gi, level + 1, childVisible);
				else if(childVisible) for(int r = g.ChildStart; r < g.ChildStart + g.ChildCount; r++) visibleHandles.Add(r);
			}
		}

		public int DataRowCount { get { return rows.Count; } }
		public int VisibleCount { get { return visibleHandles.Count; } }
		public IList<GroupRowInfo> Groups { get { return groups; } }
		public int GetVisibleHandle(int visibleIndex) { return visibleIndex >= 0 && visibleIndex < visibleHandles.Count ? visibleHandles[visibleIndex] : InvalidRow; }
		public int GetVisibleIndex(int handle) { return visibleHandles.IndexOf(handle); }
		public bool IsGroupRowHandle(int handle) { return handle < 0 && handle != InvalidRow && -handle - 1 < groups.Count; }
		public GroupRowInfo GetGroup(int handle) { return IsGroupRowHandle(handle) ? groups[-handle - 1] : null; }
		public bool IsValidDataRow(int handle) { return handle >= 0 && handle < rows.Count; }
		public int GetListSourceRowIndex(int handle) { return IsValidDataRow(handle) ? rows[handle] : -1; }
		public int GetRowHandleByListIndex(int listIndex) { return rows.IndexOf(listIndex); }
		public object GetRow(int handle) {
			if(!IsValidDataRow(handle) || list == null) return null;
			return list[rows[handle]];
		}
		public object GetRowValue(int handle, string fieldName) {
			GroupRowInfo g = GetGroup(handle);
			if(g != null) return g.FieldName == fieldName ? g.Value : null;
			object row = GetRow(handle);
			PropertyDescriptor pd = Columns[fieldName];
			if(row == null || pd == null) return null;
			return pd.GetValue(row);
		}
		public void SetRowValue(int handle, string fieldName, object value) {
			object row = GetRow(handle);
			PropertyDescriptor pd = Columns[fieldName];
			if(row == null || pd == null) return;
			pd.SetValue(row, value ?? DBNull.Value);
		}
		public int FindRowByValue(string fieldName, object value) {
			PropertyDescriptor pd = Columns[fieldName];
			if(pd == null) return InvalidRow;
			for(int i = 0; i < rows.Count; i++)
				if(CompareValues(pd.GetValue(list[rows[i]]), value) == 0) return i;
			return InvalidRow;
		}
		public IEnumerable<int> GetChildRows(int groupHandle) {
			GroupRowInfo g = GetGroup(groupHandle);
			if(g == null) yield break;
			for(int r = g.ChildStart; r < g.ChildStart + g.ChildCount; r++) yield return r;
		}
		public void SetGroupExpanded(int handle, bool expanded, bool recursive) {
			GroupRowInfo g = GetGroup(handle);
			if(g == null) return;
			g.Expanded = expanded;
			if(recursive) foreach(GroupRowInfo c in groups) if(c.Level > g.Level && c.ChildStart >= g.ChildStart && c.ChildStart < g.ChildStart + g.ChildCount) c.Expanded = expanded;
			BuildVisible();
		}
		public void SetAllGroupsExpanded(bool expanded) {
			AllGroupsExpanded = expanded;
			foreach(GroupRowInfo g in groups) g.Expanded = expanded;
			BuildVisible();
		}
	}
}
