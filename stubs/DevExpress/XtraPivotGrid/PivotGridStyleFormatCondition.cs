// Stand-in for the grid/printing library: a pivot grid's conditional cell style and the grid's list of them.
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace DevExpress.XtraPivotGrid
{
    public partial class PivotGridStyleFormatCondition
    {
        public PivotGridField Field { get; set; }

        /// <summary>The Name of the field the condition applies to.</summary>
        public string FieldName => Field == null ? "" : Field.Name;

        public object Value1 { get; set; }
        public object Value2 { get; set; }
        public bool ApplyToCell { get; set; } = true;
        public bool ApplyToGrandTotalCell { get; set; } = true;
        public bool ApplyToTotalCell { get; set; } = true;
        public bool ApplyToCustomTotalCell { get; set; } = true;
        public PivotConditionAppearance Appearance { get; } = new PivotConditionAppearance();

        partial void GetConditionName(ref string name);

        /// <summary>Whether a cell value meets the condition (Equal, NotEqual, Between, NotBetween, Less, Greater, LessOrEqual, GreaterOrEqual).</summary>
        internal bool Matches(object value)
        {
            string name = "";
            GetConditionName(ref name);
            if (value == null || value == System.DBNull.Value) return false;
            int c1 = Compare(value, Value1), c2 = Compare(value, Value2);
            switch (name)
            {
                case "Equal": return c1 == 0;
                case "NotEqual": return c1 != 0;
                case "Between": return c1 >= 0 && c2 <= 0;
                case "NotBetween": return c1 < 0 || c2 > 0;
                case "Less": return c1 < 0;
                case "Greater": return c1 > 0;
                case "LessOrEqual": return c1 <= 0;
                case "GreaterOrEqual": return c1 >= 0;
            }
            // Any other condition, Expression among them, gives false here; DevExpress evaluates
            // the condition's expression text for Expression.
            return false;
        }

        static int Compare(object a, object b)
        {
            if (b == null || b == System.DBNull.Value) return 1;
            decimal x, y;
            var inv = System.Globalization.CultureInfo.InvariantCulture;
            if (decimal.TryParse(System.Convert.ToString(a, inv), System.Globalization.NumberStyles.Float, inv, out x)
                && decimal.TryParse(System.Convert.ToString(b, inv), System.Globalization.NumberStyles.Float, inv, out y))
                return x.CompareTo(y);
            return string.Compare(System.Convert.ToString(a, inv), System.Convert.ToString(b, inv), System.StringComparison.CurrentCulture);
        }
    }

    public class PivotConditionAppearance
    {
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
    }

    public class PivotGridFormatConditionCollection : IEnumerable
    {
        readonly List<PivotGridStyleFormatCondition> items = new List<PivotGridStyleFormatCondition>();
        readonly PivotGridControl grid;
        internal PivotGridFormatConditionCollection(PivotGridControl grid) { this.grid = grid; }

        public int Count => items.Count;
        public PivotGridStyleFormatCondition this[int index] => items[index];
        public void Add(PivotGridStyleFormatCondition condition) { items.Add(condition); grid.LayoutChanged(); }
        public void Remove(PivotGridStyleFormatCondition condition) { items.Remove(condition); grid.LayoutChanged(); }
        public void Clear() { items.Clear(); grid.LayoutChanged(); }
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }
}
