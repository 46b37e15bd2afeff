// Stand-in for SQL Server: the TDS protocol (7.4, without encryption) as the programs' SqlClient speaks it.
// One TdsConnection per client socket; requests are handed to a Session (Engine.cs), whose results come
// back through the ISink methods and are written as TDS tokens.
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

/// <summary>A result column: its name and T-SQL type.</summary>
sealed class Column
{
    public string Name; public SqlType Type; public bool Identity;
    public Column(string name, SqlType type, bool identity = false) { Name = name; Type = type; Identity = identity; }
}

/// <summary>A parameter of an RPC call or of sp_executesql (name as the client wrote it).</summary>
sealed class RpcParam
{
    public string Name; public SqlType Type; public object Value; public bool Output, Default;
}

/// <summary>Where the engine sends what a request produces.</summary>
interface ISink
{
    void Result(List<Column> cols, List<object[]> rows);
    void Done(bool inProc, bool isSelect, long count, bool withCount, bool error = false);
    void Message(string text);
    void Error(SqlError e);
    void DatabaseChanged(string oldDb, string newDb);
    void Transaction(bool begin, long descriptor);
}

sealed class TdsConnection : ISink
{
    const byte TokColMeta = 0x81, TokRow = 0xD1, TokDone = 0xFD, TokDoneProc = 0xFE, TokDoneInProc = 0xFF, TokError = 0xAA,
        TokInfo = 0xAB, TokEnv = 0xE3, TokLoginAck = 0xAD, TokRetStatus = 0x79, TokRetValue = 0xAC;
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // LCID 1033, case-insensitive, sort 52 (code page 1252)
    static TdsConnection() { Encoding.RegisterProvider(CodePagesEncodingProvider.Instance); } // code page 1252 for TypeInfoIn

    readonly NetworkStream net;
    readonly Server server;
    Session session;
    int packetSize = 4096;
    readonly MemoryStream outBuf = new();
    byte packetId;
    BulkTarget pendingBulk;

    public TdsConnection(Socket s, Server srv) { net = new NetworkStream(s, true); server = srv; }

    public void Run()
    {
        try
        {
            while (true)
            {
                var msg = ReadMessage(out byte type, out byte status);
                if (msg == null) break;
                if ((status & 0x18) != 0 && session != null) session.Reset();
                lastDoneAt = -1;
                try { Dispatch(type, msg); }
                catch (SqlError e) { Error(e); Done(false, false, 0, false, true); }
                catch (Exception e) when (e is not IOException)
                {
                    Console.Error.WriteLine(e);
                    Error(new SqlError(50000, e.Message)); Done(false, false, 0, false, true);
                }
                if (type != 0x12 && type != 0x06)
                {
                    if (lastDoneAt < 0) Done(false, false, 0, false);
                    Patch(0);
                }
                Flush(true);
            }
        }
        catch (IOException) { }
        catch (SocketException) { }
        finally { session?.Dispose(); net.Dispose(); }
    }

    void Dispatch(byte type, byte[] msg)
    {
        switch (type)
        {
            case 0x12: PreLogin(); break;
            case 0x10: Login(msg); break;
            case 0x01: // SQL batch
            {
                var r = new Reader(msg); r.SkipAllHeaders();
                var sql = Encoding.Unicode.GetString(msg, r.Pos, msg.Length - r.Pos);
                if (server.Verbose) Console.WriteLine($"[{session?.Spid}] batch: {sql}");
                pendingBulk = session.ExecuteBatch(sql, this);
                break;
            }
            case 0x03: Rpc(msg); break;
            case 0x0E: TransactionRequest(msg); break;
            case 0x06: Done(false, false, 0, false); Patch(0x20); break; // attention: acknowledge
            case 0x07: BulkLoad(msg); break;
            default: throw new SqlError(50000, $"Unsupported TDS packet type {type}");
        }
    }

