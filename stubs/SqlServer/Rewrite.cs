// DDL and expression rewriting from T-SQL to SQLite.
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

partial class Session
{
    /// <summary>SQL type text: "varchar(12)", "decimal(18,1)"; decimal and money get REAL affinity.</summary>
    static string TypeText(List<Tok> d, ref int i)
    {
        string name = d[i].S.ToLowerInvariant(); i++;
        if (i < d.Count && d[i].S == "(") { int e = Sql.Match(d, i); name += "(" + string.Join(",", d.Skip(i + 1).Take(e - i - 1).Where(x => x.S != ",").Select(x => x.S.ToLowerInvariant())) + ")"; i = e + 1; }
        if (name.StartsWith("decimal") || name.StartsWith("numeric")) name = "real " + name;
        return name;
    }
    static bool Textual(string type) => type.Contains("char") || type.Contains("text");

    /// <summary>CREATE TABLE: columns with IDENTITY, NULL/NOT NULL and DEFAULT; strings compare by the CI collation.</summary>
    string CreateTable(List<Tok> t)
    {
        int open = t.FindIndex(x => x.S == "(" && x.K == 'o');
        string table = Name(t, 2);
        var cols = new List<string>();
        foreach (var d in Sql.Parts(t, open + 1, Sql.Match(t, open)))
        {
            int i = 1; string type = TypeText(d, ref i), rest = "";
            if (d.Any(x => x.Is("IDENTITY"))) { cols.Add(Sql.Q(d[0].S) + " INTEGER PRIMARY KEY AUTOINCREMENT"); continue; }
            for (; i < d.Count; i++)
            {
                if (d[i].Is("NOT")) { rest += " NOT NULL"; i++; }
                else if (d[i].Is("DEFAULT"))
                {
                    int e = i + 2; while (e < d.Count && !d[e].Is("NOT") && !d[e].Is("NULL")) e++;
                    var expr = d.GetRange(i + 1, e - i - 1);
                    rest += expr.Count == 1 ? " DEFAULT " + expr[0] : " DEFAULT (" + Rewrite(expr, null) + ")";
                    i = e - 1;
                }
            }
            cols.Add(Sql.Q(d[0].S) + " " + type + (Textual(type) ? " COLLATE CI" : "") + rest);
        }
        return "CREATE " + (table.StartsWith("#") ? "TEMP " : "") + "TABLE " + Sql.Q(table) + " (" + string.Join(", ", cols) + ")";
    }

    string CreateIndex(List<Tok> t)
    {
        bool unique = t[1].Is("UNIQUE"); int ix = t.FindIndex(x => x.Is("INDEX"));
        string name = t[ix + 1].S, table = Name(t, ix + 3);
        int o = t.FindIndex(ix, x => x.S == "("); int e = Sql.Match(t, o);
        return "CREATE " + (unique ? "UNIQUE " : "") + "INDEX " + Sql.Q(table + "$" + name) + " ON " + Sql.Q(table) + " (" + Sql.Join(t.GetRange(o + 1, e - o - 1)) + ")";
    }

