// Stand-in for Microsoft.Data.SqlClient: SqlCommand. Text runs as translated T-SQL on SQLite;
// CommandType.StoredProcedure runs the procedure's T-SQL script (db/procs/<name>.sql) with the
// command's parameters, a parameter the script names but the call leaves out being NULL.
using System;
using System.Data;
using System.Data.Common;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlCommand : DbCommand, ICloneable
    {
        private readonly SqlParameterCollection _parameters = new SqlParameterCollection();

        public SqlCommand() { }
        public SqlCommand(string cmdText) { CommandText = cmdText; }
        public SqlCommand(string cmdText, SqlConnection connection) { CommandText = cmdText; Connection = connection; }
        public SqlCommand(string cmdText, SqlConnection connection, SqlTransaction transaction) : this(cmdText, connection) { Transaction = transaction; }

        public override string CommandText { get; set; } = "";
        /// <summary>
        /// The timeout is stored, but Build never gives it to the SQLite command, so nothing stops
        /// a long command. SqlClient ends a command that runs past it with a timeout error.
        /// </summary>
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; } = UpdateRowSource.Both;
        public new SqlConnection Connection { get; set; }
        public new SqlTransaction Transaction { get; set; }
        public new SqlParameterCollection Parameters => _parameters;

        protected override DbConnection DbConnection { get => Connection; set => Connection = (SqlConnection)value; }
        protected override DbParameterCollection DbParameterCollection => _parameters;
        protected override DbTransaction DbTransaction { get => Transaction; set => Transaction = (SqlTransaction)value; }

        /// <summary>
        /// Cancel does nothing in this stub. SqlClient's Cancel asks the server to stop the running
        /// command.
        /// </summary>
        public override void Cancel() { }
        /// <summary>
        /// Prepare does nothing here, unlike SqlClient's, which prepares the statement on the
        /// server.
        /// </summary>
        public override void Prepare() { }
        public new SqlParameter CreateParameter() => new SqlParameter();
        protected override DbParameter CreateDbParameter() => CreateParameter();

        /// <summary>The SQLite command for this command's T-SQL, its parameters bound.</summary>
        private SqliteCommand Build()
        {
            if (Connection == null || Connection.State != ConnectionState.Open)
                throw new InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.");
            string sql = CommandType == CommandType.StoredProcedure ? ProcedureText(CommandText) : CommandText;
            // A batch that is only a procedure's name runs that procedure, as on SQL Server.
            if (CommandType == CommandType.Text && Regex.IsMatch(sql, @"^\s*(?!(COMMIT|ROLLBACK|BEGIN|END)\b)[\w.\[\]]+\s*;?\s*$", RegexOptions.IgnoreCase)) sql = ProcedureText(sql.Trim().TrimEnd(';'));
            // EXEC name @a, @b, ...: that procedure, run with the command's parameters of those names.
            var exec = Regex.Match(sql, @"^\s*EXEC(?:UTE)?\s+([\w.\[\]]+)\s+@\w+(\s*,\s*@\w+)*\s*;?\s*$", RegexOptions.IgnoreCase);
            if (CommandType == CommandType.Text && exec.Success) sql = ProcedureText(exec.Groups[1].Value);
            sql = TableFromProcedure(sql);
            // DECLARE @v NVARCHAR(n) = expression EXEC sp_executesql @v, N'@a type, ...', @x, ...: the text that expression
            // gives, run with the values of @x, ... under the names @a, ...
            var dyn = Regex.Match(sql, @"^(?:\s*--[^\n]*\n)*\s*DECLARE\s+@(\w+)\s+N?VARCHAR\s*\(\s*(?:MAX|\d+)\s*\)\s*=\s*(.+?)\s+EXEC(?:UTE)?\s+sp_executesql\s+@\1\s*,\s*N?'([^']*)'((?:\s*,\s*@\w+)*)\s*;?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
            if (dyn.Success)
                using (var text = new SqlCommand("SELECT " + dyn.Groups[2].Value, Connection, Transaction))
                {
                    foreach (SqlParameter p in _parameters) text.Parameters.Add((SqlParameter)p.Clone());
                    var inner = Regex.Matches(dyn.Groups[3].Value, @"@(\w+)");
                    var outer = Regex.Matches(dyn.Groups[4].Value, @"@(\w+)");
                    var names = new System.Collections.Generic.Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                    for (int i = 0; i < inner.Count && i < outer.Count; i++) names[inner[i].Groups[1].Value] = outer[i].Groups[1].Value;
                    sql = Regex.Replace((string)text.ExecuteScalar(), @"@(\w+)", m => names.TryGetValue(m.Groups[1].Value, out string o) ? "@" + o : m.Value);
                }
            sql = TSqlMerge.Rewrite(sql);
            sql = TSqlOrderBy.Rewrite(sql);
            sql = Regex.Replace(sql, @"\bAPP_NAME\s*\(\s*\)", "'" + Connection.ApplicationName.Replace("'", "''") + "'", RegexOptions.IgnoreCase);
            sql = TSql.FullText(sql, table =>
            {
                var names = new System.Collections.Generic.List<string>();
                using (var c = Connection.Inner.CreateCommand())
                {
                    c.CommandText = "SELECT name FROM pragma_table_info(@t) WHERE type LIKE '%CHAR%' OR type LIKE '%TEXT%'";
                    c.Parameters.Add(new SqliteParameter("@t", table));
                    using (var r = c.ExecuteReader()) while (r.Read()) names.Add(r.GetString(0));
                }
                return names;
            });
            string translated = TSql.Translate(sql, Connection.Database, IsTable);
            var cmd = Connection.Inner.CreateCommand();
            cmd.CommandText = translated;
            var tx = Connection.Transaction;
            if (tx?.Inner != null) cmd.Transaction = tx.Inner;
            foreach (string name in TSql.ParameterNames(translated))
            {
                int i = _parameters.IndexOf(name);
                object value = i >= 0 ? _parameters[i].Value : null;
                if (value == null) value = DBNull.Value;
                if (value is bool b) value = b ? 1 : 0;
                cmd.Parameters.Add(new SqliteParameter("@" + name, value));
            }
            return cmd;
        }

        /// <summary>Whether the database holds a table of that name (sp_rename's object).</summary>
        private bool IsTable(string name)
        {
            using (var c = Connection.Inner.CreateCommand())
            {
                c.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name = @name COLLATE NOCASE";
                c.Parameters.Add(new SqliteParameter("@name", name));
                if (Connection.Transaction?.Inner != null) c.Transaction = Connection.Transaction.Inner;
                return Convert.ToInt32(c.ExecuteScalar()) > 0;
            }
        }

        /// <summary>
        /// DECLARE @T TABLE (columns) INSERT INTO @T EXEC proc, then statements that read @T: the procedure's
        /// rows become a common table expression with the table's column names.
        /// </summary>
        private string TableFromProcedure(string sql)
        {
            var m = Regex.Match(sql, @"^\s*DECLARE\s+@(\w+)\s+TABLE\s*\(", RegexOptions.IgnoreCase);
            if (!m.Success) return sql;
            int depth = 1, i = m.Index + m.Length;
            while (i < sql.Length && depth > 0) { if (sql[i] == '(') depth++; else if (sql[i] == ')') depth--; i++; }
            string cols = sql.Substring(m.Index + m.Length, i - 1 - m.Index - m.Length);
            var names = new System.Collections.Generic.List<string>();
            depth = 0;
            for (int j = 0, start = 0; j <= cols.Length; j++)
            {
                if (j == cols.Length || (cols[j] == ',' && depth == 0)) { names.Add(cols.Substring(start, j - start).Trim().Split(' ', '\t', '\r', '\n')[0]); start = j + 1; }
                else if (cols[j] == '(') depth++;
                else if (cols[j] == ')') depth--;
            }
            string table = m.Groups[1].Value;
            var e = Regex.Match(sql.Substring(i), @"^\s*INSERT\s+INTO\s+@" + table + @"\s+EXEC(UTE)?\s+([\w.\[\]]+)\s*;?", RegexOptions.IgnoreCase);
            if (!e.Success) return sql;
            string body = ProcedureText(e.Groups[2].Value).Trim().TrimEnd(';');
            string rest = Regex.Replace(sql.Substring(i + e.Length), "@" + table + @"\b", "tbl_" + table, RegexOptions.IgnoreCase);
            return "WITH tbl_" + table + " (" + string.Join(",", names) + ") AS (\n" + body + "\n) " + rest;
        }

        private string ProcedureText(string name)
        {
            name = Regex.Replace(name.Trim(), @"^(\[?dbo\]?\.)", "", RegexOptions.IgnoreCase).Trim('[', ']');
            string folder = SqlConnection.SchemaFolder;
            if (!string.IsNullOrEmpty(folder))
            {
                string file = Path.Combine(Path.Combine(folder, "procs"), name + ".sql");
                if (File.Exists(file)) return File.ReadAllText(file);
            }
            try
            {
                using (var cmd = Connection.Inner.CreateCommand())
                {
                    cmd.CommandText = "SELECT body FROM __procs WHERE name = @n";
                    cmd.Parameters.Add(new SqliteParameter("@n", name));
                    if (cmd.ExecuteScalar() is string body) return body;
                }
            }
            catch (SqliteException) { }
            throw new SqlException(2812, "Could not find stored procedure '" + name + "'.");
        }

        /// <summary>
        /// A ReturnValue parameter always gets 0 here, not the procedure's RETURN status that
        /// SqlClient gives. Output and InputOutput parameters are never written back.
        /// </summary>
        private void SetReturnValue()
        {
            foreach (SqlParameter p in _parameters)
                if (p.Direction == ParameterDirection.ReturnValue) p.Value = 0;
        }

        public override int ExecuteNonQuery()
        {
            using (var cmd = Build())
            {
                try
                {
                    int n = cmd.ExecuteNonQuery();
                    SetReturnValue();
                    return n;
                }
                catch (SqliteException ex) { throw SqlException.From(ex); }
            }
        }

        public override object ExecuteScalar()
        {
            using (var cmd = Build())
            {
                try
                {
                    object v = cmd.ExecuteScalar();
                    SetReturnValue();
                    return v;
                }
                catch (SqliteException ex) { throw SqlException.From(ex); }
            }
        }

        public new SqlDataReader ExecuteReader() => ExecuteReader(CommandBehavior.Default);

        public new SqlDataReader ExecuteReader(CommandBehavior behavior)
        {
            var cmd = Build();
            try
            {
                var reader = cmd.ExecuteReader(behavior & ~CommandBehavior.CloseConnection);
                SetReturnValue();
                return new SqlDataReader(reader, cmd, (behavior & CommandBehavior.CloseConnection) != 0 ? Connection : null);
            }
            catch (SqliteException ex)
            {
                cmd.Dispose();
                throw SqlException.From(ex);
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => ExecuteReader(behavior);

        public object Clone()
        {
            var c = new SqlCommand(CommandText, Connection, Transaction) { CommandType = CommandType, CommandTimeout = CommandTimeout };
            foreach (SqlParameter p in _parameters) c.Parameters.Add((SqlParameter)p.Clone());
            return c;
        }
    }
}
