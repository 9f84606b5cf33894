// Stand-in for Microsoft SQL Server: the TDS 7.4 wire format (packets, tokens, data types) as System.Data.SqlClient speaks it.
using System.Buffers.Binary;
using System.Globalization;
using System.Numerics;
using System.Text;

namespace SqlServer;

/// <summary>T-SQL data type of a result column or parameter, as the client is told of it.</summary>
enum Kind { Int, BigInt, SmallInt, TinyInt, Bit, DateTime, Guid, Decimal, Money, Float, Real, NVarChar, VarBinary, Binary, RowVersion }

sealed class ColType
{
    public Kind Kind;
    public int Length;          // characters (strings) or bytes (binary); -1 = MAX
    public byte Precision = 18, Scale;
    public bool IsText => Kind == Kind.NVarChar;

    public ColType(Kind k, int len = 0, byte prec = 18, byte scale = 0) { Kind = k; Length = len; Precision = prec; Scale = scale; }

    public static readonly ColType IntT = new(Kind.Int), BigIntT = new(Kind.BigInt), NVarCharMax = new(Kind.NVarChar, -1),
        Identity = new(Kind.Decimal, 0, 38, 0), DateTimeT = new(Kind.DateTime), FloatT = new(Kind.Float), VarBinaryMax = new(Kind.VarBinary, -1);

    /// <summary>Reads a declared T-SQL type such as NVARCHAR(50), DECIMAL(18,2) or BIGINT; null if it is no known type.</summary>
    public static ColType Parse(string decl)
    {
        if (string.IsNullOrWhiteSpace(decl)) return null;
        string d = decl.Trim().ToUpperInvariant();
        string name = d, args = null;
        int p = d.IndexOf('(');
        if (p >= 0) { name = d[..p].Trim(); args = d[(p + 1)..].TrimEnd(')', ' '); }
        name = name.Trim('"', '[', ']');
        int n = -2;
        string[] parts = args?.Split(',') ?? Array.Empty<string>();
        if (parts.Length > 0) n = parts[0].Trim() == "MAX" ? -1 : int.TryParse(parts[0].Trim(), out var v) ? v : -1;
        switch (name)
        {
            case "INT": return new ColType(Kind.Int);
            // INTEGER gives BIGINT here, unlike SQL Server, where INTEGER is a synonym for the
            // four-byte INT.
            case "INTEGER": case "BIGINT": return new ColType(Kind.BigInt);
            case "SMALLINT": return new ColType(Kind.SmallInt);
            case "TINYINT": return new ColType(Kind.TinyInt);
            // BOOLEAN is accepted here as BIT, and DOUBLE further down as FLOAT, though SQL Server
            // knows neither as a type name and rejects them.
            case "BIT": case "BOOLEAN": return new ColType(Kind.Bit);
            // These date and time types all become the one datetime type, sent as days since 1900
            // plus 1/300-second ticks. SQL Server keeps date, datetime2, datetimeoffset and
            // smalldatetime as distinct types, each with its own range and precision.
            case "DATETIME": case "SMALLDATETIME": case "DATETIME2": case "DATE": case "DATETIMEOFFSET": return new ColType(Kind.DateTime);
            case "UNIQUEIDENTIFIER": return new ColType(Kind.Guid);
            case "DECIMAL": case "NUMERIC":
                byte pr = (byte)(n > 0 ? Math.Min(n, 38) : 18);
                byte sc = (byte)(parts.Length > 1 && int.TryParse(parts[1].Trim(), out var s) ? s : 0);
                return new ColType(Kind.Decimal, 0, pr, sc);
            // SMALLMONEY becomes MONEY and is sent in eight bytes. SQL Server has a distinct
            // four-byte smallmoney type.
            case "MONEY": case "SMALLMONEY": return new ColType(Kind.Money, 0, 19, 4);
            case "FLOAT": case "DOUBLE": return new ColType(Kind.Float);
            case "REAL": return new ColType(Kind.Real);
            // Non-Unicode and fixed-length character types, and TIME, all become NVARCHAR. Values
            // are sent as UTF-16 variable-length text with no padding to the declared length. SQL
            // Server keeps varchar, char and nchar as their own types and has a real time type.
            case "NVARCHAR": case "VARCHAR": case "NCHAR": case "CHAR": case "SYSNAME": case "TIME":
                return new ColType(Kind.NVarChar, n == -2 ? (name == "SYSNAME" ? 128 : 4000) : n > 4000 ? -1 : n);
            // TEXT and XML become nvarchar(max) here. SQL Server sends text with its own type and
            // xml with the xml type.
            case "NTEXT": case "TEXT": case "XML": return new ColType(Kind.NVarChar, -1);
            case "VARBINARY": return new ColType(Kind.VarBinary, n == -2 ? 8000 : n > 8000 ? -1 : n);
            case "BINARY": return new ColType(Kind.Binary, n <= 0 ? 1 : n);
            case "IMAGE": return new ColType(Kind.VarBinary, -1);
            case "ROWVERSION": case "TIMESTAMP": return new ColType(Kind.RowVersion, 8);
            default: return null;
        }
    }
}

