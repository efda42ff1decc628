// TDS packets and tokens (MS-TDS 7.4) as far as the stand-in needs them.
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

/// <summary>Reads request messages and writes response messages (type 4) in packets.</summary>
class TdsStream
{
    readonly NetworkStream net;
    public int PacketSize = 4096;
    public TdsStream(NetworkStream s) { net = s; }

    void ReadFull(byte[] b, int off, int n)
    {
        while (n > 0) { int r = net.Read(b, off, n); if (r <= 0) throw new EndOfStreamException(); off += r; n -= r; }
    }

    /// <summary>One whole message; status is the first packet's status (reset-connection bits).</summary>
    public byte[] Read(out byte type, out byte status)
    {
        var ms = new MemoryStream(); var h = new byte[8]; type = 0; status = 0; bool first = true;
        while (true)
        {
            ReadFull(h, 0, 8);
            if (first) { type = h[0]; status = h[1]; first = false; }
            int len = (h[2] << 8) | h[3];
            var body = new byte[len - 8]; ReadFull(body, 0, body.Length); ms.Write(body);
            if ((h[1] & 1) != 0) return ms.ToArray();
        }
    }

    public void Write(byte[] data, byte type = 4)
    {
        int max = PacketSize - 8, off = 0; byte id = 1;
        do
        {
            int n = Math.Min(max, data.Length - off);
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(off + n >= data.Length ? 1 : 0);
            // Bytes 4 and 5 of the header stay zero, whereas SQL Server puts the session's process
            // id there.
            p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = id++;
            Array.Copy(data, off, p, 8, n); net.Write(p); off += n;
        } while (off < data.Length);
        net.Flush();
    }
}

