// Device stand-in: the TORVORIO-02A two-axis controller (RS-232C) as 007_BelmeZo drives it.
// ?:N gives "TORVORIO-02A" or "TORVORIO-02B" (system type A/B, set by SYS:0/1); ?:DRn ?:LSLn ?:OSLn ?:NSLn ?:ORGn ?:Sn ?:ACK
// ?:Dn ?:Bn read the setup switches (W = both axes, comma separated), DR: LSL: OSL: NSL: ORG: S: B: SYS: write them and
// answer "OK" only in ACK mode 1 (MAIN); ACK: answers nothing. Motion (M: J: G H: R: L: C: D:) always answers "OK" or "NG".
// Q: gives "<axis1 10 wide>,<axis2 10 wide>,<ACK1>,<ACK2>,<ACK3>": K / X (last command refused), K / L (stopped at a limit),
// R ready / B busy. Positions are logical: R: makes the current position 0, H: drives to the mechanical origin (0).
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace DeviceStandIn.Models
{
    public class TORVORIO02A : Model
    {
        readonly SimAxis[] axis = { null, new SimAxis { MinLimit = -500000, MaxLimit = 500000 }, new SimAxis { MinLimit = -500000, MaxLimit = 500000 } };
        readonly long[] offset = new long[3];              // machine position of each axis's logical zero
        readonly long?[] staged = new long?[3];           // machine targets set by M:, started by G
        readonly int[] jogStaged = new int[3];            // directions set by J:, started by G
        int sysType = 1, ack = 1;                          // SYS (0 = A, 1 = B), ACK (0 SUB, 1 MAIN)
        readonly int[] dir = new int[3], lsl = new int[3], osl = new int[3], nsl = new int[3], div = { 0, 2, 2 };
        readonly int[] org = { 0, 3, 3 };
        readonly int[][] speed = { null, new[] { 500, 5000, 200 }, new[] { 500, 5000, 200 } };      // D: S F R
        readonly int[][] orgSpeed = { null, new[] { 500, 5000, 200 }, new[] { 500, 5000, 200 } };   // B: S F R
        bool refused;

        public override IEnumerable<string> Aliases => new[] { "TORVORIO-02A", "BelmeZo" };

        public TORVORIO02A() { axis[1].Speed = axis[2].Speed = 5000; }

        long Logical(int a) => axis[a].Position - offset[a];

        string Motion(bool ok) { refused = !ok; return ok ? "OK" : "NG"; }

        // A setup write answers only in ACK mode MAIN (1); the program reads a reply only then.
        string Setting(bool ok) => ack == 1 ? (ok ? "OK" : "NG") : null;

        static string Both(int[] v, Func<int, string> f) => f(1) + "," + f(2);

        public override string Handle(string line, int port)
        {
            string cmd = line.Trim().ToUpperInvariant();
            Match m;
            if (cmd == "Q:")
            {
                bool limit = false, busy = false;
                for (int a = 1; a <= 2; a++) { busy |= axis[a].Busy; limit |= !axis[a].Busy && (axis[a].AtMaxLimit || axis[a].AtMinLimit); }
                return Logical(1).ToString().PadLeft(10) + "," + Logical(2).ToString().PadLeft(10) + "," +
                       (refused ? "X" : "K") + "," + (limit ? "L" : "K") + "," + (busy ? "B" : "R");
            }
            if (cmd == "!:") return axis[1].Busy || axis[2].Busy ? "B" : "R";
            if (cmd == "G")
            {
                bool any = false;
                for (int a = 1; a <= 2; a++)
                {
                    if (staged[a] != null) { axis[a].MoveTo(staged[a].Value); staged[a] = null; any = true; }
                    if (jogStaged[a] != 0) { axis[a].Jog(jogStaged[a]); jogStaged[a] = 0; any = true; }
                }
                return Motion(any);
            }
            if ((m = Regex.Match(cmd, @"^M:([12])([+-])P(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value);
                if (axis[a].Busy) return Motion(false);
                long d = long.Parse(m.Groups[3].Value) * (m.Groups[2].Value == "-" ? -1 : 1);
                staged[a] = axis[a].Position + d;
                return Motion(true);
            }
            if ((m = Regex.Match(cmd, @"^M:W([+-])P(\d+)([+-])P(\d+)$")).Success)
            {
                if (axis[1].Busy || axis[2].Busy) return Motion(false);
                staged[1] = axis[1].Position + long.Parse(m.Groups[2].Value) * (m.Groups[1].Value == "-" ? -1 : 1);
                staged[2] = axis[2].Position + long.Parse(m.Groups[4].Value) * (m.Groups[3].Value == "-" ? -1 : 1);
                return Motion(true);
            }
            if ((m = Regex.Match(cmd, @"^J:([12W])([+-])([+-]?)$")).Success)
            {
                string ax = m.Groups[1].Value;
                int d1 = m.Groups[2].Value == "-" ? -1 : 1;
                if (ax == "W") { jogStaged[1] = d1; jogStaged[2] = m.Groups[3].Value == "-" ? -1 : 1; }
                else jogStaged[int.Parse(ax)] = d1;
                return Motion(true);
            }
            if ((m = Regex.Match(cmd, @"^H:([12W])")).Success)
            {
                foreach (int a in Axes(m.Groups[1].Value))
                {
                    if (axis[a].Busy) return Motion(false);
                    offset[a] = 0;                               // the mechanical origin becomes the logical zero
                    axis[a].MoveTo(0);
                }
                return Motion(true);
            }
            if ((m = Regex.Match(cmd, @"^R:([12W])$")).Success)
            {
                foreach (int a in Axes(m.Groups[1].Value))
                {
                    if (axis[a].Busy) return Motion(false);
                    offset[a] = axis[a].Position;
                }
                return Motion(true);
            }
            if (cmd == "L:E") { axis[1].Stop(); axis[2].Stop(); staged[1] = staged[2] = null; return Motion(true); }
            if ((m = Regex.Match(cmd, @"^L:([12W])$")).Success)
            {
                foreach (int a in Axes(m.Groups[1].Value)) { axis[a].Stop(); staged[a] = null; }
                return Motion(true);
            }
            if ((m = Regex.Match(cmd, @"^C:([12W])([01])$")).Success)
            {
                foreach (int a in Axes(m.Groups[1].Value)) axis[a].Hold = m.Groups[2].Value == "1";
                return Motion(true);
            }
            if ((m = Regex.Match(cmd, @"^D:([12])S(\d+)F(\d+)R(\d+)$")).Success)
                return Motion(SetSpeed(int.Parse(m.Groups[1].Value), m.Groups[2].Value, m.Groups[3].Value, m.Groups[4].Value));
            if ((m = Regex.Match(cmd, @"^D:WS(\d+)F(\d+)R(\d+)S(\d+)F(\d+)R(\d+)$")).Success)
                return Motion(SetSpeed(1, m.Groups[1].Value, m.Groups[2].Value, m.Groups[3].Value) &
                              SetSpeed(2, m.Groups[4].Value, m.Groups[5].Value, m.Groups[6].Value));

            // Setup switches.
            if ((m = Regex.Match(cmd, @"^\?:(DR|LSL|OSL|NSL|ORG|S|D|B)([12W])$")).Success)
            {
                Func<int, string> f;
                switch (m.Groups[1].Value)
                {
                    case "DR": f = a => dir[a].ToString(); break;
                    case "LSL": f = a => lsl[a].ToString(); break;
                    case "OSL": f = a => osl[a].ToString(); break;
                    case "NSL": f = a => nsl[a].ToString(); break;
                    case "ORG": f = a => org[a].ToString(); break;
                    case "S": f = a => div[a].ToString(); break;
                    case "D": f = a => "S" + speed[a][0] + "F" + speed[a][1] + "R" + speed[a][2]; break;
                    default: f = a => "S" + orgSpeed[a][0] + "F" + orgSpeed[a][1] + "R" + orgSpeed[a][2]; break;
                }
                return m.Groups[2].Value == "W" ? Both(null, f) : f(int.Parse(m.Groups[2].Value));
            }
            switch (cmd)
            {
                case "?:N": return sysType == 1 ? "TORVORIO-02B" : "TORVORIO-02A";
                case "?:V": return "V1.00";
                case "?:-": return "V1.00-00";
                case "?:ACK": return ack.ToString();
            }
            if ((m = Regex.Match(cmd, @"^SYS:([01])$")).Success) { sysType = int.Parse(m.Groups[1].Value); return Setting(true); }
            if ((m = Regex.Match(cmd, @"^ACK:([01])$")).Success) { ack = int.Parse(m.Groups[1].Value); return null; }   // the program reads no reply here
            if ((m = Regex.Match(cmd, @"^(DR|LSL|OSL|NSL):([12])([01])$")).Success)
            {
                if (sysType != 1) return Setting(false);
                int a = int.Parse(m.Groups[2].Value), v = int.Parse(m.Groups[3].Value);
                switch (m.Groups[1].Value) { case "DR": dir[a] = v; break; case "LSL": lsl[a] = v; break; case "OSL": osl[a] = v; break; default: nsl[a] = v; break; }
                return Setting(true);
            }
            if ((m = Regex.Match(cmd, @"^ORG:([12])([0-5])$")).Success)
            {
                if (sysType != 1) return Setting(false);
                org[int.Parse(m.Groups[1].Value)] = int.Parse(m.Groups[2].Value);
                return Setting(true);
            }
            if ((m = Regex.Match(cmd, @"^S:([12])([12])$")).Success)
            {
                if (sysType != 1) return Setting(false);
                div[int.Parse(m.Groups[1].Value)] = int.Parse(m.Groups[2].Value);
                return Setting(true);
            }
            if ((m = Regex.Match(cmd, @"^B:([12])S(\d+)F(\d+)R(\d+)$")).Success)
            {
                int a = int.Parse(m.Groups[1].Value), s = int.Parse(m.Groups[2].Value), f = int.Parse(m.Groups[3].Value), r = int.Parse(m.Groups[4].Value);
                if (sysType != 1 || s < 1 || f > 300000 || f < s || r < 1 || r > 1000) return Setting(false);
                orgSpeed[a] = new[] { s, f, r };
                return Setting(true);
            }
            return Motion(false);
        }

        static IEnumerable<int> Axes(string a) => a == "W" ? new[] { 1, 2 } : new[] { int.Parse(a) };

        bool SetSpeed(int a, string s, string f, string r)
        {
            int si = int.Parse(s), fi = int.Parse(f), ri = int.Parse(r);
            if (si < 1 || fi > 300000 || fi < si || ri < 1 || ri > 1000 || axis[a].Busy) return false;
            speed[a] = new[] { si, fi, ri };
            axis[a].Speed = fi;
            return true;
        }
    }
}
