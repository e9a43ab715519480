// Stand-in for the grid/printing library: which totals a pivot row or column field shows.
namespace DevExpress.XtraPivotGrid
{
    public enum PivotTotalsVisibility
    {
        AutomaticTotals,
        CustomTotals,
        None
    }
}
