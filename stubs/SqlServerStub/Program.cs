// Stands in for Microsoft SQL Server (used by CvLicenca, EIXMLv2 and PrgCIUS).
// A small TDS 7.4 listener on 127.0.0.1:<port> speaking what System.Data.SqlClient (Mono) sends: pre-login
// (no encryption), login, SQL batches, sp_executesql RPCs with parameters, transaction manager requests and
// attention. Each DATABASE is one SQLite file in <datafolder>; every statement is translated (Tsql.cs) and
// executed by SQLite through Microsoft.Data.Sqlite, and its results are sent back as TDS tokens.
// Start: dotnet SqlServerStub.dll <port> <datafolder> [user=password ...]
// With logins given, a login whose user or password differs is refused (error 18456) as SQL Server does.
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

static class Program
{
    public static readonly Dictionary<string, string> Logins = new(StringComparer.OrdinalIgnoreCase);

    static void Main(string[] args)
    {
        foreach (var l in args.Skip(2)) Logins[l.Split('=')[0]] = l[(l.IndexOf('=') + 1)..];
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        var dir = Path.GetFullPath(args[1]);
        Directory.CreateDirectory(dir);
        var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0]));
        listener.Start();
        Console.WriteLine($"SqlServerStub listening on 127.0.0.1:{args[0]}, databases in {dir}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Session(client, dir).Run()) { IsBackground = true }.Start();
        }
    }
}

class Session(TcpClient client, string dir)
{
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
    static readonly Encoding Ansi = Encoding.GetEncoding(1252);
    readonly Stream net = client.GetStream();
    int packetSize = 4096;
    long tranId;
    SqliteConnection db;
    string dbName;

