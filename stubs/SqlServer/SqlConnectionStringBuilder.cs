// Stand-in for Microsoft.Data.SqlClient: SqlConnectionStringBuilder (the connection string's keys, with the connect timeout).
using System.Data.Common;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlConnectionStringBuilder : DbConnectionStringBuilder
    {
        public SqlConnectionStringBuilder(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public int ConnectTimeout
        {
            get { return TryGetValue("Connect Timeout", out object v) ? int.Parse(v.ToString()) : 15; }
            set { this["Connect Timeout"] = value; }
        }
    }
}
