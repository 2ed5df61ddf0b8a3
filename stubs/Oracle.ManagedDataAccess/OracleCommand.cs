// Stand-in for ODP.NET's OracleCommand: binds by position (the default) or by name (BindByName),
// joins the connection's open transaction as ODP.NET does, and runs the translated SQL through
// MySqlConnector. Stored procedures run as CALL, with out-parameters read back; the binds of a
// RETURNING ... INTO are read back from the row the statement returns.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Linq;
using MySqlConnector;

namespace Oracle.ManagedDataAccess.Client
{
    public sealed class OracleCommand : DbCommand, ICloneable
    {
        private OracleConnection _connection;
        private readonly OracleParameterCollection _parameters = new OracleParameterCollection();
        private string _commandText = "";

        public OracleCommand() { }

        public OracleCommand(string cmdText)
        {
            CommandText = cmdText;
        }

        public OracleCommand(string cmdText, OracleConnection conn)
        {
            CommandText = cmdText;
            _connection = conn;
        }

        public OracleCommand(string cmdText, OracleConnection conn, OracleTransaction tx)
            : this(cmdText, conn)
        {
            Transaction = tx;
        }

        public bool BindByName { get; set; }
        public override string CommandText { get => _commandText; set => _commandText = value ?? ""; }
        public override int CommandTimeout { get; set; } = 0;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.None;

        public new OracleConnection Connection { get => _connection; set => _connection = value; }
        protected override DbConnection DbConnection { get => _connection; set => _connection = (OracleConnection)value; }

        public new OracleParameterCollection Parameters => _parameters;
        protected override DbParameterCollection DbParameterCollection => _parameters;

        public new OracleTransaction Transaction { get; set; }
        protected override DbTransaction DbTransaction { get => Transaction; set => Transaction = (OracleTransaction)value; }

        public override void Cancel() { }
        public override void Prepare() { }

        public object Clone()
        {
            var c = new OracleCommand(_commandText, _connection) { CommandType = CommandType, BindByName = BindByName, CommandTimeout = CommandTimeout, Transaction = Transaction };
            foreach (OracleParameter p in _parameters) c.Parameters.Add((OracleParameter)p.Clone());
            return c;
        }

        protected override DbParameter CreateDbParameter() => new OracleParameter();
        public new OracleParameter CreateParameter() => new OracleParameter();

        /// <summary>Out-parameters to read back after the command, in the order of the row that holds them.</summary>
        private readonly List<KeyValuePair<OracleParameter, string>> _outs = new List<KeyValuePair<OracleParameter, string>>();

        private MySqlCommand Build()
        {
            if (_connection == null) throw new InvalidOperationException("Connection property has not been initialized.");
            if (_connection.State != ConnectionState.Open) throw new InvalidOperationException("Connection must be open for this operation");
            var cmd = _connection.Free().CreateCommand();
            cmd.CommandTimeout = CommandTimeout;
            cmd.Transaction = _connection.ActiveTransaction?.Inner;
            _outs.Clear();
            if (CommandType == CommandType.StoredProcedure)
            {
                var args = new List<string>();
                var pre = new List<string>();
                int k = 0;
                foreach (OracleParameter p in _parameters.Items)
                {
                    if (p.Direction == ParameterDirection.ReturnValue) continue;
                    if (p.Direction == ParameterDirection.Input)
                    {
                        args.Add("@p" + k);
                        cmd.Parameters.AddWithValue("@p" + k, p.ToServerValue());
                    }
                    else
                    {
                        string v = "@o" + k;
                        pre.Add("SET " + v + " = @p" + k);
                        cmd.Parameters.AddWithValue("@p" + k, p.Direction == ParameterDirection.InputOutput ? p.ToServerValue() : DBNull.Value);
                        args.Add(v);
                        _outs.Add(new KeyValuePair<OracleParameter, string>(p, v));
                    }
                    k++;
                }
                string text = string.Join("; ", pre.Concat(new[] { "CALL " + _commandText.Trim() + "(" + string.Join(", ", args) + ")" }));
                if (_outs.Count > 0) text += "; SELECT " + string.Join(", ", _outs.Select(o => o.Value));
                cmd.CommandText = text;
                return cmd;
            }

            var names = new List<string>();
            var intos = new List<int>();
            cmd.CommandText = SqlTranslator.Translate(_commandText, names, intos);
            var positional = _parameters.Items.ToList();
            for (int i = 0; i < names.Count; i++)
            {
                OracleParameter p;
                if (BindByName)
                {
                    int idx = _parameters.IndexOf(names[i]);
                    p = idx < 0 ? null : _parameters[idx];
                }
                else
                {
                    p = i < positional.Count ? positional[i] : null;
                }
                if (p == null) throw new OracleException(1008, "ORA-01008: not all variables bound", null);
                if (intos.Contains(i)) _outs.Add(new KeyValuePair<OracleParameter, string>(p, names[i]));
                else cmd.Parameters.AddWithValue("@p" + i, p.ToServerValue());
            }
            return cmd;
        }

