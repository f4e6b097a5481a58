using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Xunit;

namespace FS_911Sample.Tests
{
    /// <summary>The device stand-in playing the FC-911, on TCP and on a serial link COM1 in a folder of its own.</summary>
    public class StandIn : IDisposable
    {
        public readonly Process Process;
        public readonly int Port;
        public readonly string Folder = Path.Combine(Path.GetTempPath(), "fc911-" + Guid.NewGuid().ToString("N"));
        readonly TcpClient probe;
        readonly StreamReader reader;

        public StandIn()
        {
            Directory.CreateDirectory(Folder);
            string root = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(root, "Directory.Build.props"))) root = Path.GetDirectoryName(root.TrimEnd('/'));
            Process = Process.Start(new ProcessStartInfo("mono", "\"" + Path.Combine(root, "bin", "DeviceStandIn.exe") +
                "\" --model FC911 --tcp 0 --serial \"" + Path.Combine(Folder, "COM1") + "\"")
            { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true });
            string line;
            while ((line = Process.StandardOutput.ReadLine()) != null && !line.StartsWith("SERIAL"))
                if (line.StartsWith("LISTEN")) Port = int.Parse(line.Substring(7));
            Directory.SetCurrentDirectory(Folder);
            probe = new TcpClient("127.0.0.1", Port);
            reader = new StreamReader(probe.GetStream());
        }

        /// <summary>Asks the controller a query of the test's own.</summary>
        public string Query(string query)
        {
            var bytes = System.Text.Encoding.ASCII.GetBytes(query + "\r\n");
            probe.GetStream().Write(bytes, 0, bytes.Length);
            return reader.ReadLine();
        }

        /// <summary>Logical positions in pulses (1 nm) of axis 1 and 2.</summary>
        public long[] Positions() => Query("Q:SP").Split(',').Take(2).Select(f => long.Parse(f.Substring(1).Trim())).ToArray();

        public bool Busy => Query("!:") == "B";

        public void Dispose()
        {
            probe.Close();
            Process.StandardInput.Close();
            if (!Process.WaitForExit(3000)) Process.Kill();
        }
    }

    /// <summary>A LAN link passed through to the stand-in, keeping what the program sent.</summary>
    public class Relay : IDisposable
    {
        readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        readonly StringBuilder sent = new StringBuilder();
        public int Port => ((IPEndPoint)listener.LocalEndpoint).Port;
        public string Sent { get { lock (sent) return sent.ToString(); } }

        public Relay(int devicePort)
        {
            listener.Start();
            new System.Threading.Thread(() =>
            {
                using (var program = listener.AcceptTcpClient())
                using (var device = new TcpClient("127.0.0.1", devicePort))
                {
                    new System.Threading.Thread(() => Copy(device.GetStream(), program.GetStream(), null)) { IsBackground = true }.Start();
                    Copy(program.GetStream(), device.GetStream(), sent);
                }
            }) { IsBackground = true }.Start();
        }

        static void Copy(Stream from, Stream to, StringBuilder keep)
        {
            var buf = new byte[4096];
            int n;
            try
            {
                while ((n = from.Read(buf, 0, buf.Length)) > 0)
                {
                    if (keep != null) lock (keep) keep.Append(Encoding.ASCII.GetString(buf, 0, n));
                    to.Write(buf, 0, n);
                }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
        }

        public void Dispose() => listener.Stop();
    }

    /// <summary>The part's jobs through MainForm and the windows it opens, against the stand-in.</summary>
    public class FS911Tests : IClassFixture<StandIn>, IDisposable
    {
        readonly StandIn device;
        readonly MainForm main;

        public FS911Tests(StandIn device)
        {
            this.device = device;
            SGRS232C.Language = false;
            SGRS232C.Controller = SGRS232C.mFS_911Sample;
            CtlClass.CtsHoldingChkFlg = true;
            SGRS232C.LastSaveUnit = null;
            main = new MainForm();
            main.Show();
        }

        public void Dispose()
        {
            main.Close();
            SGRS232C.std_IsTestable = false;
            if (SGLANC.TcpLan.Connected) { SGLANC.TcpLan.Close(); SGLANC.TcpLan = new TcpClient(); }
        }

        static T Find<T>(Control f, string name) where T : Control => (T)f.Controls.Find(name, true)[0];

        /// <summary>Set while a step pumps messages of its own (Pump, Messages), so that OpenControl runs no step inside.</summary>
        static int pumping;

        static void Pump(int ms)
        {
            pumping++;
            var until = DateTime.Now.AddMilliseconds(ms);
            while (DateTime.Now < until) { Application.DoEvents(); System.Threading.Thread.Sleep(10); }
            pumping--;
        }

        /// <summary>Runs open (which shows a modal window T) and works the window from a timer once it is idle; closes it afterwards.</summary>
        static void Drive<T>(Action open, Action<T> work, Func<T, bool> ready = null) where T : Form
        {
            bool done = false;
            Exception failure = null;
            var tick = new Timer { Interval = 100 };
            tick.Tick += (s, e) =>
            {
                var f = Application.OpenForms.OfType<T>().FirstOrDefault(x => !x.IsDisposed && x.Visible);
                if (f == null || done || CtlClass.WR_Doing || ready != null && !ready(f)) return;
                done = true;
                tick.Stop();
                try { work(f); } catch (Exception ex) { failure = ex; }
                if (!f.IsDisposed) f.Close();
            };
            tick.Start();
            open();
            tick.Dispose();
            if (failure != null) throw new Exception("in " + typeof(T).Name, failure);
            Assert.True(done);
        }

        /// <summary>Runs act, closing each message box it shows; returns their captions.</summary>
        static List<string> Messages(Action act)
        {
            var shown = new List<string>();
            var tick = new Timer { Interval = 100 };
            tick.Tick += (s, e) =>
            {
                foreach (var f in Application.OpenForms.Cast<Form>().ToList())
                    if (f.GetType().Name.Contains("MessageBox") && f.Visible) { shown.Add(f.Text); f.Close(); }
            };
            tick.Start();
            pumping++;
            act();
            pumping--;
            Pump(300);
            tick.Dispose();
            return shown;
        }

        /// <summary>Presses a button and lets it go after ms (the press ends in the window's wait, see OpenControl).</summary>
        static void Hold(Button b, int ms)
        {
            var args = new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0);
            var flags = BindingFlags.NonPublic | BindingFlags.Instance;
            Later(ms, () => typeof(Control).GetMethod("OnMouseUp", flags).Invoke(b, new object[] { args }));
            typeof(Control).GetMethod("OnMouseDown", flags).Invoke(b, new object[] { args });
        }

        static void Later(int ms, Action act)
        {
            var tick = new Timer { Interval = ms };
            tick.Tick += (s, e) => { tick.Dispose(); act(); };
            tick.Start();
        }

        void Connect()
        {
            Drive<FTest>(main.ButtonTest.PerformClick, f => f.TestCommand.PerformClick());
            Assert.True(SGRS232C.std_IsTestable);
        }

        /// <summary>Opens the control window and takes the steps, each once the window waits with Check_str "B" and the stages
        /// stand still; then End, unless a step closed the window. The window polls in that wait until the next action (from
        /// Shown, and at the end of each action), so a click that starts an action returns only after End: it is a step's last
        /// act, and what it did is checked by the next step.</summary>
        void OpenControl(params Action<FAxisCtl>[] steps)
        {
            int next = 0;
            bool over = false;
            Exception failure = null;
            Action poll = null;
            // A timer of its own for each try: a timer does not tick again while a tick of its is still running.
            poll = () => Later(100, () =>
            {
                var f = Application.OpenForms.OfType<FAxisCtl>().FirstOrDefault(x => !x.IsDisposed && x.Visible);
                if (over) return;
                if (f == null || pumping > 0 || CtlClass.Check_str != "B" || device.Busy) { poll(); return; }
                if (next == steps.Length || failure != null) { Click(f, "EndCmd"); return; }
                poll();
                try { steps[next++](f); } catch (Exception ex) { failure = ex; }
            });
            poll();
            main.ButtonControl.PerformClick();
            over = true;
            if (failure != null) throw new Exception("in FAxisCtl", failure);
            Assert.Equal(steps.Length, next);
            Assert.True(main.Enabled);
        }

        void Control(params Action<FAxisCtl>[] steps)
        {
            Connect();
            OpenControl(steps);
        }

        static void Click(Control f, string name) => Find<Button>(f, name).PerformClick();

        [Fact]
        public void SerialConnectTestShowsOkAndDisconnectShowsOff()
        {
            Drive<FTest>(main.ButtonTest.PerformClick, f =>
            {
                f.TestCommand.PerformClick();
                Assert.True(f.OKPicture.Visible);
                Assert.True(SGRS232C.SerialPort1.IsOpen);
                Assert.Equal("REMOTE", device.Query("MODE?"));
                f.ButtonDisconnect.PerformClick();
                Assert.True(f.OFFPicture.Visible);
            });
            Assert.False(SGRS232C.std_IsTestable);
            Assert.False(SGRS232C.SerialPort1.IsOpen);
            Assert.False(main.ButtonControl.Enabled);
        }

        [Fact]
        public void LanSettingsPointTheLanConnectTestAtTheController()
        {
            var relay = new Relay(device.Port);
            string host = SGLANC.LAN_RemoteHost;
            Drive<FLanSetting>(main.ButtonLan.PerformClick, f =>
            {
                // A port that is not a number is refused as a whole: nothing is stored and the window stays open.
                f.TextHost.Text = "10.0.0.9";
                f.TextPort.Text = "abc";
                Assert.Equal(new[] { "Error" }, Messages(f.OKButton.PerformClick));
                Assert.True(f.Visible);
                Assert.Equal(host, SGLANC.LAN_RemoteHost);
                Assert.Equal(host, SGLANC.Host);
                f.TextHost.Text = "127.0.0.1";
                f.TextPort.Text = relay.Port.ToString();
                f.TextTimOut.Text = "7";
                f.OKButton.PerformClick();
            });
            Assert.Equal("127.0.0.1", SGLANC.Host);
            Assert.Equal(relay.Port, SGLANC.PortNum);
            Assert.Equal(7, SGLANC.TimeOut);
            main.RadioLAN.Checked = true;
            Connect();
            Assert.Equal(SGRS232C.IF_LAN, SGRS232C.Interface);
            // Over LAN the control window reads the axes and their speeds like over the serial link.
            long before = 0;
            OpenControl(f =>
            {
                Assert.Equal(device.Query("DR:1N").Substring(1), Find<TextBox>(f, "Label_Speed_0").Text);
                Assert.True(Find<GroupBox>(f, "GroupBox_Axis_1").Visible);
                before = device.Positions()[0];
                Find<TextBox>(f, "TextBox_Move_0").Text = "700";
                Click(f, "Button_Right_0");
            }, f => Assert.Equal(before + 700, device.Positions()[0]));
            Drive<FTest>(main.ButtonTest.PerformClick, f =>
            {
                f.ButtonDisconnect.PerformClick();
                Assert.True(f.OFFPicture.Visible);
            });
            Assert.False(SGRS232C.std_IsTestable);
            relay.Dispose();
            // Each command goes out with one line end.
            Assert.DoesNotContain("\r\n\r\n", relay.Sent);
            Assert.Contains("M:1+N700\r\nG\r\n", relay.Sent);
        }

        [Fact]
        public void UnitAndQuantityPerPulseSetWhatTheControlWindowSends()
        {
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Find<ComboBox>(f, "comboBox1").SelectedIndex = 4;
                f.OKButton.PerformClick();
            });
            Assert.Equal("/ °", SGRS232C.UnitStr);
            // The per-pulse windows list the same units: each opens on the one chosen, and what is chosen there is sent.
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Assert.Equal(4, Find<ComboBox>(f, "comboBox1").SelectedIndex);
                Drive<FPulseSetting>(f.ButtonSetmpp_Ax1.PerformClick, p =>
                {
                    var unit = Find<ComboBox>(p, "ComboUnitType");
                    Assert.Equal("degree", unit.Text);
                    Find<RadioButton>(p, "RadioPulseType_2").PerformClick();
                    unit.SelectedIndex = unit.FindStringExact("mm");
                    Find<TextBox>(p, "TextMovePerPulse").Text = "0.000001";
                    Click(p, "ButtonOK");
                });
                // The unit window's list shows the unit chosen there, and its OK keeps it.
                Assert.Equal(3, Find<ComboBox>(f, "comboBox1").SelectedIndex);
                f.OKButton.PerformClick();
            });
            Assert.Equal(0.000001, SGRS232C.MovePerPulse);
            Assert.Equal(1, SGRS232C.PulseType);
            long before = 0;
            Control(f =>
            {
                Assert.Equal("mm", Find<Label>(f, "Label_PosiUnit_0").Text);
                Assert.Equal(device.Query("DR:1M").Substring(1), Find<TextBox>(f, "Label_Speed_0").Text);
                before = device.Positions()[1];
                Find<TextBox>(f, "TextBox_Move_1").Text = "0.002";
                Click(f, "Button_Right_1");
            }, f => Assert.Equal(before + 2000, device.Positions()[1]));
            // A divide chosen in the other axis' window gives the quantity per pulse: 0.002 mm a full step / 4.
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Drive<FPulseSetting1>(f.ButtonSetmpp_Ax2.PerformClick, p =>
                {
                    Assert.Equal("mm", Find<ComboBox>(p, "ComboUnitType").Text);
                    Find<RadioButton>(p, "RadioPulseType_1").PerformClick();
                    Find<TextBox>(p, "TextDivide").Text = "4";
                    Click(p, "ButtonOK");
                });
                f.ButtonCancel.PerformClick();
            });
            // The move boxes start at 100 pulses.
            OpenControl(f => Assert.Equal("0.05", Find<TextBox>(f, "TextBox_Move_0").Text));
            // In nm the divide splits the full step in nm: 2000 nm / 4, so speeds in nm/s are in range and End closes the window.
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Drive<FPulseSetting>(f.ButtonSetmpp_Ax1.PerformClick, p =>
                {
                    Find<ComboBox>(p, "ComboUnitType").SelectedIndex = 1;
                    Find<TextBox>(p, "TextDivide").Text = "4";
                    Click(p, "ButtonOK");
                });
                f.OKButton.PerformClick();
            });
            OpenControl(f =>
            {
                // No speed is refused (ValidateChildren stops at the first box it refuses, hence twice); 100 pulses are 50000 nm.
                Assert.Empty(Messages(() => { f.ValidateChildren(); f.ValidateChildren(); }));
                Assert.Equal("50000", Find<TextBox>(f, "TextBox_Move_1").Text);
            });
            // A unit chosen later in the unit window takes the divide in that unit: 2 µm / 4.
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Find<ComboBox>(f, "comboBox1").SelectedIndex = 2;
                f.OKButton.PerformClick();
            });
            OpenControl(f => Assert.Equal("50", Find<TextBox>(f, "TextBox_Move_1").Text));
            // A per-pulse window cancelled leaves the unit picked in the list, so OK keeps it.
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Find<ComboBox>(f, "comboBox1").SelectedIndex = 3;
                Drive<FPulseSetting>(f.ButtonSetmpp_Ax1.PerformClick, p => Click(p, "ButtonCancel"));
                f.OKButton.PerformClick();
            });
            Assert.Equal("mm", SGRS232C.UnitStr);
        }

        [Fact]
        public void APerPulseWindowClosesWithAnEntryNotYetANumber()
        {
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Drive<FPulseSetting>(f.ButtonSetmpp_Ax1.PerformClick, p => Close(p));
                Drive<FPulseSetting1>(f.ButtonSetmpp_Ax2.PerformClick, p => Close(p));
            });

            void Close(Form p)
            {
                Find<RadioButton>(p, "RadioPulseType_1").PerformClick();
                Find<TextBox>(p, "TextDivide").Text = "4x";
                var shown = Messages(p.Close);
                bool open = p.Visible;
                Find<TextBox>(p, "TextDivide").Text = "4";   // so that a window left open still closes
                Assert.Empty(shown);
                Assert.False(open);
            }
        }

        [Fact]
        public void FractionsGoOutWithAPointWhereTheMachineWritesThemWithAComma()
        {
            var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            try
            {
                Drive<FStages>(main.ButtonUnit.PerformClick, f =>
                {
                    Find<ComboBox>(f, "comboBox1").SelectedIndex = 3;
                    f.OKButton.PerformClick();
                });
                long before = 0;
                Control(f =>
                {
                    Find<TextBox>(f, "Label_Speed_0").Text = "0,5";
                    Click(f, "Button_Speed_0");
                    Pump(300);
                    Assert.Equal("F0.5", device.Query("DR:1M"));
                    Find<TextBox>(f, "Label_Speed_0").Text = "1";
                    Click(f, "Button_Speed_0");
                    Pump(300);
                    before = device.Positions()[1];
                    Find<TextBox>(f, "TextBox_Move_1").Text = "0,002";
                    Click(f, "Button_Right_1");
                }, f => Assert.Equal(before + 2000, device.Positions()[1]));
            }
            finally
            {
                System.Threading.Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void RelativeMovesOnBothAxesAndTheirDisplay()
        {
            long[] start = null;
            Control(f =>
            {
                start = device.Positions();
                Find<TextBox>(f, "TextBox_Move_0").Text = "1500";
                Click(f, "Button_Right_0");
            }, f =>
            {
                Assert.Equal(start[0] + 1500, device.Positions()[0]);
                Assert.Equal((start[0] + 1500).ToString(), Find<Label>(f, "Label_Position_0").Text);
                Click(f, "Button_Left_0");
            }, f =>
            {
                Assert.Equal(start[0], device.Positions()[0]);
                Find<TextBox>(f, "TextBox_Move_1").Text = "2500";
                Click(f, "Button_Left_1");
            }, f =>
            {
                Assert.Equal(new[] { start[0], start[1] - 2500 }, device.Positions());
                Assert.Equal((start[1] - 2500).ToString(), Find<Label>(f, "Label_Position_1").Text);
                Assert.True(Find<Button>(f, "Button_Right_0").Enabled);
                f.Close();   // by the window's X: it ends the window as End does
            });
        }

        [Fact]
        public void SetZeroReturnToZeroAndOrigin()
        {
            Control(f =>
            {
                Find<TextBox>(f, "TextBox_Move_0").Text = "3000";
                Click(f, "Button_Right_0");
            }, f => Click(f, "Button_Set0_0"), f =>
            {
                Assert.Equal(0, device.Positions()[0]);
                Assert.Equal("0", Find<Label>(f, "Label_Position_0").Text);
                Click(f, "Button_Right_0");
            }, f => Click(f, "Button_Right_0"), f =>
            {
                Assert.Equal(6000, device.Positions()[0]);
                Click(f, "Button_Return0_0");
            }, f =>
            {
                Assert.Equal(0, device.Positions()[0]);
                Click(f, "Button_Right_1");
            }, f => Click(f, "Button_Origin_1"), f =>
            {
                Assert.Equal(0, device.Positions()[1]);
                Assert.Equal("R", device.Query("Q:SP").Split(',')[8]);
            });
        }

        [Fact]
        public void HoldToJogFastAndSlowStopsOnRelease()
        {
            long start = 0, fast = 0;
            Control(f =>
            {
                start = device.Positions()[0];
                Hold(Find<Button>(f, "Button_RightFF_0"), 300);
            }, f =>
            {
                fast = device.Positions()[0] - start;
                start = device.Positions()[0];
                Hold(Find<Button>(f, "Button_LeftF_0"), 300);
            }, f =>
            {
                long slow = device.Positions()[0] - start;
                // 1 mm/s fast, a tenth of it slow: held 300 ms each.
                Assert.InRange(fast, 150000, 1000000);
                Assert.InRange(slow, -80000, -1);
                Pump(200);
                Assert.Equal(start + slow, device.Positions()[0]);
            });
        }

        [Fact]
        public void StopEndsAMoveEarlyAndSpeedIsSent()
        {
            long start = 0;
            Control(f =>
            {
                Find<TextBox>(f, "Label_Speed_0").Text = "2000000";
                f.ValidateChildren();
                Click(f, "Button_Speed_0");
                Pump(300);   // the command gets no reply; let it through the serial link
                Assert.Equal("F2000000", device.Query("DR:1P"));
                start = device.Positions()[0];
                Find<TextBox>(f, "TextBox_Move_0").Text = "40000000";
                Later(300, () => Click(f, "Button_Stop_0"));
                Click(f, "Button_Right_0");
            }, f =>
            {
                long moved = device.Positions()[0] - start;
                Assert.InRange(moved, 1, 20000000);
                Assert.Equal("R", device.Query("Q:SP").Split(',')[8]);
                Find<TextBox>(f, "TextBox_Move_0").Text = moved.ToString();
                Click(f, "Button_Left_0");
            }, f => Assert.Equal(start, device.Positions()[0]));
        }

        [Fact]
        public void AMoveLongerThanTheCommandTimeOutGivesTheWindowBackWhileTheStageMoves()
        {
            bool back = false;
            Control(f =>
            {
                CtlClass.CmdTimOut = 1;   // 30 s in use; a 40 s move outlasts either
                Find<TextBox>(f, "TextBox_Move_0").Text = "40000000";
                Later(2500, () => { back = Find<Button>(f, "Button_Right_0").Enabled && device.Busy; Click(f, "Button_Stop_0"); });
                Click(f, "Button_Right_0");
            });
            Assert.True(back);
        }

        [Fact]
        public void TerminalSendsALineAndShowsTheReply()
        {
            Connect();
            string shown = null;
            Drive<FTerminal>(main.ButtonTerminal.PerformClick, f =>
            {
                var close = new Timer { Interval = 500 };
                close.Tick += (s, e) => { close.Stop(); shown = f.TemTextBox.Text; f.ButtonEnd.PerformClick(); };
                close.Start();
                f.SendText.Text = "AN:";
                typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(f.SendText, new object[] { new KeyEventArgs(Keys.Return) });
                close.Dispose();
            });
            Assert.Equal("AN:\r\n1,2\r\n", shown);
        }

        [Fact]
        public void TerminalShowsRepliesAgainAfterAFailedSend()
        {
            Connect();
            string shown = null;
            Drive<FTerminal>(main.ButtonTerminal.PerformClick, f =>
            {
                var enter = new object[] { new KeyEventArgs(Keys.Return) };
                var keyDown = typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance);
                SGRS232C.SerialPort1.Close();
                f.SendText.Text = "AN:";
                Assert.Equal(new[] { "Transmission prosessing" }, Messages(() => keyDown.Invoke(f.SendText, enter)));
                SGRS232C.SerialPort1.Open();
                var close = new Timer { Interval = 500 };
                close.Tick += (s, e) => { close.Stop(); shown = f.TemTextBox.Text; f.ButtonEnd.PerformClick(); };
                close.Start();
                f.SendText.Text = "AN:";
                keyDown.Invoke(f.SendText, enter);   // returns once End is pressed, or at once when nothing is read
                close.Dispose();
                shown = shown ?? f.TemTextBox.Text;
            });
            Assert.Equal("AN:\r\nAN:\r\n1,2\r\n", shown);
        }

        [Fact]
        public void ConnectTestFailsOnAMissingPortAnotherModelOrNoLanListener()
        {
            main.TextPort.Text = "COM9";
            List<string> shown = null;
            Drive<FTest>(main.ButtonTest.PerformClick, f =>
            {
                shown = Messages(f.TestCommand.PerformClick);
                Assert.True(f.NGPicture.Visible);
            });
            Assert.Equal(new[] { "Communication Error" }, shown);
            Assert.False(SGRS232C.std_IsTestable);

            main.TextPort.Text = "COM1";
            SGRS232C.STController = "611";
            Drive<FTest>(main.ButtonTest.PerformClick, f => shown = Messages(f.TestCommand.PerformClick));
            Assert.Equal(new[] { " Controller selected not same " }, shown);
            Assert.False(SGRS232C.std_IsTestable);
            Assert.False(main.ButtonControl.Enabled);

            var unused = new TcpListener(System.Net.IPAddress.Loopback, 0);
            unused.Start();
            SGLANC.Host = "127.0.0.1";
            SGLANC.PortNum = ((System.Net.IPEndPoint)unused.LocalEndpoint).Port;
            unused.Stop();
            main.RadioLAN.Checked = true;
            SGRS232C.STController = "911";
            Drive<FTest>(main.ButtonTest.PerformClick, f => shown = Messages(f.TestCommand.PerformClick));
            Assert.Equal(new[] { "TCP/IP" }, shown);
            Assert.False(SGRS232C.std_IsTestable);
        }

        [Fact]
        public void AFailedLanConnectTestLeavesNoLinkOpenSoTheNextTestPasses()
        {
            // First a port where something listens but never answers, then the controller's.
            var silent = new TcpListener(IPAddress.Loopback, 0);
            silent.Start();
            SGLANC.Host = "127.0.0.1";
            SGLANC.PortNum = ((IPEndPoint)silent.LocalEndpoint).Port;
            main.RadioLAN.Checked = true;
            Drive<FTest>(main.ButtonTest.PerformClick, f =>
            {
                f.TestCommand.PerformClick();
                Assert.True(f.NGPicture.Visible);
            });
            Assert.False(SGRS232C.std_IsTestable);
            SGLANC.PortNum = device.Port;
            List<string> shown = null;
            Drive<FTest>(main.ButtonTest.PerformClick, f => shown = Messages(f.TestCommand.PerformClick));
            silent.Stop();
            Assert.Empty(shown);
            Assert.True(SGRS232C.std_IsTestable);
        }

        [Fact]
        public void EntriesOutOfRangeAreRefused()
        {
            Control(f =>
            {
                string speed = Find<TextBox>(f, "Label_Speed_0").Text;
                Find<TextBox>(f, "Label_Speed_0").Text = "0";
                Assert.Equal(new[] { "Error" }, Messages(() => f.ValidateChildren()));
                Assert.Equal(speed, Find<TextBox>(f, "Label_Speed_0").Text);
                Find<TextBox>(f, "TextBox_Move_1").Text = "abc";
                Assert.Equal(new[] { "Error" }, Messages(() => f.ValidateChildren()));
                Assert.Equal("100", Find<TextBox>(f, "TextBox_Move_1").Text);
            });
        }

        [Fact]
        public void ARefusedSpeedPutsBackTheFractionalSpeedGivenBefore()
        {
            Drive<FStages>(main.ButtonUnit.PerformClick, f =>
            {
                Drive<FPulseSetting>(f.ButtonSetmpp_Ax1.PerformClick, p =>
                {
                    Find<RadioButton>(p, "RadioPulseType_2").PerformClick();
                    var unit = Find<ComboBox>(p, "ComboUnitType");
                    unit.SelectedIndex = unit.FindStringExact("mm");
                    Find<TextBox>(p, "TextMovePerPulse").Text = "0.000001";
                    Click(p, "ButtonOK");
                });
                f.OKButton.PerformClick();
            });
            Control(f =>
            {
                var speed = Find<TextBox>(f, "Label_Speed_0");
                speed.Text = "2.5";
                Assert.Empty(Messages(() => f.ValidateChildren()));
                speed.Text = "0";
                Assert.Equal(new[] { "Error" }, Messages(() => f.ValidateChildren()));
                Assert.Equal("2.5", speed.Text);
            });
        }
    }
}
