// Stand-in for Microsoft.Data.SqlClient: SqlConnection. "Initial Catalog" names the SQLite file
// <catalog>.db in the folder OBNEZO_DB_DIR (default: beside the program). A missing file is made
// from the T-SQL scripts in the folder OBNEZO_DB_SCHEMA (the repository's db/) when that is set;
// otherwise opening fails as SQL Server does for a database that is not there. The first file made from a
// folder is kept in memory and copied for the next ones in the same process (the scripts take seconds to run).
using System;
using System.Data;
using System.Data.Common;
using System.IO;
using Mono.Data.Sqlite;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlConnection : DbConnection, ICloneable
    {
        private string _connectionString = "";
        private SqliteConnection _inner;
        internal SqlTransaction Transaction;
        private static readonly System.Collections.Generic.Dictionary<string, byte[]> Made = new System.Collections.Generic.Dictionary<string, byte[]>();

        static SqlConnection() { TSqlFunctions.Register(); }

        public SqlConnection() { }
        public SqlConnection(string connectionString) { ConnectionString = connectionString; }

        internal SqliteConnection Inner => _inner;

        public override string ConnectionString
        {
            get => _connectionString;
            set => _connectionString = value ?? "";
        }

        private string Key(params string[] names)
        {
            var b = new DbConnectionStringBuilder { ConnectionString = _connectionString };
            foreach (var n in names)
                if (b.TryGetValue(n, out var v)) return Convert.ToString(v);
            return "";
        }

        public override string Database => Key("Initial Catalog", "Database");
        /// <summary>The connection's Application Name (what APP_NAME() and sp_who2's ProgramName give).</summary>
        internal string ApplicationName => Key("Application Name", "App");
        public override string DataSource => Key("Data Source", "Server", "Address", "Addr", "Network Address");
        /// <summary>
        /// This is always 15 in this stub, whatever the connection string's Connect Timeout says.
        /// SqlClient reports that key's value, with 15 only as its default.
        /// </summary>
        public override int ConnectionTimeout => 15;
        public override string ServerVersion => "16.00.0000 (SQLite " + SqliteConnection.SQLiteVersion + " stand-in)";
        public override ConnectionState State => _inner != null && _inner.State == ConnectionState.Open ? ConnectionState.Open : ConnectionState.Closed;

        /// <summary>The folder that holds the database files.</summary>
        public static string DatabaseFolder
        {
            get
            {
                var dir = Environment.GetEnvironmentVariable("OBNEZO_DB_DIR");
                return string.IsNullOrEmpty(dir) ? AppDomain.CurrentDomain.BaseDirectory : dir;
            }
        }

        internal static string SchemaFolder => Environment.GetEnvironmentVariable("OBNEZO_DB_SCHEMA");

        public override void Open()
        {
            if (State == ConnectionState.Open) throw new InvalidOperationException("The connection was not closed. The connection's current state is open.");
            string catalog = Database;
            if (catalog == "") throw new SqlException(4060, "Cannot open database \"\" requested by the login. The login failed.");
            string file = Path.Combine(DatabaseFolder, catalog + ".db");
            bool create = !File.Exists(file);
            if (create && (string.IsNullOrEmpty(SchemaFolder) || !Directory.Exists(SchemaFolder)))
                throw new SqlException(4060, "Cannot open database \"" + catalog + "\" requested by the login. The login failed.");
            if (create && Made.TryGetValue(SchemaFolder, out var made))
            {
                File.WriteAllBytes(file, made);
                create = false;
            }
            try
            {
                _inner = new SqliteConnection("Data Source=" + file + ";Version=3;Pooling=False");
                _inner.Open();
                if (create)
                {
                    CreateFromScripts();
                    Made[SchemaFolder] = File.ReadAllBytes(file);
                }
            }
            catch (SqliteException ex)
            {
                _inner?.Dispose();
                _inner = null;
                throw SqlException.From(ex);
            }
        }

        /// <summary>Runs db/*.sql (schema, seed data) in name order and keeps db/procs/*.sql as the stored procedures.</summary>
        private void CreateFromScripts()
        {
            using (var cmd = _inner.CreateCommand())
            {
                cmd.CommandText = "CREATE TABLE __procs (name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT)";
                cmd.ExecuteNonQuery();
            }
            var scripts = Directory.GetFiles(SchemaFolder, "*.sql");
            Array.Sort(scripts, StringComparer.Ordinal);
            foreach (var script in scripts)
                foreach (var batch in TSql.Batches(File.ReadAllText(script)))
                    using (var cmd = new SqlCommand(batch, this)) cmd.ExecuteNonQuery();
            string procs = Path.Combine(SchemaFolder, "procs");
            if (!Directory.Exists(procs)) return;
            foreach (var proc in Directory.GetFiles(procs, "*.sql"))
                using (var cmd = _inner.CreateCommand())
                {
                    cmd.CommandText = "INSERT INTO __procs (name, body) VALUES (@n, @b)";
                    cmd.Parameters.Add(new SqliteParameter("@n", Path.GetFileNameWithoutExtension(proc)));
                    cmd.Parameters.Add(new SqliteParameter("@b", File.ReadAllText(proc)));
                    cmd.ExecuteNonQuery();
                }
        }

        public override void Close()
        {
            if (_inner == null) return;
            Transaction?.Rollback();
            _inner.Close();
            _inner.Dispose();
            _inner = null;
        }

        /// <summary>
        /// Both do nothing here, since the SQLite connection is opened with Pooling=False and so
        /// there is no pool. SqlClient's versions empty its connection pools.
        /// </summary>
        public static void ClearAllPools() { }
        public static void ClearPool(SqlConnection connection) { }

        /// <summary>
        /// This always throws in this stub, while SqlClient switches the open connection to the
        /// named database.
        /// </summary>
        public override void ChangeDatabase(string databaseName)
        {
            throw new NotSupportedException("ChangeDatabase is not supported by the SQLite stand-in.");
        }

        public new SqlTransaction BeginTransaction() => BeginTransaction(IsolationLevel.ReadCommitted);

        /// <summary>
        /// The level is stored on the SqlTransaction but not passed to SQLite's BeginTransaction,
        /// unlike SqlClient, which sets it on the server.
        /// </summary>
        public new SqlTransaction BeginTransaction(IsolationLevel isolationLevel)
        {
            if (State != ConnectionState.Open) throw new InvalidOperationException("BeginTransaction requires an open and available Connection. The connection's current state is closed.");
            if (Transaction != null) throw new InvalidOperationException("SqlConnection does not support parallel transactions.");
            Transaction = new SqlTransaction(this, _inner.BeginTransaction(), isolationLevel);
            return Transaction;
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => BeginTransaction(isolationLevel);

        public new SqlCommand CreateCommand() => new SqlCommand("", this);
        protected override DbCommand CreateDbCommand() => CreateCommand();

        public object Clone() => new SqlConnection(_connectionString);

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }
}
