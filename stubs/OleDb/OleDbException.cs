// Stand-in for System.Data.OleDb.OleDbException: every MariaDB error and every unavailable provider surfaces as one.
using System;
using System.Data.Common;

namespace System.Data.OleDb
{
    [Serializable]
    public sealed class OleDbException : DbException
    {
        internal OleDbException(string message, Exception inner) : base(message, inner) { }
        internal OleDbException(Exception inner) : base(inner.Message, inner) { }
    }
}