/// <summary>Builds the tokens of one response message.</summary>
sealed class TdsWriter
{
    public readonly MemoryStream Ms = new();
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };  // SQL_Latin1_General_CP1_CI_AS
    public static byte[] CollationBytes => Collation;

    public void Byte(int b) => Ms.WriteByte((byte)b);
    public void Bytes(ReadOnlySpan<byte> b) => Ms.Write(b);
    public void UShort(int v) { Span<byte> b = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(b, (ushort)v); Ms.Write(b); }
    public void Int(int v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(b, v); Ms.Write(b); }
    public void UInt(uint v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteUInt32LittleEndian(b, v); Ms.Write(b); }
    public void Long(long v) { Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(b, v); Ms.Write(b); }
    public void Ucs2(string s) => Bytes(Encoding.Unicode.GetBytes(s ?? ""));
    public void BVarChar(string s) { s ??= ""; Byte(s.Length); Ucs2(s); }
    public void USVarChar(string s) { s ??= ""; UShort(s.Length); Ucs2(s); }

    // ---- tokens ----
    public void EnvChange(byte type, string newV, string oldV)
    {
        var nb = Encoding.Unicode.GetBytes(newV ?? ""); var ob = Encoding.Unicode.GetBytes(oldV ?? "");
        Byte(0xE3); UShort(3 + nb.Length + ob.Length); Byte(type);
        Byte((newV ?? "").Length); Bytes(nb); Byte((oldV ?? "").Length); Bytes(ob);
    }
    public void EnvChangeBin(byte type, byte[] newV, byte[] oldV)
    {
        newV ??= Array.Empty<byte>(); oldV ??= Array.Empty<byte>();
        Byte(0xE3); UShort(3 + newV.Length + oldV.Length); Byte(type);
        Byte(newV.Length); Bytes(newV); Byte(oldV.Length); Bytes(oldV);
    }
    public void Message(bool error, int number, byte cls, string text, int line = 1)
    {
        // The server name is a fixed string, the state byte is always 1 and the procedure name is
        // empty. SQL Server sends its own server name and the actual state and procedure of the
        // message.
        text ??= ""; const string server = "SQLSTANDIN";
        int len = 4 + 1 + 1 + 2 + text.Length * 2 + 1 + server.Length * 2 + 1 + 4;
        Byte(error ? 0xAA : 0xAB); UShort(len); Int(number); Byte(1); Byte(cls);
        USVarChar(text); BVarChar(server); BVarChar(""); Int(line);
    }
    public void LoginAck()
    {
        const string prog = "Microsoft SQL Server";
        Byte(0xAD); UShort(1 + 4 + 1 + prog.Length * 2 + 4);
        Byte(1); Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 }); BVarChar(prog); Bytes(new byte[] { 11, 0, 0x0C, 0x38 });
    }
    public const int DoneMore = 0x1, DoneError = 0x2, DoneCount = 0x10, DoneAttn = 0x20;
    public void Done(int status, int curCmd, long count, byte token = 0xFD) { Byte(token); UShort(status); UShort(curCmd); Long(count); }
    public void ReturnStatus(int v) { Byte(0x79); Int(v); }

    public void ColMetadata(IList<Column> cols)
    {
        Byte(0x81); UShort(cols.Count);
        foreach (var c in cols)
        {
            UInt(c.Type.Kind == Kind.RowVersion ? 80u : 0u);
            int flags = (c.NotNull ? 0 : 0x01) | 0x08;       // nullable, updateability unknown
            if (c.Identity) flags |= 0x10;
            UShort(flags);
            TypeInfo(c.Type);
            BVarChar(c.Name);
        }
    }

    /// <summary>TABNAME and COLINFO: the base table and key of each column, for CommandBehavior.KeyInfo.</summary>
    public void BrowseInfo(IList<Column> cols)
    {
        var tables = cols.Where(c => c.BaseTable != null).Select(c => c.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList();
        var tn = new TdsWriter();
        foreach (var t in tables) { tn.Byte(1); tn.USVarChar(t); }
        Byte(0xA4); UShort((int)tn.Ms.Length); Bytes(tn.Ms.ToArray());
        var ci = new TdsWriter();
        for (int i = 0; i < cols.Count; i++)
        {
            var c = cols[i];
            int tno = c.BaseTable == null ? 0 : tables.FindIndex(t => t.Equals(c.BaseTable, StringComparison.OrdinalIgnoreCase)) + 1;
            bool diff = c.BaseColumn != null && c.BaseColumn != c.Name;
            ci.Byte(i + 1); ci.Byte(tno); ci.Byte((tno == 0 ? 0x04 : 0) | (c.Key ? 0x08 : 0) | (diff ? 0x20 : 0));
            if (diff) ci.BVarChar(c.BaseColumn);
        }
        Byte(0xA5); UShort((int)ci.Ms.Length); Bytes(ci.Ms.ToArray());
    }

    public void TypeInfo(ColType t)
    {
        switch (t.Kind)
        {
            case Kind.Int: Byte(0x26); Byte(4); break;
            case Kind.BigInt: Byte(0x26); Byte(8); break;
            case Kind.SmallInt: Byte(0x26); Byte(2); break;
            case Kind.TinyInt: Byte(0x26); Byte(1); break;
            case Kind.Bit: Byte(0x68); Byte(1); break;
            case Kind.DateTime: Byte(0x6F); Byte(8); break;
            case Kind.Guid: Byte(0x24); Byte(16); break;
            // Every decimal column declares the maximum length of 17 bytes whatever its precision.
            // SQL Server declares 5, 9, 13 or 17 bytes according to the precision.
            case Kind.Decimal: Byte(0x6A); Byte(17); Byte(t.Precision); Byte(t.Scale); break;
            case Kind.Money: Byte(0x6E); Byte(8); break;
            case Kind.Float: Byte(0x6D); Byte(8); break;
            case Kind.Real: Byte(0x6D); Byte(4); break;
            // Every text column carries the one fixed collation. SQL Server sends the collation of
            // each column.
            case Kind.NVarChar: Byte(0xE7); UShort(t.Length < 0 || t.Length > 4000 ? 0xFFFF : Math.Max(t.Length, 1) * 2); Bytes(Collation); break;
            case Kind.VarBinary: Byte(0xA5); UShort(t.Length < 0 || t.Length > 8000 ? 0xFFFF : Math.Max(t.Length, 1)); break;
            case Kind.Binary: Byte(0xAD); UShort(t.Length); break;
            case Kind.RowVersion: Byte(0xAD); UShort(8); break;
        }
    }

    public void Row(IList<Column> cols, object[] row)
    {
        Byte(0xD1);
        for (int i = 0; i < cols.Count; i++) Value(cols[i].Type, row[i], cols[i].NotNull);
    }

    /// <summary>Whether v gives a value (not NULL) of the type.</summary>
    public static bool HasValue(ColType t, object v) => t.Kind switch
    {
        Kind.Int or Kind.BigInt or Kind.SmallInt or Kind.TinyInt => Conv.ToLong(v) != null,
        Kind.Bit => Conv.ToBool(v) != null,
        Kind.DateTime => Conv.ToDate(v) != null,
        Kind.Decimal or Kind.Money => Conv.ToDecimal(v) != null,
        Kind.Float or Kind.Real => Conv.ToDouble(v) != null,
        Kind.Guid => Conv.ToGuid(v) != null,
        _ => v != null,
    };

    /// <summary>Writes one value (as SQLite holds it: long, double, string, byte[] or null) in the column's type; a NOT NULL column of a fixed-size type is read by the client without the length byte.</summary>
    public void Value(ColType t, object v, bool notNull = false)
    {
        void Len(int n) { if (!notNull) Byte(n); }
        switch (t.Kind)
        {
            case Kind.Int: case Kind.BigInt: case Kind.SmallInt: case Kind.TinyInt:
            {
                long? l = Conv.ToLong(v);
                int size = t.Kind switch { Kind.Int => 4, Kind.BigInt => 8, Kind.SmallInt => 2, _ => 1 };
                if (l == null) { Byte(0); break; }
                Len(size);
                if (size == 8) Long(l.Value); else if (size == 4) Int((int)l.Value); else if (size == 2) UShort((int)l.Value); else Byte((int)l.Value);
                break;
            }
            case Kind.Bit:
            {
                bool? b = Conv.ToBool(v);
                if (b == null) Byte(0); else { Len(1); Byte(b.Value ? 1 : 0); }
                break;
            }
            case Kind.DateTime:
            {
                DateTime? d = Conv.ToDate(v);
                if (d == null) { Byte(0); break; }
                var dt = d.Value;
                int days = (int)(dt.Date - new DateTime(1900, 1, 1)).TotalDays;
                long ticks = (long)Math.Round((dt - dt.Date).Ticks / 10000.0 * 0.3);
                if (ticks >= 25920000) { days++; ticks = 0; }
                Len(8); Int(days); UInt((uint)ticks);
                break;
            }
            case Kind.Guid:
            {
                Guid? g = Conv.ToGuid(v);
                if (g == null) Byte(0); else { Byte(16); Bytes(g.Value.ToByteArray()); }
                break;
            }
            case Kind.Decimal:
            {
                decimal? m = Conv.ToDecimal(v);
                if (m == null) { Byte(0); break; }
                decimal r = Math.Round(m.Value, Math.Min((int)t.Scale, 28), MidpointRounding.AwayFromZero);
                int[] bits = decimal.GetBits(Math.Abs(r));
                BigInteger bi = (BigInteger)(uint)bits[0] | ((BigInteger)(uint)bits[1] << 32) | ((BigInteger)(uint)bits[2] << 64);
                int e = (bits[3] >> 16) & 0xFF;
                bi = t.Scale >= e ? bi * BigInteger.Pow(10, t.Scale - e) : bi / BigInteger.Pow(10, e - t.Scale);
                byte[] mag = bi.ToByteArray(isUnsigned: true, isBigEndian: false);
                // Each decimal value is written as 17 bytes (sign plus a 16-byte magnitude)
                // regardless of precision. SQL Server writes only as many bytes as the precision
                // needs.
                Byte(17); Byte(r < 0 ? 0 : 1);
                var buf = new byte[16]; Array.Copy(mag, buf, Math.Min(16, mag.Length)); Bytes(buf);
                break;
            }
            case Kind.Money:
            {
                decimal? m = Conv.ToDecimal(v);
                if (m == null) { Byte(0); break; }
                long x = (long)Math.Round(m.Value * 10000m);
                Len(8); Int((int)(x >> 32)); UInt((uint)(x & 0xFFFFFFFF));
                break;
            }
            case Kind.Float: case Kind.Real:
            {
                double? f = Conv.ToDouble(v);
                if (f == null) { Byte(0); break; }
                if (t.Kind == Kind.Real) { Len(4); Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteSingleLittleEndian(b, (float)f.Value); Bytes(b); }
                else { Len(8); Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteDoubleLittleEndian(b, f.Value); Bytes(b); }
                break;
            }
            case Kind.NVarChar:
            {
                string s = Conv.ToText(v);
                byte[] b = s == null ? null : Encoding.Unicode.GetBytes(s);
                if (t.Length < 0 || t.Length > 4000) Plp(b);
                else if (b == null) UShort(0xFFFF);
                else { UShort(b.Length); Bytes(b); }
                break;
            }
            case Kind.VarBinary: case Kind.Binary: case Kind.RowVersion:
            {
                byte[] b = Conv.ToBytes(v);
                if (t.Kind == Kind.RowVersion && b != null && b.Length != 8) { var x = new byte[8]; Array.Copy(b, 0, x, Math.Max(0, 8 - b.Length), Math.Min(8, b.Length)); b = x; }
                if (t.Kind == Kind.VarBinary && (t.Length < 0 || t.Length > 8000)) Plp(b);
                else if (b == null) UShort(0xFFFF);
                else { UShort(b.Length); Bytes(b); }
                break;
            }
        }
    }

    void Plp(byte[] b)
    {
        if (b == null) { Long(-1); return; }
        Long(b.Length);
        if (b.Length > 0) { UInt((uint)b.Length); Bytes(b); }
        UInt(0);
    }
}

