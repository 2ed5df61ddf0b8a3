// Stand-in for ODP.NET's OracleConnection: reads the TNS descriptor the program writes
// (HOST, PORT, SERVICE_NAME, User Id, Password) and opens a MySqlConnector connection to that
// host and port, with the service name as the database.
using System;
using System.Data;
using System.Data.Common;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleConnection : DbConnection, ICloneable
    {
        private string _connectionString = "";
        internal MySqlConnection Inner { get; private set; } = new MySqlConnection();

        /// <summary>
        /// The reader last opened on this connection. Oracle lets a reader stay open while other
        /// commands run on its connection; MariaDB does not, so that reader keeps the rest of its
        /// rows in memory before the connection is used again.
        /// </summary>
        internal OracleDataReader OpenReader { get; set; }

        internal MySqlConnection Free()
        {
            OpenReader?.Detach();
            OpenReader = null;
            return Inner;
        }

        public OracleConnection() { }

        public OracleConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get { return _connectionString; }
            set
            {
                _connectionString = value ?? "";
                Inner.ConnectionString = ToMySql(_connectionString);
            }
        }

        internal static string ToMySql(string oracle)
        {
            if (string.IsNullOrEmpty(oracle)) return "";
            var b = new MySqlConnectionStringBuilder();
            b.Server = Part(oracle, @"\(HOST\s*=\s*([^)]*)\)") ?? "localhost";
            b.Port = uint.Parse(Part(oracle, @"\(PORT\s*=\s*(\d+)\)") ?? "1521");
            b.Database = Part(oracle, @"\(SERVICE_NAME\s*=\s*([^)]*)\)") ?? Part(oracle, @"\(SID\s*=\s*([^)]*)\)") ?? "";
            b.UserID = Part(oracle, @"User\s*Id\s*=\s*([^;]*)") ?? "";
            b.Password = Part(oracle, @"Password\s*=\s*([^;]*)") ?? "";
            b.CharacterSet = "utf8mb4";
            b.AllowUserVariables = true;
            // The server runs with NO_BACKSLASH_ESCAPES, so a backslash in a value stays as Oracle keeps it.
            b.NoBackslashEscapes = true;
            b.ConvertZeroDateTime = true;
            b.TreatTinyAsBoolean = false;
            b.GuidFormat = MySqlGuidFormat.None;
            b.ConnectionTimeout = 15;
            return b.ConnectionString;
        }

        private static string Part(string s, string pattern)
        {
            var m = Regex.Match(s, pattern, RegexOptions.IgnoreCase);
            return m.Success ? m.Groups[1].Value.Trim() : null;
        }

        public override string Database => Inner.Database;
        public override string DataSource => Inner.DataSource;
        public override string ServerVersion => Inner.ServerVersion;
        public override ConnectionState State => Inner.State;

        public override void ChangeDatabase(string databaseName) => Inner.ChangeDatabase(databaseName);

        public override void Close()
        {
            ActiveTransaction = null;
            Inner.Close();
        }

        public override void Open()
        {
            try
            {
                Inner.Open();
            }
            catch (MySqlException ex)
            {
                throw OracleException.From(ex);
            }
        }

        public new OracleTransaction BeginTransaction() => (OracleTransaction)BeginDbTransaction(IsolationLevel.ReadCommitted);

        public new OracleTransaction BeginTransaction(IsolationLevel isolationLevel) => (OracleTransaction)BeginDbTransaction(isolationLevel);

        /// <summary>The open transaction, which every command on this connection joins, as in ODP.NET.</summary>
        internal OracleTransaction ActiveTransaction { get; set; }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            if (isolationLevel == IsolationLevel.Unspecified) isolationLevel = IsolationLevel.ReadCommitted;
            ActiveTransaction = new OracleTransaction(this, Free().BeginTransaction(isolationLevel));
            return ActiveTransaction;
        }

        public new OracleCommand CreateCommand() => new OracleCommand("", this);

        protected override DbCommand CreateDbCommand() => CreateCommand();

        public object Clone() => new OracleConnection(_connectionString);

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
