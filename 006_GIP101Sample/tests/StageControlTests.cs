// Stage control (FrmAxisCtl) against the stand-in: each button as a user presses it.
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;
using Xunit;

namespace GIP101Sample.Tests
{
    public class StageControlTests : Session
    {
        readonly FrmAxisCtl f;

        public StageControlTests()
        {
            Connect();
            f = new FrmAxisCtl();
            f.Show();
        }

        void Amount(string text)
        {
            Get<TextBox>(f, "TextBox_Move_0").Text = text;
            var e = new CancelEventArgs();
            Call(f, "TextBox_Move_0_Validating", e);
        }

        string Shown => Get<Label>(f, "Label_Position_0").Text;

        [Fact]
        public void RelativeMovesSetZeroAndReturnToZero()
        {
            Amount("2500");
            Click(f, "Button_Right_0");
            Assert.Equal(2500, Dev.Position());
            Assert.Equal("2500", Shown);
            Amount("1000");
            Click(f, "Button_Left_0");
            Assert.Equal(1500, Dev.Position());
            Click(f, "Button_Set0_0");
            Assert.Equal(0, Dev.Position());
            Click(f, "Button_Right_0");
            Assert.Equal(1000, Dev.Position());
            Click(f, "Button_Return0_0");
            Assert.Equal(0, Dev.Position());
            Assert.Equal("0", Shown);
            Click(f, "Button_Origin_0");           // the mechanical origin lies 1500 below the logical zero set above
            Assert.Equal(0, Dev.Position());
            Amount("1000");
            Click(f, "Button_Left_0");
            Assert.Equal(-1000, Dev.Position());
        }

        [Fact]
        public void AmountOutOfRangeOrNotWholeIsRefused()
        {
            Amount("12.5");
            Amount("100000000");
            Assert.Equal(2, Messages.Count);
            Assert.Equal("1000", Get<TextBox>(f, "TextBox_Move_0").Text);
            Click(f, "Button_Right_0");
            Assert.Equal(1000, Dev.Position());
        }

        [Fact]
        public void AmountInMillimetresMayHaveAFraction()
        {
            StdClass.UnitType = 1;
            StdClass.MovePerPulse = 0.001;
            Amount("2.5");
            Click(f, "Button_Right_0");
            Assert.Empty(Messages);
            Assert.Equal(2500, Dev.Position());
        }

        [Theory]
        [InlineData("Button_RightFF_0", 1)]
        [InlineData("Button_LeftF_0", -1)]
        public void HoldToJogRunsUntilTheButtonIsReleased(string button, int sign)
        {
            After(500, () => Call(f, button + "_MouseUp"));
            Call(f, button + "_MouseDown");
            long p = Dev.Position() * sign;
            Assert.InRange(p, 500, 20000);
            Assert.Equal(p * sign, long.Parse(Shown));
        }

        [Fact]
        public void StopEndsAMoveEarly()
        {
            Amount("50000");
            After(400, () => Click(f, "Button_Stop_0"));
            Click(f, "Button_Right_0");
            Assert.InRange(Dev.Position(), 1000, 20000);
            Assert.True(Get<Button>(f, "Button_Right_0").Enabled);
        }

        [Fact]
        public void SpeedSetInTheSpeedDialogIsSent()
        {
            When<FrmSpeed>(d =>
            {
                Get<TextBox>(d, "TextSpeed").Text = "40000";
                Call(d, "TextSpeed_Validating", new CancelEventArgs());
                Click(d, "ButtonOK");
            });
            Click(f, "Button_Speed_0");
            Assert.Equal("40000", Get<Label>(f, "Label_Speed_0").Text);
            Amount("20000");
            var watch = Stopwatch.StartNew();
            Click(f, "Button_Right_0");
            Assert.InRange(watch.ElapsedMilliseconds, 300, 1800);   // 0.5 s at 40000 pulses/s (2 s at the old 10000)
        }