/// <summary>A result column: name, T-SQL type, identity flag.</summary>
sealed class Column
{
    public string Name; public ColType Type; public bool Identity;
    public bool NotNull;                                        // the base column is NOT NULL and every value is there: sent as such
    public string BaseTable, BaseColumn; public bool Key;       // browse mode (NO_BROWSETABLE ON): where the column comes from
    public Column(string name, ColType type, bool identity = false) { Name = name; Type = type; Identity = identity; }
}

/// <summary>A typed value the client sent (RPC parameter or bulk-load cell).</summary>
sealed class Param
{
    public string Name; public object Value; public ColType Type; public bool Output;
}

/// <summary>Reads what the client sends: TYPE_INFO and values of RPC parameters and bulk-load rows.</summary>
sealed class TdsReader
{
    readonly byte[] b; public int Pos;
    public TdsReader(byte[] data, int pos = 0) { b = data; Pos = pos; }
    public bool Eof => Pos >= b.Length;
    public byte Byte() => b[Pos++];
    public ushort UShort() { var v = BinaryPrimitives.ReadUInt16LittleEndian(b.AsSpan(Pos)); Pos += 2; return v; }
    public int Int() { var v = BinaryPrimitives.ReadInt32LittleEndian(b.AsSpan(Pos)); Pos += 4; return v; }
    public uint UInt() { var v = BinaryPrimitives.ReadUInt32LittleEndian(b.AsSpan(Pos)); Pos += 4; return v; }
    public long Long() { var v = BinaryPrimitives.ReadInt64LittleEndian(b.AsSpan(Pos)); Pos += 8; return v; }
    public byte[] Bytes(int n) { var r = b.AsSpan(Pos, n).ToArray(); Pos += n; return r; }
    public string Ucs2(int chars) { var s = Encoding.Unicode.GetString(b, Pos, chars * 2); Pos += chars * 2; return s; }
    public string BVarChar() => Ucs2(Byte());
    public string USVarChar() => Ucs2(UShort());
    public void SkipAllHeaders() { if (b.Length - Pos >= 4) { int total = BinaryPrimitives.ReadInt32LittleEndian(b.AsSpan(Pos)); if (total >= 4 && total <= b.Length - Pos) Pos += total; } }

