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
        readonly LanAdapter lan = new LanAdapter();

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
            if (!lan.Serve(stream, port)) base.Serve(stream, port);
        }
    }
}
