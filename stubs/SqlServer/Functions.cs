// Stand-in for Microsoft SQL Server: the T-SQL built-in functions that SQLite lacks or has in another form,
// registered as SQLite functions (dates are stored as text 'yyyy-MM-dd HH:mm:ss.fff').
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace SqlServerStandIn
{
    internal static class Functions
    {
        private static bool registered;
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public static void RegisterAll()
        {
            lock (typeof(Functions))
            {
                if (registered) return;
                registered = true;
                foreach (var t in typeof(Functions).GetNestedTypes(System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Public))
                    if (t.IsSubclassOf(typeof(SqliteFunction))) SqliteFunction.RegisterFunction(t);
            }
        }

        // ---------- values ----------
        public static bool IsNull(object v) { return v == null || v is DBNull; }

        public static string FormatDate(DateTime d) { return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv); }

        private static readonly string[] DateFormats =
        {
            "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
            "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFF", "yyyyMMdd HH:mm",
            "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy.MM.dd"
        };

        private static readonly Regex Mdy = new Regex(@"^\s*(\d{1,2})([/\-.])(\d{1,2})\2(\d{2}|\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?\s*([AaPp][Mm])?)?\s*$");

        /// <summary>Parses a date as SQL Server (language us_english, DATEFORMAT mdy) reads a string.</summary>
        public static bool TryParseDate(string s, out DateTime d)
        {
            d = DateTime.MinValue;
            if (s == null) return false;
            s = s.Trim();
            if (s.Length < 6) return false;
            if (DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
            var m = Mdy.Match(s);
            if (m.Success)
            {
                int a = int.Parse(m.Groups[1].Value), b = int.Parse(m.Groups[3].Value), y = int.Parse(m.Groups[4].Value);
                if (y < 100) y += y < 50 ? 2000 : 1900;
                int month = a, day = b;
                // When the first number is above 12 and the second is 12 or less, the two are
                // swapped here, so '13/05/2020' reads as 13 May 2020; SQL Server under DATEFORMAT
                // mdy fails that conversion instead.
                if (month > 12 && day <= 12) { month = b; day = a; }
                if (month < 1 || month > 12 || day < 1 || day > DateTime.DaysInMonth(y, month)) return false;
                int h = m.Groups[5].Success ? int.Parse(m.Groups[5].Value) : 0, mi = m.Groups[6].Success ? int.Parse(m.Groups[6].Value) : 0;
                int sec = m.Groups[7].Success ? int.Parse(m.Groups[7].Value) : 0, ms = m.Groups[8].Success ? int.Parse(m.Groups[8].Value.PadRight(3, '0')) : 0;
                if (m.Groups[9].Success) { bool pm = m.Groups[9].Value.ToUpperInvariant() == "PM"; if (h == 12) h = 0; if (pm) h += 12; }
                if (h > 23 || mi > 59 || sec > 59) return false;
                d = new DateTime(y, month, day, h, mi, sec, ms);
                return true;
            }
            if (!Regex.IsMatch(s, @"[A-Za-z]")) return false;
            return DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, out d);
        }

        public static DateTime ToDate(object v)
        {
            if (v is long || v is double) return TdsWriter.Base1900.AddDays(System.Convert.ToDouble(v));
            DateTime d;
            if (TryParseDate(System.Convert.ToString(v, Inv), out d)) return d;
            throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
        }

        public static bool TryNumber(object v, out double d)
        {
            d = 0;
            if (v is long) { d = (long)v; return true; }
            if (v is double) { d = (double)v; return true; }
            var s = v as string;
            return s != null && double.TryParse(s.Trim(), NumberStyles.Float, Inv, out d);
        }

        public static string Text(object v)
        {
            if (v is double) return ((double)v).ToString("0.############", Inv);
            return Types.Str(v);
        }

        /// <summary>CONVERT / CAST (type text, value, style).</summary>
        public static object Convert(string type, object v, int style)
        {
            if (IsNull(v)) return DBNull.Value;
            var m = Regex.Match(type.Trim().ToLowerInvariant(), @"^(\w+)\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+))?\s*\))?");
            string t = m.Groups[1].Value;
            string len = m.Groups[2].Value;
            if (t == "integer") t = "int";
            if (t == "double") t = "float";
            switch (t)
            {
                case "int": case "bigint": case "smallint": case "tinyint":
                    {
                        if (v is long) return v;
                        if (v is double) return (long)Math.Truncate((double)v);
                        var s = Text(v).Trim();
                        if (IsStoredDate(s)) return (long)Math.Round((ToDate(s) - TdsWriter.Base1900).TotalDays, MidpointRounding.AwayFromZero);
                        long l;
                        if (long.TryParse(s, NumberStyles.Integer, Inv, out l)) return l;
                        double d;
                        if (double.TryParse(s, NumberStyles.Float, Inv, out d) && s.Contains(".") == false) return (long)d;
                        throw new SqlError(245, "Conversion failed when converting the varchar value '" + s + "' to data type " + t + ".");
                    }
                case "bit":
                    {
                        double d;
                        var s = Text(v).Trim();
                        if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L;
                        if (s.Equals("false", StringComparison.OrdinalIgnoreCase)) return 0L;
                        if (TryNumber(v, out d)) return d != 0 ? 1L : 0L;
                        throw new SqlError(245, "Conversion failed when converting the varchar value '" + s + "' to data type bit.");
                    }
                case "decimal": case "numeric": case "money": case "smallmoney": case "float": case "real":
                    {
                        double d;
                        if (v is string && IsStoredDate((string)v)) d = (ToDate(v) - TdsWriter.Base1900).TotalDays;
                        else if (!TryNumber(v, out d)) throw new SqlError(8114, "Error converting data type varchar to " + t + ".");
                        if ((t == "decimal" || t == "numeric") && m.Groups[3].Success) d = Math.Round(d, int.Parse(m.Groups[3].Value), MidpointRounding.AwayFromZero);
                        else if (t == "decimal" || t == "numeric") d = Math.Round(d, 0, MidpointRounding.AwayFromZero);
                        else if (t == "money" || t == "smallmoney") d = Math.Round(d, 4, MidpointRounding.AwayFromZero);
                        // Whole results come back as integers here, so CAST(1 AS decimal(5,2))
                        // gives 1, where SQL Server keeps the scale and shows 1.00.
                        if (d == Math.Truncate(d) && Math.Abs(d) < 1e15 && t != "float" && t != "real") return (long)d;
                        return d;
                    }
                case "datetime": case "smalldatetime": case "datetime2": case "date": case "time": case "datetimeoffset":
                    {
                        DateTime d = ParseStyled(v, style);
                        // A date still leaves through FormatDate below, as text ending in
                        // 00:00:00.000; SQL Server's date type shows only yyyy-MM-dd.
                        if (t == "date") d = d.Date;
                        if (t == "smalldatetime") d = new DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0);
                        if (t == "time") return d.ToString("HH:mm:ss.fff", Inv);
                        return FormatDate(d);
                    }
                case "uniqueidentifier":
                    return new Guid(Text(v)).ToString("D").ToUpperInvariant();
                case "varbinary": case "binary":
                    if (v is byte[]) return v;
                    // Text always becomes UTF-16 bytes here, two per character; SQL Server gives
                    // one byte per character when it converts varchar, and UTF-16 only for
                    // nvarchar.
                    return Encoding.Unicode.GetBytes(Text(v));
                default: // char types
                    {
                        string s;
                        var str = v as string;
                        DateTime d;
                        if (str != null && (style != -1 || IsStoredDate(str)) && IsStoredDate(str) && TryParseDate(str, out d)) s = FormatStyled(d, style < 0 ? 0 : style);
                        else s = Text(v);
                        int n;
                        if (len != "" && len != "max" && int.TryParse(len, out n))
                        {
                            if (s.Length > n) s = s.Substring(0, n);
                            if ((t == "char" || t == "nchar") && s.Length < n) s = s.PadRight(n);
                        }
                        else if (len == "" && (t == "varchar" || t == "nvarchar") && s.Length > 30) s = s.Substring(0, 30);
                        return s;
                    }
            }
        }

        private static readonly Regex StoredDate = new Regex(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$");
        public static bool IsStoredDate(string s) { return s != null && StoredDate.IsMatch(s); }

        private static DateTime ParseStyled(object v, int style)
        {
            if (v is string && style > 0)
            {
                string s = ((string)v).Trim();
                string[] f = null;
                switch (style % 100)
                {
                    case 3: f = new[] { "dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy HH:mm" }; break;
                    case 4: f = new[] { "dd.MM.yyyy", "d.M.yyyy", "dd.MM.yy" }; break;
                    case 5: f = new[] { "dd-MM-yyyy", "d-M-yyyy", "dd-MM-yy" }; break;
                    case 1: f = new[] { "MM/dd/yyyy", "M/d/yyyy", "MM/dd/yy" }; break;
                    case 12: f = new[] { "yyyyMMdd", "yyMMdd" }; break;
                }
                DateTime d;
                if (f != null && DateTime.TryParseExact(s, f, Inv, DateTimeStyles.AllowWhiteSpaces, out d)) return d;
            }
            return ToDate(v);
        }

        private static readonly string[] Mon = { "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec" };

        public static string FormatStyled(DateTime d, int style)
        {
            switch (style)
            {
                case 1: return d.ToString("MM/dd/yy", Inv);
                case 101: return d.ToString("MM/dd/yyyy", Inv);
                case 2: return d.ToString("yy.MM.dd", Inv);
                case 102: return d.ToString("yyyy.MM.dd", Inv);
                case 3: return d.ToString("dd/MM/yy", Inv);
                case 103: return d.ToString("dd/MM/yyyy", Inv);
                case 4: return d.ToString("dd.MM.yy", Inv);
                case 104: return d.ToString("dd.MM.yyyy", Inv);
                case 5: return d.ToString("dd-MM-yy", Inv);
                case 105: return d.ToString("dd-MM-yyyy", Inv);
                case 6: return d.ToString("dd ", Inv) + Mon[d.Month - 1] + d.ToString(" yy", Inv);
                case 106: return d.ToString("dd ", Inv) + Mon[d.Month - 1] + d.ToString(" yyyy", Inv);
                case 7: return Mon[d.Month - 1] + d.ToString(" dd, yy", Inv);
                case 107: return Mon[d.Month - 1] + d.ToString(" dd, yyyy", Inv);
                case 8: case 108: case 24: return d.ToString("HH:mm:ss", Inv);
                case 10: return d.ToString("MM-dd-yy", Inv);
                case 110: return d.ToString("MM-dd-yyyy", Inv);
                case 11: return d.ToString("yy/MM/dd", Inv);
                case 111: return d.ToString("yyyy/MM/dd", Inv);
                case 12: return d.ToString("yyMMdd", Inv);
                case 112: return d.ToString("yyyyMMdd", Inv);
                case 13: case 113: return d.ToString("dd ", Inv) + Mon[d.Month - 1] + d.ToString(" yyyy HH:mm:ss:fff", Inv);
                case 14: case 114: return d.ToString("HH:mm:ss:fff", Inv);
                case 20: case 120: return d.ToString("yyyy-MM-dd HH:mm:ss", Inv);
                case 21: case 121: case 25: return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
                case 23: return d.ToString("yyyy-MM-dd", Inv);
                case 126: case 127: return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv);
                case 9: case 109: return Mon[d.Month - 1] + " " + d.Day.ToString(Inv).PadLeft(2) + d.ToString(" yyyy h:mm:ss:fff", Inv) + (d.Hour < 12 ? "AM" : "PM");
                default: return Mon[d.Month - 1] + " " + d.Day.ToString(Inv).PadLeft(2) + " " + d.ToString("yyyy", Inv) + " " + d.ToString("h:mm", Inv).PadLeft(5) + (d.Hour < 12 ? "AM" : "PM");
            }
        }

        /// <summary>Value given to DECLARE @x type = v.</summary>
        public static object ToType(string type, object v)
        {
            if (IsNull(v) || string.IsNullOrEmpty(type)) return v ?? DBNull.Value;
            // A value that fails conversion is kept unchanged here, so DECLARE @x int = 'abc'
            // stores 'abc'; SQL Server raises a conversion error instead.
            try { return Convert(type, v, -1); } catch (Exception) { return v; }
        }

        public static string Part(object p)
        {
            switch (Text(p).Trim().ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": return "year";
                case "quarter": case "qq": case "q": return "quarter";
                case "month": case "mm": case "m": return "month";
                case "dayofyear": case "dy": case "y": return "dayofyear";
                case "day": case "dd": case "d": return "day";
                case "week": case "wk": case "ww": return "week";
                case "weekday": case "dw": case "w": return "weekday";
                case "hour": case "hh": return "hour";
                case "minute": case "mi": case "n": return "minute";
                case "second": case "ss": case "s": return "second";
                case "millisecond": case "ms": return "millisecond";
                case "iso_week": case "isowk": case "isoww": return "iso_week";
            }
            throw new SqlError(155, "'" + Text(p) + "' is not a recognized datepart option.");
        }

        public static DateTime Add(string part, double n, DateTime d)
        {
            int k = (int)Math.Truncate(n);
            switch (part)
            {
                case "year": return d.AddYears(k);
                case "quarter": return d.AddMonths(3 * k);
                case "month": return d.AddMonths(k);
                case "dayofyear": case "day": case "weekday": return d.AddDays(k);
                case "week": return d.AddDays(7 * k);
                case "hour": return d.AddHours(k);
                case "minute": return d.AddMinutes(k);
                case "second": return d.AddSeconds(k);
                default: return d.AddMilliseconds(k);
            }
        }

        public static long Diff(string part, DateTime a, DateTime b)
        {
            switch (part)
            {
                case "year": return b.Year - a.Year;
                case "quarter": return (b.Year - a.Year) * 4 + (b.Month - 1) / 3 - (a.Month - 1) / 3;
                case "month": return (b.Year - a.Year) * 12 + b.Month - a.Month;
                case "dayofyear": case "day": case "weekday": return (long)(b.Date - a.Date).TotalDays;
                case "week": return (long)(b.Date.AddDays(-(int)b.DayOfWeek) - a.Date.AddDays(-(int)a.DayOfWeek)).TotalDays / 7;
                case "hour": return (long)(Trunc(b, TimeSpan.TicksPerHour) - Trunc(a, TimeSpan.TicksPerHour)) / TimeSpan.TicksPerHour;
                case "minute": return (long)(Trunc(b, TimeSpan.TicksPerMinute) - Trunc(a, TimeSpan.TicksPerMinute)) / TimeSpan.TicksPerMinute;
                case "second": return (long)(Trunc(b, TimeSpan.TicksPerSecond) - Trunc(a, TimeSpan.TicksPerSecond)) / TimeSpan.TicksPerSecond;
                default: return (long)(Trunc(b, TimeSpan.TicksPerMillisecond) - Trunc(a, TimeSpan.TicksPerMillisecond)) / TimeSpan.TicksPerMillisecond;
            }
        }

        private static long Trunc(DateTime d, long unit) { return d.Ticks - d.Ticks % unit; }

        public static long DatePart(string part, DateTime d)
        {
            switch (part)
            {
                case "year": return d.Year;
                case "quarter": return (d.Month - 1) / 3 + 1;
                case "month": return d.Month;
                case "dayofyear": return d.DayOfYear;
                case "day": return d.Day;
                case "week": return (d.DayOfYear - 1 + (int)new DateTime(d.Year, 1, 1).DayOfWeek) / 7 + 1;
                case "weekday": return (int)d.DayOfWeek + 1;
                case "hour": return d.Hour;
                case "minute": return d.Minute;
                case "second": return d.Second;
                case "iso_week": return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday);
                default: return d.Millisecond;
            }
        }

        private static int Int(object v) { return (int)System.Convert.ToDouble(v is string ? double.Parse((string)v, Inv) : v); }

        // ---------- SQLite functions ----------
        /// <summary>Base of the functions: an exception must not cross SQLite's native frames (the shared connection would
        /// stay locked), so it is kept and RunSqlite throws it once the statement ends.</summary>
        public abstract class Fn : SqliteFunction
        {
            public sealed override object Invoke(object[] a)
            {
                try { return Run(a); }
                catch (Exception x) { Engine.UdfError = Engine.UdfError ?? x; return DBNull.Value; }
            }
            protected abstract object Run(object[] a);
        }

        [SqliteFunction(Name = "GETDATE", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FGetDate : Fn { protected override object Run(object[] a) { return FormatDate(DateTime.Now); } }

        [SqliteFunction(Name = "__GETUTCDATE", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FGetUtcDate : Fn { protected override object Run(object[] a) { return FormatDate(DateTime.UtcNow); } }

        [SqliteFunction(Name = "__ADD", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FAdd : Fn
        {
            protected override object Run(object[] a)
            {
                object x = a[0], y = a[1];
                if (IsNull(x) || IsNull(y)) return DBNull.Value;
                if (x is long && y is long) return (long)x + (long)y;
                if (!(x is string) && !(y is string) && !(x is byte[]) && !(y is byte[])) return System.Convert.ToDouble(x) + System.Convert.ToDouble(y);
                if (x is byte[] && y is byte[]) return ((byte[])x).Concat((byte[])y).ToArray();
                if (x is string && y is string) return (string)x + (string)y;
                // string and number: a date plus days, or a number, as SQL Server converts
                string s = x is string ? (string)x : (string)y;
                object num = x is string ? y : x;
                if (IsStoredDate(s)) return FormatDate(ToDate(s).AddDays(System.Convert.ToDouble(num)));
                double d;
                if (double.TryParse(s.Trim(), NumberStyles.Float, Inv, out d))
                {
                    if (num is long && d == Math.Truncate(d) && !s.Contains(".")) return (long)d + (long)num;
                    // A numeric string with a decimal point, added to an integer, gives a float
                    // here, so '1.5' + 1 is 2.5; SQL Server converts the string to int and fails.
                    return d + System.Convert.ToDouble(num);
                }
                throw new SqlError(245, "Conversion failed when converting the varchar value '" + s + "' to data type int.");
            }
        }

        [SqliteFunction(Name = "__SUB", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FSub : Fn
        {
            protected override object Run(object[] a)
            {
                object x = a[0], y = a[1];
                if (IsNull(x) || IsNull(y)) return DBNull.Value;
                bool dx = x is string && IsStoredDate((string)x), dy = y is string && IsStoredDate((string)y);
                if (dx && dy) return FormatDate(TdsWriter.Base1900 + (ToDate(x) - ToDate(y)));
                if (dx) { double n; if (TryNumber(y, out n)) return FormatDate(ToDate(x).AddDays(-n)); }
                double p, q;
                if (!TryNumber(x, out p) || !TryNumber(y, out q)) throw new SqlError(8117, "Operand data type is invalid for subtract operator.");
                if (x is long && y is long) return (long)x - (long)y;
                return p - q;
            }
        }

        [SqliteFunction(Name = "__CONVERT", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FConvert : Fn
        {
            protected override object Run(object[] a)
            {
                int style = a.Length > 2 && !IsNull(a[2]) ? Int(a[2]) : -1;
                return Functions.Convert(Text(a[0]), a[1], style);
            }
        }

        [SqliteFunction(Name = "__LEFT", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FLeft : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                // A negative length is clamped to 0 here, giving an empty string; SQL Server
                // raises an invalid length error for LEFT with a negative length.
                var s = Text(a[0]); int n = Math.Max(0, Int(a[1]));
                return s.Length <= n ? s : s.Substring(0, n);
            }
        }

        [SqliteFunction(Name = "__RIGHT", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FRight : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                // As in LEFT, a negative length gives an empty string here, where SQL Server
                // raises an invalid length error.
                var s = Text(a[0]); int n = Math.Max(0, Int(a[1]));
                return s.Length <= n ? s : s.Substring(s.Length - n);
            }
        }

        [SqliteFunction(Name = "__REPLACE", Arguments = 3, FuncType = FunctionType.Scalar)]
        public class FReplace : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                string s = Text(a[0]), f = Text(a[1]), r = Text(a[2]);
                if (f.Length == 0) return s;
                return Regex.Replace(s, Regex.Escape(f), r.Replace("$", "$$"), RegexOptions.IgnoreCase);
            }
        }

        [SqliteFunction(Name = "LEN", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FLen : Fn
        {
            protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return (long)Text(a[0]).TrimEnd(' ').Length; }
        }

        [SqliteFunction(Name = "DATALENGTH", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FDataLength : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                if (a[0] is byte[]) return (long)((byte[])a[0]).Length;
                // Every number counts as 8 bytes and text counts characters here; SQL Server gives
                // 4 for an int and two bytes per character for nvarchar.
                if (a[0] is long || a[0] is double) return 8L;
                return (long)Text(a[0]).Length;
            }
        }

        [SqliteFunction(Name = "CHARINDEX", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FCharIndex : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                string f = Text(a[0]), s = Text(a[1]);
                int start = a.Length > 2 && !IsNull(a[2]) ? Math.Max(1, Int(a[2])) : 1;
                if (start > s.Length) return 0L;
                return (long)(s.IndexOf(f, start - 1, StringComparison.OrdinalIgnoreCase) + 1);
            }
        }

        [SqliteFunction(Name = "PATINDEX", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FPatIndex : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                string p = Text(a[0]);
                var rx = new StringBuilder();
                for (int i = 0; i < p.Length; i++)
                {
                    char c = p[i];
                    if (c == '%') rx.Append(".*?");
                    else if (c == '_') rx.Append('.');
                    else if (c == '[') { int e = p.IndexOf(']', i); if (e < 0) e = p.Length - 1; var cls = p.Substring(i + 1, Math.Max(0, e - i - 1)); rx.Append('[').Append(cls.StartsWith("^") ? "^" + Regex.Escape(cls.Substring(1)).Replace("\\-", "-") : Regex.Escape(cls).Replace("\\-", "-")).Append(']'); i = e; }
                    else rx.Append(Regex.Escape(c.ToString()));
                }
                string pat = rx.ToString();
                if (pat.StartsWith(".*?")) pat = pat.Substring(3); else pat = "^" + pat;
                if (pat.EndsWith(".*?")) pat = pat.Substring(0, pat.Length - 3); else pat += "$";
                var m = Regex.Match(Text(a[1]), pat, RegexOptions.IgnoreCase | RegexOptions.Singleline);
                return m.Success ? (long)(m.Index + 1) : 0L;
            }
        }

        [SqliteFunction(Name = "DATEADD", Arguments = 3, FuncType = FunctionType.Scalar)]
        public class FDateAdd : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                double n; TryNumber(a[1], out n);
                // A count that is not a number leaves n at 0, because the result of TryNumber is
                // ignored, so the date comes back unchanged; SQL Server raises a conversion error.
                return FormatDate(Add(Part(a[0]), n, ToDate(a[2])));
            }
        }

        [SqliteFunction(Name = "DATEDIFF", Arguments = 3, FuncType = FunctionType.Scalar)]
        public class FDateDiff : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                return Diff(Part(a[0]), ToDate(a[1]), ToDate(a[2]));
            }
        }

        [SqliteFunction(Name = "DATEPART", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FDatePart : Fn
        {
            protected override object Run(object[] a) { if (IsNull(a[1])) return DBNull.Value; return DatePart(Part(a[0]), ToDate(a[1])); }
        }

        [SqliteFunction(Name = "DATENAME", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FDateName : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[1])) return DBNull.Value;
                string p = Part(a[0]); var d = ToDate(a[1]);
                if (p == "month") return d.ToString("MMMM", Inv);
                if (p == "weekday") return d.ToString("dddd", Inv);
                return DatePart(p, d).ToString(Inv);
            }
        }

        [SqliteFunction(Name = "YEAR", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FYear : Fn { protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return (long)ToDate(a[0]).Year; } }

        [SqliteFunction(Name = "MONTH", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FMonth : Fn { protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return (long)ToDate(a[0]).Month; } }

        [SqliteFunction(Name = "DAY", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FDay : Fn { protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return (long)ToDate(a[0]).Day; } }

        [SqliteFunction(Name = "EOMONTH", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FEoMonth : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                var d = ToDate(a[0]);
                // Only one argument is accepted, so the optional month offset of SQL Server's
                // EOMONTH is not available, and the result is datetime text with a midnight time,
                // where SQL Server returns a date.
                return FormatDate(new DateTime(d.Year, d.Month, DateTime.DaysInMonth(d.Year, d.Month)));
            }
        }

        [SqliteFunction(Name = "DATEFROMPARTS", Arguments = 3, FuncType = FunctionType.Scalar)]
        public class FDateFromParts : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                // The result is datetime text ending in 00:00:00.000, where SQL Server's
                // DATEFROMPARTS returns a date.
                return FormatDate(new DateTime(Int(a[0]), Int(a[1]), Int(a[2])));
            }
        }

        [SqliteFunction(Name = "ISNUMERIC", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FIsNumeric : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0])) return 0L;
                if (a[0] is long || a[0] is double) return 1L;
                double d;
                return double.TryParse(Text(a[0]).Trim(), NumberStyles.Float | NumberStyles.AllowThousands | NumberStyles.AllowCurrencySymbol, Inv, out d) ? 1L : 0L;
            }
        }

        [SqliteFunction(Name = "ISDATE", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FIsDate : Fn
        {
            protected override object Run(object[] a) { DateTime d; return !IsNull(a[0]) && TryParseDate(Text(a[0]), out d) ? 1L : 0L; }
        }

        [SqliteFunction(Name = "SPACE", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FSpace : Fn { protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return new string(' ', Math.Max(0, Int(a[0]))); } }

        [SqliteFunction(Name = "REPLICATE", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FReplicate : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                var sb = new StringBuilder(); var s = Text(a[0]);
                // A negative count gives an empty string here, as it does in SPACE above; SQL
                // Server returns NULL for a negative count in both functions.
                for (int i = 0; i < Int(a[1]); i++) sb.Append(s);
                return sb.ToString();
            }
        }

        [SqliteFunction(Name = "REVERSE", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FReverse : Fn
        {
            protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; var c = Text(a[0]).ToCharArray(); Array.Reverse(c); return new string(c); }
        }

        [SqliteFunction(Name = "STUFF", Arguments = 4, FuncType = FunctionType.Scalar)]
        public class FStuff : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0]) || IsNull(a[1]) || IsNull(a[2])) return DBNull.Value;
                var s = Text(a[0]); int st = Int(a[1]) - 1, len = Int(a[2]);
                // A start one past the end is accepted here and appends the insert, so
                // STUFF('abc', 4, 0, 'x') gives 'abcx'; SQL Server returns NULL when start is
                // greater than the length.
                if (st < 0 || st > s.Length || len < 0) return DBNull.Value;
                return s.Substring(0, st) + (IsNull(a[3]) ? "" : Text(a[3])) + s.Substring(Math.Min(s.Length, st + len));
            }
        }

        [SqliteFunction(Name = "STR", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FStr : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                double d; TryNumber(a[0], out d);
                int len = a.Length > 1 ? Int(a[1]) : 10, dec = a.Length > 2 ? Int(a[2]) : 0;
                var s = Math.Round(d, dec, MidpointRounding.AwayFromZero).ToString("F" + dec, Inv);
                return s.Length > len ? new string('*', len) : s.PadLeft(len);
            }
        }

        [SqliteFunction(Name = "CONCAT", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FConcat : Fn
        {
            protected override object Run(object[] a) { return string.Concat(a.Select(x => IsNull(x) ? "" : Text(x))); }
        }

        [SqliteFunction(Name = "UPPER", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FUpper : Fn { protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return Text(a[0]).ToUpperInvariant(); } }

        [SqliteFunction(Name = "LOWER", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FLower : Fn { protected override object Run(object[] a) { if (IsNull(a[0])) return DBNull.Value; return Text(a[0]).ToLowerInvariant(); } }

        [SqliteFunction(Name = "NEWID", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FNewId : Fn { protected override object Run(object[] a) { return Guid.NewGuid().ToString("D").ToUpperInvariant(); } }

        [SqliteFunction(Name = "ROUND", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FRound : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                int n = a.Length > 1 && !IsNull(a[1]) ? Int(a[1]) : 0;
                bool trunc = a.Length > 2 && !IsNull(a[2]) && Int(a[2]) != 0;
                if (a[0] is long && n >= 0) return a[0];
                double d; if (!TryNumber(a[0], out d)) return DBNull.Value;
                double f = Math.Pow(10, n);
                double r = trunc ? Math.Truncate(d * f) / f : (n >= 0 ? Math.Round(d, Math.Min(n, 15), MidpointRounding.AwayFromZero) : Math.Round(d * f, MidpointRounding.AwayFromZero) / f);
                if (a[0] is long) return (long)r;
                return r;
            }
        }

        /// <summary>
        /// CEILING, FLOOR and SIGN always return an integer here; in SQL Server they keep the type
        /// of their argument, so a float input gives a float result.
        /// </summary>
        [SqliteFunction(Name = "CEILING", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FCeiling : Fn { protected override object Run(object[] a) { double d; if (IsNull(a[0]) || !TryNumber(a[0], out d)) return DBNull.Value; return (long)Math.Ceiling(d); } }

        [SqliteFunction(Name = "FLOOR", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FFloor : Fn { protected override object Run(object[] a) { double d; if (IsNull(a[0]) || !TryNumber(a[0], out d)) return DBNull.Value; return (long)Math.Floor(d); } }

        [SqliteFunction(Name = "POWER", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FPower : Fn
        {
            protected override object Run(object[] a)
            {
                double x, y; if (IsNull(a[0]) || IsNull(a[1]) || !TryNumber(a[0], out x) || !TryNumber(a[1], out y)) return DBNull.Value;
                double r = Math.Pow(x, y);
                // A fractional result from an integer base stays a float here, so POWER(2, -2)
                // gives 0.25; SQL Server returns the base's integer type, which gives 0.
                if (a[0] is long && r == Math.Truncate(r)) return (long)r;
                return r;
            }
        }

        [SqliteFunction(Name = "SQRT", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FSqrt : Fn { protected override object Run(object[] a) { double d; if (IsNull(a[0]) || !TryNumber(a[0], out d)) return DBNull.Value; return Math.Sqrt(d); } }

        [SqliteFunction(Name = "SQUARE", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FSquare : Fn { protected override object Run(object[] a) { double d; if (IsNull(a[0]) || !TryNumber(a[0], out d)) return DBNull.Value; return d * d; } }

        [SqliteFunction(Name = "SIGN", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FSign : Fn { protected override object Run(object[] a) { double d; if (IsNull(a[0]) || !TryNumber(a[0], out d)) return DBNull.Value; return (long)Math.Sign(d); } }

        [SqliteFunction(Name = "__LOG", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FLog : Fn { protected override object Run(object[] a) { double d; if (IsNull(a[0]) || !TryNumber(a[0], out d)) return DBNull.Value; return Math.Log(d); } }

        [SqliteFunction(Name = "PI", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FPi : Fn { protected override object Run(object[] a) { return Math.PI; } }

        [SqliteFunction(Name = "DB_NAME", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FDbName : Fn
        {
            /// <summary>
            /// Any argument is ignored, so DB_NAME(id) gives the current database name here, where
            /// SQL Server gives the name of the database with that id.
            /// </summary>
            protected override object Run(object[] a) { var f = Engine.CurrentFrame; return f != null ? f.State.Database : "master"; }
        }

        /// <summary>
        /// The login here is always 'sa' and the user is always 'dbo', whatever arguments are
        /// passed; SQL Server reports the actual login and user.
        /// </summary>
        [SqliteFunction(Name = "SUSER_SNAME", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FSuserSname : Fn { protected override object Run(object[] a) { return "sa"; } }

        [SqliteFunction(Name = "USER_NAME", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FUserName : Fn { protected override object Run(object[] a) { return "dbo"; } }

        [SqliteFunction(Name = "HOST_NAME", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FHostName : Fn { protected override object Run(object[] a) { return Environment.MachineName; } }

        [SqliteFunction(Name = "ERROR_MESSAGE", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FErrorMessage : Fn
        {
            protected override object Run(object[] a) { var f = Engine.CurrentFrame; return f != null && f.State.LastError != null ? (object)f.State.LastError : DBNull.Value; }
        }

        [SqliteFunction(Name = "ERROR_NUMBER", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class FErrorNumber : Fn
        {
            protected override object Run(object[] a) { var f = Engine.CurrentFrame; return f != null ? (object)(long)f.State.LastErrorNumber : DBNull.Value; }
        }

        [SqliteFunction(Name = "__OBJECT_ID", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FObjectId : Fn
        {
            protected override object Run(object[] a)
            {
                if (IsNull(a[0])) return DBNull.Value;
                // Only the part after the last dot is looked up, and any object type argument is
                // ignored; in SQL Server the schema and the type both narrow the match.
                var name = Text(a[0]).Split('.').Last().Trim('[', ']', '"');
                var e = Engine.Current;
                if (e == null) return DBNull.Value;
                if (e.HasRoutine(name)) return (long)(Math.Abs(name.ToUpperInvariant().GetHashCode()) % 1000000000 + 1);
                var found = e.ScalarRaw("SELECT rowid FROM sqlite_master WHERE name = '" + name.Replace("'", "''") + "' COLLATE NOCASE UNION ALL SELECT rowid FROM sqlite_temp_master WHERE name = '" + name.Replace("'", "''") + "' COLLATE NOCASE");
                return found == null ? (object)DBNull.Value : System.Convert.ToInt64(found);
            }
        }

        [SqliteFunction(Name = "__COL_LENGTH", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class FColLength : Fn
        {
            protected override object Run(object[] a)
            {
                var e = Engine.Current;
                if (e == null || IsNull(a[0]) || IsNull(a[1])) return DBNull.Value;
                var col = e.TableColumns(Text(a[0]).Split('.').Last().Trim('[', ']')).FirstOrDefault(c => string.Equals(c.Key, Text(a[1]), StringComparison.OrdinalIgnoreCase));
                if (col.Key == null) return DBNull.Value;
                var m = Regex.Match(col.Value, @"\((\d+)");
                // The number in parentheses is returned as it stands and any other type gives 8;
                // SQL Server returns bytes, so nvarchar(50) gives 100, int gives 4 and a max type
                // gives -1.
                return m.Success ? long.Parse(m.Groups[1].Value) : 8L;
            }
        }

        [SqliteFunction(Name = "__IDENT_CURRENT", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class FIdentCurrent : Fn
        {
            protected override object Run(object[] a)
            {
                var e = Engine.Current;
                if (e == null || IsNull(a[0])) return DBNull.Value;
                var name = Text(a[0]).Split('.').Last().Trim('[', ']');
                return e.ScalarRaw("SELECT seq FROM sqlite_sequence WHERE name = '" + name.Replace("'", "''") + "' COLLATE NOCASE") ?? DBNull.Value;
            }
        }

        [SqliteFunction(Name = "__UDF", Arguments = -1, FuncType = FunctionType.Scalar)]
        public class FUdf : Fn
        {
            protected override object Run(object[] a)
            {
                var e = Engine.Current;
                var r = e.CallFunction(Text(a[0]), a.Skip(1).ToArray());
                return Types.ToSqlite(r);
            }
        }

        /// <summary>SQLite's default collation made case-insensitive like SQL Server's default collation, for text that
        /// comes from no NOCASE column (view expressions, function results).</summary>
        [SqliteFunction(Name = "BINARY", FuncType = FunctionType.Collation)]
        public class CBinary : SqliteFunction
        {
            public override int Compare(string x, string y) { return string.Compare(x, y, StringComparison.OrdinalIgnoreCase); }
        }
    }
}
