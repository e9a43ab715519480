// Stand-in for System.Data.OleDb.OleDbException: every MariaDB error and every unavailable provider surfaces as one.
// A MariaDB error is also listed in Errors, with its SQLSTATE (e.g. 23000 for a key that is still referenced).
using System;
using System.Collections.Generic;
using System.Data.Common;
using MySqlConnector;

namespace System.Data.OleDb
{
    [Serializable]
    public sealed class OleDbException : DbException
    {
        private readonly OleDbErrorCollection errors = new OleDbErrorCollection();

        internal OleDbException(string message, Exception inner) : base(message, inner) { }
        internal OleDbException(Exception inner) : base(inner.Message, inner)
        {
            MySqlException m = inner as MySqlException;
            if (m != null) errors.Add(new OleDbError(m.Message, m.SqlState));
        }

        public OleDbErrorCollection Errors { get { return errors; } }
    }

    [Serializable]
    public sealed class OleDbErrorCollection : List<OleDbError> { }

    [Serializable]
    public sealed class OleDbError
    {
        internal OleDbError(string message, string sqlState) { Message = message; SQLState = sqlState; }
        public string Message { get; private set; }
        public string SQLState { get; private set; }
    }
}
