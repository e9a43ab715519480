// Stand-in for the grid/printing library: the pivot grid's data engine (grouping, totals, top values, sorting).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using DevExpress.Data.PivotGrid;
using DevExpress.XtraPivotGrid.ViewInfo;

namespace DevExpress.XtraPivotGrid.Data
{
    /// <summary>One computed cell: the rows behind it, its data field and its value.</summary>
    public class PivotCellInfo
    {
        public object Value { get; internal set; }
        public PivotGridField DataField { get; internal set; }
        public PivotSummaryType SummaryType { get; internal set; }
        public bool IsTotal { get; internal set; }
        public bool IsGrandTotal { get; internal set; }
        public bool IsCustomTotal { get; internal set; }
        public PivotCellStyle Style { get; } = new PivotCellStyle();
        internal List<DataRow> Rows;
        internal DataTable Table;
    }

    public class PivotGridData
    {
        readonly PivotGridControl grid;
        internal PivotGridData(PivotGridControl grid) { this.grid = grid; }

        internal DataTable Table { get; private set; }
        readonly List<DataRow> allRows = new List<DataRow>();

        /// <summary>Reads the rows of a DataView, DataTable or DataSet (its first table).</summary>
        internal void Bind(object source)
        {
            allRows.Clear();
            Table = null;
            if (source is DataSet ds && ds.Tables.Count > 0) source = ds.Tables[0];
            if (source is DataTable t) source = t.DefaultView;
            // Any other kind of source leaves no table and no rows here, whereas DevExpress can
            // also bind lists and other data-source objects.
            if (source is DataView v)
            {
                Table = v.Table;
                foreach (DataRowView rv in v) allRows.Add(rv.Row);
            }
        }

        internal object RawValue(PivotGridField f, DataRow r)
        {
            if (Table == null || string.IsNullOrEmpty(f.FieldName) || !Table.Columns.Contains(f.FieldName)) return null;
            var v = r[f.FieldName];
            return v == DBNull.Value ? null : v;
        }

        /// <summary>The value a row has for a field once the field's interval grouping is applied.</summary>
        internal object GroupValue(PivotGridField f, DataRow r)
        {
            var v = RawValue(f, r);
            if (v == null) return null;
            if (v is DateTime d)
            {
                switch (f.GroupInterval)
                {
                    case PivotGroupInterval.Date: return d.Date;
                    case PivotGroupInterval.DateDay: return d.Day;
                    case PivotGroupInterval.DateDayOfWeek: return d.DayOfWeek;
                    case PivotGroupInterval.DateMonth: return d.Month;
                    case PivotGroupInterval.DateQuarter: return (d.Month - 1) / 3 + 1;
                    case PivotGroupInterval.DateYear: return d.Year;
                }
            }
            // Date intervals not handled above, such as week or hour, and numeric range grouping
            // fall through to the raw value here, whereas DevExpress groups by those intervals as
            // well.
            if (f.GroupInterval == PivotGroupInterval.Alphabetical)
            {
                var s = Convert.ToString(v, CultureInfo.CurrentCulture);
                return s.Length == 0 ? "" : s.Substring(0, 1).ToUpper(CultureInfo.CurrentCulture);
            }
            return v;
        }

        internal List<DataRow> FilteredRows()
        {
            var list = new List<DataRow>();
            foreach (var r in allRows)
            {
                bool keep = true;
                foreach (PivotGridField f in grid.Fields)
                    if (f.FilterValues.HasFilter && !f.FilterValues.Includes(GroupValue(f, r))) { keep = false; break; }
                if (keep) list.Add(r);
            }
            return list;
        }

        internal object[] GetUniqueValues(PivotGridField f)
        {
            var seen = new List<object>();
            foreach (var r in allRows)
            {
                var v = GroupValue(f, r);
                if (v != null && !seen.Contains(v)) seen.Add(v);
            }
            seen.Sort(CompareValues);
            return seen.ToArray();
        }

