/*
 * Exposes SOAP web methods that run SQL against an OLE DB connection the caller supplies, read
 * that source's schema, and maintain a metadata store of saved queries, domains, servers and
 * parameters. The metadata methods take their connection string from SysData.GetConnectionString,
 * while GetQueryResult, TestConnection, GetTablesinDB and GetColumnsInTable use the string passed
 * in. Every method builds its own connection or delegates to SysData, so calls share no state. The
 * name-based wrappers resolve a query ID through GetQueryID first, and its -1 for an unknown name
 * makes the ID-based callee return -1. Several methods catch OleDbException, close the connection
 * and rethrow a plain Exception that carries only the message.
 */
namespace QBWS {
	using System;
	using System.ComponentModel;
	using System.Data;
	using System.Web;
	using System.Web.Services;

using System.Data.OleDb;

	[WebService(Namespace="http://querybuilder.example/webservices/")]
	public class QBService : System.Web.Services.WebService
	{
		public QBService()
		{
			//CODEGEN: This call is required by the ASP.NET Web Services Designer
			InitializeComponent();
		}

		#region Component Designer generated code
		
		//Required by the Web Services Designer 
		private IContainer components = null;
		
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() 
        { 
        }
        
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) 
        { 
            if (disposing && components != null)
            { 
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

		/// <summary>
		/// Returns one page of the caller's query as a table named QueryRes. Fill opens and closes
		/// the connection itself, skips StartRow records and keeps up to MaxRows of them. For
		/// example, StartRow 20 with MaxRows 10 yields records 21 to 30, and MaxRows 0 yields every
		/// record after StartRow.
		/// </summary>
		[WebMethod]
		public DataSet GetQueryResult(string ConnectionStr, string StrSQL, int StartRow, int MaxRows) {
			OleDbConnection conn = new OleDbConnection(ConnectionStr);
      
			OleDbDataAdapter da = new OleDbDataAdapter(StrSQL, conn);

			DataSet ds = new DataSet();
			da.Fill(ds, StartRow, MaxRows,"QueryRes");

			return ds;
		}

    /// <summary>
    /// No table name is given, so Fill names the result table Table.
    /// </summary>
    [WebMethod]
		public DataSet GetDomains() {

			string ConnectionStr = SysData.GetConnectionString();
      string strSQL = "SELECT * FROM DomainMaster ORDER BY DomainName";

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbDataAdapter da = new OleDbDataAdapter(strSQL, conn);

			DataSet ds = new DataSet();
			da.Fill(ds);

			return ds;
		}

    /// <summary>
    /// The int is written into the SQL text as a number. A domain with no servers gives an empty
    /// table.
    /// </summary>
    [WebMethod]
		public DataSet GetDomainServers(int DomainId) {

			string ConnectionStr = SysData.GetConnectionString();
      string strSQL = "SELECT * FROM DataServer WHERE DomainID=" + DomainId.ToString() + " ORDER BY ServerName";

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbDataAdapter da = new OleDbDataAdapter(strSQL, conn);

			DataSet ds = new DataSet();
			da.Fill(ds);

			return ds;
		}

	    /// <summary>
	    /// Opening the connection is the test itself: a bad string or an unreachable source throws
	    /// from Open. On success the method returns the same combined tables-and-views list as
	    /// GetTablesinDB.
	    /// </summary>
	    [WebMethod]
	    public DataSet TestConnection(string ConnectionStr) {

	      OleDbConnection cnn = null;
	      DataTable tblTables = null;
	      DataTable tblViews = null;

	      cnn = new OleDbConnection(ConnectionStr);
	      cnn.Open();

	      // Use the DBSchema constant to fill the dt to get tables
	      tblTables = cnn.GetOleDbSchemaTable
	        (OleDbSchemaGuid.Tables, new object[] {null, null, null, "TABLE"});

	      // Use the DBSchema constant to fill the dt to get views
	      tblViews = cnn.GetOleDbSchemaTable
	        (OleDbSchemaGuid.Tables, new object[] {null, null, null, "VIEW"});

        //Merge the tables and views into tblTables
	      foreach (System.Data.DataRow v in tblViews.Rows) {
	        // Both lists come from the same Tables schema rowset, so their columns match and
	        // ImportRow can copy each view row across. TABLE_TYPE still tells tables and views
	        // apart.
	        tblTables.ImportRow(v);
	      }

        cnn.Close();

	      DataSet ds = new DataSet();
	      ds.Tables.Add(tblTables);
 
        return ds;
	    }
  	    
  /// <summary>
  /// The four restriction slots are catalog, schema, table name and table type. Only the last slot
  /// is set, first to TABLE and then to VIEW.
  /// </summary>
  [WebMethod]
    public DataSet GetTablesinDB(string ConnectionStr)
    {
      
      
      OleDbConnection cnn = null;
      DataTable tblTables = null;
      DataTable tblViews = null;
 
      cnn = new OleDbConnection(ConnectionStr);
      cnn.Open();

      // Use the DBSchema constant to fill the dt to get tables
      tblTables = cnn.GetOleDbSchemaTable
        (OleDbSchemaGuid.Tables, new object[] {null, null, null, "TABLE"});

      // Use the DBSchema constant to fill the dt to get views
      tblViews = cnn.GetOleDbSchemaTable
        (OleDbSchemaGuid.Tables, new object[] {null, null, null, "VIEW"});

      //Merge the tables and views into tblTables
      foreach (System.Data.DataRow v in tblViews.Rows) {
        tblTables.ImportRow(v);
      }

      cnn.Close();

      DataSet ds = new DataSet();
      ds.Tables.Add(tblTables);
      return ds;
    }
  
  /// <summary>
  /// The Columns schema rowset restricts by catalog, schema, table name and column name. Setting
  /// only slot 2 returns every column of TableName in any catalog or schema. A null TableName
  /// leaves the rowset unrestricted, and an unknown name gives an empty table.
  /// </summary>
  [WebMethod]
    public DataSet GetColumnsInTable(string ConnectionStr,string TableName) {  //assign appropriate values
      
      OleDbConnection conn = new OleDbConnection(ConnectionStr);
      string[] restrictions = {null,null,null,null};
      restrictions[2] = TableName;

      conn.Open();  //open the connection to the database
      
      //retrieve the schema
      DataTable schema = conn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns,restrictions);
      conn.Close();

      DataSet ds = new DataSet();
      ds.Tables.Add(schema);

      return ds;
    }

    [WebMethod]
		public DataSet GetQueryInfoList(string ServerID) {

			string ConnectionStr = SysData.GetConnectionString();
      string strSQL = "SELECT * from query_info_master WHERE ServerId=?";

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbDataAdapter da = new OleDbDataAdapter(strSQL, conn);
      da.SelectCommand.Parameters.Add("@ServerId",OleDbType.Integer).Value = ServerID;

			DataSet ds = new DataSet();
			da.Fill(ds);

			return ds;
		}
    /// <summary>
    /// A positive QueryInfoID selects by qi_id and ignores the name. Zero or a negative ID selects
    /// by qi_name instead, with null treated as an empty name. The LEFT JOIN keeps a query whose
    /// ServerId matches no DataServer row, leaving ServerConnStr null.
    /// </summary>
    [WebMethod]
		public DataSet LoadQueryInfo(int QueryInfoID,string  QueryInfoName ) {

			string ConnectionStr = SysData.GetConnectionString();
      string strSQL;
      
      if (QueryInfoID >0)
        strSQL = "SELECT query_info_master.*,DataServer.ServerConnStr from query_info_master LEFT JOIN DataServer ON (DataServer.ServerID=query_info_master.ServerId) WHERE qi_id=" + QueryInfoID.ToString();
      else
        strSQL = "SELECT query_info_master.*,DataServer.ServerConnStr from query_info_master LEFT JOIN DataServer ON (DataServer.ServerID=query_info_master.ServerId)  WHERE qi_name=?";


			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbDataAdapter da = new OleDbDataAdapter(strSQL, conn);
      // This must test the same condition that chose the SQL above, so that only the name query
      // gets its one parameter.
      if (QueryInfoID <= 0)
        da.SelectCommand.Parameters.Add("@qi_name",OleDbType.VarChar).Value = QueryInfoName == null ? "" : QueryInfoName;

			DataSet ds = new DataSet();
			da.Fill(ds);

			return ds;
		}
    
    /// <summary>
    /// ExecuteScalar reads the first column of the first row. If several rows share a name, the
    /// first one returned wins. No row gives null, which this method maps to -1.
    /// </summary>
    [WebMethod]
		public int GetQueryID(string QueryInfoName) {

			string ConnectionStr = SysData.GetConnectionString();
      int QueryID=-1;
      object ret;

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
      OleDbCommand cmd = new OleDbCommand();
      
      cmd.Connection = conn;
      conn.Open();

      cmd.CommandText = "SELECT qi_id from query_info_master WHERE qi_name=?";
      cmd.Parameters.Add("@qi_name",OleDbType.VarChar).Value = QueryInfoName == null ? "" : QueryInfoName;

      try {
           
        ret = cmd.ExecuteScalar();
        conn.Close();
        if (ret != null) {
          QueryID = Convert.ToInt32(ret);
        } else
          QueryID=-1;

      } catch (OleDbException ex)
      {
        conn.Close();
        QueryID=-1;
        // Callers receive only the provider message, not the OleDbException or its error
        // collection.
        throw new Exception(ex.Message);
      }

      return QueryID;
		}
    
    /// <summary>
    /// Returns the qi_id of the inserted or updated row, read by the SELECT appended to each
    /// statement. A positive QueryInfoID inserts a new row. Otherwise the name decides: a stored
    /// qi_name is updated in place and a new one is inserted. For example, ID 0 with a stored name
    /// updates that row and returns its qi_id.
    /// </summary>
    [WebMethod]
		public int SaveQueryInfo(int QueryInfoID, string QueryInfoName,string QueryConn, string QuerySQL,string QueryInfo, string Comments, int ServerID, int DomainId) {

			string ConnectionStr = SysData.GetConnectionString();
      int newQID = -1;
      
      string strSQL;
      bool byName = false;

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbCommand cmd = new OleDbCommand();

      cmd.Connection = conn;
      conn.Open();

      if (QueryInfoID > 0) {
        //Insert a new record
        strSQL = "INSERT INTO query_info_master (qi_name,qi_info,qi_query,qi_connection,qi_comments,ServerId,DomainId) VALUES (?,?,?,?,?,?,?)";
        // @@IDENTITY holds the last identity value generated on this connection, so this reads
        // back the key of the row just inserted.
        strSQL +=";SELECT qi_id FROM query_info_master WHERE (qi_id = @@IDENTITY)";                
      }
      else
      {
        //First check if same Query exists
        cmd.CommandText = "SELECT count(*) FROM query_info_master WHERE qi_name = ?";
        cmd.Parameters.Add("@qi_name",OleDbType.VarChar).Value = QueryInfoName == null ? "" : QueryInfoName;
        if (Convert.ToInt32(cmd.ExecuteScalar()) > 0)
        {
          //Query exists, update it
          strSQL = "UPDATE query_info_master SET qi_name=?,qi_info=?,qi_query=?,qi_connection=?,qi_comments=?,ServerId=?,DomainId=? WHERE qi_name=?";
          strSQL += ";SELECT qi_id FROM query_info_master WHERE qi_name = ?";
          // Marks that this SQL carries two extra ? markers, one for the WHERE and one for the
          // trailing SELECT.
          byName = true;
        }
        else
        { //New query so insert a new record
          strSQL = "INSERT INTO query_info_master (qi_name,qi_info,qi_query,qi_connection,qi_comments,ServerId,DomainId) VALUES (?,?,?,?,?,?,?)";
          strSQL +=";SELECT qi_id FROM query_info_master WHERE (qi_id = @@IDENTITY)";
        }
      }
      
      // Drops the name parameter left over from the existence check, because the final SQL's
      // positional markers must be bound from the first parameter onward.
      cmd.Parameters.Clear();
      cmd.Parameters.Add("@qi_name",OleDbType.VarChar).Value = QueryInfoName;
      cmd.Parameters.Add("@qi_info",OleDbType.VarChar).Value = QueryInfo;
      cmd.Parameters.Add("@qi_query",OleDbType.VarChar).Value = QuerySQL;
      cmd.Parameters.Add("@qi_connection",OleDbType.VarChar).Value = QueryConn;
      cmd.Parameters.Add("@qi_comments",OleDbType.VarChar).Value = Comments;
      cmd.Parameters.Add("@ServerId",OleDbType.Integer).Value = ServerID;
      cmd.Parameters.Add("@DomainId",OleDbType.Integer).Value = DomainId;
      if (byName) {
        // By position these fill the UPDATE's WHERE qi_name=? and then the SELECT's qi_name=?.
        cmd.Parameters.Add("@where_name",OleDbType.VarChar).Value = QueryInfoName;
        cmd.Parameters.Add("@select_name",OleDbType.VarChar).Value = QueryInfoName;
      }

      try {
        cmd.CommandText = strSQL;
        // If the batch returns no row, ExecuteScalar gives null and Convert.ToInt32 turns it into
        // 0.
        newQID = Convert.ToInt32(cmd.ExecuteScalar());
        conn.Close();

      } catch (OleDbException ex)
      {
        conn.Close();
        newQID = -1;
        throw new Exception(ex.Message);
      }

      return newQID;
      
		}

    /// <summary>
    /// Returns the number of columns in the saved query's result, or 0 when no saved query has this
    /// ID.
    /// </summary>
    [WebMethod]
    public int UpdateQueryData(int QueryInfoID) {
      try {
           SysData sd = new SysData();
           return sd.UpdateQueryColumns(QueryInfoID);
      } catch (OleDbException ex)
      {
        throw new Exception(ex.Message);
      }
    }

    [WebMethod]
		public DataSet GetParams(int DomainId) {
			string ConnectionStr = SysData.GetConnectionString();
      string strSQL = "SELECT * FROM para_master WHERE DomainID=" + DomainId.ToString() + " ORDER BY ParamName";

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbDataAdapter da = new OleDbDataAdapter(strSQL, conn);

			// The DataSet is named Params, but the filled table keeps the default name Table.
			DataSet ds = new DataSet("Params");
			da.Fill(ds);

			return ds;
		}
    /// <summary>
    /// ParameterID 0 inserts a row and returns the new identity. Any other value updates that row
    /// and reads the ID back, so an ID with no row gives 0. The four parameters fill the ? markers
    /// in order.
    /// </summary>
    [WebMethod]
		public int SaveParamInfo(int ParameterID, string ParamName,string ParamDesc, string ParamType, int DomainID) {

			string ConnectionStr = SysData.GetConnectionString();
      int newQID = -1;
      
      string strSQL;

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbCommand cmd = new OleDbCommand();

      cmd.Connection = conn;
      conn.Open();

      if (ParameterID==0) {
        //Insert a new record
        strSQL = "INSERT INTO para_master (ParamName,ParamDesc,ParamType,DomainID) VALUES (?,?,?,?)";
        strSQL +=";SELECT ParameterID FROM para_master WHERE (ParameterID = @@IDENTITY)";                
      }
      else
      {
        strSQL = "UPDATE para_master SET ParamName=?,ParamDesc=?,ParamType=?,DomainID=? WHERE ParameterID=" + ParameterID.ToString();
        strSQL += ";SELECT ParameterID FROM para_master WHERE ParameterID = " + ParameterID.ToString();
      }
      
      cmd.Parameters.Add("@ParamName",OleDbType.VarChar).Value = ParamName;
      cmd.Parameters.Add("@ParamDesc",OleDbType.VarChar).Value = ParamDesc;
      cmd.Parameters.Add("@ParamType",OleDbType.VarChar).Value = ParamType;
      cmd.Parameters.Add("@DomainId",OleDbType.Integer).Value = DomainID;

      try {
        cmd.CommandText = strSQL;
        newQID = Convert.ToInt32(cmd.ExecuteScalar());
        conn.Close();

      } catch (OleDbException ex)
      {
        conn.Close();
        newQID = -1;
        throw new Exception(ex.Message);
      }

      return newQID;
      
		}
    
    /// <summary>
    /// Deletes every stored parameter value for the query and returns the number of rows removed. A
    /// negative ID returns -1 without touching the database.
    /// </summary>
    [WebMethod]
    public int ClearParamValsByQID(int QueryID)
    {
      if (QueryID <0) return -1;
      string ConnectionStr = SysData.GetConnectionString();
      int retV = -1;

      OleDbConnection conn = new OleDbConnection(ConnectionStr);
			OleDbCommand cmd = new OleDbCommand();
      
      cmd.Connection = conn;
      conn.Open();

      cmd.CommandText = "DELETE FROM para_query_master WHERE QueryID=" + QueryID.ToString();

      try {
           
        retV = cmd.ExecuteNonQuery();
        conn.Close();

      } catch (OleDbException ex)
      {
        conn.Close();
        retV = -1;
        throw new Exception(ex.Message);
      }

      return retV;

    }

    [WebMethod]
    public int ClearParamVals(string QueryName)
    {
      int QueryID;
			QueryID = GetQueryID(QueryName);

      return ClearParamValsByQID(QueryID);

    }

    /// <summary>
    /// Upserts a value for one query and parameter pair: the count picks UPDATE or INSERT. Both
    /// statements order their ? markers as value, ParameterID, QueryID, matching the parameters
    /// below. Returns the affected-row count, which is 1 for an insert.
    /// </summary>
    [WebMethod]
    public int UpdateParamVal(int QueryID,int ParameterID,string ParamValue)
    {      
      
			string ConnectionStr = SysData.GetConnectionString();
      int retV = -1;
      string strSQL;

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
      OleDbCommand cmd = new OleDbCommand();
      
      cmd.Connection = conn;
      conn.Open();

      cmd.CommandText = "SELECT count(*) FROM para_query_master WHERE ParameterID = " +
        ParameterID.ToString() + " AND QueryID=" + QueryID.ToString();
      if (Convert.ToInt32(cmd.ExecuteScalar()) > 0)
      {
        strSQL = "UPDATE para_query_master SET ParamValue=? WHERE ParameterID =? AND QueryID=?";        
      } else
      {
        strSQL = "INSERT INTO para_query_master (ParamValue,ParameterID,QueryID) VALUES (?,?,?)";        
      }

      

      // No Parameters.Clear is needed here because the count query bound nothing.
      cmd.Parameters.Add("@ParamValue",OleDbType.VarChar).Value = ParamValue;
      cmd.Parameters.Add("@ParameterID",OleDbType.Integer).Value = ParameterID;
      cmd.Parameters.Add("@QueryID",OleDbType.Integer).Value = QueryID;

      try {
        cmd.CommandText = strSQL;

        retV = cmd.ExecuteNonQuery();
        conn.Close();

      } catch (OleDbException ex)
      {
        conn.Close();
        retV = -1;
        throw new Exception(ex.Message);
      }

      return retV;
    
    }
    
    [WebMethod]
    public int UpdateParamValByName(string QueryName,string ParameterName,string ParamValue, int DomainID)
    {
      int QueryID;
			QueryID = GetQueryID(QueryName);

      return UpdateParamValByNameByQID(QueryID,ParameterName,ParamValue,DomainID);
    }

    /// <summary>
    /// Resolves ParameterName within DomainID to a ParameterID, then hands off to UpdateParamVal.
    /// An unknown parameter returns -1.
    /// </summary>
    [WebMethod]
    public int UpdateParamValByNameByQID(int QueryID,string ParameterName,string ParamValue, int DomainID)
    {
      if ( QueryID < 0) return -1;
			string ConnectionStr = SysData.GetConnectionString();
      int retV = -1;
      object ret;
      

			OleDbConnection conn = new OleDbConnection(ConnectionStr);
      OleDbCommand cmd = new OleDbCommand();
      
      cmd.Connection = conn;
      conn.Open();

      cmd.CommandText = "SELECT para_master.ParameterID FROM para_master WHERE ParamName = ? AND DomainID="+DomainID.ToString();
      cmd.Parameters.Add("@ParamName",OleDbType.VarChar).Value = ParameterName == null ? "" : ParameterName;

      try {

        ret = cmd.ExecuteScalar();
        // Closed before UpdateParamVal runs, since that method opens its own connection.
        conn.Close();
        if (ret != null)
        {
          retV = Convert.ToInt32(ret);
          // ParameterID was found
          retV = UpdateParamVal(QueryID,retV,ParamValue);
        } else
          retV=-1;

      } catch (OleDbException ex)
      {
        conn.Close();
        retV = -1;
        throw new Exception(ex.Message);
      }

      return retV;
    
    }




	}
}
