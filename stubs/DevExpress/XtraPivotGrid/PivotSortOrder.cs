// Stand-in for the grid/printing library: the order of a pivot field's values.
namespace DevExpress.XtraPivotGrid
{
    public enum PivotSortOrder
    {
        Ascending,
        Descending
    }
}
