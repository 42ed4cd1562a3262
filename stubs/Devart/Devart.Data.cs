// Stand-in for Devart dotConnect (Devart.Data, commercial): the plumbing under the Uni*, MySql*,
// PgSql* and Oracle* stand-ins. A connection hands the real work on to a served ADO.NET provider
// chosen by its provider name: MySqlConnector for MySQL/MariaDB, Npgsql for PostgreSQL, and
// Microsoft.Data.Sqlite (on the system's libsqlite3) for SQLite. The dotConnect keys of the
// connection string that the served provider knows are handed on, the others left out. There is
// no Oracle server on these machines: opening an Oracle connection fails as an unreachable server
// does. Queries return what the database holds.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.IO;
using Microsoft.Data.Sqlite;
using MySqlConnector;
using Npgsql;
using StubData;

namespace Devart.Data
{
    /// <summary>Thrown on opening a connection to a server that cannot be reached from here.</summary>
    internal sealed class ServerUnreachableException : DbException
    {
        internal ServerUnreachableException(string message) : base(message) { }
    }

    internal static class Providers
    {
        /// <summary>The provider key's value, folded to mysql, postgresql, sqlite or oracle.</summary>
        internal static string Normalize(string name)
        {
            var n = (name ?? "").Trim().ToLowerInvariant().Replace(" ", "");
            if (n.StartsWith("mysql") || n.StartsWith("mariadb")) return "mysql";
            if (n.StartsWith("postgre") || n.StartsWith("pgsql")) return "postgresql";
            if (n.StartsWith("sqlite")) return "sqlite";
            if (n.StartsWith("oracle")) return "oracle";
            return n;
        }

        /// <summary>The last "provider=" value of a connection string (read by hand: an Oracle
        /// descriptor is no valid key/value list).</summary>
        internal static string ProviderKey(string connectionString)
        {
            string found = "";
            foreach (var part in (connectionString ?? "").Split(';'))
            {
                int eq = part.IndexOf('=');
                if (eq > 0 && part.Substring(0, eq).Trim().Equals("provider", StringComparison.OrdinalIgnoreCase))
                    found = part.Substring(eq + 1).Trim();
            }
            return found;
        }

        /// <summary>An unopened connection of the served provider; null for Oracle.</summary>
        internal static DbConnection Create(string provider, string connectionString)
        {
            DbConnectionStringBuilder target;
            DbConnection connection;
            switch (provider)
            {
                case "oracle":
                    return null;
                case "mysql":
                    target = new MySqlConnectionStringBuilder();
                    connection = new MySqlConnection();
                    break;
                case "postgresql":
                    target = new NpgsqlConnectionStringBuilder();
                    connection = new NpgsqlConnection();
                    break;
                case "sqlite":
                    target = new SqliteConnectionStringBuilder();
                    connection = new SqliteConnection();
                    break;
                case "":
                    throw new InvalidOperationException("Provider is not specified.");
                default:
                    throw new ArgumentException("Provider '" + provider + "' is not installed.");
            }
            var source = new DbConnectionStringBuilder { ConnectionString = connectionString ?? "" };
            foreach (string key in source.Keys)
            {
                if (key.Equals("provider", StringComparison.OrdinalIgnoreCase)) continue;
                object value = source[key];
                if (provider == "sqlite" && Path.DirectorySeparatorChar == '/' && value is string path &&
                    (key.Equals("data source", StringComparison.OrdinalIgnoreCase) ||
                     key.Equals("datasource", StringComparison.OrdinalIgnoreCase)))
                    value = path.Replace('\\', '/');
                try { target[key] = value; }
                catch (ArgumentException) { }       // a dotConnect key the served provider lacks
                catch (KeyNotFoundException) { }
            }
            connection.ConnectionString = target.ConnectionString;
            return connection;
        }
    }

    /// <summary>A connection that hands its work on to the served provider's connection.</summary>
    public abstract class ProxyConnection : DbConnection
    {
        string _connectionString = "";
        DbConnection _inner;

        protected ProxyConnection() { }
        protected ProxyConnection(string connectionString) { _connectionString = connectionString ?? ""; }

        /// <summary>mysql, postgresql, sqlite or oracle.</summary>
        internal abstract string Provider { get; }
        internal abstract ProxyCommand NewCommand();
        internal DbConnection Inner => _inner;

        public override string ConnectionString
        {
            get => _connectionString;
            set
            {
                if (State != ConnectionState.Closed) throw new InvalidOperationException("The connection is open.");
                _connectionString = value ?? "";
                _inner?.Dispose();
                _inner = null;
            }
        }
        public override string Database => _inner?.Database ?? "";
        public override string DataSource => _inner?.DataSource ?? "";
        public override string ServerVersion => Opened().ServerVersion;
        public override ConnectionState State => _inner?.State ?? ConnectionState.Closed;