    public void Run()
    {
        try
        {
            while (true)
            {
                var msg = Read(out byte type, out byte status);
                if (msg == null) break;
                // After a reset-connection request the stub only rolls back an open transaction.
                // SQL Server also restores the session, such as the login's database, which stays
                // as it was here.
                if ((status & 0x08) != 0 && db != null && SQLitePCL.raw.sqlite3_get_autocommit(db.Handle) == 0)
                    Exec("ROLLBACK"); // reset of a pooled connection
                Handle(type, msg);
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { db?.Dispose(); client.Dispose(); }
    }

    byte[] Read(out byte type, out byte status)
    {
        var ms = new MemoryStream();
        var h = new byte[8];
        type = status = 0;
        for (bool first = true; ; first = false)
        {
            if (!Fill(h)) return null;
            type = h[0];
            if (first) status = h[1];
            var body = new byte[((h[2] << 8) | h[3]) - 8];
            if (!Fill(body)) return null;
            ms.Write(body);
            if ((h[1] & 1) != 0) return ms.ToArray();
        }
    }

    bool Fill(byte[] b)
    {
        for (int o = 0, k; o < b.Length; o += k)
            if ((k = net.Read(b, o, b.Length - o)) <= 0) return false;
        return true;
    }

    void Send(byte[] data)
    {
        int max = packetSize - 8, off = 0;
        byte id = 1;
        do
        {
            int n = Math.Min(max, data.Length - off);
            var p = new byte[n + 8];
            p[0] = 4;
            p[1] = (byte)(off + n >= data.Length ? 1 : 0);
            p[2] = (byte)((n + 8) >> 8);
            p[3] = (byte)(n + 8);
            p[6] = id++;
            Buffer.BlockCopy(data, off, p, 8, n);
            net.Write(p);
            off += n;
        } while (off < data.Length);
    }

    void Handle(byte type, byte[] m)
    {
        var w = new Tokens();
        int newSize = packetSize;
        switch (type)
        {
            case 0x12: Send(PreLogin()); return;
            case 0x10: newSize = Login(m, w); break;
            case 0x01: Batch(Encoding.Unicode.GetString(m, Headers(m), m.Length - Headers(m)), null, w, false); break;
            case 0x03: Rpc(new Rd(m, Headers(m)), w); break;
            case 0x0E: Tm(new Rd(m, Headers(m)), w); break;
            // An attention is only acknowledged. Each request has already run to its end before
            // the next packet is read, so nothing is cancelled, unlike SQL Server, which stops the
            // running batch.
            case 0x06: w.Done(0x20, 0, 0); break;
            default: return;
        }
        Send(w.ToArray());
        packetSize = newSize;
    }

    static int Headers(byte[] m)
    {
        int h = m.Length >= 4 ? BitConverter.ToInt32(m, 0) : 0;
        return h >= 4 && h <= m.Length && h < 1024 ? h : 0;
    }

    static byte[] PreLogin()
    {
        // Encryption is always answered as not supported, so a client that requires encryption
        // cannot connect, whereas SQL Server can negotiate TLS at this step.
        var opts = new (byte, byte[])[] { (0, [13, 0, 0x07, 0xD0, 0, 0]), (1, [2]), (2, [0]), (4, [0]) };
        var ms = new MemoryStream();
        int off = opts.Length * 5 + 1;
        foreach (var (t, d) in opts)
        {
            ms.Write([t, (byte)(off >> 8), (byte)off, 0, (byte)d.Length]);
            off += d.Length;
        }
        ms.WriteByte(0xFF);
        foreach (var (_, d) in opts) ms.Write(d);
        return ms.ToArray();
    }

    int Login(byte[] m, Tokens w)
    {
        int size = Math.Clamp(BitConverter.ToInt32(m, 8), 512, 32767);
        int off = BitConverter.ToUInt16(m, 68), len = BitConverter.ToUInt16(m, 70);
        var user = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 40), BitConverter.ToUInt16(m, 42) * 2);
        var pwd = m.Skip(BitConverter.ToUInt16(m, 44)).Take(BitConverter.ToUInt16(m, 46) * 2).Select(b => (byte)(((b ^ 0xA5) << 4 | (b ^ 0xA5) >> 4) & 0xFF)).ToArray();
        if (Program.Logins.Count > 0 && (!Program.Logins.TryGetValue(user, out var p) || p != Encoding.Unicode.GetString(pwd)))
        {
            // The error goes out at severity 16 through Tokens.Error, while SQL Server reports
            // login failure 18456 at level 14.
            w.Error(new Exception($"Login failed for user '{user}'."), 18456);
            w.Done(2, 0, 0);
            return packetSize;
        }
        // Any database name is opened as a SQLite file, which is made when missing, whereas SQL
        // Server refuses a login to a database that does not exist.
        Open(len > 0 ? Encoding.Unicode.GetString(m, off, len * 2) : "master", w);
        w.EnvBin(7, Collation, []);
        const string prog = "Microsoft SQL Server";
        w.Write((byte)0xAD);
        w.Write((ushort)(10 + prog.Length * 2));
        w.Write(new byte[] { 1, 0x74, 0, 0, 4 });
        w.BVar(prog);
        w.Write(new byte[] { 13, 0, 0x07, 0xD0 });
        w.EnvStr(4, size.ToString(), packetSize.ToString());
        w.Done(0, 0, 0);
        return size;
    }

    string FileOf(string name) => Path.Combine(dir, string.Concat(name.ToLowerInvariant().Split(Path.GetInvalidFileNameChars())) + ".db");

    void Open(string name, Tokens w)
    {
        db?.Dispose();
        db = new SqliteConnection("Pooling=False;Data Source=" + FileOf(name));
        db.Open();
        Exec("PRAGMA journal_mode=WAL; PRAGMA synchronous=NORMAL");
        w.EnvStr(1, name, dbName ?? "master");
        dbName = name;
    }

    void Exec(string sql)
    {
        using var c = db.CreateCommand();
        c.CommandText = sql;
        c.ExecuteNonQuery();
    }

