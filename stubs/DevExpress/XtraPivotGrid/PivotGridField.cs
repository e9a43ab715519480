// Stand-in for the grid/printing library: a pivot grid field (one source column placed in an area) and its option objects.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Data.PivotGrid;

namespace DevExpress.XtraPivotGrid
{
    public class PivotGridField : Component
    {
        PivotArea area = PivotArea.FilterArea;
        bool visible = true;
        string caption = "";
        PivotSummaryType summaryType = PivotSummaryType.Sum;
        PivotGroupInterval groupInterval;

        public PivotGridField()
        {
            CustomTotals = new PivotGridCustomTotalCollection(this);
            FilterValues = new PivotGridFieldFilterValues(this);
            SortBySummaryInfo = new PivotGridFieldSortBySummaryInfo(this);
            Appearance = new PivotGridFieldAppearances();
            ValueFormat = new PivotFieldFormatInfo();
            CellFormat = new PivotFieldFormatInfo();
            Width = 100;
        }

        public string Name { get; set; } = "";
        public string FieldName { get; set; } = "";
        public PivotGridControl PivotGrid { get; internal set; }
        public PivotGridGroup Group { get; internal set; }
        public int Width { get; set; }
        public PivotGridCustomTotalCollection CustomTotals { get; }
        public PivotGridFieldFilterValues FilterValues { get; }
        public PivotGridFieldSortBySummaryInfo SortBySummaryInfo { get; }
        public PivotGridFieldAppearances Appearance { get; }
        public PivotFieldFormatInfo ValueFormat { get; }
        public PivotFieldFormatInfo CellFormat { get; }

        public string Caption { get => caption; set { caption = value ?? ""; Changed(); } }
        public bool Visible { get => visible; set { visible = value; Changed(); } }
        public int AreaIndex { get; set; } = -1;

        public PivotArea Area
        {
            get => area;
            set
            {
                if (area == value) return;
                area = value;
                // A moved field goes to the end of its new area.
                if (PivotGrid != null) AreaIndex = PivotGrid.Fields.NextAreaIndex(value, this);
                Changed();
                PivotGrid?.OnFieldAreaChanged(this);
            }
        }

        public PivotSummaryType SummaryType { get => summaryType; set { summaryType = value; Changed(); } }
        PivotSummaryVariation summaryVariation;
        PivotTotalsVisibility totalsVisibility;
        int topValueCount;
        bool topValueShowOthers;
        PivotSortOrder sortOrder;
        public PivotSummaryVariation SummaryVariation { get => summaryVariation; set { summaryVariation = value; Changed(); } }
        public PivotTotalsVisibility TotalsVisibility { get => totalsVisibility; set { totalsVisibility = value; Changed(); } }
        public PivotGroupInterval GroupInterval { get => groupInterval; set { groupInterval = value; Changed(); } }
        public int TopValueCount { get => topValueCount; set { topValueCount = value; Changed(); } }
        public bool TopValueShowOthers { get => topValueShowOthers; set { topValueShowOthers = value; Changed(); } }
        public PivotSortOrder SortOrder { get => sortOrder; set { sortOrder = value; Changed(); } }

        internal void Changed() => PivotGrid?.LayoutChanged();

        /// <summary>Widens the field to its caption.</summary>
        public void BestFit()
        {
            // Only the caption text is measured here, plus 20, and the field is never made
            // narrower; in DevExpress BestFit sizes the field to the full content of its columns,
            // values included, and can shrink it.
            Width = Math.Max(Width, TextWidth(ToString()) + 20);
            Changed();
        }

        static int TextWidth(string s)
        {
            using (var f = new Font("Tahoma", 8.25f))
                return System.Windows.Forms.TextRenderer.MeasureText(s ?? "", f).Width;
        }

        /// <summary>The distinct values (after interval grouping) of this field in the bound rows, sorted.</summary>
        public object[] GetUniqueValues()
        {
            if (PivotGrid == null) return new object[0];
            return PivotGrid.Data.GetUniqueValues(this);
        }

        public override string ToString() => string.IsNullOrEmpty(Caption) ? FieldName : Caption;
    }

    public class PivotGridCustomTotalCollection : IEnumerable
    {
        readonly List<PivotSummaryType> items = new List<PivotSummaryType>();
        readonly PivotGridField owner;
        internal PivotGridCustomTotalCollection(PivotGridField owner) { this.owner = owner; }
        public int Count => items.Count;
        /// <summary>
        /// Add returns nothing and stores the summary type itself, so enumerating yields
        /// PivotSummaryType values; in DevExpress Add returns a new PivotGridCustomTotal and the
        /// collection enumerates those objects.
        /// </summary>
        public void Add(PivotSummaryType summaryType) { items.Add(summaryType); owner.Changed(); }
        public void RemoveAt(int index) { items.RemoveAt(index); owner.Changed(); }
        public void Clear() { items.Clear(); owner.Changed(); }
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    /// <summary>The values a field lets through; a field with none set lets every value through.</summary>
    public class PivotGridFieldFilterValues
    {
        readonly PivotGridField owner;
        object[] excluded = new object[0];
        internal PivotGridFieldFilterValues(PivotGridField owner) { this.owner = owner; }

        public bool HasFilter => excluded.Length > 0;
        /// <summary>
        /// This gives a copy and cannot be set, and neither can ValuesIncluded; in DevExpress both
        /// are settable and assigning one of them changes the filter.
        /// </summary>
        public object[] ValuesExcluded => (object[])excluded.Clone();
        public object[] ValuesIncluded
        {
            get
            {
                var all = owner.GetUniqueValues();
                var list = new List<object>();
                foreach (var v in all)
                    if (Array.IndexOf(excluded, v) < 0) list.Add(v);
                return list.ToArray();
            }
        }

        internal bool Includes(object value) => Array.IndexOf(excluded, value) < 0;

        internal void SetExcluded(object[] values)
        {
            excluded = values ?? new object[0];
            owner.Changed();
            owner.PivotGrid?.OnFieldFilterChanged(owner);
        }
    }

    public class PivotGridFieldSortBySummaryInfo
    {
        readonly PivotGridField owner;
        PivotGridField sortField;
        internal PivotGridFieldSortBySummaryInfo(PivotGridField owner) { this.owner = owner; }
        public PivotGridField Field { get => sortField; set { sortField = value; owner.Changed(); } }
    }

    public class PivotGridFieldAppearances
    {
        public PivotHeaderAppearance Header { get; } = new PivotHeaderAppearance();
    }

    public class PivotHeaderAppearance
    {
        public Font Font { get; set; } = new Font("Tahoma", 8.25f);
        public PivotAppearanceOptions Options { get; } = new PivotAppearanceOptions();
    }

    public class PivotAppearanceOptions
    {
        public bool UseFont { get; set; }
    }

    /// <summary>How a field's values or cells are turned into text.</summary>
    public partial class PivotFieldFormatInfo
    {
        public string FormatString { get; set; } = "";

        internal string Format(object value)
        {
            if (value == null || value == DBNull.Value) return "";
            // The format string is applied whenever it is set; DevExpress applies FormatString
            // only when FormatType is not None, and this stub has no FormatType.
            if (!string.IsNullOrEmpty(FormatString) && value is IFormattable f)
            {
                try { return f.ToString(FormatString, System.Globalization.CultureInfo.CurrentCulture); }
                catch (FormatException) { }
            }
            return Convert.ToString(value, System.Globalization.CultureInfo.CurrentCulture);
        }
    }
}
