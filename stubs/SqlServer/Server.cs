// Stand-in for Microsoft SQL Server: listens on 127.0.0.1 (port from the command line) and answers
// System.Data.SqlClient over TDS, storing in SQLite (see Engine.cs).
//   mono SqlServer.exe PORT DBFILE [SCHEMADIR]
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace SqlServerStandIn
{
    public sealed class Server
    {
        private readonly TcpListener listener;
        private readonly Engine engine;
        private readonly List<Session> sessions = new List<Session>();
        private volatile bool stopped;
        private int nextSpid = 51;

        public int Port { get { return ((IPEndPoint)listener.LocalEndpoint).Port; } }

        private Server(int port, Engine engine)
        {
            this.engine = engine;
            // Binds to the loopback address only, so only local clients can connect, whereas SQL
            // Server can be set to accept TCP connections from other machines.
            listener = new TcpListener(IPAddress.Loopback, port);
        }

        /// <summary>Starts the stand-in in this process (port 0 picks a free one, see <see cref="Port"/>).</summary>
        public static Server Start(int port, string dbFile, string schemaDir)
        {
            var server = new Server(port, new Engine(dbFile, schemaDir));
            server.listener.Start();
            var t = new Thread(server.AcceptLoop) { IsBackground = true, Name = "SqlServer stand-in" };
            t.Start();
            return server;
        }

        public void Stop()
        {
            stopped = true;
            try { listener.Stop(); } catch { }
            lock (sessions) foreach (var s in sessions.ToArray()) s.Close();
            engine.Dispose();
        }

        private void AcceptLoop()
        {
            while (!stopped)
            {
                TcpClient client;
                try { client = listener.AcceptTcpClient(); }
                catch { if (stopped) return; continue; }
                var s = new Session(client, engine, Interlocked.Increment(ref nextSpid));
                lock (sessions) sessions.Add(s);
                var t = new Thread(() => { s.Run(); lock (sessions) sessions.Remove(s); }) { IsBackground = true };
                t.Start();
            }
        }

        public static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("usage: SqlServer.exe PORT DBFILE [SCHEMADIR]");
                return 2;
            }
            string schemaDir = args.Length > 2 ? args[2] : DefaultSchemaDir();
            var server = Start(int.Parse(args[0]), args[1], schemaDir);
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," + server.Port + " (" + args[1] + ")");
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }

        /// <summary>The repository's db/ folder, found upwards from the program's folder.</summary>
        public static string DefaultSchemaDir()
        {
            var dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (dir != null)
            {
                var db = Path.Combine(dir.FullName, "db");
                if (Directory.Exists(db) && (File.Exists(Path.Combine(dir.FullName, "SPM.sln")) || File.Exists(Path.Combine(dir.FullName, "Directory.Build.props")))) return db;
                dir = dir.Parent;
            }
            return Path.Combine(Directory.GetCurrentDirectory(), "db");
        }
    }

    /// <summary>One client connection: TDS packets in, token streams out.</summary>
    internal sealed class Session : IResultSink
    {
        private const byte PktBatch = 1, PktRpc = 3, PktReply = 4, PktAttention = 6, PktLogin7 = 16, PktPreLogin = 18, PktTm = 14;
        private readonly TcpClient client;
        private readonly NetworkStream stream;
        private readonly Engine engine;
        public readonly int Spid;
        private int packetSize = 4096;
        private TdsWriter w;
        private bool inRpc;
        public readonly SessionState State = new SessionState();

        public Session(TcpClient client, Engine engine, int spid)
        {
            this.client = client; this.engine = engine; Spid = spid;
            client.NoDelay = true;
            stream = client.GetStream();
        }

        public void Close() { try { client.Close(); } catch { } }

        public void Run()
        {
            try
            {
                while (true)
                {
                    byte type, status;
                    var msg = ReadMessage(out type, out status);
                    if (msg == null) break;
                    if ((status & 0x18) != 0) engine.Reset(State, (status & 0x08) != 0);
                    w = new TdsWriter();
                    switch (type)
                    {
                        case PktPreLogin: PreLogin(); break;
                        case PktLogin7: Login(msg); break;
                        case PktBatch: Batch(msg); break;
                        case PktRpc: Rpc(msg); break;
                        case PktTm: Transaction(msg); break;
                        case PktAttention: w.Done(0xFD, TdsWriter.DoneAttn, 0, 0); break;
                        default: w.Error(4002, 16, "Unsupported TDS packet type " + type); w.Done(0xFD, TdsWriter.DoneError, 0, 0); break;
                    }
                    Send(PktReply, w.ToArray());
                }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
            catch (SocketException) { }
            catch (Exception e) { Console.Error.WriteLine("SqlServer stand-in: session " + Spid + ": " + e); }
            finally
            {
                engine.Reset(State, true);
                Close();
            }
        }

        private byte[] ReadMessage(out byte type, out byte status)
        {
            var body = new MemoryStream();
            type = 0; status = 0;
            var header = new byte[8];
            bool first = true;
            while (true)
            {
                if (!ReadFull(header, 8)) return null;
                int len = (header[2] << 8) | header[3];
                var data = new byte[len - 8];
                if (!ReadFull(data, data.Length)) return null;
                if (first) { type = header[0]; status = header[1]; first = false; }
                body.Write(data, 0, data.Length);
                if ((header[1] & 0x01) != 0) return body.ToArray();
            }
        }

        private bool ReadFull(byte[] b, int n)
        {
            int off = 0;
            while (off < n)
            {
                int r = stream.Read(b, off, n - off);
                if (r <= 0) return false;
                off += r;
            }
            return true;
        }

        private void Send(byte type, byte[] data)
        {
            int max = packetSize - 8, off = 0;
            byte id = 1;
            do
            {
                int n = Math.Min(max, data.Length - off);
                var pkt = new byte[n + 8];
                pkt[0] = type;
                pkt[1] = (byte)(off + n >= data.Length ? 1 : 0);
                pkt[2] = (byte)((n + 8) >> 8); pkt[3] = (byte)(n + 8);
                pkt[4] = (byte)(Spid >> 8); pkt[5] = (byte)Spid;
                pkt[6] = id++;
                Array.Copy(data, off, pkt, 8, n);
                stream.Write(pkt, 0, pkt.Length);
                off += n;
            } while (off < data.Length);
        }

        private void PreLogin()
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS (off)
            var opts = new List<KeyValuePair<byte, byte[]>>
            {
                new KeyValuePair<byte, byte[]>(0, new byte[] { 11, 0, 0x0B, 0xB8, 0, 0 }),
                new KeyValuePair<byte, byte[]>(1, new byte[] { 2 }),
                new KeyValuePair<byte, byte[]>(2, new byte[] { 0 }),
                new KeyValuePair<byte, byte[]>(3, new byte[0]),
                new KeyValuePair<byte, byte[]>(4, new byte[] { 0 }),
            };
            int offset = opts.Count * 5 + 1;
            foreach (var o in opts)
            {
                w.Byte(o.Key); w.Byte((byte)(offset >> 8)); w.Byte((byte)offset);
                w.Byte((byte)(o.Value.Length >> 8)); w.Byte((byte)o.Value.Length);
                offset += o.Value.Length;
            }
            w.Byte(0xFF);
            foreach (var o in opts) w.Bytes(o.Value);
        }

        /// <summary>
        /// The login name and password in the LOGIN7 message are never read and every login is
        /// acknowledged, unlike SQL Server, which checks the credentials and fails a bad login with
        /// error 18456.
        /// </summary>
        private void Login(byte[] msg)
        {
            var r = new TdsReader(msg);
            r.Pos = 4; r.Int();
            int requested = r.Int();
            Func<int, string> field = at => { r.Pos = at; int ib = r.UShort(); int cch = r.UShort(); return r.UnicodeAt(ib, cch); };
            string database = field(68);
            if (string.IsNullOrEmpty(database)) database = "master";
            State.Database = database;
            w.EnvChange(1, database, "master");
            w.Info(5701, "Changed database context to '" + database + "'.");
            w.EnvChangeBytes(7, TdsWriter.Collation, new byte[0]);
            w.EnvChange(2, "us_english", "");
            w.Info(5703, "Changed language setting to us_english.");
            w.LoginAck();
            if (requested >= 512 && requested <= 32767) packetSize = requested;
            w.EnvChange(4, packetSize.ToString(), "4096");
            w.Done(0xFD, 0, 0, 0);
        }

        private void Batch(byte[] msg)
        {
            var r = new TdsReader(msg);
            r.SkipAllHeaders();
            string sql = r.Rest();
            inRpc = false;
            bool ok = Run(() => engine.ExecuteBatch(State, this, sql, null));
            w.Done(0xFD, ok ? 0 : TdsWriter.DoneError, 0, 0);
        }

        private bool Run(Action a)
        {
            try { a(); return true; }
            catch (SqlError e) { w.Error(e.Number, e.Class, e.Message); return false; }
            catch (Exception e) { w.Error(50000, 16, e.Message); return false; }
        }

        private sealed class RpcParam { public string Name; public byte Status; public object Value; public ColKind Kind; public byte Scale; }

        private void Rpc(byte[] msg)
        {
            var r = new TdsReader(msg);
            r.SkipAllHeaders();
            inRpc = true;
            while (!r.Eof)
            {
                int nameLen = r.UShort();
                string proc; int procId = 0;
                if (nameLen == 0xFFFF) { procId = r.UShort(); proc = null; }
                else proc = r.Unicode(nameLen);
                r.UShort();
                var ps = new List<RpcParam>();
                while (!r.Eof && r.Peek() != 0x80 && r.Peek() != 0xFF && r.Peek() != 0xFE)
                {
                    var p = new RpcParam { Name = r.BVarChar(), Status = r.Byte() };
                    p.Value = r.TypedValue();
                    p.Kind = r.LastKind; p.Scale = r.LastScale;
                    ps.Add(p);
                }
                RunRpc(proc, procId, ps);
                if (!r.Eof) r.Byte();
            }
        }

        private void RunRpc(string proc, int procId, List<RpcParam> ps)
        {
            int returnStatus = 0;
            var vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            List<RpcParam> outputs = new List<RpcParam>();
            bool ok = Run(() =>
            {
                // Of the numbered system procedures, only id 10 (sp_executesql) is handled and
                // every other id fails with error 2812, while SQL Server also runs the other ids,
                // such as sp_prepare and sp_execute.
                if (procId == 10 || (proc != null && proc.TrimStart('[').StartsWith("sp_executesql", StringComparison.OrdinalIgnoreCase)))
                {
                    string sql = ps.Count > 0 ? Convert.ToString(ps[0].Value) : "";
                    for (int i = 2; i < ps.Count; i++)
                    {
                        vars[ps[i].Name] = ps[i].Value;
                        if ((ps[i].Status & 1) != 0) outputs.Add(ps[i]);
                    }
                    engine.ExecuteBatch(State, this, sql, vars);
                }
                else if (procId != 0)
                    throw new SqlError(2812, "Could not find stored procedure id " + procId + ".");
                else
                {
                    var args = new List<KeyValuePair<string, object>>();
                    foreach (var p in ps)
                    {
                        args.Add(new KeyValuePair<string, object>(p.Name, p.Value));
                        if ((p.Status & 1) != 0) outputs.Add(p);
                    }
                    returnStatus = engine.ExecuteProcedure(State, this, proc, args, vars);
                }
            });
            if (ok)
            {
                w.ReturnStatus(returnStatus);
                int ordinal = 0;
                foreach (var p in outputs)
                {
                    object v; vars.TryGetValue(p.Name, out v);
                    w.ReturnValue(ordinal++, p.Name, p.Kind, p.Scale, Types.ToSqlite(v));
                }
            }
            w.Done(0xFE, ok ? 0 : TdsWriter.DoneError, 0, 0);
        }

        private void Transaction(byte[] msg)
        {
            var r = new TdsReader(msg);
            r.SkipAllHeaders();
            int request = r.UShort();
            bool ok = Run(() =>
            {
                switch (request)
                {
                    case 5: engine.BeginTransaction(State, this); break;
                    case 7: engine.CommitTransaction(State, this); break;
                    case 8:
                        {
                            string name = r.Eof ? "" : r.BVarChar();
                            engine.RollbackTransaction(State, this, name);
                            break;
                        }
                    case 9: engine.SaveTransaction(State, r.Eof ? "" : r.BVarChar()); break;
                    // Only begin, commit, rollback and save requests are handled, so the
                    // distributed-transaction requests that SQL Server accepts, such as getting
                    // the DTC address or enlisting in a transaction, fail here with error 4002.
                    default: throw new SqlError(4002, "Unsupported transaction manager request " + request + ".");
                }
            });
            w.Done(0xFD, ok ? 0 : TdsWriter.DoneError, 0, 0);
        }

        // IResultSink: what a statement sends back
        public void Rows(IList<ResultColumn> cols, IList<object[]> rows)
        {
            w.ColMetadata(cols);
            foreach (var row in rows) w.Row(cols, row);
            // The row count flag is set even when State.NoCount is on, unlike Count below and
            // unlike SQL Server, which leaves the count out of a SELECT's DONE token under SET
            // NOCOUNT ON.
            w.Done(inRpc ? (byte)0xFF : (byte)0xFD, TdsWriter.DoneMore | TdsWriter.DoneCount, 0xC1, rows.Count);
        }

        public void Count(int curCmd, long rows)
        {
            int status = TdsWriter.DoneMore | (State.NoCount ? 0 : TdsWriter.DoneCount);
            w.Done(inRpc ? (byte)0xFF : (byte)0xFD, status, curCmd, rows);
        }

        public void Print(string message) { w.Info(0, message); }

        public void TransactionBegun(long descriptor)
        {
            w.EnvChangeBytes(8, BitConverter.GetBytes(descriptor), new byte[0]);
        }

        public void TransactionEnded(long descriptor, bool committed)
        {
            w.EnvChangeBytes(committed ? (byte)9 : (byte)10, new byte[0], BitConverter.GetBytes(descriptor));
        }
    }

    internal interface IResultSink
    {
        void Rows(IList<ResultColumn> cols, IList<object[]> rows);
        void Count(int curCmd, long rows);
        void Print(string message);
        void TransactionBegun(long descriptor);
        void TransactionEnded(long descriptor, bool committed);
    }
}
