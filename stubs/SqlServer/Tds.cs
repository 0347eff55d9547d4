// Stand-in for Microsoft SQL Server (see Program.cs): the TDS 7.4 side of one client connection.
// PRELOGIN (no encryption), LOGIN7, SQL batches, RPC (sp_executesql and procedures by name),
// transaction-manager requests and attention; answers with typed result sets.
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

sealed class Col { public string Name; public SqlT T; }
sealed class Arg { public string Name; public SqlT T; public object V; public bool Output; }

sealed class TdsConn
{
    readonly NetworkStream ns; readonly Session s; int packetSize = 4096;
    readonly MemoryStream o = new(); readonly BinaryWriter w;
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

    public TdsConn(TcpClient c, Session session) { ns = c.GetStream(); s = session; s.Out = this; w = new BinaryWriter(o, Encoding.Unicode); }

    public void Run()
    {
        while (true)
        {
            var (type, msg) = Read();
            if (msg == null) return;
            o.SetLength(0);
            var r = new BinaryReader(new MemoryStream(msg), Encoding.Unicode);
            switch (type)
            {
                case 18: PreLogin(); break;
                case 16: Login(msg); break;
                case 1: SkipHeaders(r); s.Batch(Encoding.Unicode.GetString(msg, (int)r.BaseStream.Position, msg.Length - (int)r.BaseStream.Position)); Done(0xFD, (ushort)(s.Failed ? 2 : 0), 0, 0); break;
                case 3: SkipHeaders(r); Rpc(r); break;
                case 14: SkipHeaders(r); Tm(r); Done(0xFD, 0, 0, 0); break;
                case 6: Done(0xFD, 0x20, 0, 0); break;
                default: Error(50000, "Unsupported TDS message " + type); Done(0xFD, 2, 0, 0); break;
            }
            Send(4);
        }
    }

    (int, byte[]) Read()
    {
        var all = new MemoryStream(); var h = new byte[8]; int type = 0;
        while (true)
        {
            if (!Fill(h, 8)) return (0, null);
            type = h[0]; int len = (h[2] << 8) | h[3];
            var body = new byte[len - 8];
            if (!Fill(body, body.Length)) return (0, null);
            all.Write(body);
            if ((h[1] & 1) != 0) return (type, all.ToArray());
        }
    }
    bool Fill(byte[] b, int n) { int got = 0; while (got < n) { int k; try { k = ns.Read(b, got, n - got); } catch (IOException) { return false; } if (k <= 0) return false; got += k; } return true; }

