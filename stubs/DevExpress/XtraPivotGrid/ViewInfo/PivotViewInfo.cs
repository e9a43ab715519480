// Stand-in for the grid/printing library: the laid-out table a pivot grid shows, prints and exports.
using System.Collections.Generic;
using System.Drawing;
using DevExpress.XtraPivotGrid.Data;

namespace DevExpress.XtraPivotGrid.ViewInfo
{
    public class PivotViewInfo
    {
        /// <summary>How many leading columns hold row field values.</summary>
        public int RowHeaderCount { get; internal set; }
        public List<string> Headers { get; } = new List<string>();
        public List<PivotViewRow> Rows { get; } = new List<PivotViewRow>();
    }

    public class PivotViewRow
    {
        internal PivotViewRow(int width) { Texts = new string[width]; Cells = new PivotCellInfo[width]; }
        public string[] Texts { get; }
        public PivotCellInfo[] Cells { get; }
        public bool IsTotal { get; internal set; }
    }

    public class PivotCellStyle
    {
        public Color BackColor { get; internal set; } = Color.Empty;
        public Color ForeColor { get; internal set; } = Color.Empty;
    }
}
