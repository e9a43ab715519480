// Stand-in for System.Data.OleDb.OleDbType and OleDbSchemaGuid (only the members the code uses).
using System;

namespace System.Data.OleDb
{
    public enum OleDbType
    {
        Integer = 3,
        Numeric = 131,
        Char = 129,
        VarChar = 200,
    }

    public sealed class OleDbSchemaGuid
    {
        private OleDbSchemaGuid() { }
        public static readonly Guid Tables = new Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d");
        public static readonly Guid Columns = new Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d");
    }
}
