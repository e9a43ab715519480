/*
 * Reads and maintains the saved-query metadata store named by the ConnectionString application
 * setting. Query records live in query_info_master, and their column descriptions live in
 * query_columns, keyed by qc_query_id. UpdateQueryColumns runs a saved query on its own data
 * source to read the result schema, then records any column names not yet stored. AddCalculatedCol
 * adds user-named columns marked 'C' against a report query. Each method builds its own
 * connection, so instances hold no state.
 */
using System;
using System.Configuration;

using System.Data;
using System.Data.OleDb;

public class SysData
{
	public SysData()
	{
	}

  /// <summary>
  /// Reads the setting on every call. A missing ConnectionString key yields null.
  /// </summary>
  public static string GetConnectionString() {
		return ConfigurationSettings.AppSettings["ConnectionString"];    
  }

	public DataSet GetQueries() {
		DataSet ds = new DataSet();
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter qd = new OleDbDataAdapter("SELECT * FROM query_info_master ORDER BY qi_name", conn);

		qd.Fill(ds,"SysQueries");
		return ds;
	}

  /// <summary>
  /// Returns the first matching qi_id, or 0 for an unknown name, whereas the web service's
  /// GetQueryID uses -1. The (int) cast needs qi_id to come back as a 32-bit integer.
  /// </summary>
  public int GetQueryIdByName(string QueryName) {
    //Given the query name, find the query's ID
		DataSet ds = new DataSet();
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter qd = new OleDbDataAdapter("SELECT qi_id FROM query_info_master WHERE qi_name=?", conn);
    qd.SelectCommand.Parameters.Add("@qi_name", OleDbType.VarChar).Value = QueryName == null ? "" : QueryName;

		qd.Fill(ds,"SysQueries");

    if (ds.Tables[0].Rows.Count > 0)
      return (int) ds.Tables[0].Rows[0]["qi_id"];
    else
      return 0;
	}

  /// <summary>
  /// The ID arrives as a string and is bound as VarChar, so the data source handles the comparison
  /// with qi_id. No match returns an empty string.
  /// </summary>
  public string GetQueryNameById(string QueryID) {
    //Given the query ID, find the query's name
		DataSet ds = new DataSet();
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter qd = new OleDbDataAdapter("SELECT qi_name FROM query_info_master WHERE qi_id=?", conn);
    qd.SelectCommand.Parameters.Add("@qi_id", OleDbType.VarChar).Value = QueryID == null ? "" : QueryID;

		qd.Fill(ds,"SysQueries");

    if (ds.Tables[0].Rows.Count > 0)
      return ds.Tables[0].Rows[0]["qi_name"].ToString();
    else
      return "";
	}

  /// <summary>
  /// Links the two tables through the QueryFields relation, so each SysQueries row can reach its
  /// columns with GetChildRows. Relations.Add also adds a constraint that each child key has a
  /// parent. The subquery filters out columns of deleted queries, which would otherwise make it
  /// throw.
  /// </summary>
  public DataSet GetQueriesWithColumns() {
		DataSet ds = new DataSet();
    
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter q1 = new OleDbDataAdapter("SELECT * FROM query_info_master ORDER BY qi_name", conn);
		OleDbDataAdapter q2 = new OleDbDataAdapter("SELECT * FROM query_columns WHERE qc_query_id in (SELECT qi_id FROM query_info_master) ORDER BY qc_query_id", conn);
    
		q1.Fill(ds,"SysQueries");
		q2.Fill(ds,"SysQueryCols");

		DataColumn parentColumn = ds.Tables[0].Columns["qi_id"];
		DataColumn childColumn = ds.Tables[1].Columns["qc_query_id"];
		ds.Relations.Add("QueryFields", parentColumn, childColumn);

    return ds;
  }

  /// <summary>
  /// Finds the query behind report query RepQueryID, then inserts a calculated column tied to both
  /// that query and the report, and returns the new identity. If RepQueryID has no row,
  /// ExecuteScalar returns null and the (int) cast throws.
  /// </summary>
  public int AddCalculatedCol(int ReportID,int RepQueryID,string CalcFieldName) {
    // Add Calculated Column
    int colId=0;
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
    conn.Open();
		OleDbCommand cmd = new OleDbCommand();
    cmd.Connection = conn;
    cmd.CommandText = "SELECT rq_query_id FROM report_queries WHERE rq_id="+RepQueryID.ToString();    
    int qid = (int) cmd.ExecuteScalar();

    // The eight parameters fill the eight ? markers by position. Their names are only labels.
    cmd.CommandText = "INSERT INTO query_columns (qc_query_id,qc_name,qc_length,qc_type,qc_title,qc_column_type,qc_rq_id,qc_report_id) VALUES (?,?,?,?,?,?,?,?);"+
    "SELECT @@IDENTITY FROM query_columns";

    cmd.Parameters.Clear();
    cmd.Parameters.Add("qc_query_id", OleDbType.Integer).Value = qid;
    cmd.Parameters.Add("qc_name", OleDbType.VarChar, 100).Value = CalcFieldName;
    cmd.Parameters.Add("qc_length", OleDbType.Integer).Value = 0;
    cmd.Parameters.Add("qc_type", OleDbType.VarChar, 100).Value = "Calculated";
    cmd.Parameters.Add("qc_title", OleDbType.VarChar, 100).Value = CalcFieldName;
    cmd.Parameters.Add("qc_column_type", OleDbType.Char, 1).Value = 'C';
    cmd.Parameters.Add("qc_rq_id", OleDbType.Integer).Value = RepQueryID;
    cmd.Parameters.Add("qc_report_id", OleDbType.Integer).Value = ReportID;

    colId = Convert.ToInt32(cmd.ExecuteScalar());

    conn.Close();
    return colId;
	}

