/*
 * Creates a data set holding one TempColumn table of ten typed columns. Compared with RptColumn,
 * it has no ColumnType column and adds SummaryVariationType.
 */
using System.Data;

namespace Cube
{
	/// <summary>Typed data set of the new RptColumn rows written for variation fields (TempColumn).</summary>
	public class DataSet2 : DataSet
	{
		public DataSet2()
		{
			DataSetName = "DataSet2";
			DataTable t = Tables.Add("TempColumn");
			// Most names here are lower case. DataTable name lookups fall back to a
			// case-insensitive match, so a lookup by "RptId" still finds rptid.
			t.Columns.Add("rptid", typeof(string));
			t.Columns.Add("rptLevelId", typeof(string));
			t.Columns.Add("rptcolid", typeof(int));
			t.Columns.Add("domainid", typeof(int));
			t.Columns.Add("colname", typeof(string));
			t.Columns.Add("colcaption", typeof(string));
			t.Columns.Add("smyfieldnm", typeof(string));
			t.Columns.Add("ispivot", typeof(bool));
			t.Columns.Add("PivotArea", typeof(int));
			t.Columns.Add("SummaryVariationType", typeof(int));
		}
	}
}