    /// <summary>TYPE_INFO as sent: type byte, length/precision/scale/collation.</summary>
    public sealed class TypeInfo { public byte Type; public int MaxLen; public byte Prec, Scale; public bool Plp, LongLen; public int Cp = 1252; }

    public TypeInfo ReadTypeInfo()
    {
        var ti = new TypeInfo { Type = Byte() };
        switch (ti.Type)
        {
            case 0x1F: case 0x30: case 0x32: case 0x34: case 0x38: case 0x3A: case 0x3B: case 0x3C: case 0x3D: case 0x3E: case 0x7A: case 0x7F:
                ti.MaxLen = ti.Type switch { 0x1F => 0, 0x30 or 0x32 => 1, 0x34 => 2, 0x38 or 0x3A or 0x3B or 0x7A => 4, _ => 8 };
                break;
            case 0x24: case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x2F: case 0x27: case 0x2D: case 0x25:
                ti.MaxLen = Byte(); break;
            case 0x37: case 0x3F: case 0x6A: case 0x6C:
                ti.MaxLen = Byte(); ti.Prec = Byte(); ti.Scale = Byte(); break;
            case 0x28: break;
            case 0x29: case 0x2A: case 0x2B: ti.Scale = Byte(); break;
            case 0xA5: case 0xAD:
                ti.MaxLen = UShort(); ti.Plp = ti.MaxLen == 0xFFFF; break;
            case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                ti.MaxLen = UShort(); ti.Plp = ti.MaxLen == 0xFFFF; ReadCollation(ti); break;
            case 0x22: case 0x23: case 0x63:
                ti.MaxLen = Int(); ti.LongLen = true; if (ti.Type != 0x22) ReadCollation(ti); break;
            case 0xF1:
                ti.Plp = true; if (Byte() != 0) { BVarChar(); BVarChar(); USVarChar(); } break;
            case 0x62: ti.MaxLen = Int(); ti.LongLen = true; break;
            default: throw new NotSupportedException($"TDS type 0x{ti.Type:X2} is not supported");
        }
        return ti;
    }