/// <summary>Builds a response token stream.</summary>
class TokenWriter
{
    public readonly MemoryStream Ms = new();
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // Latin1_General CI_AS, code page 1252
    public void B(byte b) => Ms.WriteByte(b);
    public void U16(int v) { B((byte)v); B((byte)(v >> 8)); }
    public void I32(int v) => Ms.Write(BitConverter.GetBytes(v));
    public void I64(long v) => Ms.Write(BitConverter.GetBytes(v));
    public void Bytes(byte[] b) => Ms.Write(b);
    public void BVarChar(string s) { s ??= ""; B((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { s ??= ""; U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    /// <summary>Writes a token with a USHORT length taken from the body the action writes.</summary>
    public void Sized(byte token, Action<TokenWriter> body)
    {
        var t = new TokenWriter(); body(t); B(token); U16((int)t.Ms.Length); Bytes(t.Ms.ToArray());
    }
    public void EnvChange(byte type, string nv, string ov) => Sized(0xE3, t => { t.B(type); t.BVarChar(nv); t.BVarChar(ov); });
    public void EnvChangeBytes(byte type, byte[] nv, byte[] ov) => Sized(0xE3, t =>
    {
        t.B(type); t.B((byte)nv.Length); t.Bytes(nv); t.B((byte)ov.Length); t.Bytes(ov);
    });
    public void Message(bool error, int number, byte cls, string msg, int state = 1) => Sized(error ? (byte)0xAA : (byte)0xAB, t =>
    {
        // The server name is always STANDIN, the procedure name is empty and the line number is
        // always 1, whereas SQL Server reports its own name and the line in the batch or
        // procedure.
        t.I32(number); t.B((byte)state); t.B(cls); t.UsVarChar(msg); t.BVarChar("STANDIN"); t.BVarChar(""); t.I32(1);
    });
    public const int More = 1, Error = 2, Count = 0x10, Attn = 0x20;
    public void Done(byte token, int status, int curCmd, long rows) { B(token); U16(status); U16(curCmd); I64(rows); }
    public byte[] ToArray() => Ms.ToArray();
}

/// <summary>Reads LOGIN7 fields and RPC parameter values.</summary>
class TdsReader
{
    public readonly byte[] D; public int P;
    public TdsReader(byte[] d, int p = 0) { D = d; P = p; }
    public byte U8() => D[P++];
    public int U16() { int v = D[P] | (D[P + 1] << 8); P += 2; return v; }
    public int I32() { int v = BitConverter.ToInt32(D, P); P += 4; return v; }
    public long I64() { long v = BitConverter.ToInt64(D, P); P += 8; return v; }
    public byte[] Take(int n) { var b = new byte[n]; Array.Copy(D, P, b, 0, n); P += n; return b; }
    public string Uni(int chars) { var s = Encoding.Unicode.GetString(D, P, chars * 2); P += chars * 2; return s; }
    public string BVarChar() => Uni(U8());
    public string UsVarChar() => Uni(U16());
    /// <summary>Skips ALL_HEADERS (TDS 7.2+), which starts SQL batch, RPC and transaction requests.</summary>
    public void SkipAllHeaders() { int total = BitConverter.ToInt32(D, P); P += total; }

    static readonly DateTime Base1900 = new(1900, 1, 1);
    public static DateTime DateTimeOf(int days, uint ticks300) => Base1900.AddDays(days).AddMilliseconds(Math.Round(ticks300 * 10.0 / 3));

    byte[] Plp()
    {
        ulong total = (ulong)I64(); if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true) { int n = I32(); if (n == 0) break; ms.Write(D, P, n); P += n; }
        return ms.ToArray();
    }

    /// <summary>Reads TYPE_INFO and the value of one RPC parameter (the types SqlClient sends for the
    /// program's Int, Bit, Decimal, DateTime, VarChar, NVarChar and Text parameters, and Real/Float).</summary>
    public object TypedValue()
    {
        byte t = U8();
        switch (t)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6F:
                {
                    U8(); int n = U8(); if (n == 0) return null;
                    if (t == 0x68) return U8() != 0 ? 1L : 0L;
                    if (t == 0x26) return n switch { 1 => (long)U8(), 2 => (long)(short)U16(), 4 => (long)I32(), _ => I64() };
                    if (t == 0x6D) { if (n == 4) { var f = BitConverter.ToSingle(D, P); P += 4; return (double)f; } var v = BitConverter.ToDouble(D, P); P += 8; return v; }
                    int d = I32(); uint tk = (uint)I32(); return DateTimeOf(d, tk);
                }
            case 0x6A: case 0x6C:
                {
                    U8(); U8(); int scale = U8(); int n = U8(); if (n == 0) return null;
                    bool pos = U8() == 1; var mag = new byte[16]; Array.Copy(D, P, mag, 0, n - 1); P += n - 1;
                    decimal v = (decimal)new System.Numerics.BigInteger(mag, isUnsigned: true) / (decimal)Math.Pow(10, scale);
                    return pos ? v : -v;
                }
            case 0xA7: case 0xE7:
                {
                    int max = U16(); P += 5;
                    byte[] b;
                    if (max == 0xFFFF) b = Plp();
                    else { int n = U16(); b = n == 0xFFFF ? null : Take(n); }
                    return b == null ? null : t == 0xE7 ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b);
                }
            case 0x23: case 0x63:
                {
                    I32(); P += 5; int n = I32(); if (n == -1) return null;
                    return t == 0x63 ? Encoding.Unicode.GetString(Take(n)) : Encoding.Latin1.GetString(Take(n));
                }
            // Parameter types other than those above fail with 8016 here, whereas SQL Server also
            // accepts other TDS types such as binary and uniqueidentifier.
            default: throw new SqlError(8016, "The parameter type 0x" + t.ToString("X2") + " is not served by the stand-in.");
        }
    }
}

/// <summary>One result column's TDS type, chosen from the SQL type name or from the values.</summary>
class Col
{
    public string Name; public string Type; public int Len, Prec, Scale; public bool Identity;
    /// <summary>
    /// Every type not listed, char and varchar included, goes out as NVARCHAR, whereas SQL Server
    /// sends char and varchar columns with their own single-byte types.
    /// </summary>
    public byte Tds => Type switch { "int" => 0x26, "bigint" => 0x26, "bit" => 0x68, "decimal" => 0x6A, "float" => 0x6D, "datetime" => 0x6F, _ => 0xE7 };

    /// <summary>From a declared type such as "varchar(12)", "decimal(18,1)", "INTEGER" (identity).</summary>
    public static Col FromDecl(string name, string decl)
    {
        var c = new Col { Name = name };
        string d = decl.ToLowerInvariant(); var args = new List<int>();
        if (d.StartsWith("real ")) d = d[5..];
        int p = d.IndexOf('(');
        if (p >= 0)
        {
            foreach (var a in d[(p + 1)..].TrimEnd(')').Split(',')) args.Add(a.Trim() == "max" ? -1 : int.Parse(a.Trim()));
            d = d[..p].Trim();
        }
        if (decl == "INTEGER") { c.Type = "int"; c.Identity = true; return c; }
        switch (d)
        {
            // smallint and tinyint come back as a 4-byte int here, whereas SQL Server gives them
            // their own lengths.
            case "int": case "smallint": case "tinyint": c.Type = "int"; break;
            case "bigint": c.Type = "bigint"; break;
            case "bit": c.Type = "bit"; break;
            case "decimal": case "numeric": c.Type = "decimal"; c.Prec = args.Count > 0 ? args[0] : 18; c.Scale = args.Count > 1 ? args[1] : 0; break;
            // real is typed as an 8-byte float here, whereas SQL Server sends it as a 4-byte
            // value.
            case "float": case "real": case "double": c.Type = "float"; break;
            // All four date types come back as datetime, whereas SQL Server returns date,
            // smalldatetime and datetime2 in their own formats.
            case "datetime": case "smalldatetime": case "date": case "datetime2": c.Type = "datetime"; break;
            case "char": case "nchar": c.Type = "char"; c.Len = args.Count > 0 ? args[0] : 1; break;
            case "varchar": case "nvarchar": c.Type = "varchar"; c.Len = args.Count > 0 ? args[0] : 1; break;
            default: return null; // text, ntext and anything else: typed from the values
        }
        if (c.Len > 4000) c.Len = -1;
        return c;
    }

