// Stand-in for the grid/printing library: the source rows behind a pivot cell, bindable to a grid.
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;

namespace DevExpress.XtraPivotGrid
{
    public class PivotDrillDownDataSource : IListSource
    {
        readonly List<DataRow> rows;
        readonly DataTable table;
        internal PivotDrillDownDataSource(List<DataRow> rows, DataTable table) { this.rows = rows; this.table = table; }

        public int RowCount => rows.Count;
        public PivotDrillDownDataRow this[int index] => new PivotDrillDownDataRow(rows[index]);

        bool IListSource.ContainsListCollection => false;

        IList IListSource.GetList()
        {
            var copy = table.Clone();
            foreach (var r in rows) copy.ImportRow(r);
            return ((IListSource)copy).GetList();
        }
    }

    public class PivotDrillDownDataRow
    {
        readonly DataRow row;
        internal PivotDrillDownDataRow(DataRow row) { this.row = row; }
        public object this[PivotGridField field] => row[field.FieldName];
    }
}
