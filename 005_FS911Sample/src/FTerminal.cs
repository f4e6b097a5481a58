/*
 * A terminal form that sends typed command lines over the link selected by SGRS232C.Interface,
 * either the serial port or SGLANC, and shows the replies in TemTextBox. Pressing Enter in
 * SendText calls MultiSend, which logs the line, writes it with that link's delimiter, starts
 * timer1 and sets Rcv_Loop. MultiReceive then polls the same link and appends whatever arrives,
 * until End or closing the form clears Rcv_Loop. TimCnt is counted by timer1 ticks, and the timer
 * is stopped as soon as any reply text is received.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Net.Sockets;
using System.Threading;
using System.Drawing;

namespace FS_911Sample
{
	public class FTerminal : System.Windows.Forms.Form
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
		
		public System.Windows.Forms.TextBox TemTextBox;
		public System.Windows.Forms.Button ButtonEnd;
		public System.Windows.Forms.TextBox SendText;
		public System.Windows.Forms.Label Label1;
		private System.Windows.Forms.Timer timer1;

		
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FTerminal));
			this.TemTextBox = new System.Windows.Forms.TextBox();
			this.ButtonEnd = new System.Windows.Forms.Button();
			this.SendText = new System.Windows.Forms.TextBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.timer1 = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			this.TemTextBox.AcceptsReturn = true;
			this.TemTextBox.BackColor = System.Drawing.SystemColors.Window;
			this.TemTextBox.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TemTextBox.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TemTextBox.Location = new System.Drawing.Point(12, 38);
			this.TemTextBox.MaxLength = 0;
			this.TemTextBox.Multiline = true;
			this.TemTextBox.Name = "TemTextBox";
			this.TemTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TemTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.TemTextBox.Size = new System.Drawing.Size(436, 347);
			this.TemTextBox.TabIndex = 9;
			this.TemTextBox.WordWrap = false;
			this.ButtonEnd.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonEnd.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonEnd.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonEnd.Location = new System.Drawing.Point(372, 390);
			this.ButtonEnd.Name = "ButtonEnd";
			this.ButtonEnd.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonEnd.Size = new System.Drawing.Size(65, 33);
			this.ButtonEnd.TabIndex = 10;
			this.ButtonEnd.Text = "End";
			this.ButtonEnd.UseVisualStyleBackColor = false;
			this.ButtonEnd.Click += new System.EventHandler(this.ButtonEnd_Click);
			this.SendText.AcceptsReturn = true;
			this.SendText.AutoCompleteCustomSource.AddRange(new string[] {
			"H:1",
			"H:2",
			"H:",
			"L:",
			"L:1",
			"L:2",
			"L:E",
			"BEC:",
			"M:1+P100000",
			"G:",
			"M:1-P100000",
			"AN:",
			"MODE?",
			"MODE:REMOTE",
			"RESET:",
			"D:1F500000",
			"D:2F500000",
			"DR:"});
			this.SendText.AutoCompleteMode = AutoCompleteMode.Suggest;
			this.SendText.AutoCompleteSource = AutoCompleteSource.CustomSource;
			this.SendText.BackColor = System.Drawing.SystemColors.Window;
			this.SendText.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.SendText.Font = new System.Drawing.Font("MS PGothic", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(128));
			this.SendText.ForeColor = System.Drawing.SystemColors.WindowText;
			this.SendText.Location = new System.Drawing.Point(132, 6);
			this.SendText.MaxLength = 0;
			this.SendText.Name = "SendText";
			this.SendText.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.SendText.Size = new System.Drawing.Size(311, 22);
			this.SendText.TabIndex = 8;
			this.SendText.KeyDown += new System.Windows.Forms.KeyEventHandler(this.SendText_KeyDown);
			this.Label1.BackColor = System.Drawing.SystemColors.Control;
			this.Label1.Cursor = System.Windows.Forms.Cursors.Default;
			this.Label1.Font = new System.Drawing.Font("MS PGothic", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(128));
			this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Label1.Location = new System.Drawing.Point(6, 6);
			this.Label1.Name = "Label1";
			this.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Label1.Size = new System.Drawing.Size(129, 17);
			this.Label1.TabIndex = 11;
			this.Label1.Text = "Send Charactor";
			this.timer1.Tick += new EventHandler(this.timer1_Tick_1);
			
			//アプリケーションで自動スケールがサポートされるようになっています
			//環境と連携するためにこれを追加しました
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoSize = true;
			this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
			this.ClientSize = new System.Drawing.Size(455, 429);
			this.Controls.Add(this.TemTextBox);
			this.Controls.Add(this.ButtonEnd);
			this.Controls.Add(this.SendText);
			this.Controls.Add(this.Label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.Name = "FTerminal";
			this.Text = "Terminal";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FTerminal_FormClosing);
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FTerminal_FormClosed);
			this.Load += new System.EventHandler(this.FTerminal_Load);
			this.Resize += new System.EventHandler(this.FTerminal_Resize);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
#endregion 
		public FTerminal()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Set on Load and by each successful send. Cleared by End, by closing the form, or by a send failure. MultiReceive
		/// keeps polling until it is false.
		/// </summary>
		bool Rcv_Loop; //受信ループ
		/// <summary>
		/// Reset to zero only in Load and raised by each timer1 tick, so it is not reset per send
		/// and keeps growing across commands.
		/// </summary>
		Int32 TimCnt; //経過時間カウント
		
		/// <summary>
		/// Stopping the timer and clearing Rcv_Loop before disposing lets a running MultiReceive
		/// see the cleared flag on its next DoEvents pass and exit.
		/// </summary>
		private void ButtonEnd_Click(System.Object sender, System.EventArgs e)
		{
			timer1.Enabled = false;
			Rcv_Loop = false;
			this.Dispose();
		}

		
		private void FTerminal_FormClosing(System.Object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			timer1.Enabled = false;
			Rcv_Loop = false;
			this.Dispose();
		}

		private void FTerminal_Load(System.Object sender, System.EventArgs e)
		{
			TimCnt = 0;
			// The timer stays off until the first send, so TimCnt does not grow while no reply is
			// awaited.
			timer1.Enabled = false;
			Rcv_Loop = true;
		}

		private void FTerminal_Resize(System.Object sender, System.EventArgs e)
		{
			SendText.Focus();
		}

		private void SendText_KeyDown(System.Object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == System.Windows.Forms.Keys.Return) {
				MultiSend(0, SendText.Text);
				// MultiReceive returns only after Rcv_Loop is cleared. An Enter pressed during its
				// DoEvents reaches this handler again and nests a second send and receive loop.
				MultiReceive();
			}
		}

		
		//マルチコマンドの送信
		bool MultiSend(int Inf, string SendStr)
		{
			try {
				//送信文字をテキストBOXに移動
				TemTextBox.Text = TemTextBox.Text + SendStr + (char)13 + (char)10;
				SendText.Text = "";
				TemTextBox.SelectionStart = TemTextBox.Text.Length;
				TemTextBox.ScrollToCaret();
				
				//送りたい文字列を送信。ターミネータを付加する。
				if (SGRS232C.Interface == SGRS232C.IF_RS232C) { //RS-232C
					// The RS-232C path appends Comm_Delimiter and the LAN path appends
					// SGLANC.Delimiter, so each link receives its own terminator.
					SGRS232C.SerialPort1.Write(SendStr + SGRS232C.Comm_Delimiter);
				} else { //LAN
					SGLANC.SGIOWrite(SendStr + SGLANC.Delimiter);
				}
				//送信したので受信タイムアウト時間をチェックするタイマー起動
				timer1.Enabled = true;
				Rcv_Loop = true;
				return true;
			} catch (Exception) {
				MessageBox.Show("Communication error occurred!", "Transmission prosessing", MessageBoxButtons.OK, MessageBoxIcon.Error);
				// Clearing the flag makes the following MultiReceive leave at once.
				Rcv_Loop = false;
				return false;
			}
		}

		bool MultiReceive()
		{
			
			string ReceiveStr;
			
			// Each pass first pumps window messages, so clicks and key presses can run and clear
			// Rcv_Loop; the flag is checked immediately afterwards, so a cleared flag ends the
			// loop before another read.
			try {
				//受信ループフラグがFalseになるまでループ
				do {
					
					//他のWindowsのメッセージを処理
					System.Windows.Forms.Application.DoEvents();
					
					//受信ループフラグがFalseになると停止
					if (! Rcv_Loop) {
						break;
					}
					
					// Only bytes already buffered are read, so a pass with nothing waiting yields
					// an empty string, appends nothing and loops again.
					if (SGRS232C.Interface == SGRS232C.IF_RS232C) { //RS-232C
						//受信バッファを読み出し
						ReceiveStr = SGRS232C.SerialPort1.BytesToRead > 0 ? SGRS232C.SerialPort1.ReadExisting() : "";
						
						//受信文字がなければ無視する
						if (! ReceiveStr.Equals("")) {
							//受信文字をテキストBoxに追加
							TemTextBox.Text = TemTextBox.Text + ReceiveStr;
							ReceiveStr = "";
							TemTextBox.SelectionStart = TemTextBox.Text.Length;
							TemTextBox.ScrollToCaret();
							// Any received text stops timer1, which freezes TimCnt at the value
							// reached when the reply began.
							timer1.Enabled = false;
						}
						
						if (SGRS232C.Comm_Timeout != 0 && timer1.Enabled == true) {
							if (TimCnt > SGRS232C.Comm_Timeout) {
							}
						}
						
					} else { //LAN
						//受信バッファを読み出して、ターミネータ検出により終端検出
						object retdata = string.Empty;
						// retdata starts as an empty string and is filled by reference; an empty
						// result after conversion is treated as nothing received on this pass.
						SGLANC.SGIORead(ref retdata, 0);
						ReceiveStr = Convert.ToString(retdata);
						
						//受信文字がなければ無視する
						if (! ReceiveStr.Equals("")) {
							TemTextBox.ScrollToCaret();
							//受信文字をテキストBoxに追加
							TemTextBox.Text = TemTextBox.Text + ReceiveStr;
							ReceiveStr = "";
							TemTextBox.SelectionStart = TemTextBox.Text.Length;
							TemTextBox.ScrollToCaret();
							timer1.Enabled = false;
						}
					}
				} while (Rcv_Loop);
				return true;
			} catch (Exception) {
				MessageBox.Show("Communication error occurred!", "Recive processing", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return false;
			}
			}
		

		
		/// <summary>
		/// Each tick adds one to TimCnt while the timer is enabled between a send and the first
		/// reply text.
		/// </summary>
		private void timer1_Tick_1(System.Object sender, System.EventArgs e)
		{
			TimCnt++;
		}
		
		private void FTerminal_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
		{
			timer1.Enabled = false;
			Rcv_Loop = false;
			this.Dispose();
		}
		
	}

	
}
