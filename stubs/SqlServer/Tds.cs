// Stands in for Microsoft SQL Server: a small TDS 7.4 server on 127.0.0.1 that System.Data.SqlClient
// (Mono's managed one) talks to. It answers pre-login (no encryption), LOGIN7 (any password is taken),
// SQL batches, sp_executesql RPCs, transaction requests and attention, and runs the T-SQL on one SQLite
// file per database (Engine.cs). Usage: dotnet SqlServerStandIn.dll --port N --data DIR [--parent PID]
using System.Net;
using System.Net.Sockets;
using System.Text;

static class Program
{
    static void Main(string[] args)
    {
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        int port = 2301; string data = "data";
        for (int i = 0; i + 1 < args.Length; i++)
        {
            if (args[i] == "--port") port = int.Parse(args[i + 1]);
            if (args[i] == "--data") data = args[i + 1];
            if (args[i] == "--parent") WatchParent(int.Parse(args[i + 1]));
        }
        Directory.CreateDirectory(data);
        var engine = new Engine(Path.GetFullPath(data));
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1,{port}, data in {Path.GetFullPath(data)}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Session(client, engine).Run()) { IsBackground = true }.Start();
        }
    }

    /// <summary>--parent PID: the server ends when the process that started it (a test run) has ended.</summary>
    static void WatchParent(int pid)
    {
        new Thread(() =>
        {
            while (true)
            {
                try { using var p = System.Diagnostics.Process.GetProcessById(pid); if (p.HasExited) break; }
                catch (ArgumentException) { break; }
                Thread.Sleep(1000);
            }
            Environment.Exit(0);
        }) { IsBackground = true }.Start();
    }
}

/// <summary>Builds a TDS token stream.</summary>
class TdsWriter
{
    public MemoryStream S = new MemoryStream();
    public void B(int b) => S.WriteByte((byte)b);
    public void U16(int v) { B(v); B(v >> 8); }
    public void I32(int v) => S.Write(BitConverter.GetBytes(v));
    public void I64(long v) => S.Write(BitConverter.GetBytes(v));
    public void Bytes(byte[] b) => S.Write(b);
    public void BVarChar(string s) { B(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS

    public void EnvChange(int type, byte[] newV, byte[] oldV)
    {
        B(0xE3); U16(3 + newV.Length + oldV.Length); B(type);
        B(newV.Length); Bytes(newV); B(oldV.Length); Bytes(oldV);
    }
    public void EnvChangeStr(int type, string newV, string oldV)
    {
        var n = Encoding.Unicode.GetBytes(newV); var o = Encoding.Unicode.GetBytes(oldV);
        B(0xE3); U16(3 + n.Length + o.Length); B(type);
        B(newV.Length); Bytes(n); B(oldV.Length); Bytes(o);
    }
    public void Done(int token, int status, int curCmd, long rows) { B(token); U16(status); U16(curCmd); I64(rows); }
    public void Error(int number, string msg, int severity = 16)
    {
        var t = new TdsWriter();
        t.I32(number); t.B(1); t.B(severity); t.UsVarChar(msg); t.BVarChar("STANDIN"); t.BVarChar(""); t.I32(1);
        B(0xAA); U16((int)t.S.Length); Bytes(t.S.ToArray());
    }

    // Column metadata and values, by SqlType (see Engine.SqlType).
    public void TypeInfo(SqlType t)
    {
        switch (t.Kind)
        {
            case 'i': B(0x26); B(t.Size); break;
            case 'b': B(0x68); B(1); break;
            case 'f': B(0x6D); B(8); break;
            case 'm': B(0x6E); B(8); break;
            case 't': B(0x6F); B(8); break;
            case 'd': B(0x6A); B(17); B(t.Precision); B(t.Scale); break;
            case 'g': B(0x24); B(16); break;
            case 'x': B(0xF1); B(0); break;
            case 'v': B(0xA5); U16(0xFFFF); break;
            case 'n': B(0xE7); U16(0xFFFF); Bytes(Collation); break;
            default: B(0xA7); U16(0xFFFF); Bytes(Collation); break;
        }
    }
    static readonly Encoding Ansi = Encoding.GetEncoding(1252);
    public void Value(SqlType t, object v)
    {
        if (v is DBNull) v = null;
        switch (t.Kind)
        {
            case 'i':
                if (v == null) { B(0); break; }
                long l = Convert.ToInt64(v);
                B(t.Size);
                if (t.Size == 1) B((int)l); else if (t.Size == 2) U16((int)l); else if (t.Size == 4) I32((int)l); else I64(l);
                break;
            case 'b': if (v == null) B(0); else { B(1); B(Convert.ToBoolean(v) ? 1 : 0); } break;
            case 'f': if (v == null) B(0); else { B(8); S.Write(BitConverter.GetBytes(Convert.ToDouble(v))); } break;
            case 'm':
                if (v == null) { B(0); break; }
                long cents = (long)Math.Round(Convert.ToDecimal(v) * 10000m);
                B(8); I32((int)(cents >> 32)); I32((int)(cents & 0xFFFFFFFF)); break;
            case 't':
                if (v == null) { B(0); break; }
                var dt = (DateTime)v; var day = (dt.Date - new DateTime(1900, 1, 1)).Days;
                B(8); I32(day); I32((int)Math.Round((dt - dt.Date).TotalMilliseconds * 0.3)); break;
            case 'd':
                if (v == null) { B(0); break; }
                decimal dv = Math.Round(Convert.ToDecimal(v), t.Scale);
                decimal scaled = Math.Abs(dv);
                for (int i = 0; i < t.Scale; i++) scaled *= 10;
                scaled = decimal.Truncate(scaled);
                var ib = decimal.GetBits(scaled);
                B(17); B(dv < 0 ? 0 : 1); I32(ib[0]); I32(ib[1]); I32(ib[2]); I32(0); break;
            case 'g': if (v == null) B(0); else { B(16); Bytes(v is Guid g ? g.ToByteArray() : Guid.Parse(v.ToString()).ToByteArray()); } break;
            case 'x': Plp(v == null ? null : Encoding.Unicode.GetBytes(v.ToString())); break;
            case 'v': Plp(v == null ? null : v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture))); break;
            case 'n': Plp(v == null ? null : Encoding.Unicode.GetBytes(Engine.Text(v))); break;
            default: Plp(v == null ? null : Ansi.GetBytes(Engine.Text(v))); break;
        }
    }
    void Plp(byte[] b)
    {
        if (b == null) { I64(-1); return; }
        I64(b.Length);
        if (b.Length > 0) { I32(b.Length); Bytes(b); }
        I32(0);
    }
    public void ColMetadata(List<(string name, SqlType type)> cols)
    {
        B(0x81); U16(cols.Count);
        foreach (var c in cols) { I32(0); U16(0x0001 | 0x0008 | (c.type.Identity ? 0x10 : 0)); TypeInfo(c.type); BVarChar(c.name ?? ""); }
    }
    public void Row(List<(string name, SqlType type)> cols, object[] row)
    {
        B(0xD1);
        for (int i = 0; i < cols.Count; i++) Value(cols[i].type, row[i]);
    }
}

