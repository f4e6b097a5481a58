/*
 * Runs a connection test and shows its outcome as one of three pictures in a result group box.
 * Connect calls CtlClass.std_ConnectTest(1), stores the outcome in StdClass.std_IsTestable and
 * shows OK or NG. Disconnect clears that flag, calls StdClass.SGClose and shows OFF or NG by its
 * return value. OK and Cancel both just close the form. Captions switch to Japanese on load when
 * StdClass.Language is true.
 */
using System;
using System.Windows.Forms;

namespace GIP101Sample
{
	public class FrmTest : System.Windows.Forms.Form
	{
		#region Components of Form
		public System.Windows.Forms.Button TestCommand;
		public System.Windows.Forms.GroupBox Frame1;
		public System.Windows.Forms.PictureBox OFFPicture;
		public System.Windows.Forms.ProgressBar ProgressBar;
		public System.Windows.Forms.PictureBox OKPicture;
		public System.Windows.Forms.PictureBox NGPicture;
		public System.Windows.Forms.Button ButtonCancel;
		public System.Windows.Forms.Button OKButton;
		private System.ComponentModel.IContainer components; 
		public System.Windows.Forms.Button ButtonDisconnect;
		#endregion

		public FrmTest()
		{
			InitializeComponent();
		}

		#region Event Handlers
		private void ButtonCancel_Click(Object eventSender, EventArgs eventArgs)
		{
			// 画面を閉じる
			Close();
		}

		private void OKButton_Click(Object eventSender, EventArgs eventArgs)
		{
			// 画面を閉じる
			Close();
		}

		private void TestCommand_Click(Object eventSender, EventArgs eventArgs)
		{
			bool Ret;
			
			// All three pictures sit at about the same spot in Frame1, so they are all hidden
			// before the test and exactly one is shown afterwards.
			OKPicture.Visible = false;
			NGPicture.Visible = false;
			OFFPicture.Visible = false;
			ProgressBar.Visible = true;
			
			// The bar's Maximum is 10, so it goes from 1 to full around the single test call.
			ProgressBar.Value = 1;
			Ret = CtlClass.std_ConnectTest(1);
			
			// The shared flag is set before the branch, so it is false after any failed test.
			StdClass.std_IsTestable = Ret;
			
			ProgressBar.Value = 10;
			ProgressBar.Visible = false;
			
			if (Ret) 
			{
				OKPicture.Visible = true;
			}
			else 
			{
				NGPicture.Visible = true;
				// A failed test leaves the port closed, so the next test opens it with the settings then chosen.
				StdClass.SGClose();
			}
			
		}

		private void ButtonDisconnect_Click(Object eventSender, EventArgs eventArgs)
		{
			
			OKPicture.Visible = false;
			NGPicture.Visible = false;
			OFFPicture.Visible = false;
			
			ProgressBar.Visible = false;
			
			// The flag is cleared before closing, so it stays false even when SGClose returns
			// false.
			StdClass.std_IsTestable = false;
			
			if (StdClass.SGClose() == true) 
			{
				OFFPicture.Visible = true;
			}
			else 
			{
				NGPicture.Visible = true;
			}
			
		}

		private void FrmTest_Load(Object eventSender, EventArgs eventArgs)
		{
			
			// 言語設定が日本語の場合、メッセージを日本語にする
			if (StdClass.Language == true)
			{
				this.Text = "接続ﾃｽﾄ";
				
				TestCommand.Text = "接続";
				ButtonDisconnect.Text = "切断";
				Frame1.Text = "結果";
				
				OKButton.Text = "設定";
				ButtonCancel.Text = "ｷｬﾝｾﾙ";
				
				OKPicture.Visible = false;
				NGPicture.Visible = false;
				OFFPicture.Visible = false;
				ProgressBar.Visible = false;
			}
		}
		#endregion

