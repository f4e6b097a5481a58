// What the tests share: the GIP-101 device stand-in on a serial link in a folder of the test's own, the program's
// main window opened as the program opens it, and a watcher that answers the dialogs the code opens.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Xunit;

namespace GIP101Sample.Tests
{
    public sealed class Device : IDisposable
    {
        public readonly string Dir = Path.Combine(Path.GetTempPath(), "gip101-" + Guid.NewGuid().ToString("N"));
        readonly Process proc;
        readonly int port;
        TcpClient client;
        StreamReader reader;

        public Device()
        {
            string root = Path.GetDirectoryName(typeof(Device).Assembly.Location);
            while (!File.Exists(Path.Combine(root, "Directory.Build.props"))) root = Path.GetDirectoryName(root);
            Directory.CreateDirectory(Dir);
            proc = Process.Start(new ProcessStartInfo("mono", "\"" + Path.Combine(root, "bin", "DeviceStandIn.exe") + "\" --model GIP101 --tcp 0 --serial \"" + Path.Combine(Dir, "COM1") + "\"")
            { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true });
            string line;
            while ((line = proc.StandardOutput.ReadLine()) != null && !line.StartsWith("SERIAL"))
                if (line.StartsWith("LISTEN ")) port = int.Parse(line.Substring(7));
            Assert.True(line != null, "the device stand-in did not start");
        }

        /// <summary>Asks the stand-in directly (over TCP, beside the program's serial link) and returns its reply line.</summary>
        public string Ask(string command)
        {
            if (client == null)
            {
                client = new TcpClient("127.0.0.1", port);
                client.ReceiveTimeout = 3000;
                reader = new StreamReader(client.GetStream(), Encoding.GetEncoding(28591));
            }
            var bytes = Encoding.ASCII.GetBytes(command + "\r\n");
            client.GetStream().Write(bytes, 0, bytes.Length);
            return reader.ReadLine();
        }

        /// <summary>The logical position the stand-in reports, once the axis is at rest.</summary>
        public long Position()
        {
            var until = DateTime.Now.AddSeconds(10);
            string q;
            while ((q = Ask("Q:")).EndsWith("B") && DateTime.Now < until) System.Threading.Thread.Sleep(20);
            return long.Parse(q.Substring(0, 10).Trim());
        }

        public void Dispose()
        {
            client?.Close();
            proc.StandardInput.Close();
            if (!proc.WaitForExit(5000)) proc.Kill();
            try { Directory.Delete(Dir, true); } catch (IOException) { }
        }
    }

    /// <summary>One test's session: a fresh stand-in, the main window loaded, the serial port in the stand-in's folder.</summary>
    public abstract class Session : IDisposable
    {
        protected readonly Device Dev = new Device();
        protected readonly FrmMain Main;
        /// <summary>Texts of the message boxes the code showed (each closed at once).</summary>
        protected readonly List<string> Messages = new List<string>();
        readonly List<KeyValuePair<Func<Form, bool>, Action<Form>>> answers = new List<KeyValuePair<Func<Form, bool>, Action<Form>>>();
        readonly Timer watcher = new Timer { Interval = 100 };
        readonly List<Exception> errors = new List<Exception>();
        readonly System.Threading.ThreadExceptionEventHandler onError;

        protected Session()
        {
            Environment.CurrentDirectory = Dev.Dir;
            if (StdClass.SerialPort1 != null && StdClass.SerialPort1.IsOpen) StdClass.SerialPort1.Close();
            CtlClass.Act_Flg = CtlClass.WR_Move_Stp = CtlClass.WR_Stp = false;
            CtlClass.MSMaker = false;
            StdClass.Language = false;
            onError = (s, e) => { errors.Add(e.Exception); foreach (Form f in Application.OpenForms.Cast<Form>().ToList()) if (f.Modal) f.Close(); };
            Application.ThreadException += onError;   // an exception in a handler fails the test instead of opening Mono's error window
            watcher.Tick += Watch;
            watcher.Start();
            Main = new FrmMain();
            Main.Show();
        }

        /// <summary>Runs act on the next shown form of type T (a dialog the code opens and waits on).</summary>
        protected void When<T>(Action<T> act) where T : Form => answers.Add(new KeyValuePair<Func<Form, bool>, Action<Form>>(f => f is T, f => act((T)f)));

        /// <summary>Answers the next file dialog of dialog (Mono shows it as a form of its own) with path, as typed and confirmed.</summary>
        protected void ChooseFile(FileDialog dialog, string path) => answers.Add(new KeyValuePair<Func<Form, bool>, Action<Form>>(
            f => f.GetType().FullName.EndsWith("+DialogForm"), f =>
            {
                Get<ComboBox>(dialog, "fileNameComboBox").Text = path;
                Get<Button>(dialog, "openSaveButton").PerformClick();
            }));

        void Watch(object sender, EventArgs e)
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (!f.Visible) continue;
                if (f.GetType().FullName.Contains("MessageBox"))
                {
                    Messages.Add(string.Join(" ", f.GetType().GetFields(BindingFlags.Instance | BindingFlags.NonPublic)
                        .Where(x => x.FieldType == typeof(string)).Select(x => x.GetValue(f))));
                    f.Close();
                    return;
                }
                int i = answers.FindIndex(a => a.Key(f));
                if (i >= 0)
                {
                    var act = answers[i].Value;
                    answers.RemoveAt(i);
                    f.BeginInvoke((Action)(() =>              // not inside the tick, so message boxes it raises get closed
                    {
                        try { act(f); }
                        catch (Exception x) { onError(this, new System.Threading.ThreadExceptionEventArgs(x)); }
                    }));
                    return;
                }
            }
        }

        /// <summary>Step 4 as a user does it: the test dialog's Connect, then OK.</summary>
        protected void Connect()
        {
            When<FrmTest>(t => { Click(t, "TestCommand"); Click(t, "OKButton"); });
            Call(Main, "ButtonTest_Click");
            Assert.True(StdClass.std_IsTestable, "connection test failed: " + string.Join("; ", Messages));
        }

        public static T Get<T>(object o, string name)
        {
            for (var t = o.GetType(); t != null; t = t.BaseType)
            {
                var field = t.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
                if (field != null) return (T)field.GetValue(o);
            }
            throw new MissingFieldException(o.GetType().Name, name);
        }

        public static void Set(object o, string name, object value) =>
            o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).SetValue(o, value);

        public static void Click(Form f, string button) => Get<Button>(f, button).PerformClick();

        /// <summary>Calls an event handler of the form as the control's event does (sender, args).</summary>
        public static void Call(object o, string handler, EventArgs args = null)
        {
            var m = o.GetType().GetMethod(handler, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
            var p = m.GetParameters();
            m.Invoke(o, new object[] { o, args ?? (p[1].ParameterType == typeof(MouseEventArgs) ? new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
                : p[1].ParameterType == typeof(KeyEventArgs) ? new KeyEventArgs(Keys.Return) : EventArgs.Empty) });
        }

        /// <summary>Runs act after ms milliseconds, while the code under test pumps messages.</summary>
        protected static void After(int ms, Action act)
        {
            var t = new Timer { Interval = ms };
            t.Tick += (s, e) => { t.Dispose(); act(); };
            t.Start();
        }

        public virtual void Dispose()
        {
            watcher.Dispose();
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList()) f.Dispose();
            if (StdClass.SerialPort1 != null && StdClass.SerialPort1.IsOpen) StdClass.SerialPort1.Close();
            Dev.Dispose();
            Application.ThreadException -= onError;
            Assert.Empty(errors);
        }
    }
}