/// <summary>One client connection: reads TDS messages and answers them.</summary>
class Session
{
    readonly TcpClient client; readonly NetworkStream net; readonly Engine engine;
    int packetSize = 4096;
    public string Database = "master", LoginDatabase = "master";
    public Engine.Conn Conn;            // SQLite connection of the current database
    public string BulkTable;
    long tranId;
    public volatile bool Attention;
    readonly object sendLock = new object();

    public Session(TcpClient c, Engine e) { client = c; c.NoDelay = true; net = c.GetStream(); engine = e; }

    (int type, int status, byte[] data) ReadMessage()
    {
        var ms = new MemoryStream(); int type = 0, status = 0;
        while (true)
        {
            var h = ReadExact(8);
            if (h == null) return (-1, 0, null);
            type = h[0]; status |= h[1];
            int len = (h[2] << 8) | h[3];
            ms.Write(ReadExact(len - 8));
            if ((h[1] & 1) != 0) break;
        }
        return (type, status, ms.ToArray());
    }
    byte[] ReadExact(int n)
    {
        var b = new byte[n]; int o = 0;
        while (o < n) { int r = net.Read(b, o, n - o); if (r <= 0) return null; o += r; }
        return b;
    }
    public void Send(int type, byte[] payload)
    {
        lock (sendLock)
        {
            int max = packetSize - 8, off = 0; byte id = 1;
            var all = new MemoryStream();
            do
            {
                int len = Math.Min(max, payload.Length - off); bool last = off + len >= payload.Length;
                all.Write(new byte[] { (byte)type, (byte)(last ? 1 : 0), (byte)((len + 8) >> 8), (byte)(len + 8), 0, 0x33, id++, 0 });
                all.Write(payload, off, len); off += len;
            } while (off < payload.Length);
            all.Position = 0; all.CopyTo(net);
        }
    }

