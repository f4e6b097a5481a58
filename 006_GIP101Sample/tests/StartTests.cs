// The program's start (its command line, as the launcher passes it), Step 1, Step 2, Version and End.
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace GIP101Sample.Tests
{
    public class StartTests : Session
    {
        /// <summary>Runs the program's Main with args; answer acts on its main window (the test's own window is hidden).</summary>
        void Start(System.Action<FrmMain> answer, params string[] args)
        {
            Main.Hide();
            if (answer != null) When<FrmMain>(answer);
            typeof(FrmMain).Assembly.GetType("GIP101Sample.Program").GetMethod("Main", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, new object[] { args });
        }

        [Fact]
        public void StartNeedsMid38()
        {
            Start(null, "/JP");
            Start(null, "/MID=39");
            Assert.Equal(2, Messages.Count);
            Assert.Contains("ソフトウェアを起動できません!", Messages[0]);
            Assert.Contains("Can not start the application !", Messages[1]);
        }

        [Fact]
        public void JapaneseStartShowsVersionAndEnds()
        {
            FrmMain shown = null;
            Start(m => { shown = m; Call(m, "MnuVersion_Click"); Click(m, "ButtonEnd"); }, "/JP", "/MID=38");
            Assert.Equal("ステージ操作", Get<Button>(shown, "ButtonControl").Text);
            Assert.Contains(Messages, m => m.Contains("GIP101Sample Version 1.0.0"));
            Assert.True(shown.IsDisposed);
        }

        [Fact]
        public void ChooseControllerStartsTheLauncherAndCloses()
        {
            // Under the test runner the program's folder holds no ValteFen.exe: the start fails, is reported, and the window closes.
            FrmMain shown = null;
            Start(m => { shown = m; Assert.True(Get<Button>(m, "ButtonSetDrive").Visible); Click(m, "ButtonSetDrive"); }, "/MID=38");
            Assert.True(StdClass.ValteFenMode);
            Assert.Contains(Messages, m => m.Contains("Can not start the application !"));
            Assert.True(shown.IsDisposed);
        }

        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void QuantityPerPulseDialogCancelsWithAWrongEntryLeft(bool byWindow)
        {
            bool stayed = false;
            When<FrmStage>(s =>
            {
                When<FrmPulseSet>(p =>
                {
                    var box = Get<TextBox>(p, "TextMovePerPulse");
                    box.Focus();
                    box.Text = "abc";
                    if (byWindow) p.Close();
                    else if (Get<Button>(p, "ButtonCancel").Focus()) Click(p, "ButtonCancel");   // a click moves the focus first
                    stayed = p.Visible;
                    if (stayed) { box.Text = "1"; p.Close(); }
                });
                Click(s, "ButtonSetmpp_Ax1");
                Click(s, "ButtonCancel");
            });
            Call(Main, "ButtonSetStage_Click");
            Assert.False(stayed);
            Assert.Equal(1, StdClass.MovePerPulse);
        }

        [Fact]
        public void StageAndQuantityPerPulseDecideTheMoveInMillimetres()
        {
            When<FrmStage>(s =>
            {
                Get<RadioButton>(s, "RadioStage_Ax1_A_2").Checked = true;
                When<FrmPulseSet>(p =>
                {
                    Get<ComboBox>(p, "ComboUnitType").SelectedIndex = 1;
                    Get<RadioButton>(p, "RadioPulseType_1").PerformClick();
                    Get<TextBox>(p, "TextDivide").Text = "2";
                    Click(p, "ButtonOK");
                });
                Click(s, "ButtonSetmpp_Ax1");
                Click(s, "ButtonOK");
            });
            Call(Main, "ButtonSetStage_Click");
            Assert.True(Main.Enabled);
            Assert.Equal("1: OSMS(SGSP)26 Series", Get<Label>(Main, "LabelStage").Text);
            Assert.Equal("mm", StdClass.UnitStr);
            Assert.Equal(0.001, StdClass.MovePerPulse, 9);   // the full step of the stage stored when the dialog opened (0.002 mm), divided by 2
            Connect();
            var f = new FrmAxisCtl();
            f.Show();
            Get<TextBox>(f, "TextBox_Move_0").Text = "3";
            Call(f, "TextBox_Move_0_Validating", new System.ComponentModel.CancelEventArgs());
            Click(f, "Button_Right_0");
            Assert.Equal(3000, Dev.Position());
            Assert.Equal("3", Get<Label>(f, "Label_Position_0").Text);
        }
    }
}
