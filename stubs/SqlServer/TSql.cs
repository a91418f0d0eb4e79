// Part of the SQL Server stand-in: splits a T-SQL batch into statements and rewrites each into SQLite
// (TOP, + concatenation, CONVERT/CAST, date functions, ISNULL/LEN/LEFT/RIGHT, @@IDENTITY, catalog probes,
// CREATE/ALTER TABLE forms, TRUNCATE, USE/CREATE DATABASE/BACKUP), and the Service Broker part that
// SqlDependency needs (Broker).
using System.Text;
using System.Text.RegularExpressions;

/// <summary>
/// Tokenize breaks a batch into tagged tokens, Split groups them into statements, and Plan turns
/// each statement into SQLite text, direct calls on the Engine, or flags such as Done, Count and
/// Modifies. Region, Func and Fold do the expression rewriting that Plan, CreateTable and
/// AlterTable share. StaticType and the helpers it calls read the thread-static session and alias
/// map that Context sets, so Context must run on the same thread before Plan for select-list types
/// to come out; without it those types are null. Broker keeps its subscriptions and message queues
/// under one lock: Changed enqueues and pulses, and the WAITFOR branch of Execute waits on that
/// lock.
/// </summary>
class Tok
{
    public char K; // W word, S string, Q quoted name, N number, V variable, O operator
    public string T;
    public string U => T.ToUpperInvariant();
    public Tok(char k, string t) { K = k; T = t; }
    public bool Is(string w) => K == 'W' && string.Equals(T, w, StringComparison.OrdinalIgnoreCase);
    public bool Op(string o) => K == 'O' && T == o;
    public string Name => K == 'Q' ? T.Substring(1, T.Length - 2) : K == 'S' ? T.Substring(1, T.Length - 2).Replace("''", "'") : T;
    public override string ToString() => T;
}

class Plan
{
    public bool Done, Count;
    public string Use, Modifies, ModifyKind, IfCondition;
    public List<Tok> IfBody;
    public List<string> Sql = new List<string>();
    public List<SqlType> ColumnTypes;
}