    void ReadCollation(TypeInfo ti)
    {
        var c = Bytes(5);
        int lcid = c[0] | (c[1] << 8) | ((c[2] & 0x0F) << 16);
        int sortId = c[4];
        // A non-zero sort id always gives code page 1252 here. In SQL Server, a SQL collation's
        // sort id can stand for other code pages.
        try { ti.Cp = sortId != 0 ? 1252 : new CultureInfo(lcid).TextInfo.ANSICodePage; } catch { ti.Cp = 1252; }
    }

    /// <summary>The T-SQL type the client declared, for typing expressions and concatenation.</summary>
    public static ColType TypeOf(TypeInfo ti) => ti.Type switch
    {
        0x30 => new ColType(Kind.TinyInt), 0x34 => new ColType(Kind.SmallInt), 0x38 => ColType.IntT, 0x7F => ColType.BigIntT,
        0x26 => ti.MaxLen switch { 1 => new ColType(Kind.TinyInt), 2 => new ColType(Kind.SmallInt), 4 => ColType.IntT, _ => ColType.BigIntT },
        0x32 or 0x68 => new ColType(Kind.Bit),
        0x3A or 0x3D or 0x6F or 0x28 or 0x2A or 0x2B => ColType.DateTimeT,
        0x24 => new ColType(Kind.Guid),
        0x37 or 0x3F or 0x6A or 0x6C => new ColType(Kind.Decimal, 0, ti.Prec, ti.Scale),
        0x3C or 0x7A or 0x6E => new ColType(Kind.Money, 0, 19, 4),
        0x3B or 0x3E or 0x6D => ti.MaxLen == 4 ? new ColType(Kind.Real) : ColType.FloatT,
        0xA5 or 0x25 or 0x22 => ColType.VarBinaryMax,
        0xAD or 0x2D => new ColType(Kind.Binary, ti.MaxLen),
        _ => ColType.NVarCharMax,
    };

