/*
 * Creates a data set holding one RptColumn table whose ten typed columns are declared in the
 * constructor. The table starts with no rows.
 */
using System.Data;

namespace Cube
{
	/// <summary>Typed data set of the report's pivot columns (RptColumn rows).</summary>
	public class DataSet1 : DataSet
	{
		public DataSet1()
		{
			DataSetName = "DataSet1";
			// Tables.Add creates the table and returns it, so every column added below belongs to
			// RptColumn, in this order.
			DataTable t = Tables.Add("RptColumn");
			t.Columns.Add("RptId", typeof(string));
			t.Columns.Add("RptLevelId", typeof(string));
			t.Columns.Add("RptColId", typeof(int));
			t.Columns.Add("DomainID", typeof(int));
			t.Columns.Add("ColName", typeof(string));
			t.Columns.Add("ColCaption", typeof(string));
			t.Columns.Add("smyFieldNm", typeof(string));
			t.Columns.Add("ColumnType", typeof(string));
			t.Columns.Add("IsPivot", typeof(bool));
			t.Columns.Add("PivotArea", typeof(int));
		}
	}
}
