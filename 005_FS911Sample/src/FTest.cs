/*
 * A connection-test dialog that runs CtlClass.std_ConnectTest and stores the result in the shared
 * SGRS232C.std_IsTestable flag. The outcome is shown by the OK, NG and OFF pictures. On Load the
 * dialog reads that flag, so reopening it after a passed test shows the connected state without
 * testing again. Disconnect closes the serial port or replaces the TcpClient and clears the flag.
 * OK and Cancel only dispose the form, and the results stay in rtn, comport and the shared flag.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FS_911Sample
{
	public class FTest : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components = null;
		#region "フォームデザイナで生成されたコード "
		
		//Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
		
		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				if ((components != null)) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		//Windows フォーム デザイナで必要です。
		
		//メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
		//Windows フォーム デザイナを使用して変更してください。
		//コード エディタでは、修正しないでください。
		
		public System.Windows.Forms.GroupBox Frame1;
		public System.Windows.Forms.PictureBox OFFPicture;
		public System.Windows.Forms.PictureBox OKPicture;
		public System.Windows.Forms.PictureBox NGPicture;
		public System.Windows.Forms.Button ButtonDisconnect;
		public System.Windows.Forms.Button TestCommand;
		public System.Windows.Forms.Button ButtonCancel;
		public System.Windows.Forms.Button OKButton;
		public System.Windows.Forms.ProgressBar progressBar1;

		
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FTest));
			this.Frame1 = new System.Windows.Forms.GroupBox();
			this.progressBar1 = new System.Windows.Forms.ProgressBar();
			this.OFFPicture = new System.Windows.Forms.PictureBox();
			this.OKPicture = new System.Windows.Forms.PictureBox();
			this.NGPicture = new System.Windows.Forms.PictureBox();
			this.ButtonDisconnect = new System.Windows.Forms.Button();
			this.TestCommand = new System.Windows.Forms.Button();
			this.ButtonCancel = new System.Windows.Forms.Button();
			this.OKButton = new System.Windows.Forms.Button();
			this.Frame1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.OFFPicture).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.OKPicture).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.NGPicture).BeginInit();
			this.SuspendLayout();
			this.Frame1.BackColor = System.Drawing.SystemColors.Control;
			this.Frame1.Controls.Add(this.progressBar1);
			this.Frame1.Controls.Add(this.OFFPicture);
			this.Frame1.Controls.Add(this.OKPicture);
			this.Frame1.Controls.Add(this.NGPicture);
			this.Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame1.Location = new System.Drawing.Point(204, 39);
			this.Frame1.Name = "Frame1";
			this.Frame1.Padding = new System.Windows.Forms.Padding(0);
			this.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame1.Size = new System.Drawing.Size(161, 137);
			this.Frame1.TabIndex = 10;
			this.Frame1.TabStop = false;
			this.Frame1.Text = "Result";
			this.progressBar1.Location = new System.Drawing.Point(15, 58);
			this.progressBar1.Name = "progressBar1";
			this.progressBar1.Size = new System.Drawing.Size(135, 28);
			this.progressBar1.TabIndex = 15;
			this.OFFPicture.BackColor = System.Drawing.SystemColors.Window;
			this.OFFPicture.Cursor = System.Windows.Forms.Cursors.Default;
			this.OFFPicture.ForeColor = System.Drawing.Color.Black;
			this.OFFPicture.Image = (System.Drawing.Image)resources.GetObject("OFFPicture.Image");
			this.OFFPicture.Location = new System.Drawing.Point(32, 35);
			this.OFFPicture.Name = "OFFPicture";
			this.OFFPicture.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OFFPicture.Size = new System.Drawing.Size(96, 79);
			this.OFFPicture.TabIndex = 7;
			this.OFFPicture.TabStop = false;
			this.OFFPicture.Visible = false;
			this.OKPicture.BackColor = System.Drawing.SystemColors.Window;
			this.OKPicture.Cursor = System.Windows.Forms.Cursors.Default;
			this.OKPicture.ForeColor = System.Drawing.SystemColors.WindowText;
			this.OKPicture.Image = (System.Drawing.Image)resources.GetObject("OKPicture.Image");
			this.OKPicture.Location = new System.Drawing.Point(32, 32);
			this.OKPicture.Name = "OKPicture";
			this.OKPicture.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OKPicture.Size = new System.Drawing.Size(104, 83);
			this.OKPicture.TabIndex = 5;
			this.OKPicture.TabStop = false;
			this.OKPicture.Visible = false;
			this.NGPicture.BackColor = System.Drawing.SystemColors.Window;
			this.NGPicture.Cursor = System.Windows.Forms.Cursors.Default;
			this.NGPicture.ForeColor = System.Drawing.SystemColors.WindowText;
			this.NGPicture.Image = (System.Drawing.Image)resources.GetObject("NGPicture.Image");
			this.NGPicture.Location = new System.Drawing.Point(32, 35);
			this.NGPicture.Name = "NGPicture";
			this.NGPicture.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.NGPicture.Size = new System.Drawing.Size(104, 83);
			this.NGPicture.TabIndex = 4;
			this.NGPicture.TabStop = false;
			this.NGPicture.Visible = false;
			this.ButtonDisconnect.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonDisconnect.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonDisconnect.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonDisconnect.Location = new System.Drawing.Point(43, 126);
			this.ButtonDisconnect.Name = "ButtonDisconnect";
			this.ButtonDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonDisconnect.Size = new System.Drawing.Size(81, 50);
			this.ButtonDisconnect.TabIndex = 12;
			this.ButtonDisconnect.Text = "Disconnect";
			this.ButtonDisconnect.UseVisualStyleBackColor = false;
			this.ButtonDisconnect.Click += new System.EventHandler(this.ButtonDisconnect_Click);
			this.TestCommand.BackColor = System.Drawing.SystemColors.Control;
			this.TestCommand.Cursor = System.Windows.Forms.Cursors.Default;
			this.TestCommand.ForeColor = System.Drawing.SystemColors.ControlText;
			this.TestCommand.Location = new System.Drawing.Point(43, 48);
			this.TestCommand.Name = "TestCommand";
			this.TestCommand.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TestCommand.Size = new System.Drawing.Size(81, 50);
			this.TestCommand.TabIndex = 11;
			this.TestCommand.Text = "Connect";
			this.TestCommand.UseVisualStyleBackColor = false;
			this.TestCommand.Click += new System.EventHandler(this.TestCommand_Click);
			this.ButtonCancel.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonCancel.Location = new System.Drawing.Point(193, 206);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonCancel.Size = new System.Drawing.Size(81, 25);
			this.ButtonCancel.TabIndex = 14;
			this.ButtonCancel.Text = "Cancel";
			this.ButtonCancel.UseVisualStyleBackColor = false;
			this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			this.OKButton.BackColor = System.Drawing.SystemColors.Control;
			this.OKButton.Cursor = System.Windows.Forms.Cursors.Default;
			this.OKButton.ForeColor = System.Drawing.SystemColors.ControlText;
			this.OKButton.Location = new System.Drawing.Point(289, 206);
			this.OKButton.Name = "OKButton";
			this.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OKButton.Size = new System.Drawing.Size(81, 25);
			this.OKButton.TabIndex = 13;
			this.OKButton.Text = "OK";
			this.OKButton.UseVisualStyleBackColor = false;
			this.OKButton.Click += new System.EventHandler(this.OKButton_Click);

			//アプリケーションで自動スケールがサポートされるようになっています
			//環境と連携するためにこれを追加しました
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(388, 254);
			this.Controls.Add(this.ButtonCancel);
			this.Controls.Add(this.OKButton);
			this.Controls.Add(this.ButtonDisconnect);
			this.Controls.Add(this.TestCommand);
			this.Controls.Add(this.Frame1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.Name = "FTest";
			this.Text = "Connection Test";
			this.Load += new System.EventHandler(this.FTest_Load);
			this.Frame1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)this.OFFPicture).EndInit();
			((System.ComponentModel.ISupportInitialize)this.OKPicture).EndInit();
			((System.ComponentModel.ISupportInitialize)this.NGPicture).EndInit();
			this.ResumeLayout(false);
		}
#endregion 
		public FTest()
		{
			InitializeComponent();
		}

		
		/// <summary>
		/// rtn keeps the last test result; comport is copied from SGRS232C.Comm_Port only when a
		/// test passes.
		/// </summary>
		public bool rtn;
		public Int32 comport;
		
		private void ButtonCancel_Click(System.Object sender, System.EventArgs e)
		{
			this.Dispose();
		}
		
		private void OKButton_Click(System.Object sender, System.EventArgs e)
		{
			this.Dispose();
		}
		
		/// <summary>
		/// The test runs synchronously on the UI thread, so the progress bar steps from 1 to 10
		/// within this one handler and is hidden again before the result is shown.
		/// </summary>
		private void TestCommand_Click(System.Object sender, System.EventArgs e)
		{
			
			// 画像非表示
			OKPicture.Visible = false;
			NGPicture.Visible = false;
			OFFPicture.Visible = false;
			
			// プログレスバー
			progressBar1.Visible = true;
			progressBar1.Value = 1; //ProgressBar の初期化
			
			// テスト開始
			rtn = CtlClass.std_ConnectTest(1);
			// Storing the result in the shared flag is what lets FTest_Load of a later dialog
			// restore the Connect and Disconnect button states.
			SGRS232C.std_IsTestable = rtn;
			
			//プログレスバー法
			progressBar1.Value = 10;
			progressBar1.Visible = false;
			
			// テスト結果表示
			if (rtn) {
				OKPicture.Visible = true;
				comport = SGRS232C.Comm_Port;
				ButtonDisconnect.Enabled = true;
				TestCommand.Enabled = false;
			} else {
				NGPicture.Visible = true;
				TestCommand.Enabled = true;
				ButtonDisconnect.Enabled = false;
				// A failed test leaves no link open, so the next test opens it with the settings then chosen.
				SGRS232C.SGClose();
				// The TcpClient is reset only when it reports Connected, and it is replaced by a
				// new instance so that the next test connects from a fresh object.
				if (SGLANC.TcpLan.Connected) {
					SGLANC.TcpLan.Client.Disconnect(true);
					SGLANC.TcpLan = new System.Net.Sockets.TcpClient();
				}
			}
		}

		private void FTest_Load(System.Object sender, System.EventArgs e)
		{
			//日本語
			if (SGRS232C.Language) {
				this.Text = "接続ﾃｽﾄ";
				TestCommand.Text = "接続";
				ButtonDisconnect.Text = "切断";
				Frame1.Text = "結果";
				OKButton.Text = "設定";
				ButtonCancel.Text = "ｷｬﾝｾﾙ";
			}
			
			if (SGRS232C.std_IsTestable) {
				// 接続テストが正常終了している場合
				TestCommand.Enabled = false;
				ButtonDisconnect.Enabled = true;
				OKPicture.Visible = true;
				progressBar1.Visible = false;
			} else {
				// 接続テストが正常終了していない場合
				TestCommand.Enabled = true;
				ButtonDisconnect.Enabled = false;
				progressBar1.Visible = true;
			}
		}

		private void ButtonDisconnect_Click(System.Object sender, System.EventArgs e)
		{
			// 画面初期化
			OKPicture.Visible = false;
			NGPicture.Visible = false;
			OFFPicture.Visible = false;
			progressBar1.Visible = false;
			
			// The flag is cleared before the close is attempted, so a later Load asks for a new
			// test even if closing fails.
			SGRS232C.std_IsTestable = false;
			
			if (SGRS232C.Interface == SGRS232C.IF_RS232C) { //RS-232C
				//通信ポートCLOSE
				if (SGRS232C.SGClose()) {
					OFFPicture.Visible = true;
					TestCommand.Enabled = true;
					ButtonDisconnect.Enabled = false;
				} else {
					//エラー判定
					NGPicture.Visible = true;
				}
			} else { //LAN
				try {
					SGLANC.TcpLan.Client.Disconnect(true);
					SGLANC.TcpLan = new System.Net.Sockets.TcpClient();
					OFFPicture.Visible = true;
					ButtonDisconnect.Enabled = false;
					TestCommand.Enabled = true;
				} catch (Exception) {
					
					string ErrMsg;
					string ErrTitle;
					ErrMsg = "Error occurred at the time of the device close.";
					ErrTitle = "Communication Error";
					
					//日本語
					if (SGRS232C.Language) {
						ErrMsg = "デバイスCLOSE時にエラーが発生しました。";
						ErrTitle = "通信エラー";
					}
					
					MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
					// Leaving Disconnect enabled after a failed LAN close lets the user try again.
					ButtonDisconnect.Enabled = true;
					return;
				}
			}
		}
	}
}