        static int CompareValues(object a, object b)
        {
            if (a == null) return b == null ? 0 : -1;
            if (b == null) return 1;
            if (a.GetType() == b.GetType() && a is IComparable c) return c.CompareTo(b);
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b));
            return string.Compare(Convert.ToString(a, CultureInfo.CurrentCulture), Convert.ToString(b, CultureInfo.CurrentCulture), StringComparison.CurrentCulture);
        }

        static bool IsNumber(object v) => v is byte || v is sbyte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong || v is float || v is double || v is decimal;

        /// <summary>Computes one summary of a field over rows.</summary>
        internal object Summarize(List<DataRow> rows, PivotGridField field, PivotSummaryType type, PivotCellInfo cell)
        {
            if (type == PivotSummaryType.Custom)
            {
                var e = new PivotGridCustomSummaryEventArgs(cell);
                grid.OnCustomSummary(e);
                return e.CustomValue;
            }
            int count = 0;
            var values = new List<decimal>();
            object min = null, max = null;
            foreach (var r in rows)
            {
                var v = RawValue(field, r);
                if (v == null) continue;
                count++;
                if (min == null || CompareValues(v, min) < 0) min = v;
                if (max == null || CompareValues(v, max) > 0) max = v;
                if (IsNumber(v)) values.Add(Convert.ToDecimal(v));
            }
            switch (type)
            {
                case PivotSummaryType.Count: return count;
                case PivotSummaryType.Min: return min;
                case PivotSummaryType.Max: return max;
            }
            if (values.Count == 0) return null;
            decimal sum = 0;
            foreach (var d in values) sum += d;
            if (type == PivotSummaryType.Sum) return sum;
            decimal avg = sum / values.Count;
            if (type == PivotSummaryType.Average) return avg;
            decimal sq = 0;
            foreach (var d in values) sq += (d - avg) * (d - avg);
            if (type == PivotSummaryType.StdDevp) return (decimal)Math.Sqrt((double)(sq / values.Count));
            // Var is the sample variance, so it needs two values.
            if (values.Count < 2) return null;
            return sq / (values.Count - 1);
        }

        internal class Node
        {
            public object Value;
            public string Label = "";
            public bool IsOthers;
            public int Level = -1;
            public PivotGridField Field;
            public Node Parent;
            public List<DataRow> Rows = new List<DataRow>();
            public HashSet<DataRow> RowSet;
            public List<Node> Children = new List<Node>();
            public string Key => Parent == null ? "" : Parent.Key + "\u0001" + Label;
        }

        /// <summary>Builds the value tree of an axis: grouping, ordering, top values and "Others".</summary>
        internal Node BuildTree(List<DataRow> rows, List<PivotGridField> fields)
        {
            var root = new Node { Rows = rows };
            Split(root, fields, 0);
            return root;
        }

        void Split(Node node, List<PivotGridField> fields, int level)
        {
            node.RowSet = new HashSet<DataRow>(node.Rows);
            if (level >= fields.Count) return;
            var f = fields[level];
            var byValue = new List<Node>();
            var index = new Dictionary<object, Node>();
            Node nullNode = null;
            foreach (var r in node.Rows)
            {
                var v = GroupValue(f, r);
                Node child;
                if (v == null) { if (nullNode == null) { nullNode = new Node(); byValue.Add(nullNode); } child = nullNode; }
                else if (!index.TryGetValue(v, out child)) { child = new Node { Value = v }; index[v] = child; byValue.Add(child); }
                child.Rows.Add(r);
            }
            var sortBy = f.SortBySummaryInfo.Field;
            if (sortBy != null)
            {
                var totals = new Dictionary<Node, object>();
                foreach (var c in byValue) totals[c] = Summarize(c.Rows, sortBy, sortBy.SummaryType == PivotSummaryType.Custom ? PivotSummaryType.Sum : sortBy.SummaryType, null);
                byValue.Sort((a, b) => CompareValues(totals[a], totals[b]));
            }
            else byValue.Sort((a, b) => CompareValues(a.Value, b.Value));
            if (f.SortOrder == PivotSortOrder.Descending) byValue.Reverse();
            if (f.TopValueCount > 0 && byValue.Count > f.TopValueCount)
            {
                var rest = byValue.GetRange(f.TopValueCount, byValue.Count - f.TopValueCount);
                byValue = byValue.GetRange(0, f.TopValueCount);
                if (f.TopValueShowOthers)
                {
                    var others = new Node { IsOthers = true };
                    foreach (var c in rest) others.Rows.AddRange(c.Rows);
                    byValue.Add(others);
                }
            }
            foreach (var c in byValue)
            {
                c.Parent = node;
                c.Level = level;
                c.Field = f;
                // The "Others" label, like the "Total" and "Grand Total" texts used below, is
                // fixed English text in this stub; DevExpress takes these captions from its
                // localizer.
                c.Label = c.IsOthers ? "Others" : f.ValueFormat.Format(c.Value);
                node.Children.Add(c);
                Split(c, fields, level + 1);
            }
        }

        internal enum EntryKind { Value, Total, CustomTotal, GrandTotal }

        internal class Entry
        {
            public Node Node;
            public EntryKind Kind;
            public PivotSummaryType CustomType;
            public string[] Path;
        }

        /// <summary>The entries an axis shows, in order: values, totals after their groups, then the grand total.</summary>
        internal List<Entry> Entries(Node root, int depth, HashSet<string> collapsed, bool showTotals, bool showGrandTotal)
        {
            var list = new List<Entry>();
            if (depth == 0) { list.Add(new Entry { Node = root, Kind = EntryKind.GrandTotal, Path = new string[0] }); return list; }
            Walk(root, depth, collapsed, showTotals, list);
            bool single = root.Children.Count == 1 && !grid.OptionsView.ShowGrandTotalsForSingleValues;
            if (showGrandTotal && !single) list.Add(new Entry { Node = root, Kind = EntryKind.GrandTotal, Path = new string[] { "Grand Total" } });
            return list;
        }

        void Walk(Node node, int depth, HashSet<string> collapsed, bool showTotals, List<Entry> list)
        {
            foreach (var c in node.Children)
            {
                var path = PathOf(c);
                bool last = c.Level == depth - 1;
                if (last) { list.Add(new Entry { Node = c, Kind = EntryKind.Value, Path = path }); continue; }
                if (collapsed.Contains(c.Key)) { list.Add(new Entry { Node = c, Kind = EntryKind.Total, Path = path }); continue; }
                Walk(c, depth, collapsed, showTotals, list);
                bool single = c.Children.Count == 1 && !grid.OptionsView.ShowTotalsForSingleValues;
                if (c.Field.TotalsVisibility == PivotTotalsVisibility.CustomTotals && c.Field.CustomTotals.Count > 0)
                {
                    foreach (PivotSummaryType t in c.Field.CustomTotals)
                        list.Add(new Entry { Node = c, Kind = EntryKind.CustomTotal, CustomType = t, Path = TotalPath(path, c.Label + " " + t) });
                }
                else if (showTotals && !single && c.Field.TotalsVisibility != PivotTotalsVisibility.None)
                    list.Add(new Entry { Node = c, Kind = EntryKind.Total, Path = TotalPath(path, c.Label + " Total") });
            }
        }

        static string[] PathOf(Node n)
        {
            var p = new List<string>();
            for (var x = n; x != null && x.Parent != null; x = x.Parent) p.Insert(0, x.Label);
            return p.ToArray();
        }

        static string[] TotalPath(string[] path, string last)
        {
            var p = (string[])path.Clone();
            p[p.Length - 1] = last;
            return p;
        }

        /// <summary>Lays the whole pivot table out: header texts, row labels and computed cells.</summary>
        internal PivotViewInfo Calculate(HashSet<string> collapsedRows, HashSet<string> collapsedColumns)
        {
            var view = new PivotViewInfo();
            var rowFields = grid.Fields.InArea(PivotArea.RowArea);
            var colFields = grid.Fields.InArea(PivotArea.ColumnArea);
            var dataFields = grid.Fields.InArea(PivotArea.DataArea);
            var rows = FilteredRows();
            var rowRoot = BuildTree(rows, rowFields);
            var colRoot = BuildTree(rows, colFields);
            var rowEntries = Entries(rowRoot, rowFields.Count, collapsedRows, grid.OptionsView.ShowRowTotals, grid.OptionsView.ShowRowGrandTotals);
            // Column grand totals are always passed as shown here, whereas DevExpress lets
            // OptionsView.ShowColumnGrandTotals turn them off.
            var colEntries = Entries(colRoot, colFields.Count, collapsedColumns, grid.OptionsView.ShowColumnTotals, true);
            if (dataFields.Count == 0) dataFields.Add(null);

            view.RowHeaderCount = Math.Max(1, rowFields.Count);
            for (int i = 0; i < view.RowHeaderCount; i++) view.Headers.Add(i < rowFields.Count ? rowFields[i].ToString() : "");
            // Data fields are always laid across the columns here, whereas DevExpress can also
            // place them along the rows through OptionsDataField.Area.
            foreach (var ce in colEntries)
                foreach (var df in dataFields)
                {
                    var parts = new List<string>(ce.Path);
                    if (df != null && (dataFields.Count > 1 || parts.Count == 0)) parts.Add(df.ToString());
                    if (parts.Count == 0) parts.Add("Grand Total");
                    view.Headers.Add(string.Join(" | ", parts));
                }

            foreach (var re in rowEntries)
            {
                var line = new PivotViewRow(view.Headers.Count) { IsTotal = re.Kind != EntryKind.Value };
                if (re.Kind == EntryKind.GrandTotal) line.Texts[0] = "Grand Total";
                else for (int i = 0; i < re.Path.Length; i++) line.Texts[i] = re.Path[i];
                int col = view.RowHeaderCount;
                var previous = new Dictionary<PivotGridField, object>();
                foreach (var ce in colEntries)
                    foreach (var df in dataFields)
                    {
                        if (df != null) line.Cells[col] = Cell(re, ce, df, previous);
                        line.Texts[col] = df == null ? "" : df.CellFormat.Format(line.Cells[col].Value);
                        col++;
                    }
                view.Rows.Add(line);
            }
            return view;
        }

        PivotCellInfo Cell(Entry re, Entry ce, PivotGridField df, Dictionary<PivotGridField, object> previous)
        {
            var small = re.Node.Rows.Count <= ce.Node.Rows.Count ? re.Node : ce.Node;
            var other = small == re.Node ? ce.Node : re.Node;
            var rows = new List<DataRow>();
            foreach (var r in small.Rows) if (other.RowSet.Contains(r)) rows.Add(r);
            var cell = new PivotCellInfo
            {
                DataField = df,
                Rows = rows,
                Table = Table,
                IsGrandTotal = re.Kind == EntryKind.GrandTotal || ce.Kind == EntryKind.GrandTotal,
                IsTotal = re.Kind == EntryKind.Total || ce.Kind == EntryKind.Total,
                IsCustomTotal = re.Kind == EntryKind.CustomTotal || ce.Kind == EntryKind.CustomTotal,
            };
            cell.SummaryType = re.Kind == EntryKind.CustomTotal ? re.CustomType : ce.Kind == EntryKind.CustomTotal ? ce.CustomType : df.SummaryType;
            object value = Summarize(rows, df, cell.SummaryType, cell);
            if (df.SummaryVariation != PivotSummaryVariation.None && ce.Kind == EntryKind.Value)
            {
                // The variation compares with the previous column of the same row.
                previous.TryGetValue(df, out var prev);
                previous[df] = value;
                value = Variation(prev, value, df.SummaryVariation);
            }
            cell.Value = value;
            grid.ApplyFormatConditions(cell);
            return cell;
        }

        static object Variation(object prev, object value, PivotSummaryVariation kind)
        {
            if (prev == null || value == null || !IsNumber(prev) || !IsNumber(value)) return null;
            decimal p = Convert.ToDecimal(prev), v = Convert.ToDecimal(value);
            if (kind == PivotSummaryVariation.Absolute) return v - p;
            if (p == 0) return null;
            return (v - p) / p;
        }
    }
}
