// Stand-in for Microsoft SQL Server (speaks TDS, hands work to MariaDB): packets, tokens and data types of the TDS protocol.
using System.Buffers.Binary;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>Reads and writes TDS packets (8-byte header, payload) on one client stream.</summary>
sealed class TdsPackets(Stream stream)
{
    public int PacketSize = 4096;

    /// <summary>Reads one whole message (all packets up to end-of-message). Null when the client has gone.</summary>
    public (byte Type, byte Status, byte[] Data)? Read()
    {
        var data = new MemoryStream();
        var header = new byte[8];
        byte type = 0, status = 0;
        bool first = true;
        while (true)
        {
            if (!ReadExactly(header)) return null;
            int len = BinaryPrimitives.ReadUInt16BigEndian(header.AsSpan(2));
            var body = new byte[len - 8];
            if (!ReadExactly(body)) return null;
            if (first) { type = header[0]; status = header[1]; first = false; }
            data.Write(body);
            if ((header[1] & 0x01) != 0) break;
        }
        return (type, status, data.ToArray());
    }

    bool ReadExactly(byte[] buf)
    {
        int got = 0;
        while (got < buf.Length)
        {
            int n;
            try { n = stream.Read(buf, got, buf.Length - got); } catch (IOException) { return false; }
            if (n == 0) return false;
            got += n;
        }
        return true;
    }

    /// <summary>Sends a message, split into packets of the negotiated size.</summary>
    public void Write(byte type, byte[] payload)
    {
        int max = Math.Max(512, PacketSize) - 8, pos = 0;
        byte id = 1;
        do
        {
            int n = Math.Min(max, payload.Length - pos);
            var pkt = new byte[n + 8];
            pkt[0] = type;
            pkt[1] = (byte)(pos + n >= payload.Length ? 1 : 0);
            BinaryPrimitives.WriteUInt16BigEndian(pkt.AsSpan(2), (ushort)(n + 8));
            // Header bytes 4 and 5 (the SPID) and byte 7 (the window) are left zero in every
            // packet sent here, whereas SQL Server puts the session's SPID in bytes 4 and 5 of its
            // packets.
            pkt[6] = id++;
            Array.Copy(payload, pos, pkt, 8, n);
            stream.Write(pkt);
            pos += n;
        } while (pos < payload.Length);
        stream.Flush();
    }
}

/// <summary>The data types the stand-in sends in result sets and output parameters.</summary>
enum Kind { Bit, TinyInt, SmallInt, Int, BigInt, Real, Float, Decimal, Money, DateTime, NVarChar, NVarCharMax, VarBinary, VarBinaryMax, Guid }

sealed record Column(string Name, Kind Kind, byte Scale = 0);

/// <summary>Builds a response: a stream of TDS tokens.</summary>
sealed class TokenWriter
{
    public const ushort DoneMore = 0x01, DoneError = 0x02, DoneCount = 0x10, DoneAttn = 0x20;
    public const byte TokDone = 0xFD, TokDoneProc = 0xFE, TokDoneInProc = 0xFF;
    // SQL_Latin1_General_CP1_CI_AS
    public static readonly byte[] Collation = [0x09, 0x04, 0xD0, 0x00, 0x34];
    static readonly DateTime Epoch1900 = new(1900, 1, 1);

    readonly MemoryStream ms = new();
    int lastDone = -1;
    public bool HasError;

