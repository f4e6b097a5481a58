/*
 * Edits the pulse settings kept in StdClass: the unit, whether movement per pulse comes from a
 * divide count or is entered directly, the divide count, and the movement per pulse. Load copies
 * the current StdClass values into the controls and picks Japanese or English captions from
 * StdClass.Language. The radio buttons enable the matching text box, and the Validating handlers
 * keep non-numeric text from leaving a box. Only the set button writes back to StdClass, and both
 * buttons close the form. TempPulseType must be assigned before the form is shown, because Load
 * reads it.
 */
namespace GIP101Sample
{
    public partial class FrmPulseSet : System.Windows.Forms.Form
    {

        public FrmPulseSet()
        {
            InitializeComponent();
            // Cancel and closing the window store nothing, so a wrong entry must not keep the dialog open.
            ButtonCancel.CausesValidation = false;
            FormClosing += (s, e) => e.Cancel = false;
        }

        /// <summary>
        /// The caller sets this before showing the form. A value of 1 makes Load disable the divide
        /// option and its box, leaving direct entry as the only choice.
        /// </summary>
        public int TempPulseType;
        private string UnitStr; // 単位文字列

        private void FrmPulseSet_Load(object sender, System.EventArgs e)
        {
            // 画面の初期化
            // 単位選択コンボボックス
            if (StdClass.Language)
            {
                Text = "1パルス当り移動量設定";
                // Both language branches add four items in the same order, so StdClass.UnitType
                // selects the same unit in either language. Setting SelectedIndex outside 0 to 3
                // throws ArgumentOutOfRangeException.
                ComboUnitType.Items.Add("ﾊﾟﾙｽ");
                ComboUnitType.Items.Add("mm");
                ComboUnitType.Items.Add("度");
                ComboUnitType.Items.Add(" ");
            }
            else
            {
                Text = "Quantity per pulse Setting";
                ComboUnitType.Items.Add("pulse");
                ComboUnitType.Items.Add("mm");
                ComboUnitType.Items.Add("degree");
                ComboUnitType.Items.Add(" ");
                GroupBox1.Text = "Unit";
                RadioPulseType_1.Text = "Specify divide";
                RadioPulseType_2.Text = "Specify directly";
                Label1.Text = "Match the settings of controllers and drivers";
                Label2.Text = "Quantity per pulse :";
                ButtonCancel.Text = "Cancel";
                ButtonOK.Text = "Set";
            }

            // 単位コンボボックスの値設定
            ComboUnitType.SelectedIndex = StdClass.UnitType;
            UnitStr = ComboUnitType.SelectedText;

            // 分割数コンボボックスの値設定
            ComboDivide.Items.Add("1");
            ComboDivide.Items.Add("2");
            ComboDivide.Items.Add("4");
            ComboDivide.Items.Add("5");
            ComboDivide.Items.Add("8");
            ComboDivide.Items.Add("10");
            ComboDivide.Items.Add("20");
            ComboDivide.Items.Add("25");
            ComboDivide.Items.Add("40");
            ComboDivide.Items.Add("50");
            ComboDivide.Items.Add("80");
            ComboDivide.Items.Add("100");
            ComboDivide.Items.Add("125");
            ComboDivide.Items.Add("200");
            ComboDivide.Items.Add("250");

            // The divide count is typed into TextDivide. ComboDivide keeps its preset list but is
            // hidden, and TextDivide is moved into its place.
            TextDivide.Text = StdClass.UnitDivide.ToString();
            ComboDivide.Visible = false;
            TextDivide.Left = ComboDivide.Left;

            // 方式種別
            if (StdClass.PulseType == 0)
            {
                // PulseType 0 means divide-count mode. Any other value is treated as direct entry.
                RadioPulseType_1.Checked = true;
                RadioPulseType_2.Checked = false;
                ComboDivide.Enabled = false;
                TextDivide.Enabled = true;
                TextMovePerPulse.Enabled = false;
            }
            else
            {
                RadioPulseType_1.Checked = false;
                RadioPulseType_2.Checked = true;
                ComboDivide.Enabled = false;
                TextDivide.Enabled = false;
                TextMovePerPulse.Enabled = true;
            }

            // Filled in both modes, so switching the radio later shows the stored value.
            TextMovePerPulse.Text = StdClass.MovePerPulse.ToString();

            // Runs after the mode setup, so it overrides it. If PulseType was 0, the divide radio
            // stays checked but disabled, and no box can be edited until the direct radio is
            // clicked.
            if (TempPulseType == 1)
            {
                RadioPulseType_1.Enabled = false;
                ComboDivide.Enabled = false;
                TextDivide.Enabled = false;
            }
        }