  /// <summary>
  /// Returns the number of columns in the saved query's result, including ones already recorded, or
  /// 0 for an unknown QueryID. Names already stored are skipped, so a rerun adds only new columns
  /// and leaves existing rows unchanged.
  /// </summary>
  public int UpdateQueryColumns(int QueryID) {
    // Some code from  http://www.c-sharpcorner.com/Code/2002/Aug/Obtaining_Column_Metadata.asp
  	DataSet ds = new DataSet();
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter qd = new OleDbDataAdapter("SELECT * FROM query_info_master WHERE qi_id=" + QueryID.ToString(), conn);
    int numRows = qd.Fill(ds,"SysQueries");

    if (numRows <= 0)
      return 0;

    DataTable dtQueries = ds.Tables["SysQueries"];
    string connStr = dtQueries.Rows[0]["qi_connection"].ToString();
    string queryStr = dtQueries.Rows[0]["qi_query"].ToString();

    OleDbConnection conn1 = new OleDbConnection(connStr);

    conn1.Open();
    
    OleDbCommand cmd = new OleDbCommand(queryStr,conn1);
    
    OleDbDataReader rdr = cmd.ExecuteReader();

    DataTable tbl = rdr.GetSchemaTable();

    conn1.Close();

    conn.Open();
    cmd = new OleDbCommand();
    cmd.Connection = conn;

    for (int i=0;i < tbl.Rows.Count;i++) {
      DataRow row = tbl.Rows[i];

      cmd.CommandText = "SELECT count(*) FROM query_columns WHERE qc_query_id=" + QueryID + " AND qc_name=?";
      cmd.Parameters.Clear();
      cmd.Parameters.Add("qc_name", OleDbType.VarChar, 100).Value = row["ColumnName"];
      int qCnt = (int) cmd.ExecuteScalar();

      if (qCnt <= 0) {
       // 'D' is written directly, marking columns taken from the query result, as against the 'C'
       // that AddCalculatedCol writes.
       cmd.CommandText = "INSERT INTO query_columns (qc_query_id,qc_name,qc_length,qc_base_table,qc_base_column,qc_type,qc_title,qc_column_type) VALUES (?,?,?,?,?,?,?,'D')";

      cmd.Parameters.Clear();
      cmd.Parameters.Add("qc_query_id", OleDbType.Integer).Value = QueryID;
      cmd.Parameters.Add("qc_name", OleDbType.VarChar, 100).Value = row["ColumnName"];
      cmd.Parameters.Add("qc_length", OleDbType.Integer).Value = row["ColumnSize"];
      cmd.Parameters.Add("qc_base_table", OleDbType.VarChar,100).Value = row["BaseTableName"].ToString();
      cmd.Parameters.Add("qc_base_column", OleDbType.VarChar,100).Value = row["BaseColumnName"].ToString();
      // Strips the namespace prefix, so System.Int32 is stored as Int32.
      cmd.Parameters.Add("qc_type", OleDbType.VarChar, 100).Value = row["DataType"].ToString().Replace("System.","");
      cmd.Parameters.Add("qc_title", OleDbType.VarChar, 100).Value = row["ColumnName"];

      cmd.ExecuteNonQuery();

      }
      

    }

    conn.Close();
   
    return tbl.Rows.Count;
	}

  public System.Data.DataSet GetQueryColumns(int QueryID) {

		DataSet ds = new DataSet();
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter qd = new OleDbDataAdapter("SELECT * FROM query_columns WHERE qc_query_id=" + QueryID.ToString(), conn);

		qd.Fill(ds,"QueryCols");

    return ds;
  
  }
  
  /// <summary>
  /// Returns only the calculated ('C') columns attached to both this report and this report query.
  /// </summary>
  public System.Data.DataSet GetQueryCalcColumns(int ReportID,int RepQueryID) {

		DataSet ds = new DataSet();
		OleDbConnection conn = new OleDbConnection(ConfigurationSettings.AppSettings["ConnectionString"]);
		OleDbDataAdapter qd = new OleDbDataAdapter("SELECT * FROM query_columns WHERE qc_column_type='C' AND qc_rq_id=" + RepQueryID.ToString() + " AND qc_report_id=" + ReportID.ToString(), conn);

		qd.Fill(ds,"QueryCols");

    return ds;
  
  }
  
}