    /// <summary>Reads one value and gives it as SQLite stores it (long, double, string, byte[] or null).</summary>
    public object ReadValue(TypeInfo ti, bool inRow)
    {
        switch (ti.Type)
        {
            case 0x1F: return null;
            case 0x30: return (long)Byte();
            case 0x32: return (long)(Byte() != 0 ? 1 : 0);
            case 0x34: return (long)(short)UShort();
            case 0x38: return (long)Int();
            case 0x7F: return Long();
            case 0x3B: return (double)BitConverter.Int32BitsToSingle(Int());
            case 0x3E: return BitConverter.Int64BitsToDouble(Long());
            case 0x3C: return Money(8);
            case 0x7A: return Money(4);
            case 0x3D: return DateTimeVal(8);
            case 0x3A: return DateTimeVal(4);
        }
        if (ti.Type is 0x24 or 0x26 or 0x68 or 0x6D or 0x6E or 0x6F or 0x37 or 0x3F or 0x6A or 0x6C or 0x28 or 0x29 or 0x2A or 0x2B or 0x2F or 0x27 or 0x2D or 0x25)
        {
            int len = Byte();
            if (len == 0 && ti.Type is not (0x2F or 0x27 or 0x2D or 0x25)) return null;
            switch (ti.Type)
            {
                case 0x24: return new Guid(Bytes(16)).ToString("D").ToUpperInvariant();
                case 0x26: return len switch { 1 => (long)Byte(), 2 => (long)(short)UShort(), 4 => (long)Int(), _ => Long() };
                case 0x68: return (long)(Byte() != 0 ? 1 : 0);
                case 0x6D: return len == 4 ? (double)BitConverter.Int32BitsToSingle(Int()) : BitConverter.Int64BitsToDouble(Long());
                case 0x6E: return Money(len);
                case 0x6F: return DateTimeVal(len);
                case 0x37: case 0x3F: case 0x6A: case 0x6C:
                {
                    bool pos = Byte() == 1;
                    var mag = new BigInteger(Bytes(len - 1), isUnsigned: true, isBigEndian: false);
                    decimal d = (decimal)mag / (decimal)Math.Pow(10, ti.Scale);
                    return Conv.Store(pos ? d : -d);
                }
                case 0x28: return Conv.DateText(new DateTime(1, 1, 1).AddDays(Int3()));
                case 0x29: return Conv.DateText(new DateTime(1, 1, 1) + Time(len, ti.Scale));
                case 0x2A: { var t = Time(len - 3, ti.Scale); return Conv.DateText(new DateTime(1, 1, 1).AddDays(Int3()) + t); }
                case 0x2B: { var t = Time(len - 5, ti.Scale); var d = new DateTime(1, 1, 1).AddDays(Int3()) + t; short off = (short)UShort(); return Conv.DateText(d.AddMinutes(off)); }
                case 0x2F: case 0x27: return Encoding.GetEncoding(ti.Cp).GetString(Bytes(len));
                default: return Bytes(len);
            }
        }
        byte[] raw;
        if (ti.Plp) raw = ReadPlp();
        else if (ti.LongLen)
        {
            if (inRow) { int tp = Byte(); if (tp == 0) return null; Pos += tp + 8; }
            int len = Int(); if (len < 0) return null; raw = Bytes(len);
        }
        else { int len = UShort(); if (len == 0xFFFF) return null; raw = Bytes(len); }
        if (raw == null) return null;
        return ti.Type switch
        {
            0xE7 or 0xEF or 0x63 or 0xF1 => Encoding.Unicode.GetString(raw),
            0xA7 or 0xAF or 0x23 => Encoding.GetEncoding(ti.Cp).GetString(raw),
            _ => raw,
        };
    }

