namespace FS_911Sample
{
    partial class FStages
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FStages));
            this.ButtonCancel = new System.Windows.Forms.Button();
            this.OKButton = new System.Windows.Forms.Button();
            this.comboBox1 = new System.Windows.Forms.ComboBox();
            this.Unit = new System.Windows.Forms.Label();
            this.Label_MSG = new System.Windows.Forms.Label();
            this.ButtonSetmpp_Ax1 = new System.Windows.Forms.Button();
            this.ButtonSetmpp_Ax2 = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // ButtonSetmpp_Ax1, ButtonSetmpp_Ax2: the quantity per pulse of each axis
            // 
            this.ButtonSetmpp_Ax1.Location = new System.Drawing.Point(196, 40);
            this.ButtonSetmpp_Ax1.Name = "ButtonSetmpp_Ax1";
            this.ButtonSetmpp_Ax1.Size = new System.Drawing.Size(140, 25);
            this.ButtonSetmpp_Ax1.Text = "Axis 1 per pulse";
            this.ButtonSetmpp_Ax1.Click += new System.EventHandler(this.ButtonSetmpp_Ax1_Click);
            this.ButtonSetmpp_Ax2.Location = new System.Drawing.Point(349, 40);
            this.ButtonSetmpp_Ax2.Name = "ButtonSetmpp_Ax2";
            this.ButtonSetmpp_Ax2.Size = new System.Drawing.Size(140, 25);
            this.ButtonSetmpp_Ax2.Text = "Axis 2 per pulse";
            this.ButtonSetmpp_Ax2.Click += new System.EventHandler(this.ButtonSetmpp_Ax2_Click);
            // 
            // ButtonCancel
            // 
            this.ButtonCancel.BackColor = System.Drawing.SystemColors.Control;
            this.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default;
            this.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ButtonCancel.Location = new System.Drawing.Point(320, 83);
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.ButtonCancel.Size = new System.Drawing.Size(81, 25);
            this.ButtonCancel.TabIndex = 6;
            this.ButtonCancel.Text = "Cancel";
            this.ButtonCancel.UseVisualStyleBackColor = false;
            this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
            // 
            // OKButton
            // 
            this.OKButton.BackColor = System.Drawing.SystemColors.Control;
            this.OKButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.OKButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.OKButton.Location = new System.Drawing.Point(408, 83);
            this.OKButton.Name = "OKButton";
            this.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.OKButton.Size = new System.Drawing.Size(81, 25);
            this.OKButton.TabIndex = 5;
            this.OKButton.Text = "OK";
            this.OKButton.UseVisualStyleBackColor = false;
            this.OKButton.Click += new System.EventHandler(this.ButtonOK_Click);
            // 
            // comboBox1
            // 
            this.comboBox1.FormattingEnabled = true;
            this.comboBox1.Items.AddRange(new object[] {
            "Pulses",
            "NM",
            "µM",
            "MM",
            "Degree"});
            this.comboBox1.Location = new System.Drawing.Point(52, 44);
            this.comboBox1.Name = "comboBox1";
            this.comboBox1.Size = new System.Drawing.Size(121, 20);
            this.comboBox1.TabIndex = 7;
            // 
            // Unit
            // 
            this.Unit.AutoSize = true;
            this.Unit.Font = new System.Drawing.Font("Microsoft Sans Serif", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Unit.Location = new System.Drawing.Point(12, 43);
            this.Unit.Name = "Unit";
            this.Unit.Size = new System.Drawing.Size(34, 18);
            this.Unit.TabIndex = 8;
            this.Unit.Text = "Unit";
            // 
            // Label_MSG
            // 
            this.Label_MSG.AutoSize = true;
            this.Label_MSG.Font = new System.Drawing.Font("Microsoft Sans Serif", 11F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.Label_MSG.Location = new System.Drawing.Point(34, 8);
            this.Label_MSG.Name = "Label_MSG";
            this.Label_MSG.Size = new System.Drawing.Size(12, 18);
            this.Label_MSG.TabIndex = 9;
            this.Label_MSG.Text = " ";
            // 
            // FStages
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(507, 124);
            this.Controls.Add(this.Label_MSG);
            this.Controls.Add(this.ButtonSetmpp_Ax1);
            this.Controls.Add(this.ButtonSetmpp_Ax2);
            this.Controls.Add(this.Unit);
            this.Controls.Add(this.comboBox1);
            this.Controls.Add(this.ButtonCancel);
            this.Controls.Add(this.OKButton);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "FStages";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Stages Unit";
            this.Load += new System.EventHandler(this.FStages_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        public System.Windows.Forms.Button ButtonCancel;
        public System.Windows.Forms.Button OKButton;
        private System.Windows.Forms.ComboBox comboBox1;
        private System.Windows.Forms.Label Unit;
        private System.Windows.Forms.Label Label_MSG;
        public System.Windows.Forms.Button ButtonSetmpp_Ax1;
        public System.Windows.Forms.Button ButtonSetmpp_Ax2;
    }
}
