// Stand-in for SQL Server: a bare name in the outer ORDER BY means the select list's column of that name, as on
// SQL Server (SQLite finds it ambiguous where two joined tables have the column).
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace Microsoft.Data.SqlClient
{
    internal static class TSqlOrderBy
    {
        /// <summary>SELECT t.X, ... ORDER BY X: the ORDER BY names t.X (after a UNION its place in the select list).</summary>
        internal static string Rewrite(string sql)
        {
            if (sql == null) return sql;
            int select = -1, from = -1, order = -1;
            bool compound = false;
            foreach (var (word, at) in TopLevelWords(sql))
            {
                if (word == "SELECT" && select < 0) select = at;
                else if (word == "FROM" && select >= 0 && from < 0) from = at;
                else if (word == "ORDER") order = at;
                else if (word == "UNION" || word == "EXCEPT" || word == "INTERSECT") compound = true;
            }
            if (new List<string>(TopLevelSplit(sql.Trim().TrimEnd(';'), ';')).Count > 1) return sql;
            if (select < 0 || from < 0 || order < from) return sql;
            var columns = new Dictionary<string, string>(System.StringComparer.OrdinalIgnoreCase);
            int place = 0;
            foreach (string item in TopLevelSplit(sql.Substring(select + 6, from - select - 6), ','))
            {
                place++;
                var m = Regex.Match(item, @"^\s*(\w+)\.(\w+)\s*$");
                if (m.Success) columns[m.Groups[2].Value] = compound ? place.ToString() : m.Value.Trim();
            }
            if (columns.Count == 0) return sql;
            string tail = Regex.Replace(sql.Substring(order), @"(?<![\w.@\u0027])(\w+)(?![\w.(\u0027])",
                m => columns.TryGetValue(m.Value, out var q) ? q : m.Value);
            return sql.Substring(0, order) + tail;
        }

        /// <summary>The upper-cased words outside parentheses and string literals, with their positions.</summary>
        private static IEnumerable<(string, int)> TopLevelWords(string sql)
        {
            int depth = 0;
            for (int i = 0; i < sql.Length; i++)
            {
                char c = sql[i];
                if (c == '\'') { i++; while (i < sql.Length && sql[i] != '\'') i++; }
                else if (c == '(') depth++;
                else if (c == ')') depth--;
                else if (depth == 0 && char.IsLetter(c) && (i == 0 || !(char.IsLetterOrDigit(sql[i - 1]) || sql[i - 1] == '_' || sql[i - 1] == '.')))
                {
                    int j = i;
                    while (j < sql.Length && (char.IsLetterOrDigit(sql[j]) || sql[j] == '_')) j++;
                    yield return (sql.Substring(i, j - i).ToUpperInvariant(), i);
                    i = j - 1;
                }
            }
        }

        private static IEnumerable<string> TopLevelSplit(string list, char separator)
        {
            int depth = 0, start = 0;
            for (int i = 0; i < list.Length; i++)
            {
                char c = list[i];
                if (c == '\'') { i++; while (i < list.Length && list[i] != '\'') i++; }
                else if (c == '(') depth++;
                else if (c == ')') depth--;
                else if (c == separator && depth == 0) { yield return list.Substring(start, i - start); start = i + 1; }
            }
            yield return list.Substring(start);
        }
    }
}
