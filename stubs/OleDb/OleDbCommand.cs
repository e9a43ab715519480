// Stand-in for System.Data.OleDb.OleDbCommand: `?` markers bind by position, stored procedures run as
// CALL with OUT parameters read back, batches run as one text, errors become OleDbException.
using System;
using System.Data;
using System.Data.Common;
using System.Text;
using MySqlConnector;

namespace System.Data.OleDb
{
    public sealed class OleDbCommand : DbCommand
    {
        private string commandText = "";
        private OleDbConnection connection;
        private readonly OleDbParameterCollection parameters = new OleDbParameterCollection();

        public OleDbCommand() { }
        public OleDbCommand(string cmdText) { CommandText = cmdText; }
        public OleDbCommand(string cmdText, OleDbConnection connection) { CommandText = cmdText; this.connection = connection; }
        public OleDbCommand(string cmdText, OleDbConnection connection, OleDbTransaction transaction) : this(cmdText, connection) { Transaction = transaction; }

        public override string CommandText { get { return commandText; } set { commandText = value ?? ""; } }
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;
        public new OleDbConnection Connection { get { return connection; } set { connection = value; } }
        public new OleDbParameterCollection Parameters { get { return parameters; } }

        protected override DbConnection DbConnection { get { return connection; } set { connection = (OleDbConnection)value; } }
        protected override DbParameterCollection DbParameterCollection { get { return parameters; } }
        public new OleDbTransaction Transaction { get; set; }
        protected override DbTransaction DbTransaction { get { return Transaction; } set { Transaction = (OleDbTransaction)value; } }

        /// <summary>
        /// Both do nothing here; OleDbCommand.Cancel tries to stop the running command and Prepare
        /// has the provider prepare it.
        /// </summary>
        public override void Cancel() { }
        public override void Prepare() { }
        protected override DbParameter CreateDbParameter() { return new OleDbParameter(); }

        public new OleDbDataReader ExecuteReader() { return ExecuteReader(CommandBehavior.Default); }
        public new OleDbDataReader ExecuteReader(CommandBehavior behavior) { return (OleDbDataReader)ExecuteDbDataReader(behavior); }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            MySqlCommand cmd = Build();
            // SchemaOnly and KeyInfo are cleared, so a SchemaOnly call still runs the statement;
            // System.Data.OleDb returns only the column schema for it.
            try { return new OleDbDataReader(cmd.ExecuteReader(behavior & ~(CommandBehavior.SchemaOnly | CommandBehavior.KeyInfo))); }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }

        public override int ExecuteNonQuery()
        {
            if (CommandType == CommandType.StoredProcedure)
            {
                using (OleDbDataReader r = ExecuteReader())
                {
                    ReadOutputs(r);
                    return r.RecordsAffected;
                }
            }
            MySqlCommand cmd = Build();
            try { return cmd.ExecuteNonQuery(); }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }

        // First column of the first row of the first result that has columns (after any INSERT/UPDATE in the batch).
        public override object ExecuteScalar()
        {
            using (OleDbDataReader r = ExecuteReader())
            {
                // A stored procedure gives null here once its OUT values are read; the library's
                // ExecuteScalar gives the first column of the first row.
                if (CommandType == CommandType.StoredProcedure) { ReadOutputs(r); return null; }
                do
                {
                    if (r.FieldCount > 0) return r.Read() ? r.GetValue(0) : null;
                } while (r.NextResult());
                return null;
            }
        }

        // The last result of a CALL built by Build() holds the OUT parameters' values.
        private void ReadOutputs(OleDbDataReader r)
        {
            object[] last = null;
            do
            {
                if (r.FieldCount > 0 && r.Read()) { last = new object[r.FieldCount]; r.GetValues(last); }
            } while (r.NextResult());
            int k = 0;
            foreach (OleDbParameter p in parameters)
                if (p.Direction != ParameterDirection.Input && last != null && k < last.Length) p.Value = last[k++];
        }