        /// <summary>Sets the out-parameters from the row that holds them; returns the rows read.</summary>
        private int ReadOuts(MySqlDataReader r)
        {
            int rows = 0;
            do
            {
                while (r.FieldCount == _outs.Count && r.Read())
                {
                    rows++;
                    for (int i = 0; i < _outs.Count; i++)
                        _outs[i].Key.Value = OracleDataReader.Convert(r.GetValue(i));
                }
            } while (r.NextResult());
            return rows;
        }

        /// <summary>
        /// Runs cmd; where MariaDB refuses a repeated table alias that Oracle takes (1066), runs it
        /// again with the repeats told apart (SqlTranslator.Unalias).
        /// </summary>
        private static T Run<T>(MySqlCommand cmd, Func<MySqlCommand, T> run)
        {
            try
            {
                return run(cmd);
            }
            catch (MySqlException ex) when (ex.ErrorCode == MySqlErrorCode.NonUniqueTable)
            {
                string text = SqlTranslator.Unalias(cmd.CommandText, System.Text.RegularExpressions.Regex.Match(ex.Message, "'([^']+)'").Groups[1].Value, table =>
                {
                    var names = new HashSet<string>();
                    using (var c = cmd.Connection.CreateCommand())
                    {
                        c.Transaction = cmd.Transaction;
                        c.CommandText = "select lower(column_name) from information_schema.columns where table_schema = database() and table_name = @t";
                        c.Parameters.AddWithValue("@t", table.ToLowerInvariant());
                        using (var r = c.ExecuteReader())
                            while (r.Read()) names.Add(r.GetString(0));
                    }
                    return names;
                });
                if (text == cmd.CommandText) throw;
                cmd.CommandText = text;
                return Run(cmd, run);
            }
        }

        public override int ExecuteNonQuery()
        {
            try
            {
                using (var cmd = Build())
                {
                    if (_outs.Count == 0) return Run(cmd, c => c.ExecuteNonQuery());
                    using (var r = Run(cmd, c => c.ExecuteReader()))
                    {
                        int rows = ReadOuts(r);
                        return CommandType == CommandType.StoredProcedure ? r.RecordsAffected : rows;
                    }
                }
            }
            catch (MySqlException ex)
            {
                throw OracleException.From(ex);
            }
        }

        public override object ExecuteScalar()
        {
            try
            {
                using (var cmd = Build())
                {
                    if (_outs.Count == 0) return OracleDataReader.Convert(Run(cmd, c => c.ExecuteScalar()));
                    // As in ODP.NET, a call or a RETURNING ... INTO hands its values back only through
                    // the out-parameters.
                    using (var r = Run(cmd, c => c.ExecuteReader()))
                        ReadOuts(r);
                    return null;
                }
            }
            catch (MySqlException ex)
            {
                throw OracleException.From(ex);
            }
        }

        public new OracleDataReader ExecuteReader() => (OracleDataReader)ExecuteDbDataReader(CommandBehavior.Default);

        public new OracleDataReader ExecuteReader(CommandBehavior behavior) => (OracleDataReader)ExecuteDbDataReader(behavior);

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            try
            {
                var cmd = Build();
                var reader = new OracleDataReader(Run(cmd, c => c.ExecuteReader(behavior)), cmd);
                _connection.OpenReader = reader;
                return reader;
            }
            catch (MySqlException ex)
            {
                throw OracleException.From(ex);
            }
        }
    }
}
