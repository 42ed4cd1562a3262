// Stand-in for the SAP SQL Anywhere ADO.NET provider (Sap.Data.SQLAnywhere): no SQL Anywhere
// server is on these machines, so opening a connection fails as an unreachable server does.
namespace Sap.Data.SQLAnywhere
{
    public class SAConnection : UnreachableConnection
    {
        public SAConnection() { }
        public SAConnection(string connectionString) : base(connectionString) { }

        internal override string ServerName => "SQL Anywhere";
        internal override UnreachableCommand NewCommand() => new SACommand();
    }

    public class SACommand : UnreachableCommand
    {
        public SACommand() { }
        public SACommand(string commandText) : base(commandText, null) { }
        public SACommand(string commandText, SAConnection connection) : base(commandText, connection) { }
    }

    public class SADataAdapter : UnreachableDataAdapter
    {
        public SADataAdapter() { }
        public SADataAdapter(SACommand selectCommand) : base(selectCommand) { }
    }

    public class SACommandBuilder : UnreachableCommandBuilder
    {
        public SACommandBuilder() { }
        public SACommandBuilder(SADataAdapter dataAdapter) : base(dataAdapter) { }
    }
}
