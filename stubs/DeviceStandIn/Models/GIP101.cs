// Device stand-in: the GIP-101 one-axis controller (RS-232C) as 006_GIP101Sample drives it.
// Every command answers "OK" or "NG"; Q: gives "<position 10 wide>,<ACK1>,<ACK2>,<ACK3>" (K normal, L at a limit,
// R ready / B busy); ?:n gives stored position n; F:MU / F:MD move the 30 memory switches (data ends with 0x1A).
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace DeviceStandIn.Models
{
    public class GIP101 : Model
    {
        readonly SimAxis axis = new SimAxis { MinLimit = -50000000, MaxLimit = 50000000 };
        long offset;                      // machine position of the logical zero
        long? staged;                     // target (machine) set by M:/A:/B:, started by G:
        readonly long[] slots = new long[6];   // stored positions P1..P5 (logical), index 0 unused
        bool downloading;                 // after F:MD, until the data's 0x1A
        // MS1 speed select, MS2-13 speeds 1-4 S/F/R, MS14 baud code, MS15 divide, MS16-18 sensor levels, MS19 direction,
        // MS20 origin mode, MS21-24 origin speeds S/F/R/M, MS25 origin offset, MS26 accel, MS27-30 EB out, pos write, click rate, backlash
        readonly int[] ms = { 0, 1, 500, 5000, 200, 500, 5000, 200, 500, 5000, 200, 500, 5000, 200, 1, 0, 0, 0, 0, 0, 4,
                              500, 5000, 200, 100, 0, 0, 1, 1, 10, 0 };

        public override System.Collections.Generic.IEnumerable<string> Aliases => new[] { "GIP-101", "GIP101Sample" };

        long Logical => axis.Position - offset;

        public override string Handle(string line, int port)
        {
            string cmd = line.Trim();
            if (downloading)
            {
                downloading = false;
                var values = cmd.TrimEnd('\x1A').Split(',');
                if (values.Length != 30 || !values.All(v => int.TryParse(v, out _))) return "NG";
                for (int i = 0; i < 30; i++) ms[i + 1] = int.Parse(values[i]);
                return "Memory Switch Data have been stored completely";
            }
            Match m;
            switch (cmd)
            {
                case "Q:":
                    string ack2 = axis.AtMaxLimit || axis.AtMinLimit ? "L" : "K";
                    return Logical.ToString().PadLeft(10) + ",K," + ack2 + "," + (axis.Busy ? "B" : "R");
                case "G:":
                    if (staged == null || axis.Busy) return "NG";
                    axis.MoveTo(staged.Value);
                    staged = null;
                    return "OK";
                case "H:1":
                    if (axis.Busy) return "NG";
                    offset = 0;                    // the mechanical origin becomes the logical zero
                    axis.MoveTo(0);
                    return "OK";
                case "R:1":
                    if (axis.Busy) return "NG";
                    offset = axis.Position;
                    return "OK";
                case "L:1":
                case "L:E":
                    axis.Stop();
                    staged = null;
                    return "OK";
                case "J:1+":
                case "J:1-":
                    if (axis.Busy) return "NG";
                    axis.Jog(cmd.EndsWith("+") ? 1 : -1);
                    return "OK";
                case "F:MU":
                    return string.Join(",", ms.Skip(1)) + "\x1A";
                case "F:MD":
                    downloading = true;
                    return "Download Memory Switch Data";
            }
            if ((m = Regex.Match(cmd, @"^([MA]):1([+-])P(\d{1,9})$")).Success)
            {
                long v = long.Parse(m.Groups[3].Value) * (m.Groups[2].Value == "-" ? -1 : 1);
                staged = m.Groups[1].Value == "M" ? axis.Position + v : offset + v;
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^D:1S(\d+)F(\d+)R(\d+)$")).Success)
            {
                long s = long.Parse(m.Groups[1].Value), f = long.Parse(m.Groups[2].Value), r = long.Parse(m.Groups[3].Value);
                if (s < 1 || s > 500000 || f < 1 || f > 500000 || r > 1000) return "NG";
                axis.Speed = f;
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^P:B([1-5])([+-])P(\d{1,9})$")).Success)
            {
                slots[int.Parse(m.Groups[1].Value)] = long.Parse(m.Groups[3].Value) * (m.Groups[2].Value == "-" ? -1 : 1);
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^B:([1-5])$")).Success)
            {
                staged = offset + slots[int.Parse(m.Groups[1].Value)];
                return "OK";
            }
            if ((m = Regex.Match(cmd, @"^\?:([1-5])$")).Success)
                return slots[int.Parse(m.Groups[1].Value)].ToString().PadLeft(10);
            return "NG";
        }
    }
}
