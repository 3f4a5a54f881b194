// Stand-in for Microsoft SQL Server: the TDS 7.4 wire format (packets, tokens, typed values)
// spoken to System.Data.SqlClient. Only what the client needs from a server.
using System;
using System.Collections.Generic;
using System.IO;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn
{
    internal static class TdsType
    {
        public const byte IntN = 0x26, BitN = 0x68, DecimalN = 0x6A, NumericN = 0x6C, MoneyN = 0x6E, FltN = 0x6D,
            DateTimeN = 0x6F, DateN = 0x28, TimeN = 0x29, DateTime2N = 0x2A, DateTimeOffsetN = 0x2B, GuidN = 0x24,
            NVarChar = 0xE7, VarChar = 0xA7, NChar = 0xEF, Char = 0xAF, BigVarBinary = 0xA5, BigBinary = 0xAD,
            NText = 0x63, Text = 0x23, Image = 0x22, Xml = 0xF1,
            Int1 = 0x30, Bit = 0x32, Int2 = 0x34, Int4 = 0x38, Int8 = 0x7F, Flt4 = 0x3B, Flt8 = 0x3E,
            Money = 0x3C, Money4 = 0x7A, DateTime = 0x3D, DateTime4 = 0x3A, VarBinary = 0x25, Binary = 0x2D,
            VarCharOld = 0x27, CharOld = 0x2F, SsVariant = 0x62;
    }

    /// <summary>Column type of a result set, as sent in COLMETADATA.</summary>
    internal enum ColKind { Int, BigInt, SmallInt, TinyInt, Bit, Decimal, Money, Float, Real, DateTime, NVarChar, NVarCharMax, Guid, VarBinary, VarBinaryMax }

    internal sealed class ResultColumn
    {
        public string Name;
        public ColKind Kind;
        public byte Precision = 38, Scale;
    }

    /// <summary>Builds the token stream of one response.</summary>
    internal sealed class TdsWriter
    {
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
        public static readonly DateTime Base1900 = new DateTime(1900, 1, 1);
        private readonly MemoryStream ms = new MemoryStream();

        public byte[] ToArray() { return ms.ToArray(); }
        public int Length { get { return (int)ms.Length; } }
        public void Byte(byte b) { ms.WriteByte(b); }
        public void Bytes(byte[] b) { ms.Write(b, 0, b.Length); }
        public void UShort(int v) { Byte((byte)v); Byte((byte)(v >> 8)); }
        public void Int(int v) { Bytes(BitConverter.GetBytes(v)); }
        public void Long(long v) { Bytes(BitConverter.GetBytes(v)); }
        public void BVarChar(string s) { s = s ?? ""; Byte((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void USVarChar(string s) { s = s ?? ""; UShort(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

        private void Token(byte token, Action<TdsWriter> body)
        {
            var inner = new TdsWriter();
            body(inner);
            var b = inner.ToArray();
            Byte(token); UShort(b.Length); Bytes(b);
        }

        public void EnvChange(byte type, string newValue, string oldValue)
        {
            Token(0xE3, w => { w.Byte(type); w.BVarChar(newValue); w.BVarChar(oldValue); });
        }

        public void EnvChangeBytes(byte type, byte[] newValue, byte[] oldValue)
        {
            Token(0xE3, w =>
            {
                w.Byte(type);
                w.Byte((byte)newValue.Length); w.Bytes(newValue);
                w.Byte((byte)oldValue.Length); w.Bytes(oldValue);
            });
        }

        /// <summary>
        /// The server reports a fixed product name and a fixed build number no matter where it
        /// runs. A real SQL Server reports its own version here.
        /// </summary>
        public void LoginAck()
        {
            Token(0xAD, w =>
            {
                w.Byte(1);
                w.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 });
                w.BVarChar("Microsoft SQL Server");
                w.Bytes(new byte[] { 11, 0, 0x0B, 0xB8 });
            });
        }

        public void Info(int number, string message) { Message(0xAB, number, 0, message); }
        public void Error(int number, byte cls, string message) { Message(0xAA, number, cls, message); }

        private void Message(byte token, int number, byte cls, string message)
        {
            Token(token, w =>
            {
                // State and line number are always 1, and the procedure name is always empty. SQL
                // Server reports the actual state, the procedure that raised the message and the
                // line in the batch.
                w.Int(number); w.Byte(1); w.Byte(cls);
                w.USVarChar(message); w.BVarChar("SPMSQL"); w.BVarChar(""); w.Int(1);
            });
        }

        public const int DoneMore = 0x1, DoneError = 0x2, DoneCount = 0x10, DoneAttn = 0x20;
        public void Done(byte token, int status, int curCmd, long rows)
        {
            Byte(token); UShort(status); UShort(curCmd); Long(rows);
        }

        public void ReturnStatus(int value) { Byte(0x79); Int(value); }

        public void ReturnValue(int ordinal, string name, ColKind kind, byte scale, object value)
        {
            var col = new ResultColumn { Name = name, Kind = kind, Scale = scale };
            value = Types.Values(new List<ResultColumn> { col }, new[] { value })[0];
            Byte(0xAC); UShort(ordinal); BVarChar(name); Byte(0x01); Int(0); UShort(0);
            TypeInfo(col); Value(col, value);
        }

        public void ColMetadata(IList<ResultColumn> cols)
        {
            Byte(0x81); UShort(cols.Count);
            foreach (var c in cols)
            {
                // Every column is flagged nullable, with user type 0. SQL Server clears the
                // nullable flag for NOT NULL columns and sets the identity flag for identity
                // columns.
                Int(0); UShort(0x0001 | 0x0008); // nullable, updatable-unknown
                TypeInfo(c);
                BVarChar(c.Name);
            }
        }

        private void TypeInfo(ResultColumn c)
        {
            switch (c.Kind)
            {
                case ColKind.Int: Byte(TdsType.IntN); Byte(4); break;
                case ColKind.BigInt: Byte(TdsType.IntN); Byte(8); break;
                case ColKind.SmallInt: Byte(TdsType.IntN); Byte(2); break;
                case ColKind.TinyInt: Byte(TdsType.IntN); Byte(1); break;
                case ColKind.Bit: Byte(TdsType.BitN); Byte(1); break;
                case ColKind.Decimal: Byte(TdsType.DecimalN); Byte(17); Byte(c.Precision); Byte(c.Scale); break;
                // Money columns are sent as 8-byte money. That includes those mapped from
                // smallmoney, which SQL Server sends as 4-byte money values.
                case ColKind.Money: Byte(TdsType.MoneyN); Byte(8); break;
                case ColKind.Float: Byte(TdsType.FltN); Byte(8); break;
                case ColKind.Real: Byte(TdsType.FltN); Byte(4); break;
                // Every date and time column goes out as the 8-byte legacy datetime. Results of
                // type date, time, datetime2 or datetimeoffset therefore lose range, fractional
                // precision and offset. Under TDS 7.4, SQL Server describes these columns with
                // their own date and time types.
                case ColKind.DateTime: Byte(TdsType.DateTimeN); Byte(8); break;
                case ColKind.Guid: Byte(TdsType.GuidN); Byte(16); break;
                // Every string column is described as nvarchar of 8000 bytes with one fixed
                // collation. This holds whatever its declared length, collation or single-byte
                // type. SQL Server reports each column's declared type, length and collation.
                case ColKind.NVarChar: Byte(TdsType.NVarChar); UShort(8000); Bytes(Collation); break;
                case ColKind.NVarCharMax: Byte(TdsType.NVarChar); UShort(0xFFFF); Bytes(Collation); break;
                case ColKind.VarBinary: Byte(TdsType.BigVarBinary); UShort(8000); break;
                case ColKind.VarBinaryMax: Byte(TdsType.BigVarBinary); UShort(0xFFFF); break;
            }
        }

        public void Row(IList<ResultColumn> cols, object[] values)
        {
            Byte(0xD1);
            for (int i = 0; i < cols.Count; i++) Value(cols[i], values[i]);
        }

        private void Plp(byte[] data)
        {
            if (data == null) { Long(-1); return; }
            Long(data.Length);
            if (data.Length > 0) { Int(data.Length); Bytes(data); }
            Int(0);
        }

        private void Value(ResultColumn c, object v)
        {
            bool isNull = v == null || v is DBNull;
            switch (c.Kind)
            {
                case ColKind.Int: case ColKind.BigInt: case ColKind.SmallInt: case ColKind.TinyInt:
                    {
                        if (isNull) { Byte(0); return; }
                        long n = Convert.ToInt64(v);
                        if (c.Kind == ColKind.Int) { Byte(4); Int((int)n); }
                        else if (c.Kind == ColKind.BigInt) { Byte(8); Long(n); }
                        else if (c.Kind == ColKind.SmallInt) { Byte(2); UShort((int)n); }
                        else { Byte(1); Byte((byte)n); }
                        return;
                    }
                case ColKind.Bit:
                    if (isNull) { Byte(0); return; }
                    Byte(1); Byte((byte)(Convert.ToBoolean(v) ? 1 : 0)); return;
                case ColKind.Decimal:
                    {
                        if (isNull) { Byte(0); return; }
                        decimal d = Math.Round(Convert.ToDecimal(v), c.Scale, MidpointRounding.AwayFromZero);
                        BigInteger m = new BigInteger(d * Pow10(c.Scale));
                        Byte(17); Byte((byte)(m.Sign < 0 ? 0 : 1));
                        var raw = BigInteger.Abs(m).ToByteArray();
                        var buf = new byte[16];
                        Array.Copy(raw, buf, Math.Min(raw.Length, 16));
                        Bytes(buf);
                        return;
                    }
                case ColKind.Money:
                    {
                        if (isNull) { Byte(0); return; }
                        long m = (long)Math.Round(Convert.ToDecimal(v) * 10000m);
                        Byte(8); Int((int)(m >> 32)); Int((int)(m & 0xFFFFFFFF));
                        return;
                    }
                case ColKind.Float:
                    if (isNull) { Byte(0); return; }
                    Byte(8); Bytes(BitConverter.GetBytes(Convert.ToDouble(v))); return;
                case ColKind.Real:
                    if (isNull) { Byte(0); return; }
                    Byte(4); Bytes(BitConverter.GetBytes(Convert.ToSingle(v))); return;
                case ColKind.DateTime:
                    {
                        if (isNull) { Byte(0); return; }
                        DateTime dt = (DateTime)v;
                        int days = (int)(dt.Date - Base1900).TotalDays;
                        long ticks = (long)Math.Round((dt - dt.Date).TotalMilliseconds * 0.3);
                        if (ticks >= 25920000) ticks = 25919999;
                        Byte(8); Int(days); Int((int)ticks);
                        return;
                    }
                case ColKind.Guid:
                    if (isNull) { Byte(0); return; }
                    Byte(16); Bytes(((Guid)v).ToByteArray()); return;
                case ColKind.NVarChar:
                    {
                        if (isNull) { UShort(0xFFFF); return; }
                        var b = Encoding.Unicode.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture));
                        UShort(b.Length); Bytes(b); return;
                    }
                case ColKind.NVarCharMax:
                    Plp(isNull ? null : Encoding.Unicode.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture))); return;
                case ColKind.VarBinary:
                    {
                        if (isNull) { UShort(0xFFFF); return; }
                        var b = (byte[])v; UShort(b.Length); Bytes(b); return;
                    }
                case ColKind.VarBinaryMax:
                    Plp(isNull ? null : (byte[])v); return;
            }
        }

        private static decimal Pow10(int n) { decimal r = 1; for (int i = 0; i < n; i++) r *= 10; return r; }
    }

    /// <summary>Reads the values of an incoming request (LOGIN7, batch, RPC).</summary>
    internal sealed class TdsReader
    {
        private readonly byte[] buf;
        public int Pos;
        public TdsReader(byte[] data) { buf = data; }
        public bool Eof { get { return Pos >= buf.Length; } }
        public byte Peek() { return buf[Pos]; }
        public byte Byte() { return buf[Pos++]; }
        public int UShort() { int v = buf[Pos] | (buf[Pos + 1] << 8); Pos += 2; return v; }
        public int Int() { int v = BitConverter.ToInt32(buf, Pos); Pos += 4; return v; }
        public long Long() { long v = BitConverter.ToInt64(buf, Pos); Pos += 8; return v; }
        public byte[] Bytes(int n) { var b = new byte[n]; Array.Copy(buf, Pos, b, 0, n); Pos += n; return b; }
        public string Unicode(int chars) { var s = Encoding.Unicode.GetString(buf, Pos, chars * 2); Pos += chars * 2; return s; }
        public string BVarChar() { return Unicode(Byte()); }
        public string UnicodeAt(int offset, int chars) { return Encoding.Unicode.GetString(buf, offset, chars * 2); }
        public string Rest() { return Encoding.Unicode.GetString(buf, Pos, buf.Length - Pos); }

        public void SkipAllHeaders()
        {
            if (buf.Length - Pos < 4) return;
            int total = BitConverter.ToInt32(buf, Pos);
            if (total >= 4 && total <= buf.Length - Pos) Pos += total;
        }

        private byte[] ReadPlp()
        {
            long total = Long();
            if (total == -1) return null;
            var ms = new MemoryStream();
            while (true)
            {
                int chunk = Int();
                if (chunk == 0) break;
                ms.Write(buf, Pos, chunk); Pos += chunk;
            }
            return ms.ToArray();
        }

        /// <summary>Reads a TYPE_INFO and the value that follows it (RPC parameters). Returns a CLR value or DBNull.</summary>
        /// <summary>Column kind (and scale) of the last value read by TypedValue.</summary>
        public ColKind LastKind;
        public byte LastScale;

        public object TypedValue()
        {
            int at = Pos;
            var v = ReadTypeInfoAndValue();
            LastScale = 0;
            switch (buf[at])
            {
                case TdsType.IntN: LastKind = buf[at + 1] == 8 ? ColKind.BigInt : ColKind.Int; break;
                case TdsType.Int8: LastKind = ColKind.BigInt; break;
                case TdsType.Int1: case TdsType.Int2: case TdsType.Int4: LastKind = ColKind.Int; break;
                case TdsType.Bit: case TdsType.BitN: LastKind = ColKind.Bit; break;
                case TdsType.DecimalN: case TdsType.NumericN: LastKind = ColKind.Decimal; LastScale = buf[at + 3]; break;
                case TdsType.Money: case TdsType.Money4: case TdsType.MoneyN: LastKind = ColKind.Money; break;
                case TdsType.Flt4: case TdsType.Flt8: case TdsType.FltN: LastKind = ColKind.Float; break;
                case TdsType.DateTime: case TdsType.DateTime4: case TdsType.DateTimeN: case TdsType.DateN: case TdsType.DateTime2N: case TdsType.DateTimeOffsetN: LastKind = ColKind.DateTime; break;
                case TdsType.GuidN: LastKind = ColKind.Guid; break;
                case TdsType.BigVarBinary: case TdsType.BigBinary: case TdsType.VarBinary: case TdsType.Binary: case TdsType.Image: LastKind = ColKind.VarBinaryMax; break;
                default: LastKind = ColKind.NVarCharMax; break;
            }
            return v;
        }

        private object ReadTypeInfoAndValue()
        {
            byte type = Byte();
            switch (type)
            {
                case TdsType.Int1: return (long)Byte();
                case TdsType.Bit: return (long)Byte();
                case TdsType.Int2: return (long)(short)UShort();
                case TdsType.Int4: return (long)Int();
                case TdsType.Int8: return Long();
                case TdsType.Flt4: return (double)BitConverter.ToSingle(Bytes(4), 0);
                case TdsType.Flt8: return BitConverter.ToDouble(Bytes(8), 0);
                case TdsType.Money: { long hi = Int(); long lo = (uint)Int(); return ((hi << 32) | lo) / 10000m; }
                case TdsType.Money4: return Int() / 10000m;
                case TdsType.DateTime: { int d = Int(); int t = Int(); return Base(d, t); }
                case TdsType.DateTime4: { int d = UShort(); int m = UShort(); return new DateTime(1900, 1, 1).AddDays(d).AddMinutes(m); }
                case TdsType.IntN:
                    {
                        Byte(); int len = Byte();
                        switch (len) { case 0: return DBNull.Value; case 1: return (long)Byte(); case 2: return (long)(short)UShort(); case 4: return (long)Int(); default: return Long(); }
                    }
                case TdsType.BitN: { Byte(); int len = Byte(); if (len == 0) return DBNull.Value; return (long)Byte(); }
                case TdsType.FltN:
                    {
                        Byte(); int len = Byte();
                        if (len == 0) return DBNull.Value;
                        if (len == 4) return (double)BitConverter.ToSingle(Bytes(4), 0);
                        return BitConverter.ToDouble(Bytes(8), 0);
                    }
                case TdsType.MoneyN:
                    {
                        Byte(); int len = Byte();
                        if (len == 0) return DBNull.Value;
                        if (len == 4) return Int() / 10000m;
                        long hi = Int(); long lo = (uint)Int(); return ((hi << 32) | lo) / 10000m;
                    }
                case TdsType.DecimalN: case TdsType.NumericN:
                    {
                        Byte(); Byte(); int scale = Byte(); int len = Byte();
                        if (len == 0) return DBNull.Value;
                        int sign = Byte();
                        var mant = Bytes(len - 1);
                        var ext = new byte[mant.Length + 1]; Array.Copy(mant, ext, mant.Length);
                        var bi = new BigInteger(ext);
                        decimal d = (decimal)bi;
                        for (int i = 0; i < scale; i++) d /= 10m;
                        return sign == 0 ? -d : d;
                    }
                case TdsType.DateTimeN:
                    {
                        Byte(); int len = Byte();
                        if (len == 0) return DBNull.Value;
                        if (len == 4) { int d = UShort(); int m = UShort(); return new DateTime(1900, 1, 1).AddDays(d).AddMinutes(m); }
                        int dd = Int(); int tt = Int(); return Base(dd, tt);
                    }
                case TdsType.DateN:
                    {
                        int len = Byte(); if (len == 0) return DBNull.Value;
                        return new DateTime(1, 1, 1).AddDays(Days3());
                    }
                case TdsType.TimeN: case TdsType.DateTime2N: case TdsType.DateTimeOffsetN:
                    {
                        int scale = Byte(); int len = Byte();
                        if (len == 0) return DBNull.Value;
                        int tlen = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                        var tb = Bytes(tlen); long t = 0;
                        for (int i = tlen - 1; i >= 0; i--) t = (t << 8) | tb[i];
                        for (int i = scale; i < 7; i++) t *= 10;
                        if (type == TdsType.TimeN) return new DateTime(1900, 1, 1).AddTicks(t);
                        var dt = new DateTime(1, 1, 1).AddDays(Days3()).AddTicks(t);
                        // A datetimeoffset parameter becomes a plain DateTime: the offset is added
                        // to the time and then dropped. SQL Server keeps the offset as part of the
                        // value.
                        if (type == TdsType.DateTimeOffsetN) { short off = (short)UShort(); dt = dt.AddMinutes(off); }
                        return dt;
                    }
                case TdsType.GuidN:
                    {
                        Byte(); int len = Byte(); if (len == 0) return DBNull.Value;
                        return new Guid(Bytes(16));
                    }
                case TdsType.NVarChar: case TdsType.NChar: case TdsType.VarChar: case TdsType.Char:
                    {
                        int max = UShort(); Bytes(5);
                        bool unicode = type == TdsType.NVarChar || type == TdsType.NChar;
                        byte[] data;
                        if (max == 0xFFFF) data = ReadPlp();
                        else { int len = UShort(); data = len == 0xFFFF ? null : Bytes(len); }
                        if (data == null) return DBNull.Value;
                        // varchar and char parameters are always decoded as code page 1252. The
                        // five collation bytes skipped above are not consulted, whereas SQL Server
                        // decodes by the collation sent with the parameter.
                        return unicode ? Encoding.Unicode.GetString(data) : Encoding.GetEncoding(1252).GetString(data);
                    }
                case TdsType.BigVarBinary: case TdsType.BigBinary:
                    {
                        int max = UShort();
                        byte[] data;
                        if (max == 0xFFFF) data = ReadPlp();
                        else { int len = UShort(); data = len == 0xFFFF ? null : Bytes(len); }
                        return (object)data ?? DBNull.Value;
                    }
                case TdsType.VarBinary: case TdsType.Binary: case TdsType.VarCharOld: case TdsType.CharOld:
                    {
                        Byte(); int len = Byte();
                        if (len == 0xFF) return DBNull.Value;
                        var data = Bytes(len);
                        if (type == TdsType.VarCharOld || type == TdsType.CharOld) return Encoding.GetEncoding(1252).GetString(data);
                        return data;
                    }
                case TdsType.NText: case TdsType.Text: case TdsType.Image:
                    {
                        Int();
                        if (type != TdsType.Image) Bytes(5);
                        int tables = Byte();
                        for (int i = 0; i < tables; i++) Unicode(UShort());
                        int len = Int();
                        if (len == -1) return DBNull.Value;
                        var data = Bytes(len);
                        if (type == TdsType.NText) return Encoding.Unicode.GetString(data);
                        if (type == TdsType.Text) return Encoding.GetEncoding(1252).GetString(data);
                        return data;
                    }
                case TdsType.Xml:
                    {
                        int schema = Byte();
                        if (schema != 0) { BVarChar(); BVarChar(); Unicode(UShort()); }
                        var data = ReadPlp();
                        if (data == null) return DBNull.Value;
                        return Encoding.Unicode.GetString(data);
                    }
                default:
                    // sql_variant parameters land here and fail with error 8009. SQL Server
                    // accepts sql_variant parameters.
                    throw new SqlError(8009, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" + type.ToString("X2") + " is not supported.");
            }
        }

        private int Days3() { var b = Bytes(3); return b[0] | (b[1] << 8) | (b[2] << 16); }
        private static DateTime Base(int days, int ticks300) { return new DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks300 / 0.3)); }
    }

    /// <summary>An error sent back to the client as an ERROR token (it becomes a SqlException).</summary>
    public sealed class SqlError : Exception
    {
        public readonly int Number;
        public readonly byte Class;
        public SqlError(int number, string message, byte cls = 16) : base(message) { Number = number; Class = cls; }
    }
}
