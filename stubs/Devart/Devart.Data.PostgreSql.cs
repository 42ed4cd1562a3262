// Stand-in for Devart dotConnect for PostgreSQL (Devart.Data.PostgreSql, commercial): hands the
// work on to Npgsql.
using Devart.Data;

namespace Devart.Data.PostgreSql
{
    public class PgSqlConnection : ProxyConnection
    {
        public PgSqlConnection() { }
        public PgSqlConnection(string connectionString) : base(connectionString) { }

        internal override string Provider => "postgresql";
        internal override ProxyCommand NewCommand() => new PgSqlCommand();
    }

    public class PgSqlCommand : ProxyCommand
    {
        public PgSqlCommand() { }
        public PgSqlCommand(string commandText) : base(commandText, null) { }
        public PgSqlCommand(string commandText, PgSqlConnection connection) : base(commandText, connection) { }
    }

    public class PgSqlDataAdapter : ProxyDataAdapter
    {
        public PgSqlDataAdapter() { }
        public PgSqlDataAdapter(PgSqlCommand selectCommand) : base(selectCommand) { }
    }
}