    /// <summary>ALTER TABLE ... [WITH NOCHECK] ADD CONSTRAINT ... PRIMARY KEY/UNIQUE (as unique indexes "K$name"),
    /// FOREIGN KEY, CHECK (added to the table's definition).</summary>
    void AlterTable(List<Tok> t)
    {
        string table = Name(t, 2); int i = t.FindIndex(x => x.Is("ADD"));
        var clauses = new List<string>();
        foreach (var d in Sql.Parts(t, i + 1, t.Count))
        {
            string name = d[1].S; int k = 2;
            List<string> ColList(int from) { int o = d.FindIndex(from, x => x.S == "("); return d.GetRange(o + 1, Sql.Match(d, o) - o - 1).Where(x => x.Name).Select(x => x.S).ToList(); }
            string Cols(List<string> c) => "(" + string.Join(", ", c.Select(Sql.Q)) + ")";
            switch (d[k].U)
            {
                case "PRIMARY": case "UNIQUE":
                    var key = ColList(k);
                    if (key.Count == 1 && Columns(table).Any(c => c.type == "INTEGER" && c.name.Equals(key[0], StringComparison.OrdinalIgnoreCase))) break; // the identity is the row id
                    Sql.Exec(Db, "CREATE UNIQUE INDEX " + Sql.Q("K$" + name) + " ON " + Sql.Q(table) + " " + Cols(key)); break;
                case "FOREIGN":
                    int r = d.FindIndex(k, x => x.Is("REFERENCES"));
                    clauses.Add("CONSTRAINT " + Sql.Q(name) + " FOREIGN KEY " + Cols(ColList(k)) + " REFERENCES " + Sql.Q(Name(d, r + 1)) + " " + Cols(ColList(r))); break;
                case "CHECK":
                    int p = d.FindIndex(k, x => x.S == "(");
                    clauses.Add("CONSTRAINT " + Sql.Q(name) + " CHECK (" + Rewrite(d.GetRange(p + 1, Sql.Match(d, p) - p - 1), null) + ")"); break;
                default: throw new SqlError(102, $"Incorrect syntax near '{d[k].S}'.", 15);
            }
        }
        if (clauses.Count == 0) return;
        // SQLite cannot add constraints to a table; the table is empty when the program adds them,
        // so its stored definition is extended in place (the documented writable_schema way).
        string sql = (string)Sql.Query(Db, "SELECT sql FROM sqlite_master WHERE type = 'table' AND name = $n COLLATE NOCASE", ("$n", table)).FirstOrDefault()?[0]
            ?? throw new SqlError(4902, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
        sql = sql[..sql.LastIndexOf(')')] + ", " + string.Join(", ", clauses) + ")";
        long ver = (long)Sql.Query(Db, "PRAGMA schema_version")[0][0];
        Sql.Exec(Db, "PRAGMA writable_schema = ON");
        try
        {
            Sql.Exec(Db, "UPDATE sqlite_master SET sql = $s WHERE type = 'table' AND name = $n COLLATE NOCASE", ("$s", sql), ("$n", table));
            Sql.Exec(Db, $"PRAGMA schema_version = {ver + 1}");
        }
        finally { Sql.Exec(Db, "PRAGMA writable_schema = OFF"); }
    }

    /// <summary>Rewrites a DML/SELECT statement's tokens to SQLite text.</summary>
    string Rewrite(List<Tok> src, Dictionary<string, object> p)
    {
        var t = new List<Tok>(src);
        string k0 = t.Count > 0 ? t[0].U : "";
        if (k0 == "INSERT") Insert(t);
        if (k0 == "UPDATE") Update(t);
        if (k0 == "SELECT")
        {
            int into = -1, d = 0;
            for (int i = 0; i < t.Count; i++) { if (t[i].S == "(") d++; else if (t[i].S == ")") d--; else if (d == 0 && t[i].Is("INTO")) { into = i; break; } }
            if (into > 0)
            {
                string target = Name(t, into + 1); int after = AfterName(t, into + 1);
                var sel = t.Take(into).Concat(t.Skip(after)).ToList();
                colTypes = null;
                string select = Rewrite(sel, p);
                var cols = Sql.Describe(Db, select).Select(c => Sql.Q(c.name) + " " + (c.decl ?? "") + (Textual((c.decl ?? "").ToLowerInvariant()) ? " COLLATE CI" : ""));
                Sql.Exec(Db, "CREATE " + (target.StartsWith("#") ? "TEMP " : "") + "TABLE " + Sql.Q(target) + " (" + string.Join(", ", cols) + ")");
                return "INSERT INTO " + Sql.Q(target) + " " + select;
            }
        }
        if (k0 == "DELETE" && t.Count > 1 && !t[1].Is("FROM")) t.Insert(1, new Tok('w', "FROM"));
        var o = new List<string>(); var limits = new Dictionary<int, string>(); int depth = 0;
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (k.K == 'o' && k.S == "(") depth++;
            if (k.K == 'o' && k.S == ")") { if (limits.Remove(depth, out var l)) o.Add("LIMIT " + l); depth--; }
            if (k.Is("SELECT"))
            {
                o.Add("SELECT"); int j = i + 1;
                if (j < t.Count && (t[j].Is("DISTINCT") || t[j].Is("ALL"))) o.Add(t[j++].S);
                if (j < t.Count && t[j].Is("TOP"))
                {
                    if (t[j + 1].S == "(") { int e = Sql.Match(t, j + 1); limits[depth] = Sql.Join(t.GetRange(j + 2, e - j - 2)); j = e + 1; }
                    else { limits[depth] = t[j + 1].ToString(); j += 2; }
                    if (j < t.Count && t[j].Is("PERCENT")) j++;
                }
                i = j - 1; continue;
            }
            if (k.Is("SPACE") && i + 3 < t.Count && t[i + 1].S == "(" && t[i + 2].K == 'n' && t[i + 3].S == ")") { o.Add("'" + new string(' ', int.Parse(t[i + 2].S)) + "'"); i += 3; continue; }
            if (k.Is("@@IDENTITY")) { o.Add("last_identity()"); continue; }
            if (k.K == 'o' && k.S == "+" && Concat(t, i, p)) { o.Add("||"); continue; }
            // A string or parameter compared with a date or numeric column converts to the column's type.
            if ((k.K is 'p' or 's') && i >= 2 && IsCmp(t[i - 1]) && t[i - 2].Name || (k.K is 'p' or 's') && i + 2 < t.Count && IsCmp(t[i + 1]) && t[i + 2].Name)
            {
                int c = i >= 2 && IsCmp(t[i - 1]) && t[i - 2].Name ? i - 2 : i + 2;
                if (c == i + 2) c = AfterName(t, c) - 1;
                string kind = Kind(TypeOf(t[c].S));
                if (kind != null) { o.Add((kind == "date" ? "tdt(" : "tnum(") + k + ")"); continue; }
            }
            if ((k.K is 'p' or 's') && i >= 2 && (t[i - 1].Is("BETWEEN") || t[i - 1].Is("AND") && t.Take(i).Reverse().Skip(1).Take(4).Any(x => x.Is("BETWEEN"))))
            {
                int b = t.FindLastIndex(i - 1, x => x.Is("BETWEEN"));
                string kind = b > 0 && t[b - 1].Name ? Kind(TypeOf(t[b - 1].S)) : null;
                if (kind != null) { o.Add((kind == "date" ? "tdt(" : "tnum(") + k + ")"); continue; }
            }
            o.Add(k.ToString());
        }
        foreach (var l in limits.Values) o.Add("LIMIT " + l);
        return string.Join(" ", o);
    }

