// Stands in for SQL Server with the Northwind database on 127.0.0.1:1433. It speaks the part of TDS 7.4 that Mono's
// SqlClient uses: pre-login, login with an integrated (NTLM, also inside SPNEGO) token, SQL batches, RPC calls of
// sp_executesql and of stored procedures with output parameters, attention; errors go back as error tokens. The SQL
// runs on SQLite (Mono.Data.Sqlite) over the database that Northwind.sql makes. A stored procedure is a row of the
// table StoredProcedures; in its body "SET @name = expression" assigns a parameter.
// Usage: SqlServer.exe <database file> <script that makes it>
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Mono.Data.Sqlite;

class Session
{
    static string database;
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    static readonly byte[] NtlmOid = { 0x06, 0x0A, 0x2B, 0x06, 0x01, 0x04, 0x01, 0x82, 0x37, 0x02, 0x02, 0x0A };

    class Col { public byte Type; public int Len; public bool Fixed; }   // Fixed: a non-null column of a fixed size
    class Param { public string Name; public object Value; public bool Output; public Col Col; public int Ordinal; }

    readonly TcpClient client;
    readonly NetworkStream net;
    SqliteConnection db;
    int packetSize = 4096;
    bool fmtOnly, browse;
    readonly MemoryStream output = new MemoryStream();
    readonly BinaryWriter w;
    int lastDone = -1;

    static void Main(string[] args)
    {
        database = args[0];
        if (!File.Exists(database))
        {
            File.Delete(database + ".new");
            using (var c = new SqliteConnection("Data Source=" + database + ".new"))
            {
                c.Open();
                new SqliteCommand(File.ReadAllText(args[1]), c).ExecuteNonQuery();
            }
            File.Move(database + ".new", database);
        }
        var listener = new TcpListener(IPAddress.Loopback, 1433);
        listener.Start();
        while (true)
        {
            var c = listener.AcceptTcpClient();
            new Thread(() => new Session(c).Run()) { IsBackground = true }.Start();
        }
    }

    Session(TcpClient c) { client = c; net = c.GetStream(); w = new BinaryWriter(output, Encoding.Unicode); }

