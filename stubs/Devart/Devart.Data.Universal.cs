// Stand-in for Devart dotConnect Universal (Devart.Data.Universal, commercial): UniConnection picks
// the served provider by the "provider=" key of its connection string (mysql -> MySqlConnector,
// postgresql -> Npgsql, sqlite -> Microsoft.Data.Sqlite; oracle fails as an unreachable server).
using Devart.Data;

namespace Devart.Data.Universal
{
    public class UniConnection : ProxyConnection
    {
        public UniConnection() { }
        public UniConnection(string connectionString) : base(connectionString) { }

        /// <summary>
        /// Only the mysql, postgresql, sqlite and oracle names are served here. Any other provider
        /// that dotConnect Universal supports, such as SQL Server, fails on Open with an
        /// ArgumentException.
        /// </summary>
        internal override string Provider => Providers.Normalize(Providers.ProviderKey(ConnectionString));
        internal override ProxyCommand NewCommand() => new UniCommand();
    }

    public class UniCommand : ProxyCommand
    {
        public UniCommand() { }
        public UniCommand(string commandText) : base(commandText, null) { }
        public UniCommand(string commandText, UniConnection connection) : base(commandText, connection) { }

        public new UniDataReader ExecuteReader() => (UniDataReader)base.ExecuteReader();
        public new UniDataReader ExecuteReader(System.Data.CommandBehavior behavior) => (UniDataReader)base.ExecuteReader(behavior);

        internal override ProxyDataReader Wrap(System.Data.Common.DbDataReader reader, System.Data.Common.DbCommand command) =>
            new UniDataReader(reader, command);
    }

    public class UniDataReader : ProxyDataReader
    {
        internal UniDataReader(System.Data.Common.DbDataReader reader, System.Data.Common.DbCommand command) : base(reader, command) { }
    }

    public class UniDataAdapter : ProxyDataAdapter
    {
        public UniDataAdapter() { }
        public UniDataAdapter(UniCommand selectCommand) : base(selectCommand) { }
    }

    public class UniCommandBuilder : ProxyCommandBuilder
    {
        public UniCommandBuilder() { }
        public UniCommandBuilder(UniDataAdapter dataAdapter) : base(dataAdapter) { }
    }
}
