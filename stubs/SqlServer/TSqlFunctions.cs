// Stand-in for SQL Server: T-SQL functions that SQLite lacks (CONVERT with its date styles, DATEADD,
// DATEDIFF, DATEPART, YEAR/MONTH/DAY, LEFT/RIGHT, CONCAT, CHARINDEX), as SQLite functions that TSql calls.
using System;
using System.Globalization;
using System.Linq;
using Mono.Data.Sqlite;

namespace Microsoft.Data.SqlClient
{
    internal static class TSqlFunctions
    {
        private static bool _registered;
        internal const string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";

        internal static void Register()
        {
            if (_registered) return;
            _registered = true;
            foreach (var t in new[] { typeof(Convert_), typeof(TryConvert), typeof(DataLength), typeof(DateAdd), typeof(DateSum), typeof(DateDiff), typeof(DatePart), typeof(Left), typeof(Right), typeof(Concat), typeof(CharIndex), typeof(ServerProperty), typeof(FullTextServiceProperty), typeof(GeoEnvPoint), typeof(GeoType), typeof(GeoCoord), typeof(GeoEndCoord), typeof(GeoSrid), typeof(GeoWkt), typeof(GeoFromText), typeof(CustPolterToolTip), typeof(CustTransportmittelGet), typeof(GetCoordX), typeof(GetCoordY), typeof(GetCoordXDms), typeof(GetCoordYDms), typeof(GetPolygonArea), typeof(GetGeometryDistance), typeof(IsNumeric), typeof(GetFileName) })
                SqliteFunction.RegisterFunction(t);
        }

