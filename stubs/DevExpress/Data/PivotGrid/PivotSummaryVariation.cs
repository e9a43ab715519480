// Stand-in for the grid/printing library: how a pivot data field shows the change from the previous column.
namespace DevExpress.Data.PivotGrid
{
    public enum PivotSummaryVariation
    {
        None,
        Absolute,
        Percent
    }
}
