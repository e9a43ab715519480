// Stand-in for the grid/printing library: the comparison a pivot style condition makes.
namespace DevExpress.XtraPivotGrid
{
    public partial class PivotGridStyleFormatCondition
    {
        public DevExpress.XtraGrid.FormatConditionEnum Condition { get; set; }

        partial void GetConditionName(ref string name) { name = Condition.ToString(); }
    }
}
