// Stand-in for a network video recorder (the device), for development and tests: serves the
// cameras named on its command line to the LiveX control stand-in (stubs/LiveXControl).
// Usage: Recorder.exe [--port 6100] [--user U] [--password P] [--max-users N] [--time-limit SECONDS] Cam1 Cam2 ...
// Stdin: "motion" sends a motion notice to every logged-in client, "close" drops every client.
// Protocol: tab-separated text lines on 127.0.0.1.
//   client:   LOGIN user password cam (0 or out of range: 1) | CAM n | PTZ command cam [arg] | TIME | (closes the socket to leave)
//   recorder: OK secondsLeft name1 name2 ... | FAIL | BUSY maxUsers | CAMOK n | CAMERR n | LEFT seconds | MOTION
//   (cameras are one-based; secondsLeft is -255 without a time limit)
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

class Client
{
    public TcpClient Tcp;
    public StreamWriter Out;
    public string User;
    public DateTime Until;
    public Timer Limit;
}

static class Recorder
{
    static int port = 6100, maxUsers, timeLimit;
    static string user = "admin", password = "";
    static readonly List<string> cams = new List<string>();
    static readonly List<Client> clients = new List<Client>();

    static void Main(string[] args)
    {
        for (int i = 0; i < args.Length; i++)
            switch (args[i])
            {
                case "--port": port = int.Parse(args[++i]); break;
                case "--user": user = args[++i]; break;
                case "--password": password = args[++i]; break;
                case "--max-users": maxUsers = int.Parse(args[++i]); break;
                case "--time-limit": timeLimit = int.Parse(args[++i]); break;
                default: cams.Add(args[i]); break;
            }
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Log("listening on 127.0.0.1:" + port);
        new Thread(() => { while (true) { var t = listener.AcceptTcpClient(); new Thread(() => Serve(t)) { IsBackground = true }.Start(); } }) { IsBackground = true }.Start();
        string line;
        while ((line = Console.ReadLine()) != null)
        {
            Client[] all;
            lock (clients) all = clients.ToArray();
            if (line.Trim() == "motion") { all = all.Where(c => c.User != null).ToArray(); foreach (var c in all) Send(c, "MOTION"); Log("motion sent to " + all.Length + " client(s)"); }
            else if (line.Trim() == "close") { Log("closing " + all.Length + " client(s)"); foreach (var c in all) Drop(c); }
        }
        Thread.Sleep(Timeout.Infinite);
    }

    static void Log(string s) { lock (cams) { Console.WriteLine(s); Console.Out.Flush(); } }

    static void Send(Client c, string s) { try { lock (c) c.Out.WriteLine(s); } catch (Exception) { } }

    static void Drop(Client c) { try { c.Tcp.Client.Shutdown(SocketShutdown.Both); } catch (Exception) { } c.Tcp.Close(); }

    static void Serve(TcpClient t)
    {
        var c = new Client { Tcp = t };
        var enc = new UTF8Encoding(false);
        try
        {
            var reader = new StreamReader(t.GetStream(), enc);
            c.Out = new StreamWriter(t.GetStream(), enc) { AutoFlush = true, NewLine = "\n" };
            lock (clients) clients.Add(c);
            string line;
            while ((line = reader.ReadLine()) != null) Handle(c, line.Split('\t'));
        }
        catch (Exception) { }
        lock (clients) clients.Remove(c);
        c.Limit?.Dispose();
        Drop(c);
        Log("disconnect" + (c.User != null ? " user " + c.User : ""));
    }

    static void Handle(Client c, string[] p)
    {
        if (p[0] == "LOGIN" && c.User == null)
        {
            string who = p.Length > 1 ? p[1] : "";
            if (p.Length < 3 || who != user || p[2] != password) { Log("login failed user " + who); Send(c, "FAIL"); Drop(c); return; }
            lock (clients)
                if (maxUsers <= 0 || clients.Count(x => x.User != null) < maxUsers) c.User = who;
            if (c.User == null) { Log("too many users (max " + maxUsers + ") user " + who); Send(c, "BUSY\t" + maxUsers); Drop(c); return; }
            if (timeLimit > 0)
            {
                c.Until = DateTime.Now.AddSeconds(timeLimit);
                c.Limit = new Timer(_ => { Log("time limit reached user " + c.User); Drop(c); }, null, timeLimit * 1000, Timeout.Infinite);
            }
            int cam = p.Length > 3 ? int.Parse(p[3]) : 0;
            if (cam < 1 || cam > cams.Count) cam = 1;
            Log("login ok user " + who + " camera " + cam + (cams.Count > 0 ? " (" + cams[cam - 1] + ")" : ""));
            Send(c, "OK\t" + Left(c) + "\t" + string.Join("\t", cams));
        }
        else if (c.User == null) return;
        else if (p[0] == "CAM")
        {
            int n = int.Parse(p[1]);
            bool ok = n >= 1 && n <= cams.Count;
            Log("camera " + n + (ok ? " (" + cams[n - 1] + ")" : " (none)") + " user " + c.User);
            Send(c, (ok ? "CAMOK\t" : "CAMERR\t") + n);
        }
        else if (p[0] == "PTZ") Log("PTZ " + p[1] + (p.Length > 3 ? " " + p[3] : "") + " camera " + p[2]);
        else if (p[0] == "TIME") Send(c, "LEFT\t" + Left(c));
    }

    static int Left(Client c) => timeLimit > 0 ? Math.Max(0, (int)Math.Ceiling((c.Until - DateTime.Now).TotalSeconds)) : -255;
}
