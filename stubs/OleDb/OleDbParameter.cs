// Stand-in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection: parameters bind by position
// (names are ignored), values are converted as their OleDbType says.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;

namespace System.Data.OleDb
{
    /// <summary>
    /// Parameters sit in a plain list, so the order they are added decides binding. Add with an
    /// OleDbType records that type, and ServerValue later converts the value by it: Integer gives
    /// Int32, Numeric gives decimal, and any other type gives a string. A null value goes out as
    /// DBNull, and a value added without a type goes out unchanged.
    /// </summary>
    public sealed class OleDbParameter : DbParameter
    {
        private string name = "";
        private string sourceColumn = "";
        internal OleDbType? OleDbTypeSet;

        public OleDbParameter() { }
        public OleDbParameter(string name, object value) { ParameterName = name; Value = value; }

        public override DbType DbType { get; set; }
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get { return name; } set { name = value ?? ""; } }
        public override int Size { get; set; }
        public override string SourceColumn { get { return sourceColumn; } set { sourceColumn = value ?? ""; } }
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get; set; }
        public override void ResetDbType() { DbType = DbType.String; }

        // The value as sent to the server.
        internal object ServerValue()
        {
            object v = Value;
            if (v == null || v is DBNull || OleDbTypeSet == null) return v ?? DBNull.Value;
            switch (OleDbTypeSet.Value)
            {
                case OleDbType.Integer: return Convert.ToInt32(v);
                case OleDbType.Numeric: return Convert.ToDecimal(v);
                default: return Convert.ToString(v);
            }
        }
    }

    public sealed class OleDbParameterCollection : DbParameterCollection
    {
        private readonly List<OleDbParameter> items = new List<OleDbParameter>();

        internal OleDbParameterCollection() { }

        public OleDbParameter Add(string parameterName, OleDbType oleDbType)
        {
            OleDbParameter p = new OleDbParameter();
            p.ParameterName = parameterName;
            p.OleDbTypeSet = oleDbType;
            items.Add(p);
            return p;
        }

        public OleDbParameter Add(string parameterName, OleDbType oleDbType, int size)
        {
            OleDbParameter p = Add(parameterName, oleDbType);
            p.Size = size;
            return p;
        }

        public OleDbParameter AddWithValue(string parameterName, object value)
        {
            OleDbParameter p = new OleDbParameter(parameterName, value);
            items.Add(p);
            return p;
        }

        public new OleDbParameter this[int index] { get { return items[index]; } set { items[index] = value; } }
        public new OleDbParameter this[string parameterName] { get { return items[IndexOf(parameterName)]; } set { items[IndexOf(parameterName)] = value; } }

        public override int Count { get { return items.Count; } }
        public override object SyncRoot { get { return ((ICollection)items).SyncRoot; } }
        /// <summary>
        /// A null argument is stored here without a check, whereas the public
        /// OleDbParameterCollection throws ArgumentNullException.
        /// </summary>
        public override int Add(object value) { items.Add((OleDbParameter)value); return items.Count - 1; }
        public override void AddRange(Array values) { foreach (object v in values) Add(v); }
        public override void Clear() { items.Clear(); }
        public override bool Contains(object value) { return items.Contains(value as OleDbParameter); }
        public override bool Contains(string value) { return IndexOf(value) >= 0; }
        public override void CopyTo(Array array, int index) { ((ICollection)items).CopyTo(array, index); }
        public override IEnumerator GetEnumerator() { return items.GetEnumerator(); }
        public override int IndexOf(object value) { return items.IndexOf(value as OleDbParameter); }
        public override int IndexOf(string parameterName)
        {
            return items.FindIndex(p => string.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase));
        }
        public override void Insert(int index, object value) { items.Insert(index, (OleDbParameter)value); }
        public override void Remove(object value) { items.Remove(value as OleDbParameter); }
        public override void RemoveAt(int index) { items.RemoveAt(index); }
        public override void RemoveAt(string parameterName) { items.RemoveAt(IndexOf(parameterName)); }
        protected override DbParameter GetParameter(int index) { return items[index]; }
        protected override DbParameter GetParameter(string parameterName) { return this[parameterName]; }
        protected override void SetParameter(int index, DbParameter value) { items[index] = (OleDbParameter)value; }
        protected override void SetParameter(string parameterName, DbParameter value) { this[parameterName] = (OleDbParameter)value; }
    }
}
