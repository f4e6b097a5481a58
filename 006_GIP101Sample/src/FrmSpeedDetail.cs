/*
 * Edits one axis's slow, fast and acceleration-rate settings in a modal dialog. The caller sets
 * SlowS, FastS and RateS before showing the form. Load fills the speed boxes with those values
 * converted by StdClass from pulses into the display unit, and shows the rate unchanged. Each
 * box's Validating handler parses the text, converts speeds back to pulses, checks the range and
 * stores the result, or else restores the old value and keeps focus. OK and Cancel only set Answer
 * and close, so the caller reads Answer before using the properties.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace GIP101Sample
{
    public partial class FrmSpeedDetail : Form
    {
        #region 宣言
        private int d_SlowS;                // スロー速度
        private int d_FastS;                // ファースト速度
        private int d_RateS;                // 加減速速度
        /// <summary>
        /// Exposed read-only through Answer; reset in Load so that a reused form starts out false.
        /// </summary>
        private Boolean d_Answer;           // 設定が実行されたか
        #endregion

        #region Dispose
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region プロパティ
        /// <summary>
        /// Slow and fast speeds are held in pulses, not in the display unit; the text boxes show
        /// them only after StdClass conversion.
        /// </summary>
        public int SlowS
        {
            set { d_SlowS = value; }
            get { return d_SlowS; }
        }
        public int FastS
        {
            set { d_FastS = value; }
            get { return d_FastS; }
        }
        public int RateS
        {
            set { d_RateS = value; }
            get { return d_RateS; }
        }
        /// <summary>
        /// Moving between boxes already writes validated speeds into these properties, even if the
        /// dialog is later cancelled, so callers should check Answer before reading them.
        /// </summary>
        public Boolean Answer
        {
            get { return d_Answer; }
        }
        #endregion

        // コンストラクタ
        public FrmSpeedDetail()
        {
            InitializeComponent();
            // Cancel and closing the window store nothing, so a wrong entry must not keep the dialog open.
            ButtonCancel.CausesValidation = false;
            FormClosing += (s, e) => e.Cancel = false;
        }

        #region ダイアログイベント

        private void FrmSpeedDetail_Load(object sender, EventArgs e)
        {
            d_Answer = false;

            // When StdClass.Language is true, Japanese captions are set; otherwise English
            // captions replace the designer's text.
            if (StdClass.Language == true)
            {
                this.Text = "速度詳細設定";
                GroupBox1.Text = "速度設定　1軸";
                LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度";
            }
            else
            {
                GroupBox1.Text = "Speed Axis 1";
                ButtonCancel.Text = "Cancel";
                ButtonOK.Text = "Set";
                LabelStr1.Text = "Reference : The maximum speed of the Stage";

            }

            // The unit labels follow StdClass.UnitStr, so the speed boxes are read in that unit.
            LabelUnitS.Text = StdClass.UnitStr + "/sec";
            LabelUnitF.Text = StdClass.UnitStr + "/sec";

            double d = StdClass.ConvPulseToUnit(SlowS);
            TextS.Text = d.ToString();
            d = StdClass.ConvPulseToUnit(FastS);
            TextF.Text = d.ToString();
            TextR.Text = RateS.ToString();

            TextS.Enabled = true;
            TextF.Enabled = true;
            TextR.Enabled = true;
        }
     
        /// <summary>
        /// This click only runs after the focused box passes Validating, because the button keeps
        /// CausesValidation on; a refused entry blocks it.
        /// </summary>
        private void ButtonOK_Click(object sender, EventArgs e)
        {
            d_Answer = true;

            Close();
        }

        private void ButtonCancel_Click(object sender, EventArgs e)
        {
            d_Answer = false;

            Close();
        }
        #endregion

        #region 入力データチェック

        /// <summary>
        /// On any failure the message is shown, the box reverts to the current SlowS in display
        /// units, and e.Cancel keeps focus there. SlowS changes only on success.
        /// </summary>
        private void TextS_Validating(object sender, CancelEventArgs e)
        {
            String strErr, strTitle;

            if (StdClass.Language == true)
            {
                strErr = "入力エラー";
                strTitle = "エラー";
            }
            else
            {
                strErr = "Input Error";
                strTitle = "Error";
            }
           
            int n;
            double d;
            // 数値型か
            if (double.TryParse(TextS.Text, out d) != true)
            {
                MessageBox.Show(strErr, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                TextS.Text = StdClass.ConvPulseToUnit(SlowS).ToString();
                e.Cancel = true;
                return;
            }
         
            // The range is checked on the pulse value, not the typed one: an entry that converts
            // to 0 pulses or to more than 500000 pulses is refused.
            n = StdClass.ConvUnitToPulse(d);
            if (n < 1 || n > 500000)
            {
                MessageBox.Show(strErr, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                TextS.Text = StdClass.ConvPulseToUnit(SlowS).ToString();
                e.Cancel = true;
                return;
            }
            SlowS = n;
        }

        /// <summary>
        /// Applies the same checks as TextS_Validating to FastS; no rule ties the fast speed to the
        /// slow speed.
        /// </summary>
        private void TextF_Validating(object sender, CancelEventArgs e)
        {
            String strErr, strTitle;

            if (StdClass.Language == true)
            {
                strErr = "入力エラー";
                strTitle = "エラー";
            }
            else
            {
                strErr = "Input Error";
                strTitle = "Error";
            }

            int n;
            double d;
            // 数値型か
            if (double.TryParse(TextF.Text, out d) != true)
            {
                MessageBox.Show(strErr, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                TextF.Text = StdClass.ConvPulseToUnit(FastS).ToString();
                e.Cancel = true;
                return;
            }

            n = StdClass.ConvUnitToPulse(d);
            if (n < 1 || n > 500000)
            {
                MessageBox.Show(strErr, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                TextF.Text = StdClass.ConvPulseToUnit(FastS).ToString();
                e.Cancel = true;
                return;
            }
            FastS = n;
        }

       
        private void TextR_Validating(object sender, CancelEventArgs e)
        {
            String strErr, strTitle;

            if (StdClass.Language == true)
            {
                strErr = "入力エラー";
                strTitle = "エラー";
            }
            else
            {
                strErr = "Input Error";
                strTitle = "Error";
            }

            // The rate is an integer in ms with no unit conversion, so decimal text such as "2.5"
            // fails int.TryParse.
            int n;
            // 数値型か
            if (int.TryParse(TextR.Text, out n) != true)
            {
                MessageBox.Show(strErr, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                TextR.Text = RateS.ToString();
                e.Cancel = true;
                return;
            }

            // The text has already parsed as an int, so this yields the same number. Values from 0
            // to 1000 are accepted; for example, "1500" reverts the box to RateS.
            double d = double.Parse(TextR.Text);

            if( d < 0 || d > 1000)
            {
                MessageBox.Show(strErr, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                TextR.Text = RateS.ToString();
                e.Cancel = true;
                return;
            }
            RateS = (int)d;

        }
        #endregion
    }
}
