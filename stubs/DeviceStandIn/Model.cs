// Device stand-in: the base of every controller model. A model answers each command line at once from its own state.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace DeviceStandIn
{
    public abstract class Model
    {
        /// <summary>Names the model answers to on the command line (the class name always counts too).</summary>
        public virtual IEnumerable<string> Aliases => Enumerable.Empty<string>();

        /// <summary>What ends each reply.</summary>
        public virtual string Terminator => "\r\n";

        /// <summary>The reply to one command line (without its CR/LF), or null for none. port is the TCP port it came in on.</summary>
        public abstract string Handle(string line, int port);

        /// <summary>Serves one connection: by default, lines ended by CR, LF or both, each answered by Handle; a download
        /// block's 0x1A ends its line too, and stays in it.</summary>
        public virtual void Serve(Stream stream, int port)
        {
            var line = new StringBuilder();
            var buf = new byte[4096];
            int n;
            while ((n = stream.Read(buf, 0, buf.Length)) > 0)
            {
                foreach (char c in Program.Wire.GetString(buf, 0, n))
                {
                    if (c == '\x1A') line.Append(c);
                    else if (c != '\r' && c != '\n') { line.Append(c); continue; }
                    if (line.Length == 0) continue;
                    string reply;
                    lock (this) reply = Handle(line.ToString(), port);
                    line.Clear();
                    if (reply == null) continue;
                    var bytes = Program.Wire.GetBytes(reply + Terminator);
                    stream.Write(bytes, 0, bytes.Length);
                    stream.Flush();
                }
            }
        }

        public static IEnumerable<string> Names() =>
            typeof(Model).Assembly.GetTypes().Where(t => t.IsSubclassOf(typeof(Model)) && !t.IsAbstract).Select(t => t.Name);

        public static Model Create(string name)
        {
            foreach (var t in typeof(Model).Assembly.GetTypes().Where(t => t.IsSubclassOf(typeof(Model)) && !t.IsAbstract))
            {
                var m = (Model)Activator.CreateInstance(t);
                if (string.Equals(t.Name, name, StringComparison.OrdinalIgnoreCase) ||
                    m.Aliases.Any(a => string.Equals(a, name, StringComparison.OrdinalIgnoreCase)))
                    return m;
            }
            return null;
        }
    }
}
