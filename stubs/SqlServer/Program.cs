// Stands in for SQL Server: a TDS server on 127.0.0.1 that hands every request to SQLite (see Engine.cs).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SqlServerStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 1433; string db = null;
            for (int i = 0; i + 1 < args.Length; i += 2)
                if (args[i] == "--port") port = int.Parse(args[i + 1]);
                else if (args[i] == "--db") db = args[i + 1];
                else if (args[i] == "--schema") Engine.Folder = Path.GetFullPath(args[i + 1]);
            if (db == null) { Console.Error.WriteLine("usage: SqlServerStandIn --db FILE [--port 1433] [--schema Database]"); return 2; }
            if (!File.Exists(db))
                try { Engine.Create(db); }
                catch (Exception e) { File.Delete(db); Console.Error.WriteLine("Creating " + db + " failed: " + e.Message); return 1; }
            var listener = new TcpListener(IPAddress.Loopback, port);
            // Either reset bit (0x08 or 0x10) only rolls back the open SQLite transaction here and
            // resets nothing else. SQL Server also resets the session's state, such as SET options
            // and temporary tables, and for bit 0x10 it keeps the open transaction.
            listener.Start();
            Console.WriteLine("SQL Server stand-in on 127.0.0.1:" + port + ", database " + Path.GetFullPath(db));
            while (true)
            {
                var client = listener.AcceptTcpClient();
                new Thread(() => new Session(client, db).Run()) { IsBackground = true }.Start();
            }
        }
    }

    /// <summary>A column, parameter or return value: its TDS type and the value's text.</summary>
    class Col { public string Name = ""; public byte T, P, S; public int Len; public byte[] Coll = Session.Collation; }

    class Param { public string Name; public bool Out; public Col Col; public object Value; }

    /// <summary>One client connection: reads TDS messages and answers them.</summary>
    class Session
    {
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
        readonly TcpClient client; readonly Stream s; readonly string path;
        Engine e; int size = 4096; long tran;

        public Session(TcpClient c, string db) { client = c; s = c.GetStream(); path = db; }

        public void Run()
        {
            try
            {
                while (true)
                {
                    byte[] m = Read(out byte type, out byte status);
                    if (m == null) return;
                    if ((status & 0x18) != 0) e?.Rollback();
                    var w = new W();
                    try
                    {
                        switch (type)
                        {
                            case 0x12: PreLogin(w); break;
                            case 0x10: Login(m, w); break;
                            case 0x01: Batch(m, w); break;
                            case 0x03: Rpc(m, w); break;
                            case 0x0E: Tm(m, w); break;
                            case 0x06: w.Done(0xFD, 0x20, 0, 0); break;
                            default: return;
                        }
                    }
                    catch (Exception x) when (type != 0x12 && type != 0x10) { w = new W(); w.Error(x); w.Done(0xFD, 2, 0, 0); }
                    Send(w.ToArray());
                }
            }
            catch (IOException) { }
            catch (Exception x) { Console.Error.WriteLine(x); }
            finally { e?.Dispose(); client.Dispose(); }
        }

        byte[] Read(out byte type, out byte status)
        {
            var ms = new MemoryStream(); var h = new byte[8]; type = status = 0;
            do
            {
                if (!Fill(h)) return null;
                type = h[0]; status |= h[1];
                var b = new byte[(h[2] << 8 | h[3]) - 8];
                if (!Fill(b)) return null;
                ms.Write(b, 0, b.Length);
            } while ((h[1] & 1) == 0);
            return ms.ToArray();
        }

        bool Fill(byte[] b)
        {
            for (int n = 0, k; n < b.Length; n += k)
                if ((k = s.Read(b, n, b.Length - n)) <= 0) return false;
            return true;
        }

        void Send(byte[] data)
        {
            int id = 1, off = 0;
            do
            {
                int n = Math.Min(size - 8, data.Length - off);
                bool last = off + n == data.Length;
                var p = new byte[n + 8];
                // Header bytes 4 and 5 stay zero, so every packet reports session id 0, unlike SQL
                // Server, which puts the connection's SPID there.
                p[0] = 4; p[1] = (byte)(last ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = (byte)id++;
                Buffer.BlockCopy(data, off, p, 8, n);
                s.Write(p, 0, p.Length);
                off += n;
            } while (off < data.Length);
        }

        void PreLogin(W w)
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, MARS (off)
            byte[][] opts = { new byte[] { 11, 0, 0x08, 0x34, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[] { 0 } };
            int[] ids = { 0, 1, 2, 4 };
            int off = opts.Length * 5 + 1;
            for (int i = 0; i < opts.Length; i++) { w.B(ids[i]); w.B(off >> 8); w.B(off); w.B(0); w.B(opts[i].Length); off += opts[i].Length; }
            w.B(0xFF);
            foreach (var o in opts) w.Bs(o);
        }

        void Login(byte[] m, W w)
        {
            size = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(m, 8)));
            // The user name and password in the login record are never read, so any login
            // succeeds, unlike SQL Server, which authenticates them. The database name is only
            // echoed back in the ENVCHANGE, and every name opens the same SQLite file.
            string db = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), BitConverter.ToUInt16(m, 70) * 2);
            e = new Engine(path);
            w.EnvS(1, db == "" ? "master" : db, "master");
            w.Env(7, Collation, new byte[0]);
            w.Tok(0xAD, () => { w.B(1); w.Bs(new byte[] { 0x74, 0, 0, 4 }); w.BStr("SQL Server stand-in"); w.Bs(new byte[] { 11, 0, 0x08, 0x34 }); });
            w.EnvS(4, size.ToString(), "4096");
            w.Done(0xFD, 0, 0, 0);
        }

        void Batch(byte[] m, W w)
        {
            var r = new R(m); r.Headers();
            string sql = Encoding.Unicode.GetString(m, r.Pos, m.Length - r.Pos);
            var res = new List<object>();
            try
            {
                var call = Engine.ParseExec(sql);
                if (call == null) e.Run(sql, null, res, null);
                else
                {
                    var outs = Engine.Dict();
                    int status = e.Call(call.Item1, call.Item2.ToDictionary(p => p.Key, p => e.Scalar(p.Value), StringComparer.OrdinalIgnoreCase), res, outs);
                    Emit(w, res, 0xFF);
                    res.Clear();
                    w.Tok4(0x79, status);
                    w.Done(0xFE, 1, 0, 0);
                }
                Emit(w, res, 0xFD);
                w.Done(0xFD, 0, 0, 0);
            }
            catch (Exception x)
            {
                Emit(w, res, 0xFD);
                w.Error(x);
                w.Done(0xFD, 2, 0, 0);
            }
        }

        void Rpc(byte[] m, W w)
        {
            var r = new R(m); r.Headers();
            while (r.More)
            {
                int nl = r.U16();
                string name = nl == 0xFFFF ? (r.U16() == 10 ? "sp_executesql" : "#") : r.Str(nl);
                r.U16();
                var ps = new List<Param>();
                while (r.More && r.Peek < 0x80)
                {
                    var p = new Param { Name = r.BStr() };
                    if (p.Name != "" && p.Name[0] != '@') p.Name = "@" + p.Name;
                    p.Out = (r.U8() & 1) != 0;
                    p.Col = r.TypeInfo();
                    p.Value = r.Value(p.Col);
                    ps.Add(p);
                }
                if (r.More) r.U8();
                var res = new List<object>(); var outs = Engine.Dict(); int status = 0; Exception err = null;
                try
                {
                    var prms = Engine.Dict();
                    if (name == "sp_executesql")
                    {
                        foreach (var p in ps.Skip(ps.Count > 1 && (ps[1].Name == "" || ps[1].Name.Equals("@params", StringComparison.OrdinalIgnoreCase)) ? 2 : 1)) prms[p.Name] = p.Value;
                        e.Run((string)ps[0].Value, prms, res, null);
                    }
                    else
                    {
                        foreach (var p in ps) prms[p.Name] = p.Value;
                        status = e.Call(name, prms, res, outs);
                    }
                }
                catch (Exception x) { err = x; }
                Emit(w, res, 0xFF);
                if (err != null) w.Error(err);
                w.Tok4(0x79, status);
                for (int i = 0; i < ps.Count; i++)
                {
                    var p = ps[i];
                    if (!p.Out) continue;
                    object v = outs.TryGetValue(p.Name, out var o) ? o : Engine.Store(p.Value);
                    try { v = Engine.Conv(v, p.Col); } catch { v = null; }
                    w.B(0xAC); w.U16(i); w.BStr(p.Name); w.B(1); w.U32(0); w.U16(1); w.TypeInfo(p.Col); w.Value(p.Col, v);
                }
                w.Done(0xFE, (r.More ? 1 : 0) | (err != null ? 2 : 0), 0, 0);
            }
        }

        void Tm(byte[] m, W w)
        {
            var r = new R(m); r.Headers();
            int kind = r.U16();
            byte[] none = new byte[0];
            byte[] desc() => BitConverter.GetBytes(tran);
            try
            {
                // Only begin, commit and rollback are served, and the isolation level and
                // transaction name that a begin request carries are ignored. SQL Server applies
                // those and also serves the other transaction manager requests, such as save
                // points.
                if (kind == 5) { e.Begin(); tran++; w.Env(8, desc(), none); }
                else if (kind == 7) { e.Commit(); w.Env(9, none, desc()); }
                else if (kind == 8) { e.Rollback(); w.Env(10, none, desc()); }
                else throw new SqlErr(50000, 16, "Transaction request " + kind + " is not supported.");
                w.Done(0xFD, 0, 0, 0);
            }
            catch (Exception x) { w.Error(x); w.Done(0xFD, 2, 0, 0); }
        }

        /// <summary>Writes the result sets and row counts that a run collected; each ends with a DONE of the given token.</summary>
        static void Emit(W w, List<object> res, int tok)
        {
            foreach (var x in res)
                if (x is Rowset rs)
                {
                    w.B(0x81); w.U16(rs.Cols.Length);
                    // Every column goes out with user type 0 and flags 1, which mark it nullable
                    // whatever its declaration, unlike SQL Server, which sends each column's real
                    // nullability and other flags.
                    foreach (var c in rs.Cols) { w.U32(0); w.U16(1); w.TypeInfo(c); w.BStr(c.Name); }
                    foreach (var row in rs.Rows) { w.B(0xD1); for (int i = 0; i < row.Length; i++) w.Value(rs.Cols[i], row[i]); }
                    w.Done(tok, 0x11, 0xC1, rs.Rows.Count);
                }
                else w.Done(tok, (long)x >= 0 ? 0x11 : 1, 0, Math.Max(0, (long)x));
        }
    }

    /// <summary>Reads a client message.</summary>
    class R
    {
        readonly byte[] b; public int Pos;
        public R(byte[] m) { b = m; }
        public bool More => Pos < b.Length;
        public int Peek => b[Pos];
        public int U8() => b[Pos++];
        public int U16() { Pos += 2; return BitConverter.ToUInt16(b, Pos - 2); }
        public long U32() { Pos += 4; return BitConverter.ToUInt32(b, Pos - 4); }
        public byte[] Take(int n) { var r = new byte[n]; Buffer.BlockCopy(b, Pos, r, 0, n); Pos += n; return r; }
        public string Str(int chars) => Encoding.Unicode.GetString(Take(chars * 2));
        public string BStr() => Str(U8());
        public void Headers() { int n = (int)U32(); Pos += n - 4; }

        public Col TypeInfo()
        {
            var c = new Col { T = (byte)U8() };
            switch (c.T)
            {
                case 0x24: case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: c.Len = U8(); break;
                case 0x6A: case 0x6C: c.Len = U8(); c.P = (byte)U8(); c.S = (byte)U8(); break;
                case 0x28: break;
                case 0x2A: c.S = (byte)U8(); break;
                case 0xA5: case 0xAD: c.Len = U16(); break;
                case 0xA7: case 0xAF: case 0xE7: case 0xEF: c.Len = U16(); c.Coll = Take(5); break;
                case 0x22: c.Len = (int)U32(); break;
                case 0x23: case 0x63: c.Len = (int)U32(); c.Coll = Take(5); break;
                default: throw new SqlErr(50000, 16, "Parameter type 0x" + c.T.ToString("X2") + " is not supported.");
            }
            return c;
        }

        public object Value(Col c)
        {
            int n;
            switch (c.T)
            {
                case 0x22: case 0x23: case 0x63:
                    long l = U32();
                    return l == 0xFFFFFFFF ? null : Text(c, Take((int)l));
                case 0xA5: case 0xAD: case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                    if (c.Len == 0xFFFF) return Text(c, Plp());
                    return (n = U16()) == 0xFFFF ? null : Text(c, Take(n));
            }
            if ((n = U8()) == 0) return null;
            var v = Take(n);
            switch (c.T)
            {
                case 0x26: return n == 1 ? v[0] : n == 2 ? BitConverter.ToInt16(v) : n == 4 ? BitConverter.ToInt32(v) : BitConverter.ToInt64(v);
                case 0x68: return v[0] != 0;
                case 0x6D: return n == 4 ? BitConverter.ToSingle(v) : BitConverter.ToDouble(v);
                case 0x6E: return (n == 4 ? BitConverter.ToInt32(v) : (long)BitConverter.ToInt32(v) << 32 | BitConverter.ToUInt32(v, 4)) / 10000m;
                case 0x6F: return n == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v)).AddMinutes(BitConverter.ToUInt16(v, 2))
                                         : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(v, 4) / 0.3));
                case 0x24: return new Guid(v);
                case 0x28: return new DateTime(1, 1, 1).AddDays(v[0] | v[1] << 8 | v[2] << 16);
                case 0x2A:
                    long t = 0; for (int i = n - 4; i >= 0; i--) t = t << 8 | v[i];
                    for (int i = c.S; i < 7; i++) t *= 10;
                    return new DateTime(1, 1, 1).AddDays(v[n - 3] | v[n - 2] << 8 | v[n - 1] << 16).AddTicks(t);
                default: // decimal, numeric
                    var x = new int[4]; Buffer.BlockCopy(v, 1, x, 0, n - 1);
                    return new decimal(x[0], x[1], x[2], v[0] == 0, c.S);
            }
        }

        static object Text(Col c, byte[] v) => v == null || c.T == 0xA5 || c.T == 0xAD || c.T == 0x22 ? v
            : (c.T == 0xE7 || c.T == 0xEF || c.T == 0x63 ? Encoding.Unicode : Encoding.Latin1).GetString(v);

        byte[] Plp()
        {
            Pos += 8;
            if (BitConverter.ToInt64(b, Pos - 8) == -1) return null;
            var ms = new MemoryStream();
            for (int n; (n = (int)U32()) != 0;) ms.Write(Take(n));
            return ms.ToArray();
        }
    }

    /// <summary>Builds a server message.</summary>
    class W : MemoryStream
    {
        public void B(int v) => WriteByte((byte)v);
        public void U16(int v) { B(v); B(v >> 8); }
        public void U32(long v) { U16((int)v); U16((int)(v >> 16)); }
        public void U64(long v) { U32(v); U32(v >> 32); }
        public void Bs(byte[] b) => Write(b, 0, b.Length);
        public void BStr(string s) { B(s.Length); Bs(Encoding.Unicode.GetBytes(s)); }

        public void Tok(int t, Action body)
        {
            B(t); long p = Position; U16(0); body();
            long end = Position; Position = p; U16((int)(end - p - 2)); Position = end;
        }
        public void Tok4(int t, int v) { B(t); U32(v); }
        public void Done(int tok, int status, int cmd, long count) { B(tok); U16(status); U16(cmd); U64(count); }
        public void Env(int type, byte[] nv, byte[] ov) => Tok(0xE3, () => { B(type); B(nv.Length); Bs(nv); B(ov.Length); Bs(ov); });
        public void EnvS(int type, string nv, string ov) => Tok(0xE3, () => { B(type); BStr(nv); BStr(ov); });

        public void Error(Exception x)
        {
            var e = x as SqlErr ?? new SqlErr(50000, 16, x.Message);
            Tok(0xAA, () => { U32(e.Number); B(1); B(e.Class); U16(e.Message.Length); Bs(Encoding.Unicode.GetBytes(e.Message)); BStr("STANDIN"); BStr(""); U32(1); });
        }

        public void TypeInfo(Col c)
        {
            B(c.T);
            switch (c.T)
            {
                case 0x6A: case 0x6C: B(c.Len); B(c.P); B(c.S); break;
                case 0x28: break;
                case 0x2A: B(c.S); break;
                case 0xA5: case 0xAD: U16(c.Len); break;
                case 0xA7: case 0xAF: case 0xE7: case 0xEF: U16(c.Len); Bs(c.Coll); break;
                case 0x22: U32(c.Len); break;
                case 0x23: case 0x63: U32(c.Len); Bs(c.Coll); break;
                default: B(c.Len); break;
            }
        }

        public void Value(Col c, object v)
        {
            switch (c.T)
            {
                case 0x22: case 0x23: case 0x63:
                    if (v == null) { U32(-1); return; }
                    var t = Bytes(c, v); U32(t.Length); Bs(t); return;
                case 0xA5: case 0xAD: case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                    var b = v == null ? null : Bytes(c, v);
                    if (c.Len != 0xFFFF) { U16(b == null ? 0xFFFF : b.Length); if (b != null) Bs(b); return; }
                    if (b == null) { U64(-1); return; }
                    U64(b.Length); if (b.Length > 0) { U32(b.Length); Bs(b); } U32(0); return;
            }
            if (v == null) { B(0); return; }
            switch (c.T)
            {
                case 0x26:
                    long l = Convert.ToInt64(v); B(c.Len);
                    if (c.Len == 1) B((int)l); else if (c.Len == 2) U16((int)l); else if (c.Len == 4) U32(l); else U64(l);
                    break;
                case 0x68: B(1); B((bool)v ? 1 : 0); break;
                case 0x6D: B(c.Len); Bs(c.Len == 4 ? BitConverter.GetBytes((float)(double)v) : BitConverter.GetBytes((double)v)); break;
                case 0x6E:
                    long m = (long)Math.Round((decimal)v * 10000m); B(c.Len);
                    if (c.Len == 4) U32(m); else { U32(m >> 32); U32(m); }
                    break;
                case 0x6F:
                    var d = (DateTime)v; int days = (d.Date - new DateTime(1900, 1, 1)).Days;
                    B(c.Len);
                    if (c.Len == 4) { U16(days); U16((int)d.TimeOfDay.TotalMinutes); }
                    else { U32(days); U32((long)Math.Round(d.TimeOfDay.Ticks * 300m / TimeSpan.TicksPerSecond)); }
                    break;
                case 0x24: B(16); Bs(((Guid)v).ToByteArray()); break;
                case 0x28: B(3); Days((DateTime)v); break;
                case 0x2A:
                    var dt = (DateTime)v; long ticks = dt.TimeOfDay.Ticks; int n = c.S <= 2 ? 3 : c.S <= 4 ? 4 : 5;
                    for (int i = c.S; i < 7; i++) ticks /= 10;
                    B(n + 3); for (int i = 0; i < n; i++) B((int)(ticks >> (8 * i))); Days(dt);
                    break;
                default: // decimal, numeric
                    var q = decimal.GetBits(decimal.Truncate(decimal.Round(Math.Abs((decimal)v), c.S) * Pow(c.S)));
                    B(17); B((decimal)v < 0 ? 0 : 1); U32(q[0]); U32(q[1]); U32(q[2]); U32(0);
                    break;
            }
        }

        void Days(DateTime d) { int n = (d.Date - DateTime.MinValue).Days; B(n); B(n >> 8); B(n >> 16); }
        static decimal Pow(int s) { decimal p = 1; while (s-- > 0) p *= 10; return p; }
        static byte[] Bytes(Col c, object v) => v as byte[] ?? (c.T == 0xA7 || c.T == 0xAF || c.T == 0x23 ? Encoding.Latin1 : Encoding.Unicode).GetBytes((string)v);
    }
}
