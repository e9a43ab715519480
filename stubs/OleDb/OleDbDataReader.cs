// Stand-in for System.Data.OleDb.OleDbDataReader: reads a MySqlConnector result with the types SQL Server gives
// (bit -> Boolean, COUNT and other computed bigints -> Int32, tinyint -> Byte).
using System;
using System.Collections;
using System.Data;
using System.Data.Common;
using MySqlConnector;

namespace System.Data.OleDb
{
    public sealed class OleDbDataReader : DbDataReader
    {
        private readonly MySqlDataReader inner;
        private Type[] types;

        internal OleDbDataReader(MySqlDataReader inner) { this.inner = inner; }

        private Type[] Types
        {
            get
            {
                if (types != null) return types;
                var cols = inner.GetColumnSchema();
                types = new Type[inner.FieldCount];
                for (int i = 0; i < types.Length; i++)
                {
                    Type t = inner.GetFieldType(i);
                    var c = cols[i];
                    // A BIT(1) column read as ulong becomes bool, a bigint with no base column
                    // (such as COUNT(*)) becomes int, and a signed tinyint becomes byte; these are
                    // the types GetFieldType and GetSchemaTable report.
                    if (t == typeof(ulong) && string.Equals(c.DataTypeName, "BIT", StringComparison.OrdinalIgnoreCase) && c.ColumnSize == 1) t = typeof(bool);
                    else if ((t == typeof(long) || t == typeof(ulong)) && string.IsNullOrEmpty(c.BaseColumnName)) t = typeof(int);
                    else if (t == typeof(sbyte)) t = typeof(byte);
                    types[i] = t;
                }
                return types;
            }
        }

        private object Map(int i, object v)
        {
            // Values are converted to the mapped type, but one that overflows keeps its own type:
            // a count of 3,000,000,000 stays long and a tinyint of -5 stays sbyte.
            if (v is DBNull || v.GetType() == Types[i]) return v;
            try { return Convert.ChangeType(v, Types[i]); }
            catch (OverflowException) { return v; }
        }

        private T Wrap<T>(Func<T> f)
        {
            try { return f(); }
            catch (MySqlException ex) { throw new OleDbException(ex); }
        }

        public override bool Read() { return Wrap(() => inner.Read()); }
        public override bool NextResult() { types = null; return Wrap(() => inner.NextResult()); }
        public override void Close() { Wrap(() => { inner.Close(); return 0; }); }
        public override int FieldCount { get { return inner.FieldCount; } }
        public override bool HasRows { get { return inner.HasRows; } }
        public override bool IsClosed { get { return inner.IsClosed; } }
        public override int RecordsAffected { get { return inner.RecordsAffected; } }
        public override int Depth { get { return 0; } }
        public override object this[int ordinal] { get { return GetValue(ordinal); } }
        public override object this[string name] { get { return GetValue(GetOrdinal(name)); } }
        public override string GetName(int ordinal) { return inner.GetName(ordinal); }
        public override int GetOrdinal(string name) { return inner.GetOrdinal(name); }
        public override string GetDataTypeName(int ordinal) { return inner.GetDataTypeName(ordinal); }
        public override Type GetFieldType(int ordinal) { return Types[ordinal]; }
        public override object GetValue(int ordinal) { return Map(ordinal, inner.GetValue(ordinal)); }
        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }
        public override bool IsDBNull(int ordinal) { return inner.IsDBNull(ordinal); }
        public override bool GetBoolean(int ordinal) { return Convert.ToBoolean(GetValue(ordinal)); }
        public override byte GetByte(int ordinal) { return Convert.ToByte(GetValue(ordinal)); }
        public override char GetChar(int ordinal) { return Convert.ToChar(GetValue(ordinal)); }
        public override DateTime GetDateTime(int ordinal) { return Convert.ToDateTime(GetValue(ordinal)); }
        public override decimal GetDecimal(int ordinal) { return Convert.ToDecimal(GetValue(ordinal)); }
        public override double GetDouble(int ordinal) { return Convert.ToDouble(GetValue(ordinal)); }
        public override float GetFloat(int ordinal) { return Convert.ToSingle(GetValue(ordinal)); }
        public override Guid GetGuid(int ordinal) { return inner.GetGuid(ordinal); }
        public override short GetInt16(int ordinal) { return Convert.ToInt16(GetValue(ordinal)); }
        public override int GetInt32(int ordinal) { return Convert.ToInt32(GetValue(ordinal)); }
        public override long GetInt64(int ordinal) { return Convert.ToInt64(GetValue(ordinal)); }
        public override string GetString(int ordinal) { return Convert.ToString(GetValue(ordinal)); }
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) { return inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length); }
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) { return inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length); }
        public override IEnumerator GetEnumerator() { return new DbEnumerator(this); }

        // Column schema with SQL Server's types; table names unqualified so generated SQL uses the connection's catalog.
        public override DataTable GetSchemaTable()
        {
            DataTable t = Wrap(() => inner.GetSchemaTable());
            if (t == null) return null;
            foreach (DataRow r in t.Rows)
            {
                r["DataType"] = Types[(int)r["ColumnOrdinal"]];
                if (t.Columns.Contains("BaseSchemaName")) r["BaseSchemaName"] = DBNull.Value;
                if (t.Columns.Contains("BaseCatalogName")) r["BaseCatalogName"] = DBNull.Value;
            }
            return t;
        }
    }
}