    void Tm(Rd r, Tokens w)
    {
        int req = r.U16();
        var desc = BitConverter.GetBytes(tranId);
        try
        {
            // Only begin, commit, rollback and save requests are handled, and the isolation level
            // byte of a begin is read and ignored. SQL Server applies that level and supports more
            // request types.
            if (req == 5) { r.U8(); Exec("BEGIN"); w.EnvBin(8, BitConverter.GetBytes(++tranId), []); }
            else if (req == 7) { Exec("COMMIT"); w.EnvBin(9, [], desc); }
            else if (req == 8)
            {
                var name = r.Str(r.U8());
                if (name.Length > 0) Exec($"ROLLBACK TO \"{name}\"");
                else { Exec("ROLLBACK"); w.EnvBin(10, [], desc); }
            }
            else if (req == 9) Exec($"SAVEPOINT \"{r.Str(r.U8())}\"");
            else throw new NotSupportedException("Transaction manager request " + req + " is not supported.");
            w.Done(0, 0, 0);
        }
        catch (Exception e) { w.Error(e); w.Done(2, 0, 0); }
    }

    void Rpc(Rd r, Tokens w)
    {
        int n = r.U16();
        string proc = n == 0xFFFF ? "#" + r.U16() : r.Str(n);
        r.U16();
        var ps = new List<(string, object)>();
        try
        {
            while (r.P < r.B.Length && r.B[r.P] is not (0xFF or 0x80 or 0xFE))
            {
                var name = r.Str(r.U8()).ToLowerInvariant();
                if (!name.StartsWith('@')) name = "@" + name;
                r.U8();
                ps.Add((name, Param(r)));
            }
            // Only sp_executesql, by name or by procedure id 10, is run here. Calling any other
            // stored procedure fails, while SQL Server runs it.
            if (proc != "#10" && !proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
                throw new NotSupportedException($"Procedure {proc} is not supported by the stand-in.");
        }
        catch (Exception e) { w.Error(e); w.Done(2, 0, 0, 0xFE); return; }
        // The statement is the first parameter. The second, the declaration list, is skipped, so
        // the declared parameter types are not applied as SQL Server would apply them.
        Batch((string)ps[0].Item2, ps.Skip(2).ToList(), w, true);
    }

    static object Param(Rd r)
    {
        byte t = r.U8();
        int len;
        switch (t)
        {
            case 0x26: r.U8(); len = r.U8();
                return len switch { 0 => null, 1 => r.U8(), 2 => (long)r.I16(), 4 => (long)r.I32(), _ => r.I64() };
            case 0x68: r.U8(); return r.U8() == 0 ? null : r.U8() != 0;
            case 0x6D: r.U8(); len = r.U8();
                return len == 0 ? null : len == 4 ? BitConverter.ToSingle(r.Take(4)) : BitConverter.ToDouble(r.Take(8));
            case 0x6E: r.U8(); len = r.U8();
                return len == 0 ? null : len == 4 ? r.I32() / 10000m : (((long)r.I32() << 32) | (uint)r.I32()) / 10000m;
            case 0x6F: r.U8(); len = r.U8();
                if (len == 0) return null;
                if (len == 4) return new DateTime(1900, 1, 1).AddDays(r.U16()).AddMinutes(r.U16());
                return new DateTime(1900, 1, 1).AddDays(r.I32()).AddMilliseconds(Math.Round((uint)r.I32() / 0.3));
            case 0x6A or 0x6C:
                r.U8(); r.U8(); byte scale = r.U8(); len = r.U8();
                if (len == 0) return null;
                bool pos = r.U8() == 1;
                var m = new byte[16];
                Array.Copy(r.Take(len - 1), m, len - 1);
                return new decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), !pos, scale);
            case 0x24: r.U8(); len = r.U8(); return len == 0 ? null : new Guid(r.Take(16));
            case 0x28: len = r.U8(); return len == 0 ? null : new DateTime(1, 1, 1).AddDays(Int(r.Take(3)));
            case 0x29 or 0x2A or 0x2B:
                {
                    int sc = r.U8();
                    len = r.U8();
                    if (len == 0) return null;
                    int tl = len - (t == 0x29 ? 0 : 3) - (t == 0x2B ? 2 : 0);
                    var time = TimeSpan.FromTicks(Int(r.Take(tl)) * (long)Math.Pow(10, 7 - sc));
                    var d = t == 0x29 ? new DateTime(1, 1, 1) : new DateTime(1, 1, 1).AddDays(Int(r.Take(3)));
                    if (t == 0x2B) r.Take(2);
                    return t == 0x29 ? time.ToString() : d + time;
                }
            case 0xE7 or 0xEF or 0xA7 or 0xAF or 0xA5 or 0xAD:
                {
                    int max = r.U16();
                    if (t is not (0xA5 or 0xAD)) r.Take(5);
                    byte[] b;
                    if (max == 0xFFFF) b = r.Plp();
                    else { len = r.U16(); b = len == 0xFFFF ? null : r.Take(len); }
                    return Text(t, b);
                }
            case 0x22 or 0x23 or 0x63:
                {
                    r.I32();
                    if (t != 0x22) r.Take(5);
                    len = r.I32();
                    return Text(t, len == -1 ? null : r.Take(len));
                }
            default: throw new NotSupportedException($"Parameter type 0x{t:X2} is not supported by the stand-in.");
        }
    }

    static object Text(byte t, byte[] b) => b == null ? null
        : t is 0xE7 or 0xEF or 0x63 ? Encoding.Unicode.GetString(b) : t is 0xA7 or 0xAF or 0x23 ? Ansi.GetString(b) : b;

    static long Int(byte[] b)
    {
        long v = 0;
        for (int i = b.Length - 1; i >= 0; i--) v = (v << 8) | b[i];
        return v;
    }

    // SQLite values for the client's parameters: dates as ISO text, decimals as REAL, GUIDs as text.
    static object Lite(object v) => v switch
    {
        null => DBNull.Value,
        bool b => b ? 1L : 0L,
        byte or short or int => Convert.ToInt64(v),
        float f => (double)f,
        decimal d => (double)d,
        DateTime d => d.TimeOfDay == TimeSpan.Zero ? d.ToString("yyyy-MM-dd") : d.ToString(d.Millisecond == 0 ? "yyyy-MM-dd HH:mm:ss" : "yyyy-MM-dd HH:mm:ss.fff"),
        Guid g => g.ToString().ToUpperInvariant(),
        _ => v
    };

    void Batch(string sql, List<(string, object)> ps, Tokens w, bool proc)
    {
        byte tok = proc ? (byte)0xFF : (byte)0xFD;
        try
        {
            foreach (var st in Tsql.Translate(sql)) Execute(st, ps, w, tok);
        }
        catch (Exception e) { w.Error(e); w.Done((ushort)(proc ? 3 : 2), 0, 0, tok); }
        if (proc) { w.Write((byte)0x79); w.Write(0); w.Done(0, 0, 0, 0xFE); }
        else if (w.LastDone < 0) w.Done(0, 0, 0);
        else w.Patch(w.LastDone, w.Peek(w.LastDone) & ~1);
    }

    SqliteCommand Command(string sql, List<(string, object)> ps)
    {
        var c = db.CreateCommand();
        c.CommandText = sql;
        // Parameters reach SQLite converted by Lite, so decimal values become doubles and lose the
        // exactness that SQL Server keeps.
        foreach (var (n, v) in ps ?? []) if (sql.Contains(n)) c.Parameters.AddWithValue(n, Lite(v));
        return c;
    }

    void Execute(Tsql.Stmt st, List<(string, object)> ps, Tokens w, byte tok)
    {
        if (st.Cond != null)
        {
            using var c = Command($"SELECT CASE WHEN {st.Cond} THEN 1 ELSE 0 END", ps);
            if ((long)c.ExecuteScalar() == 0) { w.Done(1, 0, 0, tok); return; }
        }
        switch (st.Kind)
        {
            case Tsql.Noop: w.Done(1, 0, 0, tok); return;
            // USE of an unknown name also creates its file, where SQL Server answers with error
            // 911.
            case Tsql.Use: Open(st.Sql, w); w.Done(1, 0, 0, tok); return;
            case Tsql.CreateDb:
                if (File.Exists(FileOf(st.Sql))) throw new InvalidOperationException($"Database '{st.Sql}' already exists.");
                using (var c = new SqliteConnection("Pooling=False;Data Source=" + FileOf(st.Sql))) c.Open();
                w.Done(1, 0, 0, tok); return;
            case Tsql.DropDb:
                // Dropping a database that has no file succeeds silently, since File.Delete
                // ignores a missing file. SQL Server fails with error 3701.
                foreach (var f in new[] { "", "-wal", "-shm" }) File.Delete(FileOf(st.Sql) + f);
                w.Done(1, 0, 0, tok); return;
        }
        using var cmd = Command(st.Sql, ps);
        using var r = cmd.ExecuteReader();
        bool rows = false;
        do
        {
            if (r.FieldCount == 0) continue;
            rows = true;
            w.Done(0x11, 0xC1, Result(r, w), tok);
        } while (r.NextResult());
        if (!rows) w.Done((ushort)(st.Kind == Tsql.Dml ? 0x11 : 0x01), 0, st.Kind == Tsql.Dml ? r.RecordsAffected : 0, tok);
    }

    int Result(SqliteDataReader r, Tokens w)
    {
        int n = r.FieldCount;
        var decl = new string[n];
        for (int i = 0; i < n; i++) decl[i] = Decl(r, i);
        var rows = new List<object[]>();
        while (r.Read())
        {
            var row = new object[n];
            r.GetValues(row);
            rows.Add(row);
        }
        var cols = Enumerable.Range(0, n).Select(i => new Col(r.GetName(i), decl[i], rows, i)).ToArray();
        w.Write((byte)0x81);
        w.Write((ushort)n);
        foreach (var c in cols) { w.Write(0); w.Write((ushort)1); c.WriteType(w); w.BVar(c.Name); }
        foreach (var row in rows)
        {
            w.Write((byte)0xD1);
            for (int i = 0; i < n; i++) cols[i].WriteValue(w, row[i]);
        }
        return rows.Count;
    }

    // Declared type of a result column; for DECIMAL/NUMERIC the full "DECIMAL(p,s)" from the table.
    string Decl(SqliteDataReader r, int i)
    {
        string t;
        try { t = r.GetDataTypeName(i).ToUpperInvariant(); } catch { return ""; }
        if (t is not ("DECIMAL" or "NUMERIC")) return t;
        var s = r.GetSchemaTable().Rows[i];
        if (s["BaseTableName"] is not string tab || s["BaseColumnName"] is not string col) return t;
        using var c = Command("SELECT type FROM pragma_table_info(@t) WHERE name = @c", null);
        c.Parameters.AddWithValue("@t", tab);
        c.Parameters.AddWithValue("@c", col);
        return (c.ExecuteScalar() as string ?? t).ToUpperInvariant();
    }
}