        public override void Open()
        {
            if (State == ConnectionState.Open) return;
            if (_inner == null) _inner = Providers.Create(Provider, _connectionString);
            if (_inner == null)
                throw new ServerUnreachableException("Unable to connect: no " + Provider + " server can be reached.");
            _inner.Open();
        }
        public override void Close() => _inner?.Close();
        public override void ChangeDatabase(string databaseName) => Opened().ChangeDatabase(databaseName);
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) =>
            Opened().BeginTransaction(isolationLevel);
        protected override DbCommand CreateDbCommand()
        {
            var command = NewCommand();
            command.Connection = this;
            return command;
        }

        public override DataTable GetSchema() => Opened().GetSchema();
        public override DataTable GetSchema(string collectionName) => GetSchema(collectionName, null);
        public override DataTable GetSchema(string collectionName, string[] restrictionValues)
        {
            var inner = Opened();
            if (Provider == "sqlite" && string.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase))
            {
                // Microsoft.Data.Sqlite has no schema collections: the tables come from sqlite_master.
                using (var command = inner.CreateCommand())
                {
                    command.CommandText = "SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, name AS TABLE_NAME, " +
                                          "'TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%'";
                    var table = new DataTable("Tables");
                    using (var reader = command.ExecuteReader()) table.Load(reader);
                    return table;
                }
            }
            if (Provider == "mysql" && restrictionValues == null && string.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase))
                restrictionValues = new[] { null, inner.Database };   // as dotConnect: the tables of the current database
            return restrictionValues == null ? inner.GetSchema(collectionName) : inner.GetSchema(collectionName, restrictionValues);
        }

        DbConnection Opened()
        {
            if (State != ConnectionState.Open) throw new InvalidOperationException("Connection is not opened.");
            return _inner;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                _inner?.Dispose();
                _inner = null;
            }
            base.Dispose(disposing);
        }
    }

    /// <summary>A command run as a command of the served provider on the inner connection.</summary>
    public abstract class ProxyCommand : DbCommand
    {
        string _commandText = "";
        int _commandTimeout = 30;
        ProxyConnection _connection;
        readonly ParamList _parameters = new ParamList();
        DbCommand _running;

        protected ProxyCommand() { }
        protected ProxyCommand(string commandText, ProxyConnection connection)
        {
            _commandText = commandText ?? "";
            _connection = connection;
        }

        public override string CommandText { get => _commandText; set => _commandText = value ?? ""; }
        public override int CommandTimeout
        {
            get => _commandTimeout;
            set
            {
                if (value < 0) throw new ArgumentException("CommandTimeout must not be negative.");
                _commandTimeout = value;
            }
        }
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; } = true;
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;
        protected override DbConnection DbConnection { get => _connection; set => _connection = (ProxyConnection)value; }
        protected override DbParameterCollection DbParameterCollection => _parameters;
        protected override DbTransaction DbTransaction { get; set; }

        public override void Cancel() => _running?.Cancel();
        /// <summary>
        /// Prepare does nothing in this stub, unlike dotConnect, which prepares the statement on
        /// the server. The served command is only built when the command runs.
        /// </summary>
        public override void Prepare() { }
        protected override DbParameter CreateDbParameter() => new Param();

        internal virtual ProxyDataReader Wrap(DbDataReader reader, DbCommand command) => new ProxyDataReader(reader, command);

        DbCommand Build()
        {
            if (_connection == null) throw new InvalidOperationException("Connection property has not been initialized.");
            if (_connection.State != ConnectionState.Open) throw new InvalidOperationException("Connection is not opened.");
            var command = _connection.Inner.CreateCommand();
            command.CommandText = _commandText;
            command.CommandType = CommandType;
            // dotConnect takes any timeout; the served providers count it in milliseconds as an int.
            command.CommandTimeout = Math.Min(_commandTimeout, int.MaxValue / 1000);
            if (DbTransaction != null) command.Transaction = DbTransaction;
            foreach (DbParameter p in _parameters)
            {
                var q = command.CreateParameter();
                q.ParameterName = p.ParameterName;
                q.Direction = p.Direction;
                if (p.Size != 0) q.Size = p.Size;     // a size of 0 would cut text to nothing
                if (!(p is Param own) || own.DbTypeSet) q.DbType = p.DbType;
                q.Value = p.Value ?? DBNull.Value;
                command.Parameters.Add(q);
            }
            _running = command;
            return command;
        }

        void CopyBack(DbCommand command)
        {
            for (int i = 0; i < _parameters.Count; i++)
                if (_parameters[i].Direction != ParameterDirection.Input)
                    _parameters[i].Value = command.Parameters[i].Value;
        }

        public override int ExecuteNonQuery()
        {
            using (var command = Build())
            {
                int n = command.ExecuteNonQuery();
                CopyBack(command);
                _running = null;
                return n;
            }
        }

        public override object ExecuteScalar()
        {
            using (var command = Build())
            {
                var value = command.ExecuteScalar();
                CopyBack(command);
                _running = null;
                return value;
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            var command = Build();
            try
            {
                return Wrap(command.ExecuteReader(behavior), command);
            }
            catch
            {
                command.Dispose();
                _running = null;
                throw;
            }
        }
    }

    /// <summary>A reader over the served provider's reader.</summary>
    public class ProxyDataReader : DbDataReader
    {
        readonly DbDataReader _reader;
        readonly DbCommand _command;

        internal ProxyDataReader(DbDataReader reader, DbCommand command)
        {
            _reader = reader;
            _command = command;
        }

        public override object this[int ordinal] => _reader[ordinal];
        public override object this[string name] => _reader[name];
        public override int Depth => _reader.Depth;
        public override int FieldCount => _reader.FieldCount;
        public override bool HasRows => _reader.HasRows;
        public override bool IsClosed => _reader.IsClosed;
        public override int RecordsAffected => _reader.RecordsAffected;
        public override int VisibleFieldCount => _reader.VisibleFieldCount;

        public override bool GetBoolean(int ordinal) => _reader.GetBoolean(ordinal);
        public override byte GetByte(int ordinal) => _reader.GetByte(ordinal);
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) =>
            _reader.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        public override char GetChar(int ordinal) => _reader.GetChar(ordinal);
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) =>
            _reader.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
        public override string GetDataTypeName(int ordinal) => _reader.GetDataTypeName(ordinal);
        public override DateTime GetDateTime(int ordinal) => _reader.GetDateTime(ordinal);
        public override decimal GetDecimal(int ordinal) => _reader.GetDecimal(ordinal);
        public override double GetDouble(int ordinal) => _reader.GetDouble(ordinal);
        public override System.Collections.IEnumerator GetEnumerator() => new DbEnumerator(this);
        public override Type GetFieldType(int ordinal) => _reader.GetFieldType(ordinal);
        public override float GetFloat(int ordinal) => _reader.GetFloat(ordinal);
        public override Guid GetGuid(int ordinal) => _reader.GetGuid(ordinal);
        public override short GetInt16(int ordinal) => _reader.GetInt16(ordinal);
        public override int GetInt32(int ordinal) => _reader.GetInt32(ordinal);
        public override long GetInt64(int ordinal) => _reader.GetInt64(ordinal);
        public override string GetName(int ordinal) => _reader.GetName(ordinal);
        public override int GetOrdinal(string name) => _reader.GetOrdinal(name);
        public override DataTable GetSchemaTable() => _reader.GetSchemaTable();
        public override string GetString(int ordinal) => _reader.GetString(ordinal);
        public override object GetValue(int ordinal) => _reader.GetValue(ordinal);
        public override int GetValues(object[] values) => _reader.GetValues(values);
        public override bool IsDBNull(int ordinal) => _reader.IsDBNull(ordinal);
        public override bool NextResult() => _reader.NextResult();
        public override bool Read() => _reader.Read();

        public override void Close()
        {
            _reader.Close();
            _command.Dispose();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }

    /// <summary>A data adapter over proxy commands; raises RowUpdating for the command builder.</summary>
    public abstract class ProxyDataAdapter : DbDataAdapter
    {
        internal event Action<RowUpdatingEventArgs> Updating;

        protected ProxyDataAdapter() { }
        protected ProxyDataAdapter(ProxyCommand selectCommand) { SelectCommand = selectCommand; }

        protected override void OnRowUpdating(RowUpdatingEventArgs value) => Updating?.Invoke(value);
    }

    /// <summary>Builds the insert, update and delete commands of a proxy data adapter.</summary>
    public abstract class ProxyCommandBuilder : DbCommandBuilder
    {
        protected ProxyCommandBuilder() { }
        protected ProxyCommandBuilder(ProxyDataAdapter dataAdapter) { DataAdapter = dataAdapter; }

        /// <summary>
        /// The empty body means parameters keep only what the base builder sets. No
        /// provider-specific parameter type is applied, as a provider's own command builder would
        /// do.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, System.Data.StatementType statementType, bool whereClause) { }
        protected override string GetParameterName(int parameterOrdinal) => "@p" + parameterOrdinal;
        protected override string GetParameterName(string parameterName) => "@" + parameterName;
        protected override string GetParameterPlaceholder(int parameterOrdinal) => "@p" + parameterOrdinal;

        protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
        {
            var proxy = (ProxyDataAdapter)adapter;
            if (adapter == DataAdapter) proxy.Updating -= Handler;
            else proxy.Updating += Handler;
        }

        void Handler(RowUpdatingEventArgs e) => RowUpdatingHandler(e);
    }
}
