// Stand-in for the grid/printing library: the pivot grid's event arguments and handler types.
using System;
using DevExpress.XtraPivotGrid.Data;

namespace DevExpress.XtraPivotGrid
{
    public delegate void PivotFieldEventHandler(object sender, PivotFieldEventArgs e);
    public delegate void PivotCellEventHandler(object sender, PivotCellEventArgs e);
    public delegate void PivotGridCustomSummaryEventHandler(object sender, PivotGridCustomSummaryEventArgs e);

    public class PivotFieldEventArgs : EventArgs
    {
        public PivotFieldEventArgs(PivotGridField field) { Field = field; }
        public PivotGridField Field { get; }
    }

    /// <summary>
    /// DevExpress cell arguments also expose the cell's value, data field and position; this stub
    /// offers only the drill-down rows.
    /// </summary>
    public class PivotCellEventArgs : EventArgs
    {
        readonly PivotCellInfo cell;
        internal PivotCellEventArgs(PivotCellInfo cell) { this.cell = cell; }
        /// <summary>The source rows behind the cell.</summary>
        public PivotDrillDownDataSource CreateDrillDownDataSource() => new PivotDrillDownDataSource(cell.Rows, cell.Table);
    }

    public class PivotGridCustomSummaryEventArgs : EventArgs
    {
        readonly PivotCellInfo cell;
        internal PivotGridCustomSummaryEventArgs(PivotCellInfo cell) { this.cell = cell; }
        public PivotGridField DataField => cell.DataField;
        public object CustomValue { get; set; }
        public PivotDrillDownDataSource CreateDrillDownDataSource() => new PivotDrillDownDataSource(cell.Rows, cell.Table);
    }
}
