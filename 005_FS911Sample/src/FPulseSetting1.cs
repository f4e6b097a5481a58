using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace FS_911Sample
{
    /// <summary>
    /// Method.1
    /// </summary>
    public partial class FPulseSetting1 : Form
    {
        #region Field
        /// <summary>
        /// Status of PulseType before this form was opened
        /// </summary>
        public int TempPulseType;
        /// <summary>
        /// for Changing Unit String
        /// </summary>
        private string UnitStr;

        #endregion

        #region Constructor
        /// <summary>
        /// Constructer
        /// </summary>
        public FPulseSetting1()
        {
            this.InitializeComponent();
            // Cancel closes without writing anything, so it does not need the inputs checked.
            this.ButtonCancel.CausesValidation = false;
        }

        /// <summary>
        /// Closing the window writes nothing, so the inputs are not checked then.
        /// </summary>
        /// <param name="m"></param>
        protected override void WndProc(ref Message m)
        {
            const int WM_CLOSE = 0x0010;
            if (m.Msg == WM_CLOSE)
            {
                this.AutoValidate = AutoValidate.Disable;
                this.TextDivide.CausesValidation = this.TextMovePerPulse.CausesValidation = false;
            }
            base.WndProc(ref m);
        }
        #endregion

        #region Event
        /// <summary>
        /// OKButton Click
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ButtonOK_Click(object sender, EventArgs e)
        {//OK

            // Unit is stored as an index into the five items added in Load, which follow FStages'
            // units (pulse, nm, µm, mm, degree), so that list and this index must stay in the same order.
            SGRS232C.Unit = this.ComboUnitType.SelectedIndex;
            SGRS232C.UnitStr = Convert.ToString(this.ComboUnitType.SelectedItem);
            if (this.RadioPulseType_1.Checked == true)
            {//pulse/unit
                SGRS232C.PulseType = 0;
                // The divide comes from whichever input is enabled. int.Parse throws if the text
                // is not a whole number.
                if (this.ComboDivide.Enabled == true)
                {
                    SGRS232C.UnitDivide = int.Parse(this.ComboDivide.SelectedItem.ToString());
                }
                else
                {
                    SGRS232C.UnitDivide = int.Parse(this.TextDivide.Text);
                }
            }
            else
            {//Spicify Directly
                SGRS232C.PulseType = 1;
            }
            // MovePerPulse is written in both modes. double.Parse uses the current culture, like
            // the validating check, so the decimal separator follows system settings.
            SGRS232C.MovePerPulse = double.Parse(this.TextMovePerPulse.Text);
            // Settings go straight to SGRS232C before the form closes; the dialog result tells the
            // caller they were set.
            this.DialogResult = DialogResult.OK;
            this.Dispose();

        }

        /// <summary>
        /// CancelButton Click
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ButtonCancel_Click(object sender, EventArgs e)
        {//Cancel
            // Closes without writing anything, so SGRS232C keeps its earlier values.
            this.Dispose();
        }

        /// <summary>
        /// Form Load
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void FPulseSetting1_Load(object sender, EventArgs e)
        {
            this.ComboUnitType.Items.Add("pulse");
            this.ComboUnitType.Items.Add("nm");
            this.ComboUnitType.Items.Add("µm");
            this.ComboUnitType.Items.Add("mm");
            this.ComboUnitType.Items.Add("degree");
            // The items must be added before this line. SGRS232C.Unit must be 0 to 4 here, or
            // setting SelectedIndex throws.
            this.ComboUnitType.SelectedIndex = SGRS232C.Unit;
            this.UnitStr = this.ComboUnitType.SelectedText;
            this.ComboDivide.Items.Add("1");
            this.ComboDivide.Items.Add("2");
            this.ComboDivide.Items.Add("4");
            this.ComboDivide.Items.Add("5");
            this.ComboDivide.Items.Add("8");
            this.ComboDivide.Items.Add("10");
            this.ComboDivide.Items.Add("20");
            this.ComboDivide.Items.Add("25");
            this.ComboDivide.Items.Add("40");
            this.ComboDivide.Items.Add("50");
            this.ComboDivide.Items.Add("80");
            this.ComboDivide.Items.Add("100");
            this.ComboDivide.Items.Add("125");
            this.ComboDivide.Items.Add("200");
            this.ComboDivide.Items.Add("250");
            TextDivide.Text = SGRS232C.UnitDivide.ToString();
            // The combo is hidden and the text box takes its place, so the divide is typed as free
            // text.
            this.ComboDivide.Visible = false;
            this.TextDivide.Left = this.ComboDivide.Left;
            if (SGRS232C.PulseType == 0)
            {//pulse/unit
                this.RadioPulseType_1.Checked = true;
                this.RadioPulseType_2.Checked = false;
                this.ComboDivide.Enabled = false;
                this.TextDivide.Enabled = true;
                this.TextMovePerPulse.Enabled = false;
            }
            else
            {//Spicify Directly
                this.RadioPulseType_1.Checked = false;
                this.RadioPulseType_2.Checked = true;
                this.ComboDivide.Enabled = false;
                this.TextDivide.Enabled = false;
                this.TextMovePerPulse.Enabled = true;
            }
            this.TextMovePerPulse.Text = SGRS232C.MovePerPulse.ToString();

            // The caller must set TempPulseType before showing the form, because only Load reads
            // it. A value of 1 locks out the divide option whatever PulseType is.
            if (this.TempPulseType == 1)
            {
                this.RadioPulseType_1.Enabled = false;
                this.ComboDivide.Enabled = false;
                this.TextDivide.Enabled = false;
            }
        }

        /// <summary>
        /// RadioPulseType 1 Click
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void RadioPulseType_1_Click(object sender, EventArgs e)
        {//pulse/unit
            // Matches the enable states Load sets for PulseType 0.
            this.ComboDivide.Enabled = false;
            this.TextDivide.Enabled = true;
            this.TextMovePerPulse.Enabled = false;

        }

        /// <summary>
        /// RadioPulseType 2 Click
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void RadioPulseType_2_Click(object sender, EventArgs e)
        {//Spicify Directly
            // Matches the enable states Load sets for PulseType 1.
            this.ComboDivide.Enabled = false;
            this.TextDivide.Enabled = false;
            this.TextMovePerPulse.Enabled = true;

        }

        /// <summary>
        /// UnitSelectComboIndexChanged
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ComboUnitType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Shows the chosen unit beside the quantity per pulse, for example "mm".
            LabelMoveVal.Text = this.ComboUnitType.SelectedItem.ToString();
        }

        /// <summary>
        /// For Check Entered Numbers.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void TextDivide_Validating(object sender, CancelEventArgs e)
        {
            int value;

            if (!int.TryParse(this.TextDivide.Text, out  value))
            {
                MessageBox.Show("Please enter a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // Cancelling keeps focus in the box until it holds an integer.
                e.Cancel = true;
            }


        }
        /// <summary>
        /// For Check Entered Numbers.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void TextMovePerPulse_Validating(object sender, CancelEventArgs e)
        {
            double value;
            if (!double.TryParse(this.TextMovePerPulse.Text, out value))
            {
                MessageBox.Show("Please enter a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // Cancelling keeps focus in the box until it parses as a double.
                e.Cancel = true;
            }
        }
        #endregion
    }
}
