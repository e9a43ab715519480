// Stand-in for the grid/printing library: how a pivot field's values are grouped before they are totalled.
namespace DevExpress.XtraPivotGrid
{
    public enum PivotGroupInterval
    {
        Default,
        Date,
        DateDay,
        DateDayOfWeek,
        DateMonth,
        DateQuarter,
        DateYear,
        Alphabetical
    }
}
