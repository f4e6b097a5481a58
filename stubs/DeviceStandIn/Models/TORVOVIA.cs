// Device stand-in: up to eight TORVOVIA stage devices on one RS-232C line, as 003_RendaTor drives them.
// "#CONNECT:" answers "OK,<count>". Other commands are "<CMD>:<target>[,values]" with the target
// "A" (all), "D,dev,..", "S,serial,.." or "B,block,dev,.." / "B,block,A"; replies are "D,<dev>,<data>".
// M A H L J: one line "D,<devs..>,OK"; R C D LE and the memory-switch writes: one line per device, but R C D to a
// whole block (B,block,A) one line "B,block,OK";
// Q gives logical positions (R: makes the current one 0, H: returns to the mechanical origin), ! gives R (ready) or B (busy), SRQ gives "D,dev,R|B,<C W E K>" (limit), ?:D,dev,KEY a stored value.
// TORVOVIA_DEVICES (environment, 1..8, default 3) sets how many devices answer.
using System;
using System.Collections.Generic;
using System.Linq;

namespace DeviceStandIn.Models
{
    public class TORVOVIA : Model
    {
        class Device
        {
            public int No, Serial, Block, BlockDev;
            public long Offset;                                         // machine position of the logical zero (R:)
            public readonly SimAxis Axis = new SimAxis { MinLimit = -1000000, MaxLimit = 1000000 };
            public int[] Speed = { 2000, 20000, 200 };                  // current S, F, R (D:)
            public bool Hold = true;                                    // C: 1 hold, 0 free
            // memory switches as ?:D,dev,KEY reads them
            public readonly Dictionary<string, string> Ms = new Dictionary<string, string>
            {
                ["CR"] = "1", ["DM"] = "2000,20000,200", ["O"] = "1000,10000,200", ["OM"] = "1000,10000,200",
                ["S"] = "80", ["SM"] = "80", ["RD"] = "0", ["ORG"] = "4", ["ORGM"] = "4", ["OP"] = "0", ["OPM"] = "0",
                ["MS"] = "0", ["LD"] = "0",
            };
        }

        readonly List<Device> devices = new List<Device>();

        public override IEnumerable<string> Aliases => new[] { "RendaTor", "TORVOVIA-8" };

        public TORVOVIA()
        {
            int n;
            if (!int.TryParse(Environment.GetEnvironmentVariable("TORVOVIA_DEVICES"), out n) || n < 1 || n > 8) n = 3;
            for (int i = 1; i <= n; i++) devices.Add(new Device { No = i, Serial = 1000 + i });
        }

        static readonly Dictionary<string, int> Width = new Dictionary<string, int>
        {
            ["M"] = 1, ["A"] = 1, ["MP"] = 1, ["AP"] = 1, ["J"] = 1, ["C"] = 1, ["D"] = 3,
            ["H"] = 0, ["L"] = 0, ["R"] = 0, ["LE"] = 0, ["Q"] = 0, ["!"] = 0, ["SRQ"] = 0,
        };

        /// <summary>The devices a target names, each with its values; null where the id names no device.</summary>
        List<Tuple<Device, string[]>> Targets(string[] f, int width)
        {
            var list = new List<Tuple<Device, string[]>>();
            Func<int, string[]> vals = i => f.Skip(i).Take(width).ToArray();
            int start;
            Func<string, Device> find;
            switch (f[0])
            {
                case "A":
                    foreach (var d in devices) list.Add(Tuple.Create(d, vals(1)));
                    return list;
                case "D": start = 1; find = s => devices.FirstOrDefault(d => d.No.ToString() == s); break;
                case "S": start = 1; find = s => devices.FirstOrDefault(d => d.Serial.ToString("D5") == s); break;
                case "B":
                    string blk = f[1];
                    if (f.Length > 2 && f[2] == "A")
                    {
                        foreach (var d in devices.Where(d => d.Block.ToString() == blk)) list.Add(Tuple.Create(d, vals(3)));
                        return list;
                    }
                    start = 2; find = s => devices.FirstOrDefault(d => d.Block.ToString() == blk && d.BlockDev.ToString() == s);
                    break;
                default: return null;
            }
            for (int i = start; i < f.Length; i += 1 + width)
            {
                if (i + width > f.Length - 1) return null;      // values missing
                list.Add(Tuple.Create(find(f[i]), vals(i + 1)));
            }
            return list;
        }

