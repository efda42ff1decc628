// Running a batch: each T-SQL statement is handled here (catalog, DDL) or rewritten for SQLite.
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

partial class Session
{
    Dictionary<string, string> colTypes; // column name -> declared type, over the current database's tables

    /// <summary>Runs a batch (or an sp_executesql statement) and writes its tokens.</summary>
    void Batch(string text, Dictionary<string, object> ps, TokenWriter w, bool inProc)
    {
        ScopeIdentity = null;
        Log("batch: " + text);
        var p = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        if (ps != null) foreach (var kv in ps) p[kv.Key.ToLowerInvariant()] = kv.Value;
        bool error = false;
        try
        {
            var stmts = Sql.Split(Sql.Tokenize(text));
            for (int i = 0; i < stmts.Count; i++)
            {
                var r = Statement(stmts[i], p, w);
                int st = (inProc || i < stmts.Count - 1 ? TokenWriter.More : 0) | (r?.Cols != null || r?.Dml == true ? TokenWriter.Count : 0);
                int cmd = r?.Cols != null ? 0xC1 : r?.Dml == true ? CurCmd(stmts[i]) : 0;
                if (r?.Cols != null)
                {
                    w.B(0x81); w.U16(r.Cols.Count); foreach (var c in r.Cols) c.WriteMeta(w);
                    foreach (var row in r.Rows) { w.B(0xD1); for (int k = 0; k < row.Length; k++) r.Cols[k].WriteValue(w, row[k]); }
                }
                w.Done(inProc ? (byte)0xFF : (byte)0xFD, st, cmd, r?.Cols != null ? r.Rows.Count : r?.Changes ?? 0);
            }
            if (stmts.Count == 0 && !inProc) w.Done(0xFD, 0, 0, 0);
        }
        catch (Exception e)
        {
            var se = Sql.Translate(e, this); error = true;
            if (e is not (SqlError or SqliteException)) Console.Error.WriteLine("stand-in: " + e + "\n  in: " + text);
            w.Message(true, se.Number, se.Class, se.Message); Log("error " + se.Number + ": " + se.Message);
            if (!inProc) w.Done(0xFD, TokenWriter.Error, 0, 0);
        }
        if (inProc) { w.B(0x79); w.I32(error ? -6 : 0); w.Done(0xFE, error ? TokenWriter.Error : 0, 0xE0, 0); }
    }

    static int CurCmd(List<Tok> t) => t[0].U switch { "INSERT" => 0xC3, "DELETE" => 0xC4, "UPDATE" => 0xC5, _ => 0xC3 };

    string TypeOf(string col)
    {
        if (colTypes == null)
        {
            colTypes = new(StringComparer.OrdinalIgnoreCase);
            foreach (var t in Sql.Query(Db, "SELECT name FROM sqlite_master WHERE type='table' UNION ALL SELECT name FROM sqlite_temp_master WHERE type='table'"))
                foreach (var c in Sql.Query(Db, "SELECT name, type FROM pragma_table_info($t)", ("$t", t[0])))
                    colTypes.TryAdd((string)c[0], (string)c[1]);
        }
        return colTypes.TryGetValue(col, out var d) ? d : null;
    }
    List<(string name, string type)> Columns(string table) =>
        Sql.Query(Db, "SELECT name, type FROM pragma_table_info($t)", ("$t", table)).Select(r => ((string)r[0], (string)r[1])).ToList();

    /// <summary>Name of the unique index of the table over exactly these columns (for 2627/2601).</summary>
    public string IndexFor(string table, List<string> cols)
    {
        foreach (var ix in Sql.Query(Db, "SELECT name FROM pragma_index_list($t) WHERE \"unique\" = 1", ("$t", table)))
        {
            var ic = Sql.Query(Db, "SELECT name FROM pragma_index_info($i)", ("$i", ix[0])).Select(r => (string)r[0]).ToList();
            if (ic.Count == cols.Count && ic.All(c => cols.Contains(c, StringComparer.OrdinalIgnoreCase))) return (string)ix[0];
        }
        return null;
    }

    static string Kind(string decl)
    {
        if (decl == null) return null;
        var c = Col.FromDecl("", decl);
        return c == null ? null : c.Type == "datetime" ? "date" : c.Type == "varchar" || c.Type == "char" ? null : "num";
    }

