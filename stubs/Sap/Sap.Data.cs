// Stand-in for the SAP ADO.NET providers (Sap.Data.Hana, Sap.Data.SQLAnywhere): the plumbing under
// their connection, command, data adapter and command builder types. No SAP HANA or SQL Anywhere
// server is on these machines: opening a connection fails as an unreachable server does, so the
// code's own error path runs. Commands hold what the code puts in; run, they find no open connection.
using System;
using System.Data;
using System.Data.Common;
using StubData;

namespace Sap.Data
{
    /// <summary>Thrown on opening a connection: the server cannot be reached from here.</summary>
    internal sealed class ServerUnreachableException : DbException
    {
        internal ServerUnreachableException(string message) : base(message) { }
    }

    public abstract class UnreachableConnection : DbConnection
    {
        string _connectionString = "";

        protected UnreachableConnection() { }
        protected UnreachableConnection(string connectionString) { _connectionString = connectionString ?? ""; }

        internal abstract string ServerName { get; }
        internal abstract UnreachableCommand NewCommand();

        public override string ConnectionString { get => _connectionString; set => _connectionString = value ?? ""; }
        public override string Database => "";
        public override string DataSource => "";
        public override string ServerVersion => throw NotOpen();
        public override ConnectionState State => ConnectionState.Closed;

        /// <summary>
        /// Throws for any connection string, without reading it, so State never leaves Closed; a
        /// real SAP provider tries the server the string names and opens when it answers.
        /// </summary>
        public override void Open() =>
            throw new ServerUnreachableException("Unable to connect: no " + ServerName + " server can be reached.");
        public override void Close() { }
        public override void ChangeDatabase(string databaseName) => throw NotOpen();
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => throw NotOpen();
        protected override DbCommand CreateDbCommand()
        {
            var command = NewCommand();
            command.Connection = this;
            return command;
        }

        internal static InvalidOperationException NotOpen() => new InvalidOperationException("Connection is not open.");
    }

    public abstract class UnreachableCommand : DbCommand
    {
        string _commandText = "";
        readonly ParamList _parameters = new ParamList();

        protected UnreachableCommand() { }
        protected UnreachableCommand(string commandText, UnreachableConnection connection)
        {
            _commandText = commandText ?? "";
            DbConnection = connection;
        }

        public override string CommandText { get => _commandText; set => _commandText = value ?? ""; }
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; } = true;
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;
        protected override DbConnection DbConnection { get; set; }
        protected override DbParameterCollection DbParameterCollection => _parameters;
        protected override DbTransaction DbTransaction { get; set; }

        public override void Cancel() { }
        public override void Prepare() => throw UnreachableConnection.NotOpen();
        protected override DbParameter CreateDbParameter() => new Param();
        public override int ExecuteNonQuery() => throw UnreachableConnection.NotOpen();
        public override object ExecuteScalar() => throw UnreachableConnection.NotOpen();
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => throw UnreachableConnection.NotOpen();
    }

    public abstract class UnreachableDataAdapter : DbDataAdapter
    {
        protected UnreachableDataAdapter() { }
        protected UnreachableDataAdapter(UnreachableCommand selectCommand) { SelectCommand = selectCommand; }
    }

    public abstract class UnreachableCommandBuilder : DbCommandBuilder
    {
        protected UnreachableCommandBuilder() { }
        protected UnreachableCommandBuilder(UnreachableDataAdapter dataAdapter) { DataAdapter = dataAdapter; }

        /// <summary>
        /// An empty body: generated parameters get no provider type from the schema row, which a
        /// real provider's builder sets here.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause) { }
        protected override string GetParameterName(int parameterOrdinal) => ":p" + parameterOrdinal;
        protected override string GetParameterName(string parameterName) => ":" + parameterName;
        protected override string GetParameterPlaceholder(int parameterOrdinal) => "?";
        // The adapter never reaches a server, so no row is ever updated through it.
        protected override void SetRowUpdatingHandler(DbDataAdapter adapter) { }
    }
}
