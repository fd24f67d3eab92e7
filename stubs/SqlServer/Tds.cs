// Stand-in for SQL Server for this project's runs and tests: the TDS 7.4 side of the stand-in.
// Reads PRELOGIN, LOGIN7, SQL batches, RPC calls, transaction-manager requests and attention
// from System.Data.SqlClient and answers with the token stream the client expects.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn
{
    // One column (or output parameter) as sent to the client: TDS type and its sizes.
    sealed class TdsCol
    {
        public byte Type; public int Len; public byte Prec, Scale; public string Name = "";

        // Collation SQL_Latin1_General_CP1_CI_AS.
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

        public static TdsCol For(string sqlType, int maxChars = 0)
        {
            var t = SqlTypes.Base(sqlType);
            var c = new TdsCol();
            switch (t)
            {
                case "tinyint": c.Type = 0x26; c.Len = 1; break;
                case "smallint": c.Type = 0x26; c.Len = 2; break;
                case "int": case "integer": c.Type = 0x26; c.Len = 4; break;
                case "bigint": c.Type = 0x26; c.Len = 8; break;
                case "bit": c.Type = 0x68; c.Len = 1; break;
                // Unlike SQL Server, which sends real and smallmoney columns in 4-byte forms, this
                // stub sends real in the same 8-byte form as float and smallmoney in the same
                // 8-byte form as money.
                case "float": case "real": c.Type = 0x6D; c.Len = 8; break;
                case "money": case "smallmoney": c.Type = 0x6E; c.Len = 8; break;
                case "decimal": case "numeric":
                    // Every decimal column gets a 17-byte length here whatever its precision,
                    // where SQL Server uses shorter lengths for lower precisions; a scale above
                    // the precision gets precision 38.
                    c.Type = 0x6A; c.Len = 17; c.Prec = (byte)Math.Max(1, SqlTypes.Precision(sqlType)); c.Scale = (byte)SqlTypes.Scale(sqlType);
                    if (c.Scale > c.Prec) c.Prec = 38;
                    break;
                case "datetime": case "smalldatetime": case "date": case "datetime2": case "datetimeoffset":
                    // Unlike SQL Server, which sends date, datetime2 and datetimeoffset in their
                    // own types, this stub sends all five date types as an 8-byte datetime, so the
                    // client sees a DateTime with datetime precision and no offset.
                    c.Type = 0x6F; c.Len = 8; break;
                case "uniqueidentifier": c.Type = 0x24; c.Len = 16; break;
                case "varbinary": case "binary": case "image": case "timestamp": case "rowversion": case "blob":
                    c.Type = 0xA5; c.Len = 0xFFFF; break;
                // Every other type, varchar and char included, falls to this Unicode text form;
                // SQL Server sends varchar in the collation's code page with its declared length,
                // while this stub uses max when a value in the rows is longer than 4000 characters
                // and 8000 bytes otherwise.
                default: c.Type = 0xE7; c.Len = maxChars > 4000 ? 0xFFFF : 8000; break;
            }
            return c;
        }

        public void WriteTypeInfo(TokenWriter w)
        {
            w.Byte(Type);
            switch (Type)
            {
                case 0x6A: w.Byte((byte)Len); w.Byte(Prec); w.Byte(Scale); break;
                case 0xE7: w.UShort((ushort)Len); w.Bytes(Collation); break;
                case 0xA5: w.UShort((ushort)Len); break;
                default: w.Byte((byte)Len); break;
            }
        }

        public void WriteValue(TokenWriter w, object v)
        {
            if (v == null)
            {
                if (Len == 0xFFFF) w.ULong(ulong.MaxValue);
                else if (Type == 0xE7 || Type == 0xA5) w.UShort(0xFFFF);
                else w.Byte(0);
                return;
            }
            switch (Type)
            {
                case 0x26:
                    long l = Conv.ToLong(v);
                    w.Byte((byte)Len);
                    if (Len == 1) w.Byte((byte)l); else if (Len == 2) w.UShort((ushort)(short)l); else if (Len == 4) w.Int((int)l); else w.Long(l);
                    break;
                case 0x68: w.Byte(1); w.Byte((byte)(Conv.ToBool(v) ? 1 : 0)); break;
                case 0x6D: w.Byte(8); w.Long(BitConverter.DoubleToInt64Bits(Conv.ToDouble(v))); break;
                case 0x6E:
                    long m = (long)Math.Round(Conv.ToDecimal(v) * 10000m);
                    w.Byte(8); w.Int((int)(m >> 32)); w.Int((int)(m & 0xFFFFFFFF)); break;
                case 0x6A:
                    decimal d = Math.Round(Conv.ToDecimal(v), Scale, MidpointRounding.AwayFromZero);
                    var mag = BigInteger.Abs(new BigInteger(d * Pow10(Scale)));
                    var bytes = new byte[16]; mag.TryWriteBytes(bytes, out _, isUnsigned: true);
                    w.Byte(17); w.Byte((byte)(d < 0 ? 0 : 1)); w.Bytes(bytes); break;
                case 0x6F:
                    var dt = Conv.ToDate(v) ?? throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
                    var day0 = new DateTime(1900, 1, 1);
                    int days = (int)(dt.Date - day0).TotalDays;
                    uint ticks = (uint)Math.Round((dt - dt.Date).TotalMilliseconds * 0.3);
                    w.Byte(8); w.Int(days); w.Int((int)ticks); break;
                case 0x24:
                    w.Byte(16); w.Bytes(Guid.Parse(Conv.ToStr(v)).ToByteArray()); break;
                case 0xE7:
                    var s = Encoding.Unicode.GetBytes(Conv.ToStr(v));
                    if (Len == 0xFFFF) Plp(w, s); else { w.UShort((ushort)s.Length); w.Bytes(s); }
                    break;
                case 0xA5:
                    var b = v as byte[] ?? Encoding.UTF8.GetBytes(Conv.ToStr(v));
                    Plp(w, b); break;
            }
        }

        static decimal Pow10(int n) { decimal r = 1; while (n-- > 0) r *= 10; return r; }

        static void Plp(TokenWriter w, byte[] data)
        {
            w.ULong((ulong)data.Length);
            if (data.Length > 0) { w.Int(data.Length); w.Bytes(data); }
            w.Int(0);
        }
    }

    // Builds a token stream in memory; the session cuts it into packets.
    sealed class TokenWriter
    {
        public MemoryStream Ms = new MemoryStream();
        public void Byte(byte b) => Ms.WriteByte(b);
        public void Bytes(byte[] b) => Ms.Write(b, 0, b.Length);
        public void UShort(ushort v) { Byte((byte)v); Byte((byte)(v >> 8)); }
        public void Int(int v) => Bytes(BitConverter.GetBytes(v));
        public void Long(long v) => Bytes(BitConverter.GetBytes(v));
        public void ULong(ulong v) => Bytes(BitConverter.GetBytes(v));
        public void BVarChar(string s) { s ??= ""; Byte((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void UsVarChar(string s) { s ??= ""; UShort((ushort)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public long Pos => Ms.Length;
        // Writes a token body of unknown length behind a 2-byte length field.
        public void Sized(byte token, Action body)
        {
            Byte(token); long at = Ms.Length; UShort(0); body();
            long end = Ms.Length; int len = (int)(end - at - 2);
            Ms.Position = at; UShort((ushort)len); Ms.Position = end;
        }
    }

    // Reads the values inside one request message.
    sealed class TdsReader
    {
        readonly byte[] b; public int P;
        public TdsReader(byte[] data, int pos = 0) { b = data; P = pos; }
        public bool More => P < b.Length;
        public byte Byte() => b[P++];
        public ushort UShort() { var v = BitConverter.ToUInt16(b, P); P += 2; return v; }
        public int Int() { var v = BitConverter.ToInt32(b, P); P += 4; return v; }
        public long Long() { var v = BitConverter.ToInt64(b, P); P += 8; return v; }
        public byte[] Bytes(int n) { var r = new byte[n]; Array.Copy(b, P, r, 0, n); P += n; return r; }
        public string Chars(int n) { var s = Encoding.Unicode.GetString(b, P, n * 2); P += n * 2; return s; }
        public byte Peek() => b[P];

        public void SkipAllHeaders() { int total = BitConverter.ToInt32(b, P); P += total; }

        // One RPC parameter value: TYPE_INFO then the value, as a SQLite value plus its T-SQL type.
        public object Value(out string sqlType, out TdsCol col)
        {
            byte t = Byte();
            col = new TdsCol { Type = t };
            switch (t)
            {
                case 0x1F: sqlType = "int"; return null;
                case 0x30: sqlType = "tinyint"; return (long)Byte();
                case 0x32: sqlType = "bit"; return (long)Byte();
                case 0x34: sqlType = "smallint"; return (long)(short)UShort();
                case 0x38: sqlType = "int"; return (long)Int();
                case 0x7F: sqlType = "bigint"; return Long();
                case 0x3B: sqlType = "real"; return (double)BitConverter.ToSingle(Bytes(4));
                case 0x3E: sqlType = "float"; return BitConverter.Int64BitsToDouble(Long());
                case 0x3C: sqlType = "money"; return Money(8);
                case 0x7A: sqlType = "smallmoney"; return Money(4);
                case 0x3D: sqlType = "datetime"; return DateTimeVal(8);
                case 0x3A: sqlType = "smalldatetime"; return DateTimeVal(4);
            }
            switch (t)
            {
                case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                    {
                        col.Len = Byte(); int n = Byte();
                        sqlType = t == 0x26 ? (col.Len == 8 ? "bigint" : col.Len == 2 ? "smallint" : col.Len == 1 ? "tinyint" : "int")
                            : t == 0x68 ? "bit" : t == 0x6D ? "float" : t == 0x6E ? "money" : t == 0x6F ? "datetime" : "uniqueidentifier";
                        if (n == 0) return null;
                        switch (t)
                        {
                            case 0x26: return n == 1 ? Byte() : n == 2 ? (short)UShort() : n == 4 ? (long)Int() : Long();
                            case 0x68: return (long)(Byte() != 0 ? 1 : 0);
                            case 0x6D: return n == 4 ? BitConverter.ToSingle(Bytes(4)) : BitConverter.Int64BitsToDouble(Long());
                            case 0x6E: return Money(n);
                            case 0x6F: return DateTimeVal(n);
                            default: return new Guid(Bytes(16)).ToString().ToUpperInvariant();
                        }
                    }
                case 0x6A: case 0x6C: case 0x37: case 0x3F:
                    {
                        col.Type = 0x6A; col.Len = Byte(); col.Prec = Byte(); col.Scale = Byte();
                        sqlType = "decimal(" + Math.Max((int)col.Prec, 1) + "," + col.Scale + ")";
                        int n = Byte(); if (n == 0) return null;
                        int sign = Byte(); var mag = new BigInteger(Bytes(n - 1), isUnsigned: true);
                        var d = (decimal)mag; for (int i = 0; i < col.Scale; i++) d /= 10;
                        // A decimal or numeric parameter becomes a double in this stub, so digits
                        // past double precision are lost, where SQL Server keeps the exact value
                        // up to 38 digits.
                        return (double)(sign == 0 ? -d : d);
                    }
                case 0x28:
                    {
                        sqlType = "date"; col.Type = 0x6F; col.Len = 8; int n = Byte(); if (n == 0) return null;
                        return Conv.Iso(new DateTime(1, 1, 1).AddDays(Int24()));
                    }
                case 0x29: case 0x2A: case 0x2B:
                    {
                        int scale = Byte(); int n = Byte(); col.Type = 0x6F; col.Len = 8;
                        sqlType = t == 0x29 ? "time" : "datetime";
                        if (n == 0) return null;
                        int tl = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                        var tb = new byte[8]; Array.Copy(Bytes(tl), tb, tl);
                        long units = BitConverter.ToInt64(tb, 0); for (int i = scale; i < 7; i++) units *= 10;
                        if (t == 0x29) return new TimeSpan(units).ToString();
                        var dt = new DateTime(1, 1, 1).AddDays(Int24()).AddTicks(units);
                        // The datetimeoffset time on the wire is UTC, so adding the offset gives
                        // local time; the offset is then dropped and the parameter typed as
                        // datetime, unlike SQL Server, which keeps it.
                        if (t == 0x2B) dt = dt.AddMinutes((short)UShort());
                        return Conv.Iso(dt);
                    }
                case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD:
                    {
                        bool text = t != 0xA5 && t != 0xAD, uni = t == 0xE7 || t == 0xEF;
                        col.Len = UShort(); if (text) P += 5;
                        col.Type = text ? (byte)0xE7 : (byte)0xA5;
                        byte[] data;
                        if (col.Len == 0xFFFF) data = Plp();
                        else { int n = UShort(); data = n == 0xFFFF ? null : Bytes(n); }
                        string lenTxt = col.Len == 0xFFFF ? "max" : (uni ? col.Len / 2 : col.Len).ToString();
                        if (col.Len != 0xFFFF && uni) col.Len = Math.Min(col.Len, 8000);
                        sqlType = (text ? (uni ? "nvarchar(" : "varchar(") : "varbinary(") + lenTxt + ")";
                        if (data == null) return null;
                        if (!text) return data;
                        // Non-Unicode text is decoded as Latin-1 here whatever the skipped
                        // collation bytes say; SQL Server uses the collation's code page.
                        return uni ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data);
                    }
                case 0x23: case 0x63: case 0x22:
                    {
                        Int(); if (t != 0x22) P += 5;
                        col.Type = t == 0x22 ? (byte)0xA5 : (byte)0xE7; col.Len = 0xFFFF;
                        sqlType = t == 0x63 ? "ntext" : t == 0x23 ? "text" : "image";
                        int n = Int(); if (n == -1) return null;
                        var data = Bytes(n);
                        return t == 0x22 ? data : t == 0x63 ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data);
                    }
                case 0xF1:
                    {
                        if (Byte() != 0) throw new TsqlError(50000, "XML schema collections are not supported");
                        col.Type = 0xE7; col.Len = 0xFFFF; sqlType = "xml";
                        var data = Plp(); return data == null ? null : Encoding.Unicode.GetString(data);
                    }
            }
            throw new TsqlError(50000, "Unsupported parameter type 0x" + t.ToString("X2"));
        }

        int Int24() { int v = b[P] | (b[P + 1] << 8) | (b[P + 2] << 16); P += 3; return v; }

        object Money(int n)
        {
            long v = n == 4 ? Int() : ((long)Int() << 32) | (uint)Int();
            return (double)(v / 10000m);
        }

        object DateTimeVal(int n)
        {
            var day0 = new DateTime(1900, 1, 1);
            if (n == 4) { int d = UShort(), min = UShort(); return Conv.Iso(day0.AddDays(d).AddMinutes(min)); }
            int days = Int(); uint ticks = (uint)Int();
            return Conv.Iso(day0.AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3)));
        }

        byte[] Plp()
        {
            ulong total = (ulong)Long();
            if (total == ulong.MaxValue) return null;
            var ms = new MemoryStream();
            for (int n; (n = Int()) != 0;) ms.Write(Bytes(n), 0, n);
            return ms.ToArray();
        }
    }

    // An argument of an RPC call or EXEC statement.
    sealed class Arg
    {
        public string Name; public object Value; public string Type; public bool Output, IsDefault;
        public TdsCol Col; public string TargetVar; public object OutValue;
    }

    partial class Session
    {
        readonly Socket sock;
        readonly NetworkStream net;
        int packetSize = 4096;
        byte packetId;
        public TokenWriter W = new TokenWriter();
        static long txnCounter;
        long txnId;

        public Session(Db db, Socket s) { this.db = db; sock = s; net = s == null ? null : new NetworkStream(s); }

        public void Run()
        {
            try
            {
                while (true)
                {
                    var msg = ReadMessage(out byte type, out byte status);
                    if (msg == null) break;
                    // One lock on the database covers each whole request across all sessions, so
                    // requests run one at a time here, where SQL Server runs sessions side by
                    // side.
                    lock (db.Lock)
                    {
                        if ((status & 0x08) != 0) ResetSession();
                        try { Dispatch(type, msg); }
                        catch (Exception e) { Console.Error.WriteLine("stand-in: " + e); WriteError(e); Done(0xFD, 0x02, 0, 0); }
                    }
                    Flush();
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
            finally
            {
                lock (db.Lock) ResetSession();
                try { sock.Close(); } catch { }
            }
        }

        byte[] ReadMessage(out byte type, out byte status)
        {
            var ms = new MemoryStream(); type = 0; status = 0;
            var h = new byte[8];
            while (true)
            {
                if (!ReadFull(h, 8)) return null;
                type = h[0]; status = (byte)(status | (h[1] & 0x08));
                int len = (h[2] << 8) | h[3];
                var body = new byte[len - 8];
                if (!ReadFull(body, body.Length)) return null;
                ms.Write(body, 0, body.Length);
                if ((h[1] & 0x01) != 0) return ms.ToArray();
            }
        }

        bool ReadFull(byte[] buf, int n)
        {
            int got = 0;
            while (got < n) { int r = net.Read(buf, got, n - got); if (r <= 0) return false; got += r; }
            return true;
        }

        void Flush()
        {
            var data = W.Ms.ToArray(); W = new TokenWriter();
            if (net == null || data.Length == 0) return;
            if (Trace) Console.Error.WriteLine("stand-in: -> " + data.Length + " bytes: " + BitConverter.ToString(data, 0, Math.Min(64, data.Length)));
            int max = packetSize - 8, off = 0;
            do
            {
                int n = Math.Min(max, data.Length - off);
                var pk = new byte[n + 8];
                pk[0] = 0x04; pk[1] = (byte)(off + n >= data.Length ? 1 : 0);
                pk[2] = (byte)((n + 8) >> 8); pk[3] = (byte)(n + 8); pk[4] = 0; pk[5] = 0x34; pk[6] = ++packetId; pk[7] = 0;
                Array.Copy(data, off, pk, 8, n);
                net.Write(pk, 0, pk.Length);
                off += n;
            } while (off < data.Length);
        }

        static readonly bool Trace = Environment.GetEnvironmentVariable("STANDIN_TRACE") != null;

        void Dispatch(byte type, byte[] msg)
        {
            if (Trace) Console.Error.WriteLine("stand-in: <- type " + type + ", " + msg.Length + " bytes");
            switch (type)
            {
                case 0x12: PreLogin(); break;
                case 0x10: Login(msg); break;
                case 0x01:
                    {
                        var r = new TdsReader(msg); r.SkipAllHeaders();
                        string sql = Encoding.Unicode.GetString(msg, r.P, msg.Length - r.P);
                        RunRequest(() => RunBatchText(sql, new Scope(), false), false);
                        break;
                    }
                case 0x03: Rpc(msg); break;
                case 0x0E: TransactionRequest(msg); break;
                // Each message is handled only after the previous answer is flushed, so an
                // attention never finds a running request; this stub only acknowledges it with a
                // DONE, where SQL Server cancels the batch in progress.
                case 0x06: Done(0xFD, 0x20, 0, 0); break;
                default: throw new TsqlError(50000, "Unsupported TDS message type " + type);
            }
        }

        void PreLogin()
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator.
            var opts = new (byte tok, byte[] data)[] {
                (0, new byte[] { 11, 0, 0x0C, 0x38, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }),
                (3, new byte[0]), (4, new byte[] { 0 }) };
            int off = opts.Length * 5 + 1;
            foreach (var o in opts) { W.Byte(o.tok); W.Byte((byte)(off >> 8)); W.Byte((byte)off); W.Byte(0); W.Byte((byte)o.data.Length); off += o.data.Length; }
            W.Byte(0xFF);
            foreach (var o in opts) W.Bytes(o.data);
        }

        void Login(byte[] msg)
        {
            // Only the packet size is read from LOGIN7 in this stub: user name, password and
            // requested database are ignored, where SQL Server checks the login and opens the
            // requested database.
            int size = BitConverter.ToInt32(msg, 8);
            int newSize = size <= 512 ? 4096 : Math.Min(size, 32767);
            EnvChange(1, "POS", "master");
            W.Sized(0xE3, () => { W.Byte(7); W.Byte(5); W.Bytes(TdsCol.Collation); W.Byte(0); });
            EnvChange(2, "us_english", "");
            W.Sized(0xAD, () =>
            {
                W.Byte(1); W.Bytes(new byte[] { 0x74, 0, 0, 4 });
                W.BVarChar("Microsoft SQL Server"); W.Bytes(new byte[] { 11, 0, 0x0C, 0x38 });
            });
            EnvChange(4, newSize.ToString(), packetSize.ToString());
            Done(0xFD, 0, 0, 0);
            Flush();
            packetSize = newSize;
        }

        void EnvChange(byte type, string nv, string ov) => W.Sized(0xE3, () => { W.Byte(type); W.BVarChar(nv); W.BVarChar(ov); });

        // Tells the client that a transaction began (8), committed (9) or rolled back (10).
        public void TxnEnvChange(byte type)
        {
            if (type == 8) txnId = ++txnCounter;
            var id = BitConverter.GetBytes(txnId);
            W.Sized(0xE3, () =>
            {
                W.Byte(type);
                if (type == 8) { W.Byte(8); W.Bytes(id); W.Byte(0); } else { W.Byte(0); W.Byte(8); W.Bytes(id); }
            });
        }

        void TransactionRequest(byte[] msg)
        {
            var r = new TdsReader(msg); r.SkipAllHeaders();
            int req = r.UShort();
            RunRequest(() =>
            {
                switch (req)
                {
                    case 5: BeginTran(); break;
                    case 7: CommitTran(); break;
                    case 8: RollbackTran(); break;
                    case 9: break;
                    default: throw new TsqlError(50000, "Unsupported transaction request " + req);
                }
            }, false);
        }

        void Rpc(byte[] msg)
        {
            var r = new TdsReader(msg); r.SkipAllHeaders();
            while (r.More)
            {
                int nl = r.UShort();
                string name = nl == 0xFFFF ? ProcIdName(r.UShort()) : r.Chars(nl);
                r.UShort();
                var args = new List<Arg>();
                while (r.More && r.Peek() != 0x80 && r.Peek() != 0xFF && r.Peek() != 0xFE)
                {
                    var a = new Arg();
                    a.Name = r.Chars(r.Byte());
                    byte status = r.Byte();
                    a.Output = (status & 1) != 0; a.IsDefault = (status & 2) != 0;
                    a.Value = r.Value(out a.Type, out a.Col);
                    a.Col.Name = a.Name;
                    args.Add(a);
                }
                if (r.More) r.Byte();
                RunRpc(name, args);
            }
        }

        /// <summary>
        /// Only procedure id 10 is known to this stub; SQL Server also accepts its other well-known
        /// procedure ids, which here just get a #proc name.
        /// </summary>
        static string ProcIdName(int id) => id == 10 ? "sp_executesql" : "#proc" + id;

        void RunRpc(string name, List<Arg> args)
        {
            int ret = 0;
            bool ok = RunRequest(() => ret = CallRpc(name, args), true);
            if (ok)
            {
                W.Byte(0x79); W.Int(ret);
                for (int i = 0; i < args.Count; i++)
                {
                    var a = args[i];
                    if (!a.Output) continue;
                    var col = OutCol(a);
                    W.Byte(0xAC); W.UShort((ushort)i); W.BVarChar(a.Name); W.Byte(1); W.Int(0); W.UShort(0);
                    col.WriteTypeInfo(W); col.WriteValue(W, a.OutValue);
                }
            }
            Done(0xFE, (ushort)(ok ? 0 : 2), 0, 0);
        }

        static TdsCol OutCol(Arg a)
        {
            var c = a.Col;
            if (c.Type == 0x6A) { if (c.Prec == 0) c.Prec = 38; c.Len = 17; }
            else if (c.Type == 0xE7 || c.Type == 0xA5) { if (c.Len == 0 || c.Len > 8000) c.Len = 0xFFFF; }
            return c;
        }

        // Runs one request; an error becomes an ERROR token. Returns false when it failed.
        bool RunRequest(Action body, bool rpc)
        {
            try
            {
                body();
                if (!rpc) Done(0xFD, 0, 0, 0);
                return true;
            }
            catch (Exception e)
            {
                WriteError(e);
                if (!rpc) Done(0xFD, 0x02, 0, 0);
                return false;
            }
        }

        void WriteError(Exception e)
        {
            var te = e as TsqlError;
            int number = te?.Number ?? 50000;
            string msg = te?.Message ?? (e is Microsoft.Data.Sqlite.SqliteException se ? se.Message : e.GetType().Name + ": " + e.Message);
            W.Sized(0xAA, () =>
            {
                W.Int(number); W.Byte(1); W.Byte((byte)(te?.Severity ?? 16));
                W.UsVarChar(msg); W.BVarChar("standin"); W.BVarChar(""); W.Int(1);
            });
        }

        // DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).
        public void Done(byte token, ushort status, ushort cmd, long count)
        {
            W.Byte(token); W.UShort(status); W.UShort(cmd); W.Long(count);
        }

        public void SendResult(string[] names, string[] types, List<object[]> rows, (string Table, string Column, bool Key, bool Identity)[] browse = null)
        {
            var cols = new TdsCol[names.Length];
            for (int i = 0; i < cols.Length; i++)
            {
                int maxChars = 0;
                foreach (var row in rows) if (row[i] is string s && s.Length > maxChars) maxChars = s.Length;
                cols[i] = TdsCol.For(types[i], maxChars);
                cols[i].Name = names[i];
            }
            // Built aside, so that a value that does not convert leaves no half-written result behind.
            var outer = W; W = new TokenWriter();
            try { WriteResult(names, rows, browse, cols); outer.Bytes(W.Ms.ToArray()); }
            finally { W = outer; }
        }

        void WriteResult(string[] names, List<object[]> rows, (string Table, string Column, bool Key, bool Identity)[] browse, TdsCol[] cols)
        {
            W.Byte(0x81); W.UShort((ushort)cols.Length);
            for (int i = 0; i < cols.Length; i++)
            {
                bool ident = browse != null && browse[i].Identity;
                W.Int(0); W.UShort((ushort)(ident ? 0x0010 : 0x0009)); cols[i].WriteTypeInfo(W); W.BVarChar(cols[i].Name);
            }
            if (browse != null)
            {
                var tables = browse.Where(b => b.Table != null).Select(b => b.Table).Distinct(StringComparer.OrdinalIgnoreCase).ToList();
                W.Sized(0xA4, () => { foreach (var t in tables) { W.Byte(1); W.UsVarChar(t); } });
                W.Sized(0xA5, () =>
                {
                    for (int i = 0; i < browse.Length; i++)
                    {
                        var b = browse[i];
                        bool other = b.Column != null && !string.Equals(b.Column, names[i], StringComparison.Ordinal);
                        W.Byte((byte)(i + 1));
                        W.Byte((byte)(b.Table == null ? 0 : tables.FindIndex(t => string.Equals(t, b.Table, StringComparison.OrdinalIgnoreCase)) + 1));
                        W.Byte((byte)((b.Table == null ? 0x04 : 0) | (b.Key ? 0x08 : 0) | (other ? 0x20 : 0)));
                        if (other) W.BVarChar(b.Column);
                    }
                });
            }
            foreach (var row in rows)
            {
                W.Byte(0xD1);
                for (int i = 0; i < cols.Length; i++) cols[i].WriteValue(W, row[i]);
            }
        }
    }
}