// One result column: its TDS type chosen from the declared type, or from the values where there is none.
class Col
{
    public string Name;
    char kind; // I int, B bit, F float, D decimal, T datetime, G guid, S nvarchar, X varbinary
    int len = 4, scale;
    bool plp;

    public Col(string name, string decl, List<object[]> rows, int i)
    {
        Name = name;
        var vals = rows.Select(r => r[i]).Where(v => v is not DBNull).ToList();
        var m = Regex.Match(decl, @"\(\s*\d+\s*,\s*(\d+)");
        kind = decl switch
        {
            "" or "INTEGER" or "REAL" or "TEXT" or "BLOB" =>
                vals.Count == 0 ? (decl == "INTEGER" ? 'I' : decl == "REAL" ? 'F' : 'S')
                : vals.All(v => v is long) ? 'I' : vals.All(v => v is long or double) ? 'F' : vals.All(v => v is byte[]) ? 'X' : 'S',
            _ when decl.Contains("INT") => 'I',
            _ when decl.StartsWith("BIT") => 'B',
            _ when decl.StartsWith("DEC") || decl.StartsWith("NUMERIC") || decl.Contains("MONEY") => 'D',
            _ when decl.StartsWith("FLOAT") || decl.StartsWith("REAL") || decl.StartsWith("DOUBLE") => 'F',
            _ when decl.Contains("DATE") || decl.Contains("TIME") => 'T',
            _ when decl.StartsWith("UNIQUEIDENTIFIER") => 'G',
            _ when decl.Contains("BINARY") || decl.Contains("IMAGE") || decl.Contains("BLOB") => 'X',
            _ => 'S'
        };
        len = decl.StartsWith("BIGINT") ? 8 : decl.StartsWith("SMALLINT") ? 2 : decl.StartsWith("TINYINT") ? 1 : 4;
        scale = m.Success ? int.Parse(m.Groups[1].Value) : decl.Contains("MONEY") ? 4 : 0;
        try { foreach (var v in vals) Conv(v); }
        catch (Exception) { kind = vals.All(v => v is byte[]) ? 'X' : 'S'; }
        if (kind == 'I' && vals.Any(v => Convert.ToInt64(v, CultureInfo.InvariantCulture) is < int.MinValue or > int.MaxValue)) len = 8;
        plp = kind == 'S' && vals.Any(v => Str(v).Length > 4000) || kind == 'X' && vals.Any(v => ((byte[])v).Length > 8000);
    }