    static bool IsCmp(Tok k) => k.K == 'o' && k.S is "=" or "<" or ">" or "<=" or ">=" or "<>" or "!=";

    /// <summary>Whether the + at t[i] joins strings: a neighbour is a string literal, a string parameter,
    /// a string column, or a string function's result.</summary>
    bool Concat(List<Tok> t, int i, Dictionary<string, object> p)
    {
        bool Str(int j, bool left)
        {
            if (j < 0 || j >= t.Count) return false;
            var k = t[j];
            if (k.K == 's') return true;
            if (k.K == 'p') return p != null && p.TryGetValue(k.S.ToLowerInvariant(), out var v) && v is string;
            if (left && k.S == ")" && k.K == 'o')
            {
                int d = 0, o = j;
                for (; o >= 0; o--) { if (t[o].S == ")") d++; else if (t[o].S == "(" && --d == 0) break; }
                if (o > 0 && t[o - 1].K == 'w') return t[o - 1].Is("SPACE") || t[o - 1].Is("HOST_NAME");
                return o >= 0 && Str(o + 1, false);
            }
            if (!left && k.Is("SPACE") || !left && k.Is("HOST_NAME")) return true;
            if (k.Name)
            {
                if (!left) j = AfterName(t, j) - 1;
                var ty = TypeOf(t[j].S); return ty != null && Textual(ty.ToLowerInvariant());
            }
            return false;
        }
        return Str(i - 1, true) || Str(i + 1, false);
    }
    /// <summary>INSERT: drops table qualifiers in the column list and converts VALUES to the column types.</summary>
    void Insert(List<Tok> t)
    {
        int n = t[1].Is("INTO") ? 2 : 1; string table = Name(t, n); int i = AfterName(t, n);
        List<string> cols;
        if (i < t.Count && t[i].S == "(" && !(i + 1 < t.Count && t[i + 1].Is("SELECT")))
        {
            int e = Sql.Match(t, i);
            var parts = Sql.Parts(t, i + 1, e);
            cols = parts.Select(x => x[^1].S).ToList();
            t.RemoveRange(i + 1, e - i - 1);
            t.InsertRange(i + 1, cols.SelectMany((c, x) => x == 0 ? new[] { new Tok('i', c) } : new[] { new Tok('o', ","), new Tok('i', c) }));
            i = Sql.Match(t, i) + 1;
        }
        else cols = Columns(table).Where(c => c.type != "INTEGER").Select(c => c.name).ToList();
        if (i >= t.Count || !t[i].Is("VALUES")) return;
        var types = Columns(table).ToDictionary(c => c.name, c => c.type, StringComparer.OrdinalIgnoreCase);
        int o = i + 1;
        while (o < t.Count && t[o].S == "(")
        {
            int e = Sql.Match(t, o); var vals = Sql.Parts(t, o + 1, e);
            var nt = new List<Tok>();
            for (int v = 0; v < vals.Count; v++)
            {
                if (v > 0) nt.Add(new Tok('o', ","));
                string ty = v < cols.Count && types.TryGetValue(cols[v], out var x) ? x : null;
                nt.AddRange(Wrap(vals[v], ty));
            }
            t.RemoveRange(o + 1, e - o - 1); t.InsertRange(o + 1, nt);
            o = Sql.Match(t, o) + 1;
            if (o < t.Count && t[o].S == ",") o++;
        }
    }

