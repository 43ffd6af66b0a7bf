// Stand-in for the DevExpress library: runs the queries of a DevExpress.DataAccess.Sql.SqlDataSource (internal).
using System;
using System.Data;
using System.Data.Common;
namespace DevExpress.DataAccess.Sql
{
    /// <summary>Runs each query of a SqlDataSource over Microsoft.Data.SqlClient into its Result and adds the relations.</summary>
    internal static class SqlDataSourceFiller
    {
        internal static void Fill(SqlDataSource source, string connectionString, Func<string, object> parameterValue)
        {
            var b = new DbConnectionStringBuilder { ConnectionString = connectionString };
            b.Remove("XpoProvider");
            if (!b.ContainsKey("Initial Catalog") && !b.ContainsKey("Database")) return;   // no database named: nothing to read
            var result = source.Result;
            result.Relations.Clear();
            foreach (DataTable t in result.Tables) t.Constraints.Clear();
            result.Tables.Clear();
            using (var conn = new Microsoft.Data.SqlClient.SqlConnection(b.ConnectionString))
            {
                conn.Open();
                foreach (var q in source.Queries)
                {
                    using (var cmd = conn.CreateCommand())
                    {
                        var proc = q as StoredProcQuery;
                        var custom = q as CustomSqlQuery;
                        if (proc != null) { cmd.CommandType = CommandType.StoredProcedure; cmd.CommandText = proc.StoredProcName; }
                        else if (custom != null) cmd.CommandText = custom.Sql;
                        else continue;
                        foreach (var p in q.Parameters)
                            cmd.Parameters.AddWithValue(p.Name.StartsWith("@") ? p.Name : "@" + p.Name, Value(p.Value, parameterValue) ?? DBNull.Value);
                        var table = new DataTable(q.Name);
                        using (var adapter = new Microsoft.Data.SqlClient.SqlDataAdapter(cmd)) adapter.Fill(table);
                        result.Tables.Add(AsSqlServerTypes(table));
                    }
                }
            }
            foreach (var r in source.Relations)
            {
                var master = result.Tables[r.MasterQueryName];
                var detail = result.Tables[r.DetailQueryName];
                // A query related to itself has no detail rows of its own to give: left out.
                if (master == null || detail == null || master == detail || r.KeyColumns.Count == 0) continue;
                var parents = new DataColumn[r.KeyColumns.Count];
                var children = new DataColumn[r.KeyColumns.Count];
                for (int i = 0; i < r.KeyColumns.Count; i++)
                {
                    parents[i] = master.Columns[r.KeyColumns[i].ParentKeyColumn];
                    children[i] = detail.Columns[r.KeyColumns[i].NestedKeyColumn];
                    if (parents[i] == null || children[i] == null) { parents = null; break; }
                    // An empty result has no typed columns to give (SQLite): it takes the type of the other side.
                    if (parents[i].DataType != children[i].DataType)
                    {
                        if (detail.Rows.Count == 0) children[i].DataType = parents[i].DataType;
                        else if (master.Rows.Count == 0) parents[i].DataType = children[i].DataType;
                        else { parents = null; break; }
                    }
                }
                if (parents == null) continue;
                var name = string.IsNullOrEmpty(r.Name) ? r.MasterQueryName + r.DetailQueryName : r.Name;
                if (!result.Relations.Contains(name)) result.Relations.Add(new DataRelation(name, parents, children, false));
            }
        }

        /// <summary>SQLite gives Int64 for every integer; SQL Server gives an int column as Int32. Integer columns whose
        /// values all fit an int become Int32, so that the keys of the relations match.</summary>
        private static DataTable AsSqlServerTypes(DataTable table)
        {
            var typed = table.Clone();
            foreach (DataColumn c in typed.Columns)
            {
                if (c.DataType != typeof(long)) continue;
                bool fits = true;
                foreach (DataRow row in table.Rows)
                {
                    var v = row[c.ColumnName];
                    if (v != DBNull.Value && ((long)v > int.MaxValue || (long)v < int.MinValue)) { fits = false; break; }
                }
                if (fits) c.DataType = typeof(int);
            }
            foreach (DataRow row in table.Rows) typed.ImportRow(row);
            return typed;
        }

        /// <summary>A parameter's value: an expression "?name" or "[Parameters.name]" gives that report parameter's value.</summary>
        private static object Value(object value, Func<string, object> parameterValue)
        {
            var expr = value as DevExpress.DataAccess.Expression;
            if (expr == null) return value;
            var text = (expr.ExpressionString ?? "").Trim();
            if (parameterValue != null)
            {
                if (text.StartsWith("?")) return parameterValue(text.Substring(1));
                if (text.StartsWith("[Parameters.", StringComparison.OrdinalIgnoreCase) && text.EndsWith("]")) return parameterValue(text.Substring(12, text.Length - 13));
            }
            return text;
        }
    }
}