    static string Str(object v) => v is byte[] b ? Convert.ToHexString(b) : Convert.ToString(v, CultureInfo.InvariantCulture);

    object Conv(object v) => kind switch
    {
        'I' => v is long or double && (double)Convert.ToDouble(v) == Math.Round(Convert.ToDouble(v)) ? Convert.ToInt64(v) : long.Parse((string)v, CultureInfo.InvariantCulture),
        'B' => v is string s ? (s is "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase)) : Convert.ToDouble(v) != 0,
        'F' => v is string s ? double.Parse(s, CultureInfo.InvariantCulture) : Convert.ToDouble(v),
        'D' => Math.Round(v is string s ? decimal.Parse(s, NumberStyles.Float, CultureInfo.InvariantCulture) : Convert.ToDecimal(v), scale, MidpointRounding.AwayFromZero),
        'T' => DateTime.Parse((string)v, CultureInfo.InvariantCulture),
        'G' => v is byte[] b ? new Guid(b) : Guid.Parse((string)v),
        'X' => (byte[])v,
        _ => Str(v)
    };

    public void WriteType(Tokens w)
    {
        switch (kind)
        {
            case 'I': w.Write(new byte[] { 0x26, (byte)len }); break;
            case 'B': w.Write(new byte[] { 0x68, 1 }); break;
            case 'F': w.Write(new byte[] { 0x6D, 8 }); break;
            case 'D': w.Write(new byte[] { 0x6A, 17, 38, (byte)scale }); break;
            // Every date or time column is sent as datetime, so date, time and datetime2 values
            // come back as datetime, rounded to 1/300 second.
            case 'T': w.Write(new byte[] { 0x6F, 8 }); break;
            case 'G': w.Write(new byte[] { 0x24, 16 }); break;
            case 'X': w.Write((byte)0xA5); w.Write((ushort)(plp ? 0xFFFF : 8000)); break;
            // Every text column is sent as nvarchar with one fixed collation, even varchar or char
            // columns, which SQL Server would describe with their own types.
            default: w.Write((byte)0xE7); w.Write((ushort)(plp ? 0xFFFF : 8000)); w.Write(new byte[] { 0x09, 0x04, 0xD0, 0x00, 0x34 }); break;
        }
    }

