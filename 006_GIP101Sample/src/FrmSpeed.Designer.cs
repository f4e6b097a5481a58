namespace GIP101Sample 
{
	partial class FrmSpeed : System.Windows.Forms.Form
	{
		//フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		//
		//Windows フォーム デザイナで必要です。
		//
		private System.ComponentModel.IContainer components;
		//メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
		//Windows フォーム デザイナを使用して変更できます。  
		//コードエディタは使用しないでください。
		internal System.Windows.Forms.Button ButtonCancel;
		internal System.Windows.Forms.Button ButtonOK;
		internal System.Windows.Forms.GroupBox GroupBox1;
		internal System.Windows.Forms.Label LabelStr2;
		internal System.Windows.Forms.Label LabelStr1;
		internal System.Windows.Forms.TrackBar TrackBarSpeed;
		internal System.Windows.Forms.Button ButtonDetail;
		internal System.Windows.Forms.Label LabelUnit;
		internal System.Windows.Forms.TextBox TextSpeed;

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSpeed));
			this.ButtonCancel = new System.Windows.Forms.Button();
			this.ButtonOK = new System.Windows.Forms.Button();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.LabelStr2 = new System.Windows.Forms.Label();
			this.LabelStr1 = new System.Windows.Forms.Label();
			this.TrackBarSpeed = new System.Windows.Forms.TrackBar();
			this.ButtonDetail = new System.Windows.Forms.Button();
			this.LabelUnit = new System.Windows.Forms.Label();
			this.TextSpeed = new System.Windows.Forms.TextBox();
			this.GroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.TrackBarSpeed)).BeginInit();
			this.SuspendLayout();
			// 
			// ButtonCancel
			// 
			this.ButtonCancel.Location = new System.Drawing.Point(156, 191);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.Size = new System.Drawing.Size(81, 27);
			this.ButtonCancel.TabIndex = 7;
			this.ButtonCancel.Text = "キャンセル";
			this.ButtonCancel.UseVisualStyleBackColor = true;
			this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			// 
			// ButtonOK
			// 
			this.ButtonOK.Location = new System.Drawing.Point(243, 192);
			this.ButtonOK.Name = "ButtonOK";
			this.ButtonOK.Size = new System.Drawing.Size(81, 27);
			this.ButtonOK.TabIndex = 6;
			this.ButtonOK.Text = "設定";
			this.ButtonOK.UseVisualStyleBackColor = true;
			this.ButtonOK.Click += new System.EventHandler(this.ButtonOK_Click);
			// 
			// GroupBox1
			// 
			this.GroupBox1.Controls.Add(this.LabelStr2);
			this.GroupBox1.Controls.Add(this.LabelStr1);
			this.GroupBox1.Controls.Add(this.TrackBarSpeed);
			this.GroupBox1.Controls.Add(this.ButtonDetail);
			this.GroupBox1.Controls.Add(this.LabelUnit);
			this.GroupBox1.Controls.Add(this.TextSpeed);
			this.GroupBox1.Location = new System.Drawing.Point(11, 9);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(313, 177);
			this.GroupBox1.TabIndex = 5;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "速度設定　1軸";
			// 
			// LabelStr2
			// 
			this.LabelStr2.AutoSize = true;
			this.LabelStr2.Font = new System.Drawing.Font("ＭＳ ゴシック", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
			this.LabelStr2.Location = new System.Drawing.Point(36, 130);
			this.LabelStr2.Name = "LabelStr2";
			this.LabelStr2.Size = new System.Drawing.Size(59, 12);
			this.LabelStr2.TabIndex = 5;
			this.LabelStr2.Text = "LabelStr2";
			// 
			// LabelStr1
			// 
			this.LabelStr1.AutoSize = true;
			this.LabelStr1.Location = new System.Drawing.Point(2, 115);
			this.LabelStr1.Name = "LabelStr1";
			this.LabelStr1.Size = new System.Drawing.Size(132, 12);
			this.LabelStr1.TabIndex = 4;
			this.LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度 ";
			// 
			// TrackBarSpeed
			// 
			this.TrackBarSpeed.Location = new System.Drawing.Point(6, 63);
			this.TrackBarSpeed.Minimum = 1;
			this.TrackBarSpeed.Name = "TrackBarSpeed";
			this.TrackBarSpeed.Size = new System.Drawing.Size(294, 45);
			this.TrackBarSpeed.TabIndex = 3;
			this.TrackBarSpeed.Value = 5;
			this.TrackBarSpeed.Scroll += new System.EventHandler(this.TrackBarSpeed_Scroll);
			// 
			// ButtonDetail
			// 
			this.ButtonDetail.Location = new System.Drawing.Point(213, 19);
			this.ButtonDetail.Name = "ButtonDetail";
			this.ButtonDetail.Size = new System.Drawing.Size(81, 27);
			this.ButtonDetail.TabIndex = 2;
			this.ButtonDetail.Text = "詳細";
			this.ButtonDetail.UseVisualStyleBackColor = true;
			this.ButtonDetail.Click += new System.EventHandler(this.ButtonDetail_Click);
			// 
			// LabelUnit
			// 
			this.LabelUnit.AutoSize = true;
			this.LabelUnit.Location = new System.Drawing.Point(106, 30);
			this.LabelUnit.Name = "LabelUnit";
			this.LabelUnit.Size = new System.Drawing.Size(47, 12);
			this.LabelUnit.TabIndex = 1;
			this.LabelUnit.Text = "mm/sec";
			// 
			// TextSpeed
			// 
			this.TextSpeed.Location = new System.Drawing.Point(17, 27);
			this.TextSpeed.Name = "TextSpeed";
			this.TextSpeed.Size = new System.Drawing.Size(83, 19);
			this.TextSpeed.TabIndex = 0;
			this.TextSpeed.Validating += new System.ComponentModel.CancelEventHandler(this.TextSpeed_Validating);
			// 
			// FrmSpeed
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(334, 228);
			this.Controls.Add(this.ButtonCancel);
			this.Controls.Add(this.ButtonOK);
			this.Controls.Add(this.GroupBox1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmSpeed";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "FrmSpeed";
			this.Load += new System.EventHandler(this.FrmSpeed_Load);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.TrackBarSpeed)).EndInit();
			this.ResumeLayout(false);

		}
	}
}
