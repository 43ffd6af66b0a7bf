// Stand-in for Microsoft.Data.SqlClient: SqlDataReader over a SQLite data reader.
using System;
using System.Collections;
using System.Data;
using System.Data.Common;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace Microsoft.Data.SqlClient
{
    public sealed class SqlDataReader : DbDataReader
    {
        private readonly SqliteDataReader _r;
        private readonly SqliteCommand _cmd;
        private readonly SqlConnection _closeWith;

        internal SqlDataReader(SqliteDataReader reader, SqliteCommand cmd, SqlConnection closeWith)
        {
            _r = reader; _cmd = cmd; _closeWith = closeWith;
        }

        public override int Depth => 0;
        public override int FieldCount => _r.FieldCount;
        public override bool HasRows => _r.HasRows;
        public override bool IsClosed => _r.IsClosed;
        public override int RecordsAffected => _r.RecordsAffected;
        public override object this[int ordinal] => GetValue(ordinal);
        public override object this[string name] => GetValue(GetOrdinal(name));

        public override bool GetBoolean(int ordinal) => _r.GetBoolean(ordinal);
        public override byte GetByte(int ordinal) => _r.GetByte(ordinal);
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) => _r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        public override char GetChar(int ordinal) => _r.GetChar(ordinal);
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) => _r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
        public override string GetDataTypeName(int ordinal) => _r.GetDataTypeName(ordinal);
        public override DateTime GetDateTime(int ordinal) => _r.GetDateTime(ordinal);
        public override decimal GetDecimal(int ordinal) => Convert.ToDecimal(GetValue(ordinal));
        public override double GetDouble(int ordinal) => _r.GetDouble(ordinal);
        public override IEnumerator GetEnumerator() => new DbEnumerator(this);
        public override Type GetFieldType(int ordinal) => IsDate(ordinal) ? typeof(DateTime) : IsBit(ordinal) ? typeof(bool) : Numeric(ordinal) ? typeof(decimal) : Narrow(ordinal) || CaseOfInts(ordinal) ? typeof(int) : _r.GetFieldType(ordinal);
        public override float GetFloat(int ordinal) => _r.GetFloat(ordinal);
        public override Guid GetGuid(int ordinal) => _r.GetGuid(ordinal);
        public override short GetInt16(int ordinal) => _r.GetInt16(ordinal);
        public override int GetInt32(int ordinal) => _r.GetInt32(ordinal);
        public override long GetInt64(int ordinal) => _r.GetInt64(ordinal);
        public override string GetName(int ordinal) => _r.GetName(ordinal);
        public override int GetOrdinal(string name) => _r.GetOrdinal(name);
        public override string GetString(int ordinal) => _r.GetString(ordinal);
        public override object GetValue(int ordinal)
        {
            object v = _r.GetValue(ordinal);
            if (v is long b && IsBit(ordinal)) return b != 0;
            if (v is string && IsDate(ordinal)) return _r.GetDateTime(ordinal);
            if ((v is double || v is long) && Numeric(ordinal)) return Convert.ToDecimal(v);
            return v is long l && l >= int.MinValue && l <= int.MaxValue && Narrow(ordinal) ? (object)(int)l : v;
        }
        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }

        // SQL Server reads INT columns (identity columns too), COUNT and CAST(... AS int) as int; SQLite gives 64-bit
        // integers for its INTEGER (identity) columns and for expressions: those read as Int32 here, a declared BIGINT stays Int64.
        private bool Narrow(int ordinal) =>
            _r.GetFieldType(ordinal) == typeof(long) && !string.Equals(_r.GetDataTypeName(ordinal), "BIGINT", StringComparison.OrdinalIgnoreCase);
        // SQL Server types a CASE by its results; SQLite types an expression only from a row: in an empty result, a CASE ... END
        // [AS] name (or a column x AS name naming one) whose results are NULL or INT columns of the query's tables reads as int.
        private bool CaseOfInts(int ordinal)
        {
            if (_r.GetFieldType(ordinal) != typeof(object)) return false;
            string text = _cmd.CommandText ?? "", name = Regex.Escape(_r.GetName(ordinal));
            Match alias = Regex.Match(text, @"\b(\w+)\s+AS\s+" + name + @"\b", RegexOptions.IgnoreCase);
            string source = alias.Success ? Regex.Escape(alias.Groups[1].Value) : name;
            Match c = Regex.Match(text, @"\bCASE\b((?:(?!\bCASE\b).)*?)\bEND\s*\)?\s*(?:AS\s+)?(?:" + source + "|" + name + @")\b", RegexOptions.IgnoreCase | RegexOptions.Singleline);
            if (!c.Success) return false;
            var tables = new List<string>();
            foreach (Match t in Regex.Matches(text, @"\b(?:FROM|JOIN)\s+(\w+)", RegexOptions.IgnoreCase)) tables.Add(t.Groups[1].Value);
            bool any = false;
            foreach (Match r in Regex.Matches(c.Groups[1].Value, @"\b(?:THEN|ELSE)\s+(?:\w+\.)?(\w+)", RegexOptions.IgnoreCase))
            {
                if (r.Groups[1].Value.Equals("NULL", StringComparison.OrdinalIgnoreCase)) continue;
                bool isInt = false;
                foreach (string t in tables)
                    using (var q = _cmd.Connection.CreateCommand())
                    {
                        q.CommandText = "SELECT 1 FROM pragma_table_info(@t) WHERE name = @c COLLATE NOCASE AND upper(type) LIKE '%INT%'";
                        q.Parameters.AddWithValue("@t", t);
                        q.Parameters.AddWithValue("@c", r.Groups[1].Value);
                        if (q.ExecuteScalar() != null) { isInt = true; break; }
                    }
                if (!isInt) return false;
                any = true;
            }
            return any;
        }
        // SQL Server reads an expression over DECIMAL columns or with a decimal literal (CASE ... THEN 0.01, SUM(col), col * 2) as
        // numeric (Decimal); SQLite gives a REAL for it: an expression's (undeclared) column of REAL reads as Decimal here. A
        // declared FLOAT or REAL column stays as it is, a declared DECIMAL or NUMERIC column (kept as REAL) reads as Decimal.
        // CAST(... AS NUMERIC|DECIMAL) [AS] name reads as Decimal, whole numbers too.
        private HashSet<string> _decs;
        private bool Numeric(int ordinal)
        {
            Type t = _r.GetFieldType(ordinal);
            if (t != typeof(double) && t != typeof(long)) return false;
            string declared = _r.GetDataTypeName(ordinal);
            if (!string.IsNullOrEmpty(declared)) return Regex.IsMatch(declared, @"^\s*(DECIMAL|NUMERIC)\b", RegexOptions.IgnoreCase);
            if (t == typeof(double)) return true;
            if (_decs == null)
            {
                _decs = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                foreach (Match m in Regex.Matches(_cmd.CommandText ?? "", @"\bCAST\s*\((?:[^()]|\((?<d>)|\)(?<-d>))*?(?(d)(?!))\s+AS\s+(?:NUMERIC|DECIMAL)\s*(?:\(\s*\d+\s*(?:,\s*\d+\s*)?\))?\s*\)\s*(?:AS\s+)?(\w+)", RegexOptions.IgnoreCase))
                    _decs.Add(m.Groups[1].Value);
            }
            return _decs.Contains(_r.GetName(ordinal));
        }
        // SQL Server reads CAST(... AS bit) [AS] name (and ISNULL of a bit column) as bit (Boolean); SQLite gives an integer: such columns read as Boolean here.
        private HashSet<string> _bits;
        private bool IsBit(int ordinal)
        {
            if (_bits == null)
            {
                _bits = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                foreach (Match m in Regex.Matches(_cmd.CommandText ?? "", @"\bCAST\s*\((?:[^()]|\((?<d>)|\)(?<-d>))*?(?(d)(?!))\s+AS\s+bit\s*\)\s*(?:AS\s+)?(\w+)", RegexOptions.IgnoreCase))
                    _bits.Add(m.Groups[1].Value);
                // ISNULL(table.column, 0) [AS] name has the column's type: a BIT column reads as bit (a bare column: of the first table after FROM).
                foreach (Match m in Regex.Matches(_cmd.CommandText ?? "", @"\bIFNULL\s*\(\s*((?:\w+\.)?\w+)\s*,\s*[01]\s*\)\s*(?:AS\s+)?(\w+)", RegexOptions.IgnoreCase))
                    if (Declared(m.Groups[1].Value, "BIT")) _bits.Add(m.Groups[2].Value);
            }
            return _bits.Count > 0 && _r.GetFieldType(ordinal) == typeof(long) && _bits.Contains(_r.GetName(ordinal));
        }
        // SQL Server reads ISNULL/COALESCE(a, b, ...) [AS] name over date columns (table.column; a bare column: of the first table
        // after FROM) as datetime; SQLite gives the text kept: such columns read as DateTime here.
        private HashSet<string> _dates;
        private bool IsDate(int ordinal)
        {
            if (_dates == null)
            {
                _dates = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                foreach (Match m in Regex.Matches(_cmd.CommandText ?? "", @"\b(?:IFNULL|COALESCE)\s*\(((?:[^()]|\((?<d>)|\)(?<-d>))*?(?(d)(?!)))\)\s*(?:AS\s+)?(\w+)", RegexOptions.IgnoreCase))
                    if (Regex.Replace(m.Groups[1].Value, @"\b(?:IFNULL|COALESCE)\s*\(|\)", "", RegexOptions.IgnoreCase).Split(',').All(a => Declared(a, "%DATE%")))
                        _dates.Add(m.Groups[2].Value);
            }
            return _dates.Count > 0 && string.IsNullOrEmpty(_r.GetDataTypeName(ordinal)) && _dates.Contains(_r.GetName(ordinal));
        }
        // Whether the column (table.column; a bare column: of the first table after FROM) is declared with a type LIKE pType.
        private bool Declared(string pColumn, string pType)
        {
            Match c = Regex.Match(pColumn, @"^\s*(?:(\w+)\.)?(\w+)\s*$");
            if (!c.Success) return false;
            using (var q = _cmd.Connection.CreateCommand())
            {
                q.CommandText = "SELECT 1 FROM pragma_table_info(@t) WHERE name = @c COLLATE NOCASE AND upper(type) LIKE @p";
                q.Parameters.AddWithValue("@t", c.Groups[1].Success ? c.Groups[1].Value : Regex.Match(_cmd.CommandText ?? "", @"\bFROM\s+(\w+)", RegexOptions.IgnoreCase).Groups[1].Value);
                q.Parameters.AddWithValue("@c", c.Groups[2].Value);
                q.Parameters.AddWithValue("@p", pType);
                return q.ExecuteScalar() != null;
            }
        }
        public override bool IsDBNull(int ordinal) => _r.IsDBNull(ordinal);
        public override DataTable GetSchemaTable() => _r.GetSchemaTable();

        public override bool NextResult()
        {
            try { return _r.NextResult(); } catch (SqliteException ex) { throw SqlException.From(ex); }
        }

        public override bool Read()
        {
            try { return _r.Read(); } catch (SqliteException ex) { throw SqlException.From(ex); }
        }

        public override void Close()
        {
            if (_r.IsClosed) return;
            _r.Close();
            _cmd.Dispose();
            _closeWith?.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }
}
