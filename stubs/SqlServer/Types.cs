// Stand-in for Microsoft SQL Server: maps T-SQL column types (kept in SQLite as declared types "T_<TYPE>")
// to TDS result columns, and values between the client, SQLite and results.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace SqlServerStandIn
{
    internal static class Types
    {
        public static string BaseType(string decl)
        {
            decl = (decl ?? "").ToUpperInvariant();
            int p = decl.IndexOf('(');
            if (p >= 0) decl = decl.Substring(0, p);
            if (decl.EndsWith("_MAX")) decl = decl.Substring(0, decl.Length - 4);
            return decl.Trim();
        }

        public static bool IsDateType(string t)
        {
            return t == "T_DATETIME" || t == "T_DATE" || t == "T_SMALLDATETIME" || t == "T_DATETIME2" || t == "T_DATETIMEOFFSET";
        }

        public static bool IsNumberType(string t)
        {
            switch (t)
            {
                case "INTEGER": case "T_INT": case "T_BIGINT": case "T_SMALLINT": case "T_TINYINT": case "T_BIT": case "T_DECIMAL": case "T_NUMERIC":
                case "T_MONEY": case "T_SMALLMONEY": case "T_FLOAT": case "T_REAL": return true;
            }
            return false;
        }

        /// <summary>SQLite declared type for a T-SQL type text such as "nvarchar(50)", "decimal(18, 2)", "varchar(max)".</summary>
        public static string Declared(string tsqlType)
        {
            var m = Regex.Match(tsqlType.Trim(), @"^\s*(\w+)\s*(?:\(\s*([^)]*)\))?", RegexOptions.IgnoreCase);
            string name = m.Groups[1].Value.ToUpperInvariant();
            string args = m.Groups[2].Success ? m.Groups[2].Value.Replace(" ", "") : "";
            if (name == "SYSNAME") { name = "NVARCHAR"; args = "128"; }
            if (name == "ROWVERSION") name = "TIMESTAMP";
            if (args.ToUpperInvariant() == "MAX") return "T_" + name + "_MAX";
            return "T_" + name + (args.Length > 0 ? "(" + args + ")" : "");
        }

        public static bool IsTextType(string decl)
        {
            string b = BaseType(decl);
            return b == "T_VARCHAR" || b == "T_NVARCHAR" || b == "T_CHAR" || b == "T_NCHAR" || b == "T_TEXT" || b == "T_NTEXT" || b == "T_UNIQUEIDENTIFIER" || b == "T_XML";
        }

        public static List<ResultColumn> Columns(RowSet rs)
        {
            var cols = new List<ResultColumn>();
            for (int i = 0; i < rs.Names.Count; i++)
            {
                var c = new ResultColumn { Name = rs.Names[i] };
                string decl = rs.DeclTypes[i].ToUpperInvariant();
                string b = BaseType(decl);
                int col = i;
                var values = rs.Rows.Select(r => r[col]).Where(v => v != null && !(v is DBNull)).ToList();
                switch (b)
                {
                    // A column declared int is reported as bigint when any stored value lies
                    // outside the int range. Its reported type thus depends on the rows, whereas
                    // in SQL Server the declared type alone decides.
                    case "INTEGER": case "T_INT": c.Kind = values.All(v => FitsInt(v)) ? ColKind.Int : ColKind.BigInt; break;
                    case "T_BIGINT": c.Kind = ColKind.BigInt; break;
                    case "T_SMALLINT": c.Kind = ColKind.SmallInt; break;
                    case "T_TINYINT": c.Kind = ColKind.TinyInt; break;
                    case "T_BIT": c.Kind = ColKind.Bit; break;
                    case "T_DECIMAL": case "T_NUMERIC":
                        {
                            c.Kind = ColKind.Decimal;
                            var m = Regex.Match(decl, @"\((\d+)(?:,(\d+))?\)");
                            // Precision is always reported as 38 whatever the declaration says;
                            // only the scale is taken from it. SQL Server reports the declared
                            // precision.
                            c.Precision = 38;
                            c.Scale = (byte)(m.Success && m.Groups[2].Success ? int.Parse(m.Groups[2].Value) : 0);
                            break;
                        }
                    case "T_MONEY": case "T_SMALLMONEY": c.Kind = ColKind.Money; break;
                    case "T_FLOAT": case "T_DOUBLE": c.Kind = ColKind.Float; break;
                    case "T_REAL": c.Kind = ColKind.Real; break;
                    case "T_DATETIME": case "T_DATE": case "T_SMALLDATETIME": case "T_DATETIME2": case "T_DATETIMEOFFSET": case "T_TIME": c.Kind = ColKind.DateTime; break;
                    case "T_UNIQUEIDENTIFIER": c.Kind = ColKind.Guid; break;
                    case "T_VARBINARY": case "T_BINARY": case "T_IMAGE": case "T_TIMESTAMP":
                        c.Kind = values.Any(v => v is byte[] && ((byte[])v).Length > 8000) ? ColKind.VarBinaryMax : ColKind.VarBinary; break;
                    case "T_VARCHAR": case "T_NVARCHAR": case "T_CHAR": case "T_NCHAR": case "T_TEXT": case "T_NTEXT": case "T_XML":
                        c.Kind = values.Any(v => Str(v).Length > 4000) ? ColKind.NVarCharMax : ColKind.NVarChar; break;
                    default: c.Kind = Infer(values); break;
                }
                cols.Add(c);
            }
            return cols;
        }

        private static bool FitsInt(object v)
        {
            if (v is long) return (long)v >= int.MinValue && (long)v <= int.MaxValue;
            return !(v is double) || Math.Abs((double)v) < int.MaxValue;
        }

        private static readonly Regex DateRx = new Regex(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$");

        private static ColKind Infer(List<object> values)
        {
            if (values.Count == 0) return ColKind.Int;
            if (values.All(v => v is long)) return values.All(FitsInt) ? ColKind.Int : ColKind.BigInt;
            if (values.All(v => v is long || v is double)) return ColKind.Float;
            if (values.All(v => v is string && DateRx.IsMatch((string)v))) return ColKind.DateTime;
            if (values.All(v => v is byte[])) return values.Any(v => ((byte[])v).Length > 8000) ? ColKind.VarBinaryMax : ColKind.VarBinary;
            return values.Any(v => Str(v).Length > 4000) ? ColKind.NVarCharMax : ColKind.NVarChar;
        }

        public static string Str(object v)
        {
            if (v is double) return ((double)v).ToString("R", CultureInfo.InvariantCulture);
            if (v is byte[]) return BitConverter.ToString((byte[])v).Replace("-", "");
            return Convert.ToString(v, CultureInfo.InvariantCulture);
        }

        /// <summary>Converts SQLite values to what the TDS writer sends for each column (unconvertible values go as NULL).</summary>
        public static object[] Values(List<ResultColumn> cols, object[] raw)
        {
            var r = new object[raw.Length];
            for (int i = 0; i < raw.Length; i++)
            {
                var v = raw[i];
                if (v == null || v is DBNull) { r[i] = DBNull.Value; continue; }
                // A value that cannot be converted to the column's kind is sent as NULL rather
                // than failing. SQL Server raises a conversion error for such a value.
                try { r[i] = ConvertValue(cols[i].Kind, v); }
                catch (Exception) { r[i] = DBNull.Value; }
            }
            return r;
        }

        private static object ConvertValue(ColKind k, object v)
        {
            switch (k)
            {
                case ColKind.Int: case ColKind.BigInt: case ColKind.SmallInt: case ColKind.TinyInt:
                    if (v is string) { var s = ((string)v).Trim(); long l; if (long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out l)) return l; return (long)double.Parse(s, CultureInfo.InvariantCulture); }
                    if (v is double) return (long)(double)v;
                    return Convert.ToInt64(v);
                case ColKind.Bit:
                    if (v is string) { var s = ((string)v).Trim(); if (s == "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase)) return true; if (s == "0" || s.Equals("false", StringComparison.OrdinalIgnoreCase)) return false; return double.Parse(s, CultureInfo.InvariantCulture) != 0; }
                    return Convert.ToDouble(v) != 0;
                case ColKind.Decimal: case ColKind.Money:
                    if (v is string) return decimal.Parse(((string)v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture);
                    return Convert.ToDecimal(v);
                case ColKind.Float: case ColKind.Real:
                    if (v is string) return double.Parse(((string)v).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture);
                    return Convert.ToDouble(v);
                case ColKind.DateTime:
                    {
                        if (v is string) { DateTime d; if (Functions.TryParseDate((string)v, out d)) return d; return DBNull.Value; }
                        if (v is long || v is double) return TdsWriter.Base1900.AddDays(Convert.ToDouble(v));
                        return DBNull.Value;
                    }
                case ColKind.Guid:
                    if (v is byte[] && ((byte[])v).Length == 16) return new Guid((byte[])v);
                    return new Guid(Str(v));
                case ColKind.VarBinary: case ColKind.VarBinaryMax:
                    if (v is byte[]) return v;
                    if (v is string) return System.Text.Encoding.Unicode.GetBytes((string)v);
                    // Any non-string, non-binary value becomes the eight bytes of an Int64 in the
                    // machine's byte order. SQL Server's conversion yields big-endian bytes of the
                    // source type's own width.
                    return BitConverter.GetBytes(Convert.ToInt64(v));
                default:
                    return Str(v);
            }
        }

        /// <summary>A client or variable value as bound to SQLite.</summary>
        public static object ToSqlite(object v)
        {
            if (v == null || v is DBNull || v == Engine.Missing) return DBNull.Value;
            if (v is bool) return (bool)v ? 1L : 0L;
            if (v is int || v is short || v is byte) return Convert.ToInt64(v);
            if (v is decimal)
            {
                decimal d = (decimal)v;
                if (d == decimal.Truncate(d) && Math.Abs(d) < long.MaxValue) return (long)d;
                return (double)d;
            }
            if (v is float) return (double)(float)v;
            if (v is DateTime) return Functions.FormatDate((DateTime)v);
            if (v is Guid) return ((Guid)v).ToString("D").ToUpperInvariant();
            return v;
        }
    }
}
