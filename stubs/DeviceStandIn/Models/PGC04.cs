// Device stand-in: the PGC-04 four-axis controller (RS-232C, its USB virtual COM port, or LAN) as 009_PGC04Sample drives it.
// Two dialects, switched by Z:0 (SHOT) / Z:1 (PGC) and told by ?:Z. SHOT stages M:/A: until G:, PGC starts them at once.
// Q: gives four 10-wide logical positions, then ACK1 (K), ACK2 (K, L at a limit), ACK3 (R ready / B busy);
// Q:S gives "00,s1,..,s4" (hex, 1 = at -limit, 2 = at +limit); !: gives "r1,..,r4" (0 ready, 1 busy); ?:Dn the speed
// (SHOT "S..F..R..", PGC "s/100,f/100,r"); I: the inputs, wired back from the outputs O:n (a loop-back plug).
// Programs 0-9: F:PnU uploads the stored lines + 0x1A, F:PnD takes lines until 0x1A; P:Pn selects, P:S runs the lines
// (A absolute, M relative, H home on the four axis fields), ?:L gives "program,running,line,loops", P:E stops.
// A second TCP port 9999 plays the LAN adapter's set-up menu; port 23 its telnet set-up (password RAS).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace DeviceStandIn.Models
{
    public class PGC04 : Model
    {
        const long Limit = 999999999;                 // fits the 10-wide Q: field with its sign
        readonly SimAxis[] axes = Enumerable.Range(0, 4).Select(_ => new SimAxis { MinLimit = -Limit, MaxLimit = Limit }).ToArray();
        readonly long[] offset = new long[4];         // machine position of each logical zero
        readonly long[,] speed = new long[4, 3];      // S, F, R per axis as last set by D:
        readonly long?[] staged = new long?[4];       // SHOT: machine targets waiting for G:
        int mode;                                      // 0 SHOT, 1 PGC
        int outputs;
        readonly List<string>[] programs = Enumerable.Range(0, 10).Select(_ => new List<string>()).ToArray();
        int selected, runLine = -1;                    // runLine: index of the running line, -1 when stopped
        List<string> download; int downloadNo;
        // LAN adapter network settings (set-up menu on 9999 / telnet on 23)
        string ip = "192.168.0.1", gateway = "0.0.0.0", maskBits = "8", port = "9004";
        readonly Dictionary<string, string> telnetSet = new Dictionary<string, string>();

        public PGC04()
        {
            for (int i = 0; i < 4; i++) { speed[i, 0] = 500; speed[i, 1] = 5000; speed[i, 2] = 200; axes[i].Speed = 5000; }
        }

        public override IEnumerable<string> Aliases => new[] { "PGC-04", "PGC-04-U", "PGC04Sample" };

        long Logical(int a) => axes[a].Position - offset[a];
        bool AnyBusy => axes.Any(x => x.Busy);

        static IEnumerable<int> AxesOf(string spec) => spec == "W" ? Enumerable.Range(0, 4) : new[] { int.Parse(spec) - 1 };

        public override string Handle(string line, int port)
        {
            if (download != null)
            {
                int end = line.IndexOf('\x1A');
                if (end < 0) { download.Add(line); return null; }
                if (end > 0) download.Add(line.Substring(0, end));
                programs[downloadNo] = download; download = null;
                return "Program Data have been stored completely";
            }
            StepProgram();
            string cmd = line.Trim();
            Match m;
            switch (cmd)
            {
                case "?:N": return "PGC-04";
                case "?:V": return "V1.00";
                case "?:Z": return mode.ToString();
                case "Z:0": case "Z:1": mode = cmd[2] - '0'; return "OK";
                case "Q:":
                    string ack2 = axes.Any(x => x.AtMaxLimit || x.AtMinLimit) ? "L" : "K";
                    return string.Join(",", Enumerable.Range(0, 4).Select(a => Logical(a).ToString().PadLeft(10)))
                           + ",K," + ack2 + "," + (AnyBusy || runLine >= 0 ? "B" : "R");
                case "Q:S":
                    return "00," + string.Join(",", axes.Select(x => ((x.AtMinLimit ? 1 : 0) | (x.AtMaxLimit ? 2 : 0)).ToString("X")));
                case "!:": return string.Join(",", axes.Select(x => x.Busy ? "1" : "0"));
                case "I:": return outputs.ToString();
                case "G:":
                    if (mode != 0 || staged.All(s => s == null)) return "NG";
                    for (int a = 0; a < 4; a++) if (staged[a] != null) { axes[a].MoveTo(staged[a].Value); staged[a] = null; }
                    return "OK";
                case "L:E": foreach (var x in axes) x.Stop(); runLine = -1; return "OK";
                case "P:S":
                    if (programs[selected].Count == 0 || AnyBusy) return "NG";
                    runLine = 0; StartLine(); return "OK";
                case "P:E": runLine = -1; foreach (var x in axes) x.Stop(); return "OK";
                case "?:L":
                    var cur = runLine >= 0 ? programs[selected][runLine].Split(',')[0] : "0";
                    return selected + "," + (runLine >= 0 ? "1" : "0") + "," + cur + ",0";
            }
            if ((m = Regex.Match(cmd, @"^\?:D([1-4])$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value) - 1;
                return mode == 0 ? "S" + speed[a, 0] + "F" + speed[a, 1] + "R" + speed[a, 2]
                                 : speed[a, 0] / 100 + "," + speed[a, 1] / 100 + "," + speed[a, 2];
            }
            if ((m = Regex.Match(cmd, @"^D:([1-4])S(\d+)F(\d+)R(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value) - 1;
                for (int k = 0; k < 3; k++) speed[a, k] = long.Parse(m.Groups[k + 2].Value);
                if (speed[a, 0] > speed[a, 1]) return "NG";
                axes[a].Speed = speed[a, 1];
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([MA]):([1-4])([+-])P(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[2].Value) - 1;
                long v = long.Parse(m.Groups[4].Value) * (m.Groups[3].Value == "-" ? -1 : 1);
                if (axes[a].Busy) return "NG";
                long target = m.Groups[1].Value == "M" ? axes[a].Position + v : v + offset[a];
                if (mode == 0) staged[a] = target; else axes[a].MoveTo(target);
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([HRLCU]):([1-4W])([01]?)$")).Success)
            {
                foreach (int a in AxesOf(m.Groups[2].Value))
                {
                    switch (m.Groups[1].Value)
                    {
                        case "H": if (axes[a].Busy) return "NG"; offset[a] = 0; axes[a].MoveTo(0); break;
                        case "R": if (axes[a].Busy) return "NG"; offset[a] = axes[a].Position; break;
                        case "L": axes[a].Stop(); break;
                        case "C": axes[a].Hold = m.Groups[3].Value == "1"; break;
                    }
                }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^O:(\d+)$")).Success)
            {
                outputs = int.Parse(m.Groups[1].Value) & 15;
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^P:P(\d)$")).Success) { selected = int.Parse(m.Groups[1].Value); runLine = -1; return "OK"; }
            if ((m = Regex.Match(cmd, @"^F:P(\d)([UD])$")).Success)
            {
                int n = int.Parse(m.Groups[1].Value);
                if (m.Groups[2].Value == "D") { download = new List<string>(); downloadNo = n; return "Download Program Data"; }
                return string.Concat(programs[n].Select(l => l + "\r\n")) + "\x1A";
            }
            return "NG";
        }

        // Runs the selected program one line at a time: the next line starts once every axis has stopped.
        void StepProgram()
        {
            if (runLine < 0 || AnyBusy) return;
            runLine++;
            if (runLine >= programs[selected].Count) { runLine = -1; return; }
            StartLine();
        }

        void StartLine()
        {
            var f = programs[selected][runLine].Split(',');
            string op = f.Length > 1 ? f[1].Trim().ToUpperInvariant() : "";
            if (op == "Y") { runLine = -1; return; }
            for (int a = 0; a < 4; a++)
            {
                if (f.Length <= a + 2 || !double.TryParse(f[a + 2], out double v)) continue;
                long n = (long)Math.Round(v);
                if (op == "A") axes[a].MoveTo(n + offset[a]);
                else if (op == "M") axes[a].MoveBy(n);
                else if (op == "H") { offset[a] = 0; axes[a].MoveTo(0); }
            }
        }

        public override void Serve(Stream stream, int port)
        {
            if (port == 9999) { SetupMenu(stream); return; }
            if (port == 23) { TelnetSetup(stream); return; }
            // Command lines end at CR or LF; a program download also ends at its 0x1A.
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
                    Send(stream, reply + Terminator);
                }
            }
        }

        static void Send(Stream s, string text) { var b = Program.Wire.GetBytes(text); s.Write(b, 0, b.Length); s.Flush(); }

        // Reads one answer: a line ended by CR (LF dropped), or a single character where the menu asks for one.
        static string ReadAnswer(Stream s, bool oneChar)
        {
            var sb = new StringBuilder();
            int b;
            while ((b = s.ReadByte()) >= 0)
            {
                if (b == '\n') continue;
                if (b == '\r') return sb.ToString();
                sb.Append((char)b);
                if (oneChar) return sb.ToString();
            }
            return null;
        }

        string Settings() => "IP addr " + ip + ", gateway " + gateway + ", netmask bits " + maskBits + "\r\nChannel 1 Port " + port + "\r\n";

        // The adapter's set-up menu: Enter shows the settings and menu; 0 server (IP, gateway, netmask), 1 channel 1
        // (baud, interface, flow, port, then further defaults), 8 quit without saving, 9 save and quit.
        void SetupMenu(Stream s)
        {
            Send(s, "*** LAN adapter set-up mode ***\r\nPress Enter for Setup Mode ");
            string a;
            if (ReadAnswer(s, false) == null) return;
            string nIp = ip, nGw = gateway, nMask = maskBits, nPort = port;
            while (true)
            {
                Send(s, "\r\n" + Settings() + "\r\nChange Setup:\r\n 0 Server\r\n 1 Channel 1\r\n 8 Exit without save\r\n 9 Save and exit    Your choice ? ");
                if ((a = ReadAnswer(s, false)) == null) return;
                if (a == "0")
                {
                    var o = new string[4];
                    for (int k = 0; k < 4; k++) { Send(s, k == 0 ? "IP Address : " : "."); if ((o[k] = ReadAnswer(s, false)) == null) return; }
                    nIp = string.Join(".", o);
                    Send(s, "\r\nSet Gateway IP Address (N) ? ");
                    if ((a = ReadAnswer(s, true)) == null) return;
                    if (a.ToUpperInvariant() == "Y")
                    {
                        for (int k = 0; k < 4; k++) { Send(s, k == 0 ? "\r\nGateway IP addr " : "."); if ((o[k] = ReadAnswer(s, false)) == null) return; }
                        nGw = string.Join(".", o);
                    }
                    Send(s, "\r\nNetmask: Number of Bits for Host Part (0=default) (" + nMask + ") ");
                    if ((a = ReadAnswer(s, false)) == null) return;
                    if (a != "") nMask = a;
                    Send(s, "\r\nChange telnet config password (N) ? ");
                    if (ReadAnswer(s, false) == null) return;
                    Send(s, "\r\nChange DHCP device name (N) ? ");
                    if (ReadAnswer(s, false) == null) return;
                }
                else if (a == "1")
                {
                    string[] items = { "Baudrate (38400) ? ", "I/F Mode (4C) ? ", "Flow (00) ? ", "Port No (" + nPort + ") ? ",
                        "ConnectMode (C0) ? ", "Remote IP Address : ", "Remote Port (0) ? ", "DisConnMode (00) ? ",
                        "FlushMode (00) ? ", "DisConnTime (00:00) ? ", "SendChar 1 (00) ? ", "SendChar 2 (00) ? ",
                        "Pack Ctrl (00) ? ", "Idle Time (00) ? " };
                    for (int k = 0; k < items.Length; k++)
                    {
                        Send(s, "\r\n" + items[k]);
                        if ((a = ReadAnswer(s, false)) == null) return;
                        if (k == 3 && a != "") nPort = a;
                    }
                }
                else if (a == "8") { Send(s, "\r\nExiting without save !\r\n"); return; }
                else if (a == "9")
                {
                    lock (this) { ip = nIp; gateway = nGw; maskBits = nMask; port = nPort; }
                    Send(s, "\r\nParameters stored ...\r\n");
                    return;
                }
            }
        }

        // Telnet set-up: option negotiation in three steps, PASSWORD: (RAS), then "name=value" lines each answered OK;
        // "save" stores them.
        void TelnetSetup(Stream s)
        {
            var b = new byte[1024];
            byte[] Bytes(params int[] v) => v.Select(x => (byte)x).ToArray();
            void Out(byte[] x) { s.Write(x, 0, x.Length); s.Flush(); }
            Out(Bytes(0xFF, 0xFD, 0x18, 0xFF, 0xFD, 0x20, 0xFF, 0xFD, 0x23, 0xFF, 0xFD, 0x27));   // DO TTYPE, TSPEED, XDISPLOC, NEW-ENVIRON
            if (s.Read(b, 0, b.Length) <= 0) return;                                                // WILL TTYPE + its name
            Out(Bytes(0xFF, 0xFB, 0x01));                                                           // WILL ECHO
            if (s.Read(b, 0, b.Length) <= 0) return;                                                // DO ECHO
            Send(s, "\r\nPASSWORD:");
            var text = new StringBuilder();
            var pending = new Dictionary<string, string>();
            bool loggedIn = false;
            int n;
            while ((n = s.Read(b, 0, b.Length)) > 0)
            {
                for (int i = 0; i < n; i++)
                {
                    if (b[i] == 0xFF) { i += 2; continue; }                                          // IAC + verb + option
                    if (b[i] == '\n') continue;
                    if (b[i] != '\r') { text.Append((char)b[i]); continue; }
                    string l = text.ToString(); text.Clear();
                    if (!loggedIn)
                    {
                        if (l == "RAS") { loggedIn = true; Send(s, "\r\n\r\nRS232C-LAN set-up\r\n" + Settings() + ">"); }
                        else Send(s, "\r\nPASSWORD:");
                        continue;
                    }
                    int eq = l.IndexOf('=');
                    if (l == "save")
                    {
                        lock (this)
                        {
                            foreach (var kv in pending) telnetSet[kv.Key] = kv.Value;
                            if (pending.TryGetValue("l_ip", out var v)) ip = v;
                            if (pending.TryGetValue("gwip", out v)) gateway = v;
                            if (pending.TryGetValue("mask", out v)) maskBits = v;
                            if (pending.TryGetValue("l_pt", out v)) port = v;
                        }
                        Send(s, "\r\nOK\r\n>");
                    }
                    else if (eq > 0 && Regex.IsMatch(l.Substring(0, eq), @"^(l_ip|mask|gwip|l_pt|ip0[1-8])$"))
                    {
                        pending[l.Substring(0, eq)] = l.Substring(eq + 1);
                        Send(s, "\r\nOK\r\n>");
                    }
                    else Send(s, "\r\nERROR\r\n>");
                }
            }
        }
    }
}
