namespace FS_911Sample
{
    partial class FPulseSetting1
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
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
            this.GroupBox1.Location = new System.Drawing.Point(14, 4);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(363, 68);
            this.GroupBox1.TabIndex = 19;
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
            this.ButtonCancel.Location = new System.Drawing.Point(210, 230);
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.Size = new System.Drawing.Size(81, 29);
            this.ButtonCancel.TabIndex = 18;
            this.ButtonCancel.Text = "Cancel";
            this.ButtonCancel.UseVisualStyleBackColor = true;
            this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
            // 
            // ButtonOK
            // 
            this.ButtonOK.Location = new System.Drawing.Point(297, 230);
            this.ButtonOK.Name = "ButtonOK";
            this.ButtonOK.Size = new System.Drawing.Size(81, 29);
            this.ButtonOK.TabIndex = 17;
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
            this.GroupBox2.Location = new System.Drawing.Point(14, 79);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(364, 145);
            this.GroupBox2.TabIndex = 16;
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
            // FPulseSetting1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(392, 262);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.ButtonCancel);
            this.Controls.Add(this.ButtonOK);
            this.Controls.Add(this.GroupBox2);
            this.Name = "FPulseSetting1";
            this.Text = "FPulseSetting1";
            this.Load += new System.EventHandler(this.FPulseSetting1_Load);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.ResumeLayout(false);

        }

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