    // ---- packets ---------------------------------------------------------------------------------

    byte[] ReadMessage(out byte type, out byte status)
    {
        var hdr = new byte[8]; var body = new MemoryStream(); type = 0; status = 0; bool first = true;
        while (true)
        {
            if (!ReadFull(hdr, 8)) return null;
            if (first) { type = hdr[0]; status = hdr[1]; first = false; }
            int len = BinaryPrimitives.ReadUInt16BigEndian(hdr.AsSpan(2)) - 8;
            var data = new byte[len];
            if (!ReadFull(data, len)) return null;
            body.Write(data);
            if ((hdr[1] & 1) != 0) return body.ToArray();
        }
    }

    bool ReadFull(byte[] b, int n)
    {
        int got = 0;
        while (got < n) { int k = net.Read(b, got, n - got); if (k <= 0) return false; got += k; }
        return true;
    }

    void Flush(bool last)
    {
        var data = outBuf.GetBuffer(); int total = (int)outBuf.Length, pos = 0, max = packetSize - 8;
        if (total == 0 && !last) return;
        while (pos < total || (last && pos == 0 && total == 0))
        {
            int n = Math.Min(max, total - pos);
            if (!last && pos + n == total) break; // keep the tail for the next flush
            var hdr = new byte[8];
            hdr[0] = 0x04; hdr[1] = (byte)(last && pos + n == total ? 1 : 0);
            BinaryPrimitives.WriteUInt16BigEndian(hdr.AsSpan(2), (ushort)(n + 8));
            BinaryPrimitives.WriteUInt16BigEndian(hdr.AsSpan(4), (ushort)(session?.Spid ?? 0));
            hdr[6] = ++packetId;
            net.Write(hdr); net.Write(data, pos, n);
            pos += n;
            if (total == 0) break;
        }
        lastDoneAt -= pos;
        var rest = data.AsSpan(pos, total - pos).ToArray();
        outBuf.SetLength(0); outBuf.Write(rest);
        if (last) net.Flush();
    }

    void MaybeFlush() { if (outBuf.Length > packetSize * 4) Flush(false); }

    // ---- writing ---------------------------------------------------------------------------------

