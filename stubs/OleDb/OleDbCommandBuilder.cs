// Stand-in for System.Data.OleDb.OleDbCommandBuilder: System.Data's DbCommandBuilder writes INSERT/UPDATE/DELETE
// with `?` markers from the stand-in reader's schema (keys, identity columns left out of INSERT).
using System;
using System.Data;
using System.Data.Common;

namespace System.Data.OleDb
{
    public sealed class OleDbCommandBuilder : DbCommandBuilder
    {
        public OleDbCommandBuilder() { QuotePrefix = "`"; QuoteSuffix = "`"; }
        public OleDbCommandBuilder(OleDbDataAdapter adapter) : this() { DataAdapter = adapter; }

        /// <summary>
        /// Empty here, so built parameters keep default types; OleDbCommandBuilder sets each one's
        /// OleDbType, precision and scale from the schema row.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow datarow, StatementType statementType, bool whereClause) { }
        protected override string GetParameterName(int parameterOrdinal) { return "p" + parameterOrdinal; }
        protected override string GetParameterName(string parameterName) { return parameterName; }
        protected override string GetParameterPlaceholder(int parameterOrdinal) { return "?"; }

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            OleDbDataAdapter a = (OleDbDataAdapter)adapter;
            if (adapter == DataAdapter) a.RowUpdatingInternal -= Handler;
            else a.RowUpdatingInternal += Handler;
        }

        private void Handler(object sender, RowUpdatingEventArgs e) { RowUpdatingHandler(e); }
    }
}
