/*
 * Drives one stage axis from a dialog. Load sets captions and units, creates the IAxesClass object
 * used for all axis commands, sends the speed through CtlClass and reads up to five stored
 * positions into LabelP1 to LabelP5. The button handlers then move the axis by a set amount, jog
 * it while a button is held, return it to origin, zero it, or store and go to numbered positions.
 * Most actions first pass Check2Act, which uses Actflg as a busy flag. Longer moves grey out
 * inputs with DisableControl, leaving only Stop usable, until EnableControl runs. Move amounts are
 * kept in pulses, while the screen shows units through StdClass conversions.
 */
using System;
using System.Windows.Forms;

namespace GIP101Sample
{
    public partial class FrmAxisCtl : Form
    {
        /// <summary>
        /// Created in Load, and every handler that moves or queries the axis goes through it, so
        /// those handlers depend on Load having run first.
        /// </summary>
        private IAxesClass AxesCtl;

        /// <summary>
        /// Amount for the specified-amount move, in pulses. Load sets it to 1000, and
        /// TextBox_Move_0_Validating replaces it only with input that passes both of its checks.
        /// Button_Left_0 sends its negation.
        /// </summary>
        private int pulsedataT;
        /// <summary>
        /// These three speed values go to CtlClass.std_SetSpeed as (SlowS, FastS, RateS). Load sets
        /// them to 5000, 10000 and 200, and the speed dialog can replace them.
        /// </summary>
        private int SlowS;
        private int FastS;
        private int RateS;
        /// <summary>
        /// Busy flag. Check2Act sets it, and each guarded handler clears it on its normal and early
        /// exits; Stop also clears it.
        /// </summary>
        private bool Actflg;

        public FrmAxisCtl()
            : base()
        {

            //この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent();
        }

        //フォームは Dispose をオーバーライドして、コンポーネント一覧に後処理を行います。
        protected override void Dispose(bool disposing)
        {
            // The designer components are released only on an explicit Dispose, not on the
            // finalizer path where disposing is false.
            if (disposing)
            {
                if ((components != null))
                {
                    components.Dispose();
                }
            }

            base.Dispose(disposing);
        }

        private void FrmAxisCtl_Load(object sender, EventArgs e)
        {
            // Hands the position label to CtlClass. ButtonP1 to ButtonP5 later parse whatever
            // number this label shows.
            CtlClass.LabelPosition0 = Label_Position_0;
            // In Japanese mode the designer captions already apply, so only the title changes.
            // Otherwise each group caption is replaced with English.
            if (StdClass.Language)
            {
                this.Text = "ステージ操作";
            }
            else
            {
                GroupBox_Axis_0.Text = "Axis 1";
                GroupBox_Speed_0.Text = "Speed";
                Button_Speed_0.Text = "Set";
                GroupBox_Position_0.Text = "Current position";
                GroupBox_Move1_0.Text = "Move the specified amount";
                GroupBox_Move2_0.Text = "Manual movement";
            }
            // The unit labels follow StdClass.UnitStr, and the speed label adds a per-second
            // suffix.
            Label_SpeedUnit_0.Text = StdClass.UnitStr + "/s";
            Label_PosiUnit_0.Text = StdClass.UnitStr;
            Label_MoveUnit_0.Text = StdClass.UnitStr;

            AxesCtl = new IAxesClass();
            // Marks the dialog as open. EndCmd_Click and FrmAxisCtl_FormClosing clear it again.
            CtlClass.AxisCtl_Flg = true;

            // With no stage configured, the axis group is greyed out. EnableControl never touches
            // group boxes, so this group stays disabled for the life of the dialog and the
            // controls inside it stay unusable.
            if (StdClass.StageType == StdClass.stNONE)
            {
                GroupBox_Axis_0.Enabled = false;
                Label_SpeedUnit_0.Enabled = false;
                Label_PosiUnit_0.Enabled = false;
                Label_MoveUnit_0.Enabled = false;
                Label_Position_0.Enabled = false;
                Label_Speed_0.Enabled = false;
            }

            pulsedataT = 1000;
            if (StdClass.OpenClose == 1)
            {
                // This uses integer division, so the default 1000 shows as 1 and any value below
                // 1000 would show as 0.
                TextBox_Move_0.Text = (pulsedataT / 1000).ToString();
            }
            else
            {
                TextBox_Move_0.Text = StdClass.ConvPulseToUnit(pulsedataT).ToString();
            }

            AxesCtl.AxisNumber = 1;
            SlowS = 5000;
            FastS = 10000;
            RateS = 200;
            // The speed label shows only the fast speed, converted to units.
            Label_Speed_0.Text = StdClass.ConvPulseToUnit(FastS).ToString();

            // Waits for the axis before sending the speed. AxesNo is set to 1 on both sides of the
            // call so the shared code works on axis 1.
            CtlClass.Wait_Ready();
            StdClass.AxesNo = 1;
            CtlClass.std_SetSpeed(SlowS, FastS, RateS);
            StdClass.AxesNo = 1;

            // Reads stored positions 1 to 5 in order. The first empty status ends the loop, so
            // that slot and all later labels keep their dashes.
            for (int index = 1; index <= 5; index++)
            {
                string status = AxesCtl.StatusP(index);
                if (string.IsNullOrEmpty(status))
                {
                    break;
                }
                // Spaces are removed before int.Parse, so a padded reply such as "  1500" parses,
                // but any other non-digit text throws.
                string trimmed = status.Replace(" ", "");
                double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
                switch (index)
                {
                    case 1:
                        LabelP1.Text = value.ToString();
                        break;
                    case 2:
                        LabelP2.Text = value.ToString();
                        break;
                    case 3:
                        LabelP3.Text = value.ToString();
                        break;
                    case 4:
                        LabelP4.Text = value.ToString();
                        break;
                    case 5:
                        LabelP5.Text = value.ToString();
                        break;
                }
            }

            // Shows the current position once, before the user acts.
            Disp_Cpos();
            StdClass.AxesNo = 1;
        }