        private MySqlCommand Build()
        {
            if (connection == null) throw new InvalidOperationException("ExecuteReader: Connection property has not been initialized.");
            if (connection.State != ConnectionState.Open) throw new InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.");
            MySqlCommand cmd = connection.Inner.CreateCommand();
            if (Transaction != null) cmd.Transaction = Transaction.Inner;
            cmd.CommandTimeout = CommandTimeout;
            if (CommandType == CommandType.StoredProcedure)
            {
                // The library sends an ODBC call escape with ? markers; here Input, Output and
                // InputOutput parameters on proc give SET @oledb_out2 = @p2; CALL proc(@p0,
                // @oledb_out1, @oledb_out2); SELECT @oledb_out1, @oledb_out2.
                StringBuilder call = new StringBuilder("CALL " + commandText + "(");
                StringBuilder outs = new StringBuilder();
                for (int i = 0; i < parameters.Count; i++)
                {
                    OleDbParameter p = parameters[i];
                    if (i > 0) call.Append(", ");
                    // A ReturnValue parameter falls to the else branch and becomes one more CALL
                    // argument, while the library binds it to the procedure's return value.
                    if (p.Direction == ParameterDirection.Input)
                    {
                        call.Append("@p" + i);
                        cmd.Parameters.AddWithValue("@p" + i, p.ServerValue());
                    }
                    else
                    {
                        string v = "@oledb_out" + i;
                        call.Append(v);
                        outs.Append(outs.Length == 0 ? "SELECT " : ", ").Append(v);
                        if (p.Direction == ParameterDirection.InputOutput)
                        {
                            cmd.Parameters.AddWithValue("@p" + i, p.ServerValue());
                            call.Insert(0, "SET " + v + " = @p" + i + "; ");
                        }
                    }
                }
                call.Append(")");
                if (outs.Length > 0) call.Append("; ").Append(outs);
                cmd.CommandText = call.ToString();
                return cmd;
            }
            cmd.CommandText = Positional(commandText, cmd);
            return cmd;
        }

        // Replaces each `?` outside quotes and comments with @pN, bound to the N-th parameter; words and text
        // that MariaDB reads otherwise than SQL Server are written as SQL Server reads them.
        private string Positional(string sql, MySqlCommand cmd)
        {
            StringBuilder sb = new StringBuilder(sql.Length + 16);
            int n = 0;
            for (int i = 0; i < sql.Length; i++)
            {
                char c = sql[i];
                if (c == '\'' || c == '"' || c == '`' || c == '[')
                {
                    char end = c == '[' ? ']' : c;
                    int j = sql.IndexOf(end, i + 1);
                    while (c != '[' && j >= 0 && j + 1 < sql.Length && sql[j + 1] == end) j = sql.IndexOf(end, j + 2);
                    if (j < 0) j = sql.Length - 1;
                    string quoted = sql.Substring(i, j - i + 1);
                    // SQL Server turns the text 'True' or 'False' into a bit where a bit column takes it; MariaDB would store 0.
                    bool bit = c == '\'' && (quoted.Equals("'true'", StringComparison.OrdinalIgnoreCase) || quoted.Equals("'false'", StringComparison.OrdinalIgnoreCase));
                    sb.Append(bit ? quoted.Trim('\'') : quoted);
                    i = j;
                }
                else if (char.IsLetter(c) || c == '_')
                {
                    int j = i;
                    while (j < sql.Length && (char.IsLetterOrDigit(sql[j]) || sql[j] == '_')) j++;
                    string word = sql.Substring(i, j - i);
                    // CONDITION is reserved in MariaDB only; SQL Server takes it as a name (RptStyleConditions.Condition).
                    sb.Append(word.Equals("Condition", StringComparison.OrdinalIgnoreCase) ? "`" + word + "`" : word);
                    i = j - 1;
                }
                else if (c == '-' && i + 1 < sql.Length && sql[i + 1] == '-')
                {
                    int j = sql.IndexOf('\n', i);
                    if (j < 0) j = sql.Length - 1;
                    sb.Append(sql, i, j - i + 1);
                    i = j;
                }
                else if (c == '?')
                {
                    if (n >= parameters.Count) throw new OleDbException("No value given for one or more required parameters.", null);
                    sb.Append("@p").Append(n);
                    cmd.Parameters.AddWithValue("@p" + n, parameters[n].ServerValue());
                    n++;
                }
                else sb.Append(c);
            }
            return sb.ToString();
        }
    }
}
