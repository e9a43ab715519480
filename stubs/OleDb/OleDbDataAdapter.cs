// Stand-in for System.Data.OleDb.OleDbDataAdapter: System.Data's DbDataAdapter does Fill and Update over the stand-in command.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Text.RegularExpressions;

namespace System.Data.OleDb
{
    public sealed class OleDbDataAdapter : DbDataAdapter
    {
        internal event EventHandler<RowUpdatingEventArgs> RowUpdatingInternal;
        // Per table that an Update inserts into: its columns on the server, whether each is in the primary key and an identity.
        private readonly Dictionary<string, DataTable> serverColumns = new Dictionary<string, DataTable>(StringComparer.OrdinalIgnoreCase);

        public OleDbDataAdapter() { }
        public OleDbDataAdapter(OleDbCommand selectCommand) { SelectCommand = selectCommand; }
        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection)
        {
            SelectCommand = new OleDbCommand(selectCommandText, selectConnection);
        }

        public new OleDbCommand SelectCommand { get { return (OleDbCommand)base.SelectCommand; } set { base.SelectCommand = value; } }
        public new OleDbCommand InsertCommand { get { return (OleDbCommand)base.InsertCommand; } set { base.InsertCommand = value; } }
        public new OleDbCommand UpdateCommand { get { return (OleDbCommand)base.UpdateCommand; } set { base.UpdateCommand = value; } }
        public new OleDbCommand DeleteCommand { get { return (OleDbCommand)base.DeleteCommand; } set { base.DeleteCommand = value; } }

        protected override void OnRowUpdating(RowUpdatingEventArgs value)
        {
            RowUpdatingInternal?.Invoke(this, value);
        }

        // After an INSERT that the command builder wrote, the row takes what the server stored in the columns that the
        // INSERT left out (a NOT NULL column left to its default, an identity), so that the next UPDATE's original values
        // match the stored row.
        protected override void OnRowUpdated(RowUpdatedEventArgs value)
        {
            OleDbCommand insert = value.Command as OleDbCommand;
            Match table = Regex.Match(insert != null ? insert.CommandText : "", @"^INSERT INTO `?(\w+)`?");
            if (value.StatementType != StatementType.Insert || value.Status != UpdateStatus.Continue || value.Row == null || !table.Success) return;
            DataRow row = value.Row;
            HashSet<string> sent = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            foreach (OleDbParameter p in insert.Parameters) sent.Add(p.SourceColumn);
            string name = table.Groups[1].Value;
            DataTable schema;
            if (!serverColumns.TryGetValue(name, out schema))
            {
                OleDbCommand columns = new OleDbCommand("SELECT COLUMN_NAME, COLUMN_KEY = 'PRI', EXTRA LIKE '%auto_increment%' FROM information_schema.COLUMNS " +
                    "WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = ?", insert.Connection);
                columns.Parameters.Add("t", OleDbType.VarChar).Value = name;
                serverColumns[name] = schema = new DataTable();
                new OleDbDataAdapter(columns).Fill(schema);
            }
            OleDbCommand read = new OleDbCommand("", insert.Connection);
            List<string> left = new List<string>(), where = new List<string>();
            foreach (DataRow s in schema.Rows)
            {
                string c = (string)s[0];
                if (!sent.Contains(c) && row.Table.Columns.Contains(c)) left.Add("`" + c + "`");
                if (!Convert.ToBoolean(s[1])) continue;
                if (Convert.ToBoolean(s[2]) && !sent.Contains(c)) { where.Add("`" + c + "` = LAST_INSERT_ID()"); continue; }
                if (!row.Table.Columns.Contains(c)) return;
                where.Add("`" + c + "` = ?");
                read.Parameters.AddWithValue(c, row[c]);
            }
            if (left.Count == 0 || where.Count == 0) return;
            read.CommandText = "SELECT " + string.Join(", ", left) + " FROM `" + name + "` WHERE " + string.Join(" AND ", where);
            using (OleDbDataReader r = read.ExecuteReader())
                if (r.Read())
                    for (int i = 0; i < r.FieldCount; i++) row[r.GetName(i)] = r.GetValue(i);
        }
    }
}
