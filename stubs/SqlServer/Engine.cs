// Part of the SQL Server stand-in: runs the T-SQL that the program sends on one SQLite file per database
// (DATA/<name>.db), after a light rewrite (TSql.cs), and serves Service Broker query notifications
// for SqlDependency.
using System.Globalization;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

/// <summary>A TDS column type: i=int(Size bytes) b=bit f=float m=money t=datetime d=decimal g=guid x=xml v=varbinary n=nvarchar a=varchar.</summary>
class SqlType
{
    public char Kind; public int Size, Precision = 38, Scale; public bool Identity;
    public SqlType(char k, int size = 0) { Kind = k; Size = size; }

    /// <summary>The TDS type of a declared T-SQL column type, or null when the type says nothing.</summary>
    public static SqlType FromDecl(string decl)
    {
        if (string.IsNullOrEmpty(decl)) return null;
        var m = Regex.Match(decl.ToLowerInvariant(), @"^\s*([a-z0-9_]+)\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+))?\s*\))?");
        string n = m.Groups[1].Value;
        switch (n)
        {
            case "int": case "integer": return new SqlType('i', 4);
            case "bigint": return new SqlType('i', 8);
            case "smallint": return new SqlType('i', 2);
            case "tinyint": return new SqlType('i', 1);
            case "bit": return new SqlType('b');
            case "money": case "smallmoney": return new SqlType('m');
            case "float": case "real": case "double": return new SqlType('f');
            case "decimal": case "numeric":
                var d = new SqlType('d') { Precision = 18, Scale = 0 };
                if (int.TryParse(m.Groups[2].Value, out var p)) d.Precision = p;
                if (int.TryParse(m.Groups[3].Value, out var s)) d.Scale = s;
                return d;
            case "datetime": case "smalldatetime": case "date": case "datetime2": return new SqlType('t');
            case "char": case "varchar": case "text": case "time": return new SqlType('a');
            case "nchar": case "nvarchar": case "ntext": case "sysname": return new SqlType('n');
            case "binary": case "varbinary": case "image": case "blob": return new SqlType('v');
            case "uniqueidentifier": return new SqlType('g');
            case "xml": return new SqlType('x');
        }
        return null;
    }
}

class Engine
{
    readonly string dir;
    public long TranCounter;
    public static readonly bool Trace = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1";
    public Engine(string dataDir) { dir = dataDir; }

