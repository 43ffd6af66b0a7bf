// Stand-in for Microsoft.Data.SqlClient: SqlRowUpdatedEventArgs (what SqlDataAdapter.RowUpdated reports for each row).
using System.Data;
using System.Data.Common;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlRowUpdatedEventArgs : RowUpdatedEventArgs
    {
        public SqlRowUpdatedEventArgs(DataRow row, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
            : base(row, command, statementType, tableMapping) { }
        public new SqlCommand Command { get { return (SqlCommand)base.Command; } }
    }

    public delegate void SqlRowUpdatedEventHandler(object sender, SqlRowUpdatedEventArgs e);
}
