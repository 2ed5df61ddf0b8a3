// Stand-in for ODP.NET's OracleDataAdapter and OracleCommandBuilder: Fill and Update run through
// the stand-in OracleCommand, so the same SQL translation applies.
using System;
using System.Data;
using System.Data.Common;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleDataAdapter : DbDataAdapter
    {
        public OracleDataAdapter() { }

        public OracleDataAdapter(OracleCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public OracleDataAdapter(string selectCommandText, OracleConnection selectConnection)
        {
            SelectCommand = new OracleCommand(selectCommandText, selectConnection);
        }

        public OracleDataAdapter(string selectCommandText, string selectConnectionString)
        {
            SelectCommand = new OracleCommand(selectCommandText, new OracleConnection(selectConnectionString));
        }

        public new OracleCommand SelectCommand { get => (OracleCommand)base.SelectCommand; set => base.SelectCommand = value; }
        public new OracleCommand InsertCommand { get => (OracleCommand)base.InsertCommand; set => base.InsertCommand = value; }
        public new OracleCommand UpdateCommand { get => (OracleCommand)base.UpdateCommand; set => base.UpdateCommand = value; }
        public new OracleCommand DeleteCommand { get => (OracleCommand)base.DeleteCommand; set => base.DeleteCommand = value; }

        internal event EventHandler<RowUpdatingEventArgs> Updating;

        protected override void OnRowUpdating(RowUpdatingEventArgs value)
        {
            Updating?.Invoke(this, value);
            base.OnRowUpdating(value);
        }

        protected override RowUpdatingEventArgs CreateRowUpdatingEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
            => new RowUpdatingEventArgs(dataRow, command, statementType, tableMapping);

        protected override RowUpdatedEventArgs CreateRowUpdatedEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
            => new RowUpdatedEventArgs(dataRow, command, statementType, tableMapping);
    }

    public sealed class OracleCommandBuilder : DbCommandBuilder
    {
        public OracleCommandBuilder() { }

        public OracleCommandBuilder(OracleDataAdapter da)
        {
            DataAdapter = da;
        }

        public new OracleDataAdapter DataAdapter { get => (OracleDataAdapter)base.DataAdapter; set => base.DataAdapter = value; }

        public new OracleCommand GetInsertCommand() => (OracleCommand)base.GetInsertCommand();
        public new OracleCommand GetUpdateCommand() => (OracleCommand)base.GetUpdateCommand();
        public new OracleCommand GetDeleteCommand() => (OracleCommand)base.GetDeleteCommand();

        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause)
        {
            var t = row["DataType"] as Type;
            if (t == typeof(decimal)) ((OracleParameter)parameter).OracleDbType = OracleDbType.Decimal;
            else if (t == typeof(DateTime)) ((OracleParameter)parameter).OracleDbType = OracleDbType.Date;
            else if (t == typeof(byte[])) ((OracleParameter)parameter).OracleDbType = OracleDbType.Blob;
            else if (t == typeof(double) || t == typeof(float)) ((OracleParameter)parameter).OracleDbType = OracleDbType.Double;
            else ((OracleParameter)parameter).OracleDbType = OracleDbType.Varchar2;
        }

        protected override string GetParameterName(int parameterOrdinal) => ":p" + parameterOrdinal;
        protected override string GetParameterName(string parameterName) => ":" + parameterName;
        protected override string GetParameterPlaceholder(int parameterOrdinal) => ":p" + parameterOrdinal;

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            var a = (OracleDataAdapter)adapter;
            if (adapter == base.DataAdapter) a.Updating += (s, e) => RowUpdatingHandler(e);
        }
    }
}