    void Run()
    {
        try
        {
            using (client)
            using (db = new SqliteConnection("Data Source=" + database))
            {
                db.Open();
                byte type, status;
                byte[] m;
                while ((m = Read(out type, out status)) != null)
                {
                    // Only the two SET flags are cleared on a reset request, whereas SQL Server
                    // resets the whole session state, such as other SET options and temporary
                    // tables.
                    if ((status & 0x18) != 0) fmtOnly = browse = false;   // a pooled connection is reset
                    if (type == 0x12) PreLogin();
                    else if (type == 0x10) { if (!Login(m)) { Send(); return; } }
                    else if (type == 0x01) Batch(Encoding.Unicode.GetString(m, BitConverter.ToInt32(m, 0), m.Length - BitConverter.ToInt32(m, 0)));
                    else if (type == 0x03) Rpc(m, BitConverter.ToInt32(m, 0));
                    else if (type == 0x06) Done(0xFD, 0x20, 0);
                    else { Error(0, "This server does not take TDS messages of type " + type + "."); Done(0xFD, 2, 0); }
                    Send();
                }
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
    }

    // ---- packets

    byte[] Read(out byte type, out byte status)
    {
        var m = new MemoryStream();
        var head = new byte[8];
        type = status = 0;
        do
        {
            if (!Fill(head)) return null;
            if (type == 0) { type = head[0]; status = head[1]; }
            var body = new byte[(head[2] << 8 | head[3]) - 8];
            if (!Fill(body)) return null;
            m.Write(body, 0, body.Length);
        } while ((head[1] & 1) == 0);
        return m.ToArray();
    }

    bool Fill(byte[] b)
    {
        for (int n = 0, r; n < b.Length; n += r)
            if ((r = net.Read(b, n, b.Length - n)) == 0) return false;
        return true;
    }

    void Send()
    {
        var data = output.ToArray();
        output.SetLength(0);
        lastDone = -1;
        byte id = 1;
        for (int at = 0; ; )
        {
            int n = Math.Min(packetSize - 8, data.Length - at);
            bool last = at + n == data.Length;
            // Every reply packet carries the same fixed session id in its header, for all
            // connections; SQL Server gives each session its own.
            net.Write(new byte[] { 4, (byte)(last ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0x33, id++, 0 }, 0, 8);
            net.Write(data, at, n);
            if (last) return;
            at += n;
        }
    }

    // ---- tokens

    void Token(byte type, Action body)
    {
        w.Write(type);
        long at = output.Position;
        w.Write((ushort)0);
        body();
        long end = output.Position;
        output.Position = at;
        w.Write((ushort)(end - at - 2));
        output.Position = end;
    }

    void BVarChar(string s) { w.Write((byte)s.Length); w.Write(s.ToCharArray()); }

    void EnvChange(byte type, string now, string before) => Token(0xE3, () => { w.Write(type); BVarChar(now); BVarChar(before); });

    void Done(byte token, ushort status, long count, string statement = "")
    {
        lastDone = (int)output.Position;
        w.Write(token);
        w.Write(status);
        w.Write((ushort)(Array.IndexOf(new[] { "SELECT", "", "INSERT", "DELETE", "UPDATE" }, statement.Split(' ', '\r', '\n', '\t')[0].ToUpperInvariant()) + 0xC1));
        w.Write(count);
    }

    void Error(int number, string message) => Token(0xAA, () =>
    {
        w.Write(number);
        w.Write((byte)1);
        w.Write((byte)16);
        w.Write((ushort)message.Length);
        w.Write(message.ToCharArray());
        BVarChar("localhost");
        BVarChar("");
        w.Write(1);
    });

    void TypeInfo(Col c)
    {
        if (c.Fixed)
        {
            w.Write(c.Type == 0x26 ? new byte[] { 0, 0x30, 0x34, 0, 0x38, 0, 0, 0, 0x7F }[c.Len] : new byte[] { 0x32, 0, 0, 0, 0, 0x3E, 0x3C, 0x3D }[c.Type - 0x68]);
            return;
        }
        w.Write(c.Type);
        if (c.Type == 0xE7 || c.Type == 0xA5) w.Write((ushort)c.Len); else w.Write((byte)c.Len);
        if (c.Type == 0xE7) w.Write(Collation);
    }

    void Value(Col c, object v)
    {
        bool none = v == null || v is DBNull;
        if (c.Type == 0xE7 || c.Type == 0xA5)
        {
            if (none) { w.Write((ushort)0xFFFF); return; }
            var b = v as byte[] ?? Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture));
            w.Write((ushort)b.Length);
            w.Write(b);
            return;
        }
        if (none) { w.Write((byte)0); return; }
        if (!c.Fixed) w.Write((byte)c.Len);
        switch (c.Type)
        {
            case 0x26:
                long x = Convert.ToInt64(v);
                if (c.Len == 1) w.Write((byte)x); else if (c.Len == 2) w.Write((short)x); else if (c.Len == 4) w.Write((int)x); else w.Write(x);
                break;
            case 0x68: w.Write(Convert.ToBoolean(v)); break;
            case 0x6D: w.Write(Convert.ToDouble(v)); break;
            case 0x6E:
                long money = (long)Math.Round(Convert.ToDecimal(v) * 10000);
                w.Write((int)(money >> 32));
                w.Write((uint)money);
                break;
            default:
                var t = Convert.ToDateTime(v, CultureInfo.InvariantCulture);
                w.Write((t.Date - new DateTime(1900, 1, 1)).Days);
                w.Write((uint)Math.Round(t.TimeOfDay.TotalMilliseconds * 0.3));
                break;
        }
    }

    // The wire type of a column from its declared type, or for an expression from its first value.
    static Col TypeOf(string declared, object sample)
    {
        var d = Regex.Match(declared ?? "", @"^\s*(\w*)\s*(?:\(\s*(\d+))?").Groups;
        // Only these declared types keep a wire type of their own; any other, such as decimal,
        // varchar or uniqueidentifier, goes out as nvarchar text, whereas SQL Server sends each in
        // its own TDS type.
        switch (d[1].Value.ToLowerInvariant())
        {
            case "int": case "integer": return new Col { Type = 0x26, Len = 4 };
            case "smallint": return new Col { Type = 0x26, Len = 2 };
            case "tinyint": return new Col { Type = 0x26, Len = 1 };
            case "bigint": return new Col { Type = 0x26, Len = 8 };
            case "bit": return new Col { Type = 0x68, Len = 1 };
            case "money": case "smallmoney": return new Col { Type = 0x6E, Len = 8 };
            case "float": case "real": return new Col { Type = 0x6D, Len = 8 };
            // date and smalldatetime go out as 8-byte datetime; SQL Server sends date as its own
            // type and smalldatetime in 4 bytes.
            case "datetime": case "smalldatetime": case "date": return new Col { Type = 0x6F, Len = 8 };
            case "image": case "varbinary": case "binary": case "blob": return new Col { Type = 0xA5, Len = 8000 };
            case "":
                if (sample is long || sample is int) return new Col { Type = 0x26, Len = 8 };
                if (sample is double) return new Col { Type = 0x6D, Len = 8 };
                if (sample is byte[]) return new Col { Type = 0xA5, Len = 8000 };
                break;
        }
        return new Col { Type = 0xE7, Len = d[2].Success ? Math.Min(8000, 2 * int.Parse(d[2].Value)) : 8000 };
    }

    // ---- login

    void PreLogin()
    {
        // options: version, encryption (not supported), instance, thread id, MARS
        w.Write(new byte[] { 0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, 0xFF,
            11, 0, 0x0B, 0xB8, 0, 0, 2, 0, 0 });
    }

    bool Login(byte[] m)
    {
        packetSize = BitConverter.ToInt32(m, 8);
        string catalog = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), 2 * BitConverter.ToUInt16(m, 70));
        int sspi = BitConverter.ToUInt16(m, 78), sspiLength = BitConverter.ToUInt16(m, 80);
        byte[] challenge = sspiLength == 0 ? null : Challenge(m.Skip(sspi).Take(sspiLength).ToArray());
        // A login without an SSPI token fails here, while SQL Server in mixed mode also takes a
        // SQL login with name and password.
        if (challenge == null) return LoginFailed(18456, "Login failed: this server takes integrated (NTLM) logins only.");
        Token(0xED, () => w.Write(challenge));
        Send();
        byte type, status;
        var auth = Read(out type, out status);
        // The authenticate message is only looked for, never checked, so any user and response log
        // in; SQL Server verifies them through Windows.
        if (auth == null || type != 0x11 || Find(auth, 3) < 0) return LoginFailed(18452, "Login failed: no NTLM authentication message.");
        // Only Northwind, or no database named, is accepted; SQL Server opens any database the
        // login may use.
        if (catalog != "" && !catalog.Equals("Northwind", StringComparison.OrdinalIgnoreCase))
            return LoginFailed(4060, "Cannot open database \"" + catalog + "\" requested by the login. The login failed.");
        EnvChange(1, "Northwind", "master");
        Token(0xE3, () => { w.Write((byte)7); w.Write((byte)5); w.Write(Collation); w.Write((byte)0); });
        Token(0xAD, () =>
        {
            w.Write((byte)1);
            w.Write(new byte[] { 0x74, 0, 0, 4 });
            BVarChar("Northwind stand-in");
            w.Write(new byte[] { 11, 0, 0x0B, 0xB8 });
        });
        EnvChange(4, packetSize.ToString(), "4096");
        Done(0xFD, 0, 0);
        return true;
    }

    bool LoginFailed(int number, string message)
    {
        Error(number, message);
        Done(0xFD, 2, 0);
        return false;
    }

    // Where the NTLM message of the given type starts in a token (raw or inside SPNEGO), or -1.
    static int Find(byte[] token, int type)
    {
        for (int i = 0; i + 12 <= token.Length; i++)
            if (Encoding.ASCII.GetString(token, i, 8) == "NTLMSSP\0" && token[i + 8] == type) return i;
        return -1;
    }

    // The NTLM challenge to the client's NTLM negotiate message, wrapped in SPNEGO when the client used it.
    static byte[] Challenge(byte[] negotiate)
    {
        int at = Find(negotiate, 1);
        if (at < 0) return null;
        uint flags = BitConverter.ToUInt32(negotiate, at + 12) | 0x00820000;   // target info, target is a server
        if ((flags & 1) != 0) flags &= ~2u;
        flags &= ~0x3000u;
        var name = Encoding.Unicode.GetBytes(Environment.MachineName.ToUpperInvariant());
        var info = new MemoryStream();
        var iw = new BinaryWriter(info);
        foreach (ushort id in new ushort[] { 2, 1, 4, 3 }) { iw.Write(id); iw.Write((ushort)name.Length); iw.Write(name); }
        iw.Write(0);
        var ms = new MemoryStream();
        var m = new BinaryWriter(ms);
        var nonce = new byte[8];
        new Random().NextBytes(nonce);
        m.Write(Encoding.ASCII.GetBytes("NTLMSSP\0"));
        m.Write(2);
        m.Write((ushort)name.Length); m.Write((ushort)name.Length); m.Write(56);
        m.Write(flags);
        m.Write(nonce);
        m.Write(0L);
        m.Write((ushort)info.Length); m.Write((ushort)info.Length); m.Write(56 + name.Length);
        m.Write(new byte[] { 6, 1, 0xB1, 0x1D, 0, 0, 0, 15 });
        m.Write(name);
        m.Write(info.ToArray());
        var ntlm = ms.ToArray();
        if (at == 0) return ntlm;
        // SPNEGO NegTokenResp: accept-incomplete, mechanism NTLM, the challenge
        return Der(0xA1, Der(0x30, Der(0xA0, Der(0x0A, new byte[] { 1 })).Concat(Der(0xA1, NtlmOid)).Concat(Der(0xA2, Der(0x04, ntlm))).ToArray()));
    }

    static byte[] Der(byte tag, byte[] content)
    {
        int n = content.Length;
        var head = n < 128 ? new byte[] { tag, (byte)n } : n < 256 ? new byte[] { tag, 0x81, (byte)n } : new byte[] { tag, 0x82, (byte)(n >> 8), (byte)n };
        return head.Concat(content).ToArray();
    }

    // ---- SQL

    void Batch(string sql)
    {
        if (Execute(sql, new List<Param>(), 0xFD) && lastDone < 0) Done(0xFD, 0, 0);
        output.GetBuffer()[lastDone + 1] &= 0xFE;   // the last done token ends the reply
    }

    // Runs the statements of a batch or procedure, each ended by a done token; false after an error.
    bool Execute(string sql, List<Param> ps, byte done)
    {
        foreach (var s in Split(sql))
        {
            var set = Regex.Match(s, @"^SET\s+(\w+)\s+(ON|OFF)$", RegexOptions.IgnoreCase);
            if (set.Success)
            {
                // Only FMTONLY and NO_BROWSETABLE change anything; any other option, such as
                // NOCOUNT, is acknowledged and ignored, while SQL Server applies it.
                bool on = set.Groups[2].Value.ToUpperInvariant() == "ON";
                if (set.Groups[1].Value.ToUpperInvariant() == "FMTONLY") fmtOnly = on;
                if (set.Groups[1].Value.ToUpperInvariant() == "NO_BROWSETABLE") browse = on;
                Done(done, 1, 0);
                continue;
            }
            var assign = Regex.Match(s, @"^SET\s+(@\w+)\s*=\s*(.+)$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
            try
            {
                using (var cmd = new SqliteCommand(assign.Success ? "SELECT " + assign.Groups[2].Value : s, db))
                {
                    foreach (var p in ps) cmd.Parameters.Add(new SqliteParameter(p.Name, p.Value ?? DBNull.Value));
                    var behavior = (fmtOnly ? CommandBehavior.SchemaOnly : 0) | (browse ? CommandBehavior.KeyInfo : 0);
                    using (var r = cmd.ExecuteReader(behavior))
                    {
                        if (assign.Success)
                        {
                            var target = ps.FirstOrDefault(p => p.Name.Equals(assign.Groups[1].Value, StringComparison.OrdinalIgnoreCase));
                            if (target == null) throw new SqliteException("Must declare the scalar variable \"" + assign.Groups[1].Value + "\".");
                            if (!fmtOnly) target.Value = r.Read() ? r.GetValue(0) : null;
                            continue;
                        }
                        long rows = r.FieldCount > 0 ? ResultSet(r) : r.RecordsAffected;
                        Done(done, (ushort)(fmtOnly ? 1 : 0x11), Math.Max(rows, 0), s);
                    }
                }
            }
            catch (Exception e) when (e is SqliteException || e is FormatException || e is InvalidCastException || e is OverflowException)
            {
                // Every SQLite failure reports number 50000 and every conversion failure 8114,
                // where SQL Server gives each kind of error its own number.
                Error(e is SqliteException ? 50000 : 8114, Regex.Replace(e.Message, "^SQLite error\r?\n", ""));
                Done(done, 2, 0);
                return false;
            }
        }
        return true;
    }

    // Statements split at semicolons outside quotes and comments, and before an option set at the end without one.
    static IEnumerable<string> Split(string sql)
    {
        int start = 0;
        for (int i = 0; i <= sql.Length; i++)
        {
            if (i == sql.Length || sql[i] == ';')
            {
                var s = sql.Substring(start, i - start).Trim();
                var set = Regex.Match(s, @"^(.+?)\s+(SET\s+\w+\s+(?:ON|OFF))$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
                if (set.Success) { yield return set.Groups[1].Value; yield return set.Groups[2].Value; }
                else if (s.Length > 0) yield return s;
                start = i + 1;
            }
            else if (sql[i] == '\'' || sql[i] == '"' || sql[i] == '[')
            {
                int end = sql.IndexOf(sql[i] == '[' ? ']' : sql[i], i + 1);
                i = end < 0 ? sql.Length - 1 : end;
            }
            else if (string.CompareOrdinal(sql, i, "--", 0, 2) == 0)
            {
                int end = sql.IndexOf('\n', i);
                i = end < 0 ? sql.Length - 1 : end;
            }
        }
    }

    long ResultSet(SqliteDataReader r)
    {
        var schema = r.GetSchemaTable().Rows;
        int n = r.FieldCount;
        var rows = new List<object[]>();
        while (r.Read())
        {
            var v = new object[n];
            r.GetValues(v);
            rows.Add(v);
        }
        var cols = Enumerable.Range(0, n).Select(i => TypeOf(r.GetDataTypeName(i), rows.Select(v => v[i]).FirstOrDefault(x => !(x is DBNull)))).ToArray();
        var tables = schema.Cast<DataRow>().Select(s => s["BaseTableName"] as string).Where(t => !string.IsNullOrEmpty(t)).Distinct().ToList();
        Token(0x81, () => { });
        output.Position -= 2;
        w.Write((ushort)n);
        for (int i = 0; i < n; i++)
        {
            var s = schema[i];
            bool identity = true.Equals(s["IsAutoIncrement"]), based = !string.IsNullOrEmpty(s["BaseTableName"] as string);
            bool nullable = !false.Equals(s["AllowDBNull"]);
            cols[i].Fixed = !nullable && cols[i].Type != 0xE7 && cols[i].Type != 0xA5;
            w.Write(0);
            w.Write((ushort)((nullable ? 1 : 0) | (identity ? 0x10 : 0) | (based && !identity ? 8 : 0)));
            TypeInfo(cols[i]);
            BVarChar(r.GetName(i));
        }
        if (browse && tables.Count > 0)
        {
            Token(0xA4, () => tables.ForEach(t => { w.Write((byte)1); w.Write((ushort)t.Length); w.Write(t.ToCharArray()); }));
            Token(0xA5, () =>
            {
                for (int i = 0; i < n; i++)
                {
                    var s = schema[i];
                    string table = s["BaseTableName"] as string, column = s["BaseColumnName"] as string;
                    bool other = !string.IsNullOrEmpty(column) && column != r.GetName(i);
                    w.Write((byte)(i + 1));
                    w.Write((byte)(tables.IndexOf(table) + 1));
                    w.Write((byte)((string.IsNullOrEmpty(table) ? 4 : 0) | (true.Equals(s["IsKey"]) ? 8 : 0) | (other ? 0x20 : 0)));
                    if (other) BVarChar(column);
                }
            });
        }
        foreach (var v in rows)
        {
            w.Write((byte)0xD1);
            for (int i = 0; i < n; i++) Value(cols[i], v[i]);
        }
        return rows.Count;
    }

    // ---- RPC: sp_executesql (by number 10 or name) and stored procedures from the table StoredProcedures

    void Rpc(byte[] m, int at)
    {
        var rd = new BinaryReader(new MemoryStream(m, at, m.Length - at), Encoding.Unicode);
        int nameLength = rd.ReadUInt16();
        string proc = nameLength == 0xFFFF ? (rd.ReadUInt16() == 10 ? "sp_executesql" : "") : new string(rd.ReadChars(nameLength));
        // The option flags are skipped; SQL Server acts on them, for example by recompiling or by
        // leaving out column metadata.
        rd.ReadUInt16();
        var ps = new List<Param>();
        try
        {
            while (rd.BaseStream.Position < rd.BaseStream.Length) ps.Add(ReadParam(rd, ps.Count));
        }
        catch (NotSupportedException e)
        {
            Error(0, e.Message);
            Done(0xFE, 2, 0);
            return;
        }
        string body = null;
        if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) && ps.Count > 0)
        {
            body = ps[0].Value as string;
            ps = ps.Skip(2).ToList();
        }
        else
            using (var cmd = new SqliteCommand("SELECT Body FROM StoredProcedures WHERE Name = @name", db))
            {
                cmd.Parameters.Add(new SqliteParameter("@name", proc));
                body = cmd.ExecuteScalar() as string;
            }
        if (body == null)
        {
            Error(2812, "Could not find stored procedure '" + proc + "'.");
            Done(0xFE, 2, 0);
            return;
        }
        bool ok = Execute(body, ps, 0xFF);
        if (ok)
        {
            w.Write((byte)0x79);
            // The return status is always 0, while SQL Server sends the value of the procedure's
            // RETURN.
            w.Write(0);
            foreach (var p in ps.Where(p => p.Output))
            {
                w.Write((byte)0xAC);
                w.Write((ushort)p.Ordinal);
                BVarChar(p.Name);
                w.Write((byte)1);
                w.Write(0);
                w.Write((ushort)0);
                TypeInfo(p.Col);
                Value(p.Col, p.Value);
            }
        }
        Done(0xFE, (ushort)(ok ? 0 : 2), 0);
    }

    Param ReadParam(BinaryReader rd, int ordinal)
    {
        var p = new Param { Name = new string(rd.ReadChars(rd.ReadByte())), Ordinal = ordinal };
        p.Output = (rd.ReadByte() & 1) != 0;
        byte type = rd.ReadByte();
        if (type == 0x26)
        {
            p.Col = new Col { Type = type, Len = rd.ReadByte() };
            int n = rd.ReadByte();
            p.Value = n == 0 ? null : n == 1 ? rd.ReadByte() : n == 2 ? rd.ReadInt16() : n == 4 ? rd.ReadInt32() : (object)rd.ReadInt64();
        }
        else if (type == 0xE7 || type == 0xEF)
        {
            p.Col = new Col { Type = 0xE7, Len = rd.ReadUInt16() };
            rd.ReadBytes(5);
            int n = p.Col.Len == 0xFFFF ? -1 : rd.ReadUInt16();
            if (n < 0) throw new NotSupportedException("This server does not take nvarchar(max) parameters.");
            p.Value = n == 0xFFFF ? null : Encoding.Unicode.GetString(rd.ReadBytes(n));
        }
        else throw new NotSupportedException("This server does not take parameters of TDS type " + type + ".");
        return p;
    }
}
