// Stand-in for the grid/printing library: the areas of a pivot grid a field can sit in.
namespace DevExpress.XtraPivotGrid
{
    // The order gives row 0, column 1, filter 2, data 3, so "area + 1" is the 1..4 code the caller stores.
    public enum PivotArea
    {
        RowArea,
        ColumnArea,
        FilterArea,
        DataArea
    }

    public enum PivotDataArea
    {
        None,
        ColumnArea,
        RowArea
    }
}