        private static readonly string[] DateStyles = {
            "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
            "dd.MM.yyyy HH:mm:ss", "dd.MM.yyyy HH:mm", "dd.MM.yyyy", "d.M.yyyy", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy.MM.dd", "dd/MM/yyyy", "HH:mm:ss" };

        internal static DateTime? ToDate(object v)
        {
            if (v == null || v is DBNull) return null;
            if (v is DateTime d) return d;
            if (v is long || v is double) return null;
            if (DateTime.TryParseExact(Convert.ToString(v, CultureInfo.InvariantCulture).Trim(), DateStyles, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d)) return d;
            return null;
        }

        internal static string Text(object v) => v == null || v is DBNull ? null : Convert.ToString(v, CultureInfo.InvariantCulture);
        /// <summary>A geometry column's WKT without its SRID=n; prefix; null for NULL.</summary>
        static string Wkt(object v) => Text(v) == null ? null : System.Text.RegularExpressions.Regex.Replace(Text(v), @"^\s*SRID=\d+;", "");

        /// <summary>tsql_convert('type', value[, style]).</summary>
        [SqliteFunction(Name = "tsql_convert", Arguments = -1, FuncType = FunctionType.Scalar)]
        private sealed class Convert_ : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                string type = Text(args[0]).ToLowerInvariant();
                object v = args[1];
                int style = args.Length > 2 && !(args[2] is DBNull) ? Convert.ToInt32(args[2]) : 0;
                if (v == null || v is DBNull) return DBNull.Value;
                switch (type)
                {
                    case "date":
                    case "datetime":
                    case "datetime2":
                    case "smalldatetime":
                        var d = ToDate(v);
                        if (d == null) throw new FormatException("Conversion failed when converting date and/or time from character string.");
                        // A time alone is that time of 1900-01-01, SQL Server's day 0.
                        if (v is string && System.Text.RegularExpressions.Regex.IsMatch((string)v, @"^\s*\d{1,2}:\d{2}(:\d{2})?\s*$")) d = new DateTime(1900, 1, 1) + d.Value.TimeOfDay;
                        // Date types come back as text in the form yyyy-MM-dd HH:mm:ss.fff in this
                        // stub, while SQL Server's CONVERT returns a real date or datetime value.
                        return (type == "date" ? d.Value.Date : d.Value).ToString(DateFormat, CultureInfo.InvariantCulture);
                    case "int": case "bigint": case "smallint": case "tinyint": case "bit":
                        return Convert.ToInt64(Convert.ToDecimal(v, CultureInfo.InvariantCulture));
                    case "decimal": case "numeric": case "float": case "real": case "money":
                        // Decimal, numeric and money come back as a double here, so they can lose
                        // exact digits that SQL Server keeps in its exact decimal types.
                        return Convert.ToDouble(v, CultureInfo.InvariantCulture);
                    default:
                        var date = style != 0 ? ToDate(v) : null;
                        if (date == null) return Text(v);
                        switch (style)
                        {
                            case 102: return date.Value.ToString("yyyy.MM.dd", CultureInfo.InvariantCulture);
                            case 103: return date.Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture);
                            case 104: return date.Value.ToString("dd.MM.yyyy", CultureInfo.InvariantCulture);
                            case 108: return date.Value.ToString("HH:mm:ss", CultureInfo.InvariantCulture);
                            case 112: return date.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture);
                            case 120: return date.Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
                            default: return date.Value.ToString(DateFormat, CultureInfo.InvariantCulture);
                        }
                }
            }
        }

        /// <summary>tsql_try_convert('type', value[, style]): TRY_CONVERT, NULL where CONVERT fails.</summary>
        [SqliteFunction(Name = "tsql_try_convert", Arguments = -1, FuncType = FunctionType.Scalar)]
        private sealed class TryConvert : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                string type = Text(args[0]).ToLowerInvariant();
                if (args[1] is string && (type == "int" || type == "bigint" || type == "smallint" || type == "tinyint")
                    && !long.TryParse(((string)args[1]).Trim(), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, out _)) return DBNull.Value;
                try { return new Convert_().Invoke(args); }
                catch (Exception e) when (e is FormatException || e is InvalidCastException || e is OverflowException) { return DBNull.Value; }
            }
        }

        private static DateTime Add(string part, long n, DateTime d)
        {
            switch (part.ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": return d.AddYears((int)n);
                case "quarter": case "qq": case "q": return d.AddMonths(3 * (int)n);
                case "month": case "mm": case "m": return d.AddMonths((int)n);
                case "week": case "wk": case "ww": return d.AddDays(7 * n);
                case "hour": case "hh": return d.AddHours(n);
                case "minute": case "mi": case "n": return d.AddMinutes(n);
                case "second": case "ss": case "s": return d.AddSeconds(n);
                default: return d.AddDays(n);
            }
        }

        /// <summary>tsql_dateadd('part', n, date).</summary>
        [SqliteFunction(Name = "tsql_dateadd", Arguments = 3, FuncType = FunctionType.Scalar)]
        private sealed class DateAdd : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                var d = ToDate(args[2]);
                if (d == null || args[1] is DBNull) return DBNull.Value;
                return Add(Text(args[0]), Convert.ToInt64(args[1]), d.Value).ToString(DateFormat, CultureInfo.InvariantCulture);
            }
        }

        /// <summary>tsql_datesum(a, b): T-SQL's datetime + datetime, b counted from 1900-01-01 (day 0).</summary>
        [SqliteFunction(Name = "tsql_datesum", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class DateSum : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                var a = ToDate(args[0]); var b = ToDate(args[1]);
                if (a == null || b == null) return DBNull.Value;
                return (a.Value + (b.Value - new DateTime(1900, 1, 1))).ToString(DateFormat, CultureInfo.InvariantCulture);
            }
        }

        /// <summary>tsql_datediff('part', start, end): the number of boundaries crossed, as SQL Server counts them.</summary>
        [SqliteFunction(Name = "tsql_datediff", Arguments = 3, FuncType = FunctionType.Scalar)]
        private sealed class DateDiff : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                var a = ToDate(args[1]); var b = ToDate(args[2]);
                if (a == null || b == null) return DBNull.Value;
                DateTime s = a.Value, e = b.Value;
                switch (Text(args[0]).ToLowerInvariant())
                {
                    case "year": case "yy": case "yyyy": return (long)(e.Year - s.Year);
                    case "month": case "mm": case "m": return (long)((e.Year - s.Year) * 12 + e.Month - s.Month);
                    case "hour": case "hh": return (long)(e.Date - s.Date).TotalHours + e.Hour - s.Hour;
                    case "minute": case "mi": case "n": return (long)Math.Floor((new DateTime(e.Ticks - e.Ticks % TimeSpan.TicksPerMinute) - new DateTime(s.Ticks - s.Ticks % TimeSpan.TicksPerMinute)).TotalMinutes);
                    case "second": case "ss": case "s": return (long)Math.Floor((new DateTime(e.Ticks - e.Ticks % TimeSpan.TicksPerSecond) - new DateTime(s.Ticks - s.Ticks % TimeSpan.TicksPerSecond)).TotalSeconds);
                    default: return (long)(e.Date - s.Date).TotalDays;
                }
            }
        }

        /// <summary>tsql_datepart('part', date); YEAR, MONTH and DAY call it too.</summary>
        [SqliteFunction(Name = "tsql_datepart", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class DatePart : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                var v = ToDate(args[1]);
                if (v == null) return DBNull.Value;
                var d = v.Value;
                switch (Text(args[0]).ToLowerInvariant())
                {
                    case "year": case "yy": case "yyyy": return (long)d.Year;
                    case "quarter": case "qq": case "q": return (long)((d.Month + 2) / 3);
                    case "month": case "mm": case "m": return (long)d.Month;
                    case "dayofyear": case "dy": case "y": return (long)d.DayOfYear;
                    // Sunday is always 1 here. In SQL Server the weekday number follows SET
                    // DATEFIRST, so Sunday is 1 only under a DATEFIRST of 7.
                    case "weekday": case "dw": return (long)d.DayOfWeek + 1;
                    // Weeks always start on Sunday here, while SQL Server starts them on the day
                    // that SET DATEFIRST names.
                    case "week": case "wk": case "ww": return (long)CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday);
                    case "iso_week": case "isowk": case "isoww": return (long)CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d.AddDays(d.DayOfWeek == DayOfWeek.Sunday ? -3 : 4 - (int)d.DayOfWeek), CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday);
                    case "hour": case "hh": return (long)d.Hour;
                    case "minute": case "mi": case "n": return (long)d.Minute;
                    case "second": case "ss": case "s": return (long)d.Second;
                    default: return (long)d.Day;
                }
            }
        }

        /// <summary>DATALENGTH(value): its size in bytes (binary as it is, text as NVARCHAR: two bytes a character).</summary>
        [SqliteFunction(Name = "DATALENGTH", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class DataLength : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (args[0] == null || args[0] is DBNull) return DBNull.Value;
                if (args[0] is byte[] b) return (long)b.Length;
                // Text always counts two bytes per character here. SQL Server counts one byte per
                // character for char and varchar in a single-byte code page.
                return (long)Text(args[0]).Length * 2;
            }
        }

        [SqliteFunction(Name = "tsql_left", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class Left : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                string s = Text(args[0]);
                if (s == null || args[1] is DBNull) return DBNull.Value;
                // A negative length gives empty text in this stub, while SQL Server's LEFT raises
                // an error for a negative length.
                int n = Math.Max(0, Convert.ToInt32(args[1]));
                return n >= s.Length ? s : s.Substring(0, n);
            }
        }

        /// <summary>CONCAT(a, b, ...): the values as text joined, a NULL as empty text.</summary>
        [SqliteFunction(Name = "CONCAT", Arguments = -1, FuncType = FunctionType.Scalar)]
        private sealed class Concat : SqliteFunction
        {
            public override object Invoke(object[] args) => string.Concat(args.Select(a => Text(a) ?? ""));
        }

        [SqliteFunction(Name = "tsql_right", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class Right : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                string s = Text(args[0]);
                if (s == null || args[1] is DBNull) return DBNull.Value;
                // A negative length gives empty text here, while SQL Server's RIGHT raises an
                // error for a negative length.
                int n = Math.Max(0, Convert.ToInt32(args[1]));
                return n >= s.Length ? s : s.Substring(s.Length - n);
            }
        }

        /// <summary>SERVERPROPERTY(name): what the program asks of the server; the edition names the stand-in.</summary>
        [SqliteFunction(Name = "serverproperty", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class ServerProperty : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                switch ((Text(args[0]) ?? "").ToLowerInvariant())
                {
                    // The edition and version are fixed strings here, and the name is the local
                    // machine's, whereas SQL Server reports its own edition, build and server
                    // name.
                    case "edition": return "SQLite stand-in";
                    case "productmajorversion": return "16";
                    case "productversion": return "16.0.0.0";
                    case "servername": case "machinename": return Environment.MachineName;
                    default: return DBNull.Value;
                }
            }
        }

        /// <summary>FULLTEXTSERVICEPROPERTY(name): full-text search is here (CONTAINS, see TSql.FullText), so 1.</summary>
        [SqliteFunction(Name = "fulltextserviceproperty", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class FullTextServiceProperty : SqliteFunction
        {
            /// <summary>
            /// The property name is ignored and the answer is always 1. SQL Server answers each
            /// property by its name and gives NULL for a name it does not know.
            /// </summary>
            public override object Invoke(object[] args) => 1L;
        }

        /// <summary>CHARINDEX(find, text[, start]): 1-based position, 0 when not found, case-insensitive.</summary>
        [SqliteFunction(Name = "charindex", Arguments = -1, FuncType = FunctionType.Scalar)]
        private sealed class CharIndex : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                string find = Text(args[0]), s = Text(args[1]);
                if (find == null || s == null) return DBNull.Value;
                int start = args.Length > 2 && !(args[2] is DBNull) ? Math.Max(1, Convert.ToInt32(args[2])) : 1;
                if (start > s.Length) return 0L;
                return (long)(s.IndexOf(find, start - 1, StringComparison.OrdinalIgnoreCase) + 1);
            }
        }
    
        private static double[] WktNumbers(object wkt) =>
            System.Text.RegularExpressions.Regex.Matches(Text(wkt) ?? "", @"-?\d+(\.\d+)?([eE][-+]?\d+)?").Cast<System.Text.RegularExpressions.Match>()
                .Select(m => double.Parse(m.Value, CultureInfo.InvariantCulture)).ToArray();

        /// <summary>tsql_geo_envpoint(wkt, n, 'X'|'Y'): point n (1..4, counter-clockwise from the lower left) of the envelope.</summary>
        [SqliteFunction(Name = "tsql_geo_envpoint", Arguments = 3, FuncType = FunctionType.Scalar)]
        private sealed class GeoEnvPoint : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                var n = WktNumbers(a[0]);
                if (n.Length < 2) return DBNull.Value;
                var xs = n.Where((v, i) => i % 2 == 0).ToArray(); var ys = n.Where((v, i) => i % 2 == 1).ToArray();
                int p = Convert.ToInt32(a[1]);
                bool x = string.Equals(Text(a[2]), "X", StringComparison.OrdinalIgnoreCase);
                if (x) return p == 2 || p == 3 ? xs.Max() : xs.Min();
                return p == 3 || p == 4 ? ys.Max() : ys.Min();
            }
        }

        /// <summary>tsql_geo_type(wkt): the geometry type name of WKT text (Polygon, Point, ...).</summary>
        [SqliteFunction(Name = "tsql_geo_type", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GeoType : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                var m = System.Text.RegularExpressions.Regex.Match(Wkt(a[0]) ?? "", @"^\s*(\w+)");
                return m.Success ? (object)m.Groups[1].Value : DBNull.Value;
            }
        }
    
        /// <summary>tsql_geo_coord(wkt, 'X'|'Y'): the first point's X or Y (a point's coordinate).</summary>
        [SqliteFunction(Name = "tsql_geo_coord", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class GeoCoord : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                var n = WktNumbers(Wkt(a[0]) ?? "");
                if (n.Length < 2) return DBNull.Value;
                return string.Equals(Text(a[1]), "X", StringComparison.OrdinalIgnoreCase) ? n[0] : n[1];
            }
        }

        /// <summary>tsql_geo_endcoord(wkt, 'X'|'Y'): the last point's X or Y (STEndPoint of a line).</summary>
        [SqliteFunction(Name = "tsql_geo_endcoord", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class GeoEndCoord : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                var n = WktNumbers(Wkt(a[0]) ?? "");
                if (n.Length < 2) return DBNull.Value;
                return string.Equals(Text(a[1]), "X", StringComparison.OrdinalIgnoreCase) ? n[n.Length - 2] : n[n.Length - 1];
            }
        }

        /// <summary>tsql_geo_srid(wkt): the SRID of text written as SRID=n;WKT, else NULL.</summary>
        [SqliteFunction(Name = "tsql_geo_srid", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GeoSrid : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                var m = System.Text.RegularExpressions.Regex.Match(Text(a[0]) ?? "", @"^\s*SRID=(\d+);");
                return m.Success ? (object)long.Parse(m.Groups[1].Value) : DBNull.Value;
            }
        }

        /// <summary>tsql_geo_wkt(wkt): the WKT text without its SRID=n; prefix (STAsText; STAsBinary gives the text, too).</summary>
        [SqliteFunction(Name = "tsql_geo_wkt", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GeoWkt : SqliteFunction
        {
            public override object Invoke(object[] a) =>
                (object)Wkt(a[0]) ?? DBNull.Value;
        }

        /// <summary>tsql_geo_fromtext(wkt, srid): geometry::STGeomFromText/STPolyFromText, kept as SRID=n;WKT.</summary>
        [SqliteFunction(Name = "tsql_geo_fromtext", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class GeoFromText : SqliteFunction
        {
            public override object Invoke(object[] a) => Text(a[0]) == null ? DBNull.Value : (object)("SRID=" + Text(a[1]) + ";" + Text(a[0]));
        }

        /// <summary>cust_f_wfp_GetPolterToolTip(id, typ): a customer's own text for a pile's tooltip; a fresh database has none (NULL).</summary>
        [SqliteFunction(Name = "cust_f_wfp_GetPolterToolTip", Arguments = 2, FuncType = FunctionType.Scalar)]
        private sealed class CustPolterToolTip : SqliteFunction
        {
            public override object Invoke(object[] a) => DBNull.Value;
        }

        /// <summary>cust_f_midetor_TSP_TRANSPORTMITTEL_GET(nr): a customer's own waggon type for a waggon number; a fresh database has none (NULL).</summary>
        [SqliteFunction(Name = "cust_f_midetor_TSP_TRANSPORTMITTEL_GET", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class CustTransportmittelGet : SqliteFunction
        {
            public override object Invoke(object[] a) => DBNull.Value;
        }

        /// <summary>The database's functions dbo.GetCoordinate_X/_Y(geo): a point's X (longitude) or Y (latitude);
        /// GetCoordinate_X_DMS/_Y_DMS(geo): the same as degrees, minutes and seconds (00°00’00.00"), as the program writes them.</summary>
        private static object Coord(object geo, int i, bool dms)
        {
            var n = WktNumbers(Wkt(geo) ?? "");
            if (n.Length < 2) return DBNull.Value;
            double v = Convert.ToDouble(n[i], CultureInfo.InvariantCulture);
            if (!dms) return v;
            if (v == 0) return "";
            v = Math.Abs(v);
            int d = (int)Math.Truncate(v), m = (int)Math.Truncate((v - d) * 60);
            double sec = Math.Round(((v - d) * 60 - m) * 60, 2, MidpointRounding.AwayFromZero);
            if (sec >= 60) { m += 1; sec -= 60; }
            if (m >= 60) { d += 1; m -= 60; }
            return d.ToString("00") + "°" + m.ToString("00") + "’" + sec.ToString("00.00", CultureInfo.InvariantCulture) + "\"";
        }
        [SqliteFunction(Name = "GetCoordinate_X", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetCoordX : SqliteFunction { public override object Invoke(object[] a) => Coord(a[0], 0, false); }
        [SqliteFunction(Name = "GetCoordinate_Y", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetCoordY : SqliteFunction { public override object Invoke(object[] a) => Coord(a[0], 1, false); }
        [SqliteFunction(Name = "GetCoordinate_X_DMS", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetCoordXDms : SqliteFunction { public override object Invoke(object[] a) => Coord(a[0], 0, true); }
        [SqliteFunction(Name = "GetCoordinate_Y_DMS", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetCoordYDms : SqliteFunction { public override object Invoke(object[] a) => Coord(a[0], 1, true); }

        /// <summary>The database's functions dbo.GetPolygonArea(geo): a polygon's area (its outer ring less its holes), in the
        /// square units of its coordinates; dbo.GetGeometryDistance(geo): a line's length (of all its parts). Other types give 0.</summary>
        private static System.Collections.Generic.IEnumerable<double[]> Parts(object geo) =>
            System.Text.RegularExpressions.Regex.Matches(Wkt(geo) ?? "", @"\(([^()]+)\)").Cast<System.Text.RegularExpressions.Match>().Select(m => WktNumbers(m.Groups[1].Value));
        [SqliteFunction(Name = "GetPolygonArea", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetPolygonArea : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (!(Wkt(a[0]) ?? "").TrimStart().StartsWith("POLYGON", StringComparison.OrdinalIgnoreCase)) return 0d;
                double area = 0;
                foreach (var n in Parts(a[0]))
                {
                    double r = 0;
                    for (int i = 0; i + 3 < n.Length; i += 2) r += n[i] * n[i + 3] - n[i + 2] * n[i + 1];
                    area += area == 0 ? Math.Abs(r) / 2 : -Math.Abs(r) / 2;
                }
                return area;
            }
        }
        [SqliteFunction(Name = "GetGeometryDistance", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetGeometryDistance : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (!(Wkt(a[0]) ?? "").TrimStart().StartsWith("LINESTRING", StringComparison.OrdinalIgnoreCase) && !(Wkt(a[0]) ?? "").TrimStart().StartsWith("MULTILINESTRING", StringComparison.OrdinalIgnoreCase)) return 0d;
                double len = 0;
                foreach (var n in Parts(a[0]))
                    for (int i = 0; i + 3 < n.Length; i += 2) len += Math.Sqrt(Math.Pow(n[i + 2] - n[i], 2) + Math.Pow(n[i + 3] - n[i + 1], 2));
                return len;
            }
        }

        /// <summary>ISNUMERIC(x): 1 when x reads as a number (integer or decimal, optional sign), else 0.</summary>
        [SqliteFunction(Name = "ISNUMERIC", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class IsNumeric : SqliteFunction
        {
            public override object Invoke(object[] a) =>
                a[0] is long || a[0] is double || decimal.TryParse(Text(a[0]) ?? "", NumberStyles.Number, CultureInfo.InvariantCulture, out _) ? 1L : 0L;
        }

        /// <summary>The database's function dbo.f_wfp_GetFileName(path), also named f_midetor_GetFileName: the file name after the path's last \ or /.</summary>
        [SqliteFunction(Name = "f_wfp_GetFileName", Arguments = 1, FuncType = FunctionType.Scalar)]
        [SqliteFunction(Name = "f_midetor_GetFileName", Arguments = 1, FuncType = FunctionType.Scalar)]
        private sealed class GetFileName : SqliteFunction
        {
            public override object Invoke(object[] a)
            {
                if (a[0] == null || a[0] is DBNull) return null;
                string p = a[0].ToString();
                return p.Substring(Math.Max(p.LastIndexOf('\\'), p.LastIndexOf('/')) + 1);
            }
        }
    }
}