        /// <summary>
        /// This runs on every close, including the title-bar button, so the open flag is cleared
        /// even without EndCmd.
        /// </summary>
        private void FrmAxisCtl_FormClosing(object sender, FormClosingEventArgs e)
        {
            CtlClass.AxisCtl_Flg = false;
        }

        /// <summary>
        /// Formats StdClass.AxisCpos for the position label. In OpenClose mode 1 it divides by
        /// 100000, so 250000 shows as 2.5. Otherwise the value is truncated to int and converted
        /// with ConvPulseToUnit.
        /// </summary>
        private void Disp_Cpos()
        {
            if (StdClass.OpenClose == 1)
            {
                Label_Position_0.Text = (StdClass.AxisCpos / 100000d).ToString();
                return;
            }
            Label_Position_0.Text = StdClass.ConvPulseToUnit((int)StdClass.AxisCpos).ToString();
        }

        /// <summary>
        /// Allows one action at a time. It returns false while Actflg is set; otherwise it sets
        /// Actflg and returns true. The caller must clear Actflg on every exit, or all guarded
        /// buttons stay inert until Stop is pressed.
        /// </summary>
        private bool Check2Act()
        {
            if (Actflg)
            {
                return false;
            }
            Actflg = true;
            return true;
        }

        /// <summary>
        /// Walks the control tree depth-first and enables every ButtonBase and TextBoxBase it
        /// finds. Labels and group boxes are left as they are.
        /// </summary>
        private void EnableControl(Control hParent)
        {
            foreach (Control child in hParent.Controls)
            {
                if (child.HasChildren)
                {
                    EnableControl(child);
                }
                if (child is ButtonBase)
                {
                    child.Enabled = true;
                }
                if (child is TextBoxBase)
                {
                    child.Enabled = true;
                }
            }
        }

        /// <summary>
        /// Works like EnableControl but disables instead. Stop is a button, so callers have to
        /// re-enable it themselves if it should stay usable during a move.
        /// </summary>
        private void DisableControl(Control hParent)
        {
            foreach (Control child in hParent.Controls)
            {
                if (child.HasChildren)
                {
                    DisableControl(child);
                }
                if (child is ButtonBase)
                {
                    child.Enabled = false;
                }
                if (child is TextBoxBase)
                {
                    child.Enabled = false;
                }
            }
        }

        private void EndCmd_Click(object sender, EventArgs e)
        {
            // Closing (not disposing) ends the dialog so that Mono enables the main window again;
            // FormClosing clears the flag too.
            CtlClass.AxisCtl_Flg = false;
            Close();
        }

        /// <summary>
        /// Sends the emergency stop without the busy check, so it is not blocked by Actflg. It then
        /// clears the flag so the next action is accepted.
        /// </summary>
        private void Button_Stop_0_Click(object sender, EventArgs e)
        {
            AxesCtl.StopStageEmergency();
            Actflg = false;
        }