    int Int3() { int v = b[Pos] | (b[Pos + 1] << 8) | (b[Pos + 2] << 16); Pos += 3; return v; }
    TimeSpan Time(int len, int scale) { long v = 0; for (int i = 0; i < len; i++) v |= (long)b[Pos + i] << (8 * i); Pos += len; return TimeSpan.FromTicks(v * (long)Math.Pow(10, 7 - scale)); }
    object Money(int len)
    {
        return Conv.Store(len == 4 ? Int() / 10000m : ((long)Int() << 32 | UInt()) / 10000m);
    }
    object DateTimeVal(int len)
    {
        if (len == 4) { int days = UShort(); int mins = UShort(); return Conv.DateText(new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)); }
        int dd = Int(); uint t = UInt();
        return Conv.DateText(new DateTime(1900, 1, 1).AddDays(dd).AddTicks((long)Math.Round(t * 10000000.0 / 300)));
    }
    byte[] ReadPlp()
    {
        ulong total = (ulong)Long();
        if (total == 0xFFFFFFFFFFFFFFFF) return null;
        var ms = new MemoryStream();
        while (true) { int n = (int)UInt(); if (n == 0) break; ms.Write(b, Pos, n); Pos += n; }
        return ms.ToArray();
    }
}

/// <summary>Conversions between SQLite's stored values and the values the client expects.</summary>
static class Conv
{
    public const string DateFmt = "yyyy-MM-dd HH:mm:ss.fff";
    static readonly string[] DateFormats = {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss",
        "yyyy.MM.dd HH:mm:ss.FFFFFFF", "yyyy.MM.dd HH:mm:ss", "yyyy.MM.dd", "yyyy/MM/dd HH:mm:ss.FFFFFFF", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd", "yyyyMMdd", "yyyyMMdd HH:mm:ss",
        "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy H:mm:ss", "dd/MM/yyyy HH:mm", "dd/MM/yyyy", "d/M/yyyy", "d/M/yyyy H:mm:ss", "dd.MM.yyyy", "dd-MM-yyyy",
        "MMM d yyyy h:mmtt", "MMM  d yyyy h:mmtt", "HH:mm:ss", "HH:mm" };