        [Fact]
        public void SpeedShownInMillimetresPassesItsOwnCheck()
        {
            StdClass.UnitType = 1;
            StdClass.MovePerPulse = 0.00025;           // the fast speed, 10000 pulses/s, shows as 2.5
            var e = new CancelEventArgs();
            When<FrmSpeed>(d =>
            {
                Call(d, "TextSpeed_Validating", e);
                if (e.Cancel) Get<TextBox>(d, "TextSpeed").Text = "3";   // else the dialog cannot close
                Click(d, "ButtonOK");
            });
            Click(f, "Button_Speed_0");
            Assert.False(e.Cancel);
            Assert.Empty(Messages);
        }

        [Fact]
        public void DetailedSpeedsAreSentAsEntered()
        {
            When<FrmSpeed>(d =>
            {
                When<FrmSpeedDetail>(x =>
                {
                    foreach (var (box, text) in new[] { ("TextS", "1000"), ("TextF", "30000"), ("TextR", "100") })
                    {
                        Get<TextBox>(x, box).Text = text;
                        Call(x, box + "_Validating", new CancelEventArgs());
                    }
                    Click(x, "ButtonOK");
                });
                Click(d, "ButtonDetail");
                Click(d, "ButtonOK");
            });
            Click(f, "Button_Speed_0");
            Assert.Equal(new[] { 1000, 30000, 100 }, new[] { Get<int>(f, "SlowS"), Get<int>(f, "FastS"), Get<int>(f, "RateS") });
            Assert.Equal("30000", Get<Label>(f, "Label_Speed_0").Text);
        }

        [Fact]
        public void DetailedSpeedsCancelWithASlowSpeedOfZero()
        {
            bool stayed = false;
            When<FrmSpeed>(d =>
            {
                When<FrmSpeedDetail>(x =>
                {
                    Click(x, "ButtonCancel");
                    stayed = x.Visible;
                    if (stayed) { Get<TextBox>(x, "TextS").Text = "1"; x.Close(); }
                });
                Get<TextBox>(d, "TextSpeed").Text = "50";   // a fast speed of 50 pulses/s gives a slow speed of 0
                Call(d, "TextSpeed_Validating", new CancelEventArgs());
                Click(d, "ButtonDetail");
                Click(d, "ButtonCancel");
            });
            Click(f, "Button_Speed_0");
            Assert.False(stayed);
        }

        [Fact]
        public void StoredPositionIsWhereGoToReturns()
        {
            Amount("1200");
            Click(f, "Button_Right_0");
            Click(f, "ButtonP3");
            Assert.Equal("1200", Get<Label>(f, "LabelP3").Text);
            Assert.Equal("1200", Dev.Ask("?:3").Trim());
            Click(f, "Button_Right_0");
            Click(f, "Button_Right_0");
            Assert.Equal(3600, Dev.Position());
            Click(f, "ButtonPG3");
            Assert.Equal(1200, Dev.Position());
            Assert.True(Get<Button>(f, "ButtonPG1").Enabled);
            // Go to pressed while a held jog still runs is refused and leaves the window usable.
            After(300, () => Click(f, "ButtonPG3"));
            After(600, () => Call(f, "Button_RightFF_0_MouseUp"));
            Call(f, "Button_RightFF_0_MouseDown");
            Assert.InRange(Dev.Position(), 1500, 30000);
            Assert.True(Get<Button>(f, "ButtonPG1").Enabled);
            Assert.True(Get<TextBox>(f, "TextBox_Move_0").Enabled);
        }

        [Fact]
        public void EndClosesStageControl()
        {
            f.Close();
            When<FrmAxisCtl>(x => Click(x, "EndCmd"));
            Call(Main, "ButtonControl_Click");
            Assert.True(Main.Enabled);
            Assert.False(CtlClass.AxisCtl_Flg);
        }

        [Fact]
        public void ClosingByTheWindowClearsTheControlFlag()
        {
            Assert.True(CtlClass.AxisCtl_Flg);
            f.Close();
            Assert.False(CtlClass.AxisCtl_Flg);
        }
    }
}
