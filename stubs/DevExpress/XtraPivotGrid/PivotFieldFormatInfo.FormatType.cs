// Stand-in for the grid/printing library: the kind of format a pivot field applies.
namespace DevExpress.XtraPivotGrid
{
    public partial class PivotFieldFormatInfo
    {
        public DevExpress.Utils.FormatType FormatType { get; set; }
    }
}