    void Send(byte type)
    {
        var data = o.ToArray(); int max = packetSize - 8, pos = 0; byte id = 1;
        do
        {
            int n = Math.Min(max, data.Length - pos); var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(pos + n >= data.Length ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = id++;
            Array.Copy(data, pos, p, 8, n); ns.Write(p); pos += n;
        } while (pos < data.Length);
    }

    /// <summary>
    /// The ALL_HEADERS block, including any transaction descriptor, is skipped unread, so a request
    /// is never bound to a transaction by its descriptor as it is in SQL Server.
    /// </summary>
    static void SkipHeaders(BinaryReader r) { int total = r.ReadInt32(); r.BaseStream.Position = total; }

    void PreLogin()
    {
        // The client's PRELOGIN is never read, and the reply offers no encryption whatever the
        // client asks, so a client that demands encryption gets no TLS here, where SQL Server
        // would negotiate it.
        byte[][] opts = { new byte[] { 16, 0, 0x10, 0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[0], new byte[] { 0 } };
        int off = opts.Length * 5 + 1;
        for (int i = 0; i < opts.Length; i++) { w.Write((byte)i); BE(off); BE(opts[i].Length); off += opts[i].Length; }
        w.Write((byte)0xFF); foreach (var b in opts) w.Write(b);
    }
    void BE(int v) { w.Write((byte)(v >> 8)); w.Write((byte)v); }

    /// <summary>
    /// Every LOGIN7 is accepted without reading the user name or password, unlike SQL Server, which
    /// authenticates them. Only the packet size, the database field and one option bit are used,
    /// and the language is always reported as us_english.
    /// </summary>
    void Login(byte[] m)
    {
        packetSize = Math.Clamp(BitConverter.ToInt32(m, 8), 512, 32767);
        string Field(int at) { int off = BitConverter.ToUInt16(m, at), len = BitConverter.ToUInt16(m, at + 2); return Encoding.Unicode.GetString(m, off, len * 2); }
        var db = Field(68); if (db == "") db = "master";
        s.Database = db;
        Env(1, db, "master"); Env(2, "us_english", "");
        Token(0xE3, () => { w.Write((byte)7); w.Write((byte)5); w.Write(Collation); w.Write((byte)0); });
        Env(4, packetSize.ToString(), packetSize.ToString());
        Token(0xAD, () => { w.Write((byte)1); w.Write(new byte[] { 0x74, 0, 0, 4 }); BVar("Microsoft SQL Server"); w.Write(new byte[] { 16, 0, 0x10, 0 }); });
        // When the client flags feature extensions, the acknowledgement sent is empty, so none of
        // the requested features are acknowledged, whereas SQL Server acknowledges those it
        // supports.
        if ((m[27] & 0x10) != 0) { w.Write((byte)0xAE); w.Write((byte)0xFF); }
        Done(0xFD, 0, 0, 0);
    }

    void Token(byte t, Action body)
    {
        w.Write(t); long at = o.Position; w.Write((ushort)0); body();
        long end = o.Position; o.Position = at; w.Write((ushort)(end - at - 2)); o.Position = end;
    }
    void Env(byte type, string nv, string old) => Token(0xE3, () => { w.Write(type); BVar(nv); BVar(old); });
    void BVar(string v) { v ??= ""; w.Write((byte)v.Length); w.Write(Encoding.Unicode.GetBytes(v)); }
    void UsVar(string v) { v ??= ""; w.Write((ushort)v.Length); w.Write(Encoding.Unicode.GetBytes(v)); }

    // ---- tokens the session sends ----
    public void Done(byte token, ushort status, ushort cmd, long count) { w.Write(token); w.Write(status); w.Write(cmd); w.Write(count); }
    public void StmtDone(ushort cmd, long count, bool withCount, bool inProc) => Done(inProc ? (byte)0xFF : (byte)0xFD, (ushort)(1 | (withCount ? 0x10 : 0)), cmd, count);
    public void Error(int number, string msg, byte cls = 16) => Token(0xAA, () =>
    {
        // The server name is always STANDIN and the line number always 1, where SQL Server reports
        // its instance name and the failing line of the batch.
        w.Write(number); w.Write((byte)1); w.Write(cls); UsVar(msg); BVar("STANDIN"); BVar(s.CurrentProc ?? ""); w.Write(1);
    });
    public void Info(string msg) => Token(0xAB, () => { w.Write(0); w.Write((byte)1); w.Write((byte)0); UsVar(msg); BVar("STANDIN"); BVar(""); w.Write(1); });
    public void Tran(byte type, long id) => Token(0xE3, () =>
    {
        w.Write(type);
        if (type == 8) { w.Write((byte)8); w.Write(id); w.Write((byte)0); } else { w.Write((byte)0); w.Write((byte)8); w.Write(id); }
    });

    public void Result(List<Col> cols, List<object[]> rows)
    {
        // Character columns widen to fit what they hold (SQLite does not enforce lengths).
        for (int i = 0; i < cols.Count; i++)
        {
            var t = cols[i].T;
            if (t.IsStr || t.Kind == "bin")
            {
                int max = t.L < 0 || t.N is "text" or "ntext" or "xml" ? -1 : t.L == 0 ? (t.IsStr ? 4000 : 8000) : t.L;
                if (max > 0) foreach (var r in rows) { int n = r[i] is string x ? x.Length : r[i] is byte[] b ? b.Length : 0; if (n > max) max = n; }
                if (t.IsStr ? max > 4000 : max > 8000) max = -1;
                cols[i].T = SqlT.Of(t.N is "char" or "nchar" ? t.N : t.IsStr ? "nvarchar" : "varbinary", max);
            }
        }
        w.Write((byte)0x81); w.Write((ushort)cols.Count);
        foreach (var c in cols) { w.Write(0); w.Write((ushort)1); TypeInfo(c.T); BVar(c.Name); }
        foreach (var r in rows) { w.Write((byte)0xD1); for (int i = 0; i < cols.Count; i++) Value(cols[i].T, r[i]); }
    }
    public void ReturnStatus(int v) { w.Write((byte)0x79); w.Write(v); }
    public void ReturnValue(int ordinal, string name, SqlT t, object v)
    {
        if (t.IsStr || t.Kind == "bin") t = SqlT.Of(t.IsStr ? "nvarchar" : "varbinary", t.L is > 0 and <= 4000 ? t.L : -1);
        w.Write((byte)0xAC); w.Write((ushort)ordinal); BVar(name); w.Write((byte)1); w.Write(0); w.Write((ushort)1); TypeInfo(t); Value(t, v);
    }

    void TypeInfo(SqlT t)
    {
        switch (t.Kind)
        {
            case "int": w.Write((byte)0x26); w.Write((byte)t.IntSize); break;
            case "bit": w.Write((byte)0x68); w.Write((byte)1); break;
            case "float": w.Write((byte)0x6D); w.Write((byte)(t.N == "real" ? 4 : 8)); break;
            case "dec": w.Write((byte)0x6A); w.Write((byte)17); w.Write((byte)Math.Clamp(t.P, 1, 38)); w.Write((byte)t.S); break;
            case "money": w.Write((byte)0x6E); w.Write((byte)8); break;
            case "date": w.Write((byte)0x6F); w.Write((byte)8); break;
            case "guid": w.Write((byte)0x24); w.Write((byte)16); break;
            case "bin": w.Write((byte)0xA5); w.Write((ushort)(t.L < 0 ? 0xFFFF : t.L)); break;
            default: w.Write((byte)(t.N is "char" or "nchar" && t.L > 0 ? 0xEF : 0xE7)); w.Write((ushort)(t.L < 0 ? 0xFFFF : t.L * 2)); w.Write(Collation); break;
        }
    }

    void Value(SqlT t, object raw)
    {
        var v = t.Clr(raw);
        switch (t.Kind)
        {
            case "int": if (v == null) { w.Write((byte)0); break; } w.Write((byte)t.IntSize); var l = (long)v; for (int i = 0; i < t.IntSize; i++) w.Write((byte)(l >> (8 * i))); break;
            case "bit": if (v == null) w.Write((byte)0); else { w.Write((byte)1); w.Write((byte)((bool)v ? 1 : 0)); } break;
            case "float": if (v == null) w.Write((byte)0); else if (t.N == "real") { w.Write((byte)4); w.Write((float)(double)v); } else { w.Write((byte)8); w.Write((double)v); } break;
            case "dec":
                if (v == null) { w.Write((byte)0); break; }
                var d = Math.Round((decimal)v, t.S); var mag = BigInteger.Abs(new BigInteger(d * Pow10(t.S)));
                w.Write((byte)17); w.Write((byte)(d < 0 ? 0 : 1)); var bytes = mag.ToByteArray(); var buf = new byte[16]; Array.Copy(bytes, buf, Math.Min(16, bytes.Length)); w.Write(buf); break;
            case "money":
                if (v == null) { w.Write((byte)0); break; }
                long m = (long)Math.Round((decimal)v * 10000m); w.Write((byte)8); w.Write((int)(m >> 32)); w.Write((uint)m); break;
            case "date":
                if (v == null) { w.Write((byte)0); break; }
                var dt = (DateTime)v; var ticks = (long)Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3); int days = (dt.Date - new DateTime(1900, 1, 1)).Days;
                if (ticks >= 300L * 86400) { ticks = 0; days++; }
                w.Write((byte)8); w.Write(days); w.Write((uint)ticks); break;
            case "guid": if (v == null) w.Write((byte)0); else { w.Write((byte)16); w.Write(((Guid)v).ToByteArray()); } break;
            default:
                var data = v == null ? null : v as byte[] ?? Encoding.Unicode.GetBytes((string)v);
                if (t.L < 0)
                {
                    if (data == null) { w.Write(ulong.MaxValue); break; }
                    w.Write((ulong)data.Length); if (data.Length > 0) { w.Write(data.Length); w.Write(data); }
                    w.Write(0);
                }
                else if (data == null) w.Write((ushort)0xFFFF);
                else { w.Write((ushort)data.Length); w.Write(data); }
                break;
        }
    }
    static decimal Pow10(int n) { decimal r = 1; for (int i = 0; i < n; i++) r *= 10; return r; }

    // ---- requests ----
    void Tm(BinaryReader r)
    {
        int req = r.ReadUInt16();
        try
        {
            // Only begin, commit and rollback act. Any other request, such as a save point, gets a
            // plain DONE with nothing done, and the isolation level and name sent with a begin are
            // ignored, unlike SQL Server.
            if (req == 5) s.Begin(); else if (req == 7) s.Commit(); else if (req == 8) s.Rollback();
        }
        catch (Exception e) { Error(50000, e.Message); }
    }

    void Rpc(BinaryReader r)
    {
        int nameLen = r.ReadUInt16(); string name;
        if (nameLen == 0xFFFF) { int id = r.ReadUInt16(); name = id == 10 ? "sp_executesql" : "#" + id; }
        else name = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2));
        r.ReadUInt16();
        var args = new List<Arg>();
        while (r.BaseStream.Position < r.BaseStream.Length)
        {
            int b = r.BaseStream.ReadByte(); if (b == 0xFF || b == 0x80 || b < 0) break;
            var pname = Encoding.Unicode.GetString(r.ReadBytes(b * 2)); byte flags = r.ReadByte();
            var (t, v) = ReadParam(r);
            // A parameter sent as DEFAULT (a null Value in SqlClient) is one not supplied.
            if ((flags & 2) == 0) args.Add(new Arg { Name = pname == "" ? null : pname, T = t, V = v, Output = (flags & 1) != 0 });
        }
        s.Rpc(name, args);
    }

    static (SqlT, object) ReadParam(BinaryReader r)
    {
        byte t = r.ReadByte(); int len;
        switch (t)
        {
            case 0x26: r.ReadByte(); len = r.ReadByte(); if (len == 0) return (SqlT.Int, null);
                return len switch { 1 => (SqlT.Of("tinyint"), (long)r.ReadByte()), 2 => (SqlT.Of("smallint"), (long)r.ReadInt16()), 4 => (SqlT.Int, (long)r.ReadInt32()), _ => (SqlT.BigInt, r.ReadInt64()) };
            case 0x68: r.ReadByte(); len = r.ReadByte(); return (SqlT.Bit, len == 0 ? null : r.ReadByte() != 0);
            case 0x6D: r.ReadByte(); len = r.ReadByte(); return len == 0 ? (SqlT.Float, null) : len == 4 ? (SqlT.Of("real"), (double)r.ReadSingle()) : (SqlT.Float, r.ReadDouble());
            case 0x6E: r.ReadByte(); len = r.ReadByte(); if (len == 0) return (SqlT.Of("money"), null);
                if (len == 4) return (SqlT.Of("money"), r.ReadInt32() / 10000m);
                { long hi = r.ReadInt32(); uint lo = r.ReadUInt32(); return (SqlT.Of("money"), ((hi << 32) | lo) / 10000m); }
            case 0x6F: r.ReadByte(); len = r.ReadByte(); if (len == 0) return (SqlT.DateTime, null);
                if (len == 4) { int dd = r.ReadUInt16(), mm = r.ReadUInt16(); return (SqlT.DateTime, new DateTime(1900, 1, 1).AddDays(dd).AddMinutes(mm)); }
                { int dd = r.ReadInt32(); uint tk = r.ReadUInt32(); return (SqlT.DateTime, new DateTime(1900, 1, 1).AddDays(dd).AddMilliseconds(Math.Round(tk / 0.3))); }
            case 0x6A: case 0x6C:
                {
                    r.ReadByte(); int p = r.ReadByte(), sc = r.ReadByte(); len = r.ReadByte(); var ty = SqlT.Of("decimal", 0, p, sc);
                    if (len == 0) return (ty, null);
                    bool pos = r.ReadByte() == 1; var mag = new BigInteger(r.ReadBytes(len - 1).Concat(new byte[] { 0 }).ToArray());
                    var val = (decimal)mag / Pow10(sc); return (ty, pos ? val : -val);
                }
            case 0x24: r.ReadByte(); len = r.ReadByte(); return (SqlT.Of("uniqueidentifier"), len == 0 ? null : new Guid(r.ReadBytes(16)));
            case 0x28: len = r.ReadByte(); return (SqlT.Of("date"), len == 0 ? null : (object)DateTime.MinValue.AddDays(Int24(r)));
            case 0x29: case 0x2A: case 0x2B:
                {
                    int scale = r.ReadByte(); len = r.ReadByte(); var ty = SqlT.Of(t == 0x29 ? "time" : "datetime2"); if (len == 0) return (ty, null);
                    int tl = scale <= 2 ? 3 : scale <= 4 ? 4 : 5; var tb = r.ReadBytes(tl).Concat(new byte[8 - tl]).ToArray();
                    var time = BitConverter.ToInt64(tb) * (long)Math.Pow(10, 7 - scale);
                    if (t == 0x29) return (ty, new DateTime(1900, 1, 1).AddTicks(time));
                    var dt = DateTime.MinValue.AddDays(Int24(r)).AddTicks(time); if (t == 0x2B) dt = dt.AddMinutes(r.ReadInt16());
                    return (ty, dt);
                }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD:
                {
                    int max = r.ReadUInt16(); bool chars = t != 0xA5 && t != 0xAD; if (chars) r.ReadBytes(5);
                    byte[] data;
                    if (max == 0xFFFF) data = Plp(r);
                    else { len = r.ReadUInt16(); data = len == 0xFFFF ? null : r.ReadBytes(len); }
                    bool uni = t == 0xE7 || t == 0xEF;
                    var ty = SqlT.Of(chars ? (uni ? "nvarchar" : "varchar") : "varbinary", max == 0xFFFF ? -1 : uni ? max / 2 : max);
                    if (data == null) return (ty, null);
                    return (ty, chars ? (uni ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data)) : data);
                }
            case 0x23: case 0x63: case 0x22:
                {
                    r.ReadInt32(); if (t != 0x22) r.ReadBytes(5);
                    len = r.ReadInt32(); var ty = SqlT.Of(t == 0x22 ? "image" : t == 0x23 ? "text" : "ntext", -1);
                    if (len < 0) return (ty, null); var data = r.ReadBytes(len);
                    return (ty, t == 0x22 ? data : t == 0x63 ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data));
                }
            case 0xF1: r.ReadByte(); { var data = Plp(r); return (SqlT.NVarMax, data == null ? null : Encoding.Unicode.GetString(data)); }
            case 0x30: return (SqlT.Of("tinyint"), (long)r.ReadByte());
            case 0x34: return (SqlT.Of("smallint"), (long)r.ReadInt16());
            case 0x38: return (SqlT.Int, (long)r.ReadInt32());
            case 0x7F: return (SqlT.BigInt, r.ReadInt64());
            case 0x32: return (SqlT.Bit, r.ReadByte() != 0);
            case 0x3E: return (SqlT.Float, r.ReadDouble());
            case 0x1F: return (SqlT.Int, null);
            default: throw new NotSupportedException($"parameter type 0x{t:X2}");
        }
    }
    static int Int24(BinaryReader r) { var b = r.ReadBytes(3); return b[0] | (b[1] << 8) | (b[2] << 16); }
    static byte[] Plp(BinaryReader r)
    {
        ulong total = r.ReadUInt64(); if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true) { int n = r.ReadInt32(); if (n == 0) break; ms.Write(r.ReadBytes(n)); }
        return ms.ToArray();
    }
}