    public void WriteValue(Tokens w, object v)
    {
        if (v is DBNull)
        {
            if (plp) w.Write(ulong.MaxValue);
            else if (kind is 'S' or 'X') w.Write(ushort.MaxValue);
            else w.Write((byte)0);
            return;
        }
        var c = Conv(v);
        switch (kind)
        {
            case 'I':
                long l = (long)c;
                w.Write((byte)len);
                if (len == 8) w.Write(l); else if (len == 4) w.Write((int)l); else if (len == 2) w.Write((short)l); else w.Write((byte)l);
                break;
            case 'B': w.Write((byte)1); w.Write((bool)c); break;
            case 'F': w.Write((byte)8); w.Write((double)c); break;
            case 'D':
                decimal d = (decimal)c;
                var bits = decimal.GetBits(decimal.Truncate(Math.Abs(d) * (decimal)Math.Pow(10, scale)));
                w.Write((byte)17); w.Write((byte)(d < 0 ? 0 : 1));
                w.Write(bits[0]); w.Write(bits[1]); w.Write(bits[2]); w.Write(0);
                break;
            case 'T':
                var t = (DateTime)c;
                w.Write((byte)8);
                w.Write((t.Date - new DateTime(1900, 1, 1)).Days);
                w.Write((uint)Math.Min(25919999, Math.Round(t.TimeOfDay.TotalMilliseconds * 0.3)));
                break;
            case 'G': w.Write((byte)16); w.Write(((Guid)c).ToByteArray()); break;
            default:
                var b = kind == 'X' ? (byte[])c : Encoding.Unicode.GetBytes((string)c);
                if (!plp) { w.Write((ushort)b.Length); w.Write(b); break; }
                w.Write((ulong)b.Length);
                if (b.Length > 0) { w.Write(b.Length); w.Write(b); }
                w.Write(0);
                break;
        }
    }
}

class Tokens : BinaryWriter
{
    public int LastDone = -1;
    public Tokens() : base(new MemoryStream(), Encoding.Unicode) { }
    public byte[] ToArray() { Flush(); return ((MemoryStream)BaseStream).ToArray(); }
    public int Peek(int at) => ((MemoryStream)BaseStream).GetBuffer()[at];
    public void Patch(int at, int v) { Flush(); ((MemoryStream)BaseStream).GetBuffer()[at] = (byte)v; }
    public void BVar(string s) { Write((byte)s.Length); Write(Encoding.Unicode.GetBytes(s)); }

