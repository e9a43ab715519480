// Stand-in for the grid/printing library: the summary kinds a pivot data field can compute.
namespace DevExpress.Data.PivotGrid
{
    public enum PivotSummaryType
    {
        Count,
        Sum,
        Min,
        Max,
        Average,
        StdDevp,
        Var,
        Custom
    }
}
