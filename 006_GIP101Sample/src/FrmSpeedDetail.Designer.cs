namespace GIP101Sample
{
    partial class FrmSpeedDetail
    {
        private System.ComponentModel.IContainer components = null;

        #region Windows フォーム デザイナで生成されたコード

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSpeedDetail));
            this.ButtonCancel = new System.Windows.Forms.Button();
            this.ButtonOK = new System.Windows.Forms.Button();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.LabelStr2 = new System.Windows.Forms.Label();
            this.LabelStr1 = new System.Windows.Forms.Label();
            this.LabelR = new System.Windows.Forms.Label();
            this.LabelUnitR = new System.Windows.Forms.Label();
            this.TextR = new System.Windows.Forms.TextBox();
            this.LabelF = new System.Windows.Forms.Label();
            this.LabelUnitF = new System.Windows.Forms.Label();
            this.TextF = new System.Windows.Forms.TextBox();
            this.LabelS = new System.Windows.Forms.Label();
            this.LabelUnitS = new System.Windows.Forms.Label();
            this.TextS = new System.Windows.Forms.TextBox();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ButtonCancel
            // 
            this.ButtonCancel.Location = new System.Drawing.Point(287, 159);
            this.ButtonCancel.Name = "ButtonCancel";
            this.ButtonCancel.Size = new System.Drawing.Size(81, 27);
            this.ButtonCancel.TabIndex = 10;
            this.ButtonCancel.Text = "キャンセル";
            this.ButtonCancel.UseVisualStyleBackColor = true;
            this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
            // 
            // ButtonOK
            // 
            this.ButtonOK.Location = new System.Drawing.Point(374, 159);
            this.ButtonOK.Name = "ButtonOK";
            this.ButtonOK.Size = new System.Drawing.Size(81, 27);
            this.ButtonOK.TabIndex = 9;
            this.ButtonOK.Text = "設定";
            this.ButtonOK.UseVisualStyleBackColor = true;
            this.ButtonOK.Click += new System.EventHandler(this.ButtonOK_Click);
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.LabelStr2);
            this.GroupBox1.Controls.Add(this.LabelStr1);
            this.GroupBox1.Controls.Add(this.LabelR);
            this.GroupBox1.Controls.Add(this.LabelUnitR);
            this.GroupBox1.Controls.Add(this.TextR);
            this.GroupBox1.Controls.Add(this.LabelF);
            this.GroupBox1.Controls.Add(this.LabelUnitF);
            this.GroupBox1.Controls.Add(this.TextF);
            this.GroupBox1.Controls.Add(this.LabelS);
            this.GroupBox1.Controls.Add(this.LabelUnitS);
            this.GroupBox1.Controls.Add(this.TextS);
            this.GroupBox1.Location = new System.Drawing.Point(12, 9);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(443, 144);
            this.GroupBox1.TabIndex = 8;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "速度設定　1軸";
            // 
            // LabelStr2
            // 
            this.LabelStr2.AutoSize = true;
            this.LabelStr2.Location = new System.Drawing.Point(50, 97);
            this.LabelStr2.Name = "LabelStr2";
            this.LabelStr2.Size = new System.Drawing.Size(53, 12);
            this.LabelStr2.TabIndex = 10;
            this.LabelStr2.Text = "LabelStr2";
            // 
            // LabelStr1
            // 
            this.LabelStr1.AutoSize = true;
            this.LabelStr1.Location = new System.Drawing.Point(16, 82);
            this.LabelStr1.Name = "LabelStr1";
            this.LabelStr1.Size = new System.Drawing.Size(132, 12);
            this.LabelStr1.TabIndex = 9;
            this.LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度 ";
            // 
            // LabelR
            // 
            this.LabelR.AutoSize = true;
            this.LabelR.Location = new System.Drawing.Point(310, 38);
            this.LabelR.Name = "LabelR";
            this.LabelR.Size = new System.Drawing.Size(29, 12);
            this.LabelR.TabIndex = 8;
            this.LabelR.Text = "Rate";
            // 
            // LabelUnitR
            // 
            this.LabelUnitR.AutoSize = true;
            this.LabelUnitR.Location = new System.Drawing.Point(408, 57);
            this.LabelUnitR.Name = "LabelUnitR";
            this.LabelUnitR.Size = new System.Drawing.Size(20, 12);
            this.LabelUnitR.TabIndex = 7;
            this.LabelUnitR.Text = "ms";
            // 
            // TextR
            // 
            this.TextR.Location = new System.Drawing.Point(345, 35);
            this.TextR.Name = "TextR";
            this.TextR.Size = new System.Drawing.Size(83, 19);
            this.TextR.TabIndex = 6;
            this.TextR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextR.Validating += new System.ComponentModel.CancelEventHandler(this.TextR_Validating);
            // 
            // LabelF
            // 
            this.LabelF.AutoSize = true;
            this.LabelF.Location = new System.Drawing.Point(161, 38);
            this.LabelF.Name = "LabelF";
            this.LabelF.Size = new System.Drawing.Size(28, 12);
            this.LabelF.TabIndex = 5;
            this.LabelF.Text = "Fast";
            // 
            // LabelUnitF
            // 
            this.LabelUnitF.AutoSize = true;
            this.LabelUnitF.Location = new System.Drawing.Point(222, 57);
            this.LabelUnitF.Name = "LabelUnitF";
            this.LabelUnitF.Size = new System.Drawing.Size(47, 12);
            this.LabelUnitF.TabIndex = 4;
            this.LabelUnitF.Text = "mm/sec";
            // 
            // TextF
            // 
            this.TextF.Location = new System.Drawing.Point(196, 35);
            this.TextF.Name = "TextF";
            this.TextF.Size = new System.Drawing.Size(83, 19);
            this.TextF.TabIndex = 3;
            this.TextF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextF.Validating += new System.ComponentModel.CancelEventHandler(this.TextF_Validating);
            // 
            // LabelS
            // 
            this.LabelS.AutoSize = true;
            this.LabelS.Location = new System.Drawing.Point(18, 38);
            this.LabelS.Name = "LabelS";
            this.LabelS.Size = new System.Drawing.Size(29, 12);
            this.LabelS.TabIndex = 2;
            this.LabelS.Text = "Slow";
            // 
            // LabelUnitS
            // 
            this.LabelUnitS.AutoSize = true;
            this.LabelUnitS.Location = new System.Drawing.Point(79, 57);
            this.LabelUnitS.Name = "LabelUnitS";
            this.LabelUnitS.Size = new System.Drawing.Size(47, 12);
            this.LabelUnitS.TabIndex = 1;
            this.LabelUnitS.Text = "mm/sec";
            // 
            // TextS
            // 
            this.TextS.Location = new System.Drawing.Point(53, 35);
            this.TextS.Name = "TextS";
            this.TextS.Size = new System.Drawing.Size(83, 19);
            this.TextS.TabIndex = 0;
            this.TextS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextS.Validating += new System.ComponentModel.CancelEventHandler(this.TextS_Validating);
            // 
            // FrmSpeedDetail
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(467, 195);
            this.Controls.Add(this.ButtonCancel);
            this.Controls.Add(this.ButtonOK);
            this.Controls.Add(this.GroupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmSpeedDetail";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "AxisSpeedDetail";
            this.Load += new System.EventHandler(this.FrmSpeedDetail_Load);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        internal System.Windows.Forms.Button ButtonCancel;
        internal System.Windows.Forms.Button ButtonOK;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label LabelStr2;
        internal System.Windows.Forms.Label LabelStr1;
        internal System.Windows.Forms.Label LabelR;
        internal System.Windows.Forms.Label LabelUnitR;
        internal System.Windows.Forms.TextBox TextR;
        internal System.Windows.Forms.Label LabelF;
        internal System.Windows.Forms.Label LabelUnitF;
        internal System.Windows.Forms.TextBox TextF;
        internal System.Windows.Forms.Label LabelS;
        internal System.Windows.Forms.Label LabelUnitS;
        internal System.Windows.Forms.TextBox TextS;
    }
}