    void B(byte v) => outBuf.WriteByte(v);
    void U16(int v) { Span<byte> s = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(s, (ushort)v); outBuf.Write(s); }
    void I32(int v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(s, v); outBuf.Write(s); }
    void I64(long v) { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(s, v); outBuf.Write(s); }
    void Bytes(byte[] b) => outBuf.Write(b);
    void BVarChar(string s) { s ??= ""; B((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    void UsVarChar(string s) { s ??= ""; U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    /// <summary>Writes a token whose USHORT length is filled in afterwards.</summary>
    void Sized(byte token, Action body)
    {
        B(token); long at = outBuf.Length; U16(0); body();
        long end = outBuf.Length; outBuf.Position = at; U16((int)(end - at - 2)); outBuf.Position = end;
    }

    void EnvChange(byte type, string newVal, string oldVal) => Sized(TokEnv, () => { B(type); BVarChar(newVal); BVarChar(oldVal); });
    void EnvChangeBin(byte type, byte[] newVal, byte[] oldVal) =>
        Sized(TokEnv, () => { B(type); B((byte)newVal.Length); Bytes(newVal); B((byte)oldVal.Length); Bytes(oldVal); });

    void InfoOrError(byte token, int number, byte state, byte cls, string msg, string proc, int line) => Sized(token, () =>
    {
        I32(number); B(state); B(cls); UsVarChar(msg); BVarChar(server.Name); BVarChar(proc); I32(line);
    });

    long lastDoneAt = -1;
    public void Done(bool inProc, bool isSelect, long count, bool withCount, bool error = false)
    {
        lastDoneAt = outBuf.Length;
        B(inProc ? TokDoneInProc : TokDone);
        U16((withCount ? 0x10 : 0) | (error ? 0x02 : 0) | 0x01 | (session?.InTransaction == true ? 0x04 : 0));
        U16(isSelect ? 0xC1 : 0); I64(count);
    }

    /// <summary>Clears MORE on the last DONE written and ORs in extra status bits.</summary>
    void Patch(int extra)
    {
        long end = outBuf.Length; outBuf.Position = lastDoneAt + 1;
        var b = new byte[2]; outBuf.ReadExactly(b);
        int st = (BinaryPrimitives.ReadUInt16LittleEndian(b) & ~0x01) | extra;
        outBuf.Position = lastDoneAt + 1; U16(st); outBuf.Position = end;
    }

    public void ReturnStatus(int status) { B(TokRetStatus); I32(status); }

    public void DoneProc(int status)
    {
        lastDoneAt = outBuf.Length;
        B(TokDoneProc); U16(0x01 | status); U16(0xE0); I64(0);
    }

    public void Message(string text) => InfoOrError(TokInfo, 0, 1, 0, text, "", 1);
    public void Error(SqlError e) => InfoOrError(TokError, e.Number, e.State, e.Class, e.Message, e.Proc, e.Line);
    public void DatabaseChanged(string oldDb, string newDb)
    {
        EnvChange(1, newDb, oldDb);
        InfoOrError(TokInfo, 5701, 2, 0, $"Changed database context to '{newDb}'.", "", 1);
    }
    public void Transaction(bool begin, long descriptor)
    {
        var d = BitConverter.GetBytes(descriptor);
        if (begin) EnvChangeBin(8, d, Array.Empty<byte>()); else EnvChangeBin(session.LastTxnCommitted ? (byte)9 : (byte)10, Array.Empty<byte>(), d);
    }

    // ---- result sets -------------------------------------------------------------------------------

    sealed class Wire { public byte Type; public int Max; public bool Plp; public SqlType T; }

    static Wire WireOf(SqlType t, List<object[]> rows, int col)
    {
        switch (t.Kind)
        {
            case TK.Bit: return new Wire { Type = 0x68, Max = 1, T = t };
            case TK.TinyInt: return new Wire { Type = 0x26, Max = 1, T = t };
            case TK.SmallInt: return new Wire { Type = 0x26, Max = 2, T = t };
            case TK.Int: return new Wire { Type = 0x26, Max = 4, T = t };
            case TK.BigInt: return new Wire { Type = 0x26, Max = 8, T = t };
            case TK.Decimal: case TK.Money: return new Wire { Type = 0x6A, Max = 17, T = t };
            case TK.Float: return new Wire { Type = 0x6D, Max = 8, T = t };
            case TK.Real: return new Wire { Type = 0x6D, Max = 4, T = t };
            case TK.DateTime: case TK.Date: case TK.Time: return new Wire { Type = 0x6F, Max = 8, T = t };
            case TK.Guid: return new Wire { Type = 0x24, Max = 16, T = t };
            case TK.Binary: case TK.VarBinary: case TK.Image:
            {
                int longest = 0;
                if (rows != null) foreach (var r in rows) if (r[col] is byte[] b) longest = Math.Max(longest, b.Length);
                bool plp = t.Length < 0 || t.Length > 8000 || longest > 8000;
                return new Wire { Type = 0xA5, Max = plp ? 0xFFFF : Math.Max(1, t.Length), Plp = plp, T = t };
            }
            default:
            {
                int longest = 0;
                if (rows != null) foreach (var r in rows) if (r[col] is string s) longest = Math.Max(longest, s.Length);
                int len = t.Kind == TK.Unknown ? 4000 : t.Length;
                bool plp = len < 0 || len > 4000 || longest > 4000;
                return new Wire { Type = 0xE7, Max = plp ? 0xFFFF : Math.Max(1, len) * 2, Plp = plp, T = t };
            }
        }
    }

    void TypeInfo(Wire w)
    {
        B(w.Type);
        switch (w.Type)
        {
            case 0x6A: B(17); B(w.T.Precision == 0 ? (byte)38 : w.T.Precision); B(w.T.Scale); break;
            case 0xE7: U16(w.Max); Bytes(Collation); break;
            case 0xA5: U16(w.Max); break;
            default: B((byte)w.Max); break;
        }
    }

    List<Wire> ColMeta(List<Column> cols, List<object[]> rows)
    {
        var wires = new List<Wire>();
        B(TokColMeta); U16(cols.Count);
        for (int i = 0; i < cols.Count; i++)
        {
            var w = WireOf(cols[i].Type, rows, i); wires.Add(w);
            I32(0); U16(0x0001 | 0x0008 | (cols[i].Identity ? 0x0010 : 0));
            TypeInfo(w); BVarChar(cols[i].Name);
        }
        return wires;
    }

    void Value(Wire w, object v)
    {
        bool isNull = v == null || v is DBNull;
        if (w.Plp)
        {
            if (isNull) { I64(-1); return; }
            var b = v is byte[] bb ? bb : Encoding.Unicode.GetBytes(v.ToString());
            I64(b.Length); if (b.Length > 0) { I32(b.Length); Bytes(b); } I32(0); return;
        }
        switch (w.Type)
        {
            case 0xE7:
                if (isNull) { U16(0xFFFF); return; }
                var sb = Encoding.Unicode.GetBytes(v.ToString()); U16(sb.Length); Bytes(sb); return;
            case 0xA5:
                if (isNull) { U16(0xFFFF); return; }
                var bin = (byte[])v; U16(bin.Length); Bytes(bin); return;
        }
        if (isNull) { B(0); return; }
        switch (w.Type)
        {
            case 0x68: B(1); B((bool)v ? (byte)1 : (byte)0); break;
            case 0x26:
                B((byte)w.Max);
                long l = Convert.ToInt64(v);
                if (w.Max == 1) B((byte)l); else if (w.Max == 2) U16((int)l); else if (w.Max == 4) I32((int)l); else I64(l);
                break;
            case 0x6D: if (w.Max == 4) { B(4); Bytes(BitConverter.GetBytes(Convert.ToSingle(v))); } else { B(8); Bytes(BitConverter.GetBytes(Convert.ToDouble(v))); } break;
            case 0x6A:
            {
                var d = Math.Round(Convert.ToDecimal(v), w.T.Scale, MidpointRounding.AwayFromZero);
                var scaled = new System.Numerics.BigInteger(Math.Abs(d) * Pow10(w.T.Scale));
                B(17); B(d < 0 ? (byte)0 : (byte)1);
                var mag = scaled.ToByteArray(); var buf = new byte[16]; Array.Copy(mag, buf, Math.Min(mag.Length, 16)); Bytes(buf);
                break;
            }
            case 0x6F:
            {
                var dt = (DateTime)v; var baseDate = new DateTime(1900, 1, 1);
                int days = (int)(dt.Date - baseDate).TotalDays;
                var ticks = (uint)Math.Round(dt.TimeOfDay.Ticks / (TimeSpan.TicksPerMillisecond * 10 / 3.0));
                B(8); I32(days); I32((int)ticks); break;
            }
            case 0x24: B(16); Bytes(((Guid)v).ToByteArray()); break;
        }
    }

    static decimal Pow10(int n) { decimal r = 1; for (int i = 0; i < n; i++) r *= 10; return r; }

    public void Result(List<Column> cols, List<object[]> rows)
    {
        var wires = ColMeta(cols, rows);
        foreach (var r in rows)
        {
            B(TokRow);
            for (int i = 0; i < wires.Count; i++) Value(wires[i], r[i]);
            MaybeFlush();
        }
    }

    // ---- requests ----------------------------------------------------------------------------------

    void PreLogin()
    {
        // options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        byte[][] vals = { new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, Array.Empty<byte>(), new byte[] { 0 } };
        byte[] ids = { 0, 1, 2, 3, 4 };
        int off = ids.Length * 5 + 1;
        for (int i = 0; i < ids.Length; i++)
        {
            B(ids[i]); outBuf.WriteByte((byte)(off >> 8)); B((byte)off); outBuf.WriteByte((byte)(vals[i].Length >> 8)); B((byte)vals[i].Length);
            off += vals[i].Length;
        }
        B(0xFF);
        foreach (var v in vals) Bytes(v);
    }

    void Login(byte[] m)
    {
        string Str(int at) { int off = BitConverter.ToUInt16(m, at), len = BitConverter.ToUInt16(m, at + 2); return Encoding.Unicode.GetString(m, off, len * 2); }
        packetSize = Math.Clamp(BitConverter.ToInt32(m, 8), 512, 32767);
        string user = Str(40), db = Str(68);
        int poff = BitConverter.ToUInt16(m, 44), plen = BitConverter.ToUInt16(m, 46);
        var pw = new byte[plen * 2];
        for (int i = 0; i < pw.Length; i++) { byte b = (byte)(m[poff + i] ^ 0xA5); pw[i] = (byte)((b << 4) | (b >> 4)); }
        string password = Encoding.Unicode.GetString(pw);
        if (!string.Equals(user, server.User, StringComparison.OrdinalIgnoreCase) || password != server.Password)
        {
            Error(new SqlError(18456, $"Login failed for user '{user}'.", 14)); Done(false, false, 0, false, true); return;
        }
        if (db == "") db = "master";
        session = new Session(server);
        try { session.Use(db); }
        catch (SqlError)
        {
            session.Dispose(); session = null;
            Error(new SqlError(4060, $"Cannot open database \"{db}\" requested by the login. The login failed.", 11));
            Error(new SqlError(18456, $"Login failed for user '{user}'.", 14)); Done(false, false, 0, false, true); return;
        }
        DatabaseChanged("master", session.Database);
        EnvChange(2, "us_english", "");
        EnvChangeBin(7, Collation, Array.Empty<byte>());
        EnvChange(4, packetSize.ToString(), "4096");
        Sized(TokLoginAck, () => { B(1); B(0x74); B(0); B(0); B(4); BVarChar("Microsoft SQL Server"); B(15); B(0); B(0x07); B(0xD0); });
        Done(false, false, 0, false);
    }

    void TransactionRequest(byte[] m)
    {
        var r = new Reader(m); r.SkipAllHeaders();
        int req = r.U16();
        switch (req)
        {
            case 5: session.BeginTran(this); break;                     // TM_BEGIN_XACT
            case 7: session.EndTran(true, this); break;                 // TM_COMMIT_XACT
            case 8: session.EndTran(false, this); break;                // TM_ROLLBACK_XACT
            case 9: break;                                              // TM_SAVE_XACT
            default: throw new SqlError(50000, $"Unsupported transaction request {req}");
        }
        Done(false, false, 0, false);
    }

    void Rpc(byte[] m)
    {
        var r = new Reader(m); r.SkipAllHeaders();
        while (r.Pos < m.Length)
        {
            int nameLen = r.U16(); string proc;
            if (nameLen == 0xFFFF)
            {
                int id = r.U16();
                proc = id switch { 10 => "sp_executesql", 13 => "sp_prepexec", 12 => "sp_execute", 11 => "sp_prepare", 15 => "sp_unprepare", _ => "proc#" + id };
            }
            else proc = r.Unicode(nameLen);
            r.U16(); // option flags
            var ps = new List<RpcParam>();
            while (r.Pos < m.Length && m[r.Pos] != 0xFF && m[r.Pos] != 0x80)
            {
                var p = new RpcParam { Name = r.Unicode(r.Byte()) };
                var status = r.Byte(); p.Output = (status & 1) != 0; p.Default = (status & 2) != 0;
                var ti = TypeInfoIn.Read(r);
                p.Type = ti.Sql; p.Value = ti.ReadValue(r);
                ps.Add(p);
            }
            if (server.Verbose) Console.WriteLine($"[{session.Spid}] rpc {proc}: " + string.Join(", ", ps.Select(p => $"{p.Name}={p.Value}")));
            int ret = 0; List<RpcParam> outs = null;
            try { (ret, outs) = session.ExecuteRpc(proc, ps, this); }
            catch (SqlError e) { Error(e); }
            catch (Exception e) when (e is not IOException) { Console.Error.WriteLine(e); Error(new SqlError(50000, e.Message)); }
            B(TokRetStatus); I32(ret);
            if (outs != null)
                for (int i = 0; i < ps.Count; i++)
                {
                    var p = ps[i];
                    if (!p.Output) continue;
                    var o = outs.FirstOrDefault(x => x.Name.Equals(p.Name, StringComparison.OrdinalIgnoreCase)) ?? p;
                    var w = WireOf(p.Type, new List<object[]> { new[] { o.Value } }, 0);
                    B(TokRetValue); U16(i); BVarChar(p.Name); B(1); I32(0); U16(0x0001); TypeInfo(w);
                    Value(w, p.Type.Convert(o.Value));
                }
            DoneProc(0);
            if (r.Pos < m.Length) r.Byte(); // batch separator
        }
    }

    // ---- bulk load ---------------------------------------------------------------------------------

    /// <summary>Target of an INSERT BULK statement, waiting for its bulk-load packet.</summary>
    public sealed class BulkTarget { public string Table; public List<string> Columns = new(); }

    void BulkLoad(byte[] m)
    {
        var r = new Reader(m);
        var target = pendingBulk; pendingBulk = null;
        if (target == null) throw new SqlError(4819, "Bulk load without INSERT BULK.");
        if (r.Byte() != TokColMeta) throw new SqlError(4804, "Bulk load: column metadata expected.");
        int n = r.U16();
        var metas = new List<TypeInfoIn>(); var names = new List<string>();
        for (int i = 0; i < n; i++)
        {
            r.I32(); r.U16();
            var ti = TypeInfoIn.Read(r);
            if (ti.Tds is 0x22 or 0x23 or 0x63) r.Unicode(r.U16()); // table name of text/image columns
            names.Add(r.Unicode(r.Byte())); metas.Add(ti);
        }
        var rows = new List<object[]>();
        while (r.Pos < m.Length)
        {
            byte tok = r.Byte();
            if (tok != TokRow) break;
            var row = new object[n];
            for (int i = 0; i < n; i++) row[i] = metas[i].ReadValue(r, true);
            rows.Add(row);
        }
        long count = session.BulkInsert(target.Table, names, rows);
        Done(false, false, count, true);
    }
}

/// <summary>Reads the little-endian fields of a request.</summary>
sealed class Reader
{
    readonly byte[] m; public int Pos;
    public Reader(byte[] msg) { m = msg; }
    public byte Byte() => m[Pos++];
    public int U16() { int v = BitConverter.ToUInt16(m, Pos); Pos += 2; return v; }
    public int I32() { int v = BitConverter.ToInt32(m, Pos); Pos += 4; return v; }
    public long I64() { long v = BitConverter.ToInt64(m, Pos); Pos += 8; return v; }
    public byte[] Take(int n) { var b = m.AsSpan(Pos, n).ToArray(); Pos += n; return b; }
    public string Unicode(int chars) { var s = Encoding.Unicode.GetString(m, Pos, chars * 2); Pos += chars * 2; return s; }
    public void SkipAllHeaders() { if (m.Length >= 4) { int total = BitConverter.ToInt32(m, 0); if (total >= 4 && total <= m.Length && total < 1024) Pos = total; } }
}

/// <summary>TYPE_INFO of a parameter or bulk-load column sent by the client, and how to read its values.</summary>
sealed class TypeInfoIn
{
    public byte Tds; public int Len; public byte Prec, Scale; public bool Plp; public SqlType Sql;
    static readonly Encoding Ansi = Encoding.GetEncoding(1252);

    public static TypeInfoIn Read(Reader r)
    {
        var t = new TypeInfoIn { Tds = r.Byte() };
        switch (t.Tds)
        {
            case 0x30: t.Len = 1; t.Sql = new SqlType(TK.TinyInt); break;
            case 0x34: t.Len = 2; t.Sql = new SqlType(TK.SmallInt); break;
            case 0x38: t.Len = 4; t.Sql = SqlType.Int; break;
            case 0x7F: t.Len = 8; t.Sql = SqlType.BigInt; break;
            case 0x32: t.Len = 1; t.Sql = SqlType.Bit; break;
            case 0x3E: t.Len = 8; t.Sql = SqlType.Float; break;
            case 0x3B: t.Len = 4; t.Sql = new SqlType(TK.Real); break;
            case 0x3D: t.Len = 8; t.Sql = SqlType.DateTime; break;
            case 0x3A: t.Len = 4; t.Sql = SqlType.DateTime; break;
            case 0x3C: t.Len = 8; t.Sql = SqlType.Money; break;
            case 0x7A: t.Len = 4; t.Sql = SqlType.Money; break;
            case 0x26: t.Len = r.Byte(); t.Sql = t.Len switch { 1 => new SqlType(TK.TinyInt), 2 => new SqlType(TK.SmallInt), 8 => SqlType.BigInt, _ => SqlType.Int }; break;
            case 0x68: t.Len = r.Byte(); t.Sql = SqlType.Bit; break;
            case 0x6D: t.Len = r.Byte(); t.Sql = t.Len == 4 ? new SqlType(TK.Real) : SqlType.Float; break;
            case 0x6E: t.Len = r.Byte(); t.Sql = SqlType.Money; break;
            case 0x6F: t.Len = r.Byte(); t.Sql = SqlType.DateTime; break;
            case 0x24: t.Len = r.Byte(); t.Sql = new SqlType(TK.Guid); break;
            case 0x6A: case 0x6C: t.Len = r.Byte(); t.Prec = r.Byte(); t.Scale = r.Byte(); t.Sql = new SqlType(TK.Decimal, 0, t.Prec, t.Scale); break;
            case 0x28: t.Sql = new SqlType(TK.Date); break;
            case 0x29: case 0x2A: case 0x2B: t.Scale = r.Byte(); t.Sql = t.Tds == 0x29 ? new SqlType(TK.Time) : SqlType.DateTime; break;
            case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                t.Len = r.U16(); r.Take(5); t.Plp = t.Len == 0xFFFF;
                bool uni = t.Tds is 0xE7 or 0xEF;
                t.Sql = new SqlType(t.Tds switch { 0xA7 => TK.VarChar, 0xAF => TK.Char, 0xE7 => TK.NVarChar, _ => TK.NChar },
                    t.Plp ? -1 : uni ? t.Len / 2 : t.Len);
                break;
            case 0xA5: case 0xAD:
                t.Len = r.U16(); t.Plp = t.Len == 0xFFFF; t.Sql = new SqlType(TK.VarBinary, t.Plp ? -1 : t.Len); break;
            case 0x23: case 0x63: t.Len = r.I32(); r.Take(5); t.Sql = new SqlType(t.Tds == 0x23 ? TK.Text : TK.NText, -1); break;
            case 0x22: t.Len = r.I32(); t.Sql = new SqlType(TK.Image, -1); break;
            case 0xF1: t.Plp = true; if (r.Byte() != 0) { r.Unicode(r.Byte()); r.Unicode(r.Byte()); r.Unicode(r.U16()); } t.Sql = new SqlType(TK.NText, -1); break;
            default: throw new SqlError(50000, $"Unsupported parameter type 0x{t.Tds:X2}");
        }
        return t;
    }

    public object ReadValue(Reader r, bool bulk = false)
    {
        byte[] data;
        if (Plp)
        {
            long total = r.I64();
            if (total == -1) return DBNull.Value;
            var ms = new MemoryStream();
            while (true) { int n = r.I32(); if (n == 0) break; ms.Write(r.Take(n)); }
            data = ms.ToArray();
        }
        else
        {
            switch (Tds)
            {
                case 0x30: case 0x34: case 0x38: case 0x7F: case 0x32: case 0x3E: case 0x3B: case 0x3D: case 0x3A: case 0x3C: case 0x7A:
                    data = r.Take(Len); break;
                case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD:
                { int n = r.U16(); if (n == 0xFFFF) return DBNull.Value; data = r.Take(n); break; }
                case 0x23: case 0x63: case 0x22:
                {
                    int tp = r.Byte(); if (tp == 0) return DBNull.Value;
                    r.Take(tp); r.Take(8); int n = r.I32(); data = r.Take(n); break;
                }
                default: { int n = r.Byte(); if (n == 0) return DBNull.Value; data = r.Take(n); break; }
            }
        }
        switch (Tds)
        {
            case 0x30: return data[0];
            case 0x34: return BitConverter.ToInt16(data);
            case 0x38: return BitConverter.ToInt32(data);
            case 0x7F: return BitConverter.ToInt64(data);
            case 0x26: return data.Length switch { 1 => data[0], 2 => BitConverter.ToInt16(data), 4 => BitConverter.ToInt32(data), _ => (object)BitConverter.ToInt64(data) };
            case 0x32: case 0x68: return data[0] != 0;
            case 0x3E: case 0x3B: case 0x6D: return data.Length == 4 ? BitConverter.ToSingle(data) : BitConverter.ToDouble(data);
            case 0x3C: case 0x7A: case 0x6E:
                return data.Length == 4 ? BitConverter.ToInt32(data) / 10000m
                    : ((long)BitConverter.ToInt32(data, 0) << 32 | BitConverter.ToUInt32(data, 4)) / 10000m;
            case 0x3D: case 0x3A: case 0x6F:
                if (data.Length == 4) return new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(data)).AddMinutes(BitConverter.ToUInt16(data, 2));
                return new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(data)).AddTicks((long)Math.Round(BitConverter.ToUInt32(data, 4) * (TimeSpan.TicksPerMillisecond * 10 / 3.0)));
            case 0x24: return new Guid(data);
            case 0x6A: case 0x6C:
            {
                var mag = new System.Numerics.BigInteger(data.AsSpan(1), isUnsigned: true);
                var d = (decimal)mag; for (int i = 0; i < Scale; i++) d /= 10;
                return data[0] == 0 ? -d : d;
            }
            case 0x28: return new DateTime(1, 1, 1).AddDays(data[0] | data[1] << 8 | data[2] << 16);
            case 0x29: case 0x2A: case 0x2B:
            {
                int tl = data.Length - (Tds == 0x29 ? 0 : 3) - (Tds == 0x2B ? 2 : 0);
                long units = 0; for (int i = tl - 1; i >= 0; i--) units = units << 8 | data[i];
                for (int i = Scale; i < 7; i++) units *= 10;
                var time = new TimeSpan(units);
                if (Tds == 0x29) return new DateTime(1900, 1, 1) + time;
                return new DateTime(1, 1, 1).AddDays(data[tl] | data[tl + 1] << 8 | data[tl + 2] << 16) + time;
            }
            case 0xA7: case 0xAF: case 0x23: return Ansi.GetString(data);
            case 0xE7: case 0xEF: case 0x63: case 0xF1: return Encoding.Unicode.GetString(data);
            default: return data;
        }
    }
}
