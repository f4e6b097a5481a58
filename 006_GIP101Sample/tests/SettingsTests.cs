// Steps 1 to 4 of the main window's Settings tab, and the program's start.
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace GIP101Sample.Tests
{
    public class SettingsTests : Session
    {
        [Fact]
        public void CommSettingsApplyToThePortAndAWrongPortIsRefused()
        {
            FrmComm shown = null;
            When<FrmComm>(d =>
            {
                shown = d;
                d.ComList.Text = "COMX";
                d.OKButton.PerformClick();            // refused: the dialog stays open
                Assert.False(d.IsDisposed);
                d.ComList.Text = "COM2";
                d.BaudList.SelectedItem = "38400";
                d.DlmList.SelectedIndex = 1;
                d.TxtStpTimeout.Text = "20";
                d.OKButton.PerformClick();
            });
            Call(Main, "ButtonSetPC_Click");
            Assert.Contains(Messages, m => m.Contains("COM1, COM2"));
            Assert.Equal("COM2", StdClass.SerialPort1.PortName);
            Assert.Equal(38400, StdClass.SerialPort1.BaudRate);
            Assert.Equal("\r", StdClass.Comm_Delimiter);
            Assert.Equal(20, CtlClass.StpTimOut);
            // Left undisposed, the window and the message boxes it owns are finalized at exit, where un-owning them lays the
            // window out again with fonts already finalized: GDI+ InvalidParameter, exit code 255.
            Assert.True(shown.IsDisposed);
        }

        [Fact]
        public void ConnectionTestOpensFunctionsAndDisconnectClosesThePort()
        {
            Connect();
            Assert.True(Main.Enabled);
            Assert.Equal(1, Get<TabControl>(Main, "TabControl1").SelectedIndex);
            Assert.False(Get<Button>(Main, "ButtonSetPC").Enabled);
            var t = new FrmTest();
            t.Show();
            Click(t, "ButtonDisconnect");
            Assert.False(StdClass.SerialPort1.IsOpen);
            Assert.False(StdClass.std_IsTestable);
        }

        [Fact]
        public void ConnectionTestFailsWhereNoControllerAnswers()
        {
            When<FrmComm>(d => { d.ComList.Text = "COM7"; d.OKButton.PerformClick(); });
            Call(Main, "ButtonSetPC_Click");
            When<FrmTest>(t => { Click(t, "TestCommand"); Click(t, "OKButton"); });
            Call(Main, "ButtonTest_Click");
            Assert.False(StdClass.std_IsTestable);
            Assert.True(Get<Button>(Main, "ButtonSetPC").Enabled);
            Assert.Contains(Messages, m => m.Contains("device open"));
        }

        [Fact]
        public void AFailedConnectionTestLeavesThePortClosedSoTheNextTestTakesTheNewPort()
        {
            // COM2: a serial line with no controller on it, which only sends back what it gets.
            string com2 = Path.Combine(Dev.Dir, "COM2");
            var line = Process.Start(new ProcessStartInfo("socat", "pty,link=\"" + com2 + "\",raw,echo=0 EXEC:cat") { UseShellExecute = false });
            for (int i = 0; i < 100 && !File.Exists(com2); i++) System.Threading.Thread.Sleep(50);
            try
            {
                When<FrmComm>(d => { d.ComList.Text = "COM2"; d.OKButton.PerformClick(); });
                Call(Main, "ButtonSetPC_Click");
                When<FrmTest>(t => { Click(t, "TestCommand"); Click(t, "OKButton"); });
                Call(Main, "ButtonTest_Click");
                Assert.False(StdClass.std_IsTestable);
                When<FrmComm>(d => { d.ComList.Text = "COM1"; d.OKButton.PerformClick(); });
                Call(Main, "ButtonSetPC_Click");
                Connect();
                Assert.Equal("COM1", StdClass.SerialPort1.PortName);
            }
            finally
            {
                line.Kill();
            }
        }
    }
}
