// Stand-in for Microsoft.Data.SqlClient: SqlTransaction over a SQLite transaction.
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlTransaction : DbTransaction
    {
        private SqlConnection _connection;
        private readonly IsolationLevel _level;
        internal SqliteTransaction Inner { get; private set; }

        internal SqlTransaction(SqlConnection connection, SqliteTransaction inner, IsolationLevel level)
        {
            _connection = connection;
            Inner = inner;
            _level = level;
        }

        /// <summary>Nothing once the transaction is committed or rolled back, as with SQL Server.</summary>
        public new SqlConnection Connection => _connection;
        protected override DbConnection DbConnection => _connection;
        public override IsolationLevel IsolationLevel => _level;

        public override void Commit()
        {
            if (Inner == null) throw new System.InvalidOperationException("This SqlTransaction has completed; it is no longer usable.");
            try { Inner.Commit(); } catch (SqliteException ex) { throw SqlException.From(ex); }
            Done();
        }

        public override void Rollback()
        {
            if (Inner == null) throw new System.InvalidOperationException("This SqlTransaction has completed; it is no longer usable.");
            // In this stub a failure here surfaces as the unwrapped SqliteException, unlike Commit
            // above and unlike SqlClient, which raises SqlException.
            Inner.Rollback();
            Done();
        }

        private void Done()
        {
            if (_connection != null) _connection.Transaction = null;
            _connection = null;
            Inner?.Dispose();
            Inner = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && Inner != null) Rollback();
            base.Dispose(disposing);
        }
    }
}
