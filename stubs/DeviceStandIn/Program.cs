// Device stand-in: plays one motion-stage controller model (chosen by --model) on TCP 127.0.0.1 and,
// through socat, on a serial pty link, because no controller is attached to this machine.
//   DeviceStandIn --model NAME [--tcp PORT]... [--serial LINK]...
// --tcp 0 takes a free port; every port listened on is printed as "LISTEN <port>".
// --serial LINK makes a pty named LINK (e.g. bin/COM1) joined to the first TCP port.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace DeviceStandIn
{
    public static class Program
    {
        public static readonly Encoding Wire = Encoding.GetEncoding(28591);

        public static int Main(string[] args)
        {
            string modelName = null;
            var ports = new List<int>();
            var links = new List<string>();
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--model": modelName = args[i + 1]; break;
                    case "--tcp": ports.Add(int.Parse(args[i + 1])); break;
                    case "--serial": links.Add(args[i + 1]); break;
                }
            }
            var model = Model.Create(modelName);
            if (model == null)
            {
                Console.Error.WriteLine("unknown model: " + modelName + "; models: " + string.Join(", ", Model.Names()));
                return 2;
            }
            if (ports.Count == 0) ports.Add(0);
            var listeners = ports.Select(p => { var l = new TcpListener(IPAddress.Loopback, p); l.Start(); return l; }).ToList();
            foreach (var l in listeners)
            {
                int port = ((IPEndPoint)l.LocalEndpoint).Port;
                Console.WriteLine("LISTEN " + port);
                new Thread(() => Accept(l, model, port)) { IsBackground = true }.Start();
            }
            var socats = links.Select(link => Process.Start(new ProcessStartInfo("socat",
                "pty,raw,echo=0,link=" + link + " tcp:127.0.0.1:" + ((IPEndPoint)listeners[0].LocalEndpoint).Port)
                { UseShellExecute = false })).ToList();
            foreach (var link in links)
                for (int n = 0; n < 50 && !File.Exists(link); n++) Thread.Sleep(20);
            foreach (var link in links) Console.WriteLine("SERIAL " + link);
            Console.Out.Flush();
            // Runs until its input closes (the test or shell that started it ends) or it is killed.
            try { while (Console.In.ReadLine() != null) { } } catch (IOException) { }
            foreach (var s in socats) { try { s.Kill(); } catch (Exception) { } }
            return 0;
        }

        static void Accept(TcpListener listener, Model model, int port)
        {
            while (true)
            {
                var client = listener.AcceptTcpClient();
                client.NoDelay = true;
                new Thread(() =>
                {
                    using (client)
                    {
                        try { model.Serve(client.GetStream(), port); }
                        catch (IOException) { }
                        catch (ObjectDisposedException) { }
                    }
                }) { IsBackground = true }.Start();
            }
        }
    }
}
