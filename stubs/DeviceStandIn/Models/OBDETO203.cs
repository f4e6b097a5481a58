// Device stand-in: the OBDETO-203 family of three-axis stage controllers as 010_ElvaLor and 011_OBDETOSample drive them.
// OBDETO-203-M2 speaks four command dialects (SHOT, HIT, ESP, G_CODE; FMT:x switches, ?:FMT tells), OBDETO-203 two
// (SHOT, HIT). The model name picks the dialect it starts in: OBDETO-203-M2[-HIT|-ESP|-GCODE], OBDETO-203[-HIT].
// One pulse is one micrometre: unit letters P N U M D I J K G R T V convert to and from pulses.
// State: per-axis counter, limits (+-100 mm), origin, hold/free, speed table (S, F, R; ESP VA, AC), programs
// (SHOT/HIT 1-8 as numbered lines, ESP/G-code 1-100 as raw lines that must be erased before they are written
// again, each run line by line with its moves),
// memory switches (M2: 14 tables, OBDETO-203: 9 tables, with the F:MD / F:MU block transfers; OBDETO-203's interface
// table starts with its IP address, which ?:I1 to ?:I4 read).
// Axis status bits (HIT Q:S, G-code Q:): CW limit 0x80000, CCW limit 0x100000, at the origin 0x1000000; bit 0 only
// when none of these is set.
// A second TCP port 9999 plays the LAN adapter's set-up menu; port 23 its telnet set-up (password RAS).
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace DeviceStandIn.Models
{
    public class OBDETO203 : Model
    {
        protected enum Fmt { SHOT, HIT, ESP, GCODE }
        protected Fmt fmt = Fmt.SHOT;
        protected virtual string Identity => "OBDETO-203";
        protected virtual bool FourDialects => false;
        protected virtual int[] TableSizes => new[] { 9, 10, 9, 34, 9, 40, 18, 21, 9 };

        const long Limit = 100000;                      // +-100 mm
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly Stopwatch Clock = Stopwatch.StartNew();
        readonly SimAxis[] ax = Enumerable.Range(0, 3).Select(_ => new SimAxis { MinLimit = -Limit, MaxLimit = Limit, Speed = 5000 }).ToArray();
        readonly long[] origin = new long[3];           // counter value at the mechanical origin
        readonly bool[] homing = new bool[3];
        readonly int[,] spd = new int[3, 3];            // S, F, R
        readonly double[] va = { 5000, 5000, 5000 }, ac = { 45000, 45000, 45000 };
        readonly List<int> stagedAxes = new List<int>(); readonly List<long> stagedTarget = new List<long>();
        readonly List<int> stagedJog = new List<int>();
        bool gInch;
        // programs
        readonly Dictionary<int, SortedDictionary<int, string>> lined = new Dictionary<int, SortedDictionary<int, string>>();
        readonly Dictionary<int, List<string>> raw = new Dictionary<int, List<string>>();
        int selected = 1, espEdit, gcEdit;
        int running, runIdx, loopStart = -1, loopsLeft; double waitUntil; Fmt runFmt;
        // memory switches
        protected readonly List<string[]> ms = new List<string[]>();
        List<string> msDownload; List<string> prgDownload; int prgDownloadNo;
        // LAN adapter
        readonly LanAdapter lan = new LanAdapter();

        public OBDETO203()
        {
            for (int i = 0; i < 3; i++) { spd[i, 0] = 500; spd[i, 1] = 5000; spd[i, 2] = 200; }
            foreach (int n in TableSizes) ms.Add(Enumerable.Repeat("0", n).ToArray());
            if (!FourDialects) { ms[1][0] = "192"; ms[1][1] = "168"; ms[1][2] = "0"; ms[1][3] = "1"; }
        }

        public override IEnumerable<string> Aliases => new[] { "OBDETO-203" };

        static double Now => Clock.Elapsed.TotalSeconds;
        bool AnyBusy => ax.Any(a => a.Busy);
        static string N(double v) => v.ToString("0.######", Inv);

        static double PerUnit(string u)
        {
            switch (u)
            {
                case "N": return 0.001; case "U": return 1; case "M": return 1000; case "D": return 1000;
                case "I": return 25400; case "J": return 25.4; case "K": return 0.0254; case "G": return 900;
                case "R": return 180000 / Math.PI; case "T": return 180 / Math.PI; case "V": return 0.18 / Math.PI;
                default: return 1;
            }
        }

        void Settle()
        {
            for (int i = 0; i < 3; i++)
                if (homing[i] && !ax[i].Busy) { homing[i] = false; Shift(i, -ax[i].Position); origin[i] = 0; }
            StepProgram();
        }

        // Moves the counter by d without moving the stage (the limits and origin move with it).
        void Shift(int i, long d) { long p = ax[i].Position; ax[i].MinLimit += d; ax[i].MaxLimit += d; origin[i] += d; ax[i].Position = p + d; }
        void Home(int i) { ax[i].MoveTo(origin[i]); homing[i] = true; }
        void Go(int i, long target) { ax[i].Speed = Math.Max(1, Speed(i)); ax[i].MoveTo(target); }
        double Speed(int i) => fmt == Fmt.ESP ? va[i] : spd[i, 1];

        // SHOT axis letters: 1-3 one axis, A 1+2, B 1+3, C 2+3, D or W all.
        static int[] ShotAxes(char c)
        {
            switch (c)
            {
                case '1': return new[] { 0 }; case '2': return new[] { 1 }; case '3': return new[] { 2 };
                case 'A': return new[] { 0, 1 }; case 'B': return new[] { 0, 2 }; case 'C': return new[] { 1, 2 };
                case 'D': case 'W': return new[] { 0, 1, 2 };
            }
            return null;
        }

        // HIT selects axes by "a,b,c" flags (1 = selected).
        static int[] Flags(string s)
        {
            var f = s.Split(',');
            return Enumerable.Range(0, 3).Where(i => i < f.Length && f[i].Trim() == "1").ToArray();
        }

        static readonly Regex Amount = new Regex(@"^([+-])([PNUMDIJKGRTV]?)(\d+(\.\d*)?|\.\d+)$");
        static bool ParseAmount(string s, out long pulses)
        {
            pulses = 0;
            var m = Amount.Match(s);
            if (!m.Success) return false;
            double v = double.Parse(m.Groups[3].Value, Inv) * PerUnit(m.Groups[2].Value);
            pulses = (long)Math.Round(m.Groups[1].Value == "-" ? -v : v);
            return true;
        }

        string Pos(int i, string unit) => (unit == "" ? "" : unit) + N(unit == "" ? ax[i].Position : ax[i].Position / PerUnit(unit));

        int HexStatus(int i)
        {
            int s = 0;
            if (ax[i].AtMaxLimit) s |= 0x80000;
            if (ax[i].AtMinLimit) s |= 0x100000;
            if (ax[i].Position == origin[i] && !ax[i].Busy) s |= 0x1000000;
            return s == 0 ? 1 : s;
        }

        string Srq()
        {
            var lim = Enumerable.Range(0, 3).Where(i => ax[i].AtMaxLimit || ax[i].AtMinLimit).ToArray();
            string code = lim.Length == 0 ? "K" : lim.Length == 1 ? (lim[0] + 1).ToString() :
                lim.SequenceEqual(new[] { 0, 1 }) ? "C" : lim.SequenceEqual(new[] { 0, 2 }) ? "D" : "E";
            return "0," + code + ",0," + string.Join(",", Enumerable.Range(0, 3).Select(i => HexStatus(i).ToString("X")));
        }

        public override string Handle(string line, int port)
        {
            if (msDownload != null) return BlockIn(line, msDownload, true);
            if (prgDownload != null) return BlockIn(line, prgDownload, false);
            Settle();
            string cmd = line.Trim(' ', '\t', '\0');
            if (espEdit > 0)
            {
                if (cmd == "QP") { espEdit = 0; return "0"; }
                if (cmd != "") raw[espEdit].Add(cmd);
                return null;
            }
            if (gcEdit > 0)
            {
                if (cmd == "PG:F") { gcEdit = 0; return "OK"; }
                if (cmd != "") raw[gcEdit].Add(cmd);
                return null;
            }
            string r = Common(cmd);
            if (r != null) return r;
            switch (fmt)
            {
                case Fmt.SHOT: r = Shot(cmd); break;
                case Fmt.HIT: r = Hit(cmd); break;
                case Fmt.ESP: r = Esp(cmd); break;
                default: r = GCode(cmd, true); break;
            }
            return r ?? (fmt == Fmt.ESP ? "1" : "NG");
        }

        string Common(string cmd)
        {
            if (cmd == "*IDN?") return "STANDIN," + Identity + ",0,V1.00";
            if (cmd == "?:FMT") return fmt == Fmt.SHOT ? "SHOT_FC" : fmt == Fmt.HIT ? "HIT" : fmt == Fmt.ESP ? "ESP" : "G_CODE";
            if (cmd.StartsWith("FMT:"))
            {
                string f = cmd.Substring(4);
                Fmt? n = f == "SHOT_FC" || f == "SHOT" ? Fmt.SHOT : f == "HIT" ? Fmt.HIT : f == "ESP" ? Fmt.ESP : f == "G_CODE" ? (Fmt?)Fmt.GCODE : null;
                if (n == null || (!FourDialects && n.Value > Fmt.HIT)) return "NG";
                foreach (var a in ax) a.Stop();
                fmt = n.Value; running = 0;
                return "OK";
            }
            if (cmd == "MS:ON" || cmd == "MS:OFF") return "OK";
            if (cmd.StartsWith("MS:GET,") || cmd.StartsWith("MS:SET,"))
            {
                var f = cmd.Substring(7).Split(new[] { ',' }, 3);
                if (f.Length < 2 || !int.TryParse(f[0], out int t) || !int.TryParse(f[1], out int e) ||
                    t < 0 || t >= ms.Count || e < 0 || e >= ms[t].Length) return "NG";
                if (cmd[3] == 'G') return ms[t][e];
                if (f.Length < 3 || f[2].Trim() == "") return "NG";
                ms[t][e] = f[2].Trim(); return "OK";
            }
            if (cmd == "F:MU")
            {
                msDownload = new List<string>(); return "Download Memory Switch Data";
            }
            if (cmd == "F:MD") return string.Join(",", ms.SelectMany(t => t)) + "\x1A";
            var pm = Regex.Match(cmd, @"^F:P([1-8])([UD])$");
            if (pm.Success)
            {
                int n = int.Parse(pm.Groups[1].Value);
                if (pm.Groups[2].Value == "U") { prgDownload = new List<string>(); prgDownloadNo = n; return "Download Program Data"; }
                var p = Lines(n);
                return string.Concat(p.Select(kv => kv.Key + "," + kv.Value + "\r\n")) + "\x1A";
            }
            if (cmd == "GET_AXIS:" || cmd == "?:AXIS") return "6";
            var ip = Regex.Match(cmd, @"^\?:I([1-4])$");
            if (ip.Success && !FourDialects) return ms[1][ip.Groups[1].Value[0] - '1'];
            if (cmd == "L:E") { foreach (var a in ax) a.Stop(); running = 0; return fmt == Fmt.ESP ? "0" : "OK"; }
            return null;
        }

        // Block transfer into the device: the data lines up to Chr(26).
        string BlockIn(string line, List<string> into, bool memsw)
        {
            int end = line.IndexOf('\x1A');
            into.Add(end < 0 ? line : line.Substring(0, end));
            if (end < 0) return null;
            if (memsw)
            {
                var v = string.Concat(into).Split(',').Select(x => x.Trim()).Where(x => x != "").ToArray();
                int k = 0;
                foreach (var t in ms) for (int e = 0; e < t.Length && k < v.Length; e++) t[e] = v[k++];
                msDownload = null;
                return "Memory Switch Data have been stored completely";
            }
            var p = Lines(prgDownloadNo); p.Clear();
            foreach (var l in into.Where(x => x.Trim() != ""))
            {
                var f = l.Trim().Split(new[] { ',' }, 2);
                if (f.Length == 2 && int.TryParse(f[0], out int no)) p[no] = f[1];
            }
            prgDownload = null;
            return "Program Data have been stored completely";
        }

        SortedDictionary<int, string> Lines(int n)
        {
            if (!lined.TryGetValue(n, out var p)) lined[n] = p = new SortedDictionary<int, string>();
            return p;
        }
        List<string> Raw(int n) { if (!raw.TryGetValue(n, out var p)) raw[n] = p = new List<string>(); return p; }

        // Commands SHOT and HIT share: programs and the alarm reset.
        string Programs(string cmd)
        {
            Match m;
            if ((m = Regex.Match(cmd, @"^P:P(\d+)$")).Success)
            {
                int n = int.Parse(m.Groups[1].Value);
                if (n < 1 || n > 8) return "NG";
                selected = n; return "OK";
            }
            switch (cmd)
            {
                case "P:R": case "P:H": case "P:ON": case "P:OFF": return "OK";
                case "P:INIT": Lines(selected).Clear(); return "OK";
                case "P:S":
                    if (Lines(selected).Count == 0) return "NG";
                    StartRun(selected, fmt); return "OK";
                case "P:E": StopRun(); return "OK";
                case "?:L":   // program, running, line, loops left; the M2 adds eight more fields
                    var p = running > 0 ? Lines(running).Keys.ElementAtOrDefault(Math.Max(0, runIdx - 1)) : 0;
                    return string.Join(",", new[] { (running > 0 ? running : selected).ToString(), running > 0 ? "1" : "0", p.ToString(),
                        (loopStart >= 0 ? loopsLeft : 0).ToString() }.Concat(Enumerable.Repeat("0", FourDialects ? 8 : 0)));
            }
            if ((m = Regex.Match(cmd, @"^P:SET,(\d+),(.*)$")).Success)
            {
                Lines(selected)[int.Parse(m.Groups[1].Value)] = m.Groups[2].Value; return "OK";
            }
            if ((m = Regex.Match(cmd, @"^P:GET,(\d+)$")).Success)
            {
                int k = int.Parse(m.Groups[1].Value);
                var p = Lines(selected);
                return k >= 1 && k <= p.Count ? p.ElementAt(k - 1).Value : "END";
            }
            if (Regex.IsMatch(cmd, @"^U:[1-3W]$")) return "OK";
            return null;
        }

        void StartRun(int n, Fmt f) { running = n; runIdx = 0; loopStart = -1; waitUntil = 0; runFmt = f; }
        void StopRun() { running = 0; foreach (var a in ax) a.Stop(); }

        // Runs the stored program one line at a time: each line waits for the moves it started and its wait time.
        void StepProgram()
        {
            while (running > 0 && !AnyBusy && Now >= waitUntil)
            {
                if (runFmt == Fmt.SHOT || runFmt == Fmt.HIT)
                {
                    var p = Lines(running).Values.ToList();
                    if (runIdx >= p.Count) { running = 0; return; }
                    var f = p[runIdx++].Split(',').Select(x => x.Trim()).ToArray();
                    string code = f[0].ToUpperInvariant();
                    if (code == "99" || code == "END") { running = 0; return; }
                    if (code == "F") { loopStart = runIdx; loopsLeft = f.Length > 1 && int.TryParse(f[1], out int c) ? c : 1; continue; }
                    if (code == "N") { if (loopStart >= 0 && --loopsLeft > 0) runIdx = loopStart; else loopStart = -1; continue; }
                    for (int i = 0; i < 3; i++)
                        if (f.Length > i + 1 && double.TryParse(f[i + 1], NumberStyles.Float, Inv, out double v) && v != 0)
                            Go(i, ax[i].Position + (long)Math.Round(v));
                    waitUntil = Now + (f.Length > 5 && double.TryParse(f[5], NumberStyles.Float, Inv, out double w) ? w / 10.0 : 0);   // tenths of a second
                    return;
                }
                var lines = Raw(running);
                if (runIdx >= lines.Count) { running = 0; return; }
                string l = lines[runIdx++];
                if (l.ToUpperInvariant().StartsWith("END")) { running = 0; return; }
                if (runFmt == Fmt.ESP) Esp(l); else GCode(l, false);
                waitUntil = Now + 0.05;
                return;
            }
        }

        // ---------------------------------------------------------------- SHOT
        string Shot(string cmd)
        {
            string r = Programs(cmd);
            if (r != null) return r;
            Match m;
            if ((m = Regex.Match(cmd, @"^([MA]):([1-3ABCDW])((?:[+-][PNUMDIJKGRTV]?[\d.]+)+)$")).Success)
            {
                var axes = ShotAxes(m.Groups[2].Value[0]);
                var amounts = Regex.Matches(m.Groups[3].Value, @"[+-][PNUMDIJKGRTV]?[\d.]+").Cast<Match>().Select(x => x.Value).ToArray();
                if (amounts.Length != axes.Length) return "NG";
                stagedAxes.Clear(); stagedTarget.Clear(); stagedJog.Clear();
                for (int k = 0; k < axes.Length; k++)
                {
                    if (!ParseAmount(amounts[k], out long v) || !ax[axes[k]].Hold) return "NG";
                    stagedAxes.Add(axes[k]); stagedTarget.Add(m.Groups[1].Value == "M" ? ax[axes[k]].Position + v : v);
                }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^J:([1-3ABCDW])([+-]+)$")).Success)
            {
                var axes = ShotAxes(m.Groups[1].Value[0]);
                if (m.Groups[2].Value.Length != axes.Length || axes.Any(i => !ax[i].Hold)) return "NG";
                stagedAxes.Clear(); stagedTarget.Clear(); stagedJog.Clear();
                for (int k = 0; k < axes.Length; k++) { stagedAxes.Add(axes[k]); stagedJog.Add(m.Groups[2].Value[k] == '+' ? 1 : -1); }
                return "OK";
            }
            if (cmd == "G")
            {
                if (stagedAxes.Count == 0) return "NG";
                for (int k = 0; k < stagedAxes.Count; k++)
                {
                    int i = stagedAxes[k];
                    ax[i].Speed = spd[i, 1];
                    if (stagedJog.Count > 0) ax[i].Jog(stagedJog[k]); else ax[i].MoveTo(stagedTarget[k]);
                }
                stagedAxes.Clear(); stagedTarget.Clear(); stagedJog.Clear();
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([HRZL]):[0-4]?([1-3ABCDW])$")).Success)
            {
                var axes = ShotAxes(m.Groups[2].Value[0]);
                foreach (int i in axes)
                {
                    if (m.Groups[1].Value == "H") Home(i);
                    else if (m.Groups[1].Value == "R") Shift(i, -ax[i].Position);
                    else if (m.Groups[1].Value == "Z") Go(i, 0);
                    else { ax[i].Stop(); homing[i] = false; }
                }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^C:([1-3ABCDW])([01])$")).Success)
            {
                foreach (int i in ShotAxes(m.Groups[1].Value[0])) { ax[i].Hold = m.Groups[2].Value == "1"; if (!ax[i].Hold) ax[i].Stop(); }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^D:([1-3ABCDW])((?:S\d+F\d+R\d+)+)$")).Success)
            {
                var axes = ShotAxes(m.Groups[1].Value[0]);
                var sets = Regex.Matches(m.Groups[2].Value, @"S(\d+)F(\d+)R(\d+)").Cast<Match>().ToArray();
                if (sets.Length != axes.Length) return "NG";
                for (int k = 0; k < axes.Length; k++)
                {
                    int s = int.Parse(sets[k].Groups[1].Value), f = int.Parse(sets[k].Groups[2].Value), rr = int.Parse(sets[k].Groups[3].Value);
                    if (s < 1 || f < s || f > 1000000 || rr < 1 || rr > 1000) return "NG";
                    spd[axes[k], 0] = s; spd[axes[k], 1] = f; spd[axes[k], 2] = rr;
                }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^\?:D([1-3])$")).Success)   // one axis's speed table
            {
                int i = m.Groups[1].Value[0] - '1';
                return "S" + spd[i, 0] + "F" + spd[i, 1] + "R" + spd[i, 2];
            }
            if ((m = Regex.Match(cmd, @"^Q:S?([PNUMDIJKGRTV]?)$")).Success)
            {
                string u = m.Groups[1].Value;
                return string.Join(",", Enumerable.Range(0, 3).Select(i => Pos(i, u))) + ",0,0,0," +
                       string.Join(",", ax.Select(a => a.Busy ? "B" : "R"));
            }
            if (cmd == "!:") return string.Join(",", ax.Select(a => a.Busy ? "1" : "0"));
            if (cmd == "SRQ:") return Srq();
            if ((m = Regex.Match(cmd, @"^\?:C([1-3ABCDW])$")).Success)
            {
                char c = m.Groups[1].Value[0];
                if (c >= '1' && c <= '3') return ax[c - '1'].Hold ? "1" : "0";
                return string.Join(",", ax.Select(a => a.Hold ? "1" : "0"));
            }
            if (cmd == "?:D") return string.Join(",", Enumerable.Range(0, 3).Select(i => "S" + spd[i, 0] + "F" + spd[i, 1] + "R" + spd[i, 2]));
            return null;
        }

        // ---------------------------------------------------------------- HIT
        string Hit(string cmd)
        {
            string r = Programs(cmd);
            if (r != null) return r;
            Match m;
            if ((m = Regex.Match(cmd, @"^([MA]):(.*,.*,.*)$")).Success)
            {
                var f = m.Groups[2].Value.Split(',');
                var moves = new List<Tuple<int, long>>();
                for (int i = 0; i < 3; i++)
                {
                    if (f[i].Trim() == "") continue;
                    if (!ParseAmount(f[i].Trim(), out long v) || !ax[i].Hold) return "NG";
                    moves.Add(Tuple.Create(i, m.Groups[1].Value == "M" ? ax[i].Position + v : v));
                }
                if (moves.Count == 0) return "NG";
                foreach (var mv in moves) Go(mv.Item1, mv.Item2);
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^J:([+-]?),([+-]?),([+-]?)$")).Success)
            {
                for (int i = 0; i < 3; i++)
                {
                    string d = m.Groups[i + 1].Value;
                    if (d == "") continue;
                    if (!ax[i].Hold) return "NG";
                    ax[i].Speed = spd[i, 1]; ax[i].Jog(d == "+" ? 1 : -1);
                }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^([HRZL]):[0-4]?(\d,\d,\d)$")).Success || (m = Regex.Match(cmd, @"^([L]):(\d,\d,\d)$")).Success)
            {
                foreach (int i in Flags(m.Groups[2].Value))
                {
                    if (m.Groups[1].Value == "H") Home(i);
                    else if (m.Groups[1].Value == "R") Shift(i, -ax[i].Position);
                    else if (m.Groups[1].Value == "Z") Go(i, 0);
                    else { ax[i].Stop(); homing[i] = false; }
                }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^C:([01]?),([01]?),([01]?)$")).Success)
            {
                for (int i = 0; i < 3; i++)
                    if (m.Groups[i + 1].Value != "") { ax[i].Hold = m.Groups[i + 1].Value == "1"; if (!ax[i].Hold) ax[i].Stop(); }
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^D:([1-3]),(?:[PNUMD],)?(\d+),(\d+),(\d+)$")).Success)
            {
                int i = int.Parse(m.Groups[1].Value) - 1;
                int s = int.Parse(m.Groups[2].Value), f = int.Parse(m.Groups[3].Value), rr = int.Parse(m.Groups[4].Value);
                if (s < 1 || f < s || f > 1000000 || rr < 1 || rr > 1000) return "NG";
                spd[i, 0] = s; spd[i, 1] = f; spd[i, 2] = rr;
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^\?:D([1-3])$")).Success)   // one axis's speed table
            {
                int i = m.Groups[1].Value[0] - '1';
                return spd[i, 0] + "," + spd[i, 1] + "," + spd[i, 2];
            }
            if (cmd == "Q:S") return string.Join(",", Enumerable.Range(0, 3).Select(i => HexStatus(i).ToString("X")));
            if ((m = Regex.Match(cmd, @"^Q:([PNUMDIJKGRTV]?)$")).Success)
                return string.Join(",", Enumerable.Range(0, 3).Select(i => Pos(i, m.Groups[1].Value)));
            if (cmd == "!:") return string.Join(",", ax.Select(a => a.Busy ? "1" : "0"));
            if (cmd == "SRQ:") return Srq();
            if (cmd == "?:C") return string.Join(",", ax.Select(a => a.Hold ? "1" : "0"));
            if (cmd == "?:D") return string.Join(",", Enumerable.Range(0, 3).Select(i => spd[i, 0] + "," + spd[i, 1] + "," + spd[i, 2]));
            return null;
        }

        // ---------------------------------------------------------------- ESP
        // Status characters pack bits with the first character as the low byte; '@' (0x40) keeps them printable.
        static string Packed(int bits) => new string(new[] { (char)(0x40 | (bits & 0x3F)), (char)(0x40 | ((bits >> 8) & 0x3F)), '@' });

        string Esp(string cmd)
        {
            Match m;
            if ((m = Regex.Match(cmd, @"^([0-3]?)([A-Z]{2})(.*)$")).Success)
            {
                int n = m.Groups[1].Value == "" ? 0 : int.Parse(m.Groups[1].Value);
                string op = m.Groups[2].Value, arg = m.Groups[3].Value;
                var axes = n == 0 ? new[] { 0, 1, 2 } : new[] { n - 1 };
                double v = 0;
                bool num = double.TryParse(arg, NumberStyles.Float, Inv, out v);
                switch (op)
                {
                    case "TP": return n == 0 ? string.Join(",", ax.Select(a => a.Position.ToString("0.000", Inv))) : ax[n - 1].Position.ToString("0.000", Inv);
                    case "TS":
                        if (n == 0) return Packed(Enumerable.Range(0, 3).Where(i => ax[i].Busy).Sum(i => 1 << i));
                        int i0 = n - 1;
                        if (arg == "1") return Packed(0);
                        return Packed((ax[i0].AtMaxLimit ? 0x400 : 0) | (ax[i0].AtMinLimit ? 0x800 : 0) |
                                      (ax[i0].Position == origin[i0] && !ax[i0].Busy ? 0x1000 : 0));
                    case "TX":
                        if (arg == "1") return Packed(Enumerable.Range(0, 3).Where(i => ax[i].Hold).Sum(i => 0x400 << i));
                        return Packed(running > 0 ? 1 : 0);
                    case "TE": return "0";
                    case "PR": case "PA":
                        if (!num || n == 0 || !ax[n - 1].Hold) return "1";
                        Go(n - 1, op == "PR" ? ax[n - 1].Position + (long)Math.Round(v) : (long)Math.Round(v)); return "0";
                    case "MV":
                        if (n == 0 || !ax[n - 1].Hold || (arg != "+" && arg != "-")) return "1";
                        ax[n - 1].Speed = va[n - 1]; ax[n - 1].Jog(arg == "+" ? 1 : -1); return "0";
                    case "DH": foreach (int i in axes) Shift(i, (long)Math.Round(num ? v : 0) - ax[i].Position); return "0";
                    case "SH": return "0";
                    case "OR": foreach (int i in axes) Home(i); return "0";
                    case "ST": foreach (int i in axes) ax[i].Stop(); return "0";
                    case "AB": foreach (var a in ax) a.Stop(); running = 0; return "0";
                    case "MO": case "MF": foreach (int i in axes) { ax[i].Hold = op == "MO"; if (!ax[i].Hold) ax[i].Stop(); } return "0";
                    case "VA": case "AC":
                        if (n == 0) return "1";
                        var t = op == "VA" ? va : ac;
                        if (arg == "?") return N(t[n - 1]);
                        if (!num || v <= 0 || v > 1000000) return "1";
                        t[n - 1] = v; return "0";
                    case "EP": if (n == 0 || Raw(n).Count > 0) return "1"; espEdit = n; return "0";
                    case "LP": return n == 0 ? "1" : string.Concat(Raw(n).Select(l => l + "\r\n")) + "END";
                    case "EX": if (n == 0 || Raw(n).Count == 0) return "1"; StartRun(n, Fmt.ESP); return "0";
                    case "AP": StopRun(); return "0";
                    case "XX": if (n == 0) return "1"; Raw(n).Clear(); return "0";
                }
            }
            var pm = Regex.Match(cmd, @"^(\d{1,3})(EP|LP|EX|XX)$");   // program numbers above 3
            if (pm.Success)
            {
                int n = int.Parse(pm.Groups[1].Value);
                if (n < 1 || n > 100) return "1";
                switch (pm.Groups[2].Value)
                {
                    case "EP": if (Raw(n).Count > 0) return "1"; espEdit = n; return "0";
                    case "LP": return string.Concat(Raw(n).Select(l => l + "\r\n")) + "END";
                    case "EX": if (Raw(n).Count == 0) return "1"; StartRun(n, Fmt.ESP); return "0";
                    default: Raw(n).Clear(); return "0";
                }
            }
            if ((m = Regex.Match(cmd, @"^J:([+-]?),([+-]?),([+-]?)$")).Success)
            {
                for (int i = 0; i < 3; i++)
                {
                    string d = m.Groups[i + 1].Value;
                    if (d == "") continue;
                    if (!ax[i].Hold) return "1";
                    ax[i].Speed = va[i]; ax[i].Jog(d == "+" ? 1 : -1);
                }
                return "0";
            }
            if (Regex.IsMatch(cmd, @"^U:[1-3W]$")) return "0";
            return null;
        }

        // ---------------------------------------------------------------- G-code
        // Values are millimetres (inches after G20/G70); F is the feed in units per second.
        string GCode(string cmd, bool reply)
        {
            Match m;
            if (reply)
            {
                if (cmd == "Q:")
                {
                    double k = gInch ? 25400 : 1000;
                    return string.Join(",", ax.Select(a => (a.Position / k).ToString("F6", Inv))) + "," +
                           string.Join(",", Enumerable.Range(0, 3).Select(i => HexStatus(i).ToString("X"))) + "," +
                           string.Join(",", ax.Select(a => a.Busy ? "B" : "R"));
                }
                if ((m = Regex.Match(cmd, @"^PG:([OGSI])(\d+)$")).Success)
                {
                    int n = int.Parse(m.Groups[2].Value);
                    if (n < 1 || n > 100) return "NG";
                    switch (m.Groups[1].Value)
                    {
                        case "O": if (Raw(n).Count > 0) return "NG"; gcEdit = n; return "OK";
                        case "G": return string.Concat(Raw(n).Select(l => l + "\r\n")) + "END";
                        case "S": if (Raw(n).Count == 0) return "NG"; StartRun(n, Fmt.GCODE); return "OK";
                        default: Raw(n).Clear(); return "OK";
                    }
                }
                if (cmd == "PG:E") { StopRun(); return "OK"; }
                if (cmd == "PG:F") return "OK";
                if (cmd == "?:L") return (running > 0 ? running : selected) + "," + (running > 0 ? "1" : "0") + "," + (running > 0 ? runIdx : 0);
            }
            var words = Regex.Matches(cmd.ToUpperInvariant(), @"([GMXYZFA])\s*([-+]?[\d.]*)").Cast<Match>()
                             .Select(x => Tuple.Create(x.Groups[1].Value[0], x.Groups[2].Value)).ToList();
            if (words.Count == 0) return null;
            var g = words.Where(w => w.Item1 == 'G').Select(w => w.Item2.TrimStart('0')).ToList();
            if (words.Any(w => w.Item1 == 'M' && w.Item2 == "30")) { foreach (var a in ax) a.Stop(); running = 0; return "OK"; }
            if (g.Contains("20") || g.Contains("70")) gInch = true;
            if (g.Contains("21") || g.Contains("71")) gInch = false;
            double unit = gInch ? 25400 : 1000;
            var coords = new Dictionary<int, double>();
            foreach (var w in words)
                if ("XYZ".IndexOf(w.Item1) >= 0)
                {
                    if (!double.TryParse(w.Item2, NumberStyles.Float, Inv, out double v)) return "NG";
                    coords["XYZ".IndexOf(w.Item1)] = v;
                }
            var fw = words.FirstOrDefault(w => w.Item1 == 'F');
            double feed = fw != null && double.TryParse(fw.Item2, NumberStyles.Float, Inv, out double fv) && fv > 0 ? fv * unit : 0;
            if (g.Contains("28")) { foreach (var c in coords) Home(c.Key); return "OK"; }
            if (g.Contains("92")) { foreach (var c in coords) Shift(c.Key, (long)Math.Round(c.Value * unit) - ax[c.Key].Position); return "OK"; }
            if (g.Contains("1") || g.Contains("") || g.Contains("0"))
            {
                bool rel = g.Contains("91");
                foreach (var c in coords) if (!ax[c.Key].Hold) return "NG";
                foreach (var c in coords)
                {
                    if (feed > 0) ax[c.Key].Speed = feed;
                    long d = (long)Math.Round(c.Value * unit);
                    ax[c.Key].MoveTo(rel ? ax[c.Key].Position + d : d);
                }
                return "OK";
            }
            return g.Count > 0 ? "OK" : null;
        }

        // The LAN adapter's set-up (TCP 9999 / telnet 23); other connections are command lines.
        public override void Serve(Stream stream, int port)
        {
            if (!lan.Serve(stream, port)) base.Serve(stream, port);
        }
    }

    /// <summary>OBDETO-203 starting in its HIT dialect.</summary>
    public class OBDETO203_HIT : OBDETO203
    {
        public OBDETO203_HIT() { fmt = Fmt.HIT; }
        public override IEnumerable<string> Aliases => new[] { "OBDETO-203-HIT" };
    }

    /// <summary>OBDETO-203-M2: four dialects and 14 memory switch tables.</summary>
    public class OBDETO203M2 : OBDETO203
    {
        protected override string Identity => "OBDETO-203-M2";
        protected override bool FourDialects => true;
        protected override int[] TableSizes => new[] { 11, 10, 9, 43, 9, 6, 36, 48, 12, 9, 18, 21, 9, 18 };
        public override IEnumerable<string> Aliases => new[] { "OBDETO-203-M2" };
    }

    public class OBDETO203M2_HIT : OBDETO203M2
    {
        public OBDETO203M2_HIT() { fmt = Fmt.HIT; }
        public override IEnumerable<string> Aliases => new[] { "OBDETO-203-M2-HIT" };
    }

    public class OBDETO203M2_ESP : OBDETO203M2
    {
        public OBDETO203M2_ESP() { fmt = Fmt.ESP; }
        public override IEnumerable<string> Aliases => new[] { "OBDETO-203-M2-ESP" };
    }

    public class OBDETO203M2_GCODE : OBDETO203M2
    {
        public OBDETO203M2_GCODE() { fmt = Fmt.GCODE; }
        public override IEnumerable<string> Aliases => new[] { "OBDETO-203-M2-GCODE" };
    }
}