    /// <summary>True when the client has sent an attention packet (checked while a WAITFOR blocks).</summary>
    public bool PollAttention()
    {
        if (Attention) return true;
        if (client.Available >= 8)
        {
            var (type, _, _) = ReadMessage();
            if (type == 6 || type == -1) Attention = true;
        }
        return Attention;
    }

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, status, data) = ReadMessage();
                if (type < 0) break;
                if ((status & 0x08) != 0 && Database != LoginDatabase) UseDatabase(LoginDatabase, null); // sp_reset_connection
                var w = new TdsWriter();
                switch (type)
                {
                    case 0x12: PreLogin(); continue;
                    case 0x10: Login(data, w); break;
                    case 0x01:
                        {
                            int hl = BitConverter.ToInt32(data, 0);
                            var notify = ParseHeaders(data, hl);
                            string sql = Encoding.Unicode.GetString(data, hl, data.Length - hl);
                            engine.Execute(this, sql, new Dictionary<string, object>(), notify, w, false);
                            break;
                        }
                    case 0x03: Rpc(data, w); break;
                    case 0x0E: TransactionRequest(data, w); break;
                    case 0x07:
                        try { Bulk.Load(engine, this, data, w); }
                        catch (Exception e) { w.Error(e is SqlError se ? se.Number : 4815, e.Message); w.Done(0xFD, 2, 0, 0); }
                        break;
                    case 0x06: Attention = false; w.Done(0xFD, 0x20, 0, 0); break;
                    default: w.Error(4000, "Unsupported TDS packet type " + type); w.Done(0xFD, 2, 0, 0); break;
                }
                if (Attention) { Attention = false; w = new TdsWriter(); w.Done(0xFD, 0x20, 0, 0); }
                Send(4, w.S.ToArray());
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine("session: " + e); }
        finally { Conn?.Dispose(); client.Close(); }
    }

    void PreLogin()
    {
        // VERSION 11.0.2100, ENCRYPTION = NOT_SUP, INSTOPT, THREADID, MARS off
        var opts = new (int tok, byte[] val)[] {
            (0, new byte[] { 11, 0, 0x08, 0x34, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }),
            (3, new byte[] { 0, 0, 0, 0 }), (4, new byte[] { 0 }) };
        // The pre-login reply says encryption is not supported, so the login packet and its
        // password travel in plain text. SQL Server answers a client that supports TLS with at
        // least an encrypted login.
        var w = new TdsWriter(); int off = opts.Length * 5 + 1;
        foreach (var o in opts) { w.B(o.tok); w.B(off >> 8); w.B(off); w.B(0); w.B(o.val.Length); off += o.val.Length; }
        w.B(0xFF);
        foreach (var o in opts) w.Bytes(o.val);
        Send(4, w.S.ToArray());
    }

    /// <summary>
    /// Any login is accepted in this stub, because the user name and password fields are never
    /// read. SQL Server checks them and fails a bad login with error 18456.
    /// </summary>
    void Login(byte[] d, TdsWriter w)
    {
        // The client's requested packet size is taken with a floor of 512 and no upper bound. SQL
        // Server caps it at 32767.
        packetSize = Math.Max(512, BitConverter.ToInt32(d, 8));
        string Field(int at) { int o = BitConverter.ToUInt16(d, at), l = BitConverter.ToUInt16(d, at + 2); return Encoding.Unicode.GetString(d, o, l * 2); }
        string db = Field(68);
        if (db == "") db = "master";
        LoginDatabase = db;
        try { UseDatabase(db, w); }
        catch (Exception e) { w.Error(4060, $"Cannot open database \"{db}\" requested by the login. {e.Message}", 11); w.Done(0xFD, 2, 0, 0); return; }
        w.EnvChange(7, TdsWriter.Collation, new byte[0]);
        w.EnvChangeStr(4, packetSize.ToString(), packetSize.ToString());
        var la = new TdsWriter();
        // The login acknowledgement always reports TDS 7.4 and version 11.0.2100, whatever the
        // client asks for. SQL Server negotiates the TDS version with the client.
        la.B(1); la.Bytes(new byte[] { 0x74, 0, 0, 4 }); la.BVarChar("Microsoft SQL Server"); la.Bytes(new byte[] { 11, 0, 0x08, 0x34 });
        w.B(0xAD); w.U16((int)la.S.Length); w.Bytes(la.S.ToArray());
        w.Done(0xFD, 0, 0, 0);
    }

    public void UseDatabase(string db, TdsWriter w)
    {
        var c = engine.Open(db);
        Conn?.Dispose(); Conn = c;
        w?.EnvChangeStr(1, db, Database);
        Database = db;
    }

    /// <summary>
    /// Only the query notification header (type 1) is read, and the transaction descriptor header
    /// is skipped. SQL Server uses that descriptor to bind the request to the named transaction.
    /// </summary>
    Engine.Notify ParseHeaders(byte[] d, int total)
    {
        int p = 4; Engine.Notify n = null;
        while (p < total)
        {
            int len = BitConverter.ToInt32(d, p), type = BitConverter.ToUInt16(d, p + 4);
            if (type == 1)
            {
                int q = p + 6; int l1 = BitConverter.ToUInt16(d, q);
                string id = Encoding.Unicode.GetString(d, q + 2, l1); q += 2 + l1;
                int l2 = BitConverter.ToUInt16(d, q);
                string dep = Encoding.Unicode.GetString(d, q + 2, l2);
                n = new Engine.Notify { Id = id, Deployment = dep };
            }
            p += len;
        }
        return n;
    }

    void TransactionRequest(byte[] d, TdsWriter w)
    {
        int hl = BitConverter.ToInt32(d, 0); int req = BitConverter.ToUInt16(d, hl);
        // Only begin (5), commit (7) and rollback (8) change the descriptor here. Save-point and
        // other transaction requests get a bare DONE, where SQL Server carries them out.
        var desc = BitConverter.GetBytes(tranId == 0 ? ++engine.TranCounter : tranId);
        if (req == 5) { tranId = BitConverter.ToInt64(desc); w.EnvChange(8, desc, new byte[0]); }
        else if (req == 7 || req == 8) { w.EnvChange(req == 7 ? 9 : 10, new byte[0], desc); tranId = 0; }
        w.Done(0xFD, 0, 0, 0);
    }

    void Rpc(byte[] d, TdsWriter w)
    {
        int hl = BitConverter.ToInt32(d, 0);
        var notify = ParseHeaders(d, hl);
        var r = new RpcReader(d, hl);
        int nameLen = r.U16(); string proc;
        if (nameLen == 0xFFFF) { int id = r.U16(); proc = id == 10 ? "sp_executesql" : id == 12 ? "sp_prepexec" : "proc#" + id; }
        else proc = r.Str(nameLen);
        r.U16(); // option flags
        var ps = new List<(string name, object val, bool output, byte[] typeInfo)>();
        while (r.P < d.Length && d[r.P] != 0x80 && d[r.P] != 0xFF && d[r.P] != 0xFE)
            ps.Add(r.Param());
        // Any procedure other than sp_executesql fails with error 2812, including sp_prepexec,
        // which is named above. SQL Server runs stored procedures by name.
        if (!proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            w.Error(2812, $"Could not find stored procedure '{proc}'."); w.Done(0xFE, 2, 0, 0); return;
        }
        string sql = Engine.Text(ps[0].val);
        var args = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        var outputs = new List<(int, string, byte[])>();
        for (int i = 2; i < ps.Count; i++) { args[ps[i].name] = ps[i].val; if (ps[i].output) outputs.Add((i, ps[i].name, ps[i].typeInfo)); }
        engine.Execute(this, sql, args, notify, w, true);
        w.B(0x79); w.I32(0);
        foreach (var (ord, name, ti) in outputs)
        {
            // Output parameters are returned as RETURNVALUE tokens of their declared type (Engine sets their values).
            var t = ti[0] == 0x24 ? new SqlType('g') : ti[0] == 0x26 ? new SqlType('i', ti[1]) : new SqlType('n');
            w.B(0xAC); w.U16(ord); w.BVarChar(name); w.B(1); w.I32(0); w.U16(1); w.TypeInfo(t);
            w.Value(t, args[name]);
        }
        w.Done(0xFE, 0, 0, 0);
    }
}