    Sql.Result Statement(List<Tok> t, Dictionary<string, object> p, TokenWriter w)
    {
        string k0 = t[0].U, k1 = t.Count > 1 ? t[1].U : "";
        if (t[0].K == 'w' && t[0].S.StartsWith("sp_", StringComparison.OrdinalIgnoreCase)) return Proc(t, 0, p);
        switch (k0)
        {
            case "EXEC": case "EXECUTE": return Proc(t, 1, p);
            case "USE": return Use(Name(t, 1), w);
            case "DBCC":
                // Only SHRINKDATABASE does anything here: it compacts the named database file, and
                // only outside a transaction. Other DBCC commands succeed without effect, whereas
                // SQL Server runs them.
                if (k1 == "SHRINKDATABASE" && !InTran) using (var c = OpenNamed(t[3].S)) Sql.Exec(c, "VACUUM");
                return null;
            case "BACKUP": return Backup(t, p);
            // ALTER DATABASE is accepted and changes nothing, whereas SQL Server applies the
            // altered option.
            case "ALTER" when k1 == "DATABASE": return null;
            case "CREATE" when k1 == "DATABASE": return CreateDatabase(t, p);
            case "CREATE" when k1 == "TABLE": colTypes = null; return Run(CreateTable(t), p);
            case "CREATE" when t.Take(5).Any(x => x.Is("INDEX")): return Run(CreateIndex(t), p);
            case "ALTER" when k1 == "TABLE": colTypes = null; AlterTable(t); return null;
            case "DROP": colTypes = null; break;
        }
        var sql = Rewrite(t, p);
        var r = Run(sql, p);
        if (k0 == "SELECT" && r.Cols != null) DecimalExpressions(t, r.Cols);
        if (k0 == "INSERT" && r.Changes > 0)
        {
            string table = Name(t, t[1].Is("INTO") ? 2 : 1);
            if (Columns(table).Any(c => c.type == "INTEGER"))
                ScopeIdentity = LastIdentity = LastInsertRowId(Db);
        }
        return r;
    }

    /// <summary>An expression over decimal columns (MIN, MAX, SUM, differences) is decimal on SQL Server,
    /// not float: its result column takes the scale of the decimal column it uses.</summary>
    void DecimalExpressions(List<Tok> t, List<Col> cols)
    {
        int from = 1, end = t.Count, d = 0;
        while (from < t.Count && (t[from].Is("DISTINCT") || t[from].Is("TOP"))) from += t[from].Is("TOP") ? 2 : 1;
        for (int i = from; i < t.Count; i++) { if (t[i].S == "(") d++; else if (t[i].S == ")") d--; else if (d == 0 && (t[i].Is("FROM") || t[i].Is("INTO"))) { end = i; break; } }
        var items = Sql.Parts(t, from, end);
        if (items.Count != cols.Count || items.Any(x => x.Count > 0 && x[^1].S == "*")) return;
        for (int i = 0; i < cols.Count; i++)
        {
            if (cols[i].Type != "float") continue;
            var dec = items[i].Where(x => x.Name).Select(x => TypeOf(x.S)).Select(x => x == null ? null : Col.FromDecl("", x)).FirstOrDefault(c => c?.Type == "decimal");
            if (dec != null) cols[i] = new Col { Name = cols[i].Name, Type = "decimal", Prec = 38, Scale = dec.Scale };
        }
    }

    static long LastInsertRowId(SqliteConnection c) => SQLitePCL.raw.sqlite3_last_insert_rowid(c.Handle);

    /// <summary>SQLSTANDIN_TRACE=1 traces each batch and its SQLite form to stderr; any other value names a file to append to.</summary>
    static readonly string Trace = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE");
    static void Log(string line)
    {
        if (string.IsNullOrEmpty(Trace)) return;
        if (Trace == "1") Console.Error.WriteLine(line); else lock (Trace) File.AppendAllText(Trace, line + "\n");
    }
    Sql.Result Run(string sql, Dictionary<string, object> p) { Log("sqlite: " + sql); return Sql.Run(Db, sql, p); }

    /// <summary>The last part of the (possibly qualified) name that starts at t[i].</summary>
    static string Name(List<Tok> t, int i)
    {
        string n = t[i].S;
        while (i + 2 < t.Count && t[i + 1].S == "." && t[i + 1].K == 'o' && t[i + 2].Name) { i += 2; n = t[i].S; }
        return n;
    }
    static int AfterName(List<Tok> t, int i)
    {
        i++; while (i + 1 < t.Count && t[i].K == 'o' && t[i].S == "." && t[i + 1].Name) i += 2;
        return i;
    }

    Sql.Result Use(string name, TokenWriter w)
    {
        using var master = OpenDb(Program.MasterFile, null);
        var file = DbFile(master, name) ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        string old = DbName; Open(name, file); colTypes = null;
        w.EnvChange(1, DbName, old);
        return null;
    }

    static object Value(Tok k, Dictionary<string, object> p) => k.K == 'p' ? (p.TryGetValue(k.S.ToLowerInvariant(), out var v) ? v : throw new SqlError(137, $"Must declare the scalar variable \"{k.S}\".", 15)) : k.K == 'n' ? decimal.Parse(k.S, System.Globalization.CultureInfo.InvariantCulture) : k.S;

    static string UnixPath(string path) => path.Replace('\\', '/');

