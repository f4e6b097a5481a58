/*
 * A modal dialog for choosing one stage model for axis 1. It reads and writes the shared static
 * StdClass.StageType. On load it sets the captions for the language in StdClass.Language, then
 * checks the radio button that matches the current StageType. OK writes back the code of the
 * checked button, and Cancel closes without writing anything. A separate button opens FrmPulseSet
 * to set the movement per pulse, and it can ask StdClass to recompute that value before this
 * dialog closes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace GIP101Sample
{
	public class FrmStage : Form
	{
		public FrmStage()
		{
			this.InitializeComponent();
		}
        /// <summary>
        /// Closes without assigning StdClass.StageType, so the value read in FrmStage_Load stays as
        /// it was.
        /// </summary>
        private void ButtonCancel_Click(object sender, EventArgs e)
        {
            Close();
        }
        /// <summary>
        /// Every check is a separate if, not an else-if. All the radio buttons share GroupBox_Ax1,
        /// so at most one is checked and at most one assignment runs. If none were checked,
        /// StageType would keep its old value. The pairs here must stay the same as the switch in
        /// FrmStage_Load, or a stored stage would show under one button and save as another.
        /// </summary>
        private void ButtonOK_Click(object sender, EventArgs e)
        {
            if (this.RadioStage_Ax1_0.Checked)
            {
                StdClass.StageType = StdClass.stNONE;
            }
            if (this.RadioStage_Ax1_A_1.Checked)
            {
                StdClass.StageType = StdClass.stSGSP15;
            }
            if (this.RadioStage_Ax1_A_2.Checked)
            {
                StdClass.StageType = StdClass.stSGSP26;
            }
            if (this.RadioStage_Ax1_A_3.Checked)
            {
                StdClass.StageType = StdClass.stSGSP40ZF;
            }
            if (this.RadioStage_Ax1_A_4.Checked)
            {
                StdClass.StageType = StdClass.stSGSP60ZF;
            }
            if (this.RadioStage_Ax1_A_5.Checked)
            {
                StdClass.StageType = StdClass.stSGSP80ZF;
            }
            if (this.RadioStage_Ax1_A_6.Checked)
            {
                StdClass.StageType = StdClass.stSGSP40YAW;
            }
            if (this.RadioStage_Ax1_A_7.Checked)
            {
                StdClass.StageType = StdClass.stSGSPACT;
            }
            if (this.RadioStage_Ax1_A_8.Checked)
            {
                StdClass.StageType = StdClass.stTSDM;
            }
            if (this.RadioStage_Ax1_B_1.Checked)
            {
                StdClass.StageType = StdClass.stTAMM;
            }
            if (this.RadioStage_Ax1_B_2.Checked)
            {
                StdClass.StageType = StdClass.stGOHTM;
            }
            if (this.RadioStage_Ax1_B_3.Checked)
            {
                StdClass.StageType = StdClass.stHPS;
            }
            if (this.RadioStage_Ax1_B_4.Checked)
            {
                StdClass.StageType = StdClass.stHDS;
            }
            if (this.RadioStage_Ax1_C_1.Checked)
            {
                StdClass.StageType = StdClass.stSGSP33;
            }
            if (this.RadioStage_Ax1_C_2.Checked)
            {
                StdClass.StageType = StdClass.stSGSP80YAW;
            }
            if (this.RadioStage_Ax1_C_3.Checked)
            {
                StdClass.StageType = StdClass.stOSMS33;
            }
            if (this.RadioStage_Ax1_C_4.Checked)
            {
                StdClass.StageType = StdClass.stKLSA100;
            }
            if (this.RadioStage_Ax1_C_5.Checked)
            {
                StdClass.StageType = StdClass.stKLSA200;
            }
            if (this.RadioStage_Ax1_D_1.Checked)
            {
                StdClass.StageType = StdClass.stSGSP46;
            }
            if (this.RadioStage_Ax1_D_2.Checked)
            {
                StdClass.StageType = StdClass.stSGSP65;
            }
            if (this.RadioStage_Ax1_D_3.Checked)
            {
                StdClass.StageType = StdClass.stKST50;
            }
            if (this.RadioStage_Ax1_D_4.Checked)
            {
                StdClass.StageType = StdClass.stKST200;
            }
            if (this.RadioStage_Ax1_D_5.Checked)
            {
                StdClass.StageType = StdClass.stKSTYAW;
            }
            if (this.RadioStage_Ax1_E_1.Checked)
            {
                StdClass.StageType = StdClass.stTSDMGS;
            }
            if (this.RadioStage_Ax1_E_2.Checked)
            {
                StdClass.StageType = StdClass.stSGSPGS;
            }
            if (this.RadioStage_Ax1_E_3.Checked)
            {
                StdClass.StageType = StdClass.stOSMSCS20;
            }
            if (this.RadioStage_Ax1_E_4.Checked)
            {
                StdClass.StageType = StdClass.stOSMSCS26;
            }
            if (this.RadioStage_Ax1_E_5.Checked)
            {
                StdClass.StageType = StdClass.stOSMSCS33;
            }
            if (this.RadioStage_Ax1_F_1.Checked)
            {
                StdClass.StageType = StdClass.stKSTGS50;
            }
            if (this.RadioStage_Ax1_F_2.Checked)
            {
                StdClass.StageType = StdClass.stKSTGS200;
            }
            // "Other" is one of the two choices that give FrmPulseSet a TempPulseType of 1 in
            // ButtonSetmpp_Ax1_Click.
            if (this.RadioStage_Ax1_G.Checked)
            {
                StdClass.StageType = StdClass.stOTHER;
            }
            Close();
        }
		private void FrmStage_Load(object sender, EventArgs e)
		{
			// When Language is true, the form uses Japanese captions. The else branch replaces
			// only two captions, and every other control keeps its English text from
			// InitializeComponent.
			if (StdClass.Language)
			{
				this.Text = "ステージ選択";
				this.ButtonOK.Text = "選択";
				this.ButtonCancel.Text = "ｷｬﾝｾﾙ";
				this.ButtonSetmpp_Ax1.Text = "1ﾊﾟﾙｽ当り移動量設定";
				this.RadioStage_Ax1_0.Text = "なし";
				this.RadioStage_Ax1_G.Text = "その他";
			}
			else
			{
				this.ButtonOK.Text = "Choose";
				this.ButtonSetmpp_Ax1.Text = "Set quantity per pulse";
			}
			// Each case returns straight away, so exactly one button is checked. The cases are not
			// in layout order (stHPS and stHDS come before stGOHTM), but each one maps to the same
			// button that ButtonOK_Click maps back. Buttons hidden in the designer, such as the D,
			// E and F groups, can still be checked here. A stored code for one of them is then
			// written back unchanged when OK is pressed.
			switch (StdClass.StageType)
			{
            case StdClass.stNONE:
                // Checking None raises RadioStage_Ax1_0_CheckedChanged, which disables
                // ButtonSetmpp_Ax1 while the dialog opens.
                this.RadioStage_Ax1_0.Checked = true;
                return;
            case StdClass.stSGSP15:
                this.RadioStage_Ax1_A_1.Checked = true;
                return;
            case StdClass.stSGSP26:
                this.RadioStage_Ax1_A_2.Checked = true;
                return;
            case StdClass.stSGSP40ZF:
                this.RadioStage_Ax1_A_3.Checked = true;
                return;
            case StdClass.stSGSP60ZF:
                this.RadioStage_Ax1_A_4.Checked = true;
                return;
            case StdClass.stSGSP80ZF:
                this.RadioStage_Ax1_A_5.Checked = true;
                return;
            case StdClass.stSGSP40YAW:
                this.RadioStage_Ax1_A_6.Checked = true;
                return;
            case StdClass.stSGSPACT:
                this.RadioStage_Ax1_A_7.Checked = true;
                return;
            case StdClass.stTSDM:
                this.RadioStage_Ax1_A_8.Checked = true;
                return;
            case StdClass.stTAMM:
                this.RadioStage_Ax1_B_1.Checked = true;
                return;
            case StdClass.stHPS:
                this.RadioStage_Ax1_B_3.Checked = true;
                return;
            case StdClass.stHDS:
                this.RadioStage_Ax1_B_4.Checked = true;
                return;
            case StdClass.stGOHTM:
                this.RadioStage_Ax1_B_2.Checked = true;
                return;
            case StdClass.stSGSP33:
                this.RadioStage_Ax1_C_1.Checked = true;
                return;
            case StdClass.stSGSP80YAW:
                this.RadioStage_Ax1_C_2.Checked = true;
                return;
            case StdClass.stOSMS33:
                this.RadioStage_Ax1_C_3.Checked = true;
                return;
            case StdClass.stKLSA100:
                this.RadioStage_Ax1_C_4.Checked = true;
                return;
            case StdClass.stKLSA200:
                this.RadioStage_Ax1_C_5.Checked = true;
                return;
            case StdClass.stSGSP46:
                this.RadioStage_Ax1_D_1.Checked = true;
                return;
            case StdClass.stSGSP65:
                this.RadioStage_Ax1_D_2.Checked = true;
                return;
            case StdClass.stKST50:
                this.RadioStage_Ax1_D_3.Checked = true;
                return;
            case StdClass.stKST200:
                this.RadioStage_Ax1_D_4.Checked = true;
                return;
            case StdClass.stKSTYAW:
                this.RadioStage_Ax1_D_5.Checked = true;
                return;
            case StdClass.stTSDMGS:
                this.RadioStage_Ax1_E_1.Checked = true;
                return;
            case StdClass.stSGSPGS:
                this.RadioStage_Ax1_E_2.Checked = true;
                return;
            case StdClass.stKSTGS50:
                this.RadioStage_Ax1_F_1.Checked = true;
                return;
            case StdClass.stKSTGS200:
                this.RadioStage_Ax1_F_2.Checked = true;
                return;
            case StdClass.stOSMSCS20:
                this.RadioStage_Ax1_E_3.Checked = true;
                return;
            case StdClass.stOSMSCS26:
                this.RadioStage_Ax1_E_4.Checked = true;
                return;
            case StdClass.stOSMSCS33:
                this.RadioStage_Ax1_E_5.Checked = true;
                return;
            case StdClass.stOTHER:
                this.RadioStage_Ax1_G.Checked = true;
                return;
            // Any code not listed above shows as None. Pressing OK then stores stNONE in place of
            // the unrecognized value.
            default:
				this.RadioStage_Ax1_0.Checked = true;
				return;
			}
		}
		/// <summary>
		/// Opens the pulse-setting dialog using the radio state as it is now, not the saved
		/// StageType, because OK has not run yet.
		/// </summary>
		private void ButtonSetmpp_Ax1_Click(object sender, EventArgs e)
		{
			FrmPulseSet frmPulseSet = new FrmPulseSet();
			// GOHTM (B_2) and Other (G) give TempPulseType 1, and every other selection gives 0.
			if (this.RadioStage_Ax1_B_2.Checked || this.RadioStage_Ax1_G.Checked)
			{
				frmPulseSet.TempPulseType = 1;
			}
			else
			{
				frmPulseSet.TempPulseType = 0;
			}
			frmPulseSet.ShowDialog(this);
			// A form shown with ShowDialog is not disposed when it closes, so it is disposed
			// explicitly here.
			frmPulseSet.Dispose();
			// The recomputation runs only when StdClass.PulseType is 0 after the dialog returns.
			// It happens straight away, so pressing Cancel on this form afterwards does not undo
			// it.
			if (StdClass.PulseType == 0)
			{
				StdClass.CalcMovePerPulse();
			}
		}
		/// <summary>
		/// Runs both when None becomes checked and when it becomes unchecked. The per-pulse button
		/// is therefore disabled exactly while None is selected.
		/// </summary>
		private void RadioStage_Ax1_0_CheckedChanged(object sender, EventArgs e)
		{
			this.ButtonSetmpp_Ax1.Enabled = !this.RadioStage_Ax1_0.Checked;
		}
		/// <summary>
		/// Disposes the designer container only when called from Dispose(), not from the finalizer,
		/// and then lets Form release the window.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// Builds the layout in code. It wires the Click handlers, the Load handler, and
		/// CheckedChanged on RadioStage_Ax1_0 only. The D, E and F group buttons and
		/// LabelStage_Ax1_E start hidden, and nothing in this class makes them visible. The dialog
		/// centers on its owner and has a fixed border with no minimize or maximize boxes.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager componentResourceManager = new System.ComponentModel.ComponentResourceManager(typeof(GIP101Sample.FrmStage));
			this.ButtonCancel = new System.Windows.Forms.Button();
			this.ButtonOK = new System.Windows.Forms.Button();
			this.TabAxis = new System.Windows.Forms.TabControl();
			this.TabPage1 = new System.Windows.Forms.TabPage();
			this.GroupBox_Ax1 = new System.Windows.Forms.GroupBox();
			this.RadioStage_Ax1_G = new System.Windows.Forms.RadioButton();
			this.LabelStage_Ax1_E = new System.Windows.Forms.Label();
			this.RadioStage_Ax1_E_5 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_E_4 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_E_3 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_C_5 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_C_3 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_C_4 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_B_4 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_B_3 = new System.Windows.Forms.RadioButton();
			this.ButtonSetmpp_Ax1 = new System.Windows.Forms.Button();
			this.RadioStage_Ax1_F_2 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_F_1 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_E_2 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_E_1 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_D_5 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_D_4 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_D_3 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_D_2 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_D_1 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_C_2 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_C_1 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_B_2 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_B_1 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_8 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_7 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_6 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_5 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_4 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_3 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_2 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_A_1 = new System.Windows.Forms.RadioButton();
			this.RadioStage_Ax1_0 = new System.Windows.Forms.RadioButton();
			this.TabAxis.SuspendLayout();
			this.TabPage1.SuspendLayout();
			this.GroupBox_Ax1.SuspendLayout();
			this.SuspendLayout();
			// 
			// ButtonCancel
			// 
			this.ButtonCancel.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonCancel.Location = new System.Drawing.Point(229, 518);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonCancel.Size = new System.Drawing.Size(81, 25);
			this.ButtonCancel.TabIndex = 4;
			this.ButtonCancel.Text = "Cancel";
			this.ButtonCancel.UseVisualStyleBackColor = false;
			this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			// 
			// ButtonOK
			// 
			this.ButtonOK.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonOK.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonOK.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonOK.Location = new System.Drawing.Point(317, 518);
			this.ButtonOK.Name = "ButtonOK";
			this.ButtonOK.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonOK.Size = new System.Drawing.Size(81, 25);
			this.ButtonOK.TabIndex = 3;
			this.ButtonOK.Text = "OK";
			this.ButtonOK.UseVisualStyleBackColor = false;
			this.ButtonOK.Click += new System.EventHandler(this.ButtonOK_Click);
			// 
			// TabAxis
			// 
			this.TabAxis.Controls.Add(this.TabPage1);
			this.TabAxis.Location = new System.Drawing.Point(1, 1);
			this.TabAxis.Name = "TabAxis";
			this.TabAxis.SelectedIndex = 0;
			this.TabAxis.Size = new System.Drawing.Size(401, 511);
			this.TabAxis.TabIndex = 5;
			// 
			// TabPage1
			// 
			this.TabPage1.Controls.Add(this.GroupBox_Ax1);
			this.TabPage1.Location = new System.Drawing.Point(4, 22);
			this.TabPage1.Name = "TabPage1";
			this.TabPage1.Padding = new System.Windows.Forms.Padding(3);
			this.TabPage1.Size = new System.Drawing.Size(393, 485);
			this.TabPage1.TabIndex = 0;
			this.TabPage1.Text = "Axis 1";
			this.TabPage1.UseVisualStyleBackColor = true;
			// 
			// GroupBox_Ax1
			// 
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_G);
			this.GroupBox_Ax1.Controls.Add(this.LabelStage_Ax1_E);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_E_5);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_E_4);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_E_3);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_C_5);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_C_3);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_C_4);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_B_4);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_B_3);
			this.GroupBox_Ax1.Controls.Add(this.ButtonSetmpp_Ax1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_F_2);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_F_1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_E_2);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_E_1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_D_5);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_D_4);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_D_3);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_D_2);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_D_1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_C_2);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_C_1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_B_2);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_B_1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_8);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_7);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_6);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_5);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_4);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_3);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_2);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_A_1);
			this.GroupBox_Ax1.Controls.Add(this.RadioStage_Ax1_0);
			this.GroupBox_Ax1.Cursor = System.Windows.Forms.Cursors.Default;
			this.GroupBox_Ax1.Location = new System.Drawing.Point(3, 0);
			this.GroupBox_Ax1.Name = "GroupBox_Ax1";
			this.GroupBox_Ax1.Size = new System.Drawing.Size(385, 479);
			this.GroupBox_Ax1.TabIndex = 0;
			this.GroupBox_Ax1.TabStop = false;
			// 
			// RadioStage_Ax1_G
			// 
			this.RadioStage_Ax1_G.AutoSize = true;
			this.RadioStage_Ax1_G.Location = new System.Drawing.Point(103, 18);
			this.RadioStage_Ax1_G.Name = "RadioStage_Ax1_G";
			this.RadioStage_Ax1_G.Size = new System.Drawing.Size(51, 16);
			this.RadioStage_Ax1_G.TabIndex = 35;
			this.RadioStage_Ax1_G.TabStop = true;
			this.RadioStage_Ax1_G.Text = "Other";
			this.RadioStage_Ax1_G.UseVisualStyleBackColor = true;
			// 
			// LabelStage_Ax1_E
			// 
			this.LabelStage_Ax1_E.AutoSize = true;
			this.LabelStage_Ax1_E.Location = new System.Drawing.Point(219, 410);
			this.LabelStage_Ax1_E.Name = "LabelStage_Ax1_E";
			this.LabelStage_Ax1_E.Size = new System.Drawing.Size(121, 12);
			this.LabelStage_Ax1_E.TabIndex = 34;
			this.LabelStage_Ax1_E.Text = "* (GS) (CS) close only";
			this.LabelStage_Ax1_E.Visible = false;
			// 
			// RadioStage_Ax1_E_5
			// 
			this.RadioStage_Ax1_E_5.AutoSize = true;
			this.RadioStage_Ax1_E_5.Location = new System.Drawing.Point(208, 278);
			this.RadioStage_Ax1_E_5.Name = "RadioStage_Ax1_E_5";
			this.RadioStage_Ax1_E_5.Size = new System.Drawing.Size(125, 16);
			this.RadioStage_Ax1_E_5.TabIndex = 33;
			this.RadioStage_Ax1_E_5.TabStop = true;
			this.RadioStage_Ax1_E_5.Text = "OSMS(CS)33 Series";
			this.RadioStage_Ax1_E_5.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_E_5.Visible = false;
			// 
			// RadioStage_Ax1_E_4
			// 
			this.RadioStage_Ax1_E_4.AutoSize = true;
			this.RadioStage_Ax1_E_4.Location = new System.Drawing.Point(208, 256);
			this.RadioStage_Ax1_E_4.Name = "RadioStage_Ax1_E_4";
			this.RadioStage_Ax1_E_4.Size = new System.Drawing.Size(125, 16);
			this.RadioStage_Ax1_E_4.TabIndex = 32;
			this.RadioStage_Ax1_E_4.TabStop = true;
			this.RadioStage_Ax1_E_4.Text = "OSMS(CS)26 Series";
			this.RadioStage_Ax1_E_4.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_E_4.Visible = false;
			// 
			// RadioStage_Ax1_E_3
			// 
			this.RadioStage_Ax1_E_3.AutoSize = true;
			this.RadioStage_Ax1_E_3.Location = new System.Drawing.Point(208, 234);
			this.RadioStage_Ax1_E_3.Name = "RadioStage_Ax1_E_3";
			this.RadioStage_Ax1_E_3.Size = new System.Drawing.Size(125, 16);
			this.RadioStage_Ax1_E_3.TabIndex = 31;
			this.RadioStage_Ax1_E_3.TabStop = true;
			this.RadioStage_Ax1_E_3.Text = "OSMS(CS)20 Series";
			this.RadioStage_Ax1_E_3.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_E_3.Visible = false;
			// 
			// RadioStage_Ax1_C_5
			// 
			this.RadioStage_Ax1_C_5.AutoSize = true;
			this.RadioStage_Ax1_C_5.Location = new System.Drawing.Point(6, 450);
			this.RadioStage_Ax1_C_5.Name = "RadioStage_Ax1_C_5";
			this.RadioStage_Ax1_C_5.Size = new System.Drawing.Size(144, 16);
			this.RadioStage_Ax1_C_5.TabIndex = 30;
			this.RadioStage_Ax1_C_5.TabStop = true;
			this.RadioStage_Ax1_C_5.Text = "KLSA/KLSS-200 Series";
			this.RadioStage_Ax1_C_5.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_C_3
			// 
			this.RadioStage_Ax1_C_3.AutoSize = true;
			this.RadioStage_Ax1_C_3.Location = new System.Drawing.Point(6, 384);
			this.RadioStage_Ax1_C_3.Name = "RadioStage_Ax1_C_3";
			this.RadioStage_Ax1_C_3.Size = new System.Drawing.Size(102, 16);
			this.RadioStage_Ax1_C_3.TabIndex = 29;
			this.RadioStage_Ax1_C_3.TabStop = true;
			this.RadioStage_Ax1_C_3.Text = "OSMS33 Series";
			this.RadioStage_Ax1_C_3.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_C_4
			// 
			this.RadioStage_Ax1_C_4.AutoSize = true;
			this.RadioStage_Ax1_C_4.Location = new System.Drawing.Point(6, 428);
			this.RadioStage_Ax1_C_4.Name = "RadioStage_Ax1_C_4";
			this.RadioStage_Ax1_C_4.Size = new System.Drawing.Size(144, 16);
			this.RadioStage_Ax1_C_4.TabIndex = 28;
			this.RadioStage_Ax1_C_4.TabStop = true;
			this.RadioStage_Ax1_C_4.Text = "KLSA/KLSS-100 Series";
			this.RadioStage_Ax1_C_4.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_B_4
			// 
			this.RadioStage_Ax1_B_4.AutoSize = true;
			this.RadioStage_Ax1_B_4.Location = new System.Drawing.Point(6, 318);
			this.RadioStage_Ax1_B_4.Name = "RadioStage_Ax1_B_4";
			this.RadioStage_Ax1_B_4.Size = new System.Drawing.Size(82, 16);
			this.RadioStage_Ax1_B_4.TabIndex = 27;
			this.RadioStage_Ax1_B_4.TabStop = true;
			this.RadioStage_Ax1_B_4.Text = "HDS Series";
			this.RadioStage_Ax1_B_4.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_B_3
			// 
			this.RadioStage_Ax1_B_3.AutoSize = true;
			this.RadioStage_Ax1_B_3.Location = new System.Drawing.Point(6, 296);
			this.RadioStage_Ax1_B_3.Name = "RadioStage_Ax1_B_3";
			this.RadioStage_Ax1_B_3.Size = new System.Drawing.Size(81, 16);
			this.RadioStage_Ax1_B_3.TabIndex = 26;
			this.RadioStage_Ax1_B_3.TabStop = true;
			this.RadioStage_Ax1_B_3.Text = "HPS Series";
			this.RadioStage_Ax1_B_3.UseVisualStyleBackColor = true;
			// 
			// ButtonSetmpp_Ax1
			// 
			this.ButtonSetmpp_Ax1.Location = new System.Drawing.Point(208, 18);
			this.ButtonSetmpp_Ax1.Name = "ButtonSetmpp_Ax1";
			this.ButtonSetmpp_Ax1.Size = new System.Drawing.Size(149, 25);
			this.ButtonSetmpp_Ax1.TabIndex = 25;
			this.ButtonSetmpp_Ax1.Text = "Set quantity  per pulse";
			this.ButtonSetmpp_Ax1.UseVisualStyleBackColor = true;
			this.ButtonSetmpp_Ax1.Click += new System.EventHandler(this.ButtonSetmpp_Ax1_Click);
			// 
			// RadioStage_Ax1_F_2
			// 
			this.RadioStage_Ax1_F_2.AutoSize = true;
			this.RadioStage_Ax1_F_2.Location = new System.Drawing.Point(208, 384);
			this.RadioStage_Ax1_F_2.Name = "RadioStage_Ax1_F_2";
			this.RadioStage_Ax1_F_2.Size = new System.Drawing.Size(127, 16);
			this.RadioStage_Ax1_F_2.TabIndex = 24;
			this.RadioStage_Ax1_F_2.TabStop = true;
			this.RadioStage_Ax1_F_2.Text = "KST(GS)-200 Series";
			this.RadioStage_Ax1_F_2.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_F_2.Visible = false;
			// 
			// RadioStage_Ax1_F_1
			// 
			this.RadioStage_Ax1_F_1.AutoSize = true;
			this.RadioStage_Ax1_F_1.Location = new System.Drawing.Point(208, 362);
			this.RadioStage_Ax1_F_1.Name = "RadioStage_Ax1_F_1";
			this.RadioStage_Ax1_F_1.Size = new System.Drawing.Size(145, 16);
			this.RadioStage_Ax1_F_1.TabIndex = 23;
			this.RadioStage_Ax1_F_1.TabStop = true;
			this.RadioStage_Ax1_F_1.Text = "KST(GS)-50/100 Series";
			this.RadioStage_Ax1_F_1.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_F_1.Visible = false;
			// 
			// RadioStage_Ax1_E_2
			// 
			this.RadioStage_Ax1_E_2.AutoSize = true;
			this.RadioStage_Ax1_E_2.Location = new System.Drawing.Point(208, 212);
			this.RadioStage_Ax1_E_2.Name = "RadioStage_Ax1_E_2";
			this.RadioStage_Ax1_E_2.Size = new System.Drawing.Size(111, 16);
			this.RadioStage_Ax1_E_2.TabIndex = 22;
			this.RadioStage_Ax1_E_2.TabStop = true;
			this.RadioStage_Ax1_E_2.Text = "SGSP(GS) Series";
			this.RadioStage_Ax1_E_2.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_E_2.Visible = false;
			// 
			// RadioStage_Ax1_E_1
			// 
			this.RadioStage_Ax1_E_1.AutoSize = true;
			this.RadioStage_Ax1_E_1.Location = new System.Drawing.Point(208, 190);
			this.RadioStage_Ax1_E_1.Name = "RadioStage_Ax1_E_1";
			this.RadioStage_Ax1_E_1.Size = new System.Drawing.Size(113, 16);
			this.RadioStage_Ax1_E_1.TabIndex = 21;
			this.RadioStage_Ax1_E_1.TabStop = true;
			this.RadioStage_Ax1_E_1.Text = "TSDM(GS) Series";
			this.RadioStage_Ax1_E_1.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_E_1.Visible = false;
			// 
			// RadioStage_Ax1_D_5
			// 
			this.RadioStage_Ax1_D_5.AutoSize = true;
			this.RadioStage_Ax1_D_5.Location = new System.Drawing.Point(208, 146);
			this.RadioStage_Ax1_D_5.Name = "RadioStage_Ax1_D_5";
			this.RadioStage_Ax1_D_5.Size = new System.Drawing.Size(110, 16);
			this.RadioStage_Ax1_D_5.TabIndex = 20;
			this.RadioStage_Ax1_D_5.TabStop = true;
			this.RadioStage_Ax1_D_5.Text = "KST-YAW Series";
			this.RadioStage_Ax1_D_5.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_D_5.Visible = false;
			// 
			// RadioStage_Ax1_D_4
			// 
			this.RadioStage_Ax1_D_4.AutoSize = true;
			this.RadioStage_Ax1_D_4.Location = new System.Drawing.Point(208, 124);
			this.RadioStage_Ax1_D_4.Name = "RadioStage_Ax1_D_4";
			this.RadioStage_Ax1_D_4.Size = new System.Drawing.Size(104, 16);
			this.RadioStage_Ax1_D_4.TabIndex = 19;
			this.RadioStage_Ax1_D_4.TabStop = true;
			this.RadioStage_Ax1_D_4.Text = "KST-200 Series";
			this.RadioStage_Ax1_D_4.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_D_4.Visible = false;
			// 
			// RadioStage_Ax1_D_3
			// 
			this.RadioStage_Ax1_D_3.AutoSize = true;
			this.RadioStage_Ax1_D_3.Location = new System.Drawing.Point(208, 102);
			this.RadioStage_Ax1_D_3.Name = "RadioStage_Ax1_D_3";
			this.RadioStage_Ax1_D_3.Size = new System.Drawing.Size(122, 16);
			this.RadioStage_Ax1_D_3.TabIndex = 18;
			this.RadioStage_Ax1_D_3.TabStop = true;
			this.RadioStage_Ax1_D_3.Text = "KST-50/100 Series";
			this.RadioStage_Ax1_D_3.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_D_3.Visible = false;
			// 
			// RadioStage_Ax1_D_2
			// 
			this.RadioStage_Ax1_D_2.AutoSize = true;
			this.RadioStage_Ax1_D_2.Location = new System.Drawing.Point(208, 80);
			this.RadioStage_Ax1_D_2.Name = "RadioStage_Ax1_D_2";
			this.RadioStage_Ax1_D_2.Size = new System.Drawing.Size(100, 16);
			this.RadioStage_Ax1_D_2.TabIndex = 17;
			this.RadioStage_Ax1_D_2.TabStop = true;
			this.RadioStage_Ax1_D_2.Text = "SGSP65 Series";
			this.RadioStage_Ax1_D_2.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_D_2.Visible = false;
			// 
			// RadioStage_Ax1_D_1
			// 
			this.RadioStage_Ax1_D_1.AutoSize = true;
			this.RadioStage_Ax1_D_1.Location = new System.Drawing.Point(208, 58);
			this.RadioStage_Ax1_D_1.Name = "RadioStage_Ax1_D_1";
			this.RadioStage_Ax1_D_1.Size = new System.Drawing.Size(100, 16);
			this.RadioStage_Ax1_D_1.TabIndex = 16;
			this.RadioStage_Ax1_D_1.TabStop = true;
			this.RadioStage_Ax1_D_1.Text = "SGSP46 Series";
			this.RadioStage_Ax1_D_1.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_D_1.Visible = false;
			// 
			// RadioStage_Ax1_C_2
			// 
			this.RadioStage_Ax1_C_2.AutoSize = true;
			this.RadioStage_Ax1_C_2.Location = new System.Drawing.Point(6, 406);
			this.RadioStage_Ax1_C_2.Name = "RadioStage_Ax1_C_2";
			this.RadioStage_Ax1_C_2.Size = new System.Drawing.Size(172, 16);
			this.RadioStage_Ax1_C_2.TabIndex = 15;
			this.RadioStage_Ax1_C_2.TabStop = true;
			this.RadioStage_Ax1_C_2.Text = "SGSP80/120/160YAW Series";
			this.RadioStage_Ax1_C_2.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_C_1
			// 
			this.RadioStage_Ax1_C_1.AutoSize = true;
			this.RadioStage_Ax1_C_1.Location = new System.Drawing.Point(6, 362);
			this.RadioStage_Ax1_C_1.Name = "RadioStage_Ax1_C_1";
			this.RadioStage_Ax1_C_1.Size = new System.Drawing.Size(100, 16);
			this.RadioStage_Ax1_C_1.TabIndex = 14;
			this.RadioStage_Ax1_C_1.TabStop = true;
			this.RadioStage_Ax1_C_1.Text = "SGSP33 Series";
			this.RadioStage_Ax1_C_1.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_B_2
			// 
			this.RadioStage_Ax1_B_2.AutoSize = true;
			this.RadioStage_Ax1_B_2.Location = new System.Drawing.Point(6, 274);
			this.RadioStage_Ax1_B_2.Name = "RadioStage_Ax1_B_2";
			this.RadioStage_Ax1_B_2.Size = new System.Drawing.Size(174, 16);
			this.RadioStage_Ax1_B_2.TabIndex = 13;
			this.RadioStage_Ax1_B_2.TabStop = true;
			this.RadioStage_Ax1_B_2.Text = "OSMS-40/60(GOHTM) Series";
			this.RadioStage_Ax1_B_2.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_B_1
			// 
			this.RadioStage_Ax1_B_1.AutoSize = true;
			this.RadioStage_Ax1_B_1.Location = new System.Drawing.Point(6, 252);
			this.RadioStage_Ax1_B_1.Name = "RadioStage_Ax1_B_1";
			this.RadioStage_Ax1_B_1.Size = new System.Drawing.Size(92, 16);
			this.RadioStage_Ax1_B_1.TabIndex = 12;
			this.RadioStage_Ax1_B_1.TabStop = true;
			this.RadioStage_Ax1_B_1.Text = "TAMM Series";
			this.RadioStage_Ax1_B_1.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_8
			// 
			this.RadioStage_Ax1_A_8.AutoSize = true;
			this.RadioStage_Ax1_A_8.Location = new System.Drawing.Point(6, 212);
			this.RadioStage_Ax1_A_8.Name = "RadioStage_Ax1_A_8";
			this.RadioStage_Ax1_A_8.Size = new System.Drawing.Size(90, 16);
			this.RadioStage_Ax1_A_8.TabIndex = 11;
			this.RadioStage_Ax1_A_8.TabStop = true;
			this.RadioStage_Ax1_A_8.Text = "TSDM Series";
			this.RadioStage_Ax1_A_8.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_7
			// 
			this.RadioStage_Ax1_A_7.AutoSize = true;
			this.RadioStage_Ax1_A_7.Location = new System.Drawing.Point(6, 190);
			this.RadioStage_Ax1_A_7.Name = "RadioStage_Ax1_A_7";
			this.RadioStage_Ax1_A_7.Size = new System.Drawing.Size(137, 16);
			this.RadioStage_Ax1_A_7.TabIndex = 10;
			this.RadioStage_Ax1_A_7.TabStop = true;
			this.RadioStage_Ax1_A_7.Text = "SGSP-ACT-B0 Series";
			this.RadioStage_Ax1_A_7.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_6
			// 
			this.RadioStage_Ax1_A_6.AutoSize = true;
			this.RadioStage_Ax1_A_6.Location = new System.Drawing.Point(6, 168);
			this.RadioStage_Ax1_A_6.Name = "RadioStage_Ax1_A_6";
			this.RadioStage_Ax1_A_6.Size = new System.Drawing.Size(148, 16);
			this.RadioStage_Ax1_A_6.TabIndex = 9;
			this.RadioStage_Ax1_A_6.TabStop = true;
			this.RadioStage_Ax1_A_6.Text = "SGSP-40/60YAW Series";
			this.RadioStage_Ax1_A_6.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_5
			// 
			this.RadioStage_Ax1_A_5.AutoSize = true;
			this.RadioStage_Ax1_A_5.Location = new System.Drawing.Point(6, 146);
			this.RadioStage_Ax1_A_5.Name = "RadioStage_Ax1_A_5";
			this.RadioStage_Ax1_A_5.Size = new System.Drawing.Size(135, 16);
			this.RadioStage_Ax1_A_5.TabIndex = 8;
			this.RadioStage_Ax1_A_5.TabStop = true;
			this.RadioStage_Ax1_A_5.Text = "OSMS(SGSP)80-20ZF";
			this.RadioStage_Ax1_A_5.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_4
			// 
			this.RadioStage_Ax1_A_4.AutoSize = true;
			this.RadioStage_Ax1_A_4.Location = new System.Drawing.Point(6, 124);
			this.RadioStage_Ax1_A_4.Name = "RadioStage_Ax1_A_4";
			this.RadioStage_Ax1_A_4.Size = new System.Drawing.Size(159, 16);
			this.RadioStage_Ax1_A_4.TabIndex = 7;
			this.RadioStage_Ax1_A_4.TabStop = true;
			this.RadioStage_Ax1_A_4.Text = "OSMS(SGSP)60-ZF Series";
			this.RadioStage_Ax1_A_4.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_3
			// 
			this.RadioStage_Ax1_A_3.AutoSize = true;
			this.RadioStage_Ax1_A_3.Location = new System.Drawing.Point(6, 102);
			this.RadioStage_Ax1_A_3.Name = "RadioStage_Ax1_A_3";
			this.RadioStage_Ax1_A_3.Size = new System.Drawing.Size(129, 16);
			this.RadioStage_Ax1_A_3.TabIndex = 6;
			this.RadioStage_Ax1_A_3.TabStop = true;
			this.RadioStage_Ax1_A_3.Text = "OSMS(SGSP)40-5ZF";
			this.RadioStage_Ax1_A_3.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_2
			// 
			this.RadioStage_Ax1_A_2.AutoSize = true;
			this.RadioStage_Ax1_A_2.Location = new System.Drawing.Point(6, 80);
			this.RadioStage_Ax1_A_2.Name = "RadioStage_Ax1_A_2";
			this.RadioStage_Ax1_A_2.Size = new System.Drawing.Size(139, 16);
			this.RadioStage_Ax1_A_2.TabIndex = 5;
			this.RadioStage_Ax1_A_2.TabStop = true;
			this.RadioStage_Ax1_A_2.Text = "OSMS(SGSP)26 Series";
			this.RadioStage_Ax1_A_2.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_A_1
			// 
			this.RadioStage_Ax1_A_1.AutoSize = true;
			this.RadioStage_Ax1_A_1.Location = new System.Drawing.Point(6, 58);
			this.RadioStage_Ax1_A_1.Name = "RadioStage_Ax1_A_1";
			this.RadioStage_Ax1_A_1.Size = new System.Drawing.Size(157, 16);
			this.RadioStage_Ax1_A_1.TabIndex = 4;
			this.RadioStage_Ax1_A_1.TabStop = true;
			this.RadioStage_Ax1_A_1.Text = "OSMS(SGSP)15/20 Series";
			this.RadioStage_Ax1_A_1.UseVisualStyleBackColor = true;
			// 
			// RadioStage_Ax1_0
			// 
			this.RadioStage_Ax1_0.AutoSize = true;
			this.RadioStage_Ax1_0.Location = new System.Drawing.Point(6, 18);
			this.RadioStage_Ax1_0.Name = "RadioStage_Ax1_0";
			this.RadioStage_Ax1_0.Size = new System.Drawing.Size(49, 16);
			this.RadioStage_Ax1_0.TabIndex = 3;
			this.RadioStage_Ax1_0.TabStop = true;
			this.RadioStage_Ax1_0.Text = "None";
			this.RadioStage_Ax1_0.UseVisualStyleBackColor = true;
			this.RadioStage_Ax1_0.CheckedChanged += new System.EventHandler(this.RadioStage_Ax1_0_CheckedChanged);
			// 
			// FrmStage
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(402, 545);
			this.Controls.Add(this.ButtonCancel);
			this.Controls.Add(this.ButtonOK);
			this.Controls.Add(this.TabAxis);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(componentResourceManager.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmStage";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Stage";
			this.Load += new System.EventHandler(this.FrmStage_Load);
			this.TabAxis.ResumeLayout(false);
			this.TabPage1.ResumeLayout(false);
			this.GroupBox_Ax1.ResumeLayout(false);
			this.GroupBox_Ax1.PerformLayout();
			this.ResumeLayout(false);

		}
		private IContainer components;
		public Button ButtonCancel;
		public Button ButtonOK;
		internal TabControl TabAxis;
		internal TabPage TabPage1;
		internal GroupBox GroupBox_Ax1;
		/// <summary>
		/// Each RadioStage_Ax1_* button matches exactly one StdClass stage code, both in
		/// ButtonOK_Click and in FrmStage_Load. A new stage needs a button here and an entry in
		/// both of those methods.
		/// </summary>
		internal RadioButton RadioStage_Ax1_G;
		internal Label LabelStage_Ax1_E;
		internal RadioButton RadioStage_Ax1_E_5;
		internal RadioButton RadioStage_Ax1_E_4;
		internal RadioButton RadioStage_Ax1_E_3;
		internal RadioButton RadioStage_Ax1_C_5;
		internal RadioButton RadioStage_Ax1_C_3;
		internal RadioButton RadioStage_Ax1_C_4;
		internal RadioButton RadioStage_Ax1_B_4;
		internal RadioButton RadioStage_Ax1_B_3;
		/// <summary>
		/// Enabled or disabled only by RadioStage_Ax1_0_CheckedChanged. Its caption is replaced in
		/// FrmStage_Load for both languages.
		/// </summary>
		internal Button ButtonSetmpp_Ax1;
		internal RadioButton RadioStage_Ax1_F_2;
		internal RadioButton RadioStage_Ax1_F_1;
		internal RadioButton RadioStage_Ax1_E_2;
		internal RadioButton RadioStage_Ax1_E_1;
		internal RadioButton RadioStage_Ax1_D_5;
		internal RadioButton RadioStage_Ax1_D_4;
		internal RadioButton RadioStage_Ax1_D_3;
		internal RadioButton RadioStage_Ax1_D_2;
		internal RadioButton RadioStage_Ax1_D_1;
		internal RadioButton RadioStage_Ax1_C_2;
		internal RadioButton RadioStage_Ax1_C_1;
		internal RadioButton RadioStage_Ax1_B_2;
		internal RadioButton RadioStage_Ax1_B_1;
		internal RadioButton RadioStage_Ax1_A_8;
		internal RadioButton RadioStage_Ax1_A_7;
		internal RadioButton RadioStage_Ax1_A_6;
		internal RadioButton RadioStage_Ax1_A_5;
		internal RadioButton RadioStage_Ax1_A_4;
		internal RadioButton RadioStage_Ax1_A_3;
		internal RadioButton RadioStage_Ax1_A_2;
		internal RadioButton RadioStage_Ax1_A_1;
		internal RadioButton RadioStage_Ax1_0;
	}
}
