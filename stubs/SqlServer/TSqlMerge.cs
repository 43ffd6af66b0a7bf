// Stand-in for SQL Server: T-SQL's MERGE, which SQLite lacks, as the DELETE, UPDATE and INSERT that it stands for.
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace Microsoft.Data.SqlClient
{
    internal static class TSqlMerge
    {
        private const RegexOptions I = RegexOptions.IgnoreCase | RegexOptions.Singleline;

        /// <summary>
        /// [WITH cte AS (SELECT ... FROM table [alias] [WHERE filter])] MERGE [INTO] target [AS] t USING (source) [AS] s ON cond
        /// WHEN NOT MATCHED [BY TARGET] THEN INSERT (...) VALUES (...) / WHEN MATCHED THEN UPDATE SET ... /
        /// WHEN NOT MATCHED BY SOURCE THEN DELETE: first the target's rows that no source row meets are deleted, then the
        /// met rows updated, then the source rows that meet none inserted. An insert alone may end in OUTPUT inserted.col,
        /// s.col: the source rows kept in a table of their own, inserted in their order, then read beside the rows they made.
        /// Any other text is returned as it is.
        /// </summary>
        internal static string Rewrite(string sql)
        {
            if (sql == null || !Regex.IsMatch(sql, @"\bMERGE\b", I)) return sql;
            string rest = sql.Trim();
            string cte = null, cteBody = null;
            var m = Regex.Match(rest, @"^WITH\s+(\w+)\s+AS\s*\(", I);
            if (m.Success)
            {
                int close = Close(rest, m.Length);
                if (close < 0) return sql;
                cte = m.Groups[1].Value;
                cteBody = rest.Substring(m.Length, close - m.Length);
                rest = rest.Substring(close + 1);
            }
            m = Regex.Match(rest, @"^\s*MERGE\s+(?:INTO\s+)?([\w.\[\]]+)\s+(?:AS\s+)?(\w+)\s+USING\s*\(", I);
            if (!m.Success) return sql;
            string table = m.Groups[1].Value, t = m.Groups[2].Value;
            int srcEnd = Close(rest, m.Length);
            if (srcEnd < 0) return sql;
            string src = rest.Substring(m.Length, srcEnd - m.Length);
            rest = rest.Substring(srcEnd + 1);
            m = Regex.Match(rest, @"^\s*(?:AS\s+)?(\w+)\s+ON\s+(.*?)\s+(WHEN\s+(?:NOT\s+)?MATCHED\b.*)$", I);
            if (!m.Success) return sql;
            string s = m.Groups[1].Value, on = m.Groups[2].Value;
            string scope = "";
            var aliases = new Dictionary<string, string>(System.StringComparer.OrdinalIgnoreCase);
            if (cte != null)
            {
                if (!string.Equals(cte, table, System.StringComparison.OrdinalIgnoreCase)) return sql;
                var c = Regex.Match(cteBody, @"^\s*SELECT\s+(.*?)\s+FROM\s+([\w.\[\]]+)(?:\s+(?:AS\s+)?(?!WHERE\b)(\w+))?(?:\s+WHERE\s+(.*?))?\s*$", I);
                if (!c.Success) return sql;
                table = c.Groups[2].Value;
                string inner = c.Groups[3].Success ? c.Groups[3].Value : table;
                if (c.Groups[4].Success)
                    scope = $" AND {t}.rowid IN (SELECT {inner}.rowid FROM {table} {inner} WHERE {c.Groups[4].Value})";
                // A column the CTE names anew ("col alias" / "col AS alias") stands for its column of the table.
                foreach (string item in c.Groups[1].Value.Split(','))
                {
                    var a = Regex.Match(item.Trim(), @"^(\w+)\s+(?:AS\s+)?(\w+)$", I);
                    if (a.Success) aliases[a.Groups[2].Value] = a.Groups[1].Value;
                }
            }
            foreach (var a in aliases)
                on = Regex.Replace(on, $@"\b{t}\s*\.\s*{a.Key}\b", $"{t}.{a.Value}", I);
            string insert = null, update = null, cols = null, vals = null, when = m.Groups[3].Value;
            bool delete = false;
            var o = Regex.Match(when, @"\s+OUTPUT\s+(.*?)\s*;?\s*$", I);
            if (o.Success) when = when.Substring(0, o.Index);
            foreach (string clause in Regex.Split(when, @"\bWHEN\s+(?=(?:NOT\s+)?MATCHED\b)", I))
            {
                string w = clause.Trim().TrimEnd(';').Trim();
                if (w == "") continue;
                Match x;
                foreach (var a in aliases)
                    w = Regex.Replace(w, $@"\b{t}\s*\.\s*{a.Key}\b", $"{t}.{a.Value}", I);
                if ((x = Regex.Match(w, @"^NOT\s+MATCHED(?:\s+BY\s+TARGET)?\s+THEN\s+INSERT\s*\((.*?)\)\s*VALUES\s*\((.*)\)$", I)).Success)
                    insert = $"INSERT INTO {table} ({cols = Regex.Replace(x.Groups[1].Value, @"\w+", n => aliases.TryGetValue(n.Value, out string col) ? col : n.Value)}) SELECT {vals = x.Groups[2].Value} FROM ({src}) AS {s} "
                           + $"WHERE NOT EXISTS (SELECT 1 FROM {table} AS {t} WHERE ({on}){scope});";
                else if ((x = Regex.Match(w, @"^MATCHED\s+THEN\s+UPDATE\s+SET\s+(.*)$", I)).Success)
                    update = $"UPDATE {table} AS {t} SET {Regex.Replace(x.Groups[1].Value, @"(^|,)\s*" + t + @"\s*\.\s*", "$1 ", I)} "
                           + $"FROM ({src}) AS {s} WHERE ({on}){scope};";
                else if (Regex.IsMatch(w, @"^NOT\s+MATCHED\s+BY\s+SOURCE\s+THEN\s+DELETE$", I))
                    delete = true;
                else return sql;
            }
            if (o.Success)
                return insert == null || update != null || delete ? sql
                    : $"DROP TABLE IF EXISTS temp.merge_source; CREATE TEMP TABLE merge_source AS SELECT * FROM ({src}) AS {s} WHERE NOT EXISTS (SELECT 1 FROM {table} AS {t} WHERE ({on}){scope}); "
                      + $"INSERT INTO {table} ({cols}) SELECT {vals} FROM merge_source AS {s} ORDER BY {s}.rowid; "
                      + $"SELECT {o.Groups[1].Value} FROM merge_source AS {s} INNER JOIN {table} AS inserted ON inserted.rowid = last_insert_rowid() - changes() + {s}.rowid;";
            var parts = new List<string>();
            if (delete) parts.Add($"DELETE FROM {table} AS {t} WHERE NOT EXISTS (SELECT 1 FROM ({src}) AS {s} WHERE {on}){scope};");
            if (update != null) parts.Add(update);
            if (insert != null) parts.Add(insert);
            return string.Join(" ", parts);
        }

        /// <summary>The index of the parenthesis that closes the one opened before index from, past string literals.</summary>
        private static int Close(string text, int from)
        {
            int depth = 0;
            for (int i = from; i < text.Length; i++)
            {
                char c = text[i];
                if (c == '\'') { i++; while (i < text.Length && text[i] != '\'') i++; }
                else if (c == '(') depth++;
                else if (c == ')') { if (depth == 0) return i; depth--; }
            }
            return -1;
        }
    }
}
