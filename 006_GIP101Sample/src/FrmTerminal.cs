using System;
using System.Windows.Forms;

namespace GIP101Sample
{
	/// <summary>
	/// Terminal window. Enter sends the typed line with the delimiter over the open serial port,
	/// and replies are polled into the log until the window is closed.
	/// </summary>
	public class FrmTerminal : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components = null;
		public System.Windows.Forms.TextBox TemTextBox;
		public System.Windows.Forms.Button ButtonEnd;
		public System.Windows.Forms.TextBox SendText;
		public System.Windows.Forms.Label Label1;

		/// <summary>Set on Load; cleared by End, by closing the form, or by a send failure.</summary>
		bool Rcv_Loop;

		public FrmTerminal()
		{
			InitializeComponent();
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
			this.TemTextBox = new System.Windows.Forms.TextBox();
			this.ButtonEnd = new System.Windows.Forms.Button();
			this.SendText = new System.Windows.Forms.TextBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.SuspendLayout();
			this.TemTextBox.Location = new System.Drawing.Point(12, 38);
			this.TemTextBox.Multiline = true;
			this.TemTextBox.Name = "TemTextBox";
			this.TemTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.TemTextBox.Size = new System.Drawing.Size(436, 347);
			this.TemTextBox.TabIndex = 9;
			this.TemTextBox.WordWrap = false;
			this.ButtonEnd.Location = new System.Drawing.Point(372, 390);
			this.ButtonEnd.Name = "ButtonEnd";
			this.ButtonEnd.Size = new System.Drawing.Size(65, 33);
			this.ButtonEnd.TabIndex = 10;
			this.ButtonEnd.Text = "End";
			this.ButtonEnd.Click += new System.EventHandler(this.ButtonEnd_Click);
			this.SendText.AutoCompleteCustomSource.AddRange(new string[] {
				"Q:", "?:1", "H:1", "R:1", "L:1", "L:E", "M:1+P1000", "M:1-P1000", "G:", "B:1", "D:1S5000F10000R200"});
			this.SendText.AutoCompleteMode = AutoCompleteMode.Suggest;
			this.SendText.AutoCompleteSource = AutoCompleteSource.CustomSource;
			this.SendText.Location = new System.Drawing.Point(132, 6);
			this.SendText.Name = "SendText";
			this.SendText.Size = new System.Drawing.Size(311, 22);
			this.SendText.TabIndex = 8;
			this.SendText.KeyDown += new System.Windows.Forms.KeyEventHandler(this.SendText_KeyDown);
			this.Label1.Location = new System.Drawing.Point(6, 6);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(125, 17);
			this.Label1.TabIndex = 11;
			this.Label1.Text = "Send Character";
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(455, 429);
			this.Controls.Add(this.TemTextBox);
			this.Controls.Add(this.ButtonEnd);
			this.Controls.Add(this.SendText);
			this.Controls.Add(this.Label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.Name = "FrmTerminal";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "Terminal";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmTerminal_FormClosing);
			this.Load += new System.EventHandler(this.FrmTerminal_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		private void FrmTerminal_Load(object sender, EventArgs e)
		{
			if (StdClass.Language)
			{
				this.Text = "ターミナル";
				Label1.Text = "送信文字";
				ButtonEnd.Text = "終了";
			}
			Rcv_Loop = true;
		}

		private void ButtonEnd_Click(object sender, EventArgs e)
		{
			// A modal dialog raises FormClosing only once the receive loop has returned.
			Rcv_Loop = false;
			Close();
		}

		private void FrmTerminal_FormClosing(object sender, FormClosingEventArgs e)
		{
			Rcv_Loop = false;
		}

		private void SendText_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				e.SuppressKeyPress = true;
				if (MultiSend(SendText.Text))
				{
					MultiReceive();
				}
			}
		}

		/// <summary>Echoes the line into the log and sends it with the delimiter.</summary>
		bool MultiSend(string SendStr)
		{
			try
			{
				TemTextBox.AppendText(SendStr + "\r\n");
				SendText.Text = "";
				StdClass.SerialPort1.Write(SendStr + StdClass.Comm_Delimiter);
				return true;
			}
			catch (Exception)
			{
				MessageBox.Show(StdClass.Language ? "通信エラーが発生しました。" : "Communication error occurred!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return false;
			}
		}

		/// <summary>
		/// Polls the port on the UI thread and appends what arrives, until Rcv_Loop is cleared.
		/// A nested call (Enter pressed again) leaves the polling to the outer one.
		/// </summary>
		bool MultiReceive()
		{
			if (Receiving)
			{
				return true;
			}
			Receiving = true;
			try
			{
				while (Rcv_Loop)
				{
					Application.DoEvents();
					// Under Mono ReadExisting waits for data when none has arrived, so it is asked only then.
					if (StdClass.SerialPort1.BytesToRead > 0)
					{
						TemTextBox.AppendText(StdClass.SerialPort1.ReadExisting());
					}
					System.Threading.Thread.Sleep(10);
				}
				return true;
			}
			catch (Exception)
			{
				MessageBox.Show(StdClass.Language ? "通信エラーが発生しました。" : "Communication error occurred!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return false;
			}
			finally
			{
				Receiving = false;
			}
		}
		bool Receiving;
	}
}
