// T-SQL to SQLite: tokens, statement splitting, rewriting, functions, values and error numbers.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn;

/// <summary>A token: K is w (word), i (quoted name), s (string), n (number), p (@param), o (operator).</summary>
record Tok(char K, string S)
{
    public string U => K == 'w' ? S.ToUpperInvariant() : "";
    public bool Is(string w) => K == 'w' && S.Equals(w, StringComparison.OrdinalIgnoreCase);
    public bool Name => K == 'w' || K == 'i';
    public override string ToString() => K switch
    {
        'i' => "\"" + S.Replace("\"", "\"\"") + "\"",
        's' => "'" + S.Replace("'", "''") + "'",
        'p' => S.ToLowerInvariant(),
        _ => S
    };
}

static partial class Sql
{
    static readonly CultureInfo US = CultureInfo.GetCultureInfo("en-US");
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public static List<Tok> Tokenize(string s)
    {
        var t = new List<Tok>(); int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? n : e + 2; continue; }
            if (c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : '"'; var b = new StringBuilder(); i++;
                while (i < n) { if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { b.Append(close); i += 2; continue; } break; } b.Append(s[i++]); }
                i++; t.Add(new Tok('i', b.ToString())); continue;
            }
            if (c == '\'' || (c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'')
            {
                if (c != '\'') i++;
                var b = new StringBuilder(); i++;
                while (i < n) { if (s[i] == '\'') { if (i + 1 < n && s[i + 1] == '\'') { b.Append('\''); i += 2; continue; } break; } b.Append(s[i++]); }
                if (i >= n) throw new SqlError(105, "Unclosed quotation mark after the character string '" + b + "'.");
                i++; t.Add(new Tok('s', b.ToString())); continue;
            }
            if (char.IsDigit(c) || c == '.' && i + 1 < n && char.IsDigit(s[i + 1]))
            {
                // A binary constant such as 0x1F is not one token: it gives the number 0 and the
                // word x1F, whereas SQL Server reads it as one varbinary literal.
                int st = i; while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || s[i + 1] == '-' || s[i + 1] == '+')) { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                t.Add(new Tok('n', s[st..i])); continue;
            }
            if (char.IsLetter(c) || c == '_' || c == '#' || c == '@')
            {
                int st = i; i++; while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '@' || s[i] == '$')) i++;
                string w = s[st..i];
                t.Add(c == '@' ? new Tok(w.StartsWith("@@") ? 'w' : 'p', w) : c == '#' ? new Tok('i', w) : new Tok('w', w)); continue;
            }
            if (c == '<' || c == '>' || c == '!')
            {
                int j = i + 1; while (j < n && (s[j] == ' ' || s[j] == '\t')) j++;
                if (j < n && (s[j] == '=' || c == '<' && s[j] == '>')) { t.Add(new Tok('o', c.ToString() + s[j])); i = j + 1; continue; }
            }
            t.Add(new Tok('o', c.ToString())); i++;
        }
        return t;
    }

    static readonly HashSet<string> Starters = new() { "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "EXEC", "EXECUTE", "BACKUP", "DBCC", "USE" };

    /// <summary>Splits a batch into statements at ';' or where a new statement starts.</summary>
    public static List<List<Tok>> Split(List<Tok> toks)
    {
        var all = new List<List<Tok>>(); var cur = new List<Tok>(); int depth = 0; bool values = false, select = false;
        void Flush() { if (cur.Count > 0) all.Add(cur); cur = new List<Tok>(); values = select = false; }
        for (int i = 0; i < toks.Count; i++)
        {
            var k = toks[i]; var prev = cur.Count > 0 ? cur[^1] : null;
            if (k.K == 'o' && k.S == ";" && depth == 0) { Flush(); continue; }
            if (k.K == 'o' && k.S == "(") depth++;
            if (k.K == 'o' && k.S == ")") depth--;
            if (depth == 0 && cur.Count > 0 && k.K == 'w' && prev?.Is("ON") != true)
            {
                string first = cur[0].U, u = k.U;
                bool split = Starters.Contains(u);
                if (u == "SELECT")
                    split = !(prev != null && (prev.Is("UNION") || prev.Is("ALL") || prev.Is("AS") || prev.Is("EXISTS")))
                        && !(first == "INSERT" && !values && !select);
                if (u == "SELECT" && first == "INSERT") select = true;
                if (split) Flush();
            }
            if (k.Is("VALUES")) values = true;
            cur.Add(k);
        }
        Flush();
        return all;
    }

    public static int Match(List<Tok> t, int open)
    {
        int d = 0;
        for (int i = open; i < t.Count; i++)
        {
            if (t[i].K == 'o' && t[i].S == "(") d++;
            else if (t[i].K == 'o' && t[i].S == ")" && --d == 0) return i;
        }
        throw new SqlError(102, "Incorrect syntax near '('.");
    }

    /// <summary>Top-level comma-separated parts of t[from..to).</summary>
    public static List<List<Tok>> Parts(List<Tok> t, int from, int to)
    {
        var r = new List<List<Tok>> { new() }; int d = 0;
        for (int i = from; i < to; i++)
        {
            var k = t[i];
            if (k.K == 'o' && k.S == "(") d++; else if (k.K == 'o' && k.S == ")") d--;
            if (d == 0 && k.K == 'o' && k.S == ",") { r.Add(new()); continue; }
            r[^1].Add(k);
        }
        return r;
    }

    public static string Join(IEnumerable<Tok> t) => string.Join(" ", t.Select(x => x.ToString()));
    public static string Q(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";

    // ---------------------------------------------------------------- values
    public static string FormatDate(DateTime d)
    {
        var day = d.Date; double ms = Math.Round((d - day).TotalMilliseconds * 0.3) / 0.3;
        return day.AddMilliseconds(Math.Round(ms)).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
    }
    public static string ToText(object v) => v switch
    {
        null => null,
        string s => s,
        double d => d.ToString("0.###############", Inv),
        decimal m => m.ToString(Inv),
        DateTime d => FormatDate(d),
        byte[] b => Encoding.Unicode.GetString(b),
        _ => Convert.ToString(v, Inv)
    };
    public static long ToLong(object v) => v switch
    {
        long l => l, double d => (long)d, decimal m => (long)m, string s => (long)ToDecimal(s), _ => Convert.ToInt64(v)
    };
    public static double ToDouble(object v) => v is string s ? (double)ToDecimal(s) : Convert.ToDouble(v, Inv);
    public static decimal ToDecimal(object v)
    {
        if (v is string s)
        {
            s = s.Trim(); if (s == "") return 0;
            if (decimal.TryParse(s, NumberStyles.Float, Inv, out var m)) return m;
            throw new SqlError(8114, $"Error converting data type varchar to numeric.");
        }
        return v is double d ? (decimal)d : Convert.ToDecimal(v, Inv);
    }
    public static DateTime ToDate(object v)
    {
        if (v is DateTime d) return d;
        if (v is long || v is double) return new DateTime(1900, 1, 1).AddDays(ToDouble(v));
        string s = ToText(v).Trim();
        if (s == "") return new DateTime(1900, 1, 1);
        if (DateTime.TryParseExact(s, "yyyy-MM-dd HH:mm:ss.fff", Inv, DateTimeStyles.None, out d)) return d;
        if (Regex.IsMatch(s, @"^\d{8}$") && DateTime.TryParseExact(s, "yyyyMMdd", Inv, DateTimeStyles.None, out d)) return d;
        if (Regex.IsMatch(s, @"^\d{4}-\d{1,2}-\d{1,2}") && DateTime.TryParse(s, Inv, DateTimeStyles.None, out d)) return d;
        if (DateTime.TryParse(s, US, DateTimeStyles.None, out d)) return d;
        throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
    }
    /// <summary>A number for a comparison with a numeric column ('' is 0, 'True' is 1).</summary>
    public static object ToNum(object v)
    {
        if (v is not string s) return v;
        s = s.Trim();
        if (s == "") return 0L;
        if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L;
        if (s.Equals("false", StringComparison.OrdinalIgnoreCase)) return 0L;
        if (long.TryParse(s, NumberStyles.Integer, Inv, out var l)) return l;
        // A decimal string such as '1.5' comes back as a double, whereas SQL Server, converting
        // the varchar to int, raises error 245.
        if (double.TryParse(s, NumberStyles.Float, Inv, out var d)) return d;
        throw new SqlError(245, $"Conversion failed when converting the varchar value '{s}' to data type int.");
    }

    /// <summary>Converts a value to a column's declared type as SQL Server stores it.</summary>
    public static object ToType(object v, string decl)
    {
        var c = Col.FromDecl("", decl);
        switch (c?.Type)
        {
            // For int no range check is made, so a value past the int range is stored as a long
            // where SQL Server raises an arithmetic overflow.
            case "int": case "bigint": { var n = ToNum(v); return n is double d ? (long)d : ToLong(n); }
            case "bit": return ToLong(ToNum(v)) != 0 ? 1L : 0L;
            // Decimal values are kept as doubles, so digits beyond double precision are lost, and
            // precision overflow is not checked as SQL Server does.
            case "decimal": return (double)Math.Round(ToDecimal(ToNum(v)), c.Scale, MidpointRounding.AwayFromZero);
            case "float": return ToDouble(ToNum(v));
            case "datetime": return FormatDate(ToDate(v));
            case "varchar": case "char":
                string t = ToText(v);
                if (c.Len > 0 && t.TrimEnd(' ').Length > c.Len) throw new SqlError(8152, "String or binary data would be truncated.");
                // char values are not padded with spaces to the declared length, unlike SQL
                // Server.
                return v is string ? v : t;
            default: return v;
        }
    }

    public static void RegisterFunctions(SqliteConnection c, Session s)
    {
        c.CreateFunction("getdate", () => FormatDate(DateTime.Now), false);
        c.CreateFunction("host_name", () => s?.Host ?? "", false);
        c.CreateFunction("scope_identity", () => s?.ScopeIdentity, false);
        c.CreateFunction("last_identity", () => s?.LastIdentity, false);
        // A negative count gives an empty string here, while SQL Server's SPACE returns NULL.
        c.CreateFunction("space", (long n) => new string(' ', (int)Math.Max(0, n)), true);
        // SQL NULL stays NULL.
        c.CreateFunction("tdt", (object x) => x is null or DBNull ? null : FormatDate(ToDate(x)), true);
        c.CreateFunction("tnum", (object x) => x is null or DBNull ? null : ToNum(x), true);
        c.CreateFunction("tcv", (object x, string decl) => x is null or DBNull ? null : ToType(x, decl), true);
    }

    // ---------------------------------------------------------------- direct SQLite access
    public static void Exec(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        cmd.ExecuteNonQuery();
    }
    public static List<object[]> Query(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        using var r = cmd.ExecuteReader(); var l = new List<object[]>();
        while (r.Read()) { var row = new object[r.FieldCount]; r.GetValues(row); for (int i = 0; i < row.Length; i++) if (row[i] is DBNull) row[i] = null; l.Add(row); }
        return l;
    }

    /// <summary>Result of one statement run on SQLite.</summary>
    public class Result { public List<Col> Cols; public List<object[]> Rows; public long Changes; public bool Dml; }

    /// <summary>Runs one SQLite statement with T-SQL parameters (names lower case, bound by name).</summary>
    public static Result Run(SqliteConnection c, string sql, IDictionary<string, object> ps)
    {
        var db = c.Handle;
        int rc = raw.sqlite3_prepare_v2(db, sql, out sqlite3_stmt st);
        if (rc != 0) throw Fail(c, rc);
        try
        {
            int np = raw.sqlite3_bind_parameter_count(st);
            for (int i = 1; i <= np; i++)
            {
                string name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                if (ps == null || !ps.TryGetValue(name, out var v))
                    throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);
                switch (v)
                {
                    case null: raw.sqlite3_bind_null(st, i); break;
                    case long l: raw.sqlite3_bind_int64(st, i, l); break;
                    case int n: raw.sqlite3_bind_int64(st, i, n); break;
                    case bool b: raw.sqlite3_bind_int64(st, i, b ? 1 : 0); break;
                    case double d: raw.sqlite3_bind_double(st, i, d); break;
                    // Decimal parameters are bound as doubles, losing digits that an exact SQL
                    // Server decimal keeps.
                    case decimal m: raw.sqlite3_bind_double(st, i, (double)m); break;
                    case DateTime dt: raw.sqlite3_bind_text(st, i, FormatDate(dt)); break;
                    case byte[] bl: raw.sqlite3_bind_blob(st, i, bl); break;
                    default: raw.sqlite3_bind_text(st, i, ToText(v)); break;
                }
            }
            int nc = raw.sqlite3_column_count(st);
            var res = new Result { Rows = new() };
            while ((rc = raw.sqlite3_step(st)) == raw.SQLITE_ROW)
            {
                var row = new object[nc];
                for (int i = 0; i < nc; i++)
                    row[i] = raw.sqlite3_column_type(st, i) switch
                    {
                        raw.SQLITE_INTEGER => raw.sqlite3_column_int64(st, i),
                        raw.SQLITE_FLOAT => raw.sqlite3_column_double(st, i),
                        raw.SQLITE_TEXT => raw.sqlite3_column_text(st, i).utf8_to_string(),
                        raw.SQLITE_BLOB => raw.sqlite3_column_blob(st, i).ToArray(),
                        _ => null
                    };
                res.Rows.Add(row);
            }
            if (rc != raw.SQLITE_DONE) throw Fail(c, rc);
            if (nc > 0)
            {
                res.Cols = new();
                for (int i = 0; i < nc; i++)
                {
                    string name = raw.sqlite3_column_name(st, i).utf8_to_string(), decl = raw.sqlite3_column_decltype(st, i).utf8_to_string();
                    int k = i;
                    var col = decl == null ? null : Col.FromDecl(name, decl);
                    res.Cols.Add(col ?? Col.FromValues(name, res.Rows.Select(r => r[k]), decl != null));
                }
            }
            else { res.Changes = raw.sqlite3_changes(db); res.Dml = Regex.IsMatch(sql, @"^\s*(INSERT|UPDATE|DELETE)\b", RegexOptions.IgnoreCase); }
            return res;
        }
        finally { raw.sqlite3_finalize(st); }
    }

    /// <summary>Names and declared types of a query's columns.</summary>
    public static List<(string name, string decl)> Describe(SqliteConnection c, string sql)
    {
        int rc = raw.sqlite3_prepare_v2(c.Handle, sql, out sqlite3_stmt st);
        if (rc != 0) throw Fail(c, rc);
        try
        {
            return Enumerable.Range(0, raw.sqlite3_column_count(st)).Select(i => (raw.sqlite3_column_name(st, i).utf8_to_string(), raw.sqlite3_column_decltype(st, i).utf8_to_string())).ToList();
        }
        finally { raw.sqlite3_finalize(st); }
    }

    static Exception Fail(SqliteConnection c, int rc) => new SqliteException(raw.sqlite3_errmsg(c.Handle).utf8_to_string(), rc, raw.sqlite3_extended_errcode(c.Handle));

    /// <summary>The SQL Server error number and text for an exception from SQLite or the rewriter.</summary>
    public static SqlError Translate(Exception e, Session s = null)
    {
        if (e is SqlError se) return se;
        string m = e.Message; Match x;
        if (e is SqliteException)
        {
            if ((x = Regex.Match(m, @"UNIQUE constraint failed: (\w+)\.([\w, .]+)")).Success)
            {
                string table = x.Groups[1].Value;
                var cols = Regex.Matches(x.Groups[2].Value, @"\w+\.(\w+)").Select(g => g.Groups[1].Value).Prepend(x.Groups[2].Value.Split(',')[0].Trim()).Distinct().ToList();
                string index = s?.IndexFor(table, cols);
                if (index != null && !index.StartsWith("K$") && !index.StartsWith("sqlite_autoindex"))
                    return new SqlError(2601, $"Cannot insert duplicate key row in object 'dbo.{table}' with unique index '{index[(index.IndexOf('$') + 1)..]}'.");
                string name = index?.Replace("K$", "") ?? "PK_" + table;
                return new SqlError(2627, $"Violation of {(name.StartsWith("PK") ? "PRIMARY" : "UNIQUE")} KEY constraint '{name}'. Cannot insert duplicate key in object 'dbo.{table}'.");
            }
            if ((x = Regex.Match(m, @"NOT NULL constraint failed: (\w+)\.(\w+)")).Success)
                return new SqlError(515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table '{x.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
            // The message names no constraint, database, table or column, which SQL Server's text
            // for error 547 does.
            if (m.Contains("FOREIGN KEY constraint failed")) return new SqlError(547, "The statement conflicted with a FOREIGN KEY constraint.");
            if ((x = Regex.Match(m, @"CHECK constraint failed: (.*)")).Success) return new SqlError(547, $"The statement conflicted with the CHECK constraint \"{x.Groups[1].Value.Trim()}\".");
            if ((x = Regex.Match(m, @"no such table: (?:\w+\.)?(.+?)'?$")).Success) return new SqlError(208, $"Invalid object name '{x.Groups[1].Value}'.");
            if ((x = Regex.Match(m, @"no such column: (?:.*\.)?(.+?)'?$")).Success) return new SqlError(207, $"Invalid column name '{x.Groups[1].Value}'.");
            if ((x = Regex.Match(m, @"(?:table|index) ""?(.+?)""? already exists")).Success) return new SqlError(2714, $"There is already an object named '{x.Groups[1].Value}' in the database.");
            if ((x = Regex.Match(m, @"near ""(.*)"": syntax error")).Success) return new SqlError(102, $"Incorrect syntax near '{x.Groups[1].Value}'.", 15);
            if (m.Contains("syntax error")) return new SqlError(102, "Incorrect syntax.", 15);
            if ((x = Regex.Match(m, @"(Conversion failed.*|Error converting.*)")).Success) return new SqlError(m.Contains("date") ? 241 : 245, x.Groups[1].Value);
            if (m.StartsWith("String or binary data")) return new SqlError(8152, m);
            if (m.Contains("database is locked")) return new SqlError(1222, "Lock request time out period exceeded.");
        }
        // A statement the rewriter could not take apart is malformed T-SQL.
        if (e is ArgumentException or IndexOutOfRangeException or InvalidOperationException) return new SqlError(102, "Incorrect syntax.", 15);
        return new SqlError(50000, m);
    }
}
