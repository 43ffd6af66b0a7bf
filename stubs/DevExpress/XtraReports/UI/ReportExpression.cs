// Stand-in for the DevExpress library: the expressions of a report's expression bindings (DevExpress criteria
// language), as the project's reports write them.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace DevExpress.XtraReports.UI
{
    /// <summary>Parses and evaluates an expression: fields [Name] and [Query].[Field], parameters ?name and
    /// [Parameters.name], ? (the property's current value), 'text', numbers, True, False, Null, + - * /, ??, comparisons
    /// (= == &lt;&gt; != &lt; &gt; &lt;= &gt;=), And, Or, Not, parentheses and the functions Iif, IsNull, IsNullOrEmpty,
    /// Upper, Lower, Trim, Concat, ToStr, FormatString, Now, Today and the summaries (Sum, Count, Avg, Min, Max, also
    /// as sumSum, ...) over the rows in scope. An expression outside these gives false from TryEvaluate.</summary>
    internal class ReportExpression
    {
        readonly string text;
        int pos;
        readonly Func<string, object> field;
        readonly Func<string, object> parameter;
        readonly Func<string, string, object> summary;
        readonly object current;

        /// <param name="field">the value of a field path ("Name", "Query.Field", "Parameters.x", "DataSource.RowCount")</param>
        /// <param name="summary">a summary (sum, count, avg, min, max) of a field over the rows in scope</param>
        ReportExpression(string text, Func<string, object> field, Func<string, object> parameter, Func<string, string, object> summary, object current)
        {
            this.text = text; this.field = field; this.parameter = parameter; this.summary = summary; this.current = current;
        }

        public static bool TryEvaluate(string text, Func<string, object> field, Func<string, object> parameter, Func<string, string, object> summary, object current, out object value)
        {
            value = null;
            var e = new ReportExpression(text ?? "", field, parameter, summary, current);
            try
            {
                value = e.Or();
                e.Skip();
                return e.pos == e.text.Length;
            }
            catch (FormatException) { return false; }
        }

        void Skip() { while (pos < text.Length && char.IsWhiteSpace(text[pos])) pos++; }
        bool Eat(string token)
        {
            Skip();
            if (string.Compare(text, pos, token, 0, token.Length, StringComparison.OrdinalIgnoreCase) != 0) return false;
            // A word ends at a non-word character.
            if (char.IsLetter(token[0]) && pos + token.Length < text.Length && char.IsLetterOrDigit(text[pos + token.Length])) return false;
            pos += token.Length;
            return true;
        }
        void Expect(string token) { if (!Eat(token)) throw new FormatException(token); }

        object Or() { var v = And(); while (Eat("Or") || Eat("||")) { var r = And(); v = Truth(v) || Truth(r); } return v; }
        object And() { var v = Not(); while (Eat("And") || Eat("&&")) { var r = Not(); v = Truth(v) && Truth(r); } return v; }
        object Not() { if (Eat("Not")) return !Truth(Not()); return Compare(); }
        bool Peek(string s) { Skip(); return string.Compare(text, pos, s, 0, s.Length) == 0; }

        object Compare()
        {
            var left = Coalesce();
            foreach (var op in new[] { "==", "<>", "!=", "<=", ">=", "=", "<", ">" })
            {
                if (!Eat(op)) continue;
                var right = Coalesce();
                if (IsNull(left) || IsNull(right)) return (op == "=" || op == "==") ? IsNull(left) && IsNull(right) : (op == "<>" || op == "!=") && IsNull(left) != IsNull(right);
                int c = Order(left, right);
                switch (op)
                {
                    case "=": case "==": return c == 0;
                    case "<>": case "!=": return c != 0;
                    case "<": return c < 0;
                    case ">": return c > 0;
                    case "<=": return c <= 0;
                    default: return c >= 0;
                }
            }
            return left;
        }

        object Coalesce() { var v = Add(); while (Eat("??")) { var r = Add(); if (IsNull(v)) v = r; } return v; }

        object Add()
        {
            var v = Mul();
            while (true)
            {
                if (Eat("+")) { var r = Mul(); v = IsNumber(v) && IsNumber(r) ? (object)(Num(v) + Num(r)) : IsNull(r) ? v : IsNull(v) ? r : Str(v) + Str(r); }
                else if (Eat("-")) { var r = Mul(); v = IsNull(v) || IsNull(r) ? null : (object)(Num(v) - Num(r)); }
                else return v;
            }
        }

        object Mul()
        {
            var v = Unary();
            while (true)
            {
                if (Eat("*")) { var r = Unary(); v = IsNull(v) || IsNull(r) ? null : (object)(Num(v) * Num(r)); }
                else if (Eat("/")) { var r = Unary(); v = IsNull(v) || IsNull(r) || Num(r) == 0 ? null : (object)(Num(v) / Num(r)); }
                else return v;
            }
        }

        object Unary() { if (Eat("-")) { var v = Unary(); return IsNull(v) ? null : (object)(-Num(v)); } return Primary(); }

        object Primary()
        {
            Skip();
            if (pos >= text.Length) throw new FormatException("end");
            var ch = text[pos];
            if (ch == '(') { pos++; var v = Or(); Expect(")"); return v; }
            if (ch == '\'')
            {
                var sb = new StringBuilder();
                pos++;
                while (true)
                {
                    if (pos >= text.Length) throw new FormatException("'");
                    if (text[pos] == '\'') { if (pos + 1 < text.Length && text[pos + 1] == '\'') { sb.Append('\''); pos += 2; continue; } pos++; break; }
                    sb.Append(text[pos++]);
                }
                return sb.ToString();
            }
            if (ch == '[')
            {
                var path = Bracket();
                while (Peek(".[")) { pos++; path += "." + Bracket(); }
                return field(path);
            }
            if (ch == '?')
            {
                pos++;
                int start = pos;
                while (pos < text.Length && (char.IsLetterOrDigit(text[pos]) || text[pos] == '_')) pos++;
                return pos == start ? current : parameter(text.Substring(start, pos - start));
            }
            if (char.IsDigit(ch) || ch == '.')
            {
                int start = pos;
                while (pos < text.Length && (char.IsDigit(text[pos]) || text[pos] == '.')) pos++;
                if (pos < text.Length && "mMfFdD".IndexOf(text[pos]) >= 0) pos++;
                return decimal.Parse(text.Substring(start, pos - start).TrimEnd('m', 'M', 'f', 'F', 'd', 'D'), CultureInfo.InvariantCulture);
            }
            if (char.IsLetter(ch))
            {
                int start = pos;
                while (pos < text.Length && (char.IsLetterOrDigit(text[pos]) || text[pos] == '_')) pos++;
                var name = text.Substring(start, pos - start);
                if (name.Equals("True", StringComparison.OrdinalIgnoreCase)) return true;
                if (name.Equals("False", StringComparison.OrdinalIgnoreCase)) return false;
                if (name.Equals("Null", StringComparison.OrdinalIgnoreCase)) return null;
                Expect("(");
                return Call(name);
            }
            throw new FormatException(ch.ToString());
        }

        string Bracket()
        {
            int end = text.IndexOf(']', pos);
            if (end < 0) throw new FormatException("]");
            var s = text.Substring(pos + 1, end - pos - 1);
            pos = end + 1;
            return s;
        }

        object Call(string name)
        {
            var lower = name.ToLowerInvariant();
            if (lower.StartsWith("sum") && lower.Length > 3) lower = lower.Substring(3);
            // Only these five summaries are recognized here, while the DevExpress criteria
            // language also has others, such as sumMedian, sumDCount and sumRecordNumber; those
            // reach the default case and make TryEvaluate return false.
            if (lower == "sum" || lower == "count" || lower == "avg" || lower == "min" || lower == "max")
            {
                Skip();
                string path = null;
                // The argument must be a bracketed field path. An expression argument such as
                // sumSum([Price] * [Qty]), which DevExpress evaluates, fails Expect and gives
                // false here.
                if (Peek("[")) { path = Bracket(); while (Peek(".[")) { pos++; path += "." + Bracket(); } }
                Expect(")");
                return summary(lower, path);
            }
            var args = new List<object>();
            if (!Eat(")")) { do args.Add(Or()); while (Eat(",")); Expect(")"); }
            switch (lower)
            {
                case "iif":
                    for (int i = 0; i + 1 < args.Count; i += 2) if (Truth(args[i])) return args[i + 1];
                    return args.Count % 2 == 1 ? args[args.Count - 1] : null;
                case "isnull": return args.Count == 2 ? (IsNull(args[0]) ? args[1] : args[0]) : (object)IsNull(args[0]);
                case "isnullorempty": return IsNull(args[0]) || Str(args[0]) == "";
                case "upper": return IsNull(args[0]) ? null : Str(args[0]).ToUpper();
                case "lower": return IsNull(args[0]) ? null : Str(args[0]).ToLower();
                case "trim": return IsNull(args[0]) ? null : Str(args[0]).Trim();
                case "concat": return string.Concat(args.Select(Str));
                case "tostr": return Str(args[0]);
                case "len": return IsNull(args[0]) ? null : (object)Str(args[0]).Length;
                case "substring":
                    if (IsNull(args[0])) return null;
                    var text = Str(args[0]); var start = (int)Num(args[1]);
                    return args.Count > 2 ? text.Substring(start, Math.Min((int)Num(args[2]), text.Length - start)) : text.Substring(start);
                case "now": return DateTime.Now;
                case "today": return DateTime.Today;
                case "formatstring": return string.Format(Str(args[0]), args.Skip(1).Select(a => IsNull(a) ? null : a).ToArray());
                default: throw new FormatException(name);
            }
        }

        static bool IsNull(object v) { return v == null || v is DBNull; }
        static bool IsNumber(object v) { return v is int || v is long || v is short || v is decimal || v is double || v is float || v is byte; }
        static decimal Num(object v) { try { return Convert.ToDecimal(v, CultureInfo.InvariantCulture); } catch (InvalidCastException) { throw new FormatException("number"); } }
        static string Str(object v) { return IsNull(v) ? "" : Convert.ToString(v); }
        static bool Truth(object v) { return !IsNull(v) && (v is bool ? (bool)v : IsNumber(v) ? Num(v) != 0 : Str(v).Equals("True", StringComparison.OrdinalIgnoreCase)); }
        static int Order(object a, object b)
        {
            if (IsNumber(a) && IsNumber(b)) return Num(a).CompareTo(Num(b));
            if (a is bool || b is bool) return Truth(a).CompareTo(Truth(b));
            if (a is DateTime && b is DateTime) return ((DateTime)a).CompareTo((DateTime)b);
            return string.Compare(Str(a), Str(b), StringComparison.Ordinal);
        }
    }
}
