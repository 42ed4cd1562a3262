// Stand-in for Devart dotConnect for Oracle (Devart.Data.Oracle, commercial). There is no Oracle
// server on these machines: opening a connection fails as an unreachable server does, so the
// code's own error path runs.
using Devart.Data;

namespace Devart.Data.Oracle
{
    public class OracleConnection : ProxyConnection
    {
        public OracleConnection() { }
        public OracleConnection(string connectionString) : base(connectionString) { }

        internal override string Provider => "oracle";
        internal override ProxyCommand NewCommand() => new OracleCommand();
    }

    public class OracleCommand : ProxyCommand
    {
        public OracleCommand() { }
        public OracleCommand(string commandText) : base(commandText, null) { }
        public OracleCommand(string commandText, OracleConnection connection) : base(commandText, connection) { }
    }

    public class OracleDataAdapter : ProxyDataAdapter
    {
        public OracleDataAdapter() { }
        public OracleDataAdapter(OracleCommand selectCommand) : base(selectCommand) { }
    }
}