    Sql.Result CreateDatabase(List<Tok> t, Dictionary<string, object> p)
    {
        string name = t[2].S, file = null;
        // Only FILENAME is read. SIZE, log files and the other CREATE DATABASE options are ignored
        // here, whereas SQL Server applies them.
        for (int i = 3; i < t.Count - 2; i++)
            if (t[i].Is("FILENAME") && t[i + 1].S == "=") { file = UnixPath(Sql.ToText(Value(t[i + 2], p))); break; }
        using var master = OpenDb(Program.MasterFile, null);
        if (DbFile(master, name) != null) throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
        file = Path.GetFullPath(file ?? Path.Combine(Program.DataDir, name + ".mdf"));
        if (File.Exists(file)) throw new SqlError(5170, $"Cannot create file '{file}' because it already exists. Change the file path or the file name, and retry the operation.");
        Directory.CreateDirectory(Path.GetDirectoryName(file));
        using (var c = OpenDb(file, null)) Sql.Exec(c, "PRAGMA user_version = 1");
        Sql.Exec(master, "INSERT INTO SysDatabases VALUES ($n, $f)", ("$n", name), ("$f", file));
        return null;
    }

    static SqliteConnection OpenNamed(string name)
    {
        using var master = OpenDb(Program.MasterFile, null);
        return OpenDb(DbFile(master, name) ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly."), null);
    }

    Sql.Result Backup(List<Tok> t, Dictionary<string, object> p)
    {
        int i = t.FindIndex(x => x.Is("DISK"));
        string file = Path.GetFullPath(UnixPath(Sql.ToText(Value(t[i + 2], p))));
        // An existing backup file is replaced, whereas SQL Server by default appends a new backup
        // set to it. The file written is a SQLite copy, not a SQL Server backup.
        if (File.Exists(file)) File.Delete(file);
        using var c = OpenNamed(t[2].S);
        Sql.Exec(c, "VACUUM INTO $f", ("$f", file));
        return null;
    }

    /// <summary>System procedures: sp_attach_db and sp_addlogin act on the catalog, sp_dboption does nothing; no other is found.</summary>
    Sql.Result Proc(List<Tok> t, int at, Dictionary<string, object> p)
    {
        string proc = t[at].S.ToLowerInvariant();
        var args = new List<object>(); var named = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        foreach (var part in Sql.Parts(t, at + 1, t.Count))
        {
            if (part.Count == 0) continue;
            if (part.Count >= 3 && part[0].K == 'p' && part[1].S == "=") named[part[0].S] = Value(part[2], p);
            else args.Add(part[0].K == 'w' ? part[0].S : Value(part[0], p));
        }
        string Arg(int i, string name) => Sql.ToText(named.TryGetValue(name, out var v) ? v : i < args.Count ? args[i] : null);
        using var master = OpenDb(Program.MasterFile, null);
        switch (proc)
        {
            // sp_dboption returns without doing anything, whereas SQL Server sets or reports the
            // named database option.
            case "sp_dboption": return null;
            case "sp_attach_db":
                {
                    string db = Arg(0, "@dbname"), file = Arg(1, "@filename1");
                    if (DbFile(master, db) != null) throw new SqlError(1801, $"Database '{db}' already exists. Choose a different database name.");
                    string found = Path.GetPathRoot(Path.GetFullPath(UnixPath(file)));
                    foreach (var part in Path.GetFullPath(UnixPath(file)).Split('/', StringSplitOptions.RemoveEmptyEntries))
                        found = found == null || !Directory.Exists(found) ? null : Directory.EnumerateFileSystemEntries(found).FirstOrDefault(f => Path.GetFileName(f).Equals(part, StringComparison.OrdinalIgnoreCase));
                    if (found == null || !File.Exists(found)) throw new SqlError(5120, $"Unable to open the physical file \"{file}\". Operating system error 2: \"2(The system cannot find the file specified.)\".");
                    Sql.Exec(master, "INSERT INTO SysDatabases VALUES ($n, $f)", ("$n", db), ("$f", found));
                    return null;
                }
            case "sp_addlogin":
                if (Sql.Query(master, "SELECT 1 FROM SysLogins WHERE name = $n", ("$n", Arg(0, "@loginame"))).Count > 0)
                    throw new SqlError(15025, $"The server principal '{Arg(0, "@loginame")}' already exists.");
                Sql.Exec(master, "INSERT INTO SysLogins VALUES ($n, $p, coalesce($d, 'master'))", ("$n", Arg(0, "@loginame")), ("$p", Arg(1, "@passwd") ?? ""), ("$d", Arg(2, "@defdb")));
                return null;
            // Any other procedure, system or user, fails with 2812 here, whereas SQL Server runs
            // the procedures it has.
            default: throw new SqlError(2812, $"Could not find stored procedure '{t[at].S}'.");
        }
    }
}