        /// <summary>
        /// Sequence shared by the move handlers: claim the busy flag, grey out inputs, leave only
        /// Stop enabled and focused, clear WR_Move_Stp, issue the command, then re-enable inputs
        /// and release the flag.
        /// </summary>
        private void Button_Origin_0_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            // Cleared before each command, because the jog MouseUp handlers leave it true.
            CtlClass.WR_Move_Stp = false;
            AxesCtl.ReturnOrigin();
            EnableControl(this);
            Actflg = false;
        }

        private void Button_Return0_0_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            // Passes the current position truncated to a whole number, so 1234.7 becomes 1234.
            AxesCtl.ReturnLogicalOrigin((int)StdClass.AxisCpos);
            EnableControl(this);
            Actflg = false;
        }

        /// <summary>
        /// Zeroes the position without the busy check. The label and StdClass.AxisCpos are set to 0
        /// directly rather than read back from the axis.
        /// </summary>
        private void Button_Set0_0_Click(object sender, EventArgs e)
        {
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            AxesCtl.ResetPosition();
            Label_Position_0.Text = "0";
            StdClass.AxisCpos = 0d;
            EnableControl(this);
        }

        private void Button_Left_0_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            // With the default pulsedataT of 1000 this sends Move(-1000). Button_Right_0 sends the
            // same amount as a positive value.
            AxesCtl.Move(pulsedataT * -1);
            EnableControl(this);
            Actflg = false;
        }

        private void Button_Right_0_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            AxesCtl.Move(pulsedataT);
            EnableControl(this);
            Actflg = false;
        }

        /// <summary>
        /// Fast jog. On press it starts a 999999-pulse move in this direction and releases Actflg
        /// as soon as Move returns, so the busy flag does not cover the jog after that.
        /// </summary>
        private void Button_LeftFF_0_MouseDown(object sender, MouseEventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            CtlClass.WR_Move_Stp = false;
            AxesCtl.Move(-999999);
            Actflg = false;
        }

        private void Button_LeftFF_0_MouseUp(object sender, MouseEventArgs e)
        {
            // Sets on release the WR_Move_Stp flag that the press cleared.
            CtlClass.WR_Move_Stp = true;
        }

        private void Button_LeftFF_0_MouseMove(object sender, MouseEventArgs e)
        {
            // Calls CtlClass.Wait_Ready on every mouse move over the button, whether or not it is
            // pressed.
            CtlClass.Wait_Ready();
        }

        private void Button_RightFF_0_MouseDown(object sender, MouseEventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            CtlClass.WR_Move_Stp = false;
            AxesCtl.Move(999999);
            Actflg = false;
        }

        private void Button_RightFF_0_MouseUp(object sender, MouseEventArgs e)
        {
            CtlClass.WR_Move_Stp = true;
        }

        private void Button_RightFF_0_MouseMove(object sender, MouseEventArgs e)
        {
            CtlClass.Wait_Ready();
        }

        private void Button_LeftF_0_MouseDown(object sender, MouseEventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            // Slow jog. It halves both speeds with integer division, so FastS 10000 and SlowS 5000
            // become 5000 and 2500 while the rate stays the same.
            int fast = FastS / 2;
            int slow = SlowS / 2;
            CtlClass.std_SetSpeed(slow, fast, RateS);
            CtlClass.WR_Move_Stp = false;
            AxesCtl.Move(-999999);
            // Waits until the axis is ready, and only then restores the full speeds, so later
            // moves do not stay at half speed.
            CtlClass.Wait_Ready();
            CtlClass.std_SetSpeed(SlowS, FastS, RateS);
            Actflg = false;
        }

        private void Button_LeftF_0_MouseUp(object sender, MouseEventArgs e)
        {
            CtlClass.WR_Move_Stp = true;
        }

        private void Button_LeftF_0_MouseMove(object sender, MouseEventArgs e)
        {
            CtlClass.Wait_Ready();
        }

        private void Button_RightF_0_MouseDown(object sender, MouseEventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            int fast = FastS / 2;
            int slow = SlowS / 2;
            CtlClass.std_SetSpeed(slow, fast, RateS);
            CtlClass.WR_Move_Stp = false;
            AxesCtl.Move(999999);
            CtlClass.Wait_Ready();
            CtlClass.std_SetSpeed(SlowS, FastS, RateS);
            Actflg = false;
        }

        private void Button_RightF_0_MouseUp(object sender, MouseEventArgs e)
        {
            CtlClass.WR_Move_Stp = true;
        }

        private void Button_RightF_0_MouseMove(object sender, MouseEventArgs e)
        {
            CtlClass.Wait_Ready();
        }

        /// <summary>
        /// Accepts a move amount in the displayed unit and stores it in pulsedataT. On any
        /// rejection it shows an error with the range, puts the previous amount back in the box and
        /// cancels validation.
        /// </summary>
        private void TextBox_Move_0_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The range in the message is 9999999 pulses converted to units, shown with its
            // negative as "lower->limit".
            double limit = StdClass.ConvPulseToUnit(9999999);
            double lower = limit * -1d;
            string range = lower.ToString() + "->" + limit.ToString();
            string message;
            string caption;
            if (StdClass.Language)
            {
                message = "入力エラー\r\n" + range;
                caption = "エラー";
            }
            else
            {
                message = "Input Error\r\n" + range;
                caption = "Error";
            }

            int parsed;
            double fraction;
            // In pulses only whole numbers pass this check, so text such as 1.5 is rejected; in
            // length units decimal numbers pass too, as the box itself shows them. e.Cancel keeps
            // focus in the box until the entry is valid.
            if (!int.TryParse(TextBox_Move_0.Text, out parsed) && (StdClass.UnitType == 0 || !double.TryParse(TextBox_Move_0.Text, out fraction)))
            {
                MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                TextBox_Move_0.Text = StdClass.ConvPulseToUnit(pulsedataT).ToString();
                e.Cancel = true;
                return;
            }

            // The text has already parsed as int or double above, so this parse succeeds.
            double value = double.Parse(TextBox_Move_0.Text);
            int pulse;
            if (StdClass.OpenClose == 1)
            {
                // The entry is multiplied by 1000 and truncated, so 1.5 becomes 1500 and 1.2345
                // becomes 1234.
                pulse = (int)(value * 1000d);
            }
            else
            {
                pulse = StdClass.ConvUnitToPulse(value);
            }

            // This bound is checked on the converted pulse value, at 99999999 in either direction.
            if (pulse < -99999999 || pulse > 99999999)
            {
                MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                TextBox_Move_0.Text = StdClass.ConvPulseToUnit(pulsedataT).ToString();
                e.Cancel = true;
                return;
            }
            // Reached only after both checks pass.
            pulsedataT = pulse;
        }

        /// <summary>
        /// Opens FrmSpeed filled with the current three values and applies its values only when
        /// Answer is true. The dialog is disposed on both paths. Applying sends all three to
        /// CtlClass and shows the new fast speed.
        /// </summary>
        private void Button_Speed_0_Click(object sender, EventArgs e)
        {
            FrmSpeed speedForm = new FrmSpeed();
            speedForm.FastS = FastS;
            speedForm.SlowS = SlowS;
            speedForm.RateS = RateS;
            speedForm.ShowDialog(this);
            if (!speedForm.Answer)
            {
                speedForm.Dispose();
                return;
            }
            FastS = speedForm.FastS;
            SlowS = speedForm.SlowS;
            RateS = speedForm.RateS;
            speedForm.Dispose();
            CtlClass.std_SetSpeed(SlowS, FastS, RateS);
            double speed = StdClass.ConvPulseToUnit(FastS);
            Label_Speed_0.Text = speed.ToString();
        }

        /// <summary>
        /// Stores the current position in slot 1. The position label text is converted to pulses
        /// and written with SetPosition, then read back with StatusP, so LabelP1 shows what the
        /// axis holds rather than what was sent. Inputs are not greyed out here.
        /// </summary>
        private void ButtonP1_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            Button_Stop_0.Focus();
            string text = Label_Position_0.Text;
            // The label text must be a number in the current culture, because double.Parse throws
            // otherwise.
            int pulse = StdClass.ConvUnitToPulse(double.Parse(text));
            if (!AxesCtl.SetPosition(1, pulse))
            {
                Actflg = false;
                return;
            }
            text = AxesCtl.StatusP(1);
            if (string.IsNullOrEmpty(text))
            {
                Actflg = false;
                return;
            }
            string trimmed = text.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP1.Text = value.ToString();
            Actflg = false;
        }

        /// <summary>
        /// Same steps as ButtonP1_Click, for slot 2 and LabelP2.
        /// </summary>
        private void ButtonP2_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            Button_Stop_0.Focus();
            string text = Label_Position_0.Text;
            int pulse = StdClass.ConvUnitToPulse(double.Parse(text));
            if (!AxesCtl.SetPosition(2, pulse))
            {
                Actflg = false;
                return;
            }
            text = AxesCtl.StatusP(2);
            if (string.IsNullOrEmpty(text))
            {
                Actflg = false;
                return;
            }
            string trimmed = text.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP2.Text = value.ToString();
            Actflg = false;
        }

        /// <summary>
        /// Same steps as ButtonP1_Click, for slot 3 and LabelP3.
        /// </summary>
        private void ButtonP3_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            Button_Stop_0.Focus();
            string text = Label_Position_0.Text;
            int pulse = StdClass.ConvUnitToPulse(double.Parse(text));
            if (!AxesCtl.SetPosition(3, pulse))
            {
                Actflg = false;
                return;
            }
            text = AxesCtl.StatusP(3);
            if (string.IsNullOrEmpty(text))
            {
                Actflg = false;
                return;
            }
            string trimmed = text.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP3.Text = value.ToString();
            Actflg = false;
        }

        /// <summary>
        /// Same steps as ButtonP1_Click, for slot 4 and LabelP4.
        /// </summary>
        private void ButtonP4_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            Button_Stop_0.Focus();
            string text = Label_Position_0.Text;
            int pulse = StdClass.ConvUnitToPulse(double.Parse(text));
            if (!AxesCtl.SetPosition(4, pulse))
            {
                Actflg = false;
                return;
            }
            text = AxesCtl.StatusP(4);
            if (string.IsNullOrEmpty(text))
            {
                Actflg = false;
                return;
            }
            string trimmed = text.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP4.Text = value.ToString();
            Actflg = false;
        }

        /// <summary>
        /// Same steps as ButtonP1_Click, for slot 5 and LabelP5.
        /// </summary>
        private void ButtonP5_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            Button_Stop_0.Focus();
            string text = Label_Position_0.Text;
            int pulse = StdClass.ConvUnitToPulse(double.Parse(text));
            if (!AxesCtl.SetPosition(5, pulse))
            {
                Actflg = false;
                return;
            }
            text = AxesCtl.StatusP(5);
            if (string.IsNullOrEmpty(text))
            {
                Actflg = false;
                return;
            }
            string trimmed = text.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP5.Text = value.ToString();
            Actflg = false;
        }

        /// <summary>
        /// Moves to stored slot 1 with inputs greyed out, then refreshes LabelP1 from StatusP. If
        /// the move fails or the status is empty, it releases the flag and re-enables inputs
        /// without touching the label.
        /// </summary>
        private void ButtonPG1_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            if (!AxesCtl.MovePosition(1))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string status = AxesCtl.StatusP(1);
            if (string.IsNullOrEmpty(status))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string trimmed = status.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP1.Text = value.ToString();
            Actflg = false;
            EnableControl(this);
        }

        /// <summary>
        /// Same steps as ButtonPG1_Click, for slot 2.
        /// </summary>
        private void ButtonPG2_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            if (!AxesCtl.MovePosition(2))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string status = AxesCtl.StatusP(2);
            if (string.IsNullOrEmpty(status))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string trimmed = status.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP2.Text = value.ToString();
            Actflg = false;
            EnableControl(this);
        }

        /// <summary>
        /// Same steps as ButtonPG1_Click, for slot 3.
        /// </summary>
        private void ButtonPG3_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            if (!AxesCtl.MovePosition(3))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string status = AxesCtl.StatusP(3);
            if (string.IsNullOrEmpty(status))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string trimmed = status.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP3.Text = value.ToString();
            Actflg = false;
            EnableControl(this);
        }

        /// <summary>
        /// Same steps as ButtonPG1_Click, for slot 4.
        /// </summary>
        private void ButtonPG4_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            if (!AxesCtl.MovePosition(4))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string status = AxesCtl.StatusP(4);
            if (string.IsNullOrEmpty(status))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string trimmed = status.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP4.Text = value.ToString();
            Actflg = false;
            EnableControl(this);
        }

        /// <summary>
        /// Same steps as ButtonPG1_Click, for slot 5.
        /// </summary>
        private void ButtonPG5_Click(object sender, EventArgs e)
        {
            if (!Check2Act())
            {
                return;
            }
            DisableControl(this);
            Button_Stop_0.Enabled = true;
            Button_Stop_0.Focus();
            CtlClass.WR_Move_Stp = false;
            if (!AxesCtl.MovePosition(5))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            string status = AxesCtl.StatusP(5);
            if (string.IsNullOrEmpty(status))
            {
                Actflg = false;
                EnableControl(this);
                return;
            }
            // Spaces are removed before parsing, as in Load, and the pulse count is shown
            // converted to units.
            string trimmed = status.Replace(" ", "");
            double value = StdClass.ConvPulseToUnit(int.Parse(trimmed));
            LabelP5.Text = value.ToString();
            Actflg = false;
            EnableControl(this);
        }
    }
}
