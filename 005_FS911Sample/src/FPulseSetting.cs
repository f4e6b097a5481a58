/*
 * Dialog for editing the scale unit, pulse type, divide and amount per pulse held in SGRS232C.
 * Load fills the unit and divide lists, selects the stored unit, and enables the inputs to match
 * the stored pulse type and TempPulseType. The radio buttons switch which inputs are enabled.
 * Validating handlers hold focus in a text box until its text parses. On OK the values are parsed
 * into SGRS232C, DialogResult is set to OK and the form is disposed. Closing the window turns
 * validation off first, so bad text cannot block the close.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace FS_911Sample
{
	/// <remarks>
	/// 	スケールのパルス設定の詳細を設定します。
	/// 	<para>Setup details of scale pulse settings.</para>
	/// </remarks>
	public class FPulseSetting : Form
	{
		public FPulseSetting()
		{
			InitializeComponent();
			// Cancel and closing the window write nothing, so they do not need the inputs checked.
			ButtonCancel.CausesValidation = false;
		}

		/// <summary>
		/// On WM_CLOSE, validation is switched off before the base handler runs, so the Validating
		/// handlers cannot cancel focus changes while the form closes. The settings are not
		/// restored because the form is going away.
		/// </summary>
		protected override void WndProc(ref Message m)
		{
			const int WM_CLOSE = 0x0010;
			if (m.Msg == WM_CLOSE)
			{
				AutoValidate = AutoValidate.Disable;
				TextDivide.CausesValidation = TextMovePerPulse.CausesValidation = false;
			}
			base.WndProc(ref m);
		}

		/// <summary>
		/// Read only in Load, so it must be set before the form loads; a value of 1 disables the
		/// divide option.
		/// </summary>
		public int TempPulseType;

		/// <summary>設定単位。
		/// <para>Set Units.</para>
		/// </summary>
		private string UnitStr;

		#region ButtonOk_Click

		/// <summary>[OK]ボタンクリック。
		/// <para>Click [OK] button.</para>
		/// </summary>
		private void ButtonOK_Click(Object eventSender, EventArgs eventArgs)
		{
			// Unit is the index into the list built in Load, FStages' units: 0 pulse, 1 nm, 2 µm, 3 mm, 4 degree.
			SGRS232C.Unit = ComboUnitType.SelectedIndex;
			SGRS232C.UnitStr = Convert.ToString(ComboUnitType.SelectedItem);
			//パルスタイプがDivideかそれ以外
			if (RadioPulseType_1.Checked)
			{
				SGRS232C.PulseType = 0;
				if (ComboDivide.Enabled && ComboDivide.SelectedItem != null)
				{
					// For example, a selected item "25" gives UnitDivide 25.
					SGRS232C.UnitDivide = int.Parse(ComboDivide.SelectedItem.ToString());
				}
				else
				{
					SGRS232C.UnitDivide = int.Parse(TextDivide.Text);
				}
			}
			else
			{
				// Direct mode leaves UnitDivide at its previous value.
				SGRS232C.PulseType = 1;
			}

			//最小移動指令値(mm), 回数/パルス（RadioPultype.Checked = true時）　に使用
			SGRS232C.MovePerPulse = double.Parse(TextMovePerPulse.Text);

			// Setting DialogResult before Dispose lets a ShowDialog caller see that the values
			// were stored.
			base.DialogResult = DialogResult.OK;
			base.Dispose();
		}

		#endregion

		#region "FPulseSetting_Load"
		private void FPulseSetting_Load(Object eventSender, EventArgs eventArgs)
		{
			ComboUnitType.Items.Add("pulse");
			ComboUnitType.Items.Add("nm");
			ComboUnitType.Items.Add("µm");
			ComboUnitType.Items.Add("mm");
			ComboUnitType.Items.Add("degree");
            // Unit must be -1 to 4; setting the index raises SelectedIndexChanged, which copies
            // the unit name to LabelMoveVal.
            ComboUnitType.SelectedIndex = SGRS232C.Unit;
            UnitStr = ComboUnitType.SelectedText;
			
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
			// The stored divide appears in the text box even if it is not one of the list values.
			TextDivide.Text = SGRS232C.UnitDivide.ToString();
			// The list stays hidden and the text box moves to its left edge, so the divide is
			// typed rather than picked.
			ComboDivide.Visible = false;
			TextDivide.Left = ComboDivide.Left;

			// PulseType 0 means divide mode; any other value means direct mode.
			if (SGRS232C.PulseType == 0)
			{
				RadioPulseType_1.Checked = true;
				RadioPulseType_2.Checked = false;
				ComboDivide.Enabled = true;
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
			TextMovePerPulse.Text = SGRS232C.MovePerPulse.ToString();
			// This runs after the branch above and overrides it. With PulseType 0 and
			// TempPulseType 1, divide stays checked but greyed out, and OK still stores PulseType
			// 0.
			if (TempPulseType == 1)
			{
				RadioPulseType_1.Enabled = false;
				ComboDivide.Enabled = false;
				TextDivide.Enabled = false;
			}
		}
		#endregion
		#region "RadioPulseType_Event"
		/// <summary>
		/// Unlike Load, this disables the combo, so OK takes the divide from TextDivide.
		/// </summary>
		private void RadioPulseType_1_Click(Object eventSender, EventArgs eventArgs)
		{
			ComboDivide.Enabled = false;
			TextDivide.Enabled = true;
			TextMovePerPulse.Enabled = false;
		}

		private void RadioPulseType_2_Click(Object eventSender, EventArgs eventArgs)
		{
			ComboDivide.Enabled = false;
			TextDivide.Enabled = false;
			TextMovePerPulse.Enabled = true;
		}
		#endregion

		private void ComboUnitType_SelectedIndexChanged(Object eventSender, EventArgs eventArgs)
		{
			// Keeps the unit label beside the per-pulse amount matching the chosen unit.
			LabelMoveVal.Text = ComboUnitType.SelectedItem.ToString();
		}

		private void ButtonCancel_Click(Object eventSender, EventArgs eventArgs)
		{
			base.Dispose();
		}

		private void TextMovePerPulse_Validating(Object eventSender, CancelEventArgs eventArgs)
		{
			double dblExpVal = 0;

			// Parsing uses the current culture; for example "0.5" passes and "abc" keeps focus
			// here.
			if (!double.TryParse(TextMovePerPulse.Text, out dblExpVal))
			{
				MessageBox.Show("Please enter a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
				eventArgs.Cancel = true;
				return;
			}
		}

		private void TextDivide_Validating(Object eventSender, CancelEventArgs eventArgs)
		{
			int intExpVal = 0;

			// Only whole numbers pass; for example "2.5" is rejected.
			if (!int.TryParse(TextDivide.Text, out intExpVal))
			{
				MessageBox.Show("Please enter a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
				eventArgs.Cancel = true;
				return;
			}
		}
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FPulseSetting));
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.ComboUnitType = new System.Windows.Forms.ComboBox();
			this.ButtonCancel = new System.Windows.Forms.Button();
			this.ButtonOK = new System.Windows.Forms.Button();
			this.GroupBox2 = new System.Windows.Forms.GroupBox();
			this.TextDivide = new System.Windows.Forms.TextBox();
			this.LabelMoveVal = new System.Windows.Forms.Label();
			this.TextMovePerPulse = new System.Windows.Forms.TextBox();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.ComboDivide = new System.Windows.Forms.ComboBox();
			this.RadioPulseType_2 = new System.Windows.Forms.RadioButton();
			this.RadioPulseType_1 = new System.Windows.Forms.RadioButton();
			this.GroupBox1.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.SuspendLayout();
			// 
			// GroupBox1
			// 
			this.GroupBox1.Controls.Add(this.ComboUnitType);
			this.GroupBox1.Location = new System.Drawing.Point(13, 12);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(363, 68);
			this.GroupBox1.TabIndex = 15;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "Unit";
			// 
			// ComboUnitType
			// 
			this.ComboUnitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboUnitType.FormattingEnabled = true;
			this.ComboUnitType.Location = new System.Drawing.Point(16, 29);
			this.ComboUnitType.Name = "ComboUnitType";
			this.ComboUnitType.Size = new System.Drawing.Size(83, 21);
			this.ComboUnitType.TabIndex = 4;
			this.ComboUnitType.SelectedIndexChanged += new System.EventHandler(this.ComboUnitType_SelectedIndexChanged);
			// 
			// ButtonCancel
			// 
			this.ButtonCancel.Location = new System.Drawing.Point(209, 238);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.Size = new System.Drawing.Size(81, 29);
			this.ButtonCancel.TabIndex = 14;
			this.ButtonCancel.Text = "Cancel";
			this.ButtonCancel.UseVisualStyleBackColor = true;
			this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			// 
			// ButtonOK
			// 
			this.ButtonOK.Location = new System.Drawing.Point(296, 238);
			this.ButtonOK.Name = "ButtonOK";
			this.ButtonOK.Size = new System.Drawing.Size(81, 29);
			this.ButtonOK.TabIndex = 13;
			this.ButtonOK.Text = "Set";
			this.ButtonOK.UseVisualStyleBackColor = true;
			this.ButtonOK.Click += new System.EventHandler(this.ButtonOK_Click);
			// 
			// GroupBox2
			// 
			this.GroupBox2.Controls.Add(this.TextDivide);
			this.GroupBox2.Controls.Add(this.LabelMoveVal);
			this.GroupBox2.Controls.Add(this.TextMovePerPulse);
			this.GroupBox2.Controls.Add(this.Label2);
			this.GroupBox2.Controls.Add(this.Label1);
			this.GroupBox2.Controls.Add(this.ComboDivide);
			this.GroupBox2.Controls.Add(this.RadioPulseType_2);
			this.GroupBox2.Controls.Add(this.RadioPulseType_1);
			this.GroupBox2.Location = new System.Drawing.Point(13, 87);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new System.Drawing.Size(364, 145);
			this.GroupBox2.TabIndex = 12;
			this.GroupBox2.TabStop = false;
			// 
			// TextDivide
			// 
			this.TextDivide.Location = new System.Drawing.Point(213, 30);
			this.TextDivide.Name = "TextDivide";
			this.TextDivide.Size = new System.Drawing.Size(62, 20);
			this.TextDivide.TabIndex = 8;
			this.TextDivide.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.TextDivide.Validating += new System.ComponentModel.CancelEventHandler(this.TextDivide_Validating);
			// 
			// LabelMoveVal
			// 
			this.LabelMoveVal.AutoSize = true;
			this.LabelMoveVal.Location = new System.Drawing.Point(316, 100);
			this.LabelMoveVal.Name = "LabelMoveVal";
			this.LabelMoveVal.Size = new System.Drawing.Size(23, 13);
			this.LabelMoveVal.TabIndex = 7;
			this.LabelMoveVal.Text = "mm";
			// 
			// TextMovePerPulse
			// 
			this.TextMovePerPulse.Location = new System.Drawing.Point(239, 96);
			this.TextMovePerPulse.Name = "TextMovePerPulse";
			this.TextMovePerPulse.Size = new System.Drawing.Size(71, 20);
			this.TextMovePerPulse.TabIndex = 6;
			this.TextMovePerPulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.TextMovePerPulse.Validating += new System.ComponentModel.CancelEventHandler(this.TextMovePerPulse_Validating);
			// 
			// Label2
			// 
			this.Label2.Location = new System.Drawing.Point(127, 100);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(117, 28);
			this.Label2.TabIndex = 5;
			this.Label2.Text = "Quantity per pulse：";
			// 
			// Label1
			// 
			this.Label1.Location = new System.Drawing.Point(127, 55);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(231, 34);
			this.Label1.TabIndex = 4;
			this.Label1.Text = "Match the settings of controllers and drivers";
			// 
			// ComboDivide
			// 
			this.ComboDivide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboDivide.FormattingEnabled = true;
			this.ComboDivide.Location = new System.Drawing.Point(129, 30);
			this.ComboDivide.Name = "ComboDivide";
			this.ComboDivide.Size = new System.Drawing.Size(62, 21);
			this.ComboDivide.TabIndex = 3;
			// 
			// RadioPulseType_2
			// 
			this.RadioPulseType_2.AutoSize = true;
			this.RadioPulseType_2.Location = new System.Drawing.Point(16, 95);
			this.RadioPulseType_2.Name = "RadioPulseType_2";
			this.RadioPulseType_2.Size = new System.Drawing.Size(92, 17);
			this.RadioPulseType_2.TabIndex = 1;
			this.RadioPulseType_2.TabStop = true;
			this.RadioPulseType_2.Text = "Spicify directly";
			this.RadioPulseType_2.UseVisualStyleBackColor = true;
			this.RadioPulseType_2.Click += new System.EventHandler(this.RadioPulseType_2_Click);
			// 
			// RadioPulseType_1
			// 
			this.RadioPulseType_1.AutoSize = true;
			this.RadioPulseType_1.Location = new System.Drawing.Point(16, 31);
			this.RadioPulseType_1.Name = "RadioPulseType_1";
			this.RadioPulseType_1.Size = new System.Drawing.Size(91, 17);
			this.RadioPulseType_1.TabIndex = 0;
			this.RadioPulseType_1.TabStop = true;
			this.RadioPulseType_1.Text = "Specify divide";
			this.RadioPulseType_1.UseVisualStyleBackColor = true;
			this.RadioPulseType_1.Click += new System.EventHandler(this.RadioPulseType_1_Click);
			// 
			// FPulseSetting
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(390, 278);
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.ButtonCancel);
			this.Controls.Add(this.ButtonOK);
			this.Controls.Add(this.GroupBox2);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "FPulseSetting";
			this.Text = "FPulseSetting";
			this.Load += new System.EventHandler(this.FPulseSetting_Load);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox2.ResumeLayout(false);
			this.GroupBox2.PerformLayout();
			this.ResumeLayout(false);
		}
        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.ComboBox ComboUnitType;
        internal System.Windows.Forms.Button ButtonCancel;
        internal System.Windows.Forms.Button ButtonOK;
        internal System.Windows.Forms.GroupBox GroupBox2;
        internal System.Windows.Forms.TextBox TextDivide;
        internal System.Windows.Forms.Label LabelMoveVal;
        internal System.Windows.Forms.TextBox TextMovePerPulse;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.ComboBox ComboDivide;
        internal System.Windows.Forms.RadioButton RadioPulseType_2;
        internal System.Windows.Forms.RadioButton RadioPulseType_1;
	}
}