        // キャンセルボタンクリック
        private void ButtonCancel_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        // 設定ボタンクリック
        private void ButtonOK_Click(object sender, System.EventArgs e)
        {
            // 単位を確定
            StdClass.UnitType = ComboUnitType.SelectedIndex;
            // Stores the caption in the current language, for example "degree" or "度", not a fixed
            // key.
            StdClass.UnitStr = ComboUnitType.SelectedItem.ToString();

            // 分割数指定の場合
            if (RadioPulseType_1.Checked == true)
            {
                StdClass.PulseType = 0;
                // ComboDivide is set disabled on every path in this form, so the count comes from
                // TextDivide. int.Parse throws FormatException on text that is not an integer.
                if (ComboDivide.Enabled)
                {
                    StdClass.UnitDivide = int.Parse(ComboDivide.SelectedItem.ToString());
                }
                else
                {
                    StdClass.UnitDivide = int.Parse(TextDivide.Text);
                }
            }
            else  // 直接指定の場合
            {
                StdClass.PulseType = 1;
            }

            // Saved in both modes, taken from whatever the box holds even while it is disabled.
            StdClass.MovePerPulse = double.Parse(TextMovePerPulse.Text);

            Close();
        }

        // 分割数指定オプションクリック
        private void RadioPulseType_1_Click(object sender, System.EventArgs e)
        {
            // 有効/無効切り替え
            ComboDivide.Enabled = false;
            // Divide mode: only the divide count can be edited.
            TextDivide.Enabled = true;
            TextMovePerPulse.Enabled = false;
        }

        // 直接指定オプションクリック
        private void RadioPulseType_2_Click(object sender, System.EventArgs e)
        {
            // 有効/無効切り替え
            ComboDivide.Enabled = false;
            // Direct mode: only the movement per pulse can be edited.
            TextDivide.Enabled = false;
            TextMovePerPulse.Enabled = true;
        }

        /// <summary>
        /// Also runs when Load sets SelectedIndex, so the unit label beside the movement box
        /// follows the selection from the start. For example, choosing "degree" replaces the "mm"
        /// caption with "degree".
        /// </summary>
        private void ComboUnitType_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // 同じ値設定
            LabelMoveVal.Text = ComboUnitType.SelectedItem.ToString();
        }

        // 分割数が数字で入っているか判断
        private void TextDivide_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // 明示的に変換できるかどうか判断する
            int i;
            // Any text int.TryParse accepts passes, including zero and negatives such as "-3".
            // "2.5" or an empty box fails.
            if (int.TryParse(TextDivide.Text, out i))
            {
                return;
            }
            // 型変換できない値の場合のエラー処理
            else
            {
                if (StdClass.Language)
                {
                    System.Windows.Forms.MessageBox.Show("数字を入力してください", "エラー",
                                System.Windows.Forms.MessageBoxButtons.OK,
                                System.Windows.Forms.MessageBoxIcon.Hand);
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show("Please enter a number.", "Error",
                                                                System.Windows.Forms.MessageBoxButtons.OK,
                                                                System.Windows.Forms.MessageBoxIcon.Hand);
                }
                // Cancelling keeps focus in the box until it holds an integer. The constructor
                // settings let Cancel and closing the window get past this.
                e.Cancel = true;
            }
        }

        // 1パルス当り移動量が数字で入っているか判断
        private void TextMovePerPulse_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // 明示的に変換できるかどうか判断する
            double d;
            // double.TryParse follows the current culture, so "0.01" passes where the decimal
            // separator is a point. An empty box fails.
            if (double.TryParse(TextMovePerPulse.Text, out d))
            {
                return;
            }
            // 型変換できない値の場合のエラー処理
            else
            {
                if (StdClass.Language)
                {
                    System.Windows.Forms.MessageBox.Show("数字を入力してください", "エラー",
                                System.Windows.Forms.MessageBoxButtons.OK,
                                System.Windows.Forms.MessageBoxIcon.Hand);
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show("Please enter a number.", "Error",
                                                                System.Windows.Forms.MessageBoxButtons.OK,
                                                                System.Windows.Forms.MessageBoxIcon.Hand);
                }
                // Focus stays here until the text parses as a number, so a bad value cannot reach
                // double.Parse through this box.
                e.Cancel = true;
            }
        }
    }
}
