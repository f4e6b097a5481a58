namespace GIP101Sample
{
    public partial class FrmPulseSet
    {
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmPulseSet));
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
            this.GroupBox1.Location = new System.Drawing.Point(12, 12);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(363, 63);
            this.GroupBox1.TabIndex = 11;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "単位";
            // 
            // ComboUnitType
            // 
            this.ComboUnitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboUnitType.FormattingEnabled = true;
            this.ComboUnitType.Location = new System.Drawing.Point(16, 27);
            this.ComboUnitType.Name = "ComboUnitType";
            this.ComboUnitType.Size = new System.Drawing.Size(83, 20);
            this.ComboUnitType.TabIndex = 4;
            this.ComboUnitType.SelectedIndexChanged += new System.EventHandler(this.ComboUnitType_SelectedIndexChanged);
            // 
            // ButtonCancel
            // 
            this.ButtonCancel.Location = new System.Drawing.Point(208, 221);
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.Size = new System.Drawing.Size(81, 27);
            this.ButtonCancel.TabIndex = 10;
            this.ButtonCancel.Text = "キャンセル";
            this.ButtonCancel.UseVisualStyleBackColor = true;
            this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
            // 
            // ButtonOK
            // 
            this.ButtonOK.Location = new System.Drawing.Point(295, 221);
            this.ButtonOK.Name = "ButtonOK";
            this.ButtonOK.Size = new System.Drawing.Size(81, 27);
            this.ButtonOK.TabIndex = 9;
            this.ButtonOK.Text = "設定";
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
            this.GroupBox2.Location = new System.Drawing.Point(12, 81);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(364, 134);
            this.GroupBox2.TabIndex = 8;
            this.GroupBox2.TabStop = false;
            // 
            // TextDivide
            // 
            this.TextDivide.Location = new System.Drawing.Point(213, 28);
            this.TextDivide.Name = "TextDivide";
            this.TextDivide.Size = new System.Drawing.Size(62, 19);
            this.TextDivide.TabIndex = 8;
            this.TextDivide.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextDivide.Validating += new System.ComponentModel.CancelEventHandler(this.TextDivide_Validating);
            // 
            // LabelMoveVal
            // 
            this.LabelMoveVal.AutoSize = true;
            this.LabelMoveVal.Location = new System.Drawing.Point(316, 92);
            this.LabelMoveVal.Name = "LabelMoveVal";
            this.LabelMoveVal.Size = new System.Drawing.Size(23, 12);
            this.LabelMoveVal.TabIndex = 7;
            this.LabelMoveVal.Text = "mm";
            // 
            // TextMovePerPulse
            // 
            this.TextMovePerPulse.Location = new System.Drawing.Point(239, 89);
            this.TextMovePerPulse.Name = "TextMovePerPulse";
            this.TextMovePerPulse.Size = new System.Drawing.Size(71, 19);
            this.TextMovePerPulse.TabIndex = 6;
            this.TextMovePerPulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextMovePerPulse.Validating += new System.ComponentModel.CancelEventHandler(this.TextMovePerPulse_Validating);
            // 
            // Label2
            // 
            this.Label2.Location = new System.Drawing.Point(127, 92);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(117, 26);
            this.Label2.TabIndex = 5;
            this.Label2.Text = "1ﾊﾟﾙｽ当り移動量：";
            // 
            // Label1
            // 
            this.Label1.Location = new System.Drawing.Point(127, 51);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(231, 31);
            this.Label1.TabIndex = 4;
            this.Label1.Text = "ｺﾝﾄﾛｰﾗ/ﾄﾞﾗｲﾊﾞの設定に合わせてください";
            // 
            // ComboDivide
            // 
            this.ComboDivide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboDivide.FormattingEnabled = true;
            this.ComboDivide.Location = new System.Drawing.Point(129, 28);
            this.ComboDivide.Name = "ComboDivide";
            this.ComboDivide.Size = new System.Drawing.Size(62, 20);
            this.ComboDivide.TabIndex = 3;
            // 
            // RadioPulseType_2
            // 
            this.RadioPulseType_2.AutoSize = true;
            this.RadioPulseType_2.Location = new System.Drawing.Point(16, 88);
            this.RadioPulseType_2.Name = "RadioPulseType_2";
            this.RadioPulseType_2.Size = new System.Drawing.Size(71, 16);
            this.RadioPulseType_2.TabIndex = 1;
            this.RadioPulseType_2.TabStop = true;
            this.RadioPulseType_2.Text = "直接指定";
            this.RadioPulseType_2.UseVisualStyleBackColor = true;
            this.RadioPulseType_2.Click += new System.EventHandler(this.RadioPulseType_2_Click);
            // 
            // RadioPulseType_1
            // 
            this.RadioPulseType_1.AutoSize = true;
            this.RadioPulseType_1.Location = new System.Drawing.Point(16, 29);
            this.RadioPulseType_1.Name = "RadioPulseType_1";
            this.RadioPulseType_1.Size = new System.Drawing.Size(83, 16);
            this.RadioPulseType_1.TabIndex = 0;
            this.RadioPulseType_1.TabStop = true;
            this.RadioPulseType_1.Text = "分割数指定";
            this.RadioPulseType_1.UseVisualStyleBackColor = true;
            this.RadioPulseType_1.Click += new System.EventHandler(this.RadioPulseType_1_Click);
            // 
            // FrmPulseSet
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(388, 256);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.ButtonCancel);
            this.Controls.Add(this.ButtonOK);
            this.Controls.Add(this.GroupBox2);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmPulseSet";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Quantity  per pulse Setting";
            this.Load += new System.EventHandler(this.FrmPulseSet_Load);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
