// Stand-in for the grid/printing library: the view and data-field options of a pivot grid.
namespace DevExpress.XtraPivotGrid
{
    public class PivotGridOptionsView
    {
        readonly PivotGridControl grid;
        bool columnTotals = true, columnHeaders = true, dataHeaders = true, filterHeaders = true, rowGrandTotals = true,
            rowTotals = true, totalsForSingleValues, grandTotalsForSingleValues = true, rowHeaders = true;
        internal PivotGridOptionsView(PivotGridControl grid) { this.grid = grid; }

        bool Set(ref bool f, bool v) { f = v; grid.LayoutChanged(); return v; }
        public bool ShowColumnTotals { get => columnTotals; set => Set(ref columnTotals, value); }
        public bool ShowColumnHeaders { get => columnHeaders; set => Set(ref columnHeaders, value); }
        public bool ShowDataHeaders { get => dataHeaders; set => Set(ref dataHeaders, value); }
        public bool ShowFilterHeaders { get => filterHeaders; set => Set(ref filterHeaders, value); }
        public bool ShowRowGrandTotals { get => rowGrandTotals; set => Set(ref rowGrandTotals, value); }
        public bool ShowRowTotals { get => rowTotals; set => Set(ref rowTotals, value); }
        public bool ShowTotalsForSingleValues { get => totalsForSingleValues; set => Set(ref totalsForSingleValues, value); }
        public bool ShowGrandTotalsForSingleValues { get => grandTotalsForSingleValues; set => Set(ref grandTotalsForSingleValues, value); }
        public bool ShowRowHeaders { get => rowHeaders; set => Set(ref rowHeaders, value); }
    }

    public class PivotGridOptionsDataField
    {
        public PivotDataArea Area { get; set; } = PivotDataArea.None;
    }
}