/// <summary>Reads RPC parameters: name, status, TYPE_INFO and value.</summary>
class RpcReader
{
    readonly byte[] d; public int P;
    public RpcReader(byte[] data, int p) { d = data; P = p; }
    public int B() => d[P++];
    public int U16() { int v = BitConverter.ToUInt16(d, P); P += 2; return v; }
    public int I32() { int v = BitConverter.ToInt32(d, P); P += 4; return v; }
    public string Str(int chars) { var s = Encoding.Unicode.GetString(d, P, chars * 2); P += chars * 2; return s; }
    byte[] Take(int n) { var b = new byte[n]; Array.Copy(d, P, b, 0, n); P += n; return b; }
    static readonly Encoding Ansi = Encoding.GetEncoding(1252);

    public (string, object, bool, byte[]) Param()
    {
        string name = Str(B()); bool output = (B() & 1) != 0;
        int tiStart = P; var info = TypeInfo();
        var ti = new byte[P - tiStart]; Array.Copy(d, tiStart, ti, 0, ti.Length);
        return (name, Value(info), output, ti);
    }

    /// <summary>A TYPE_INFO: the type byte, its size, scale and whether its values come in PLP chunks.</summary>
    public (int type, int size, int scale, bool plp) TypeInfo()
    {
        int type = B(); int size = 0, prec = 0, scale = 0; bool plp = false;
        switch (type)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24: case 0x29: case 0x2A: case 0x2B: size = B(); break;
            case 0x6A: case 0x6C: size = B(); prec = B(); scale = B(); break;
            case 0xA7: case 0xAF: case 0xE7: case 0xEF: size = U16(); P += 5; plp = size == 0xFFFF; break;
            case 0xA5: case 0xAD: size = U16(); plp = size == 0xFFFF; break;
            case 0x23: case 0x63: size = I32(); P += 5; break;
            case 0x22: size = I32(); break;
            case 0xF1: if (B() != 0) throw new NotSupportedException("xml schema"); plp = true; break;
            case 0x28: break;
            case 0x30: size = 1; break; case 0x34: size = 2; break; case 0x38: size = 4; break; case 0x7F: size = 8; break;
            case 0x32: size = 1; break; case 0x3E: size = 8; break; case 0x3B: size = 4; break; case 0x3D: size = 8; break; case 0x3C: size = 8; break;
            default: throw new NotSupportedException("parameter type 0x" + type.ToString("X2"));
        }
        return (type, size, scale, plp);
    }

    public object Value((int type, int size, int scale, bool plp) info)
    {
        var (type, size, scale, plp) = info;
        byte[] raw;
        if (plp)
        {
            long total = BitConverter.ToInt64(d, P); P += 8;
            if (total == -1) raw = null;
            else { var ms = new MemoryStream(); int chunk; while ((chunk = I32()) != 0) ms.Write(Take(chunk)); raw = ms.ToArray(); }
        }
        else if (type is 0xA7 or 0xAF or 0xE7 or 0xEF or 0xA5 or 0xAD) { int l = U16(); raw = l == 0xFFFF ? null : Take(l); }
        else if (type is 0x23 or 0x63 or 0x22) { int l = I32(); raw = l == -1 ? null : Take(l); }
        else if (type is 0x30 or 0x34 or 0x38 or 0x7F or 0x32 or 0x3E or 0x3B or 0x3D or 0x3C) raw = Take(size);
        else { int l = B(); raw = l == 0 && type != 0x28 ? null : Take(l); if (type == 0x28 && l == 0) raw = null; }
        return raw == null ? DBNull.Value : Decode(type, raw, scale);
    }

    static object Decode(int type, byte[] b, int scale)
    {
        switch (type)
        {
            case 0x26: case 0x30: case 0x34: case 0x38: case 0x7F:
                return b.Length == 1 ? b[0] : b.Length == 2 ? BitConverter.ToInt16(b) : b.Length == 4 ? BitConverter.ToInt32(b) : (object)BitConverter.ToInt64(b);
            case 0x68: case 0x32: return b[0] != 0;
            case 0x6D: case 0x3E: case 0x3B: return b.Length == 4 ? BitConverter.ToSingle(b) : BitConverter.ToDouble(b);
            case 0x6E: case 0x3C: case 0x7A:
                return b.Length == 4 ? BitConverter.ToInt32(b) / 10000m : (((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4)) / 10000m;
            case 0x6F: case 0x3D:
                if (b.Length == 4) return new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b)).AddMinutes(BitConverter.ToUInt16(b, 2));
                return new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3));
            case 0x28: return new DateTime(1, 1, 1).AddDays(b[0] | b[1] << 8 | b[2] << 16);
            case 0x6A: case 0x6C:
                {
                    var m = new byte[16]; Array.Copy(b, 1, m, 0, b.Length - 1);
                    var v = new decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), b[0] == 0, (byte)scale);
                    return v;
                }
            case 0x24: return new Guid(b);
            case 0xA7: case 0xAF: case 0x23: return Ansi.GetString(b);
            case 0xE7: case 0xEF: case 0x63: case 0xF1: return Encoding.Unicode.GetString(b);
            default: return b;
        }
    }
}
