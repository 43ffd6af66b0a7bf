// Stand-in for SQL Server: translates the T-SQL that the program sends into SQLite's dialect
// (only what the program's statements need).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace Microsoft.Data.SqlClient
{
    internal static class TSql
    {
        private const RegexOptions I = RegexOptions.IgnoreCase;

        /// <summary>A script split at its GO lines.</summary>
        internal static IEnumerable<string> Batches(string script) =>
            Regex.Split(script, @"^\s*GO\s*$", RegexOptions.Multiline | I).Where(b => Mask(b, out _).Trim().Trim(';').Trim() != "");

        /// <summary>The text with comments dropped and each string literal replaced by \u0001index\u0002.</summary>
        private static string Mask(string sql, out List<string> literals)
        {
            literals = new List<string>();
            var sb = new StringBuilder();
            int i = 0;
            while (i < sql.Length)
            {
                char c = sql[i];
                if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < sql.Length && sql[i + 1] == '\'' && (i == 0 || !(char.IsLetterOrDigit(sql[i - 1]) || sql[i - 1] == '_'))))
                {
                    int start = c == '\'' ? i : i + 1;
                    int j = start + 1;
                    while (j < sql.Length)
                    {
                        if (sql[j] == '\'' && j + 1 < sql.Length && sql[j + 1] == '\'') j += 2;
                        else if (sql[j] == '\'') break;
                        else j++;
                    }
                    literals.Add(sql.Substring(start, Math.Min(j + 1, sql.Length) - start));
                    sb.Append('\u0001').Append(literals.Count - 1).Append('\u0002');
                    i = j + 1;
                }
                else if (c == '-' && i + 1 < sql.Length && sql[i + 1] == '-')
                {
                    while (i < sql.Length && sql[i] != '\n') i++;
                }
                else if (c == '/' && i + 1 < sql.Length && sql[i + 1] == '*')
                {
                    int end = sql.IndexOf("*/", i + 2, StringComparison.Ordinal);
                    i = end < 0 ? sql.Length : end + 2;
                    sb.Append(' ');
                }
                else { sb.Append(c); i++; }
            }
            return sb.ToString();
        }

        private static string Unmask(string code, List<string> literals) =>
            Regex.Replace(code, "\u0001(\\d+)\u0002", m => literals[int.Parse(m.Groups[1].Value)]);

        /// <summary>The names (without @) of the parameters that the SQLite text uses.</summary>
        internal static IEnumerable<string> ParameterNames(string sqliteText) =>
            Regex.Matches(Mask(sqliteText, out _), @"(?<![@\w])@(\w+)").Cast<Match>().Select(m => m.Groups[1].Value)
                 .Distinct(StringComparer.OrdinalIgnoreCase);

        /// <summary>Full-text search CONTAINS(t.*, 'text') and CONTAINS(col, 'text'), in its plainest form: the term (its quotes and
        /// prefix * dropped) found in one of the text columns of table t (those that textColumns gives) or in the column.</summary>
        internal static string FullText(string sql, Func<string, IEnumerable<string>> textColumns) =>
            Regex.Replace(sql, @"\bCONTAINS\s*\(\s*([\w.]+?)(\.\*)?\s*,\s*'((?:[^']|'')*)'\s*\)", m =>
            {
                string like = " LIKE '%" + m.Groups[3].Value.Replace("\"", "").Replace("*", "") + "%'";
                var cols = m.Groups[2].Success ? textColumns(m.Groups[1].Value).Select(c => m.Groups[1].Value + ".[" + c + "]") : new[] { m.Groups[1].Value };
                return "(" + string.Join(" OR ", cols.Select(c => c + like).DefaultIfEmpty("1 = 0")) + ")";
            }, I);

        internal static string Translate(string sql, string catalog = "", Func<string, bool> isTable = null)
        {
            string s = Mask(sql ?? "", out var lits);
            // EXEC sp_rename 'old', 'new'[, 'COLUMN']: a table renamed, or the column of 'table.column'; the names of keys and
            // defaults (not tables: isTable), which SQLite keeps none of, are left.
            s = Regex.Replace(s, "\\bEXEC(?:UTE)?\\s+sp_rename\\s+\u0001(\\d+)\u0002\\s*,\\s*\u0001(\\d+)\u0002(\\s*,\\s*\u0001\\d+\u0002)?", m =>
            {
                string from = lits[int.Parse(m.Groups[1].Value)].Trim('\''), to = lits[int.Parse(m.Groups[2].Value)].Trim('\'');
                int dot = from.LastIndexOf('.');
                if (dot > 0) return ";ALTER TABLE \"" + from.Substring(0, dot) + "\" RENAME COLUMN \"" + from.Substring(dot + 1) + "\" TO \"" + to + "\";";
                return isTable != null && isTable(from) ? ";ALTER TABLE \"" + from + "\" RENAME TO \"" + to + "\";" : ";";
            }, I);
            s = Regex.Replace(s, @"\bDB_NAME\s*\(\s*\)", "'" + (catalog ?? "").Replace("'", "''") + "'", I);
            s = Regex.Replace(s, @"@@VERSION\b", "('Microsoft SQL Server stand-in on SQLite ' || sqlite_version())", I);
            // sys.parameters p WHERE p.object_id = OBJECT_ID(proc) AND p.name = '@name': the kept procedure (dbo. dropped) whose text
            // holds that parameter's name.
            s = Regex.Replace(s, @"\bsys\s*\.\s*parameters\s+(\w+)\s+WHERE\s+\1\s*\.\s*object_id\s*=\s*OBJECT_ID\s*\(\s*([^()]+?)\s*\)\s+AND\s+\1\s*\.\s*name\s*=\s*([^\s()]+)",
                "__procs $1 WHERE $1.name = replace($2, 'dbo.', '') AND instr($1.body, $3) > 0", I);
            // dbo.sysobjects WHERE id = OBJECT_ID(name) AND OBJECTPROPERTY(id, N'IsProcedure') = 1|0 (the one property the callers
            // ask): the kept procedure, or the table or view (dbo. dropped), of that name.
            s = Regex.Replace(s, @"\b(?:dbo\s*\.\s*)?sysobjects\s+WHERE\s+id\s*=\s*OBJECT_ID\s*\(\s*([^()]+?)\s*\)\s+AND\s+OBJECTPROPERTY\s*\(\s*id\s*,\s*\u0001\d+\u0002\s*\)\s*=\s*([01])",
                "(SELECT name, 1 AS IS_PROC FROM __procs UNION ALL SELECT name, 0 FROM sqlite_master WHERE type IN ('table', 'view')) o "
                + "WHERE o.name = replace($1, 'dbo.', '') COLLATE NOCASE AND o.IS_PROC = $2", I);
            s = Regex.Replace(s, @"\bsys\s*\.\s*database_files\b", "(SELECT pc.page_count * ps.page_size / 8192 AS size FROM pragma_page_count() pc, pragma_page_size() ps)", I);
            // INFORMATION_SCHEMA.COLUMNS: the columns of every table and view, from SQLite's table_info.
            s = Regex.Replace(s, @"\bINFORMATION_SCHEMA\s*\.\s*COLUMNS\b", "(SELECT m.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, "
                + "replace(lower(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END), ' float', '') AS DATA_TYPE, "
                + "CASE WHEN instr(upper(p.type), 'CHAR') > 0 THEN CASE WHEN instr(p.type, '(') > 0 THEN CAST(substr(p.type, instr(p.type, '(') + 1) AS INTEGER) ELSE -1 END END AS CHARACTER_MAXIMUM_LENGTH, "
                + "CASE WHEN (instr(upper(p.type), 'DEC') > 0 OR instr(upper(p.type), 'NUMERIC') > 0) AND instr(p.type, '(') > 0 THEN CAST(substr(p.type, instr(p.type, '(') + 1) AS INTEGER) END AS NUMERIC_PRECISION, "
                + "CASE WHEN instr(p.type, ',') > 0 THEN CAST(substr(p.type, instr(p.type, ',') + 1) AS INTEGER) END AS NUMERIC_SCALE, "
                + "CASE WHEN p.\"notnull\" OR p.pk THEN 'NO' ELSE 'YES' END AS IS_NULLABLE "
                + "FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type IN ('table', 'view'))", I);
            s = Regex.Replace(s, @"(\[dbo\]|\bdbo)\s*\.\s*", "", I);
            // The database's function Split(list): one row a comma-separated item, in a column ID (whole numbers as numbers).
            s = Regex.Replace(s, @"\bSplit\s*\(\s*([^()]+?)\s*\)", "(WITH RECURSIVE tsql_split(v, rest) AS (SELECT NULL, $1 || ',' UNION ALL "
                + "SELECT trim(substr(rest, 1, instr(rest, ',') - 1)), substr(rest, instr(rest, ',') + 1) FROM tsql_split WHERE rest <> '') "
                + "SELECT CASE WHEN CAST(v AS INTEGER) || '' = v THEN CAST(v AS INTEGER) ELSE v END AS ID FROM tsql_split WHERE v IS NOT NULL AND v <> '')", I);
            // The database's function f_midetor_WORKING_WEEK_DAYS(date): the working days Monday to Friday of the date's week, one
            // row a day (WEEK_DAY, the date; WEEK_NR, 1 for Monday to 5 for Friday).
            s = Regex.Replace(s, @"\bf_midetor_WORKING_WEEK_DAYS\s*\(\s*([^()]+?)\s*\)", "(WITH RECURSIVE tsql_wwd(WEEK_NR) AS (SELECT 1 UNION ALL SELECT WEEK_NR + 1 FROM tsql_wwd WHERE WEEK_NR < 5) "
                + "SELECT tsql_dateadd('day', WEEK_NR - 1 - (CAST(strftime('%w', tsql_convert('date', $1)) AS INTEGER) + 6) % 7, tsql_convert('date', $1)) AS WEEK_DAY, WEEK_NR FROM tsql_wwd)", I);
            // The database's function f_wfp_VERTRAG_MENGEN_MENGE(line, organisation): a contract's quantity line's quantity.
            s = Regex.Replace(s, @"\bf_wfp_VERTRAG_MENGEN_MENGE\s*\(\s*([^(),]+?)\s*,\s*([^(),]+?)\s*\)", "(SELECT tsql_vm.MENGE FROM VERTRAG_MENGEN tsql_vm WHERE tsql_vm.ID = $1)", I);
            // The database's functions f_midetor_/f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET/_VERRECHNET(line, organisation): what of a
            // contract's quantity line is still open: its quantity less the lots assigned to it (HAB_RECH_DATA), or less those
            // of them that an invoice holds (RECH_HOLZ_HAB). The organisation is taken and not used: a line's lots count in all.
            s = Regex.Replace(s, @"\bf_(?:midetor|wfp)_VERTRAG_MENGEN_OFFEN_(ZUGEORDNET|VERRECHNET)\s*\(\s*([^(),]+?)\s*,\s*([^(),]+?)\s*\)", m =>
                "(SELECT tsql_vm.MENGE - IFNULL((SELECT SUM(tsql_hab.MENGE) FROM HAB_RECH_DATA tsql_hrd INNER JOIN HAB tsql_hab ON tsql_hab.ID = tsql_hrd.ID_HAB "
                + "WHERE tsql_hrd.ID_VERTRAG_MENGEN = tsql_vm.ID" + (m.Groups[1].Value.ToUpperInvariant() == "VERRECHNET" ? " AND EXISTS (SELECT 1 FROM RECH_HOLZ_HAB WHERE RECH_HOLZ_HAB.ID_HAB = tsql_hab.ID)" : "")
                + "), 0) FROM VERTRAG_MENGEN tsql_vm WHERE tsql_vm.ID = " + m.Groups[2].Value + ")", I);
            // The database's function f_wfp_VERTRAG_MENGEN_BEBUCHT(line, organisation): what of a contract's quantity line is booked,
            // the lots assigned to it (HAB_RECH_DATA); the organisation is taken and not used, as above.
            s = Regex.Replace(s, @"\bf_wfp_VERTRAG_MENGEN_BEBUCHT\s*\(\s*([^(),]+?)\s*,\s*([^(),]+?)\s*\)", "(SELECT IFNULL(SUM(tsql_hab.MENGE), 0) FROM HAB_RECH_DATA tsql_hrd "
                + "INNER JOIN HAB tsql_hab ON tsql_hab.ID = tsql_hrd.ID_HAB WHERE tsql_hrd.ID_VERTRAG_MENGEN = $1)", I);
            // The customer's function cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE(wood kind, means of transport, contract, unit,
            // wood sort): what one load carries, from TSP_TRANSPORTMITTEL_HOLZART_MENGE (a row without wood kind, sort or unit
            // fits any); the contract is taken and not used.
            s = Regex.Replace(s, @"\bcust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE\s*\(((?:[^(),]|\([^()]*\))+),((?:[^(),]|\([^()]*\))+),((?:[^(),]|\([^()]*\))+),((?:[^(),]|\([^()]*\))+),((?:[^(),]|\([^()]*\))+)\)", m =>
                "(SELECT MAX(tsql_tm.MENGE) FROM TSP_TRANSPORTMITTEL_HOLZART_MENGE tsql_tm WHERE tsql_tm.ID_T_TRANSPORTMITTEL = " + m.Groups[2].Value
                + " AND (tsql_tm.ID_T_HOLZART IS NULL OR tsql_tm.ID_T_HOLZART = " + m.Groups[1].Value + ") AND (tsql_tm.ID_T_ME IS NULL OR tsql_tm.ID_T_ME = "
                + m.Groups[4].Value + ") AND (tsql_tm.ID_T_HOLZSORTE IS NULL OR tsql_tm.ID_T_HOLZSORTE = " + m.Groups[5].Value + "))", I);
            // The customer's function cust_f_wfp_JALVEVIA_ELEMENT_ASSISTENT_SEL(row, kind): which assistant a planned row goes to
            // ('DC' a delivery confirmation); no customer's rules here: no choice (NULL), the caller's own (a transport order).
            s = Regex.Replace(s, @"\bcust_f_wfp_JALVEVIA_ELEMENT_ASSISTENT_SEL\s*\(\s*([^(),]+?)\s*,\s*([^(),]+?)\s*\)", "NULL", I);
            // SELECT ..., alias = CASE ... END: T-SQL's other way to name a selected column (only in a select list).
            s = Regex.Replace(s, @",\s*\[?(\w+)\]?\s*=\s*(CASE\b.*?\bEND)\b", m =>
                Regex.Match(Regex.Replace(s.Substring(0, m.Index), @"\bCASE\b.*?\bEND\b", " ", I | RegexOptions.Singleline), @"\b(SELECT|SET|WHERE|ON|AND|OR|HAVING|BY)\b", I | RegexOptions.RightToLeft).Value.ToUpperInvariant() == "SELECT"
                    ? ", " + m.Groups[2].Value + " AS " + m.Groups[1].Value : m.Value, I | RegexOptions.Singleline);
            // SELECT ..., alias = STUFF(...): the same way of naming a column, for a STUFF( ... ) call (its parentheses matched).
            s = StuffAlias(s);
            s = OuterApply(s);
            // BACKUP DATABASE [db] TO DISK = 'file': a copy of the database file (a path's backslashes as this system's separators);
            // sp_updatestats (its return code selected): the statistics SQLite's planner keeps, rebuilt, and 0.
            var backup = Regex.Match(s, "^\\s*BACKUP\\s+DATABASE\\s+(\\[[^\\]]*\\]|\\w+)\\s+TO\\s+DISK\\s*=\\s*\u0001(\\d+)\u0002\\s*;?\\s*$", I);
            if (backup.Success)
            {
                int k = int.Parse(backup.Groups[2].Value);
                lits[k] = lits[k].Replace('\\', System.IO.Path.DirectorySeparatorChar);
                s = "VACUUM INTO \u0001" + k + "\u0002";
            }
            s = Regex.Replace(s, @"^\s*DECLARE\s+@(\w+)\s+INT\s+EXEC(UTE)?\s+@\1\s*=\s*sp_updatestats\s+SELECT\s+@\1\s*;?\s*$", "ANALYZE; SELECT 0", I);
            // DECLARE @v [AS] type = expression SELECT (or UPDATE) ... @v ...: one value declared for the statement after it (a drawn
            // area's size, C_Map.GetPolygonArea; one load's GUID for the selected delivery notes); the statement reads the expression,
            // taken once, in its place.
            var declared = Regex.Match(s, @"^\s*DECLARE\s+@(\w+)\s+(?:AS\s+)?(?!TABLE\b)\w+\s*=\s*((?:(?!\bSET\b).)+?)(?:\s+|(?<=\)))((?:SELECT|UPDATE)\b.*)$", I | RegexOptions.Singleline);
            if (declared.Success) s = Regex.Replace(declared.Groups[3].Value, "@" + declared.Groups[1].Value + @"\b", "(SELECT " + declared.Groups[2].Value + ")");
            s = Regex.Replace(s, @"\[([^\]]*)\]", "\"$1\"");
            s = Regex.Replace(s, @"@@IDENTITY\b|\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", I);
            // INSERT ... VALUES (...) (or ... SELECT ... WHERE ...) SELECT IDENT_CURRENT('T') (or SCOPE_IDENTITY(), bare or in ISNULL):
            // two statements; the last value that T's identity gave (the insert's own).
            s = Regex.Replace(s, "([^;\\s(])\\s*(SELECT\\s+(?:IDENT_CURRENT\\b|(?:ISNULL\\s*\\(\\s*)?last_insert_rowid\\(\\)))", "$1; $2", I);
            // INSERT INTO t (cols) ( SELECT ... ): the rows of a select in parentheses (F_Scheduler's links of an appointment).
            s = Regex.Replace(s, @"^(\s*INSERT\s+INTO\s+[\w.""]+\s*\([^()]*\)\s*)\(\s*(SELECT\b.*)\)\s*;?\s*$", "$1$2", I | RegexOptions.Singleline);
            // INSERT ... VALUES (...) INSERT INTO ... (or SELECT ..., UPDATE ...): two statements on one line (a drawn map object's
            // position and its link row; a waybill's leg and its new ID; a storage place's position and its link).
            s = Regex.Replace(s, @"(\bVALUES\s*\((?:[^()]|\((?:[^()]|\([^()]*\))*\))*\))\s*(INSERT\s+INTO\b|SELECT\b|UPDATE\b)", "$1; $2", I);
            s = Regex.Replace(s, "\\bIDENT_CURRENT\\s*\\(\\s*(\u0001\\d+\u0002)\\s*\\)", "(SELECT seq FROM sqlite_sequence WHERE name = $1)", I);
            s = Regex.Replace(s, @"\bISNULL\s*\(", "IFNULL(", I);
            // @@ROWCOUNT: the rows the last INSERT, UPDATE or DELETE touched (UPDATE ...; IF @@ROWCOUNT = 0 INSERT ...).
            s = Regex.Replace(s, @"@@ROWCOUNT\b", "changes()", I);
            // UPDATE T SET ..., T.c = ...: T-SQL may name a set column with its table (or the alias of UPDATE a SET ... FROM, which
            // UpdateFrom then rewrites); SQLite takes the bare column.
            s = Regex.Replace(s, @"\bUPDATE\s+(\w+)\s+SET\s(?:(?!\bUPDATE\b).)*", m => Regex.Replace(m.Value, @"((?:\bSET|,)\s*)" + m.Groups[1].Value + @"\.(\w+)(?=\s*=)", "$1$2", I), I | RegexOptions.Singleline);
            // Geometry columns hold WKT text: the envelope corners and the type that the map export reads.
            s = Regex.Replace(s, @"\b(\w+)\.MakeValid\(\)\.STEnvelope\(\)\.STPointN\((\d)\)\.ST([XY])\b", "tsql_geo_envpoint($1,$2,'$3')", I);
            s = Regex.Replace(s, @"\b((\w+\.)?\w+)\.MakeValid\(\)\s*\.STGeometryType\s*\(\s*\)", "tsql_geo_type($1)", I);
            s = Regex.Replace(s, @"\b((\w+\.)?\w+)\.STStartPoint\(\)\.ST(X|Y)\b", "tsql_geo_coord($1,'$3')", I);
            s = Regex.Replace(s, @"\b((\w+\.)?\w+)\.STEndPoint\(\)\.ST(X|Y)\b", "tsql_geo_endcoord($1,'$3')", I);
            s = Regex.Replace(s, @"\b((\w+\.)?\w+)\.ST(X|Y)\b", "tsql_geo_coord($1,'$3')", I);
            s = Regex.Replace(s, @"\b((\w+\.)?\w+)\.STSrid\b", "tsql_geo_srid($1)", I);
            s = Regex.Replace(s, @"\b((\w+\.)?\w+)\.STAs(Text|Binary)\s*\(\s*\)", "tsql_geo_wkt($1)", I);
            s = Regex.Replace(s, @"\bgeometry::ST(Geom|Poly)FromText\s*\(", "tsql_geo_fromtext(", I);
            s = Regex.Replace(s, @"\)\s*\.MakeValid\(\)", ")", I);
            // The type of a geometry made from text (F_GMapAddGeo's check of a drawn area).
            s = Regex.Replace(s, @"\btsql_geo_fromtext\(([^()]*)\)\s*\.STGeometryType\s*\(\s*\)", "tsql_geo_type(tsql_geo_fromtext($1))", I);
            s = Regex.Replace(s, @"\bLEN\s*\(", "LENGTH(", I);
            s = Regex.Replace(s, @"\bTRY_CONVERT\s*\(\s*([A-Za-z]+[0-9]*)\s*(\(\s*(\d+\s*(,\s*\d+\s*)?|MAX\s*)\))?\s*,", "tsql_try_convert('$1',", I);
            s = Regex.Replace(s, @"\bCONVERT\s*\(\s*([A-Za-z]+[0-9]*)\s*(\(\s*(\d+\s*(,\s*\d+\s*)?|MAX\s*)\))?\s*,", "tsql_convert('$1',", I);
            // CAST(x AS date/datetime): the date CONVERT gives; such a datetime + a CONVERTed time adds as SQL Server's datetimes do.
            for (string was = null; was != s; ) { was = s; s = Regex.Replace(s, @"\bCAST\s*\((?<x>(?:[^()]|\((?<d>)|\)(?<-d>))*?(?(d)(?!)))\s+AS\s+(?<t>date|datetime|datetime2|smalldatetime)\s*\)", "tsql_convert('${t}',${x})", I); }
            s = Regex.Replace(s, @"(?<a>tsql_convert\s*\('(?:date|datetime)'(?:[^()]|\((?<d>)|\)(?<-d>))*(?(d)(?!))\))\s*\+\s*(?<b>tsql_convert\s*\('datetime'(?:[^()]|\((?<e>)|\)(?<-e>))*(?(e)(?!))\))", "tsql_datesum(${a},${b})", I);
            s = Regex.Replace(s, @"\b(DATEADD|DATEDIFF|DATEPART)\s*\(\s*([A-Za-z_]+)\s*,", m => "tsql_" + m.Groups[1].Value.ToLowerInvariant() + "('" + m.Groups[2].Value + "',", I);
            s = Regex.Replace(s, @"\b(YEAR|MONTH|DAY)\s*\(", m => "tsql_datepart('" + m.Groups[1].Value + "',", I);
            s = Regex.Replace(s, @"\b(LEFT|RIGHT)\s*\(", m => "tsql_" + m.Groups[1].Value.ToLowerInvariant() + "(", I);
            s = Regex.Replace(s, @"\b(GETDATE|SYSDATETIME)\s*\(\s*\)", "strftime('%Y-%m-%d %H:%M:%f','now','localtime')", I);
            s = Regex.Replace(s, @"\bSET\s+NOCOUNT\s+(ON|OFF)\b", "", I);
            s = Regex.Replace(s, @"\bSET\s+TRANSACTION\s+ISOLATION\s+LEVEL\s+(READ\s+UNCOMMITTED|READ\s+COMMITTED|REPEATABLE\s+READ|SNAPSHOT|SERIALIZABLE)\b", "", I);
            s = Regex.Replace(s, @"\b(WITH\s*)?\(\s*NOLOCK\s*\)", "", I);
            s = Regex.Replace(s, @"\b(N?VARCHAR|VARBINARY)\s*\(\s*MAX\s*\)", "$1", I);
            if (Regex.IsMatch(s, @"^\s*CREATE\s+TABLE\b", I))
            {
                s = Regex.Replace(s, @"\b(BIGINT|INT|SMALLINT|INTEGER)\s+IDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?(\s+NOT\s+NULL)?(\s+PRIMARY\s+KEY)?(\s+(NON)?CLUSTERED)?", "INTEGER PRIMARY KEY AUTOINCREMENT", I);
                // Only a type after a column name: a column named TEXT keeps its name.
                s = Regex.Replace(s, @"(?<=[\w""]\s+)\b(N?VARCHAR|N?CHAR|N?TEXT)\b(\s*\(\s*\d+\s*\))?", "$0 COLLATE NOCASE", I);
                s = Regex.Replace(s, @"\b(NON)?CLUSTERED\b", "", I);
                // The filegroup the table is stored in (ON [PRIMARY]): SQLite has one file.
                s = Regex.Replace(s, @"\)\s*ON\s+(\[PRIMARY\]|""PRIMARY""|PRIMARY)\s*;?\s*$", ")", I);
                // A primary key's index in its filegroup (... (ID ASC) ON [PRIMARY])), and the primary key made again as a table
                // constraint on the identity column that is SQLite's key already.
                s = Regex.Replace(s, @"\)\s*ON\s+(""PRIMARY""|PRIMARY)(?=\s*\))", ")", I);
                if (s.Contains("AUTOINCREMENT")) s = Regex.Replace(s, @",\s*CONSTRAINT\s+\w+\s+PRIMARY\s+KEY\s*\(\s*\w+(\s+(ASC|DESC))?\s*\)", "", I);
            }
            // A DECIMAL or NUMERIC column keeps its values as REAL (SQLite's NUMERIC affinity keeps a whole number as an integer): the
            // column, and an expression over it, read as Decimal with whole numbers too, as SQL Server's numeric does.
            // A column added with a type SQL Server does not have is refused, as there (SQLite would take any name).
            var added = Regex.Match(s, @"^\s*ALTER\s+TABLE\s+[\w""#]+\s+ADD\s+(?!(CONSTRAINT|DEFAULT|PRIMARY|UNIQUE|CHECK|FOREIGN|INDEX)\b)[\w""]+\s+(?!AS\b)(\w+)", I);
            if (added.Success && !Regex.IsMatch(added.Groups[2].Value, @"^(BIGINT|INT|SMALLINT|TINYINT|BIT|DECIMAL|NUMERIC|MONEY|SMALLMONEY|FLOAT|REAL|DATE|DATETIME|DATETIME2|SMALLDATETIME|DATETIMEOFFSET|TIME|CHAR|VARCHAR|NCHAR|NVARCHAR|TEXT|NTEXT|BINARY|VARBINARY|IMAGE|UNIQUEIDENTIFIER|XML|GEOGRAPHY|GEOMETRY|HIERARCHYID|SQL_VARIANT|ROWVERSION|TIMESTAMP|SYSNAME)$", I))
                throw new SqlException(2715, "Column, parameter, or variable #1: Cannot find data type " + added.Groups[2].Value + ".");
            if (Regex.IsMatch(s, @"^\s*(CREATE\s+TABLE|ALTER\s+TABLE\s+[\w""#]+\s+ADD)\b", I))
                s = Regex.Replace(s, @"(?<=[\w""]\s+)\b(DECIMAL|NUMERIC)\b(?!\s+FLOAT)", "$1 FLOAT", I);
            // A foreign key added to a table (ALTER TABLE t WITH CHECK ADD CONSTRAINT f FOREIGN KEY (c) REFERENCES r (ID)) and its
            // check switched on or off: SQLite adds no constraint to a table made, and keys are not enforced here.
            s = Regex.Replace(s, @"\bALTER\s+TABLE\s+\w+\s+(WITH\s+(NO)?CHECK\s+)?ADD\s+CONSTRAINT\s+\w+\s+FOREIGN\s+KEY\s*\([^)]*\)\s*REFERENCES\s+\w+\s*\([^)]*\)", "", I);
            s = Regex.Replace(s, @"\bALTER\s+TABLE\s+\w+\s+(NO)?CHECK\s+CONSTRAINT\s+\w+", "", I);
            // A column made nullable (ALTER TABLE t ALTER COLUMN c type NULL): SQLite's columns take any type, and null where no NOT NULL is.
            s = Regex.Replace(s, @"\bALTER\s+TABLE\s+[\w""#]+\s+ALTER\s+COLUMN\s+\w+\s+\w+(\s*\([^)]*\))?\s+NULL\b", "", I);
            // NEWID(): a new GUID's text.
            s = Regex.Replace(s, @"\bNEWID\s*\(\s*\)", "(lower(hex(randomblob(4)) || '-' || hex(randomblob(2)) || '-' || hex(randomblob(2)) || '-' || hex(randomblob(2)) || '-' || hex(randomblob(6))))", I);
            // A number run into the keyword after it (ID = 1GROUP BY ...): T-SQL reads them as two tokens, SQLite needs a space.
            s = Regex.Replace(s, @"(?<![\w.])(\d+(?:\.\d+)?)(?=(GROUP|ORDER|AND|OR|FROM|WHERE|UNION|HAVING)\b)", "$1 ", I);
            s = TableVariables(s);
            s = TempTables(s, lits);
            s = StuffForXmlPath(s);
            s = Regex.Replace(s, @"\bTRUNCATE\s+TABLE\b", "DELETE FROM", I);
            // DELETE t WHERE ...: T-SQL may leave out the FROM after DELETE.
            s = Regex.Replace(s, @"\bDELETE\s+(?!FROM\b)([\w""]+)\s+WHERE\b", "DELETE FROM $1 WHERE", I);
            s = Top(s);
            // A trigger (db/, in SQLite's form) keeps its body's statements together.
            if (!Regex.IsMatch(s, @"^\s*CREATE\s+TRIGGER\b", I)) s = string.Join(";", Statements(s, null, new int[1]));
            s = OutputInserted(s);
            // String concatenation with a literal on either side of +.
            s = Regex.Replace(s, "(\u0001\\d+\u0002)\\s*\\+", "$1 ||");
            s = Regex.Replace(s, "\\+\\s*(\u0001\\d+\u0002)", "|| $1");
            s = LongUnionAll(s);
            if (s.Trim().Trim(';').Trim() == "") s = "SELECT 1 WHERE 0";
            return Unmask(s, lits);
        }

        /// <summary>A UNION ALL of more plain SELECTs (no parentheses, no ORDER BY) than SQLite takes in one compound (500, where
        /// SQL Server has no such limit): nested in parts of 400 terms, each read as SELECT * FROM (part).</summary>
        private static string LongUnionAll(string s)
        {
            if (Regex.Matches(s, @"\bUNION\s+ALL\b", I).Count < 450) return s;
            return Regex.Replace(s, @"(?:\bSELECT\b[^()]*?\bUNION\s+ALL\s+){450,}SELECT\b[^();]*", m =>
            {
                if (Regex.IsMatch(m.Value, @"\bORDER\s+BY\b", I)) return m.Value;
                var terms = Regex.Split(m.Value, @"\bUNION\s+ALL\s+", I);
                return string.Join(" UNION ALL ", Enumerable.Range(0, (terms.Length + 399) / 400)
                    .Select(k => "SELECT * FROM (" + string.Join(" UNION ALL ", terms.Skip(k * 400).Take(400)) + ")"));
            }, I);
        }

        /// <summary>One statement UPDATE a SET ... FROM table [AS] a [INNER] JOIN t2 [AS] a2 ON c2 ... [WHERE w] (or UPDATE table ... FROM
        /// table JOIN ...) (T-SQL's update
        /// through an alias; the set columns have lost their "a." already): SQLite's UPDATE table AS a SET ... FROM t2 AS a2, ...
        /// WHERE c2 AND ... AND (w). Other text stays.</summary>
        private static string UpdateFrom(string s)
        {
            string body = s.Trim().TrimEnd(';');
            if (body.Contains(";")) return s;
            // A FROM only inside the set values' subqueries leaves the statement a plain UPDATE.
            if (!Regex.Matches(body, @"\bFROM\b", I).Cast<Match>().Any(f => Depth(body, f.Index) == 0)) return s;
            // UPDATE t SET ... FROM t [WHERE w]: the FROM names the target alone.
            var self = Regex.Match(body, @"^(UPDATE\s+(\w+)\s+SET\s+.*?)\s+FROM\s+(\w+)(\s+WHERE\s+.*)?$", I | RegexOptions.Singleline);
            if (self.Success && self.Groups[2].Value.Equals(self.Groups[3].Value, StringComparison.OrdinalIgnoreCase) && Depth(self.Groups[1].Value, self.Groups[1].Length) == 0)
                return self.Groups[1].Value + self.Groups[4].Value;
            // UPDATE t SET ... FROM x [[AS] a] [INNER] JOIN t ON c [joins] [WHERE w] (the target joined by its own name): SQLite's
            // UPDATE t SET ... FROM x [AS a] [joins] WHERE (c) [AND (w)].
            var joined = Regex.Match(body, @"^UPDATE\s+(\w+)\s+SET\s+(.*?)\s+FROM\s+(\w+)(?:\s+(?:AS\s+)?(?!(?:INNER|LEFT|JOIN|WHERE)\b)(\w+))?\s+(?:INNER\s+)?JOIN\s+(\w+)\s+ON\s+(.*?)(\s+(?:(?:INNER|LEFT)(?:\s+OUTER)?\s+)?JOIN\s+.*?)?(?:\s+WHERE\s+(.*))?$", I | RegexOptions.Singleline);
            if (joined.Success && joined.Groups[1].Value.Equals(joined.Groups[5].Value, StringComparison.OrdinalIgnoreCase) && !joined.Groups[1].Value.Equals(joined.Groups[3].Value, StringComparison.OrdinalIgnoreCase)
                && Depth(joined.Groups[2].Value, joined.Groups[2].Length) == 0)
                return $"UPDATE {joined.Groups[1].Value} SET {joined.Groups[2].Value} FROM {joined.Groups[3].Value}" + (joined.Groups[4].Success ? " AS " + joined.Groups[4].Value : "")
                    + joined.Groups[7].Value + $" WHERE ({joined.Groups[6].Value})" + (joined.Groups[8].Success ? $" AND ({joined.Groups[8].Value})" : "");
            string later = UpdateFromLaterJoin(body);
            if (later != null) return later;
            var m = Regex.Match(body, @"^UPDATE\s+(\w+)\s+SET\s+(.*?)\s+FROM\s+(\w+)\s+(?:AS\s+)?(\w+)\s+((?:INNER\s+)?JOIN\s+.*?)(?:\s+WHERE\s+(.*))?$", I | RegexOptions.Singleline);
            if (!m.Success || !m.Groups[1].Value.Equals(m.Groups[4].Value, StringComparison.OrdinalIgnoreCase)) return UpdateFromJoined(body, s);
            string set = m.Groups[2].Value, joins = m.Groups[5].Value;
            if (set.Count(c => c == '(') != set.Count(c => c == ')') || Regex.IsMatch(joins, @"\b(LEFT|RIGHT|FULL|CROSS|OUTER|APPLY)\b", I) || joins.Contains("(")) return UpdateFromJoined(body, s);
            var from = new List<string>();
            var conds = new List<string>();
            foreach (string part in Regex.Split(joins, @"\b(?:INNER\s+)?JOIN\b", I).Where(p => p.Trim() != ""))
            {
                var j = Regex.Match(part, @"^\s*(\w+)\s+(?:AS\s+)?(\w+)\s+ON\s+(.*?)\s*$", I | RegexOptions.Singleline);
                if (!j.Success) return s;
                from.Add(j.Groups[1].Value + " AS " + j.Groups[2].Value);
                conds.Add("(" + j.Groups[3].Value + ")");
            }
            if (m.Groups[6].Success) conds.Add("(" + m.Groups[6].Value + ")");
            string alias = m.Groups[4].Success ? " AS " + m.Groups[4].Value : "";
            return $"UPDATE {m.Groups[3].Value}{alias} SET {set} FROM {string.Join(", ", from)} WHERE {string.Join(" AND ", conds)}";
        }

        /// <summary>One statement UPDATE t SET ... FROM x [[AS] a] JOIN ... JOIN t ON c [JOIN ...] [WHERE w] (the target joined by its
        /// own name after the second table): SQLite's UPDATE t AS tsql_upd SET ... FROM (the same joins) WHERE tsql_upd.ID = t.ID
        /// [AND (w)], the target being that row of the join. Null where the statement is another.</summary>
        private static string UpdateFromLaterJoin(string body)
        {
            var m = Regex.Match(body, @"^UPDATE\s+(\w+)\s+SET\s+(.*?)\s+FROM\s+(\w+(?:\s+(?:AS\s+)?(?!(?:INNER|LEFT|JOIN)\b)\w+)?\s+(?:(?:INNER|LEFT)(?:\s+OUTER)?\s+)?JOIN\s+\w+(?:\s+(?:AS\s+)?(?!ON\b)\w+)?\s+ON\s+.*)$", I | RegexOptions.Singleline);
            if (!m.Success || Depth(m.Groups[2].Value, m.Groups[2].Length) != 0) return null;
            string t = Regex.Escape(m.Groups[1].Value), rest = m.Groups[3].Value, where = null;
            if (Regex.IsMatch(rest, @"^" + t + @"\b", I) || !Regex.IsMatch(rest, @"\bJOIN\s+" + t + @"\s+ON\b", I)) return null;
            var w = Regex.Match(rest, @"^(.*)\s+WHERE\s+((?:(?!\bWHERE\b).)*)$", I | RegexOptions.Singleline);
            if (w.Success && Depth(w.Groups[1].Value, w.Groups[1].Length) == 0) { rest = w.Groups[1].Value; where = w.Groups[2].Value; }
            return $"UPDATE {m.Groups[1].Value} AS tsql_upd SET {m.Groups[2].Value} FROM {rest} WHERE tsql_upd.ID = {m.Groups[1].Value}.ID" + (where != null ? $" AND ({where})" : "");
        }

        /// <summary>The statements of a batch: split at semicolons, and at a new line that begins a statement (T-SQL needs no
        /// semicolon between statements) where the text before it closes all its brackets and is no WITH's head.</summary>
        private static IEnumerable<string> Batch(string s)
        {
            var parts = new List<string>();
            foreach (string part in s.Split(';'))
            {
                int start = 0;
                foreach (Match m in Regex.Matches(part, @"\n\s*(?=(CREATE|INSERT|DELETE|UPDATE|DROP|ALTER)\b)", I))
                {
                    string head = part.Substring(start, m.Index - start);
                    if (head.Trim() == "" || head.Count(c => c == '(') != head.Count(c => c == ')') || Regex.IsMatch(head, @"^\s*WITH\b", I)) continue;
                    parts.Add(head);
                    start = m.Index;
                }
                parts.Add(part.Substring(start));
            }
            return parts;
        }

        /// <summary>The statements of a batch (Batch), each through UpdateFrom and DeleteFrom. IF cond BEGIN ... END [ELSE BEGIN ... END]
        /// (or IF cond / ELSE with one statement): the condition is taken once into a temp table tsql_if&lt;n&gt; and each statement of the
        /// block is guarded by it (Guarded; ELSE's by its negation, a nested block's by both).</summary>
        private static IEnumerable<string> Statements(string s, string guard, int[] count)
        {
            var ifAt = Regex.Match(s, @"(?<!\b(TABLE|INDEX|VIEW|TRIGGER)\s+)\bIF\b", I);
            while (ifAt.Success && Depth(s, ifAt.Index) != 0) ifAt = ifAt.NextMatch();
            if (!ifAt.Success) return Batch(s).Select(st => Guarded(DeleteFrom(UpdateFrom(st)), guard));
            var list = Batch(s.Substring(0, ifAt.Index)).Select(st => Guarded(DeleteFrom(UpdateFrom(st)), guard)).ToList();
            int n = ++count[0], condAt = ifAt.Index + ifAt.Length;
            int condEnd = Head(s, condAt, out bool begin, out int bodyAt);
            list.Add("DROP TABLE IF EXISTS temp.tsql_if" + n + "; CREATE TEMP TABLE tsql_if" + n + " AS SELECT CASE WHEN " + s.Substring(condAt, condEnd - condAt).Trim() + " THEN 1 ELSE 0 END AS v");
            string test = "(SELECT v FROM temp.tsql_if" + n + ")";
            int rest = Block(s, bodyAt, begin, out string body);
            list.AddRange(Statements(body, (guard == null ? "" : guard + " AND ") + test + " = 1", count));
            var other = Regex.Match(s.Substring(rest), @"^\s*ELSE\b", I);
            if (other.Success)
            {
                Head(s, rest + other.Length, out begin, out bodyAt);
                rest = Block(s, bodyAt, begin, out body);
                list.AddRange(Statements(body, (guard == null ? "" : guard + " AND ") + test + " = 0", count));
            }
            list.AddRange(Statements(s.Substring(rest), guard, count));
            return list;
        }

        /// <summary>The bracket depth of the text at position at.</summary>
        private static int Depth(string s, int at) => s.Take(at).Count(c => c == '(') - s.Take(at).Count(c => c == ')');

        /// <summary>Where an IF's condition (or an ELSE) ends after from: at its BEGIN (the block after it), or at the first statement word
        /// outside brackets (the block there).</summary>
        private static int Head(string s, int from, out bool begin, out int body)
        {
            begin = false;
            body = s.Length;
            foreach (Match w in Regex.Matches(s.Substring(from), @"\b(BEGIN|INSERT|UPDATE|DELETE|SELECT|DROP|CREATE|IF)\b", I))
            {
                if (Depth(s, from + w.Index) != Depth(s, from)) continue;
                begin = w.Value.Equals("BEGIN", StringComparison.OrdinalIgnoreCase);
                body = from + w.Index + (begin ? w.Length : 0);
                return from + w.Index;
            }
            return s.Length;
        }

        /// <summary>The block from at: to its END (BEGIN and CASE opening, END closing) or its one statement; returns where it stops.</summary>
        private static int Block(string s, int at, bool begin, out string body)
        {
            if (!begin)
            {
                var m = Regex.Match(s.Substring(at), @"^\s*IF\b", I);
                string first = m.Success ? null : Batch(s.Substring(at)).First();
                if (first == null)
                {
                    // IF ... IF ...: the inner IF with its block(s) is the statement.
                    Head(s, at + m.Length, out bool b2, out int innerAt);
                    int inner = Block(s, innerAt, b2, out _);
                    var e = Regex.Match(s.Substring(inner), @"^\s*ELSE\b", I);
                    if (e.Success)
                    {
                        Head(s, inner + e.Length, out b2, out innerAt);
                        inner = Block(s, innerAt, b2, out _);
                    }
                    body = s.Substring(at, inner - at);
                    return inner;
                }
                // The statement ends at an ELSE of its IF (one outside brackets and CASE ... END).
                int cases = 0;
                foreach (Match w in Regex.Matches(first, @"\b(CASE|END|ELSE)\b", I))
                {
                    if (Depth(first, w.Index) != 0) continue;
                    string k = w.Value.ToUpperInvariant();
                    if (k == "CASE") cases++;
                    else if (k == "END") cases--;
                    else if (cases == 0) { first = first.Substring(0, w.Index); break; }
                }
                body = first;
                return at + first.Length;
            }
            int depth = 1;
            foreach (Match w in Regex.Matches(s.Substring(at), @"\b(BEGIN(?!\s+TRAN)|CASE|END)\b", I))
            {
                if (w.Value.Equals("END", StringComparison.OrdinalIgnoreCase) && --depth == 0)
                {
                    body = s.Substring(at, w.Index);
                    return at + w.Index + w.Length;
                }
                if (!w.Value.Equals("END", StringComparison.OrdinalIgnoreCase)) depth++;
            }
            body = s.Substring(at);
            return s.Length;
        }

        /// <summary>One statement that runs only where guard holds: INSERT ... SELECT/VALUES takes its rows only then, UPDATE and DELETE
        /// add it to their WHERE, a SELECT returns its rows only then. Other statements (DROP, CREATE) run as they are.</summary>
        private static string Guarded(string st, string guard)
        {
            if (guard == null || st.Trim() == "") return st;
            // INSERT ... OUTPUT INSERTED.c ... VALUES: the rows taken only then, their c returned (RETURNING).
            var ins = Regex.Match(st, @"^(\s*INSERT\s+INTO\s+[\w"".]+\s*(?:\([^()]*\))?\s*)(?:OUTPUT\s+(INSERTED\s*\.\s*[\w""]+(?:\s*,\s*INSERTED\s*\.\s*[\w""]+)*)\s+)?((?:SELECT|VALUES|WITH)\b.*)$", I | RegexOptions.Singleline);
            if (ins.Success) return ins.Groups[1].Value + "SELECT * FROM (" + ins.Groups[3].Value + ") WHERE " + guard
                + (ins.Groups[2].Success ? " RETURNING " + Regex.Replace(ins.Groups[2].Value, @"INSERTED\s*\.\s*", "", I) : "");
            if (Regex.IsMatch(st, @"^\s*(SELECT|WITH)\b", I)) return "SELECT * FROM (" + st + ") WHERE " + guard;
            if (!Regex.IsMatch(st, @"^\s*(UPDATE|DELETE)\b", I)) return st;
            var where = Regex.Matches(st, @"\bWHERE\b", I).Cast<Match>().LastOrDefault(w => Depth(st, w.Index) == 0);
            return where == null ? st + " WHERE " + guard
                : st.Substring(0, where.Index) + "WHERE " + guard + " AND (" + st.Substring(where.Index + where.Length) + ")";
        }

        /// <summary>One statement DELETE [FROM] x FROM t [[AS] a] JOIN ... [WHERE w] whose x is t or a: SQLite's DELETE FROM t WHERE
        /// ID IN (SELECT a.ID FROM t a JOIN ... WHERE w), the rows of t that the join keeps. Other text stays.</summary>
        private static string DeleteFrom(string s)
        {
            var m = Regex.Match(s, @"^(\s*)DELETE\s+(?:FROM\s+)?(\w+)\s+FROM\s+(\w+)(?:\s+(?:AS\s+)?(?!(?:INNER|LEFT|RIGHT|JOIN|WHERE)\b)(\w+))?(\s+(?:(?:INNER|LEFT)(?:\s+OUTER)?\s+)?JOIN\s.*)$", I | RegexOptions.Singleline);
            if (!m.Success) return s;
            string table = m.Groups[3].Value, alias = m.Groups[4].Success ? m.Groups[4].Value : table;
            if (!m.Groups[2].Value.Equals(alias, StringComparison.OrdinalIgnoreCase) && !m.Groups[2].Value.Equals(table, StringComparison.OrdinalIgnoreCase)) return s;
            return $"{m.Groups[1].Value}DELETE FROM {table} WHERE ID IN (SELECT {alias}.ID FROM {table}" + (m.Groups[4].Success ? " AS " + alias : "") + $"{m.Groups[5].Value})";
        }

        /// <summary>One statement UPDATE x SET ... FROM t [[AS] a] [LEFT] JOIN ... [WHERE w] whose x is t or a (its first FROM table,
        /// joined as T-SQL joins it): SQLite's UPDATE t AS tsql_upd SET ... FROM t AS a ... WHERE tsql_upd.ID = a.ID AND (w), the
        /// target being that row of the join (t without an alias is named tsql_src there). Other text stays.</summary>
        private static string UpdateFromJoined(string body, string s)
        {
            var m = Regex.Match(body, @"^UPDATE\s+(\w+)\s+SET\s+(.*?)\s+FROM\s+(\w+)(?:\s+(?:AS\s+)?(?!(?:INNER|LEFT|RIGHT|JOIN|WHERE)\b)(\w+))?\s+((?:(?:INNER|LEFT)(?:\s+OUTER)?\s+)?JOIN\s+.*)$", I | RegexOptions.Singleline);
            if (m.Success && !m.Groups[1].Value.Equals(m.Groups[4].Success ? m.Groups[4].Value : m.Groups[3].Value, StringComparison.OrdinalIgnoreCase)) return UpdateJoinedLater(body, s);
            if (!m.Success || m.Groups[1].Value.Equals("tsql_upd", StringComparison.OrdinalIgnoreCase)) return s;
            string table = m.Groups[3].Value, alias = m.Groups[4].Success ? m.Groups[4].Value : table, rest = m.Groups[5].Value, set = m.Groups[2].Value;
            if (!m.Groups[1].Value.Equals(alias, StringComparison.OrdinalIgnoreCase))
            {
                // x one of the joined tables (JOIN x ON ...): UPDATE x AS tsql_upd SET ... FROM t ... WHERE tsql_upd.ID = x.ID AND (w).
                var j = Regex.Matches(rest, @"\bJOIN\s+(\w+)(?:\s+(?:AS\s+)?(?!ON\b)(\w+))?\s+ON\b", I).Cast<Match>()
                    .FirstOrDefault(x => (x.Groups[2].Success ? x.Groups[2].Value : x.Groups[1].Value).Equals(m.Groups[1].Value, StringComparison.OrdinalIgnoreCase));
                if (j == null) return s;
                var jw = Regex.Match(rest, @"^(.*)\s+WHERE\s+((?:(?!\bWHERE\b).)*)$", I | RegexOptions.Singleline);
                bool hasWhere = jw.Success && jw.Groups[1].Value.Count(c => c == '(') == jw.Groups[1].Value.Count(c => c == ')');
                return $"UPDATE {j.Groups[1].Value} AS tsql_upd SET {set} FROM {table}" + (m.Groups[4].Success ? " AS " + alias : "") + " "
                    + (hasWhere ? jw.Groups[1].Value : rest) + $" WHERE tsql_upd.ID = {m.Groups[1].Value}.ID" + (hasWhere ? $" AND ({jw.Groups[2].Value})" : "");
            }
            string where = null;
            var w = Regex.Match(rest, @"^(.*)\s+WHERE\s+((?:(?!\bWHERE\b).)*)$", I | RegexOptions.Singleline);
            if (w.Success && w.Groups[1].Value.Count(c => c == '(') == w.Groups[1].Value.Count(c => c == ')')) { rest = w.Groups[1].Value; where = w.Groups[2].Value; }
            string src = alias;
            if (!m.Groups[4].Success)
            {
                src = "tsql_src";
                set = OwnTable(set, table, src);
                rest = OwnTable(rest, table, src);
                if (where != null) where = OwnTable(where, table, src);
            }
            return $"UPDATE {table} AS tsql_upd SET {set} FROM {table} AS {src} {rest} WHERE tsql_upd.ID = {src}.ID" + (where != null ? $" AND ({where})" : "");
        }

        /// <summary>t.col in s named src.col, but inside a bracketed subquery that reads t itself (FROM/JOIN t), whose t is its own.</summary>
        private static string OwnTable(string s, string table, string src)
        {
            var own = new Regex(@"(?<![\w.])" + Regex.Escape(table) + @"\s*\.", I);
            var reads = new Regex(@"\b(?:FROM|JOIN)\s+" + Regex.Escape(table) + @"\b", I);
            return own.Replace(s, m =>
            {
                int depth = 0, open = -1;
                for (int i = m.Index - 1; i >= 0 && open < 0; i--)
                    if (s[i] == ')') depth++;
                    else if (s[i] == '(') { if (depth == 0) open = i; else depth--; }
                if (open < 0) return src + ".";
                int close = open + 1;
                for (int d = 0; close < s.Length; close++)
                    if (s[close] == '(') d++;
                    else if (s[close] == ')') { if (d == 0) break; d--; }
                return reads.IsMatch(s.Substring(open, close - open)) ? m.Value : src + ".";
            });
        }

        /// <summary>One statement UPDATE x SET ... FROM t ... JOIN x ON ... [WHERE w], x joined later without an alias: SQLite's UPDATE x
        /// AS tsql_upd SET ... FROM t ... JOIN x AS tsql_src ON ... WHERE tsql_upd.ID = tsql_src.ID AND (w). Other text stays.</summary>
        private static string UpdateJoinedLater(string body, string s)
        {
            var m = Regex.Match(body, @"^UPDATE\s+(\w+)\s+SET\s+(.*?)\s+FROM\s+(.*)$", I | RegexOptions.Singleline);
            if (!m.Success) return s;
            string table = m.Groups[1].Value, set = m.Groups[2].Value, rest = m.Groups[3].Value, where = null;
            var join = new Regex(@"\bJOIN\s+" + Regex.Escape(table) + @"\s+ON\b", I);
            if (!join.IsMatch(rest)) return s;
            var w = Regex.Match(rest, @"^(.*)\s+WHERE\s+((?:(?!\bWHERE\b).)*)$", I | RegexOptions.Singleline);
            if (w.Success && w.Groups[1].Value.Count(c => c == '(') == w.Groups[1].Value.Count(c => c == ')')) { rest = w.Groups[1].Value; where = w.Groups[2].Value; }
            var own = new Regex(@"(?<![\w.])" + Regex.Escape(table) + @"\s*\.", I);
            set = own.Replace(set, "tsql_src.");
            rest = join.Replace(own.Replace(rest, "tsql_src."), "JOIN " + table + " AS tsql_src ON", 1);
            if (where != null) where = own.Replace(where, "tsql_src.");
            return $"UPDATE {table} AS tsql_upd SET {set} FROM {rest} WHERE tsql_upd.ID = tsql_src.ID" + (where != null ? $" AND ({where})" : "");
        }

        /// <summary>One statement INSERT INTO t [(cols)] OUTPUT INSERTED.a[, INSERTED.b] VALUES (...) | SELECT ...: SQLite's
        /// INSERT ... RETURNING a, b (the new row's values as a result). Other text stays.</summary>
        private static string OutputInserted(string s)
        {
            string body = s.Trim().TrimEnd(';');
            if (body.Contains(";")) return s;
            var m = Regex.Match(body, @"^(INSERT\s+INTO\s+[\w""]+\s*(?:\([^()]*\))?\s*)OUTPUT\s+(INSERTED\s*\.\s*[\w""]+(?:\s*,\s*INSERTED\s*\.\s*[\w""]+)*)\s+(.*)$", I | RegexOptions.Singleline);
            // UPDATE t SET ... OUTPUT INSERTED.a [WHERE w]: UPDATE t SET ... [WHERE w] RETURNING a (the changed rows' values).
            var u = m.Success ? Match.Empty : Regex.Match(body, @"^(UPDATE\s+[\w""]+\s+SET\s+.*?)\s+OUTPUT\s+(INSERTED\s*\.\s*[\w""]+(?:\s*,\s*INSERTED\s*\.\s*[\w""]+)*)(\s+WHERE\s+.*)?$", I | RegexOptions.Singleline);
            if (u.Success) return u.Groups[1].Value + u.Groups[3].Value + " RETURNING " + Regex.Replace(u.Groups[2].Value, @"INSERTED\s*\.\s*", "", I);
            if (!m.Success) return s;
            return m.Groups[1].Value + m.Groups[3].Value + " RETURNING " + Regex.Replace(m.Groups[2].Value, @"INSERTED\s*\.\s*", "", I);
        }

        /// <summary>Table variables: DECLARE @t TABLE (columns) is a temp table of the connection (tsql_tv_t), made afresh; INSERT INTO x
        /// ... OUTPUT INSERTED.c INTO @t VALUES (...) keeps in it the new row's c; UPDATE x SET ... OUTPUT INSERTED.c INTO @t WHERE w
        /// keeps in it the keys of the rows it changes (taken before the update).</summary>
        private static string TableVariables(string s)
        {
            var names = new List<string>();
            // A script of plain statements after the declaration (DECLARE @t TABLE (...) INSERT INTO @t SELECT ... SELECT ...).
            if (Regex.IsMatch(s, @"\bDECLARE\s+@\w+\s+TABLE\b", I) && s.IndexOf(';') < 0 && !Regex.IsMatch(s, @"\b(IF|BEGIN|WHILE)\b", I)) s = StatementBreaks(s);
            s = Regex.Replace(s, @"\bDECLARE\s+@(\w+)\s+TABLE\s*(\((?>[^()]+|\((?<d>)|\)(?<-d>))*(?(d)(?!))\))\s*;?", m =>
            {
                names.Add(m.Groups[1].Value);
                return "DROP TABLE IF EXISTS temp.tsql_tv_" + m.Groups[1].Value + "; CREATE TEMP TABLE tsql_tv_" + m.Groups[1].Value + " " + m.Groups[2].Value + "; ";
            }, I);
            // INSERT INTO x [(cols)] OUTPUT INSERTED.c INTO @t|#t VALUES (...) | SELECT ...: the rows inserted, then their c kept in @t (or
            // the temp table #t): the rows of x from the last one inserted back as many as the insert made.
            s = Regex.Replace(s, @"\bINSERT\s+INTO\s+([\w""]+)(\s*\([^()]*\))?\s*OUTPUT\s+INSERTED\s*\.\s*(\w+)\s+INTO\s+([@#]+\w+)\s+(VALUES\s*\((?>[^()]+|\((?<d>)|\)(?<-d>))*(?(d)(?!))\)|SELECT\b.*?(?=;|\n\s*(?:CREATE|INSERT|DELETE|UPDATE|DROP|ALTER|SELECT)\b|$))\s*;?", m =>
                "INSERT INTO " + m.Groups[1].Value + m.Groups[2].Value + " " + m.Groups[5].Value + "; INSERT INTO " + m.Groups[4].Value + " SELECT " + m.Groups[3].Value
                + " FROM " + m.Groups[1].Value + " WHERE rowid > last_insert_rowid() - changes(); ", I | RegexOptions.Singleline);
            if (names.Count == 0) return s;
            s = Regex.Replace(s, @"\bUPDATE\s+(\w+)\s+SET\s+(.*?)\s+OUTPUT\s+INSERTED\s*\.\s*(\w+)\s+INTO\s+@(\w+)\s+WHERE\s+(.*?)\s*(;|(?=\bSELECT\b)|$)", m =>
                "INSERT INTO @" + m.Groups[4].Value + " SELECT " + m.Groups[3].Value + " FROM " + m.Groups[1].Value + " WHERE " + m.Groups[5].Value
                + "; UPDATE " + m.Groups[1].Value + " SET " + m.Groups[2].Value + " WHERE " + m.Groups[5].Value + "; ", I | RegexOptions.Singleline);
            // UPDATE x SET ... OUTPUT INSERTED.c INTO @t FROM ... [WHERE w]: the c of the rows the join finds kept in @t, then the update.
            s = Regex.Replace(s, @"\bUPDATE\s+(\w+)\s+SET\s+(.*?)\s+OUTPUT\s+INSERTED\s*\.\s*(\w+)\s+INTO\s+@(\w+)\s+(FROM\s+.*?)\s*(;|(?=\bINSERT\s+INTO\b)|$)", m =>
                "INSERT INTO @" + m.Groups[4].Value + " SELECT " + m.Groups[1].Value + "." + m.Groups[3].Value + " " + m.Groups[5].Value
                + "; UPDATE " + m.Groups[1].Value + " SET " + m.Groups[2].Value + " " + m.Groups[5].Value + "; ", I | RegexOptions.Singleline);
            foreach (var n in names) s = Regex.Replace(s, "@" + n + @"\b", "tsql_tv_" + n, I);
            return s;
        }

        /// <summary>Temporary tables #x (and ##x): SQLite's temp tables of the connection, named tsql_tmp_x.</summary>
        private static string TempTables(string s, List<string> lits)
        {
            if (s.IndexOf('#') < 0 && !lits.Any(l => l.Contains("#"))) return s;
            if (Regex.IsMatch(s, @"\bCREATE\s+TABLE\s+#|\bSELECT\s(?:(?!\bFROM\b)[^;])*?\bINTO\s+#", I) && s.IndexOf(';') < 0 && !Regex.IsMatch(s, @"\b(IF|BEGIN|WHILE)\b", I)) s = StatementBreaks(s);
            // OBJECT_ID('tempdb..#x'): whether the connection has that temp table (1 or NULL).
            s = Regex.Replace(s, "\\bOBJECT_ID\\s*\\(\\s*\u0001(\\d+)\u0002\\s*\\)", m =>
            {
                var t = Regex.Match(lits[int.Parse(m.Groups[1].Value)], @"^N?'tempdb\.\w*\.#+(\w+)'$", I);
                return t.Success ? "(SELECT 1 FROM sqlite_temp_master WHERE type = 'table' AND name = 'tsql_tmp_" + t.Groups[1].Value + "' COLLATE NOCASE)" : m.Value;
            }, I);
            s = Regex.Replace(s, @"\bIF\s+(\(SELECT 1 FROM sqlite_temp_master WHERE type = 'table' AND name = '\w+' COLLATE NOCASE\))\s+IS\s+NOT\s+NULL\s+DROP\s+TABLE\s+", "DROP TABLE IF EXISTS ", I);
            s = Regex.Replace(s, @"\bCREATE\s+TABLE\s+(?=#)", "CREATE TEMP TABLE ", I);
            // SELECT cols INTO #x ... on a new line after another statement: a statement of its own.
            s = Regex.Replace(s, @"(?<=[^\s;][^\S\n]*)\n(\s*)(?=SELECT\s+(?:(?!\bFROM\b|\bINSERT\b)[^;()])*?\bINTO\s+#)", ";\n$1", I);
            // SELECT cols INTO #x FROM ...: CREATE TEMP TABLE #x AS SELECT cols FROM ...
            s = Regex.Replace(s, @"(^|;)(\s*)SELECT\b((?:(?!;|\bINSERT\b|\bSELECT\b).)*?)\bINTO\s+(#+\w+)", "$1$2CREATE TEMP TABLE $4 AS SELECT$3", I | RegexOptions.Singleline);
            return Regex.Replace(s, @"(?<![\w#])#+(\w+)", "tsql_tmp_$1");
        }

        /// <summary>A script of plain statements that T-SQL runs one after another without ';' (CREATE TABLE #x (...) INSERT INTO #x
        /// ... SELECT ... DROP TABLE #x): ';' before each statement's first word at the top level; a SELECT after UNION/ALL/EXCEPT/
        /// INTERSECT or AS, and an INSERT's own SELECT, go on the statement.</summary>
        private static string StatementBreaks(string s)
        {
            var at = new List<int>();
            int depth = 0;
            string stmt = "", prev = "";
            bool insertBody = false;
            foreach (Match m in Regex.Matches(s, @"[();]|\b[A-Za-z_]\w*\b"))
            {
                string w = m.Value.ToUpperInvariant();
                if (w == "(") depth++;
                else if (w == ")") depth--;
                else if (depth == 0 && w == ";") stmt = "";
                else if (depth == 0)
                {
                    bool starts = w == "INSERT" || w == "DROP" || w == "CREATE" || w == "DELETE" || w == "UPDATE"
                        || (w == "SELECT" && !(prev == "UNION" || prev == "ALL" || prev == "EXCEPT" || prev == "INTERSECT" || prev == "AS" || (stmt == "INSERT" && !insertBody)));
                    if (w == "SELECT" && stmt == "INSERT" && !insertBody) insertBody = true;
                    if (w == "VALUES" && stmt == "INSERT") insertBody = true;
                    if (starts)
                    {
                        if (stmt != "") at.Add(m.Index);
                        stmt = w;
                        insertBody = false;
                    }
                }
                prev = w;
            }
            for (int i = at.Count - 1; i >= 0; i--) s = s.Insert(at[i], "; ");
            return s;
        }

        /// <summary>STUFF((SELECT [DISTINCT] 'sep' + expr FROM ... FOR XML PATH(''), TYPE).value(...), 1, n, ''): sep + item for
        /// each item, joined by SQLite's group_concat, less the first n characters. 'sep', expr (two unnamed columns) joins alike;
        /// a GROUP BY of the items (one item a group) is kept in a subquery that group_concat then joins.</summary>
        private static string StuffForXmlPath(string s)
        {
            var head = new Regex("(?<stuff>\\bSTUFF\\s*\\(\\s*)?\\(\\s*SELECT\\s+(DISTINCT\\s+)?(?(stuff)(\u0001\\d+\u0002)\\s*[+,]\\s*|)", I);
            var tail = new Regex("^\\s*FOR\\s+XML\\s+PATH\\s*\\(\\s*\u0001\\d+\u0002\\s*\\)(\\s*,\\s*TYPE)?\\s*\\)(\\s*\\.\\s*value\\s*\\([^()]*\\))?\\s*,\\s*1\\s*,\\s*(\\d+)\\s*,\\s*\u0001\\d+\u0002\\s*\\)", I);
            // (SELECT expr FROM ... FOR XML PATH('')) without STUFF: the items joined as they are.
            var plain = new Regex("^\\s*FOR\\s+XML\\s+PATH\\s*\\(\\s*\u0001\\d+\u0002\\s*\\)(\\s*,\\s*TYPE)?\\s*\\)(\\s*\\.\\s*value\\s*\\([^()]*\\))?(?<n>)", I);
            Match m;
            int from = 0;
            while (from < s.Length && (m = head.Match(s, from)).Success)
            {
                int depth = 0, i = m.Index + m.Length, fromAt = -1, end = -1;
                for (; i < s.Length && end < 0; i++)
                {
                    char c = s[i];
                    if (c == '(') depth++;
                    else if (c == ')') { if (depth == 0) break; depth--; }
                    else if ((c == 'F' || c == 'f') && depth == 0 && fromAt < 0 && Regex.IsMatch(s.Substring(i), @"^FROM\b", I) && (i == 0 || !char.IsLetterOrDigit(s[i - 1]) && s[i - 1] != '_')) fromAt = i;
                    else if ((c == 'F' || c == 'f') && depth == 0 && fromAt >= 0 && Regex.IsMatch(s.Substring(i), @"^FOR\s+XML\b", I)) end = i;
                }
                Match t = end < 0 ? Match.Empty : (m.Groups["stuff"].Success ? tail : plain).Match(s.Substring(end));
                if (end < 0 || !t.Success) { from = m.Index + m.Length; continue; }
                string expr = s.Substring(m.Index + m.Length, fromAt - m.Index - m.Length).Trim(), rest = s.Substring(fromAt, end - fromAt).TrimEnd();
                string sep = m.Groups["stuff"].Success ? m.Groups[2].Value : "''", from1 = m.Groups["stuff"].Success ? (int.Parse(t.Groups[3].Value) + 1).ToString() : "1";
                string repl = m.Groups[1].Success || Regex.IsMatch(rest, @"\bGROUP\s+BY\b", I)
                    ? "(SELECT substr(group_concat(" + sep + " || tsql_v, ''), " + from1 + ") FROM (SELECT " + m.Groups[1].Value + expr + " AS tsql_v " + rest + "))"
                    : "(SELECT substr(group_concat(" + sep + " || (" + expr + "), ''), " + from1 + ") " + rest + ")";
                s = s.Substring(0, m.Index) + repl + s.Substring(end + t.Length);
                from = m.Index + repl.Length;
            }
            return s;
        }

        /// <summary>, alias = STUFF( ... ) in a select list becomes , STUFF( ... ) AS alias (elsewhere, as after SET, it stays;
        /// the keyword before it is looked for outside parentheses).</summary>
        private static string StuffAlias(string s)
        {
            var re = new Regex(@",\s*(\w+)\s*=\s*(?=STUFF\s*\()", I);
            Match m;
            int from = 0;
            while (from < s.Length && (m = re.Match(s, from)).Success)
            {
                int depth = 0, i = s.IndexOf('(', m.Index + m.Length);
                for (; i < s.Length; i++)
                {
                    if (s[i] == '(') depth++;
                    else if (s[i] == ')' && --depth == 0) break;
                }
                if (i >= s.Length) break;
                string before = s.Substring(0, m.Index), was;
                do { was = before; before = Regex.Replace(before, @"\([^()]*\)", " "); } while (before != was);
                if (Regex.Match(before, @"\b(SELECT|SET|WHERE|ON|AND|OR|HAVING|BY)\b", I | RegexOptions.RightToLeft).Value.ToUpperInvariant() != "SELECT") { from = m.Index + m.Length; continue; }
                string call = s.Substring(m.Index + m.Length, i + 1 - m.Index - m.Length);
                string repl = ", " + call + " AS " + m.Groups[1].Value;
                s = s.Substring(0, m.Index) + repl + s.Substring(i + 1);
                from = m.Index + repl.Length;
            }
            return s;
        }

        /// <summary>... OUTER APPLY (SELECT [TOP n] list FROM rest) a ...: SQLite has no APPLY; the apply leaves the FROM, and each a.c
        /// of the statement becomes the correlated subquery (SELECT [TOP n] e FROM rest), e the list's item named c, with or without AS
        /// (c itself for *).</summary>
        private static string OuterApply(string s)
        {
            var re = new Regex(@"\s+OUTER\s+APPLY\s*\(", I);
            Match m;
            while ((m = re.Match(s)).Success)
            {
                int depth = 1, end = m.Index + m.Length;
                while (depth > 0 && end < s.Length) { if (s[end] == '(') depth++; else if (s[end] == ')') depth--; end++; }
                string body = s.Substring(m.Index + m.Length, end - 1 - m.Index - m.Length);
                var alias = Regex.Match(s.Substring(end), @"^\s*(?:AS\s+)?(\w+)", I);
                // The list and FROM at the body's top level (a list item may hold a subquery with a FROM of its own, as STUFF((SELECT
                // ... FROM ... FOR XML PATH('')), 1, 1, '') does; without a FROM the item is the subquery's whole value).
                string flat = body, flatWas;
                do { flatWas = flat; flat = Regex.Replace(flat, @"\([^()]*\)", p => new string(' ', p.Length)); } while (flat != flatWas);
                var q = Regex.Match(flat, @"^\s*SELECT\s+(TOP\s+\d+\s+)?(.*?)(\s+FROM\s+(.*))?$", I | RegexOptions.Singleline);
                string top = q.Groups[1].Value, list = body.Substring(q.Groups[2].Index, q.Groups[2].Length), rest = q.Groups[4].Success ? " FROM " + body.Substring(q.Groups[4].Index) : "";
                var items = new List<string>();
                for (int k = 0, at = 0; k <= list.Length; k++) if (k == list.Length || flat[q.Groups[2].Index + k] == ',') { items.Add(list.Substring(at, k - at)); at = k + 1; }
                string a = alias.Groups[1].Value;
                s = s.Substring(0, m.Index) + s.Substring(end + alias.Length);
                s = Regex.Replace(s, @"\b" + a + @"\s*\.\s*(\w+)\b", c =>
                {
                    string col = c.Groups[1].Value, item = list.Trim() == "*" ? col
                        : items.Select(x => Regex.Match(x, @"^\s*(.*?)\s+(?:AS\s+)?" + col + @"\s*$", I | RegexOptions.Singleline))
                            .First(x => x.Success).Groups[1].Value;
                    return "(SELECT " + top + item + rest + ")";
                }, I);
            }
            return s;
        }

        /// <summary>SELECT TOP n ... becomes SELECT ... LIMIT n, at the end of the (sub)query.</summary>
        private static string Top(string s)
        {
            var re = new Regex(@"\bSELECT(\s+DISTINCT)?\s+TOP\s*(\(\s*)?(\d+|@\w+)(\s*\))?(\s+PERCENT)?\s", I);
            Match m;
            while ((m = re.Match(s)).Success)
            {
                int depth = 0, end = m.Index + m.Length;
                // A part of a UNION: SQLite takes LIMIT there only in a subquery of its own.
                bool union = Regex.IsMatch(s.Substring(0, m.Index), @"\bUNION(\s+ALL)?\s*$", I);
                while (end < s.Length)
                {
                    char c = s[end];
                    if (c == '(') depth++;
                    else if (c == ')') { if (depth == 0) break; depth--; }
                    else if (c == ';' && depth == 0) break;
                    else if (depth == 0 && Regex.IsMatch(s.Substring(end), @"^\bUNION\b", I)) { union = true; break; }
                    end++;
                }
                string part = "SELECT" + m.Groups[1].Value + " " + s.Substring(m.Index + m.Length, end - m.Index - m.Length).TrimEnd() + " LIMIT " + m.Groups[3].Value;
                s = s.Substring(0, m.Index) + (union ? "SELECT * FROM (" + part + ") " : part) + s.Substring(end);
            }
            return s;
        }
    }
}
