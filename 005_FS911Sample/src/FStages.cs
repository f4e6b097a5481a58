/*
 * Lets the user pick a display unit and writes it, as an index and a short label, into the static
 * SGRS232C settings that every dialog here shares. The two axis buttons open pulse dialogs that
 * write into SGRS232C themselves, after which the quantity per pulse is recalculated and the combo
 * follows the unit just set. Load restores the last saved unit and fills the message line from the
 * controller string and language flag.
 */
using System;
using System.Windows.Forms;

namespace FS_911Sample
{
    public partial class FStages : Form
    {
        public FStages()
        {
            InitializeComponent();
        }

        private void ButtonCancel_Click(object sender, EventArgs e)
        {
            this.Dispose();
        }

        private void ButtonOK_Click(object sender, EventArgs e)
        {


            // comboBox1 keeps the default DropDown style, so typed text leaves SelectedIndex at -1
            // and falls through to the final else, which stores nm (1). The index and the label
            // are set as a pair, so a new unit needs both a combo item and a branch here.
            if (this.comboBox1.SelectedIndex == 0)
            {
                SGRS232C.Unit = 0;
                SGRS232C.UnitStr = "Pls";
            }

            else if (this.comboBox1.SelectedIndex == 1)
            {
                SGRS232C.Unit = 1;
                SGRS232C.UnitStr = "nm";
            }

            else if (this.comboBox1.SelectedIndex == 2)
            {
                SGRS232C.Unit = 2;
                SGRS232C.UnitStr = "µm";
            }

            else if (this.comboBox1.SelectedIndex == 3)
            {
                SGRS232C.Unit = 3;
                SGRS232C.UnitStr = "mm";
            }

            else if (this.comboBox1.SelectedIndex == 4)
            {
                SGRS232C.Unit = 4;
                // These fixed labels differ from the item texts that FPulseSetting1 stores as
                // UnitStr (for example "Pls" here against "pulse" there), so UnitStr depends on
                // which form set it last.
                SGRS232C.UnitStr = "/ °";
            }

            else
            {
                SGRS232C.Unit = 1;
                SGRS232C.UnitStr = "nm";
            }

            SGRS232C.LastSaveUnit = SGRS232C.Unit.ToString(); //Store the last change setting unit
            SGRS232C.CalcMovePerPulse();    // a divide is taken in the unit now chosen

            // No DialogResult is set; the settings are already in SGRS232C before the form closes.
            this.Dispose();
        }

        private void ButtonSetmpp_Ax1_Click(object sender, EventArgs e)
        {
            FPulseSetting frm = new FPulseSetting();
            frm.ShowDialog(this);
            this.Enabled = true;    // Mono leaves this window disabled when the dialog disposes itself
            SGRS232C.CalcMovePerPulse();    // a divide chosen there gives the quantity per pulse
            if (frm.DialogResult == DialogResult.OK) comboBox1.SelectedIndex = SGRS232C.Unit;    // the unit Set there, which OK keeps
            frm.Dispose();
        }

        private void ButtonSetmpp_Ax2_Click(object sender, EventArgs e)
        {
            // TempPulseType is left at 0, so the dialog keeps its divide option enabled. On Set it
            // writes Unit, UnitStr, PulseType, UnitDivide (divide mode only) and MovePerPulse.
            FPulseSetting1 frm = new FPulseSetting1();
            frm.ShowDialog(this);
            this.Enabled = true;    // Mono leaves this window disabled when the dialog disposes itself
            SGRS232C.CalcMovePerPulse();    // a divide chosen there gives the quantity per pulse
            if (frm.DialogResult == DialogResult.OK) comboBox1.SelectedIndex = SGRS232C.Unit;    // the unit Set there, which OK keeps
            frm.Dispose();
        }

        private void RadioStage_Ax1_G_CheckedChanged(object sender, EventArgs e)
        {
            // Runs on every change of the checked state, checked or unchecked, and writes the same
            // value each time.
            SGRS232C.StageType = SGRS232C.stOTHER;
        }

        private void RadioStage_Ax2_G_CheckedChanged(object sender, EventArgs e)
        {
            SGRS232C.StageType1 = SGRS232C.stOTHER1;
        }
       
        private void FStages_Load(object sender, EventArgs e)
        {
            // Index 1 (nm) is the default when nothing has been saved yet. LastSaveUnit comes from
            // Unit.ToString() in OK, so it parses to 0 to 4; any other text throws on parse or on
            // the index.
            comboBox1.SelectedIndex = 1;
            if (!string.IsNullOrEmpty(SGRS232C.LastSaveUnit))
            {
                comboBox1.SelectedIndex = int.Parse(SGRS232C.LastSaveUnit);
            }


            // When Language is false, the designer's English texts stay.
            if (SGRS232C.Language == true)
            {

                this.OKButton.Text = "設定";
                this.ButtonCancel.Text = "ｷｬﾝｾﾙ";
                this.Text = "自動ステージユニット";
            }

            


            // Any other controller string, null included, falls to the last else, which shows the
            // same text as "911".
            if (SGRS232C.STController == "911")
            {
                if (SGRS232C.Language == true)
                {
                    Label_MSG.Text = "軸の番号　：コントローラで選択してください / ステージの分解能 １nm ";
                }
                else
                {
                    Label_MSG.Text = "Select Axis N° From ALRATO-911 Controller / Stages Resolution 1nm ";
                }
            }
            else if (SGRS232C.STController == "611")
            {
                if (SGRS232C.Language == true)
                {
                    Label_MSG.Text = "軸の番号　：コントローラで選択してください / ステージの分解能 5nm ";
                }                
                else
                {
                    Label_MSG.Text = "Select Axis N° From ALRATO-611 Controller / Stages Resolution 5nm ";
                }

            }
            else if (SGRS232C.STController == "511")
            {
                if (SGRS232C.Language == true)
                {
                    Label_MSG.Text = "軸の番号　：コントローラで選択してください / ステージの分解能 10nm ";
                }
                else
                {
                    Label_MSG.Text = "Select Axis N° From ALRATO-511/514 Controller / Stages Resolution 10nm ";
                }

            }
            else if (SGRS232C.STController == "411")
            {
                if (SGRS232C.Language == true)
                {
                    Label_MSG.Text = "軸の番号　：コントローラで選択してください / ステージの分解能 50nm ";
                }
                else
                {
                    Label_MSG.Text = "Select Axis N° From ALRATO-411/414 Controller / Stages Resolution 50nm ";
                }
            }
            else 
            {

                if (SGRS232C.Language == true)
                {
                    Label_MSG.Text = "軸の番号　：コントローラで選択してください / ステージの分解能 １nm ";
                }
                else
                {
                    Label_MSG.Text = "Select Axis N° From ALRATO-911 Controller / Stages Resolution 1nm ";
                }

                 
            }


           
        }

       
    }
}