    static List<Tok> Wrap(List<Tok> v, string type)
    {
        if (type == null || Kind(type) == null && !type.Contains("char") || v.Count == 1 && v[0].Is("NULL")) return v;
        return new List<Tok> { new('w', "tcv"), new('o', "(") }.Concat(v).Concat(new[] { new Tok('o', ","), new Tok('s', type), new Tok('o', ")") }).ToList();
    }

    /// <summary>UPDATE: unqualified SET targets, values converted to the column types.</summary>
    void Update(List<Tok> t)
    {
        string table = Name(t, 1); int set = t.FindIndex(x => x.Is("SET"));
        int end = set + 1, d = 0;
        for (; end < t.Count; end++) { if (t[end].S == "(") d++; else if (t[end].S == ")") d--; else if (d == 0 && (t[end].Is("WHERE") || t[end].Is("FROM"))) break; }
        var types = Columns(table).ToDictionary(c => c.name, c => c.type, StringComparer.OrdinalIgnoreCase);
        var nt = new List<Tok>();
        foreach (var a in Sql.Parts(t, set + 1, end))
        {
            int eq = a.FindIndex(x => x.S == "=" && x.K == 'o');
            string col = a[eq - 1].S;
            if (nt.Count > 0) nt.Add(new Tok('o', ","));
            nt.Add(new Tok('i', col)); nt.Add(new Tok('o', "="));
            nt.AddRange(Wrap(a.Skip(eq + 1).ToList(), types.TryGetValue(col, out var ty) ? ty : null));
        }
        t.RemoveRange(set + 1, end - set - 1); t.InsertRange(set + 1, nt);
        // UPDATE T SET ... FROM T JOIN ... WHERE ...: the rows of T that the join selects.
        int from = set + 1 + nt.Count;
        if (from < t.Count && t[from].Is("FROM"))
        {
            var sel = new List<Tok> { new('w', "WHERE"), new('w', "rowid"), new('w', "IN"), new('o', "("), new('w', "SELECT"), new('i', table), new('o', "."), new('w', "rowid") };
            sel.AddRange(t.Skip(from)); sel.Add(new Tok('o', ")"));
            t.RemoveRange(from, t.Count - from); t.AddRange(sel);
        }
    }
}