static class TSql
{
    public static List<Tok> Tokenize(string s)
    {
        var r = new List<Tok>(); int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? n : e + 2; continue; }
            if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'')
            {
                int j = i + 1;
                while (j < n) { if (s[j] == '\'') { if (j + 1 < n && s[j + 1] == '\'') j += 2; else break; } else j++; }
                r.Add(new Tok('S', s.Substring(i, Math.Min(j + 1, n) - i))); i = j + 1; continue;
            }
            if (c == '[' || c == '"')
            {
                int j = s.IndexOf(c == '[' ? ']' : '"', i + 1); if (j < 0) j = n - 1;
                r.Add(new Tok('Q', s.Substring(i, j - i + 1))); i = j + 1; continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int j = i; while (j < n && (char.IsDigit(s[j]) || s[j] == '.')) j++;
                if (j < n && (s[j] == 'e' || s[j] == 'E') && j + 1 < n && (char.IsDigit(s[j + 1]) || ((s[j + 1] == '-' || s[j + 1] == '+') && j + 2 < n && char.IsDigit(s[j + 2])))) { j += 2; while (j < n && char.IsDigit(s[j])) j++; }
                r.Add(new Tok('N', s.Substring(i, j - i))); i = j; continue;
            }
            if (c == '@' || char.IsLetter(c) || c == '_' || c == '#')
            {
                int j = i + 1; while (j < n && (char.IsLetterOrDigit(s[j]) || s[j] == '_' || s[j] == '@' || s[j] == '#' || s[j] == '$')) j++;
                r.Add(new Tok(c == '@' ? 'V' : 'W', s.Substring(i, j - i))); i = j; continue;
            }
            string two = i + 1 < n ? s.Substring(i, 2) : "";
            if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "||") { r.Add(new Tok('O', two)); i += 2; continue; }
            r.Add(new Tok('O', c.ToString())); i++;
        }
        // dbo. and [dbo]. name no schema in SQLite
        for (int k = r.Count - 2; k >= 0; k--)
            if ((r[k].Is("dbo") || r[k].T.Equals("[dbo]", StringComparison.OrdinalIgnoreCase)) && r[k + 1].Op(".")) r.RemoveRange(k, 2);
        return r;
    }

    static readonly HashSet<string> Starters = new(StringComparer.OrdinalIgnoreCase)
    { "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "TRUNCATE", "USE", "SET", "BACKUP", "DECLARE", "EXEC", "EXECUTE", "IF", "GRANT", "SELECT", "GO", "PRINT" };

    /// <summary>Splits a batch at ';', GO and the first word of each statement at the outer level.</summary>
    public static List<List<Tok>> Split(string batch)
    {
        var toks = Tokenize(batch); var res = new List<List<Tok>>(); var cur = new List<Tok>(); int depth = 0;
        void Flush() { if (cur.Count > 0) res.Add(cur); cur = new List<Tok>(); }
        for (int i = 0; i < toks.Count; i++)
        {
            var t = toks[i];
            if (t.Op("(")) depth++; else if (t.Op(")")) depth--;
            if (depth == 0 && t.Op(";")) { Flush(); continue; }
            if (depth == 0 && t.Is("GO")) { Flush(); continue; }
            if (depth == 0 && t.K == 'W' && Starters.Contains(t.T) && cur.Count > 0 && NewStatement(cur, t, i > 0 ? toks[i - 1] : null)) Flush();
            cur.Add(t);
        }
        Flush();
        return res;
    }

    static bool NewStatement(List<Tok> cur, Tok t, Tok prev)
    {
        var first = cur[0];
        if (first.Is("IF")) return cur.Count > 1 && cur.Skip(1).Any(x => x.K == 'W' && Starters.Contains(x.T) && !x.Is("SELECT")) ;
        if (first.Is("SET")) return true; // SET IDENTITY_INSERT t ON / SET NOCOUNT ON end where the next statement starts
        if (prev != null && (prev.Is("ON") || prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT") || prev.Is("FOR"))) return false;
        if (t.Is("SET")) return !first.Is("UPDATE") && !first.Is("ALTER");
        if (t.Is("SELECT") && (first.Is("CREATE") || first.Is("ALTER"))) return false;
        if (t.Is("SELECT") && first.Is("INSERT") && !cur.Any(x => x.Is("VALUES") || x.Is("SELECT"))) return false;
        if ((t.Is("DROP") || t.Is("ALTER")) && first.Is("ALTER")) return false;
        if (t.Is("CREATE") && first.Is("CREATE") && cur.Count == 1) return false;
        if (t.Is("UPDATE") && prev != null && prev.Is("FOR")) return false;
        return true;
    }

    static int Match(List<Tok> t, int open)
    {
        int d = 0;
        for (int i = open; i < t.Count; i++) { if (t[i].Op("(")) d++; else if (t[i].Op(")") && --d == 0) return i; }
        throw new SqlError(102, "Incorrect syntax near '('.");
    }

    static string Raw(List<Tok> t, int a, int b) => string.Join(" ", t.Skip(a).Take(b - a).Select(x => x.T));
    static string Lit(string s) => "'" + s.Replace("'", "''") + "'";

    // ---------------------------------------------------------------- statements

    public static Plan Plan(Engine e, Session s, List<Tok> t, Dictionary<string, object> args)
    {
        var p = new Plan(); string k0 = t[0].U, k1 = t.Count > 1 ? t[1].U : "";
        switch (k0)
        {
            case "USE": p.Use = t[1].Name; return p;
            case "SET":
                if (t.Count > 1 && t[1].K == 'V') throw new SqlError(137, $"Must declare the scalar variable \"{t[1].T}\".");
                // SET options such as NOCOUNT or IDENTITY_INSERT are accepted here and have no
                // effect, whereas SQL Server applies them to the session.
                p.Done = true; return p;
            // SQL Server begins, commits or rolls back a transaction for these statements; here
            // they only mark the plan done, so a ROLLBACK undoes nothing.
            case "BEGIN": case "COMMIT": case "ROLLBACK": case "PRINT": p.Done = true; return p;
            case "DECLARE": case "EXEC": case "EXECUTE": case "GRANT":
                // SQL Server runs variable declarations, procedure calls and permission grants;
                // here each fails with error 2812, the number SQL Server uses for a procedure it
                // cannot find.
                throw new SqlError(2812, "The SQL Server stand-in runs no stored procedures or variables: " + Raw(t, 0, Math.Min(t.Count, 4)));
            case "BACKUP":
                {
                    string Val(Tok x) => x.K == 'V' ? Engine.Text(args.TryGetValue(x.T, out var v) ? v : null) ?? throw new SqlError(137, $"Must declare the scalar variable \"{x.T}\".") : x.Name;
                    int to = t.FindIndex(x => x.Is("DISK"));
                    e.Backup(s, Val(t[2]), Val(t.Skip(to).First(x => x.K is 'S' or 'V'))); p.Done = true; return p;
                }
            case "TRUNCATE":
                {
                    string tbl = t[2].Name; p.Modifies = tbl; p.ModifyKind = "truncate";
                    p.Sql.Add($"DELETE FROM \"{tbl}\""); p.Sql.Add($"DELETE FROM sqlite_sequence WHERE name = {Lit(tbl)}"); return p;
                }
            case "IF":
                {
                    int i = 1; int depth = 0;
                    for (; i < t.Count; i++)
                    {
                        if (t[i].Op("(")) depth++; else if (t[i].Op(")")) depth--;
                        else if (depth == 0 && t[i].K == 'W' && (Starters.Contains(t[i].T) && !t[i].Is("SELECT") || t[i].Is("BEGIN"))) break;
                    }
                    p.IfCondition = Region(t, 1, i);
                    var body = t.Skip(i).ToList();
                    if (body.Count > 0 && body[0].Is("BEGIN")) { body.RemoveAt(0); if (body.Count > 0 && body[^1].Is("END")) body.RemoveAt(body.Count - 1); }
                    p.IfBody = body; return p;
                }
            case "CREATE":
                if (k1 == "DATABASE") { e.CreateDatabase(t[2].Name); p.Done = true; return p; }
                if (k1 == "TABLE")
                {
                    p.Sql.Add(CreateTable(t));
                    int open = t.FindIndex(x => x.Op("("));
                    foreach (var it in Items(t, open + 1, Match(t, open))) p.Sql.AddRange(DateTriggers(t[2].Name, it));
                    return p;
                }
                if (t.Take(4).Any(x => x.Is("INDEX"))) { p.Sql.Add(CreateIndex(t)); return p; }
                break;
            case "DROP":
                if (k1 == "DATABASE") { e.DropDatabase(t[2].Name); p.Done = true; return p; }
                break;
            case "ALTER":
                // ALTER DATABASE changes nothing here, unlike SQL Server, which applies the given
                // option.
                if (k1 == "DATABASE") { p.Done = true; return p; }
                if (k1 == "TABLE") return AlterTable(e, s, t, p);
                break;
            case "INSERT": case "UPDATE": case "DELETE":
                {
                    int i = 1;
                    while (i < t.Count && (t[i].Is("INTO") || t[i].Is("FROM") || t[i].Is("TOP") || t[i].Op("(") || t[i].K == 'N' || t[i].Op(")"))) i++;
                    p.Modifies = t[i].Name; p.ModifyKind = k0.ToLowerInvariant(); p.Count = true;
                    break;
                }
            case "SELECT": p.ColumnTypes = SelectTypes(t); break;
        }
        p.Sql.Add(Region(t, 0, t.Count));
        return p;
    }

    /// <summary>Column types of select-list items as SQL Server types them: CONVERT/CAST, @@IDENTITY, and
    /// ISNULL/COALESCE/SUM/MIN/MAX/ABS/ROUND over a table column take that column's declared type.</summary>
    static List<SqlType> SelectTypes(List<Tok> t)
    {
        var res = new List<SqlType>(); int i = 1;
        if (i < t.Count && t[i].Is("DISTINCT")) i++;
        if (i < t.Count && t[i].Is("TOP")) { i++; if (t[i].Op("(")) i = Match(t, i) + 1; else i++; }
        int start = i, depth = 0;
        for (; i <= t.Count; i++)
        {
            bool end = i == t.Count || depth == 0 && (t[i].Is("FROM") || t[i].Is("INTO") || t[i].Is("WHERE") || t[i].Is("UNION") || t[i].Is("ORDER"));
            if (end || depth == 0 && t[i].Op(","))
            {
                int e = i;
                if (e - start >= 2 && t[e - 2].Is("AS")) e -= 2;
                else if (e - start >= 2 && t[e - 1].K is 'W' or 'Q' && !Keywords.Contains(t[e - 1].T) && (t[e - 2].Op(")") || t[e - 2].K is 'W' or 'Q')) e -= 1;
                if (e > start && t[e - 1].Op("*") && (e - start == 1 || t[e - 2].Op("."))) return null; // * and t.* give columns of their own
                res.Add(e > start ? StaticType(t, start, e) : null); start = i + 1;
                if (end) break;
                continue;
            }
            if (t[i].Op("(")) depth++; else if (t[i].Op(")")) depth--;
        }
        return res;
    }

    [ThreadStatic] static Session ctx;
    [ThreadStatic] static Dictionary<string, string> ctxTables;

    /// <summary>Sets the session and the tables (by alias) of the statement being rewritten.</summary>
    public static void Context(Session s, List<Tok> t)
    {
        ctx = s; ctxTables = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        for (int i = 0; i + 1 < t.Count; i++)
            if ((t[i].Is("FROM") || t[i].Is("JOIN") || t[i].Is("UPDATE") || t[i].Is("INTO")) && t[i + 1].K is 'W' or 'Q')
            {
                string table = t[i + 1].Name; int k = i + 2;
                if (k < t.Count && t[k].Is("AS")) k++;
                string alias = k < t.Count && t[k].K is 'W' or 'Q' && !Keywords.Contains(t[k].T) && !t[k].Is("WITH") ? t[k].Name : table;
                ctxTables[alias] = table; ctxTables[table] = table;
            }
    }

    /// <summary>The type SQL Server gives tokens [a, b) of an expression, where it can be told before running it.</summary>
    static SqlType StaticType(List<Tok> t, int a, int b)
    {
        if (ctx?.Conn == null || ctxTables == null) return null;
        if (b - a == 1 && t[a].K is 'W' or 'Q') return ctxTables.Values.Distinct().Select(tb => SqlType.FromDecl(ctx.Conn.DeclaredType(tb, t[a].Name))).FirstOrDefault(x => x != null);
        if (b - a == 3 && t[a + 1].Op(".") && ctxTables.TryGetValue(t[a].Name, out var table)) return SqlType.FromDecl(ctx.Conn.DeclaredType(table, t[a + 2].Name));
        if (b - a == 1 && t[a].K == 'V' && t[a].T.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase)) return new SqlType('d') { Precision = 38, Scale = 0 };
        if (Joined(t, a, b, out var joined)) return joined;
        if (t[a].K != 'W' || a + 1 >= b || !t[a + 1].Op("(") || Match(t, a + 1) != b - 1) return Arithmetic(t, a, b);
        switch (t[a].U)
        {
            case "SCOPE_IDENTITY": return new SqlType('d') { Precision = 38, Scale = 0 };
            case "CONVERT":
                {
                    int c = a + 2, d = 0;
                    while (c < b && !(d == 0 && t[c].Op(","))) { if (t[c].Op("(")) d++; else if (t[c].Op(")")) d--; c++; }
                    return SqlType.FromDecl(Raw(t, a + 2, c).Replace(" ", ""));
                }
            case "CAST":
                {
                    int asAt = b - 2; while (asAt > a && !t[asAt].Is("AS")) asAt--;
                    return SqlType.FromDecl(Raw(t, asAt + 1, b - 1).Replace(" ", ""));
                }
            case "ISNULL": case "COALESCE": case "SUM": case "MIN": case "MAX": case "ABS": case "ROUND":
                {
                    int c = a + 2, d = 0;
                    while (c < b - 1 && !(d == 0 && t[c].Op(","))) { if (t[c].Op("(")) d++; else if (t[c].Op(")")) d--; c++; }
                    var inner = StaticType(t, a + 2, c);
                    return inner?.Kind == 'd' && t[a].U == "SUM" ? new SqlType('d') { Precision = 38, Scale = inner.Scale } : inner;
                }
        }
        return Arithmetic(t, a, b);
    }

    static readonly HashSet<string> NumericFunctions = new(StringComparer.OrdinalIgnoreCase) { "SUM", "MIN", "MAX", "AVG", "ABS", "ROUND", "ISNULL", "COALESCE", "CEILING", "FLOOR" };

    /// <summary>Operands joined by + - * / % at the outer level (or one in parentheses), typed as SQL Server does:
    /// varchar when one is a string (concatenation), else float, decimal or money when one is; false when not joined.</summary>
    static bool Joined(List<Tok> t, int a, int b, out SqlType type)
    {
        type = null;
        if (t[a].Op("(") && Match(t, a) == b - 1) { type = StaticType(t, a + 1, b - 1); return true; }
        var parts = new List<(int, int, string)>(); int s = a, d = 0; string op = "+";
        for (int i = a; i <= b; i++)
        {
            if (i < b && (t[i].Op("(") || t[i].Is("CASE"))) d++; else if (i < b && (t[i].Op(")") || t[i].Is("END"))) d--;
            else if (i == b || d == 0 && t[i].K == 'O' && t[i].T is "+" or "-" or "*" or "/" or "%" && i > s) { if (i > s) parts.Add((s, i, op)); if (i < b) op = t[i].T; s = i + 1; }
        }
        if (parts.Count < 2) return false;
        var types = parts.Select(x =>
        {
            var (f, e, o) = x; while (f < e - 1 && t[f].Op("-")) f++;
            var ty = e - f == 1 && t[f].K == 'S' ? new SqlType('a') : e - f == 1 && t[f].K == 'N' ? (t[f].T.Contains('.') ? new SqlType('d') { Scale = t[f].T.Length - t[f].T.IndexOf('.') - 1 } : new SqlType('i', 4)) : StaticType(t, f, e);
            return (ty, o);
        }).ToList();
        if (types.Any(x => x.Item1?.Kind is 'a' or 'n')) type = new SqlType('a');
        else if (types.Any(x => x.Item1?.Kind == 'f')) type = new SqlType('f');
        else if (types.Any(x => x.Item1?.Kind == 'd'))
        {
            int scale = 0;
            foreach (var (ty, o) in types) { int sc = ty?.Kind == 'd' ? ty.Scale : ty?.Kind == 'm' ? 4 : 0; scale = o == "*" ? scale + sc : o == "/" ? Math.Max(6, scale) : Math.Max(scale, sc); }
            type = new SqlType('d') { Precision = 38, Scale = Math.Min(scale, 18) };
        }
        else if (types.Any(x => x.Item1?.Kind == 'm')) type = new SqlType('m');
        else type = Arithmetic(t, a, b);
        return true;
    }

    /// <summary>Arithmetic over columns: decimal (or money) when one of its columns is, as SQL Server's type precedence gives.</summary>
    static SqlType Arithmetic(List<Tok> t, int a, int b)
    {
        SqlType best = null;
        for (int i = a; i < b; i++)
        {
            var x = t[i];
            if (x.K == 'S' || x.K == 'V') return null;
            if (x.K == 'O' || x.K == 'N') continue;
            if (x.K == 'W' && NumericFunctions.Contains(x.T) && i + 1 < b && t[i + 1].Op("(")) continue;
            if (i + 1 < b && t[i + 1].Op(".")) { i++; continue; }
            var ty = ctxTables.Values.Distinct().Select(tb => SqlType.FromDecl(ctx.Conn.DeclaredType(tb, x.Name))).FirstOrDefault(y => y != null);
            if (ty == null || ty.Kind is not ('i' or 'd' or 'm' or 'f')) return null;
            if (ty.Kind is 'd' or 'm' && (best == null || best.Kind == 'i' || best.Kind == 'd' && ty.Scale > best.Scale)) best = ty.Kind == 'm' ? ty : new SqlType('d') { Precision = 38, Scale = ty.Scale };
            else if (best == null) best = ty;
        }
        return best?.Kind is 'd' or 'm' ? best : null;
    }

    // ---------------------------------------------------------------- expressions

    static readonly HashSet<string> Keywords = new(StringComparer.OrdinalIgnoreCase)
    {
        "SELECT", "DISTINCT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "WHEN", "THEN", "ELSE", "END", "CASE", "IN", "LIKE", "IS",
        "BETWEEN", "SET", "VALUES", "ORDER", "GROUP", "BY", "HAVING", "UNION", "ALL", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS",
        "INTO", "INSERT", "UPDATE", "DELETE", "ASC", "DESC", "EXISTS", "ESCAPE", "EXCEPT", "INTERSECT", "DEFAULT", "COLLATE", "FULL", "WITH", "APPLY"
    };
    static readonly HashSet<string> Boundary = new() { ",", "=", "<", ">", "<=", ">=", "<>", "!=", ";", "!<", "!>" };
    static readonly Regex UsDate = new(@"^\d{1,2}/\d{1,2}/\d{4}( \d{1,2}:\d{2}(:\d{2})?( ?[AaPp][Mm])?)?$");

    record Piece(string Text, char Kind); // a atom, o operator, k boundary

    /// <summary>Rewrites tokens [a, b) of one nesting level into SQLite.</summary>
    public static string Region(List<Tok> t, int a, int b)
    {
        var ps = new List<Piece>(); string limit = null; bool orderBy = false;
        for (int i = a; i < b; i++)
        {
            var x = t[i];
            if (x.K == 'W')
            {
                if (x.Is("SELECT"))
                {
                    ps.Add(new Piece("SELECT", 'k'));
                    if (i + 1 < b && t[i + 1].Is("DISTINCT")) { ps.Add(new Piece("DISTINCT", 'k')); i++; }
                    if (i + 1 < b && t[i + 1].Is("TOP"))
                    {
                        i += 2;
                        if (t[i].Op("(")) { int c = Match(t, i); limit = Region(t, i + 1, c); i = c; } else limit = t[i].T;
                        // TOP n PERCENT becomes LIMIT n, a row count, whereas SQL Server returns
                        // that percentage of the rows.
                        if (i + 1 < b && t[i + 1].Is("PERCENT")) i++;
                    }
                    continue;
                }
                if (x.Is("INFORMATION_SCHEMA") && i + 2 < b && t[i + 1].Op("."))
                {
                    // Any INFORMATION_SCHEMA view other than COLUMNS is answered with the table
                    // list, and TABLE_SCHEMA is always dbo. SQL Server has separate views, such as
                    // VIEWS, and reports each table's own schema.
                    ps.Add(new Piece(t[i + 2].Is("COLUMNS") ? InfoColumns : InfoTables, 'a')); i += 2; continue;
                }
                if (x.Is("sys") && i + 2 < b && t[i + 1].Op(".") && t[i + 2].Is("databases")) { ps.Add(new Piece(SysDatabases, 'a')); i += 2; continue; }
                if (x.Is("CURRENT_TIMESTAMP")) { ps.Add(new Piece("tsql_now()", 'a')); continue; }
                if ((x.Is("OUTER") || x.Is("CROSS")) && i + 2 < b && t[i + 1].Is("APPLY") && t[i + 2].Op("("))
                {   // OUTER APPLY (SELECT TOP n .. FROM tbl WHERE .. ORDER BY ..) AS a  ->  LEFT JOIN tbl AS a ON a.rowid IN (that subquery's rowids)
                    int open = i + 2, close = Match(t, open), from = open + 1, depth = 0; string top = null;
                    for (; from < close; from++) { if (t[from].Op("(")) depth++; else if (t[from].Op(")")) depth--; else if (depth == 0 && t[from].Is("FROM")) break; }
                    int topAt = t.FindIndex(open, close - open, y => y.Is("TOP"));
                    if (topAt > 0 && topAt < from) top = t[topAt + 1].Op("(") ? t[topAt + 2].T : t[topAt + 1].T;
                    string tbl = t[from + 1].Name; int k = close + 1;
                    if (k < b && t[k].Is("AS")) k++;
                    string alias = t[k].Name;
                    ps.Add(new Piece($"{(x.Is("OUTER") ? "LEFT JOIN" : "JOIN")} \"{tbl}\" AS \"{alias}\" ON \"{alias}\".rowid IN (SELECT \"{tbl}\".rowid FROM \"{tbl}\" {Region(t, from + 2, close)}{(top != null ? " LIMIT " + top : "")})", 'k'));
                    i = k; continue;
                }
                if (Keywords.Contains(x.T) && !(i + 1 < b && t[i + 1].Op("(") && (x.Is("LEFT") || x.Is("RIGHT"))))
                {
                    if (x.Is("BY") && ps.Count > 0 && ps[^1].Text == "ORDER") orderBy = true; else if (!x.Is("DESC") && !x.Is("ASC")) orderBy = false;
                    ps.Add(new Piece(x.U, 'k'));
                    if (x.Is("AS") && i + 1 < b && t[i + 1].K == 'S') { ps.Add(new Piece("\"" + t[i + 1].Name + "\"", 'a')); i++; }
                    continue;
                }
                if (i + 1 < b && t[i + 1].Op("("))
                {
                    int c = Match(t, i + 1);
                    ps.Add(new Piece(Func(x, t, i + 2, c), 'a')); i = c; continue;
                }
                ps.Add(new Piece(x.T, 'a')); continue;
            }
            if (x.K == 'V')
            {
                ps.Add(new Piece(x.U == "@@IDENTITY" ? "(CASE WHEN last_insert_rowid() = 0 THEN NULL ELSE last_insert_rowid() END)" : x.U == "@@ROWCOUNT" ? "changes()" : x.T, 'a'));
                continue;
            }
            if (x.K == 'S')
            {
                var v = x.Name;
                if (orderBy) { ps.Add(new Piece("\"" + v + "\"", 'a')); continue; }   // ORDER BY 'alias
                if (UsDate.IsMatch(v) && Engine.ParseDate(v) is DateTime d) ps.Add(new Piece(Lit(d.ToString(Engine.DateFormat, Engine.Inv)), 'a'));
                else ps.Add(new Piece(x.T, 'a'));
                continue;
            }
            if (x.Op("(")) { int c = Match(t, i); ps.Add(new Piece("(" + Region(t, i + 1, c) + ")", 'a')); i = c; continue; }
            if (x.K == 'O') { ps.Add(new Piece(x.T, Boundary.Contains(x.T) ? 'k' : 'o')); continue; }
            ps.Add(new Piece(x.T, 'a'));
        }
        var sb = new StringBuilder(); var seg = new List<Piece>();
        foreach (var piece in ps)
        {
            if (piece.Kind == 'k') { sb.Append(Fold(seg)).Append(' ').Append(piece.Text).Append(' '); seg.Clear(); }
            else seg.Add(piece);
        }
        sb.Append(Fold(seg));
        if (limit != null) sb.Append(" LIMIT ").Append(limit);
        return sb.ToString().Trim();
    }

    static string Fold(List<Piece> seg)
    {
        if (!seg.Any(p => p.Kind == 'o' && p.Text == "+")) return string.Join(" ", seg.Select(p => p.Text));
        var operands = new List<string>(); var ops = new List<string>(); var cur = new List<Piece>();
        foreach (var p in seg)
        {
            if (p.Kind == 'o' && (p.Text == "+" || p.Text == "-") && cur.Count > 0 && cur[^1].Kind == 'a')
            { operands.Add(string.Join(" ", cur.Select(c => c.Text))); ops.Add(p.Text); cur.Clear(); }
            else cur.Add(p);
        }
        operands.Add(string.Join(" ", cur.Select(c => c.Text)));
        string r = operands[0];
        for (int k = 0; k < ops.Count; k++) r = ops[k] == "+" ? $"tsql_add({r}, {operands[k + 1]})" : $"{r} - {operands[k + 1]}";
        return r;
    }

    static List<string> Args(List<Tok> t, int a, int b)
    {
        var r = new List<string>(); int d = 0, s = a;
        for (int i = a; i <= b; i++)
        {
            if (i == b || d == 0 && t[i].Op(",")) { if (i > s) r.Add(Region(t, s, i)); s = i + 1; continue; }
            if (t[i].Op("(")) d++; else if (t[i].Op(")")) d--;
        }
        return r;
    }

    static string Func(Tok name, List<Tok> t, int a, int b)
    {
        switch (name.U)
        {
            case "CONVERT":
                {
                    int c = a; int d = 0;
                    while (c < b && !(d == 0 && t[c].Op(","))) { if (t[c].Op("(")) d++; else if (t[c].Op(")")) d--; c++; }
                    var args = Args(t, c + 1, b);
                    int e = c + 1, d2 = 0;
                    while (e < b && !(d2 == 0 && t[e].Op(","))) { if (t[e].Op("(")) d2++; else if (t[e].Op(")")) d2--; e++; }
                    var st = StaticType(t, c + 1, e);
                    if (st?.Kind is 'd' or 'm') { if (args.Count == 1) args.Add("NULL"); args.Add((st.Kind == 'm' ? 2 : st.Scale).ToString()); }
                    return $"tsql_convert({Lit(Raw(t, a, c).Replace(" ", ""))}, {string.Join(", ", args)})";
                }
            case "CAST":
                {
                    int asAt = b - 1; while (asAt > a && !t[asAt].Is("AS")) asAt--;
                    return $"tsql_convert({Lit(Raw(t, asAt + 1, b).Replace(" ", ""))}, {Region(t, a, asAt)})";
                }
            case "DATEPART": case "DATEADD": case "DATEDIFF":
                return $"tsql_{name.T.ToLowerInvariant()}({Lit(t[a].Name)}, {string.Join(", ", Args(t, a + 2, b))})";
            case "ISNULL": return $"IFNULL({string.Join(", ", Args(t, a, b))})";
            case "LEN": return $"tsql_len({Region(t, a, b)})";
            case "LEFT": return $"tsql_left({string.Join(", ", Args(t, a, b))})";
            case "RIGHT": return $"tsql_right({string.Join(", ", Args(t, a, b))})";
            case "GETDATE": case "SYSDATETIME": return "tsql_now()";
            case "SCOPE_IDENTITY": return "(CASE WHEN last_insert_rowid() = 0 THEN NULL ELSE last_insert_rowid() END)";
            case "SUBSTRING": return $"substr({string.Join(", ", Args(t, a, b))})";
            case "COL_LENGTH":
                {
                    var g = Args(t, a, b);
                    return $"(SELECT CASE WHEN lower(p.type) LIKE '%(max)%' OR p.type NOT LIKE '%(%' THEN -1 ELSE CAST(substr(p.type, instr(p.type, '(') + 1) AS INTEGER) END FROM pragma_table_info({g[0]}) p WHERE p.name = {g[1]} COLLATE NOCASE)";
                }
            case "OBJECT_ID":
                {
                    var g = Args(t, a, b);
                    return $"(SELECT rowid FROM sqlite_master WHERE type IN ('table', 'view') AND name = replace(replace(replace({g[0]}, 'dbo.', ''), '[', ''), ']', '') COLLATE NOCASE)";
                }
            case "IDENT_CURRENT": return $"(SELECT seq FROM sqlite_sequence WHERE name = {Region(t, a, b)})";
        }
        return name.T + "(" + Region(t, a, b) + ")";
    }

    const string InfoColumns = "(SELECT 'dbo' AS TABLE_SCHEMA, m.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, " +
        "lower(trim(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END)) AS DATA_TYPE, " +
        "CASE p.\"notnull\" WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, p.dflt_value AS COLUMN_DEFAULT FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%')";
    const string SysDatabases = "(SELECT value AS name FROM json_each(tsql_databases()))";
    const string InfoTables = "(SELECT 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, 'BASE TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%')";

    // ---------------------------------------------------------------- CREATE / ALTER TABLE

    static string CreateTable(List<Tok> t)
    {
        int open = t.FindIndex(x => x.Op("(")); int close = Match(t, open);
        string table = t[2].Name;
        var items = Items(t, open + 1, close);
        string identity = null; var defs = new List<string>();
        foreach (var it in items) { var c = ColumnDef(it, out bool ident); if (ident) identity = it[0].Name; if (c != null) defs.Add(c); }
        // a table PRIMARY KEY on the identity column is already that column's
        defs = defs.Where(d => !(identity != null && Regex.IsMatch(d, @"^PRIMARY KEY \(\s*""?" + Regex.Escape(identity) + @"""?\s*\)$", RegexOptions.IgnoreCase))).ToList();
        return $"CREATE TABLE \"{table}\" ({string.Join(", ", defs)})";
    }

    /// <summary>A datetime column keeps what is written to it (en-US text, yyyyMMdd, ...) as yyyy-MM-dd HH:mm:ss.fff,
    /// so that comparisons and ORDER BY work on it as on SQL Server.</summary>
    static IEnumerable<string> DateTriggers(string table, List<Tok> it)
    {
        if (it.Count < 2 || it[0].Is("CONSTRAINT") || SqlType.FromDecl(it[1].Name)?.Kind != 't') yield break;
        string c = it[0].Name, n = $"{table}__{c}__dt";
        foreach (var (ev, suffix) in new[] { ("INSERT", "i"), ($"UPDATE OF \"{c}\"", "u") })
            yield return $"CREATE TRIGGER IF NOT EXISTS \"{n}{suffix}\" AFTER {ev} ON \"{table}\" WHEN NEW.\"{c}\" IS NOT NULL AND tsql_dt(NEW.\"{c}\") IS NOT NEW.\"{c}\" " +
                         $"BEGIN UPDATE \"{table}\" SET \"{c}\" = tsql_dt(NEW.\"{c}\") WHERE rowid = NEW.rowid; END";
    }

    static List<List<Tok>> Items(List<Tok> t, int a, int b)
    {
        var r = new List<List<Tok>>(); var cur = new List<Tok>(); int d = 0;
        for (int i = a; i < b; i++)
        {
            if (t[i].Op("(")) d++; else if (t[i].Op(")")) d--;
            if (d == 0 && t[i].Op(",")) { r.Add(cur); cur = new List<Tok>(); continue; }
            cur.Add(t[i]);
        }
        if (cur.Count > 0) r.Add(cur);
        return r;
    }

    /// <summary>One column definition or table constraint of CREATE TABLE / ALTER TABLE ADD, in SQLite form.</summary>
    static string ColumnDef(List<Tok> it, out bool identity)
    {
        identity = false;
        int i = 0;
        if (it[0].Is("CONSTRAINT")) i = 2;
        if (it[i].Is("PRIMARY") || it[i].Is("UNIQUE"))
        {
            int o = it.FindIndex(x => x.Op("(")); int c = Match(it, o);
            var cols = Items(it, o + 1, c).Select(x => "\"" + x[0].Name + "\"");
            return (it[i].Is("PRIMARY") ? "PRIMARY KEY" : "UNIQUE") + " (" + string.Join(", ", cols) + ")";
        }
        // Foreign keys, CHECK constraints and inline indexes are left out of the table definition,
        // so none of them is enforced, while SQL Server enforces them. The loop below likewise
        // stops at a column-level REFERENCES or CHECK.
        if (it[i].Is("FOREIGN") || it[i].Is("CHECK") || it[i].Is("INDEX")) return null;
        var sb = new StringBuilder("\"" + it[0].Name + "\"");
        int k = 1;
        string type = it[k].Name; k++;
        if (k < it.Count && it[k].Op("("))
        {
            int c = Match(it, k); var inner = Raw(it, k + 1, c).Replace(" ", "");
            if (!inner.Equals("max", StringComparison.OrdinalIgnoreCase)) type += "(" + inner + ")";
            k = c + 1;
        }
        bool text = SqlType.FromDecl(type)?.Kind is 'a' or 'n';
        var rest = new StringBuilder(); bool notNull = false, isPk = false;
        for (; k < it.Count; k++)
        {
            var x = it[k];
            if (x.Is("IDENTITY")) { identity = true; if (k + 1 < it.Count && it[k + 1].Op("(")) k = Match(it, k + 1); }
            else if (x.Is("NOT") && k + 1 < it.Count && it[k + 1].Is("NULL")) { notNull = true; k++; }
            else if (x.Is("NULL") || x.Is("CLUSTERED") || x.Is("NONCLUSTERED") || x.Is("ROWGUIDCOL") || x.Is("SPARSE")) { }
            else if (x.Is("CONSTRAINT")) k++;
            else if (x.Is("COLLATE")) k++;
            else if (x.Is("PRIMARY") && k + 1 < it.Count && it[k + 1].Is("KEY")) { isPk = true; k++; }
            else if (x.Is("UNIQUE")) rest.Append(" UNIQUE");
            else if (x.Is("DEFAULT"))
            {
                k++;
                if (it[k].Op("(")) { int c = Match(it, k); rest.Append(" DEFAULT (" + Region(it, k + 1, c) + ")"); k = c; }
                else if (it[k].Op("-")) { rest.Append(" DEFAULT -" + it[k + 1].T); k++; }
                else rest.Append(" DEFAULT " + (it[k].Is("GETDATE") ? "(tsql_now())" : it[k].T));
            }
            else if (x.Is("FOREIGN") || x.Is("REFERENCES") || x.Is("CHECK")) break;
        }
        // An IDENTITY column always becomes the SQLite rowid key, because the seed and increment
        // of IDENTITY(seed, increment) are skipped above. SQL Server honours both, and it does not
        // make an identity column a primary key by itself.
        if (identity) return sb + " INTEGER PRIMARY KEY AUTOINCREMENT";
        sb.Append(' ').Append(type);
        if (isPk) sb.Append(" PRIMARY KEY");
        if (notNull) sb.Append(" NOT NULL");
        sb.Append(rest);
        if (text) sb.Append(" COLLATE NOCASE");
        return sb.ToString();
    }

    static string CreateIndex(List<Tok> t)
    {
        bool unique = t.Take(4).Any(x => x.Is("UNIQUE"));
        int ix = t.FindIndex(x => x.Is("INDEX")); string name = t[ix + 1].Name;
        int on = t.FindIndex(x => x.Is("ON")); string table = t[on + 1].Name;
        int o = on + 2; int c = Match(t, o);
        var cols = Items(t, o + 1, c).Select(x => "\"" + x[0].Name + "\"" + (x.Count > 1 && x[1].Is("DESC") ? " DESC" : ""));
        return $"CREATE {(unique ? "UNIQUE " : "")}INDEX IF NOT EXISTS \"{name}\" ON \"{table}\" ({string.Join(", ", cols)})";
    }

    static Plan AlterTable(Engine e, Session s, List<Tok> t, Plan p)
    {
        string table = t[2].Name; int i = 3;
        if (t[i].Is("ADD"))
        {
            i++;
            if (t[i].Is("CONSTRAINT") && t.Any(x => x.Is("FOR")))
            {   // ADD CONSTRAINT name DEFAULT value FOR column
                int d = t.FindIndex(x => x.Is("DEFAULT")), f = t.FindIndex(x => x.Is("FOR"));
                string value = t[d + 1].Op("(") ? Region(t, d + 1, f) : t[d + 1].T;
                Redefine(e, s, table, t[f + 1].Name, (cur, parts) => Regex.Replace(cur, @"\s+DEFAULT\s+(\(.*\)|'([^']|'')*'|-?[\w.]+)", "", RegexOptions.IgnoreCase) + " DEFAULT (" + value + ")");
                p.Done = true; return p;
            }
            // Added constraints are ignored here: nothing is stored or checked, whereas SQL Server
            // would enforce them.
            if (t[i].Is("CONSTRAINT") || t[i].Is("PRIMARY") || t[i].Is("FOREIGN") || t[i].Is("UNIQUE") || t[i].Is("CHECK")) { p.Done = true; return p; }
            foreach (var it in Items(t, i, t.Count))
            {
                if (it.Count > 0 && it[0].Is("COLUMN")) it.RemoveAt(0);
                p.Sql.Add($"ALTER TABLE \"{table}\" ADD COLUMN {ColumnDef(it, out _)}");
                p.Sql.AddRange(DateTriggers(table, it));
            }
            return p;
        }
        if (t[i].Is("DROP"))
        {
            if (t[i + 1].Is("COLUMN")) { p.Sql.Add($"ALTER TABLE \"{table}\" DROP COLUMN \"{t[i + 2].Name}\""); return p; }
            // Dropping anything but a column, such as a constraint, is accepted and does nothing
            // here, as is any ALTER TABLE form not handled above.
            p.Done = true; return p;
        }
        if (t[i].Is("ALTER") && t[i + 1].Is("COLUMN"))
        {
            var it = t.Skip(i + 2).ToList();
            var def = ColumnDef(it, out _);
            Redefine(e, s, table, it[0].Name, (cur, parts) =>
            {
                var m = Regex.Match(cur, @"\s+DEFAULT\s+(\(.*\)|'([^']|'')*'|-?[\w.]+)", RegexOptions.IgnoreCase);
                return def + (m.Success ? m.Value : "");
            });
            p.Done = true; return p;
        }
        p.Done = true; return p;
    }

    /// <summary>Changes one column's definition in the stored CREATE TABLE text (type or default; the rows stay as they are).</summary>
    static void Redefine(Engine e, Session s, string table, string column, Func<string, List<string>, string> change)
    {
        var sql = e.Scalar(s, $"SELECT sql FROM sqlite_master WHERE type = 'table' AND name = {Lit(table)} COLLATE NOCASE") as string
                  ?? throw new SqlError(4902, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
        var toks = Tokenize(sql); int open = toks.FindIndex(x => x.Op("(")); int close = Match(toks, open);
        var items = Items(toks, open + 1, close).Select(x => Raw(x, 0, x.Count)).ToList();
        int idx = items.FindIndex(x => Tokenize(x)[0].Name.Equals(column, StringComparison.OrdinalIgnoreCase));
        if (idx < 0) throw new SqlError(4924, $"ALTER TABLE ALTER COLUMN failed because column '{column}' does not exist in table '{table}'.");
        items[idx] = change(items[idx], items);
        var newSql = Raw(toks, 0, open) + " (" + string.Join(", ", items) + ")";
        var ver = Convert.ToInt64(e.Scalar(s, "PRAGMA schema_version"));
        using var cmd = s.Conn.C.CreateCommand();
        cmd.CommandText = $"PRAGMA writable_schema = ON; UPDATE sqlite_master SET sql = @sql WHERE type = 'table' AND name = @t COLLATE NOCASE; PRAGMA schema_version = {ver + 1}; PRAGMA writable_schema = OFF;";
        cmd.Parameters.AddWithValue("@sql", newSql); cmd.Parameters.AddWithValue("@t", table);
        cmd.ExecuteNonQuery();
        s.UseDatabase(s.Database, null);
    }
}

/// <summary>Service Broker as far as SqlDependency uses it: its queue/service set-up is taken, query
/// notification requests are kept, and a change to a table a subscribed query read puts a QueryNotification
/// message on the subscriber's queue, which its WAITFOR(RECEIVE ...) returns.</summary>
static class Broker
{
    class Sub { public string Db, Id, Queue; public HashSet<string> Tables; }
    static readonly List<Sub> subs = new();
    static readonly Dictionary<string, Queue<(Guid, string)>> queues = new(StringComparer.OrdinalIgnoreCase);
    static readonly object gate = new();
    static int msgId;

    static readonly Regex Sb = new(@"is_broker_enabled|WAITFOR\s*\(\s*RECEIVE|\bCREATE\s+(QUEUE|PROCEDURE|SERVICE)\b|\bDROP\s+(QUEUE|SERVICE|PROCEDURE)\b|BEGIN\s+DIALOG|END\s+CONVERSATION|CONVERSATION\s+TIMER", RegexOptions.IgnoreCase);
    public static bool Handles(string batch) => Sb.IsMatch(batch);

    public static void Execute(Engine e, Session s, string batch, Dictionary<string, object> args, TdsWriter w, int done)
    {
        if (Regex.IsMatch(batch, "is_broker_enabled", RegexOptions.IgnoreCase))
        {
            var cols = new List<(string, SqlType)> { ("is_broker_enabled", new SqlType('b')) };
            // is_broker_enabled is always reported true, whatever the database, while SQL Server
            // reports each database's own setting.
            w.ColMetadata(cols); w.Row(cols, new object[] { true }); w.Done(done, 0x10, 0xC1, 1); return;
        }
        if (Regex.IsMatch(batch, @"BEGIN\s+DIALOG", RegexOptions.IgnoreCase))
        {
            var m = Regex.Match(batch, @"CREATE\s+QUEUE\s+(\[[^\]]+\]|\S+)", RegexOptions.IgnoreCase);
            if (m.Success) lock (gate) queues.TryAdd(m.Groups[1].Value.Trim('[', ']'), new Queue<(Guid, string)>());
            // BEGIN DIALOG only hands back a fresh handle here; no conversation or service is set
            // up, unlike in SQL Server.
            foreach (var k in args.Keys.ToList()) if (k.Equals("@dialog_handle", StringComparison.OrdinalIgnoreCase)) args[k] = Guid.NewGuid();
            w.Done(done, 0, 0, 0); return;
        }
        var dq = Regex.Match(batch, @"DROP\s+QUEUE\s+(\[[^\]]+\]|\S+?);", RegexOptions.IgnoreCase);
        if (dq.Success)
            lock (gate) { var name = dq.Groups[1].Value.Trim('[', ']'); queues.Remove(name); subs.RemoveAll(x => x.Queue.Equals(name, StringComparison.OrdinalIgnoreCase)); }
        var wf = Regex.Match(batch, @"WAITFOR\s*\(\s*RECEIVE.*?\bfrom\s+(\[[^\]]+\]|[^\s)]+)\s*\)\s*,\s*TIMEOUT\s+(@\w+|\d+)", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        // Other Service Broker statements, such as CREATE SERVICE, END CONVERSATION or a
        // CONVERSATION TIMER, only answer done here and change nothing.
        if (!wf.Success) { w.Done(done, 0, 0, 0); return; }
        string queue = wf.Groups[1].Value.Trim('[', ']'); string to = wf.Groups[2].Value;
        int timeout = to.StartsWith("@") ? Convert.ToInt32(args.TryGetValue(to, out var tv) ? tv : 0) : int.Parse(to);
        var until = DateTime.UtcNow.AddMilliseconds(timeout);
        (Guid, string)? msg = null;
        lock (gate)
        {
            if (!queues.TryGetValue(queue, out var q)) queues[queue] = q = new Queue<(Guid, string)>();
            while (true)
            {
                if (q.Count > 0) { msg = q.Dequeue(); break; }
                if (DateTime.UtcNow >= until) break;
                Monitor.Wait(gate, 100);
                Monitor.Exit(gate);
                try { if (s.PollAttention()) return; } finally { Monitor.Enter(gate); }
            }
        }
        var rc = new List<(string, SqlType)> { ("message_type_name", new SqlType('n')), ("conversation_handle", new SqlType('g')), ("message_body", new SqlType('x')) };
        w.ColMetadata(rc);
        if (msg != null) w.Row(rc, new object[] { "http://schemas.microsoft.com/SQL/Notifications/QueryNotification", msg.Value.Item1, msg.Value.Item2 });
        w.Done(done, 0x10, 0xC1, msg == null ? 0 : 1);
    }

    public static void Subscribe(Engine e, string db, List<Tok> stmt, Engine.Notify n)
    {
        var tables = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        for (int i = 0; i + 1 < stmt.Count; i++) if (stmt[i].Is("FROM") || stmt[i].Is("JOIN")) if (stmt[i + 1].K is 'W' or 'Q') tables.Add(stmt[i + 1].Name);
        var m = Regex.Match(n.Deployment ?? "", @"service=([^;]+)", RegexOptions.IgnoreCase);
        lock (gate) subs.Add(new Sub { Db = db, Id = n.Id, Queue = m.Success ? m.Groups[1].Value.Trim().Trim('"', '[', ']') : "", Tables = tables });
    }

    public static void Changed(Engine e, string db, string table, string kind)
    {
        lock (gate)
        {
            foreach (var sub in subs.Where(x => x.Db.Equals(db, StringComparison.OrdinalIgnoreCase) && x.Tables.Contains(table)).ToList())
            {
                subs.Remove(sub);
                var id = System.Security.SecurityElement.Escape(sub.Id);
                // database_id is always 5 and sid is always 0x01 here, whereas SQL Server puts the
                // actual database id in the notification.
                var xml = $"<qn:QueryNotification xmlns:qn=\"http://schemas.microsoft.com/SQL/Notifications/QueryNotification\" id=\"{++msgId}\" type=\"change\" source=\"data\" info=\"{kind}\" database_id=\"5\" sid=\"0x01\"><qn:Message>{id}</qn:Message></qn:QueryNotification>";
                if (!queues.TryGetValue(sub.Queue, out var q)) queues[sub.Queue] = q = new Queue<(Guid, string)>();
                q.Enqueue((Guid.NewGuid(), xml));
            }
            Monitor.PulseAll(gate);
        }
    }
}
