// Device stand-in: the EVNODOR-103 three-axis controller (RS-232C or LAN) as 008_EvriVio drives it.
// Two dialects, switched by Z:0 (SHOT) / Z:1 (EVNODOR, the default) and told by ?:Z.
// EVNODOR: one comma field per axis, only the addressed axis filled ("M:+1500,,", "H:1,,", "R:,,1", "L:1,,",
// "D:2,S,F,R"); positions and speeds in 10 nm units. Q: gives "p1,p2,p3"; !: "r1,r2,r3" (0 ready, 1 busy);
// Q:S "00,s1,s2,s3" (hex, 01 at -limit, 02 at +limit); ?:Dn "S,F,R" with S and F in um/s.
// SHOT: "M:1+P100"/"A:1-P5" staged until G:, "J:1+" jogs, Q: gives four 10-wide positions then ACK1 K, ACK2 (K, L at
// a limit), ACK3 (R ready / B busy); ?:Dn "S..F..R..".
// I: gives the inputs, wired back from the outputs O:n (a loop-back plug). Programs 0-9: F:PnU uploads the stored lines
// + 0x1A, F:PnD takes lines until 0x1A; P:Pn selects, P:S runs them (A absolute, M relative, H home on fields 3-5,
// Y ends), ?:L gives "program,running,line,loops", P:E stops. 63 memory switches: F:MU sends them + 0x1A, F:MD takes
// comma-separated values until 0x1A.
// The LAN adapter's set-up menu (TCP 9999) and telnet set-up (TCP 23) are the same adapter the PGC-04 stand-in plays.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace DeviceStandIn.Models
{
    public class EVNODOR103 : Model
    {
        const int N = 3;
        const long Limit = 99999999;
        readonly SimAxis[] axes = Enumerable.Range(0, N).Select(_ => new SimAxis { MinLimit = -Limit, MaxLimit = Limit }).ToArray();
        readonly long[] offset = new long[N];          // machine position of each logical zero
        readonly long[,] speed = new long[N, 3];       // S, F, R per axis as last set by D:
        readonly long?[] staged = new long?[N];        // SHOT: machine targets waiting for G:
        readonly int[] jog = new int[N];               // SHOT: jog direction waiting for G:
        int mode = 1;                                   // 0 SHOT, 1 EVNODOR
        int outputs;
        readonly List<string>[] programs = Enumerable.Range(0, 10).Select(_ => new List<string>()).ToArray();
        int selected, runLine = -1;
        List<string> download; int downloadNo;
        StringBuilder memDownload;
        readonly int[] memory = new int[63];
        readonly LanAdapter lanAdapter = new LanAdapter();

        public EVNODOR103()
        {
            for (int i = 0; i < N; i++) { speed[i, 0] = 100000; speed[i, 1] = 1000000; speed[i, 2] = 200; axes[i].Speed = 1000000; }
        }

        public override IEnumerable<string> Aliases => new[] { "EVNODOR-103", "EvriVio" };

        long Logical(int a) => axes[a].Position - offset[a];
        bool AnyBusy => axes.Any(x => x.Busy);
        int Status(int a) => (axes[a].AtMinLimit ? 1 : 0) | (axes[a].AtMaxLimit ? 2 : 0);

        // EVNODOR axis fields "a,b,c": the index of the one filled field and its text.
        static bool OneField(string fields, out int axis, out string value)
        {
            var f = fields.Split(',');
            axis = -1; value = null;
            if (f.Length != N) return false;
            for (int i = 0; i < N; i++)
                if (f[i] != "") { if (axis >= 0) return false; axis = i; value = f[i]; }
            return axis >= 0;
        }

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
            if (memDownload != null)
            {
                int end = line.IndexOf('\x1A');
                memDownload.Append(end < 0 ? line : line.Substring(0, end));
                if (end < 0) return null;
                var v = memDownload.ToString().Split(',');
                memDownload = null;
                if (v.Length != memory.Length || !v.All(x => int.TryParse(x, out _))) return "NG";
                for (int i = 0; i < memory.Length; i++) memory[i] = int.Parse(v[i]);
                return "Memory Switch Data have been stored completely";
            }
            StepProgram();
            string cmd = line.Trim();
            Match m;
            switch (cmd)
            {
                case "?:N": return "EVNODOR-103";
                case "?:V": return "V1.00";
                case "?:Z": return mode.ToString();
                case "Z:0": case "Z:1": mode = cmd[2] - '0'; return "OK";
                case "Q:":
                    if (mode == 1) return string.Join(",", Enumerable.Range(0, N).Select(a => Logical(a).ToString()));
                    string ack2 = axes.Any(x => x.AtMaxLimit || x.AtMinLimit) ? "L" : "K";
                    return string.Join(",", Enumerable.Range(0, N).Select(a => Logical(a).ToString().PadLeft(10))) + ","
                           + "0".PadLeft(10) + ",K," + ack2 + "," + (AnyBusy || runLine >= 0 ? "B" : "R");
                case "Q:S": return "00," + string.Join(",", Enumerable.Range(0, N).Select(a => Status(a).ToString("X2")));
                case "!:": return string.Join(",", axes.Select(x => x.Busy ? "1" : "0"));
                case "I:": return outputs.ToString();
                case "G:":
                    if (mode != 0 || (staged.All(s => s == null) && jog.All(j => j == 0))) return "NG";
                    for (int a = 0; a < N; a++)
                    {
                        if (staged[a] != null) axes[a].MoveTo(staged[a].Value);
                        else if (jog[a] != 0) axes[a].Jog(jog[a]);
                        staged[a] = null; jog[a] = 0;
                    }
                    return "OK";
                case "L:E": foreach (var x in axes) x.Stop(); runLine = -1; return "OK";
                case "P:S":
                    if (programs[selected].Count == 0 || AnyBusy) return "NG";
                    runLine = 0; StartLine(); return "OK";
                case "P:E": runLine = -1; foreach (var x in axes) x.Stop(); return "OK";
                case "?:L":
                    var cur = runLine >= 0 ? programs[selected][runLine].Split(',')[0] : "0";
                    return selected + "," + (runLine >= 0 ? "1" : "0") + "," + cur + ",0";
                case "F:MU": return string.Join(",", memory) + "\x1A";
                case "F:MD": memDownload = new StringBuilder(); return "Download Memory Switch Data";
            }
            if ((m = Regex.Match(cmd, @"^\?:D([1-3])$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value) - 1;
                return mode == 0 ? "S" + speed[a, 0] + "F" + speed[a, 1] + "R" + speed[a, 2]
                                 : speed[a, 0] / 100 + "," + speed[a, 1] / 100 + "," + speed[a, 2];
            }
            if ((m = Regex.Match(cmd, @"^D:([1-3])(?:,(\d+),(\d+),(\d+)|S(\d+)F(\d+)R(\d+))$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value) - 1, g = m.Groups[2].Success ? 2 : 5;
                long s = long.Parse(m.Groups[g].Value), f = long.Parse(m.Groups[g + 1].Value);
                if (s > f || f == 0) return "NG";
                speed[a, 0] = s; speed[a, 1] = f; speed[a, 2] = long.Parse(m.Groups[g + 2].Value);
                axes[a].Speed = f;
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^O:(\d+)$")).Success) { outputs = int.Parse(m.Groups[1].Value) & 15; return "OK"; }
            if ((m = Regex.Match(cmd, @"^P:P(\d)$")).Success) { selected = int.Parse(m.Groups[1].Value); runLine = -1; return "OK"; }
            if ((m = Regex.Match(cmd, @"^F:P(\d)([UD])$")).Success)
            {
                int n = int.Parse(m.Groups[1].Value);
                if (m.Groups[2].Value == "D") { download = new List<string>(); downloadNo = n; return "Download Program Data"; }
                return string.Concat(programs[n].Select(l => l + "\r\n")) + "\x1A";
            }
            return mode == 1 ? Evnodor(cmd) : Shot(cmd);
        }

        // EVNODOR dialect: M (relative), A (absolute), H (origin), R (logical zero), L (stop) on one axis field.
        string Evnodor(string cmd)
        {
            var m = Regex.Match(cmd, @"^([MAHRL]):(.*)$");
            if (!m.Success || !OneField(m.Groups[2].Value, out int a, out string v)) return "NG";
            switch (m.Groups[1].Value)
            {
                case "M":
                case "A":
                    if (!Regex.IsMatch(v, @"^[+-]\d+$") || axes[a].Busy) return "NG";
                    long d = long.Parse(v);
                    axes[a].MoveTo(m.Groups[1].Value == "M" ? axes[a].Position + d : d + offset[a]);
                    return "OK";
                case "H": if (v != "1" || axes[a].Busy) return "NG"; offset[a] = 0; axes[a].MoveTo(0); return "OK";
                case "R": if (v != "1" || axes[a].Busy) return "NG"; offset[a] = axes[a].Position; return "OK";
                default: if (v != "1") return "NG"; axes[a].Stop(); return "OK";
            }
        }

        // SHOT dialect: M/A staged until G:, J jog staged until G:, H/R/L/C/U on one axis or W.
        string Shot(string cmd)
        {
            Match m;
            if ((m = Regex.Match(cmd, @"^([MA]):([1-3])([+-])P(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[2].Value) - 1;
                long v = long.Parse(m.Groups[4].Value) * (m.Groups[3].Value == "-" ? -1 : 1);
                if (axes[a].Busy) return "NG";
                staged[a] = m.Groups[1].Value == "M" ? axes[a].Position + v : v + offset[a];
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^J:([1-3])([+-])$")).Success)
            {
                jog[int.Parse(m.Groups[1].Value) - 1] = m.Groups[2].Value == "-" ? -1 : 1;
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([HRLCU]):([1-3W])([01]?)$")).Success)
            {
                var list = m.Groups[2].Value == "W" ? Enumerable.Range(0, N) : new[] { int.Parse(m.Groups[2].Value) - 1 };
                foreach (int a in list)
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
            string op = f.Length > 1 ? f[1].Trim().ToUpperInvariant() : "Y";
            if (op == "Y" || op == "") { runLine = -1; return; }
            for (int a = 0; a < N; a++)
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
            if (!lanAdapter.Serve(stream, port)) base.Serve(stream, port);
        }
    }
}
