// One client connection: PRELOGIN, LOGIN7, then SQL batches, RPCs, transaction requests, attention.
using System.Net.Sockets;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

class SqlError : Exception
{
    public int Number; public byte Class;
    public SqlError(int number, string msg, byte cls = 16) : base(msg) { Number = number; Class = cls; }
}

partial class Session
{
    readonly TcpClient client; TdsStream tds;
    public SqliteConnection Db; public string DbName, LoginDb, Host = "", Login = "";
    public long? ScopeIdentity; public long? LastIdentity;
    public bool InTran; long tranId;

    public Session(TcpClient c) { client = c; }

    /// <summary>Opens a database file with the functions and collation the rewritten SQL uses.</summary>
    public static SqliteConnection OpenDb(string file, Session s)
    {
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file, Pooling = false }.ToString());
        c.CreateCollation("CI", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
        c.Open();
        Sql.RegisterFunctions(c, s);
        Sql.Exec(c, "PRAGMA foreign_keys=ON; PRAGMA busy_timeout=10000;");
        // The catalog's tables (SysDatabases) can be read from every database, as on SQL Server.
        if (s != null && Path.GetFullPath(file) != Program.MasterFile) Sql.Exec(c, "ATTACH DATABASE $m AS master", ("$m", Program.MasterFile));
        return c;
    }

    public void Run()
    {
        try
        {
            tds = new TdsStream(client.GetStream());
            while (true)
            {
                var msg = tds.Read(out byte type, out byte status);
                var w = new TokenWriter();
                switch (type)
                {
                    case 0x12: tds.Write(PreLogin(), 4); continue;
                    case 0x10: if (!Login7(msg, w)) { tds.Write(w.ToArray()); return; } break;
                    // Attention is only answered with a DONE carrying the attention flag. Each
                    // request runs to its end before the next message is read, so nothing is
                    // cancelled, whereas SQL Server stops the running request.
                    case 0x06: w.Done(0xFD, TokenWriter.Attn, 0, 0); break;
                    default:
                        if ((status & 0x18) != 0) Reset((status & 0x08) != 0);
                        var r = new TdsReader(msg);
                        if (type == 0x01) { r.SkipAllHeaders(); Batch(r.Uni((msg.Length - r.P) / 2), null, w, false); }
                        else if (type == 0x03) { r.SkipAllHeaders(); Rpc(r, w); }
                        else if (type == 0x0E) { r.SkipAllHeaders(); TranManager(r, w); }
                        else throw new NotSupportedException("TDS message type " + type);
                        break;
                }
                tds.Write(w.ToArray());
            }
        }
        catch (EndOfStreamException) { }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { client.Close(); Db?.Dispose(); }
    }

    static byte[] PreLogin()
    {
        // VERSION, ENCRYPTION = NOT_SUP, INSTOPT, THREADID, MARS; then the option values.
        var opts = new (byte id, byte[] v)[] { (0, new byte[] { 16, 0, 0, 0, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, new byte[4]), (4, new byte[] { 0 }) };
        var w = new TokenWriter(); int off = opts.Length * 5 + 1;
        foreach (var (id, v) in opts) { w.B(id); w.B((byte)(off >> 8)); w.B((byte)off); w.B(0); w.B((byte)v.Length); off += v.Length; }
        w.B(0xFF);
        foreach (var (_, v) in opts) w.Bytes(v);
        return w.ToArray();
    }

    bool Login7(byte[] m, TokenWriter w)
    {
        int packet = BitConverter.ToInt32(m, 8);
        string Field(int at)
        {
            int off = m[at] | m[at + 1] << 8, len = m[at + 2] | m[at + 3] << 8;
            return System.Text.Encoding.Unicode.GetString(m, off, len * 2);
        }
        Host = Field(36); Login = Field(40);
        var pw = new TdsReader(m) { P = m[44] | m[45] << 8 }.Take((m[46] | m[47] << 8) * 2);
        for (int i = 0; i < pw.Length; i++) { int b = pw[i] ^ 0xA5; pw[i] = (byte)(((b & 0x0F) << 4) | (b >> 4)); }
        string password = System.Text.Encoding.Unicode.GetString(pw), db = Field(68);
        using var master = OpenDb(Program.MasterFile, null);
        var login = Sql.Query(master, "SELECT password, dbname FROM SysLogins WHERE name = $n", ("$n", Login)).FirstOrDefault();
        if (login == null || (string)login[0] != password)
        {
            w.Message(true, 18456, 14, $"Login failed for user '{Login}'."); w.Done(0xFD, TokenWriter.Error, 0, 0); return false;
        }
        if (db == "") db = (string)login[1] ?? "master";
        var file = DbFile(master, db);
        if (file == null)
        {
            w.Message(true, 4060, 11, $"Cannot open database \"{db}\" requested by the login. The login failed.");
            w.Message(true, 18456, 14, $"Login failed for user '{Login}'."); w.Done(0xFD, TokenWriter.Error, 0, 0); return false;
        }
        Open(db, file); LoginDb = DbName;
        if (packet >= 512 && packet <= 32767) tds.PacketSize = packet;
        w.EnvChange(1, DbName, "master");
        w.EnvChangeBytes(7, TokenWriter.Collation, Array.Empty<byte>());
        w.EnvChange(2, "us_english", "");
        w.EnvChange(4, tds.PacketSize.ToString(), "4096");
        w.Sized(0xAD, t => { t.B(1); t.Bytes(new byte[] { 0x74, 0, 0, 4 }); t.BVarChar("Microsoft SQL Server"); t.Bytes(new byte[] { 16, 0, 0, 0 }); });
        w.Done(0xFD, 0, 0, 0);
        return true;
    }

    /// <summary>The file of a database named in the catalog, or null.</summary>
    public static string DbFile(SqliteConnection master, string name) =>
        Sql.Query(master, "SELECT name, filename FROM SysDatabases WHERE name = $n", ("$n", name)).Select(x => (string)x[1]).FirstOrDefault();

    public void Open(string name, string file)
    {
        Db?.Dispose(); Db = OpenDb(file, this);
        using var master = OpenDb(Program.MasterFile, null);
        DbName = Sql.Query(master, "SELECT name FROM SysDatabases WHERE name = $n", ("$n", name)).Select(x => (string)x[0]).FirstOrDefault() ?? name;
        InTran = false;
    }

    void Reset(bool rollback)
    {
        if (rollback && InTran) { Sql.Exec(Db, "ROLLBACK"); InTran = false; }
        foreach (var t in Sql.Query(Db, "SELECT name FROM sqlite_temp_master WHERE type = 'table'"))
            Sql.Exec(Db, "DROP TABLE temp.\"" + ((string)t[0]).Replace("\"", "\"\"") + "\"");
        if (!string.Equals(DbName, LoginDb, StringComparison.OrdinalIgnoreCase) && !InTran)
        {
            using var master = OpenDb(Program.MasterFile, null);
            Open(LoginDb, DbFile(master, LoginDb));
        }
        ScopeIdentity = LastIdentity = null;
    }

    void Rpc(TdsReader r, TokenWriter w)
    {
        int nameLen = r.U16(); string proc;
        // Of the numbered system procedures only 10, sp_executesql, is run. Any other id, such as
        // sp_prepare or sp_prepexec, which SQL Server runs, ends in error 2812.
        if (nameLen == 0xFFFF) { int id = r.U16(); proc = id == 10 ? "sp_executesql" : "proc#" + id; }
        else proc = r.Uni(nameLen);
        r.U16();
        var args = new List<(string name, object value)>();
        try
        {
            while (r.P < r.D.Length && r.D[r.P] != 0xFF && r.D[r.P] != 0x80)
            {
                string n = r.BVarChar(); r.U8(); args.Add((n, r.TypedValue()));
            }
        }
        catch (SqlError e) { w.Message(true, e.Number, e.Class, e.Message); w.Done(0xFD, TokenWriter.Error, 0, 0); return; }
        var ps = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        // The second argument, the parameter definition list, is skipped, so declared parameter
        // types are neither checked nor applied as SQL Server does.
        for (int i = 2; i < args.Count; i++) ps[args[i].name] = args[i].value;
        if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) Batch(Sql.ToText(args[0].value), ps, w, true);
        else { w.Message(true, 2812, 16, $"Could not find stored procedure '{proc}'."); w.Done(0xFD, TokenWriter.Error, 0, 0); }
    }

    void TranManager(TdsReader r, TokenWriter w)
    {
        // Only begin (5), commit (7) and rollback (8) are handled. The isolation level and name in
        // a begin request are not read, and other requests such as save give error 3902, where SQL
        // Server serves them.
        int req = r.U16();
        var id = BitConverter.GetBytes(tranId);
        try
        {
            switch (req)
            {
                case 5:
                    if (!InTran) { Sql.Exec(Db, "BEGIN"); InTran = true; tranId++; }
                    w.EnvChangeBytes(8, BitConverter.GetBytes(tranId), Array.Empty<byte>()); break;
                case 7:
                    if (InTran) { InTran = false; Sql.Exec(Db, "COMMIT"); }
                    w.EnvChangeBytes(9, Array.Empty<byte>(), id); break;
                case 8:
                    if (InTran) { InTran = false; Sql.Exec(Db, "ROLLBACK"); }
                    w.EnvChangeBytes(10, Array.Empty<byte>(), id); break;
                default: throw new SqlError(3902, "Transaction request " + req + " is not supported.");
            }
            w.Done(0xFD, 0, 0, 0);
        }
        catch (Exception e)
        {
            var se = Sql.Translate(e); w.Message(true, se.Number, se.Class, se.Message); w.Done(0xFD, TokenWriter.Error, 0, 0);
        }
    }
}