        static string Limit(SimAxis a) =>
            a.AtMaxLimit && a.AtMinLimit ? "E" : a.AtMaxLimit ? "C" : a.AtMinLimit ? "W" : "K";

        static bool Num(string s, out long v) => long.TryParse(s, out v);

        public override string Handle(string line, int port)
        {
            string cmdLine = line.Trim();
            if (cmdLine == "#CONNECT:" || cmdLine == "CONNECT?") return "OK," + devices.Count;
            if (cmdLine == "*IDN?") return "EVMELIO,TORVOVIA-8,V1.00.001";
            int colon = cmdLine.IndexOf(':');
            if (colon < 1) return "NG";
            string cmd = cmdLine.Substring(0, colon).ToUpperInvariant();
            string[] f = cmdLine.Substring(colon + 1).Split(',');
            if (cmd == "?") return Inside(f);
            if (cmd == "*IDN?") return Each(Targets(f, 0), (d, v) => "EVMELIO,TORVOVIA00-00,V1.00.001");
            if (cmd == "BS") return BlockSet(f);
            if (cmd == "BC")
            {
                foreach (var d in devices.Where(d => f[0] == "A" || (f.Length > 1 && d.Block.ToString() == f[1]))) d.Block = d.BlockDev = 0;
                return string.Join("\r\n", devices.Select(d => "D," + d.No + ",OK"));
            }
            if (new[] { "CR", "DM", "OM", "SM", "RD", "ORGM", "OPM", "MS", "LD" }.Contains(cmd)) return Switch(cmd, f);
            int width;
            if (!Width.TryGetValue(cmd, out width)) return "NG";
            var t = Targets(f, width);
            if (t == null || t.Count == 0) return "NG";
            switch (cmd)
            {
                case "Q": return Each(t, (d, v) => (d.Axis.Position - d.Offset).ToString());
                case "!": return Each(t, (d, v) => d.Axis.Busy ? "B" : "R");
                case "SRQ": return Each(t, (d, v) => (d.Axis.Busy ? "B" : "R") + "," + Limit(d.Axis));
                case "LE": foreach (var d in devices) d.Axis.Stop(); return Each(t, (d, v) => "OK");
                case "R": return Whole(f, Each(t, (d, v) => { if (d.Axis.Busy) return "NG"; d.Offset = d.Axis.Position; return "OK"; }));
                case "C": return Whole(f, Each(t, (d, v) => { if (v.Length < 1 || (v[0] != "0" && v[0] != "1")) return "NG"; d.Hold = d.Axis.Hold = v[0] == "1"; return "OK"; }));
                case "D":
                    return Whole(f, Each(t, (d, v) =>
                    {
                        long s, fa, r;
                        if (v.Length < 3 || !Num(v[0], out s) || !Num(v[1], out fa) || !Num(v[2], out r)
                            || s < 1 || s > 800000 || fa < 1 || fa > 800000 || r < 1 || r > 1000) return "NG";
                        d.Speed = new[] { (int)s, (int)fa, (int)r };
                        return "OK";
                    }));
            }
            // motion: one line naming every addressed device
            if (t.Any(x => x.Item1 == null)) return "D," + string.Join(",", t.Select(x => x.Item1 == null ? "0" : x.Item1.No.ToString())) + ",NG";
            foreach (var x in t)
            {
                var d = x.Item1; var v = x.Item2; long n;
                if (width > 0 && v.Length < 1) return "NG";
                if ((cmd == "M" || cmd == "A" || cmd == "MP" || cmd == "AP") && !Num(v[0], out n)) return "NG";
            }
            foreach (var x in t)
            {
                var d = x.Item1; var v = x.Item2;
                if (cmd != "L") d.Axis.Speed = cmd == "H" ? int.Parse(d.Ms["O"].Split(',')[1]) : d.Speed[1];
                switch (cmd)
                {
                    case "M": case "MP": d.Axis.MoveBy(long.Parse(v[0])); break;
                    case "A": case "AP": d.Axis.MoveTo(long.Parse(v[0]) + d.Offset); break;
                    case "J": d.Axis.Jog(v[0] == "-" ? -1 : 1); break;
                    case "H": d.Offset = 0; d.Axis.MoveTo(0); break;               // the mechanical origin becomes the logical zero
                    case "L": d.Axis.Stop(); break;
                }
            }
            return "D," + string.Join(",", t.Select(x => x.Item1.No)) + ",OK";
        }

