// Stand-in for ODP.NET's OracleParameter and OracleParameterCollection: a named value with an
// OracleDbType, converted to the value MySqlConnector sends. As in Oracle, an empty string is NULL.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Globalization;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleParameter : DbParameter, ICloneable
    {
        private OracleDbType _oracleDbType = OracleDbType.Varchar2;
        private string _name = "";
        private string _sourceColumn = "";

        public OracleParameter() { }

        public OracleParameter(string parameterName, object obj)
        {
            ParameterName = parameterName;
            Value = obj;
            _oracleDbType = InferType(obj);
        }

        public OracleParameter(string parameterName, OracleDbType type)
        {
            ParameterName = parameterName;
            _oracleDbType = type;
        }

        public OracleParameter(string parameterName, OracleDbType type, ParameterDirection direction)
            : this(parameterName, type)
        {
            Direction = direction;
        }

        public OracleParameter(string parameterName, OracleDbType type, int size)
            : this(parameterName, type)
        {
            Size = size;
        }

        public OracleParameter(string parameterName, OracleDbType type, int size, string srcColumn)
            : this(parameterName, type, size)
        {
            SourceColumn = srcColumn;
        }

        public OracleParameter(string parameterName, OracleDbType type, object obj, ParameterDirection direction)
            : this(parameterName, type, direction)
        {
            Value = obj;
        }

        public OracleParameter(string parameterName, OracleDbType type, int size, object obj, ParameterDirection direction)
            : this(parameterName, type, obj, direction)
        {
            Size = size;
        }

        public OracleDbType OracleDbType
        {
            get { return _oracleDbType; }
            set { _oracleDbType = value; }
        }

        public override DbType DbType
        {
            get
            {
                switch (_oracleDbType)
                {
                    case OracleDbType.Int16: return DbType.Int16;
                    case OracleDbType.Int32: return DbType.Int32;
                    case OracleDbType.Int64: return DbType.Int64;
                    case OracleDbType.Decimal: return DbType.Decimal;
                    case OracleDbType.Double: case OracleDbType.BinaryDouble: return DbType.Double;
                    case OracleDbType.Single: case OracleDbType.BinaryFloat: return DbType.Single;
                    case OracleDbType.Date: case OracleDbType.TimeStamp: case OracleDbType.TimeStampLTZ: case OracleDbType.TimeStampTZ: return DbType.DateTime;
                    case OracleDbType.Blob: case OracleDbType.Raw: case OracleDbType.LongRaw: case OracleDbType.BFile: return DbType.Binary;
                    default: return DbType.String;
                }
            }
            set
            {
                switch (value)
                {
                    case DbType.Int16: _oracleDbType = OracleDbType.Int16; break;
                    case DbType.Int32: _oracleDbType = OracleDbType.Int32; break;
                    case DbType.Int64: _oracleDbType = OracleDbType.Int64; break;
                    case DbType.Decimal: case DbType.Currency: case DbType.VarNumeric: _oracleDbType = OracleDbType.Decimal; break;
                    case DbType.Double: _oracleDbType = OracleDbType.Double; break;
                    case DbType.Single: _oracleDbType = OracleDbType.Single; break;
                    case DbType.Date: case DbType.DateTime: case DbType.DateTime2: _oracleDbType = OracleDbType.Date; break;
                    case DbType.Binary: _oracleDbType = OracleDbType.Blob; break;
                    default: _oracleDbType = OracleDbType.Varchar2; break;
                }
            }
        }

        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }

        public override string ParameterName
        {
            get { return _name; }
            set { _name = value ?? ""; }
        }

        public override int Size { get; set; }

        public override string SourceColumn
        {
            get { return _sourceColumn; }
            set { _sourceColumn = value ?? ""; }
        }

        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get; set; }

        public override void ResetDbType() => _oracleDbType = OracleDbType.Varchar2;

        public object Clone()
        {
            var p = new OracleParameter(_name, _oracleDbType, Size, Value, Direction);
            p.SourceColumn = SourceColumn;
            p.SourceVersion = SourceVersion;
            p.SourceColumnNullMapping = SourceColumnNullMapping;
            p.IsNullable = IsNullable;
            return p;
        }

        /// <summary>The name without a leading ':' or '@', upper-cased, as Oracle matches it.</summary>
        internal string Key => Normalize(_name);

        internal static string Normalize(string name) => (name ?? "").TrimStart(':', '@').ToUpperInvariant();

        private static OracleDbType InferType(object value)
        {
            if (value is int || value is short || value is byte) return OracleDbType.Int32;
            if (value is long) return OracleDbType.Int64;
            if (value is decimal) return OracleDbType.Decimal;
            if (value is double || value is float) return OracleDbType.Double;
            if (value is DateTime) return OracleDbType.Date;
            if (value is byte[]) return OracleDbType.Blob;
            return OracleDbType.Varchar2;
        }

        /// <summary>The value as the server receives it.</summary>
        internal object ToServerValue()
        {
            object v = Value;
            if (v == null || v == DBNull.Value) return DBNull.Value;
            if (v is string s)
            {
                if (s.Length == 0) return DBNull.Value;
                var inv = CultureInfo.InvariantCulture;
                switch (_oracleDbType)
                {
                    case OracleDbType.Int16: case OracleDbType.Int32: case OracleDbType.Int64:
                    case OracleDbType.Decimal:
                        return decimal.Parse(s.Trim(), NumberStyles.Float, inv);
                    case OracleDbType.Double: case OracleDbType.BinaryDouble: case OracleDbType.Single: case OracleDbType.BinaryFloat:
                        return double.Parse(s.Trim(), NumberStyles.Float, inv);
                    case OracleDbType.Date: case OracleDbType.TimeStamp: case OracleDbType.TimeStampLTZ: case OracleDbType.TimeStampTZ:
                        return DateTime.Parse(s, inv);
                }
                return s;
            }
            if (v is bool b) return b ? 1 : 0;
            if (v is char c) return c.ToString();
            return v;
        }
    }

    public sealed class OracleParameterCollection : DbParameterCollection
    {
        private readonly List<OracleParameter> _items = new List<OracleParameter>();

        internal List<OracleParameter> Items => _items;

        public override int Count => _items.Count;
        public override object SyncRoot => ((ICollection)_items).SyncRoot;

        public new OracleParameter this[int index]
        {
            get { return _items[index]; }
            set { _items[index] = value; }
        }

        public new OracleParameter this[string parameterName]
        {
            get
            {
                int i = IndexOf(parameterName);
                if (i < 0) throw new IndexOutOfRangeException("Parameter not found: " + parameterName);
                return _items[i];
            }
            set { _items[IndexOf(parameterName)] = value; }
        }

        public OracleParameter Add(OracleParameter param)
        {
            _items.Add(param);
            return param;
        }

        public override int Add(object value)
        {
            _items.Add((OracleParameter)value);
            return _items.Count - 1;
        }

        public OracleParameter Add(string name, object val) => Add(new OracleParameter(name, val));

        public OracleParameter Add(string name, OracleDbType dbType) => Add(new OracleParameter(name, dbType));

        public OracleParameter Add(string name, OracleDbType dbType, ParameterDirection direction) => Add(new OracleParameter(name, dbType, direction));

        public OracleParameter Add(string name, OracleDbType dbType, object val, ParameterDirection dir) => Add(new OracleParameter(name, dbType, val, dir));

        public OracleParameter Add(string name, OracleDbType dbType, int size) => Add(new OracleParameter(name, dbType, size));

        public OracleParameter Add(string name, OracleDbType dbType, int size, string srcColumn) => Add(new OracleParameter(name, dbType, size, srcColumn));

        public OracleParameter Add(string name, OracleDbType dbType, int size, object val, ParameterDirection dir) => Add(new OracleParameter(name, dbType, size, val, dir));

        public override void AddRange(Array values)
        {
            foreach (object o in values) Add(o);
        }

        public override void Clear() => _items.Clear();
        public override bool Contains(object value) => _items.Contains(value as OracleParameter);
        public override bool Contains(string value) => IndexOf(value) >= 0;
        public override void CopyTo(Array array, int index) => ((ICollection)_items).CopyTo(array, index);
        public override IEnumerator GetEnumerator() => _items.GetEnumerator();
        public override int IndexOf(object value) => _items.IndexOf(value as OracleParameter);

        public override int IndexOf(string parameterName)
        {
            string key = OracleParameter.Normalize(parameterName);
            return _items.FindIndex(p => p.Key == key);
        }

        public override void Insert(int index, object value) => _items.Insert(index, (OracleParameter)value);
        public override void Remove(object value) => _items.Remove(value as OracleParameter);
        public override void RemoveAt(int index) => _items.RemoveAt(index);
        public override void RemoveAt(string parameterName) => _items.RemoveAt(IndexOf(parameterName));
        protected override DbParameter GetParameter(int index) => _items[index];
        protected override DbParameter GetParameter(string parameterName) => this[parameterName];
        protected override void SetParameter(int index, DbParameter value) => _items[index] = (OracleParameter)value;
        protected override void SetParameter(string parameterName, DbParameter value) => _items[IndexOf(parameterName)] = (OracleParameter)value;
    }
}