    public static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    public const string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";
    static readonly Regex StoredDate = new Regex(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$");

    public string FileOf(string db) => Path.Combine(dir, db.ToLowerInvariant() + ".db");

    /// <summary>A SQLite connection with the T-SQL functions registered.</summary>
    public class Conn : IDisposable
    {
        public SqliteConnection C; public string Db;
        public void Dispose() => C.Dispose();
        readonly Dictionary<string, Dictionary<string, string>> decls = new(StringComparer.OrdinalIgnoreCase);
        public void SchemaChanged() => decls.Clear();
        /// <summary>A column's declared type as written, e.g. decimal(18,2).</summary>
        public string DeclaredType(string table, string column)
        {
            if (!decls.TryGetValue(table, out var d))
            {
                decls[table] = d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                using var cmd = C.CreateCommand(); cmd.CommandText = "SELECT name, type FROM pragma_table_info(@t)"; cmd.Parameters.AddWithValue("@t", table);
                using var r = cmd.ExecuteReader();
                while (r.Read()) d[r.GetString(0)] = r.GetString(1);
            }
            return d.TryGetValue(column, out var v) ? v : null;
        }
    }

    public Conn Open(string db)
    {
        string f = FileOf(db);
        if (!File.Exists(f) && !db.Equals("master", StringComparison.OrdinalIgnoreCase))
            throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        var c = new SqliteConnection($"Data Source={f};Default Timeout=30;Pooling=False");
        c.Open();
        using (var cmd = c.CreateCommand()) { cmd.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000;"; cmd.ExecuteNonQuery(); }
        Functions.Register(c);
        c.CreateFunction("tsql_databases", () => System.Text.Json.JsonSerializer.Serialize(Directory.GetFiles(dir, "*.db").Select(Path.GetFileNameWithoutExtension)));
        return new Conn { C = c, Db = db };
    }

    public static string Text(object v) => v switch
    {
        null => null,
        DBNull => null,
        string s => s,
        double d => d.ToString("0.###############", Inv),
        decimal m => m.ToString(Inv),
        byte[] b => Encoding.UTF8.GetString(b),
        DateTime t => t.ToString(DateFormat, Inv),
        _ => Convert.ToString(v, Inv)
    };

    /// <summary>
    /// A string in en-US date form is stored reformatted as a date whatever the column's type, and
    /// a decimal is bound as a double, so, unlike in SQL Server, a varchar column does not keep
    /// such text as sent and a decimal can lose digits beyond a double's precision.
    /// </summary>
    static readonly Regex UsDate = new(@"^\d{1,2}/\d{1,2}/\d{4}( \d{1,2}:\d{2}(:\d{2})?( ?[AaPp][Mm])?)?$");
    /// <summary>A value as it is bound for SQLite; en-US date text is stored year first, as a datetime.</summary>
    public static object ToSqlite(object v) => v switch
    {
        null => DBNull.Value,
        string s when UsDate.IsMatch(s) && ParseDate(s) is DateTime d => d.ToString(DateFormat, Inv),
        decimal m => (double)m,
        DateTime t => t.ToString(DateFormat, Inv),
        bool b => b ? 1L : 0L,
        Guid g => g.ToString().ToUpperInvariant(),
        byte or short or int => Convert.ToInt64(v),
        float f => (double)f,
        _ => v
    };

    static readonly string[] DateFormats = { DateFormat, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyyMMdd", "yyyyMMddHHmmss",
        "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm tt", "M/d/yyyy H:mm", "M/d/yyyy" };
    public static DateTime? ParseDate(object v)
    {
        if (v is DateTime d) return d;
        string s = Text(v)?.Trim();
        if (string.IsNullOrEmpty(s)) return null;
        if (DateTime.TryParseExact(s, DateFormats, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.AllowWhiteSpaces, out var r)) return r;
        return DateTime.TryParse(s, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, out r) ? r : null;
    }

    /// <summary>A SQLite value as the CLR value of the TDS column type.</summary>
    static object Coerce(object v, SqlType t)
    {
        if (v == null || v is DBNull) return null;
        // A stored value that does not convert to the column's type is sent as NULL here, where
        // SQL Server, holding typed values, could not hold such a value at all.
        try
        {
            switch (t.Kind)
            {
                case 'i': return v is string s0 ? (s0.Trim() == "" ? 0L : Convert.ToInt64(decimal.Parse(s0, NumberStyles.Float, Inv))) : Convert.ToInt64(v is double dd ? Math.Round(dd) : v);
                case 'b': return v is string s1 ? (s1 == "1" || s1.Equals("true", StringComparison.OrdinalIgnoreCase)) : Convert.ToDouble(v) != 0;
                case 'f': return v is string s2 ? double.Parse(s2, Inv) : Convert.ToDouble(v);
                case 'm': case 'd': return v is string s3 ? (s3.Trim() == "" ? 0m : decimal.Parse(s3, NumberStyles.Float, Inv)) : Convert.ToDecimal(v);
                case 't': return ParseDate(v);
                case 'g': return Guid.Parse(Text(v));
                case 'v': return v is byte[] ? v : Encoding.UTF8.GetBytes(Text(v));
                default: return Text(v);
            }
        }
        catch (Exception) { return null; }
    }

    /// <summary>The column type of an expression, from the values it gave.</summary>
    static SqlType FromValues(List<object[]> rows, int i)
    {
        // A column with no declared type takes its type from the values in this one result, so the
        // same query can describe a column differently from one run to the next: int for 5 and 7,
        // but decimal(38,2) once 2.5 appears. SQL Server fixes the type from the expression.
        bool anyLong = false, anyDouble = false, anyText = false, anyBlob = false, allDates = true; int scale = 2; bool big = false;
        foreach (var r in rows)
        {
            var v = r[i];
            switch (v)
            {
                case long l: anyLong = true; if (l > int.MaxValue || l < int.MinValue) big = true; break;
                case double d:
                    anyDouble = true;
                    var s = Math.Round((decimal)d, 4).ToString(Inv); int dot = s.IndexOf('.');
                    if (dot >= 0) scale = Math.Max(scale, s.Length - dot - 1);
                    break;
                case string st: anyText = true; if (!StoredDate.IsMatch(st)) allDates = false; break;
                case byte[]: anyBlob = true; break;
            }
        }
        if (anyBlob && !anyText) return new SqlType('v');
        if (anyText) return allDates && !anyLong && !anyDouble ? new SqlType('t') : new SqlType('a');
        if (anyDouble) return new SqlType('d') { Precision = 38, Scale = scale };
        return new SqlType('i', big ? 8 : 4);
    }

    // ---------------------------------------------------------------- batches

    public void Execute(Session s, string batch, Dictionary<string, object> args, Notify notify, TdsWriter w, bool rpc)
    {
        int doneToken = rpc ? 0xFF : 0xFD;
        if (Trace) Console.WriteLine($"[{s.Database}] {batch}" + (args.Count > 0 ? " -- " + string.Join(", ", args.Select(a => a.Key + "=" + Text(a.Value))) : "") + (notify != null ? " -- notify " + notify.Deployment : ""));
        // An error stops the rest of the batch here, where SQL Server goes on with the next
        // statement after a statement-level error such as a key violation.
        try
        {
            if (Bulk.Handles(batch)) { Bulk.Execute(this, s, batch, w); return; }
            if (Broker.Handles(batch)) { Broker.Execute(this, s, batch, args, w, doneToken); return; }
            var stmts = TSql.Split(batch);
            for (int i = 0; i < stmts.Count; i++)
            {
                bool last = i == stmts.Count - 1;
                RunStatement(s, stmts[i], args, notify, w, doneToken, last);
                if (s.Attention) return;
            }
            if (stmts.Count == 0) w.Done(doneToken, 0, 0, 0);
        }
        catch (SqlError e) { w.Error(e.Number, e.Message); w.Done(doneToken, 2, 0, 0); }
        catch (SqliteException e) { var (n, m) = MapError(e); w.Error(n, m); w.Done(doneToken, 2, 0, 0); }
        catch (Exception e) { if (Trace) Console.WriteLine(e); w.Error(50000, e.Message); w.Done(doneToken, 2, 0, 0); }
    }

    void RunStatement(Session s, List<Tok> stmt, Dictionary<string, object> args, Notify notify, TdsWriter w, int doneToken, bool last)
    {
        int more = last ? 0 : 1;
        if (s.Conn == null) s.UseDatabase(s.Database, null);
        TSql.Context(s, stmt);
        var plan = TSql.Plan(this, s, stmt, args);
        if (plan.Done) { w.Done(doneToken, more, 0, 0); return; }
        if (plan.Use != null) { s.UseDatabase(plan.Use, w); w.Done(doneToken, more, 0, 0); return; }
        if (plan.IfCondition != null)
        {
            var ok = Scalar(s, "SELECT CASE WHEN " + plan.IfCondition + " THEN 1 ELSE 0 END", args);
            if (Convert.ToInt64(ok) == 1) { RunStatement(s, plan.IfBody, args, notify, w, doneToken, last); return; }
            w.Done(doneToken, more, 0, 0); return;
        }
        if (s.Conn == null) s.UseDatabase(s.Database, null);
        if (plan.Modifies == null && plan.ColumnTypes == null) s.Conn.SchemaChanged();
        long total = 0; bool isSelect = false;
        // the subscription is in place before the query reads, so a change made while it runs is not missed
        if (notify != null && plan.ColumnTypes != null) Broker.Subscribe(this, s.Database, stmt, notify);
        foreach (var sql in plan.Sql)
        {
            using var cmd = s.Conn.C.CreateCommand();
            cmd.CommandText = sql;
            foreach (var kv in args)
                if (sql.IndexOf(kv.Key, StringComparison.OrdinalIgnoreCase) >= 0)
                    cmd.Parameters.AddWithValue(kv.Key, ToSqlite(kv.Value is DBNull ? null : kv.Value));
            using var r = cmd.ExecuteReader();
            if (r.FieldCount > 0)
            {
                isSelect = true;
                var rows = new List<object[]>(); var declared = new string[r.FieldCount];
                var schema = r.GetSchemaTable();
                for (int i = 0; i < r.FieldCount; i++)
                {
                    var table = schema.Rows[i]["BaseTableName"] as string; var col = schema.Rows[i]["BaseColumnName"] as string;
                    if (!string.IsNullOrEmpty(table) && !string.IsNullOrEmpty(col)) declared[i] = s.Conn.DeclaredType(table, col);
                }
                while (r.Read())
                {
                    var row = new object[r.FieldCount];
                    for (int i = 0; i < row.Length; i++) row[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                    rows.Add(row);
                }
                var cols = new List<(string, SqlType)>();
                for (int i = 0; i < r.FieldCount; i++)
                {
                    var t = (plan.ColumnTypes != null && i < plan.ColumnTypes.Count ? plan.ColumnTypes[i] : null)
                            ?? SqlType.FromDecl(declared[i]) ?? FromValues(rows, i);
                    var name = r.GetName(i);
                    // an expression's own text is no name in SQL Server, but a name given by AS stays as written
                    bool named = stmt.Where((x, k) => k > 0 && stmt[k - 1].Is("AS") && x.Name == name).Any();
                    cols.Add((!named && (name.Contains('(') || name.StartsWith("'") || Regex.IsMatch(name, @"^[\d.]+$|\s[-+*/]\s")) ? "" : name, t));
                }
                w.ColMetadata(cols);
                foreach (var row in rows)
                {
                    for (int i = 0; i < row.Length; i++) row[i] = Coerce(row[i], cols[i].Item2);
                    w.Row(cols, row);
                }
                total += rows.Count;
            }
            else if (r.RecordsAffected > 0) total += r.RecordsAffected;
        }
        if (plan.Modifies != null) Broker.Changed(this, s.Database, plan.Modifies, plan.ModifyKind);
        w.Done(doneToken, more | (plan.Count || isSelect ? 0x10 : 0), isSelect ? 0xC1 : 0xC3, total);
    }

    /// <summary>SQLite's error as the number and text SQL Server gives for it.</summary>
    static (int, string) MapError(SqliteException e)
    {
        var m = Regex.Match(e.Message, @"'(.*)'\.?$", RegexOptions.Singleline); string inner = m.Success ? m.Groups[1].Value : e.Message;
        Match x;
        if ((x = Regex.Match(inner, @"^no such column: (.+)$")).Success) return (207, $"Invalid column name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(inner, @"^no such table: (.+)$")).Success) return (208, $"Invalid object name '{x.Groups[1].Value}'.");
        // Every SQLite UNIQUE failure is reported as a primary-key violation named PK_ plus the
        // table, where SQL Server names the actual constraint and gives 2601 for a unique index.
        if ((x = Regex.Match(inner, @"^UNIQUE constraint failed: (\w+)\.")).Success) return (2627, $"Violation of PRIMARY KEY constraint 'PK_{x.Groups[1].Value}'. Cannot insert duplicate key in object 'dbo.{x.Groups[1].Value}'.");
        if ((x = Regex.Match(inner, @"^NOT NULL constraint failed: (\w+)\.(\w+)")).Success) return (515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table '{x.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
        if ((x = Regex.Match(inner, @"^table ""?(\w+)""? already exists")).Success) return (2714, $"There is already an object named '{x.Groups[1].Value}' in the database.");
        // Any SQLite error not matched above comes back as number 102, SQL Server's syntax-error
        // number, with SQLite's own text.
        return (102, inner);
    }

    public object Scalar(Session s, string sql, Dictionary<string, object> args = null)
    {
        if (s.Conn == null) s.UseDatabase(s.Database, null);
        using var cmd = s.Conn.C.CreateCommand();
        cmd.CommandText = sql;
        if (args != null)
            foreach (var kv in args)
                if (sql.IndexOf(kv.Key, StringComparison.OrdinalIgnoreCase) >= 0) cmd.Parameters.AddWithValue(kv.Key, ToSqlite(kv.Value is DBNull ? null : kv.Value));
        return cmd.ExecuteScalar();
    }

    // ---------------------------------------------------------------- databases

    public void CreateDatabase(string db)
    {
        if (File.Exists(FileOf(db))) throw new SqlError(1801, $"Database '{db}' already exists. Choose a different database name.");
        using var c = new SqliteConnection($"Data Source={FileOf(db)};Pooling=False");
        c.Open();
    }

    public void DropDatabase(string db)
    {
        if (!File.Exists(FileOf(db))) throw new SqlError(3701, $"Cannot drop the database '{db}', because it does not exist or you do not have permission.");
        // No check is made for sessions that are using the database, where SQL Server refuses to
        // drop a database in use.
        foreach (var suffix in new[] { "", "-wal", "-shm" }) File.Delete(FileOf(db) + suffix);
    }

    public void Backup(Session s, string db, string path)
    {
        var target = path.Replace('\\', '/');
        // The backup is a SQLite copy of the database made by VACUUM INTO, and an existing file of
        // that name is replaced first, where SQL Server writes its own backup format and by
        // default appends to an existing backup file.
        if (File.Exists(target)) File.Delete(target);
        var dirName = Path.GetDirectoryName(Path.GetFullPath(target));
        if (!Directory.Exists(dirName)) throw new SqlError(3201, $"Cannot open backup device '{path}'. Operating system error 3(The system cannot find the path specified.).");
        var c = s.Conn != null && s.Database.Equals(db, StringComparison.OrdinalIgnoreCase) ? s.Conn : Open(db);
        using var cmd = c.C.CreateCommand();
        cmd.CommandText = "VACUUM INTO @p"; cmd.Parameters.AddWithValue("@p", Path.GetFullPath(target));
        cmd.ExecuteNonQuery();
        if (c != s.Conn) c.Dispose();
    }

    public class Notify { public string Id, Deployment; }
}

class SqlError : Exception
{
    public int Number;
    public SqlError(int n, string m) : base(m) { Number = n; }
}

/// <summary>The T-SQL functions the code calls that SQLite lacks, registered on each connection.</summary>
static class Functions
{
    public static void Register(SqliteConnection c)
    {
        c.CreateFunction("tsql_add", (object a, object b) => Add(a, b));
        c.CreateFunction("tsql_convert", (object[] a) => Convert(Engine.Text(a[0]), a[1], a.Length > 2 ? a[2] : null, a.Length > 3 ? (int)(long)a[3] : -1));
        c.CreateFunction("tsql_dt", (object v) => v is string or long && Engine.ParseDate(v) is DateTime d ? d.ToString(Engine.DateFormat, Engine.Inv) : v);
        c.CreateFunction("tsql_now", () => DateTime.Now.ToString(Engine.DateFormat, Engine.Inv));
        c.CreateFunction("tsql_datepart", (string u, object d) => DatePart(u, d));
        c.CreateFunction("year", (object d) => DatePart("yyyy", d));
        c.CreateFunction("month", (object d) => DatePart("mm", d));
        c.CreateFunction("day", (object d) => DatePart("dd", d));
        c.CreateFunction("tsql_dateadd", (string u, object n, object d) => DateAdd(u, n, d));
        c.CreateFunction("tsql_datediff", (string u, object a, object b) => DateDiff(u, a, b));
        c.CreateFunction("tsql_len", (object s) => s == null || s is DBNull ? null : (long?)Engine.Text(s).TrimEnd(' ').Length);
        // Counts characters for text and gives 4 for any integer, where SQL Server's DATALENGTH
        // counts bytes, two per nvarchar character, and gives 8 for a bigint.
        c.CreateFunction("datalength", (object s) => s == null || s is DBNull ? null : (long?)(s is byte[] b ? b.Length : s is long ? 4 : s is double ? 8 : Engine.Text(s).Length));
        c.CreateFunction("replicate", (object s, long n) => s == null || s is DBNull ? null : string.Concat(Enumerable.Repeat(Engine.Text(s), (int)Math.Max(0, n))));
        c.CreateFunction("space", (long n) => new string(' ', (int)Math.Max(0, n)));
        c.CreateFunction("tsql_left", (object s, long n) => s == null || s is DBNull ? null : Engine.Text(s).Substring(0, (int)Math.Min(n, Engine.Text(s).Length)));
        c.CreateFunction("tsql_right", (object s, long n) => { var t = Engine.Text(s); return t == null ? null : t.Substring(t.Length - (int)Math.Min(n, t.Length)); });
        c.CreateFunction("charindex", (object[] a) => { var f = Engine.Text(a[0]); var s = Engine.Text(a[1]); if (f == null || s == null) return null; int st = a.Length > 2 ? (int)System.Convert.ToInt64(a[2]) - 1 : 0; return (long?)(s.IndexOf(f, Math.Max(0, Math.Min(st, s.Length)), StringComparison.OrdinalIgnoreCase) + 1); });
        c.CreateFunction("newid", () => Guid.NewGuid().ToString().ToUpperInvariant(), false);
        c.CreateFunction("encryptbypassphrase", (object p, object t) => Encrypt(Engine.Text(p), t), false);
        c.CreateFunction("decryptbypassphrase", (object p, object t) => Decrypt(Engine.Text(p), t as byte[]));
    }

    static bool IsNum(object v) => v is long || v is double;

    /// <summary>T-SQL +: concatenation when both sides are strings, otherwise arithmetic.</summary>
    static object Add(object a, object b)
    {
        if (a == null || a is DBNull || b == null || b is DBNull) return null;
        if (a is string sa && b is string sb) return sa + sb;
        if (a is byte[] ba && b is byte[] bb) return ba.Concat(bb).ToArray();
        double Num(object v) => v is string s ? double.Parse(s.Trim(), Engine.Inv) : System.Convert.ToDouble(v);
        if (a is long la && b is long lb) return la + lb;
        if (a is string && Engine.ParseDate(a) is DateTime da && IsNum(b) && a.ToString().Contains(':')) return da.AddDays(Num(b)).ToString(Engine.DateFormat, Engine.Inv);
        double r = Num(a) + Num(b);
        return r == Math.Floor(r) && !(a is double) && !(b is double) ? (object)(long)r : r;
    }

    /// <summary>CONVERT(type, x, style) and CAST(x AS type).</summary>
    static object Convert(string type, object v, object style, int scale)
    {
        if (v == null || v is DBNull) return null;
        var m = Regex.Match(type.ToLowerInvariant(), @"^([a-z]+)\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+))?\s*\))?");
        string n = m.Groups[1].Value; string len = m.Groups[2].Value;
        switch (n)
        {
            case "varchar": case "nvarchar": case "char": case "nchar": case "text": case "ntext":
                string s;
                if (v is string sv && Engine.ParseDate(sv) is DateTime d && System.Text.RegularExpressions.Regex.IsMatch(sv, @"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$"))
                    s = FormatDate(d, style == null || style is DBNull ? 0 : System.Convert.ToInt32(style));
                else s = scale >= 0 && IsNum(v) ? System.Convert.ToDecimal(v).ToString("F" + scale, Engine.Inv) : Engine.Text(v);
                int max = len == "" ? 30 : len == "max" ? int.MaxValue : int.Parse(len);
                if (s.Length > max) s = s.Substring(0, max);
                if ((n == "char" || n == "nchar") && len != "" && s.Length < max) s = s.PadRight(max);
                return s;
            case "int": case "bigint": case "smallint": case "tinyint": case "bit":
                // A numeric string with a fraction, such as '1.5', is truncated to 1 here, where
                // SQL Server refuses to convert it to an integer type.
                if (v is string st) { st = st.Trim(); if (st == "") return 0L; if (!decimal.TryParse(st, NumberStyles.Float, Engine.Inv, out var dv)) throw new Exception($"Conversion failed when converting the varchar value '{st}' to data type {n}."); v = (double)dv; }
                if (n == "bit") return System.Convert.ToDouble(v) != 0 ? 1L : 0L;
                return (long)Math.Truncate(System.Convert.ToDouble(v));
            case "decimal": case "numeric": case "money": case "float": case "real":
                double x = v is string s2 ? double.Parse(s2.Trim() == "" ? "0" : s2.Trim(), Engine.Inv) : System.Convert.ToDouble(v);
                scale = n == "money" ? 4 : n == "float" || n == "real" ? -1 : m.Groups[3].Value != "" ? int.Parse(m.Groups[3].Value) : 0;
                return scale < 0 ? x : Math.Round(x, scale, MidpointRounding.AwayFromZero);
            case "datetime": case "smalldatetime": case "date":
                var dt = Engine.ParseDate(v) ?? throw new Exception("Conversion failed when converting date and/or time from character string.");
                return (n == "date" ? dt.Date : dt).ToString(Engine.DateFormat, Engine.Inv);
            case "varbinary": case "binary": case "image":
                return v is byte[] ? v : Encoding.UTF8.GetBytes(Engine.Text(v));
        }
        return v;
    }

    /// <summary>
    /// Only these styles are known; any other, such as 104, falls back to the style 0 form, where
    /// SQL Server formats each style it supports.
    /// </summary>
    static string FormatDate(DateTime d, int style) => style switch
    {
        101 => d.ToString("MM/dd/yyyy", Engine.Inv),
        1 => d.ToString("MM/dd/yy", Engine.Inv),
        103 => d.ToString("dd/MM/yyyy", Engine.Inv),
        108 or 8 => d.ToString("HH:mm:ss", Engine.Inv),
        112 => d.ToString("yyyyMMdd", Engine.Inv),
        120 => d.ToString("yyyy-MM-dd HH:mm:ss", Engine.Inv),
        121 => d.ToString(Engine.DateFormat, Engine.Inv),
        _ => d.ToString("MMM dd yyyy", Engine.Inv).Replace(" 0", "  ") + " " + d.ToString("h:mmtt", Engine.Inv).PadLeft(7)
    };

    static string Unit(string u) => u.ToLowerInvariant() switch
    {
        "yy" or "yyyy" or "year" => "y", "mm" or "m" or "month" => "M", "dd" or "d" or "day" => "d",
        "hh" or "hour" => "h", "mi" or "n" or "minute" => "n", "ss" or "s" or "second" => "s",
        "dw" or "weekday" => "w", "dy" or "y" or "dayofyear" => "j", "wk" or "ww" or "week" => "k", "qq" or "q" or "quarter" => "q",
        "ms" or "millisecond" => "l", _ => throw new Exception($"'{u}' is not a recognized datepart option.")
    };

    static object DatePart(string u, object v)
    {
        if (Engine.ParseDate(v) is not DateTime d) return null;
        // Weekday counts Sunday as 1 and weeks start on Sunday, as under SQL Server's default
        // DATEFIRST 7; this function reads no SET DATEFIRST setting.
        return (long)(Unit(u) switch
        {
            "y" => d.Year, "M" => d.Month, "d" => d.Day, "h" => d.Hour, "n" => d.Minute, "s" => d.Second, "w" => (int)d.DayOfWeek + 1,
            "j" => d.DayOfYear, "k" => (d.DayOfYear + (int)new DateTime(d.Year, 1, 1).DayOfWeek - 1) / 7 + 1, "q" => (d.Month - 1) / 3 + 1, _ => d.Millisecond
        });
    }

    static object DateAdd(string u, object n, object v)
    {
        if (Engine.ParseDate(v) is not DateTime d || n == null || n is DBNull) return null;
        int k = (int)System.Convert.ToDouble(n);
        d = Unit(u) switch
        {
            "y" => d.AddYears(k), "M" => d.AddMonths(k), "q" => d.AddMonths(3 * k), "h" => d.AddHours(k), "n" => d.AddMinutes(k),
            "s" => d.AddSeconds(k), "k" => d.AddDays(7 * k), "l" => d.AddMilliseconds(k), _ => d.AddDays(k)
        };
        return d.ToString(Engine.DateFormat, Engine.Inv);
    }

    static object DateDiff(string u, object a, object b)
    {
        if (Engine.ParseDate(a) is not DateTime x || Engine.ParseDate(b) is not DateTime y) return null;
        // Units without a case of their own, week, weekday and dayofyear among them, count whole
        // days, so DATEDIFF(week, ...) gives days rather than SQL Server's count of week
        // boundaries.
        return Unit(u) switch
        {
            "y" => (long)(y.Year - x.Year), "M" => (long)((y.Year - x.Year) * 12 + y.Month - x.Month), "q" => (long)((y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3),
            "h" => (long)(new DateTime(y.Year, y.Month, y.Day, y.Hour, 0, 0) - new DateTime(x.Year, x.Month, x.Day, x.Hour, 0, 0)).TotalHours,
            "n" => (long)((new DateTime(y.Year, y.Month, y.Day, y.Hour, y.Minute, 0) - new DateTime(x.Year, x.Month, x.Day, x.Hour, x.Minute, 0)).TotalMinutes),
            "s" => (long)((new DateTime(y.Year, y.Month, y.Day, y.Hour, y.Minute, y.Second) - new DateTime(x.Year, x.Month, x.Day, x.Hour, x.Minute, x.Second)).TotalSeconds),
            "l" => (long)(y - x).TotalMilliseconds,
            _ => (long)(y.Date - x.Date).TotalDays
        };
    }

    // ENCRYPTBYPASSPHRASE: AES-256-CBC under a key drawn from the passphrase, with a SHA-256 check so
    // that DECRYPTBYPASSPHRASE under another passphrase gives NULL, as SQL Server does.
    static byte[] Key(string p) => SHA256.HashData(Encoding.UTF8.GetBytes("passphrase:" + p));
    static object Encrypt(string p, object v)
    {
        if (p == null || v == null || v is DBNull) return null;
        var plain = v as byte[] ?? Encoding.UTF8.GetBytes(Engine.Text(v));
        using var aes = Aes.Create(); aes.Key = Key(p); aes.GenerateIV();
        var check = SHA256.HashData(plain.Concat(aes.IV).ToArray()).Take(8);
        var enc = aes.EncryptCbc(check.Concat(plain).ToArray(), aes.IV);
        return new byte[] { 1, 0, 0, 0 }.Concat(aes.IV).Concat(enc).ToArray();
    }
    static object Decrypt(string p, byte[] b)
    {
        if (p == null || b == null || b.Length < 36 || b[0] != 1) return null;
        try
        {
            using var aes = Aes.Create(); aes.Key = Key(p);
            var iv = b.Skip(4).Take(16).ToArray();
            var dec = aes.DecryptCbc(b.Skip(20).ToArray(), iv);
            var plain = dec.Skip(8).ToArray();
            // an empty value is 0x, not NULL; SQLite makes an empty blob result NULL, so it is given as ''
            return SHA256.HashData(plain.Concat(iv).ToArray()).Take(8).SequenceEqual(dec.Take(8)) ? (plain.Length == 0 ? "" : plain) : null;
        }
        catch (CryptographicException) { return null; }
    }
}

/// <summary>SqlBulkCopy: the table description it asks for, "insert bulk", and the rows of the bulk-load message.</summary>
static class Bulk
{
    static readonly Regex Info = new(@"SET\s+FMTONLY\s+ON\s+select\s+\*\s+from\s+(.+?)\s+SET\s+FMTONLY\s+OFF", RegexOptions.IgnoreCase | RegexOptions.Singleline);
    static readonly Regex Insert = new(@"^\s*insert\s+bulk\s+(.+?)\s*\((.*)\)", RegexOptions.IgnoreCase | RegexOptions.Singleline);
    public static bool Handles(string batch) => Info.IsMatch(batch) || Insert.IsMatch(batch);

    static string LastPart(string name) => TSql.Tokenize(name).Last(x => x.K is 'W' or 'Q').Name;

    public static void Execute(Engine e, Session s, string batch, TdsWriter w)
    {
        var m = Insert.Match(batch);
        if (m.Success)
        {
            s.BulkTable = LastPart(m.Groups[1].Value);
            w.Done(0xFD, 0, 0, 0); return;
        }
        string table = LastPart(Info.Match(batch).Groups[1].Value);
        var one = new List<(string, SqlType)> { ("", new SqlType('i', 4)) };
        w.ColMetadata(one); w.Row(one, new object[] { 0L }); w.Done(0xFD, 0x11, 0xC1, 1);
        var sql = e.Scalar(s, $"SELECT sql FROM sqlite_master WHERE type = 'table' AND name = '{table.Replace("'", "''")}' COLLATE NOCASE") as string
                  ?? throw new SqlError(4701, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
        var cols = new List<(string, SqlType)>();
        using (var cmd = s.Conn.C.CreateCommand())
        {
            cmd.CommandText = "SELECT name, type, pk FROM pragma_table_info(@t)"; cmd.Parameters.AddWithValue("@t", table);
            using var r = cmd.ExecuteReader();
            while (r.Read())
            {
                var t = SqlType.FromDecl(r.GetString(1)) ?? new SqlType('a');
                t.Identity = r.GetInt64(2) == 1 && r.GetString(1).Equals("INTEGER", StringComparison.OrdinalIgnoreCase) && sql.Contains("AUTOINCREMENT");
                cols.Add((r.GetString(0), t));
            }
        }
        w.ColMetadata(cols); w.Done(0xFD, 0x11, 0xC1, 0);
        var cc = new List<(string, SqlType)> { ("colid", new SqlType('i', 4)), ("name", new SqlType('n')), ("tds_collation", new SqlType('v')), ("collation_name", new SqlType('n')) };
        w.ColMetadata(cc);
        for (int i = 0; i < cols.Count; i++)
        {
            bool text = cols[i].Item2.Kind is 'a' or 'n';
            w.Row(cc, new object[] { (long)i + 1, cols[i].Item1, text ? TdsWriter.Collation : null, text ? "SQL_Latin1_General_CP1_CI_AS" : null });
        }
        w.Done(0xFD, 0x10, 0xC1, cols.Count);
    }

    /// <summary>The bulk-load message: COLMETADATA, ROW tokens, DONE; each row is inserted into the table.</summary>
    public static void Load(Engine e, Session s, byte[] d, TdsWriter w)
    {
        var r = new RpcReader(d, 0);
        if (r.B() != 0x81) throw new SqlError(4804, "The bulk load data has no column metadata.");
        int n = r.U16(); var names = new List<string>(); var infos = new List<(int, int, int, bool)>();
        for (int i = 0; i < n; i++)
        {
            r.I32(); r.U16(); var ti = r.TypeInfo();
            if (ti.type is 0x22 or 0x23 or 0x63) { int parts = r.B(); for (int k = 0; k < parts; k++) r.Str(r.U16()); }
            infos.Add(ti); names.Add(r.Str(r.B()));
        }
        string insert = $"INSERT INTO \"{s.BulkTable}\" ({string.Join(", ", names.Select(x => "\"" + x + "\""))}) VALUES ({string.Join(", ", names.Select((x, i) => "@p" + i))})";
        long count = 0;
        using (var tx = s.Conn.C.BeginTransaction())
        {
            while (r.P < d.Length)
            {
                int token = r.B();
                if (token != 0xD1) break;
                using var cmd = s.Conn.C.CreateCommand(); cmd.Transaction = tx; cmd.CommandText = insert;
                for (int i = 0; i < n; i++) cmd.Parameters.AddWithValue("@p" + i, Engine.ToSqlite(r.Value(infos[i]) is var v && v is DBNull ? null : v));
                count += cmd.ExecuteNonQuery();
            }
            tx.Commit();
        }
        Broker.Changed(e, s.Database, s.BulkTable, "insert");
        w.Done(0xFD, 0x10, 0xF0, count);
    }
}
