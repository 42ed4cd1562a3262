// Stand-in for Devart dotConnect for MySQL (Devart.Data.MySql, commercial): hands the work on to
// MySqlConnector (MySQL/MariaDB).
using Devart.Data;

namespace Devart.Data.MySql
{
    public class MySqlConnection : ProxyConnection
    {
        public MySqlConnection() { }
        public MySqlConnection(string connectionString) : base(connectionString) { }

        internal override string Provider => "mysql";
        internal override ProxyCommand NewCommand() => new MySqlCommand();
    }

    public class MySqlCommand : ProxyCommand
    {
        public MySqlCommand() { }
        public MySqlCommand(string commandText) : base(commandText, null) { }
        public MySqlCommand(string commandText, MySqlConnection connection) : base(commandText, connection) { }
    }

    public class MySqlDataAdapter : ProxyDataAdapter
    {
        public MySqlDataAdapter() { }
        public MySqlDataAdapter(MySqlCommand selectCommand) : base(selectCommand) { }
    }
}
