// Stand-in for ODP.NET's OracleTransaction over a MySqlConnector transaction.
using System.Data;
using System.Data.Common;
using MySqlConnector;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleTransaction : DbTransaction
    {
        private readonly OracleConnection _connection;
        internal MySqlTransaction Inner { get; }

        internal OracleTransaction(OracleConnection connection, MySqlTransaction inner)
        {
            _connection = connection;
            Inner = inner;
        }

        public new OracleConnection Connection => _connection;
        protected override DbConnection DbConnection => _connection;
        public override IsolationLevel IsolationLevel => Inner.IsolationLevel;
        public override void Commit()
        {
            _connection.Free();
            Inner.Commit();
            End();
        }

        public override void Rollback()
        {
            _connection.Free();
            Inner.Rollback();
            End();
        }

        private void End()
        {
            if (_connection.ActiveTransaction == this) _connection.ActiveTransaction = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