        static string Each(List<Tuple<Device, string[]>> t, Func<Device, string[], string> f) =>
            t == null || t.Count == 0 ? "NG" :
            string.Join("\r\n", t.Select(x => x.Item1 == null ? "D,0,NG" : "D," + x.Item1.No + "," + f(x.Item1, x.Item2)));

        /// <summary>A whole block (B,block,A) answers for all its devices in one line: OK, or NG where one refused.</summary>
        static string Whole(string[] f, string each) =>
            f[0] != "B" || f.Length < 3 || f[2] != "A" ? each : "B," + f[1] + "," + (each.Split('\n').All(l => l.TrimEnd().EndsWith(",OK")) ? "OK" : "NG");

        Device Dev(string s) => devices.FirstOrDefault(d => d.No.ToString() == s);

        /// <summary>?:D,dev,KEY or ?:D,block,dev,KEY</summary>
        string Inside(string[] f)
        {
            if (f.Length < 3 || f[0] != "D") return "NG";
            Device d = f.Length == 3 ? Dev(f[1]) : devices.FirstOrDefault(x => x.Block.ToString() == f[1] && x.BlockDev.ToString() == f[2]);
            if (d == null) return "D," + f[1] + ",NG";
            string key = f[f.Length - 1].ToUpperInvariant(), v;
            switch (key)
            {
                case "VENDER": v = "EVMELIO"; break;
                case "N": v = "TORVOVIA00-00"; break;
                case "SN": v = d.Serial.ToString("D5"); break;
                case "V": v = "V1.00.001"; break;
                case "B": v = d.Block + "," + d.BlockDev; break;
                case "C": v = d.Hold ? "1" : "0"; break;
                case "D": v = string.Join(",", d.Speed); break;
                default: if (!d.Ms.TryGetValue(key, out v)) return "D," + d.No + ",NG"; break;
            }
            return "D," + d.No + "," + v;
        }

        /// <summary>BS:D,dev,block,devno puts a device into a block.</summary>
        string BlockSet(string[] f)
        {
            long b, n;
            Device d = f.Length == 4 && f[0] == "D" ? Dev(f[1]) : null;
            if (d == null || !Num(f[2], out b) || !Num(f[3], out n) || b < 1 || b > 8 || n < 0 || n > 99) return "NG";
            d.Block = (int)b; d.BlockDev = (int)n;
            return "D," + d.No + ",OK";
        }

        /// <summary>Memory-switch writes: KEY:D,dev,value[s] or KEY:A,value.</summary>
        string Switch(string key, string[] f)
        {
            int width = key == "DM" || key == "OM" ? 3 : 1;
            var t = f[0] == "A" ? devices.Select(d => Tuple.Create(d, f.Skip(1).ToArray())).ToList()
                  : f[0] == "D" && f.Length == 2 + width ? new List<Tuple<Device, string[]>> { Tuple.Create(Dev(f[1]), f.Skip(2).ToArray()) } : null;
            if (t == null) return "NG";
            return Each(t, (d, v) =>
            {
                long x;
                if (v.Length != width || v.Any(s => !Num(s, out x) || x < 0)) return "NG";
                d.Ms[key] = string.Join(",", v);
                return "OK";
            });
        }
    }
}