		#region "Windows Form Designer generated code "
		/// <summary>
		/// The components container is disposed only on explicit disposal, not during finalization.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if ((components != null))
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmTest));
			this.ButtonDisconnect = new System.Windows.Forms.Button();
			this.Frame1 = new System.Windows.Forms.GroupBox();
			this.OFFPicture = new System.Windows.Forms.PictureBox();
			this.ProgressBar = new System.Windows.Forms.ProgressBar();
			this.OKPicture = new System.Windows.Forms.PictureBox();
			this.NGPicture = new System.Windows.Forms.PictureBox();
			this.TestCommand = new System.Windows.Forms.Button();
			this.ButtonCancel = new System.Windows.Forms.Button();
			this.OKButton = new System.Windows.Forms.Button();
			this.Frame1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.OFFPicture)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.OKPicture)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.NGPicture)).BeginInit();
			this.SuspendLayout();
			// 
			// ButtonDisconnect
			// 
			this.ButtonDisconnect.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonDisconnect.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonDisconnect.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonDisconnect.Location = new System.Drawing.Point(50, 120);
			this.ButtonDisconnect.Name = "ButtonDisconnect";
			this.ButtonDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonDisconnect.Size = new System.Drawing.Size(81, 50);
			this.ButtonDisconnect.TabIndex = 10;
			this.ButtonDisconnect.Text = "Disconnect";
			this.ButtonDisconnect.UseVisualStyleBackColor = false;
			this.ButtonDisconnect.Click += new System.EventHandler(this.ButtonDisconnect_Click);
			// 
			// Frame1
			// 
			this.Frame1.BackColor = System.Drawing.SystemColors.Control;
			this.Frame1.Controls.Add(this.OFFPicture);
			this.Frame1.Controls.Add(this.ProgressBar);
			this.Frame1.Controls.Add(this.OKPicture);
			this.Frame1.Controls.Add(this.NGPicture);
			this.Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame1.Location = new System.Drawing.Point(191, 33);
			this.Frame1.Name = "Frame1";
			this.Frame1.Padding = new System.Windows.Forms.Padding(0);
			this.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame1.Size = new System.Drawing.Size(161, 137);
			this.Frame1.TabIndex = 9;
			this.Frame1.TabStop = false;
			this.Frame1.Text = "Result";
			// 
			// OFFPicture
			// 
			this.OFFPicture.BackColor = System.Drawing.SystemColors.Window;
			this.OFFPicture.Cursor = System.Windows.Forms.Cursors.Default;
			this.OFFPicture.ForeColor = System.Drawing.Color.Black;
			this.OFFPicture.Image = ((System.Drawing.Image)(resources.GetObject("OFFPicture.Image")));
			this.OFFPicture.Location = new System.Drawing.Point(32, 35);
			this.OFFPicture.Name = "OFFPicture";
			this.OFFPicture.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OFFPicture.Size = new System.Drawing.Size(96, 79);
			this.OFFPicture.TabIndex = 7;
			this.OFFPicture.TabStop = false;
			this.OFFPicture.Visible = false;
			// 
			// ProgressBar
			// 
			this.ProgressBar.Location = new System.Drawing.Point(16, 64);
			this.ProgressBar.Maximum = 10;
			this.ProgressBar.Name = "ProgressBar";
			this.ProgressBar.Size = new System.Drawing.Size(129, 25);
			this.ProgressBar.TabIndex = 6;
			// 
			// OKPicture
			// 
			this.OKPicture.BackColor = System.Drawing.SystemColors.Window;
			this.OKPicture.Cursor = System.Windows.Forms.Cursors.Default;
			this.OKPicture.ForeColor = System.Drawing.SystemColors.WindowText;
			this.OKPicture.Image = ((System.Drawing.Image)(resources.GetObject("OKPicture.Image")));
			this.OKPicture.Location = new System.Drawing.Point(32, 32);
			this.OKPicture.Name = "OKPicture";
			this.OKPicture.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OKPicture.Size = new System.Drawing.Size(104, 83);
			this.OKPicture.TabIndex = 5;
			this.OKPicture.TabStop = false;
			this.OKPicture.Visible = false;
			// 
			// NGPicture
			// 
			this.NGPicture.BackColor = System.Drawing.SystemColors.Window;
			this.NGPicture.Cursor = System.Windows.Forms.Cursors.Default;
			this.NGPicture.ForeColor = System.Drawing.SystemColors.WindowText;
			this.NGPicture.Image = ((System.Drawing.Image)(resources.GetObject("NGPicture.Image")));
			this.NGPicture.Location = new System.Drawing.Point(32, 35);
			this.NGPicture.Name = "NGPicture";
			this.NGPicture.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.NGPicture.Size = new System.Drawing.Size(104, 83);
			this.NGPicture.TabIndex = 4;
			this.NGPicture.TabStop = false;
			this.NGPicture.Visible = false;
			// 
			// TestCommand
			// 
			this.TestCommand.BackColor = System.Drawing.SystemColors.Control;
			this.TestCommand.Cursor = System.Windows.Forms.Cursors.Default;
			this.TestCommand.ForeColor = System.Drawing.SystemColors.ControlText;
			this.TestCommand.Location = new System.Drawing.Point(50, 42);
			this.TestCommand.Name = "TestCommand";
			this.TestCommand.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TestCommand.Size = new System.Drawing.Size(81, 50);
			this.TestCommand.TabIndex = 8;
			this.TestCommand.Text = "Connect";
			this.TestCommand.UseVisualStyleBackColor = false;
			this.TestCommand.Click += new System.EventHandler(this.TestCommand_Click);
			// 
			// ButtonCancel
			// 
			this.ButtonCancel.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonCancel.Location = new System.Drawing.Point(183, 201);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonCancel.Size = new System.Drawing.Size(81, 25);
			this.ButtonCancel.TabIndex = 7;
			this.ButtonCancel.Text = "Cansel";
			this.ButtonCancel.UseVisualStyleBackColor = false;
			this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			// 
			// OKButton
			// 
			this.OKButton.BackColor = System.Drawing.SystemColors.Control;
			this.OKButton.Cursor = System.Windows.Forms.Cursors.Default;
			this.OKButton.ForeColor = System.Drawing.SystemColors.ControlText;
			this.OKButton.Location = new System.Drawing.Point(279, 201);
			this.OKButton.Name = "OKButton";
			this.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OKButton.Size = new System.Drawing.Size(81, 25);
			this.OKButton.TabIndex = 6;
			this.OKButton.Text = "OK";
			this.OKButton.UseVisualStyleBackColor = false;
			this.OKButton.Click += new System.EventHandler(this.OKButton_Click);
			// 
			// FrmTest
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(389, 254);
			this.Controls.Add(this.ButtonDisconnect);
			this.Controls.Add(this.Frame1);
			this.Controls.Add(this.TestCommand);
			this.Controls.Add(this.ButtonCancel);
			this.Controls.Add(this.OKButton);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmTest";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Communications Test";
			this.Load += new System.EventHandler(this.FrmTest_Load);
			this.Frame1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.OFFPicture)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.OKPicture)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.NGPicture)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion
	}
}
