// Stand-in for Microsoft.Data.SqlClient: SqlException (error number and message as SQL Server gives them).
using System;
using System.Data.Common;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlException : DbException
    {
        public int Number { get; }

        internal SqlException(int number, string message, Exception inner = null) : base(message, inner)
        {
            Number = number;
            HResult = unchecked((int)0x80131904);
        }

        /// <summary>Maps an error of the SQLite engine to the SQL Server error number that fits it best.</summary>
        internal static SqlException From(Exception ex)
        {
            if (ex is SqlException sql) return sql;
            string m = ex.Message ?? "";
            int number = 50000;
            if (m.Contains("no such table")) number = 208;
            else if (m.Contains("no such column")) number = 207;
            else if (m.Contains("UNIQUE constraint") || m.Contains("PRIMARY KEY") || m.Contains("not unique")) number = 2627;
            else if (m.Contains("NOT NULL constraint") || m.Contains("may not be NULL")) number = 515;
            else if (m.Contains("FOREIGN KEY")) number = 547;
            else if (m.Contains("syntax error")) number = 102;
            return new SqlException(number, m, ex);
        }
    }
}
