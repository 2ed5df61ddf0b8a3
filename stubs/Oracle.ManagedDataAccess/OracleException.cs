// Stand-in for ODP.NET's OracleException: a database error, its message led by an ORA- style
// code as the program's handlers test for (for example "ORA-12570" for a lost connection).
using System;
using System.Data.Common;
using MySqlConnector;

namespace Oracle.ManagedDataAccess.Client
{
    [Serializable]
    public sealed class OracleException : DbException
    {
        public OracleException(int number, string message, Exception inner)
            : base(message, inner)
        {
            Number = number;
        }

        public int Number { get; }

        internal static OracleException From(MySqlException ex)
        {
            int ora;
            switch (ex.ErrorCode)
            {
                case MySqlErrorCode.UnableToConnectToHost: ora = 12541; break;
                case MySqlErrorCode.DuplicateKeyEntry: ora = 1; break;
                case MySqlErrorCode.NoSuchTable: ora = 942; break;
                case MySqlErrorCode.ParseError: ora = 900; break;
                case MySqlErrorCode.BadFieldError: ora = 904; break;
                case MySqlErrorCode.ColumnCannotBeNull: ora = 1400; break;
                case MySqlErrorCode.RowIsReferenced2: ora = 2292; break;
                case MySqlErrorCode.NoReferencedRow2: ora = 2291; break;
                case MySqlErrorCode.DataTooLong: ora = 12899; break;
                default: ora = ex.Number == 0 ? 12570 : 20000 + ex.Number % 1000; break;
            }
            return new OracleException(ora, "ORA-" + ora.ToString("00000") + ": " + ex.Message, ex);
        }
    }
}
