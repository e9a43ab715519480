// Stand-in for System.Data.OleDb.OleDbTransaction: a MariaDB transaction on the connection's session.
using System;
using System.Data;
using System.Data.Common;
using MySqlConnector;

namespace System.Data.OleDb
{
    /// <summary>
    /// Commit and Rollback rethrow a MySqlException as an OleDbException that carries its SQLSTATE.
    /// </summary>
    public sealed class OleDbTransaction : DbTransaction
    {
        private readonly OleDbConnection connection;
        internal readonly MySqlTransaction Inner;

        internal OleDbTransaction(OleDbConnection connection, MySqlTransaction inner) { this.connection = connection; Inner = inner; }

        public override IsolationLevel IsolationLevel { get { return Inner.IsolationLevel; } }
        protected override DbConnection DbConnection { get { return connection; } }

        public override void Commit()
        {
            try { Inner.Commit(); }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }

        public override void Rollback()
        {
            try { Inner.Rollback(); }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }
    }
}
