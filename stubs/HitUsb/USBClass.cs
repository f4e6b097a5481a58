// Stand-in for the vendor's HIT USB driver class sigma_usb_hit_1221.USBClass (no USB controller or driver here).
// It carries the traffic over TCP to the device stand-in at 127.0.0.1:<port>; the port is taken from the
// environment variable HIT_USB_PORT (default 9000, the port start.sh gives the stand-in). Only the members HITSample calls are here.
using System;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace sigma_usb_hit_1221
{
    public class USBClass
    {
        TcpClient client;
        NetworkStream stream;
        readonly StringBuilder pending = new StringBuilder();
        static readonly Encoding Wire = Encoding.GetEncoding(28591);

        public int ID { get; set; } = 1;
        /// <summary>Seconds a read waits for the delimiter.</summary>
        public int TimeOut { get; set; } = 10;
        public string Delimiter { get; set; } = "\r\n";
        public bool IO_Read_DoEvents { get; set; }
        public bool IO_Read_Stop { get; set; }
        public bool IO_Open_State => client != null && client.Connected;

        static int Port
        {
            get { int p; return int.TryParse(Environment.GetEnvironmentVariable("HIT_USB_PORT"), out p) ? p : 9000; }
        }

        /// <summary>Attaches the driver to the window; true when the device can be reached.</summary>
        public bool Driver_Connect(int hWnd)
        {
            try { using (var probe = new TcpClient()) { probe.Connect("127.0.0.1", Port); } return true; }
            catch (SocketException) { return false; }
        }

        public bool SGIOOpen()
        {
            try
            {
                client = new TcpClient { NoDelay = true };
                client.Connect("127.0.0.1", Port);
                stream = client.GetStream();
                pending.Clear();
                return true;
            }
            catch (SocketException) { client = null; return false; }
        }

        public bool SGIOClose()
        {
            if (client != null) client.Close();
            client = null; stream = null;
            return true;
        }

        public bool SGIOWrite(object cmd)
        {
            if (!IO_Open_State) return false;
            var bytes = Wire.GetBytes(Convert.ToString(cmd) + Delimiter);
            try { stream.Write(bytes, 0, bytes.Length); return true; }
            catch (System.IO.IOException) { return false; }
        }

        /// <summary>Gives what has arrived up to and with the delimiter (waiting up to TimeOut for it),
        /// or what arrived so far; false when the link is not open.</summary>
        public bool SGIORead(ref string data, int count = 0)
        {
            data = "";
            if (!IO_Open_State) return false;
            var end = DateTime.Now.AddSeconds(Math.Max(TimeOut, 1));
            var buf = new byte[4096];
            while (!IO_Read_Stop)
            {
                string text = pending.ToString();
                int at = Delimiter == "" ? -1 : text.IndexOf(Delimiter, StringComparison.Ordinal);
                if (at >= 0 || (count > 0 && text.Length >= count)) break;
                if (DateTime.Now > end) break;
                if (stream.DataAvailable)
                {
                    int n = stream.Read(buf, 0, buf.Length);
                    if (n <= 0) return false;
                    pending.Append(Wire.GetString(buf, 0, n));
                }
                else Thread.Sleep(2);
            }
            string all = pending.ToString();
            int cut = Delimiter == "" ? -1 : all.IndexOf(Delimiter, StringComparison.Ordinal);
            int len = cut >= 0 ? cut + Delimiter.Length : all.Length;
            data = all.Substring(0, len);
            pending.Remove(0, len);
            return true;
        }

        /// <summary>Ends the driver's wait on the given device; nothing waits here.</summary>
        public bool SG_USBStopListen(int index) => IO_Open_State;
    }
}
