// Device stand-in: the RS-232C-to-LAN adapter in front of a controller (002, 008, 009, 010, 011 set it up through
// frmLANDetail). TCP 9999 plays its set-up menu, TCP 23 its telnet set-up (password RAS); it keeps the settings.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace DeviceStandIn
{
    public class LanAdapter
    {
        string ip = "192.168.0.1", gateway = "0.0.0.0", maskBits = "8", port = "9004";
        readonly Dictionary<string, string> telnetSet = new Dictionary<string, string>();

        /// <summary>Serves a connection on the set-up ports (9999, 23) and returns true; false for any other port.</summary>
        public bool Serve(Stream stream, int port)
        {
            if (port == 9999) SetupMenu(stream);
            else if (port == 23) TelnetSetup(stream);
            else return false;
            return true;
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

        // The settings screen in the adapter's layout: the address fields are 15 wide, the channel block starts
        // past character 535 and its port follows "Port " within the block's first 64 characters.
        string Settings()
        {
            string Wide(string a) => string.Join(".", a.Split('.').Select(o => int.TryParse(o, out int v) ? v.ToString("000") : o));
            var sb = new StringBuilder("*** LAN adapter set-up, MAC address 00-80-00-00-00-01 ***\r\nSoftware version V6.8\r\n\r\n");
            sb.Append("*** basic parameters\r\nHardware: Ethernet TPI\r\nIP addr " + Wide(ip) + ", gateway " + Wide(gateway)
                      + ", netmask bits " + maskBits + "\r\n\r\n*** Security\r\n");
            foreach (var s in new[] { "SNMP is", "Telnet Setup is", "TFTP Download is", "Web Server is", "Web Setup is", "ECHO is", "Enhanced Password is" })
                sb.Append(s.PadRight(21) + (s == "ECHO is" || s.StartsWith("Enh") ? "disabled" : "enabled") + "\r\n");
            while (sb.Length < 560) sb.Append("\r\n");
            sb.Append("*** Channel 1\r\nBaudrate 38400, I/F Mode 4C, Flow 00\r\nPort " + port + "          \r\n");
            sb.Append("Connect Mode : C0\r\nAuto increment source port disabled\r\nRemote IP Adr: --- none ---, Port 00000\r\n");
            return sb.ToString();
        }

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
            Out(Bytes(0xFF, 0xFD, 0x18, 0xFF, 0xFD, 0x20, 0xFF, 0xFD, 0x23, 0xFF, 0xFD, 0x27));
            if (s.Read(b, 0, b.Length) <= 0) return;
            Out(Bytes(0xFF, 0xFB, 0x01));
            if (s.Read(b, 0, b.Length) <= 0) return;
            Send(s, "\r\nPASSWORD:");
            var text = new StringBuilder();
            var pending = new Dictionary<string, string>();
            bool loggedIn = false;
            int n;
            while ((n = s.Read(b, 0, b.Length)) > 0)
            {
                for (int i = 0; i < n; i++)
                {
                    if (b[i] == 0xFF) { i += 2; continue; }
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
                    if (l == "l_pt") Send(s, "\r\n>" + port + ">");
                    else if (l == "save")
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