    public void Done(ushort status, ushort cmd, long count, byte tok = 0xFD)
    {
        Write(tok);
        Flush();
        LastDone = (int)BaseStream.Position;
        Write(status); Write(cmd); Write(count);
    }

    public void EnvStr(byte type, string nv, string ov)
    {
        Write((byte)0xE3); Write((ushort)(3 + 2 * (nv.Length + ov.Length))); Write(type); BVar(nv); BVar(ov);
    }

    public void EnvBin(byte type, byte[] nv, byte[] ov)
    {
        Write((byte)0xE3); Write((ushort)(3 + nv.Length + ov.Length)); Write(type);
        Write((byte)nv.Length); Write(nv); Write((byte)ov.Length); Write(ov);
    }

    public void Error(Exception e, int login = 0)
    {
        var msg = e is SqliteException s ? Regex.Replace(s.Message, @"^SQLite Error \d+: '(.*)'\.$", "$1", RegexOptions.Singleline) : e.Message;
        // Only five SQLite messages map to SQL Server error numbers. Every other failure is
        // reported as 50000 instead of the number SQL Server would give.
        int number = e is not SqliteException x ? 50000
            : msg.Contains("no such table") ? 208 : msg.Contains("no such column") ? 207 : msg.Contains("syntax error") ? 102
            : msg.Contains("UNIQUE") ? 2627 : msg.Contains("NOT NULL") ? 515 : 50000;
        if (login != 0) number = login;
        const string server = "SqlServerStub";
        Write((byte)0xAA);
        Write((ushort)(4 + 1 + 1 + 2 + 2 * msg.Length + 1 + 2 * server.Length + 1 + 4));
        // Every error is sent with state 1, severity 16 and, below, line number 1, whatever SQL
        // Server would report.
        Write(number); Write((byte)1); Write((byte)16);
        Write((ushort)msg.Length); Write(Encoding.Unicode.GetBytes(msg));
        BVar(server); BVar("");
        Write(1);
    }
}

class Rd(byte[] b, int p)
{
    public byte[] B = b;
    public int P = p;
    public byte U8() => B[P++];
    public int U16() { P += 2; return BitConverter.ToUInt16(B, P - 2); }
    public short I16() { P += 2; return BitConverter.ToInt16(B, P - 2); }
    public int I32() { P += 4; return BitConverter.ToInt32(B, P - 4); }
    public long I64() { P += 8; return BitConverter.ToInt64(B, P - 8); }
    public byte[] Take(int n) { P += n; return B[(P - n)..P]; }
    public string Str(int chars) => Encoding.Unicode.GetString(Take(chars * 2));

    public byte[] Plp()
    {
        if (I64() == -1) return null;
        var ms = new MemoryStream();
        for (int n; (n = I32()) != 0;) ms.Write(Take(n));
        return ms.ToArray();
    }
}
