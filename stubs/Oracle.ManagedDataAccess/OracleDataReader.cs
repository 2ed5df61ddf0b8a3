// Stand-in for ODP.NET's OracleDataReader over a MySqlConnector reader. Oracle hands every NUMBER
// back as Decimal, so integer, decimal and floating columns (NUMBER is DOUBLE in MariaDB's Oracle
// mode) arrive as Decimal here too; a SMALLINT column stands for NUMBER(4), which ODP.NET gives as
// Int16.
using System;
using System.Collections;
using System.Data;
using System.Data.Common;
using MySqlConnector;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleDataReader : DbDataReader
    {
        private DbDataReader _inner;
        private string[] _names;
        private bool _hasRows, _onRow;
        private readonly MySqlCommand _command;

        internal OracleDataReader(MySqlDataReader inner, MySqlCommand command)
        {
            _inner = inner;
            _command = command;
        }

        internal static object Convert(object value)
        {
            switch (value)
            {
                case sbyte v: return (decimal)v;
                case byte v: return (decimal)v;
                case ushort v: return (decimal)v;
                case int v: return (decimal)v;
                case uint v: return (decimal)v;
                case long v: return (decimal)v;
                case ulong v: return (decimal)v;
                case double v when !double.IsNaN(v) && !double.IsInfinity(v): return Normalize((decimal)v);
                case float v when !float.IsNaN(v) && !float.IsInfinity(v): return Normalize((decimal)v);
                case decimal v: return Normalize(v);
                case null: return DBNull.Value;
                default: return value;
            }
        }

        /// <summary>Drops trailing zeros of the scale, as Oracle's NUMBER gives 12.5 for 12.50.</summary>
        private static decimal Normalize(decimal v) => v / 1.000000000000000000000000000000000m;

        private static Type MapType(Type t)
        {
            if (t == typeof(double) || t == typeof(float) ||
                t == typeof(sbyte) || t == typeof(byte) || t == typeof(ushort) ||
                t == typeof(int) || t == typeof(uint) || t == typeof(long) || t == typeof(ulong))
                return typeof(decimal);
            return t;
        }

        public override object this[int ordinal] => GetValue(ordinal);
        public override object this[string name] => GetValue(GetOrdinal(name));
        public override int Depth => _inner.Depth;
        public override int FieldCount => _inner.FieldCount;
        public override bool HasRows => _names == null ? _inner.HasRows : _hasRows;
        public override bool IsClosed => _inner.IsClosed;
        public override int RecordsAffected => _inner.RecordsAffected;

        public override bool GetBoolean(int ordinal) => System.Convert.ToBoolean(GetValue(ordinal));
        public override byte GetByte(int ordinal) => System.Convert.ToByte(GetValue(ordinal));
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) => _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        public override char GetChar(int ordinal) => System.Convert.ToChar(GetValue(ordinal));
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) => _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
        public override string GetDataTypeName(int ordinal) => _inner.GetDataTypeName(ordinal);
        public override DateTime GetDateTime(int ordinal) => System.Convert.ToDateTime(GetValue(ordinal));
        public override decimal GetDecimal(int ordinal) => System.Convert.ToDecimal(GetValue(ordinal));
        public override double GetDouble(int ordinal) => System.Convert.ToDouble(GetValue(ordinal));
        public override Type GetFieldType(int ordinal) => MapType(_inner.GetFieldType(ordinal));
        public override float GetFloat(int ordinal) => System.Convert.ToSingle(GetValue(ordinal));
        public override Guid GetGuid(int ordinal) => _inner.GetGuid(ordinal);
        public override short GetInt16(int ordinal) => System.Convert.ToInt16(GetValue(ordinal));
        public override int GetInt32(int ordinal) => System.Convert.ToInt32(GetValue(ordinal));
        public override long GetInt64(int ordinal) => System.Convert.ToInt64(GetValue(ordinal));
        public override string GetName(int ordinal) => _names == null ? _inner.GetName(ordinal) : _names[ordinal];
        public override int GetOrdinal(string name)
        {
            if (_names == null) return _inner.GetOrdinal(name);
            int i = Array.FindIndex(_names, n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));
            if (i < 0) throw new IndexOutOfRangeException(name);
            return i;
        }
        public override string GetString(int ordinal) => System.Convert.ToString(GetValue(ordinal));
        public override object GetValue(int ordinal) => Convert(_inner.GetValue(ordinal));

        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }

        public override bool IsDBNull(int ordinal) => _inner.IsDBNull(ordinal);
        public override bool NextResult() => _inner.NextResult();
        public override bool Read() => _onRow = _inner.Read();

        /// <summary>
        /// Keeps the current row and the rest of this result in memory and gives the connection free
        /// (see OracleConnection.OpenReader).
        /// </summary>
        internal void Detach()
        {
            if (_names != null || _inner.IsClosed) return;
            int n = _inner.FieldCount;
            var rows = new DataTable();
            _names = new string[n];
            for (int i = 0; i < n; i++)
            {
                _names[i] = _inner.GetName(i);
                rows.Columns.Add("c" + i, _inner.GetFieldType(i));
            }
            _hasRows = _inner.HasRows;
            bool current = _onRow;
            var values = new object[n];
            if (current)
            {
                _inner.GetValues(values);
                rows.Rows.Add(values);
            }
            while (_inner.Read())
            {
                _inner.GetValues(values);
                rows.Rows.Add(values);
            }
            _inner.Close();
            _inner = rows.CreateDataReader();
            if (current) _inner.Read();
        }
        public override IEnumerator GetEnumerator() => new DbEnumerator(this);

        public override DataTable GetSchemaTable()
        {
            var t = _inner.GetSchemaTable();
            if (t != null && t.Columns.Contains("DataType"))
            {
                foreach (DataRow r in t.Rows)
                    if (r["DataType"] is Type type) r["DataType"] = MapType(type);
            }
            return t;
        }

        public override void Close()
        {
            _inner.Close();
            _command.Dispose();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }
}
