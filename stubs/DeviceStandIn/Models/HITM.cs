// Device stand-in: the HIT-M eight-axis controller (RS-232C, USB through the HitUsb stand-in, or LAN) as 002_HITSample drives it.
// Two command dialects, told by ?:Z: memory switch 1 holds it (1 HIT, 0 SHOT), so it changes through a memory switch download.
// HIT: axis fields by slot ("M:+500,,,", "H:,1,,", "S:20,,,", any number of slots up to 8), D:/?:D take a 0-based axis,
//      Q: gives 8 positions, !: 8 busy flags (0 ready), Q:S "00,h1,..,h8", ?:S the 8 divisions, ?:Dn "S,F,R".
// SHOT: axes 1-4, "M:1+P500"/"A:1-P500" staged until G:, Q: gives four 10-wide positions then ACK1,ACK2,ACK3
//      (K/X, K or L at a limit, R ready or B busy), Q:S "00,s1,..,s4", ?:Dn "S..F..R..", ?:Sn the division, S:<axis><division>.
// Status bits: 01 at the - limit, 02 at the + limit (both: no stage fitted, memory switch 138+n-1 = 1), 40 motor free.
// I: gives the inputs, wired back from the outputs O:n (a loop-back plug). F:MU / F:MD move the 171 memory switches.
// Programs 0-9: F:PnU / F:PnD move the lines ("no,pattern,move1..8,speed1..8,output,wait"); P:Pn selects, P:S runs them
// (each drive line moves its axes by the given amounts, at the given speeds), ?:L gives "program,running,line,loops", P:E stops.
// A second TCP port 9999 plays the LAN adapter's set-up menu; port 23 its telnet set-up (password RAS).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace DeviceStandIn.Models
{
    public class HITM : Model
    {
        const int Axes = 8, MsCount = 171;
        readonly SimAxis[] axes = Enumerable.Range(0, Axes).Select(_ => new SimAxis { MinLimit = -5000000, MaxLimit = 5000000 }).ToArray();
        readonly long[] offset = new long[Axes];          // machine position of each logical zero
        readonly long[,] speed = new long[Axes, 3];       // S, F, R per axis as last set by D:
        readonly int[] divide = Enumerable.Repeat(20, Axes).ToArray();
        readonly long?[] staged = new long?[Axes];        // SHOT: machine targets waiting for G:
        readonly int[] ms = new int[MsCount + 1];         // memory switches 1..171
        int outputs;
        bool lastError;                                   // SHOT ACK1
        readonly List<string>[] programs = Enumerable.Range(0, 10).Select(_ => new List<string>()).ToArray();
        int selected, runLine = -1;
        List<string> download; int downloadNo; StringBuilder msDownload;
        readonly Dictionary<int, string> hostIp = new Dictionary<int, string>();   // IP:n,v
        readonly LanAdapter lan = new LanAdapter();

        public HITM()
        {
            for (int i = 0; i < Axes; i++) { speed[i, 0] = 500; speed[i, 1] = 5000; speed[i, 2] = 200; axes[i].Speed = 5000; }
            ms[1] = 1;
        }

        public override IEnumerable<string> Aliases => new[] { "HIT-M", "HIT", "HITSample" };

        bool Shot => ms[1] == 0;
        int Count => Shot ? 4 : Axes;
        bool Fitted(int a) => ms[138 + a] == 0;
        long Logical(int a) => axes[a].Position - offset[a];
        bool AnyBusy => axes.Any(x => x.Busy);
        int Status(int a) => !Fitted(a) ? 3 : (axes[a].AtMinLimit ? 1 : 0) | (axes[a].AtMaxLimit ? 2 : 0) | (axes[a].Hold ? 0 : 0x40);

        // The axes a slot command names: "+500,,," gives {0: "+500"}.
        static Dictionary<int, string> Slots(string s) =>
            s.Split(',').Select((v, i) => new { v, i }).Where(x => x.v != "").ToDictionary(x => x.i, x => x.v);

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
            if (msDownload != null)
            {
                int end = line.IndexOf('\x1A');
                msDownload.Append(end < 0 ? line : line.Substring(0, end));
                if (end < 0) return null;
                var v = msDownload.ToString().Split(','); msDownload = null;
                if (v.Length != MsCount || v.Any(x => !int.TryParse(x, out _))) return "Memory Switch Data error";
                for (int i = 0; i < MsCount; i++) ms[i + 1] = int.Parse(v[i]);
                return "Memory Switch Data have been stored completely";
            }
            StepProgram();
            string cmd = line.Trim();
            return Common(cmd) ?? (Shot ? ShotCommand(cmd) : HitCommand(cmd)) ?? "NG";
        }

        // Commands both dialects share.
        string Common(string cmd)
        {
            Match m;
            switch (cmd)
            {
                case "?:N": return "HIT-M";
                case "?:V": return "V1.00";
                case "?:Z": return ms[1].ToString();
                case "I:": return outputs.ToString();
                case "L:E": foreach (var x in axes) x.Stop(); runLine = -1; Array.Clear(staged, 0, Axes); return "OK";
                case "P:S":
                    if (programs[selected].Count == 0 || AnyBusy) return "NG";
                    runLine = 0; StartLine(); return "OK";
                case "P:E": runLine = -1; foreach (var x in axes) x.Stop(); return "OK";
                case "?:L":
                    var cur = runLine >= 0 ? programs[selected][runLine].Split(',')[0] : "0";
                    return selected + "," + (runLine >= 0 ? "1" : "0") + "," + cur + ",0";
                case "F:MU": return string.Join(",", ms.Skip(1)) + "\x1A";
                case "F:MD": msDownload = new StringBuilder(); return "Download Memory Switch Data";
            }
            if ((m = Regex.Match(cmd, @"^O:(\d+)$")).Success) { outputs = int.Parse(m.Groups[1].Value) & 15; return "OK"; }
            if ((m = Regex.Match(cmd, @"^IP:([1-4]),(\d{1,3})$")).Success) { hostIp[int.Parse(m.Groups[1].Value)] = m.Groups[2].Value; return "OK"; }
            if ((m = Regex.Match(cmd, @"^P:P(\d)$")).Success) { selected = int.Parse(m.Groups[1].Value); runLine = -1; return "OK"; }
            if ((m = Regex.Match(cmd, @"^F:P(\d)([UD])$")).Success)
            {
                int n = int.Parse(m.Groups[1].Value);
                if (m.Groups[2].Value == "D") { download = new List<string>(); downloadNo = n; return "Download Program Data"; }
                return string.Concat(programs[n].Select(l => l + "\r\n")) + "\x1A";
            }
            return null;
        }

        string HitCommand(string cmd)
        {
            Match m;
            switch (cmd)
            {
                case "Q:": return string.Join(",", Enumerable.Range(0, Axes).Select(a => Logical(a).ToString()));
                case "!:": return string.Join(",", axes.Select(x => x.Busy ? "1" : "0"));
                case "Q:S": return "00," + string.Join(",", Enumerable.Range(0, Axes).Select(a => Status(a).ToString("X")));
                case "?:S": return string.Join(",", divide);
            }
            if ((m = Regex.Match(cmd, @"^\?:D([0-7])$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value);
                return speed[a, 0] + "," + speed[a, 1] + "," + speed[a, 2];
            }
            if ((m = Regex.Match(cmd, @"^D:([0-7]),(\d+),(\d+),(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value);
                if (long.Parse(m.Groups[2].Value) > long.Parse(m.Groups[3].Value)) return "NG";
                for (int k = 0; k < 3; k++) speed[a, k] = long.Parse(m.Groups[k + 2].Value);
                axes[a].Speed = speed[a, 1];
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([MAHRLS]):([^:]*)$")).Success)
            {
                var slots = Slots(m.Groups[2].Value);
                if (slots.Keys.Any(a => a >= Axes)) return "NG";
                string op = m.Groups[1].Value;
                foreach (var kv in slots)
                {
                    int a = kv.Key;
                    if (op != "L" && (!Fitted(a) || axes[a].Busy)) return "NG";
                    if ((op == "M" || op == "A") && !Regex.IsMatch(kv.Value, @"^[+-]?\d+$")) return "NG";
                    if (op == "S" && !int.TryParse(kv.Value, out _)) return "NG";
                }
                foreach (var kv in slots)
                {
                    int a = kv.Key;
                    switch (op)
                    {
                        case "M": axes[a].MoveBy(long.Parse(kv.Value)); break;
                        case "A": axes[a].MoveTo(long.Parse(kv.Value) + offset[a]); break;
                        case "H": offset[a] = 0; axes[a].MoveTo(0); break;
                        case "R": offset[a] = axes[a].Position; break;
                        case "L": axes[a].Stop(); break;
                        case "S": divide[a] = int.Parse(kv.Value); break;
                    }
                }
                return "OK";
            }
            return null;
        }

        string ShotCommand(string cmd)
        {
            string reply = ShotReply(cmd, out bool handled);
            if (handled) lastError = reply == "NG";
            return handled ? reply : null;
        }

        string ShotReply(string cmd, out bool handled)
        {
            Match m;
            handled = true;
            switch (cmd)
            {
                case "Q:":
                    string ack2 = axes.Take(4).Any(x => x.AtMaxLimit || x.AtMinLimit) ? "L" : "K";
                    return string.Join(",", Enumerable.Range(0, 4).Select(a => Position10(Logical(a))))
                           + "," + (lastError ? "X" : "K") + "," + ack2 + "," + (AnyBusy || runLine >= 0 ? "B" : "R");
                case "Q:S": return "00," + string.Join(",", Enumerable.Range(0, 4).Select(a => Status(a).ToString("X")));
                case "!:": return string.Join(",", axes.Select(x => x.Busy ? "1" : "0"));
                case "G:":
                    if (staged.All(s => s == null)) return "NG";
                    for (int a = 0; a < 4; a++) if (staged[a] != null) { axes[a].MoveTo(staged[a].Value); staged[a] = null; }
                    return "OK";
            }
            if ((m = Regex.Match(cmd, @"^\?:D([1-4])$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value) - 1;
                return "S" + speed[a, 0] + "F" + speed[a, 1] + "R" + speed[a, 2];
            }
            if ((m = Regex.Match(cmd, @"^\?:S([1-4])$")).Success) return divide[int.Parse(m.Groups[1].Value) - 1].ToString();
            if ((m = Regex.Match(cmd, @"^D:([1-4])S(\d+)F(\d+)R(\d+)")).Success)
            {
                int a = int.Parse(m.Groups[1].Value) - 1;
                if (long.Parse(m.Groups[2].Value) > long.Parse(m.Groups[3].Value)) return "NG";
                for (int k = 0; k < 3; k++) speed[a, k] = long.Parse(m.Groups[k + 2].Value);
                axes[a].Speed = speed[a, 1];
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^S:([1-4])(\d+)$")).Success) { divide[int.Parse(m.Groups[1].Value) - 1] = int.Parse(m.Groups[2].Value); return "OK"; }
            if ((m = Regex.Match(cmd, @"^([MA]):([1-4])([+-])P(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[2].Value) - 1;
                long v = long.Parse(m.Groups[4].Value) * (m.Groups[3].Value == "-" ? -1 : 1);
                if (axes[a].Busy || !Fitted(a)) return "NG";
                staged[a] = m.Groups[1].Value == "M" ? axes[a].Position + v : v + offset[a];
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([HRL]):([1-4W])$")).Success)
            {
                foreach (int a in AxesOf(m.Groups[2].Value))
                {
                    switch (m.Groups[1].Value)
                    {
                        case "H": if (axes[a].Busy || !Fitted(a)) return "NG"; offset[a] = 0; axes[a].MoveTo(0); break;
                        case "R": if (axes[a].Busy) return "NG"; offset[a] = axes[a].Position; break;
                        case "L": axes[a].Stop(); staged[a] = null; break;
                    }
                }
                return "OK";
            }
            handled = false;
            return null;
        }

        static string Position10(long v) => (v < 0 ? "-" : " ") + Math.Abs(v).ToString().PadLeft(9);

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
            if (!"AMHKE?C".Contains(op) || op == "") return;
            for (int a = 0; a < Axes; a++)
            {
                if (f.Length <= a + 2 || !long.TryParse(f[a + 2], out long v) || !Fitted(a)) continue;
                if (f.Length > a + 10 && long.TryParse(f[a + 10], out long sp) && sp > 0) axes[a].Speed = sp;
                axes[a].MoveBy(v);
            }
            if (f.Length > 18 && int.TryParse(f[18], out int o)) outputs = o & 15;
        }

        public override void Serve(Stream stream, int port)
        {
            if (!lan.Serve(stream, port)) base.Serve(stream, port);
        }
    }
}
