// Stand-in for the SAP HANA ADO.NET provider (Sap.Data.Hana): no HANA server is on these
// machines, so opening a connection fails as an unreachable server does.
namespace Sap.Data.Hana
{
    public class HanaConnection : UnreachableConnection
    {
        public HanaConnection() { }
        public HanaConnection(string connectionString) : base(connectionString) { }

        internal override string ServerName => "SAP HANA";
        internal override UnreachableCommand NewCommand() => new HanaCommand();
    }

    public class HanaCommand : UnreachableCommand
    {
        public HanaCommand() { }
        public HanaCommand(string commandText) : base(commandText, null) { }
        public HanaCommand(string commandText, HanaConnection connection) : base(commandText, connection) { }
    }

    public class HanaDataAdapter : UnreachableDataAdapter
    {
        public HanaDataAdapter() { }
        public HanaDataAdapter(HanaCommand selectCommand) : base(selectCommand) { }
    }
}