    public static string DateText(DateTime d) => d.ToString(DateFmt, CultureInfo.InvariantCulture);
    public static object Store(decimal d) => d == Math.Truncate(d) && Math.Abs(d) < long.MaxValue ? (object)(long)d : (double)d;

    public static DateTime? ParseDate(string s, bool dayFirst = false)
    {
        s = s.Trim();
        if (dayFirst && DateTime.TryParseExact(s, new[] { "dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss" }, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out var d0)) return d0;
        if (DateTime.TryParseExact(s, DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out var d)) return d;
        if (DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d)) return d;
        return null;
    }

    public static long? ToLong(object v) => v switch
    {
        null => null, long l => l, double d => (long)d,
        // SQL Server converts an empty or blank string to 0 for the integer types.
        string s when s.Trim().Length == 0 => 0,
        string s => long.TryParse(s.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out var l) ? l : double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var d) ? (long)d : null,
        byte[] b => b.Length == 0 ? 0 : b.Aggregate(0L, (a, x) => (a << 8) | x),
        _ => null,
    };
    public static bool? ToBool(object v) => v switch
    {
        null => null, long l => l != 0, double d => d != 0,
        string s => s.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || (long.TryParse(s.Trim(), out var l) && l != 0),
        _ => null,
    };
    public static double? ToDouble(object v) => v switch
    {
        null => null, long l => l, double d => d,
        string s when s.Trim().Length == 0 => 0,
        string s => double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var d) ? d : null,
        _ => null,
    };
    public static decimal? ToDecimal(object v)
    {
        try
        {
            return v switch
            {
                null => null, long l => l, double d => double.IsFinite(d) ? (decimal)d : null,
                string s => decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var m) ? m : null,
                _ => null,
            };
        }
        catch (OverflowException) { return null; }
    }
    public static DateTime? ToDate(object v) => v switch
    {
        string s => ParseDate(s),
        double d => new DateTime(1900, 1, 1).AddDays(d),
        long l => new DateTime(1900, 1, 1).AddDays(l),
        _ => null,
    };
    public static Guid? ToGuid(object v) => v switch
    {
        string s => Guid.TryParse(s, out var g) ? g : null,
        byte[] b when b.Length == 16 => new Guid(b),
        _ => null,
    };
    public static string ToText(object v) => v switch
    {
        null => null, string s => s, long l => l.ToString(CultureInfo.InvariantCulture),
        double d => d.ToString("R", CultureInfo.InvariantCulture),
        byte[] b => Encoding.UTF8.GetString(b),
        _ => v.ToString(),
    };
    public static byte[] ToBytes(object v) => v switch
    {
        null => null, byte[] b => b,
        long l => BitConverter.GetBytes(l).Reverse().ToArray(),
        string s => Encoding.UTF8.GetBytes(s),
        _ => null,
    };
}