    public static readonly System.Text.RegularExpressions.Regex DateRx = new(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$");

    /// <summary>For columns without a declared type: from the first non-null value.</summary>
    public static Col FromValues(string name, IEnumerable<object> values, bool text)
    {
        var c = new Col { Name = name, Type = "int" };
        var v = values.FirstOrDefault(x => x != null);
        if (text || v is string) { c.Type = "varchar"; c.Len = -1; if (!text && v is string s && DateRx.IsMatch(s)) c.Type = "datetime"; }
        else if (v is long l) c.Type = values.Any(x => x is long y && (y > int.MaxValue || y < int.MinValue)) ? "bigint" : "int";
        else if (v is double) c.Type = "float";
        return c;
    }

    public void WriteMeta(TokenWriter w)
    {
        w.I32(0); w.U16(0x05);
        w.B(Tds);
        switch (Type)
        {
            case "int": w.B(4); break;
            case "bigint": w.B(8); break;
            case "bit": w.B(1); break;
            case "decimal": w.B(17); w.B((byte)Prec); w.B((byte)Scale); break;
            case "float": case "datetime": w.B(8); break;
            default: w.U16(Len < 0 ? 0xFFFF : Len * 2); w.Bytes(TokenWriter.Collation); break;
        }
        w.BVarChar(Name);
    }

    public void WriteValue(TokenWriter w, object v)
    {
        if (Len < 0 && (Type == "varchar" || Type == "char"))
        {
            if (v == null) { w.I64(-1); return; }
            byte[] b = Encoding.Unicode.GetBytes(Sql.ToText(v));
            w.I64(b.Length); if (b.Length > 0) { w.I32(b.Length); w.Bytes(b); } w.I32(0); return;
        }
        if (Type == "varchar" || Type == "char")
        {
            if (v == null) { w.U16(0xFFFF); return; }
            string s = Sql.ToText(v); if (Type == "char") s = s.PadRight(Len);
            if (s.Length > Len) s = s[..Len];
            w.U16(s.Length * 2); w.Bytes(Encoding.Unicode.GetBytes(s)); return;
        }
        if (v == null) { w.B(0); return; }
        switch (Type)
        {
            case "int": w.B(4); w.I32((int)Sql.ToLong(v)); break;
            case "bigint": w.B(8); w.I64(Sql.ToLong(v)); break;
            case "bit": w.B(1); w.B((byte)(Sql.ToLong(v) != 0 ? 1 : 0)); break;
            case "float": w.B(8); w.Bytes(BitConverter.GetBytes(Sql.ToDouble(v))); break;
            case "datetime":
                {
                    var d = Sql.ToDate(v); var day = d.Date;
                    w.B(8); w.I32((int)(day - new DateTime(1900, 1, 1)).TotalDays);
                    w.I32((int)Math.Round((d - day).TotalMilliseconds * 0.3)); break;
                }
            case "decimal":
                {
                    decimal m = Math.Round(Sql.ToDecimal(v), Scale, MidpointRounding.AwayFromZero);
                    var bits = decimal.GetBits(m); int sc = (bits[3] >> 16) & 0xFF;
                    var mag = new System.Numerics.BigInteger(Math.Abs(m) * (decimal)Math.Pow(10, sc));
                    mag *= System.Numerics.BigInteger.Pow(10, Scale - sc);
                    w.B(17); w.B((byte)(m < 0 ? 0 : 1)); var b = mag.ToByteArray(isUnsigned: true);
                    var b16 = new byte[16]; Array.Copy(b, b16, Math.Min(16, b.Length)); w.Bytes(b16); break;
                }
        }
    }
}
