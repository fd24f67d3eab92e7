// Stand-in for SQL Server for this project's runs and tests: a small SQL Server replacement that
// listens on a loopback port, speaks TDS 7.4 to System.Data.SqlClient and keeps its data in SQLite.
// Usage: SqlServerStandIn [--port 14330] [--db /tmp/pos.db] [--init Schema.sql]
//   --init runs a T-SQL script (GO-separated batches) before listening; with --exit it stops after it.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace SqlServerStandIn
{
    static class Program
    {
        static int Main(string[] args)
        {
            int port = 14330; string path = Path.Combine(Path.GetTempPath(), "pos-standin.db"); string init = null; bool exit = false;
            for (int i = 0; i < args.Length; i++)
                switch (args[i])
                {
                    case "--port": port = int.Parse(args[++i]); break;
                    case "--db": path = args[++i]; break;
                    case "--init": init = args[++i]; break;
                    case "--exit": exit = true; break;
                    default: Console.Error.WriteLine("unknown argument " + args[i]); return 2;
                }
            var db = new Db(path);
            if (init != null)
            {
                var s = new Session(db, null);
                try { lock (db.Lock) s.RunBatchText(File.ReadAllText(init), new Scope(), false); }
                catch (TsqlError e) { Console.Error.WriteLine("stand-in: " + init + ": " + e.Message); return 1; }
                Console.WriteLine("stand-in: ran " + init);
            }
            if (exit) { db.Exec("PRAGMA wal_checkpoint(TRUNCATE)"); db.Conn.Close(); return 0; }
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("stand-in: SQL Server stand-in on 127.0.0.1," + port + " with " + path);
            while (true)
            {
                var sock = listener.AcceptSocket();
                sock.NoDelay = true;
                new Thread(() => new Session(db, sock).Run()) { IsBackground = true }.Start();
            }
        }
    }
}
