// Stand-in for Microsoft.Data.SqlClient: SqlCommandBuilder (INSERT/UPDATE/DELETE commands made from an adapter's SELECT).
using System.Data;
using System.Data.Common;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlCommandBuilder : DbCommandBuilder
    {
        public SqlCommandBuilder() { QuotePrefix = "["; QuoteSuffix = "]"; }
        public SqlCommandBuilder(SqlDataAdapter adapter) : this() { DataAdapter = adapter; }
        public new SqlDataAdapter DataAdapter { get => (SqlDataAdapter)base.DataAdapter; set => base.DataAdapter = value; }
        public new SqlCommand GetInsertCommand() => (SqlCommand)base.GetInsertCommand();
        public new SqlCommand GetUpdateCommand() => (SqlCommand)base.GetUpdateCommand();
        public new SqlCommand GetDeleteCommand() => (SqlCommand)base.GetDeleteCommand();
        /// <summary>
        /// This is empty here, so parameters get no SqlDbType, size, precision or scale from the
        /// schema, which SqlClient's builder sets.
        /// </summary>
        protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause) { }
        protected override string GetParameterName(int parameterOrdinal) => "@p" + parameterOrdinal;
        protected override string GetParameterName(string parameterName) => "@" + parameterName;
        protected override string GetParameterPlaceholder(int parameterOrdinal) => "@p" + parameterOrdinal;
        /// <summary>The commands are taken with Get...Command and set on the adapter by the caller.</summary>
        protected override void SetRowUpdatingHandler(DbDataAdapter adapter) { }
    }
}