    public void B(byte b) => ms.WriteByte(b);
    public void U16(int v) { Span<byte> s = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(s, (ushort)v); ms.Write(s); }
    public void I32(int v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(s, v); ms.Write(s); }
    public void I64(long v) { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(s, v); ms.Write(s); }
    public void Bytes(byte[] b) => ms.Write(b);
    public void BVarChar(string s) { B((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    /// <summary>The token stream with DONE_MORE cleared on the last DONE token.</summary>
    public byte[] ToArray()
    {
        var a = ms.ToArray();
        if (lastDone >= 0) a[lastDone + 1] &= unchecked((byte)~DoneMore);
        return a;
    }

    public void Done(byte token, ushort status, ushort curCmd, long count)
    {
        lastDone = (int)ms.Position;
        B(token); U16(status | DoneMore); U16(curCmd); I64(count);
    }

    public void EnvChange(byte type, string newValue, string oldValue)
    {
        var nv = Encoding.Unicode.GetBytes(newValue); var ov = Encoding.Unicode.GetBytes(oldValue);
        B(0xE3); U16(3 + nv.Length + ov.Length); B(type);
        B((byte)newValue.Length); Bytes(nv); B((byte)oldValue.Length); Bytes(ov);
    }

    public void EnvChangeBytes(byte type, byte[] newValue, byte[] oldValue)
    {
        B(0xE3); U16(3 + newValue.Length + oldValue.Length); B(type);
        B((byte)newValue.Length); Bytes(newValue); B((byte)oldValue.Length); Bytes(oldValue);
    }

    /// <summary>ERROR (class above 10) or INFO message token, as SQL Server reports them.</summary>
    public void Message(int number, byte state, byte cls, string text, string proc = "", int line = 1)
    {
        if (text.Length > 4000) text = text[..4000];
        const string server = "127.0.0.1";
        B(cls > 10 ? (byte)0xAA : (byte)0xAB);
        U16(4 + 1 + 1 + 2 + text.Length * 2 + 1 + server.Length * 2 + 1 + proc.Length * 2 + 4);
        I32(number); B(state); B(cls); UsVarChar(text); BVarChar(server); BVarChar(proc); I32(line);
        if (cls > 10) HasError = true;
    }

    public void Error(int number, string text, byte cls = 16, byte state = 1) => Message(number, state, cls, text);

    public void ColMetaData(IReadOnlyList<Column> cols)
    {
        B(0x81); U16(cols.Count);
        foreach (var c in cols)
        {
            // Each column is sent as nullable with user type 0, whatever its source, while SQL
            // Server reports each column's real nullability and user type.
            I32(0); U16(0x0001); // user type, flags: nullable
            TypeInfo(c.Kind, c.Scale);
            BVarChar(c.Name.Length > 128 ? c.Name[..128] : c.Name);
        }
    }

    public void TypeInfo(Kind k, byte scale)
    {
        switch (k)
        {
            case Kind.Bit: B(0x68); B(1); break;
            case Kind.TinyInt: B(0x26); B(1); break;
            case Kind.SmallInt: B(0x26); B(2); break;
            case Kind.Int: B(0x26); B(4); break;
            case Kind.BigInt: B(0x26); B(8); break;
            case Kind.Real: B(0x6D); B(4); break;
            case Kind.Float: B(0x6D); B(8); break;
            // Decimal is always declared with precision 38, where SQL Server sends each column's
            // declared precision.
            case Kind.Decimal: B(0x6A); B(17); B(38); B(scale); break;
            case Kind.Money: B(0x6E); B(8); break;
            case Kind.DateTime: B(0x6F); B(8); break;
            // String and binary columns are declared with 8000 bytes and one fixed collation,
            // where SQL Server sends each column's declared length and its own collation.
            case Kind.NVarChar: B(0xE7); U16(8000); Bytes(Collation); break;
            case Kind.NVarCharMax: B(0xE7); U16(0xFFFF); Bytes(Collation); break;
            case Kind.VarBinary: B(0xA5); U16(8000); break;
            case Kind.VarBinaryMax: B(0xA5); U16(0xFFFF); break;
            case Kind.Guid: B(0x24); B(16); break;
        }
    }

    public void Row(IReadOnlyList<Column> cols, object[] values)
    {
        B(0xD1);
        for (int i = 0; i < cols.Count; i++) Value(cols[i].Kind, cols[i].Scale, values[i]);
    }

    /// <summary>Writes one value in the row format of its type (null as that type's null).</summary>
    public void Value(Kind k, byte scale, object v)
    {
        bool isNull = v == null || v is DBNull;
        switch (k)
        {
            case Kind.Bit: if (isNull) B(0); else { B(1); B(Convert.ToBoolean(v) ? (byte)1 : (byte)0); } break;
            case Kind.TinyInt: if (isNull) B(0); else { B(1); B((byte)Convert.ToInt64(v)); } break;
            case Kind.SmallInt: if (isNull) B(0); else { B(2); U16((ushort)Convert.ToInt16(v)); } break;
            case Kind.Int: if (isNull) B(0); else { B(4); I32(Convert.ToInt32(v)); } break;
            case Kind.BigInt: if (isNull) B(0); else { B(8); I64(Convert.ToInt64(v)); } break;
            case Kind.Real: if (isNull) B(0); else { B(4); I32(BitConverter.SingleToInt32Bits(Convert.ToSingle(v))); } break;
            case Kind.Float: if (isNull) B(0); else { B(8); I64(BitConverter.DoubleToInt64Bits(Convert.ToDouble(v))); } break;
            case Kind.Decimal:
                if (isNull) { B(0); break; }
                {
                    var d = Math.Round(Convert.ToDecimal(v), scale);
                    var bits = decimal.GetBits(d);
                    int e = (bits[3] >> 16) & 0xFF;
                    var m = (new BigInteger((uint)bits[2]) << 64) | (new BigInteger((uint)bits[1]) << 32) | new BigInteger((uint)bits[0]);
                    m *= BigInteger.Pow(10, scale - e);
                    B(17); B(d < 0 ? (byte)0 : (byte)1);
                    var mb = m.ToByteArray(isUnsigned: true, isBigEndian: false);
                    var fixed16 = new byte[16]; Array.Copy(mb, fixed16, Math.Min(16, mb.Length)); Bytes(fixed16);
                }
                break;
            case Kind.Money:
                if (isNull) { B(0); break; }
                {
                    long m = (long)Math.Round(Convert.ToDecimal(v) * 10000m);
                    B(8); I32((int)(m >> 32)); I32((int)(m & 0xFFFFFFFF));
                }
                break;
            case Kind.DateTime:
                if (isNull) { B(0); break; }
                {
                    var dt = v is TimeSpan ts ? Epoch1900 + ts : Convert.ToDateTime(v);
                    // SQL Server's datetime reaches back to 1753 through negative day counts, but
                    // here any earlier date is clamped to 1900-01-01.
                    if (dt < Epoch1900) dt = Epoch1900; // SQL Server's datetime starts at 1900 (a zero date reads as 1900-01-01)
                    int days = (dt.Date - Epoch1900).Days;
                    long ticks = (long)Math.Round((dt - dt.Date).Ticks * 300.0 / TimeSpan.TicksPerSecond);
                    if (ticks >= 300L * 86400) { days++; ticks = 0; }
                    B(8); I32(days); I32((int)ticks);
                }
                break;
            case Kind.NVarChar:
                if (isNull) { U16(0xFFFF); break; }
                { var b = Encoding.Unicode.GetBytes(AsString(v)); U16(b.Length); Bytes(b); }
                break;
            case Kind.VarBinary:
                if (isNull) { U16(0xFFFF); break; }
                { var b = AsBytes(v); U16(b.Length); Bytes(b); }
                break;
            case Kind.NVarCharMax: Plp(isNull ? null : Encoding.Unicode.GetBytes(AsString(v))); break;
            case Kind.VarBinaryMax: Plp(isNull ? null : AsBytes(v)); break;
            case Kind.Guid:
                if (isNull) B(0); else { B(16); Bytes(((Guid)v).ToByteArray()); }
                break;
        }
    }

    void Plp(byte[] b)
    {
        if (b == null) { I64(-1); return; }
        I64(b.Length);
        if (b.Length > 0) { I32(b.Length); Bytes(b); }
        I32(0);
    }

    static byte[] AsBytes(object v) => v as byte[] ?? Encoding.UTF8.GetBytes(AsString(v));

    public static string AsString(object v) => v switch
    {
        string s => s,
        DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss"),
        byte[] b => Encoding.UTF8.GetString(b),
        IFormattable f => f.ToString(null, System.Globalization.CultureInfo.InvariantCulture),
        _ => v.ToString()
    };
}

/// <summary>Reads the little-endian fields of a client message.</summary>
sealed class TdsReader(byte[] data, int pos = 0)
{
    public int Pos = pos;
    public bool More => Pos < data.Length;
    public byte B() => data[Pos++];
    public ushort U16() { var v = BinaryPrimitives.ReadUInt16LittleEndian(data.AsSpan(Pos)); Pos += 2; return v; }
    public int I32() { var v = BinaryPrimitives.ReadInt32LittleEndian(data.AsSpan(Pos)); Pos += 4; return v; }
    public uint U32() => (uint)I32();
    public long I64() { var v = BinaryPrimitives.ReadInt64LittleEndian(data.AsSpan(Pos)); Pos += 8; return v; }
    public byte[] Bytes(int n) { var b = data.AsSpan(Pos, n).ToArray(); Pos += n; return b; }
    public string Ucs2(int chars) { var s = Encoding.Unicode.GetString(data, Pos, chars * 2); Pos += chars * 2; return s; }
    public string BVarChar() => Ucs2(B());
    public string UsVarChar() => Ucs2(U16());
    public string Rest() => Encoding.Unicode.GetString(data, Pos, data.Length - Pos);

    /// <summary>Skips ALL_HEADERS and returns the transaction descriptor it carries (0 when none).</summary>
    public long AllHeaders()
    {
        int start = Pos, total = I32();
        long descriptor = 0;
        while (Pos < start + total)
        {
            int hStart = Pos, len = I32(); ushort type = U16();
            if (type == 2) descriptor = I64();
            Pos = hStart + len;
        }
        Pos = start + total;
        return descriptor;
    }

    /// <summary>An RPC parameter: TYPE_INFO followed by its value.</summary>
    public (Kind Kind, byte Scale, object Value, bool IsString) TypedValue()
    {
        byte t = B();
        static DateTime D1900(long days, long ticks300) => new DateTime(1900, 1, 1).AddDays(days).AddTicks(ticks300 * TimeSpan.TicksPerSecond / 300);
        switch (t)
        {
            case 0x26: { int max = B(); int n = B(); object v = n switch { 0 => DBNull.Value, 1 => (object)B(), 2 => (short)U16(), 4 => I32(), _ => I64() };
                    return (max switch { 1 => Kind.TinyInt, 2 => Kind.SmallInt, 8 => Kind.BigInt, _ => Kind.Int }, 0, v, false); }
            case 0x30: return (Kind.TinyInt, 0, B(), false);
            case 0x34: return (Kind.SmallInt, 0, (short)U16(), false);
            case 0x38: return (Kind.Int, 0, I32(), false);
            case 0x7F: return (Kind.BigInt, 0, I64(), false);
            case 0x32: return (Kind.Bit, 0, B() != 0, false);
            case 0x68: { B(); int n = B(); return (Kind.Bit, 0, n == 0 ? DBNull.Value : B() != 0, false); }
            case 0x6D: { int max = B(); int n = B(); object v = n switch { 0 => DBNull.Value, 4 => (object)BitConverter.Int32BitsToSingle(I32()), _ => BitConverter.Int64BitsToDouble(I64()) };
                    return (max == 4 ? Kind.Real : Kind.Float, 0, v, false); }
            case 0x3E: return (Kind.Float, 0, BitConverter.Int64BitsToDouble(I64()), false);
            case 0x6A: case 0x6C:
                {
                    B(); B(); byte scale = B(); int n = B();
                    if (n == 0) return (Kind.Decimal, scale, DBNull.Value, false);
                    bool positive = B() == 1;
                    var m = new BigInteger(Bytes(n - 1), isUnsigned: true, isBigEndian: false);
                    var d = (decimal)m / (decimal)Math.Pow(10, scale);
                    return (Kind.Decimal, scale, positive ? d : -d, false);
                }
            case 0x6E: case 0x3C: case 0x7A:
                {
                    int n = t == 0x6E ? SkipThen() : (t == 0x3C ? 8 : 4);
                    if (n == 0) return (Kind.Money, 4, DBNull.Value, false);
                    long m = n == 4 ? I32() : ((long)I32() << 32) | U32();
                    return (Kind.Money, 4, m / 10000m, false);
                }
            case 0x6F: case 0x3D: case 0x3A:
                {
                    int n = t == 0x6F ? SkipThen() : (t == 0x3D ? 8 : 4);
                    if (n == 0) return (Kind.DateTime, 0, DBNull.Value, false);
                    if (n == 4) { int days = U16(), mins = U16(); return (Kind.DateTime, 0, new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins), false); }
                    int dd = I32(); uint tt = U32(); return (Kind.DateTime, 0, D1900(dd, tt), false);
                }
            case 0x28: case 0x29: case 0x2A: case 0x2B:
                {
                    byte scale = t == 0x28 ? (byte)0 : B(); int n = B();
                    if (n == 0) return (Kind.DateTime, 0, DBNull.Value, false);
                    long time = 0; int timeLen = t == 0x28 ? 0 : (scale <= 2 ? 3 : scale <= 4 ? 4 : 5);
                    for (int i = 0; i < timeLen; i++) time |= (long)B() << (8 * i);
                    var ts = TimeSpan.FromTicks(time * (long)Math.Pow(10, 7 - scale));
                    if (t == 0x29) return (Kind.DateTime, 0, new DateTime(1900, 1, 1) + ts, false);
                    int days = B() | (B() << 8) | (B() << 16);
                    if (t == 0x2B) U16();
                    return (Kind.DateTime, 0, new DateTime(1, 1, 1).AddDays(days) + ts, false);
                }
            case 0x24: { B(); int n = B(); return (Kind.Guid, 0, n == 0 ? DBNull.Value : new Guid(Bytes(16)), false); }
            case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                {
                    // The 5-byte collation is skipped unread and varchar data is always decoded as
                    // Latin-1, whereas SQL Server decodes it with the code page of the collation
                    // that was sent.
                    bool unicode = t >= 0xE7; int max = U16(); Bytes(5);
                    var raw = max == 0xFFFF ? ReadPlp() : ReadUs();
                    object v = raw == null ? DBNull.Value : unicode ? Encoding.Unicode.GetString(raw) : Encoding.Latin1.GetString(raw);
                    return (Kind.NVarChar, 0, v, true);
                }
            case 0xA5: case 0xAD:
                {
                    int max = U16(); var raw = max == 0xFFFF ? ReadPlp() : ReadUs();
                    return (Kind.VarBinaryMax, 0, raw == null ? DBNull.Value : raw, false);
                }
            case 0x22: case 0x23: case 0x63:
                {
                    I32(); if (t != 0x22) Bytes(5); // max length, collation; the value is a 4-byte length and the data
                    int n = I32();
                    if (n < 0) return (t == 0x22 ? Kind.VarBinaryMax : Kind.NVarCharMax, 0, DBNull.Value, t != 0x22);
                    var raw = Bytes(n);
                    object v = t == 0x22 ? raw : t == 0x63 ? Encoding.Unicode.GetString(raw) : Encoding.Latin1.GetString(raw);
                    return (t == 0x22 ? Kind.VarBinaryMax : Kind.NVarCharMax, 0, v, t != 0x22);
                }
            case 0x1F: return (Kind.NVarChar, 0, DBNull.Value, false);
            default: throw new NotSupportedException($"parameter type 0x{t:X2}");
        }
    }

    /// <summary>Skips a nullable type's max length and returns the value's length byte.</summary>
    int SkipThen() { B(); return B(); }

    byte[] ReadUs() { int n = U16(); return n == 0xFFFF ? null : Bytes(n); }

    byte[] ReadPlp()
    {
        long total = I64();
        if (total == -1) return null;
        var ms = new MemoryStream();
        while (true) { int n = I32(); if (n == 0) break; ms.Write(Bytes(n)); }
        return ms.ToArray();
    }
}
