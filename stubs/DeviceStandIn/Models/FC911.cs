// Device stand-in: the FC-911 two-axis controller (RS-232C or LAN) as 005_FS911Sample drives it; 1 nm a pulse.
// It answers queries only, never a command: *IDN?, MODE?, AN:, DR:<a><u>, Q:S<u>, !:. Units: P pulse, N nm, U µm, M mm,
// D degree (100000 pulses), F pulse. Q:S<u> gives "<u><pos 1>,<u><pos 2>,K,K,<end>,<end>,K,K,<R|B>" (end: K, or L at a
// limit). !: gives B while an axis moves, else R.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace DeviceStandIn.Models
{
    public class FC911 : Model
    {
        readonly SimAxis[] axes = { Axis(), Axis() };
        readonly long[] offset = new long[2];     // machine position of each logical zero
        readonly long?[] staged = new long?[2];   // targets (machine) set by M: / Z:, started by G
        readonly double[] speed = { 1000000, 1000000 };   // set speeds, pulses/s
        bool remote;

        static SimAxis Axis() => new SimAxis { MinLimit = -50000000, MaxLimit = 50000000 };

        public override IEnumerable<string> Aliases => new[] { "FC-911", "FS911", "FC-911Sample" };

        static double Factor(string unit) =>
            unit == "N" ? 1 : unit == "U" ? 1000 : unit == "M" ? 1000000 : unit == "D" ? 100000 : 1;

        static string Number(double v) => v.ToString("0.######", CultureInfo.InvariantCulture);

        IEnumerable<int> Select(string a) => a == "W" || a == "" ? new[] { 0, 1 } : new[] { int.Parse(a) - 1 };

        public override string Handle(string line, int port)
        {
            string cmd = line.Trim().ToUpperInvariant();
            Match m;
            switch (cmd)
            {
                case "*IDN?": return "DeviceStandIn,FC-911,0,1.00";
                case "MODE?": return remote ? "REMOTE" : "LOCAL";
                case "MODE:REMOTE": remote = true; return null;
                case "AN:": return "1,2";
                case "!:": return axes.Any(x => x.Busy) ? "B" : "R";
                case "G":
                    for (int i = 0; i < 2; i++)
                        if (staged[i] != null) { axes[i].Speed = speed[i]; axes[i].MoveTo(staged[i].Value); staged[i] = null; }
                    return null;
                case "L:E":
                    foreach (var x in axes) x.Stop();
                    return null;
            }
            if ((m = Regex.Match(cmd, @"^Q:S([PNUMD])$")).Success)
            {
                string u = m.Groups[1].Value;
                string pos(int i) => u + Number((axes[i].Position - offset[i]) / Factor(u)).PadLeft(11);
                string end(int i) => axes[i].AtMaxLimit || axes[i].AtMinLimit ? "L" : "K";
                return pos(0) + "," + pos(1) + ",K,K," + end(0) + "," + end(1) + ",K,K," + (axes.Any(x => x.Busy) ? "B" : "R");
            }
            if ((m = Regex.Match(cmd, @"^DR:([12])([PNUMDF])$")).Success)
                return "F" + Number(speed[int.Parse(m.Groups[1].Value) - 1] / Factor(m.Groups[2].Value));
            if ((m = Regex.Match(cmd, @"^D:([12])([PNUMDF])(\d+(\.\d+)?)$")).Success)
                speed[int.Parse(m.Groups[1].Value) - 1] = double.Parse(m.Groups[3].Value, CultureInfo.InvariantCulture) * Factor(m.Groups[2].Value);
            else if ((m = Regex.Match(cmd, @"^M:([12])([+-])([PNUMD])(\d+(\.\d+)?)$")).Success)
            {
                int i = int.Parse(m.Groups[1].Value) - 1;
                double v = double.Parse(m.Groups[4].Value, CultureInfo.InvariantCulture) * Factor(m.Groups[3].Value);
                staged[i] = axes[i].Position + (long)Math.Round(m.Groups[2].Value == "-" ? -v : v);
            }
            else if ((m = Regex.Match(cmd, @"^Z:([12])$")).Success)
                staged[int.Parse(m.Groups[1].Value) - 1] = offset[int.Parse(m.Groups[1].Value) - 1];
            else if ((m = Regex.Match(cmd, @"^H:([12W])$")).Success)
                foreach (int i in Select(m.Groups[1].Value)) { offset[i] = 0; axes[i].Speed = speed[i]; axes[i].MoveTo(0); }   // the mechanical origin becomes the logical zero
            else if ((m = Regex.Match(cmd, @"^R:([12])$")).Success)
                offset[int.Parse(m.Groups[1].Value) - 1] = axes[int.Parse(m.Groups[1].Value) - 1].Position;
            else if ((m = Regex.Match(cmd, @"^L:([12]?)$")).Success)
                foreach (int i in Select(m.Groups[1].Value)) { axes[i].Stop(); staged[i] = null; }
            else if ((m = Regex.Match(cmd, @"^JY:([12W]) ?([+-]) ?([H1-9])$")).Success)
                foreach (int i in Select(m.Groups[1].Value))
                {
                    // H runs at the set speed; a digit runs slow, at a tenth of it, until L:.
                    axes[i].Speed = m.Groups[3].Value == "H" ? speed[i] : speed[i] / 10;
                    axes[i].Jog(m.Groups[2].Value == "-" ? -1 : 1);
                }
            return null;
        }
    }
}
