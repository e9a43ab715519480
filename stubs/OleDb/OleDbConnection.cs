// Stand-in for System.Data.OleDb.OleDbConnection: turns the code's OLE DB connection strings into a
// MariaDB connection (MySqlConnector) to the same host and catalog.
using System;
using System.Data;
using System.Data.Common;
using MySqlConnector;

namespace System.Data.OleDb
{
    public sealed class OleDbConnection : DbConnection
    {
        private string connectionString = "";
        internal MySqlConnection Inner;

        public OleDbConnection() { }
        public OleDbConnection(string connectionString) { ConnectionString = connectionString; }

        public override string ConnectionString
        {
            get { return connectionString; }
            set { connectionString = value ?? ""; }
        }

        public override string Database { get { return Inner != null ? Inner.Database : ""; } }
        public override string DataSource { get { return Inner != null ? Inner.DataSource : ""; } }
        public override string ServerVersion { get { return Inner != null ? Inner.ServerVersion : ""; } }
        public override ConnectionState State { get { return Inner != null ? Inner.State : ConnectionState.Closed; } }

        public override void ChangeDatabase(string databaseName) { Inner.ChangeDatabase(databaseName); }

        public override void Open()
        {
            if (State == ConnectionState.Open) throw new InvalidOperationException("The connection is already open.");
            string mysql = ToMySql(connectionString);
            try
            {
                if (Inner != null) Inner.Dispose();
                Inner = new MySqlConnection(mysql);
                Inner.Open();
            }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }

        public override void Close() { if (Inner != null) Inner.Close(); }

        protected override void Dispose(bool disposing)
        {
            if (disposing && Inner != null) Inner.Dispose();
            base.Dispose(disposing);
        }

        public new OleDbTransaction BeginTransaction() { return (OleDbTransaction)BeginDbTransaction(IsolationLevel.Unspecified); }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            try { return new OleDbTransaction(this, Inner.BeginTransaction(isolationLevel)); }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }

        protected override DbCommand CreateDbCommand() { return new OleDbCommand(null, this); }

        // OLE DB schema rowsets: Tables (TABLE, VIEW) and Columns, restrictions {catalog, schema, table, type/column}.
        public DataTable GetOleDbSchemaTable(Guid schema, object[] restrictions)
        {
            // Only Tables and Columns are served, from MariaDB's information_schema for the
            // current database; System.Data.OleDb takes further rowsets from the provider. Tables
            // gives only TABLE or VIEW, and Columns gives DATA_TYPE as MariaDB's type name where
            // OLE DB gives a numeric type code.
            string table = restrictions != null && restrictions.Length > 2 ? restrictions[2] as string : null;
            string fourth = restrictions != null && restrictions.Length > 3 ? restrictions[3] as string : null;
            OleDbCommand cmd = new OleDbCommand(null, this);
            string sql;
            if (schema == OleDbSchemaGuid.Tables)
            {
                sql = "SELECT TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE, TABLE_GUID, DESCRIPTION, TABLE_PROPID, DATE_CREATED, DATE_MODIFIED FROM (" +
                      "SELECT NULL AS TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, CASE TABLE_TYPE WHEN 'VIEW' THEN 'VIEW' ELSE 'TABLE' END AS TABLE_TYPE, " +
                      "NULL AS TABLE_GUID, TABLE_COMMENT AS DESCRIPTION, NULL AS TABLE_PROPID, CREATE_TIME AS DATE_CREATED, UPDATE_TIME AS DATE_MODIFIED " +
                      "FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE()) t WHERE (? IS NULL OR TABLE_NAME = ?) AND (? IS NULL OR TABLE_TYPE = ?) ORDER BY TABLE_TYPE, TABLE_NAME";
                cmd.Parameters.Add("t1", OleDbType.VarChar).Value = (object)table ?? DBNull.Value;
                cmd.Parameters.Add("t2", OleDbType.VarChar).Value = (object)table ?? DBNull.Value;
                cmd.Parameters.Add("y1", OleDbType.VarChar).Value = (object)fourth ?? DBNull.Value;
                cmd.Parameters.Add("y2", OleDbType.VarChar).Value = (object)fourth ?? DBNull.Value;
            }
            else if (schema == OleDbSchemaGuid.Columns)
            {
                sql = "SELECT NULL AS TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION, " +
                      "COLUMN_DEFAULT IS NOT NULL AS COLUMN_HASDEFAULT, COLUMN_DEFAULT, IS_NULLABLE = 'YES' AS IS_NULLABLE, DATA_TYPE, " +
                      "CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE, COLUMN_COMMENT AS DESCRIPTION " +
                      "FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND (? IS NULL OR TABLE_NAME = ?) AND (? IS NULL OR COLUMN_NAME = ?) " +
                      "ORDER BY TABLE_NAME, ORDINAL_POSITION";
                cmd.Parameters.Add("t1", OleDbType.VarChar).Value = (object)table ?? DBNull.Value;
                cmd.Parameters.Add("t2", OleDbType.VarChar).Value = (object)table ?? DBNull.Value;
                cmd.Parameters.Add("c1", OleDbType.VarChar).Value = (object)fourth ?? DBNull.Value;
                cmd.Parameters.Add("c2", OleDbType.VarChar).Value = (object)fourth ?? DBNull.Value;
            }
            else throw new ArgumentException("Schema rowset not supported: " + schema);
            cmd.CommandText = sql;
            DataTable dt = new DataTable(schema == OleDbSchemaGuid.Tables ? "Tables" : "Columns");
            new OleDbDataAdapter(cmd).Fill(dt);
            return dt;
        }

        // Provider=sqloledb;Data Source=HOST\INSTANCE;Initial Catalog=DB;User Id=..;Password=..  ->  MariaDB on HOST:3306.
        internal static string ToMySql(string oledb)
        {
            DbConnectionStringBuilder b = new DbConnectionStringBuilder();
            try { b.ConnectionString = oledb; }
            catch (ArgumentException ex) { throw new OleDbException(ex.Message, ex); }
            string provider = Get(b, "Provider").Trim();
            // Only sqloledb providers are accepted; the library opens any OLE DB provider
            // registered on the machine.
            if (!provider.StartsWith("sqloledb", StringComparison.OrdinalIgnoreCase))
                throw new OleDbException("The '" + provider + "' provider is not registered on the local machine.", null);
            string host = Get(b, "Data Source", "Server").Trim();
            // The instance name after the backslash is dropped and the port is fixed at 3306, so
            // srv\sql and srv both reach srv:3306.
            int slash = host.IndexOf('\\');
            if (slash >= 0) host = host.Substring(0, slash);
            if (host == "" || host == "." || host.Equals("(local)", StringComparison.OrdinalIgnoreCase)) host = "localhost";
            MySqlConnectionStringBuilder m = new MySqlConnectionStringBuilder();
            m.Server = host;
            m.Port = 3306;
            m.Database = Get(b, "Initial Catalog", "Database");
            m.UserID = Get(b, "User Id", "UID");
            m.Password = Get(b, "Password", "PWD");
            m.SslMode = MySqlSslMode.None;
            m.AllowUserVariables = true;
            m.ConvertZeroDateTime = true;
            return m.ConnectionString;
        }

        private static string Get(DbConnectionStringBuilder b, params string[] keys)
        {
            object v;
            foreach (string k in keys)
                if (b.TryGetValue(k, out v) && v != null) return v.ToString();
            return "";
        }
    }
}
