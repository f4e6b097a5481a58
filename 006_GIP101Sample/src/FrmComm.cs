using System;
using System.IO.Ports;
using System.Windows.Forms;

namespace GIP101Sample
{
	/// <summary>
	/// Step 3: the serial settings. OK stores them in StdClass/CtlClass and, while the port is
	/// closed, applies them to StdClass.SerialPort1 as FrmMain_Load does; Cancel keeps the old ones.
	/// </summary>
	public class FrmComm : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components = null;
		public ComboBox ComList, BaudList, DataList, ParityList, StopList, FlowList, DlmList;
		public TextBox TimOut, TxtCmdTimeout, TxtStpTimeout;
		public Button OKButton, ButtonCancel;
		private Label[] Labels = new Label[10];

		private static readonly int[] Bauds = { 1200, 2400, 4800, 9600, 19200, 38400, 57600 };
		private static readonly Parity[] Parities = { Parity.None, Parity.Odd, Parity.Even };
		private static readonly StopBits[] Stops = { StopBits.One, StopBits.Two };
		private static readonly Handshake[] Flows = { Handshake.None, Handshake.RequestToSend, Handshake.XOnXOff };
		private static readonly string[] Delimiters = { "\r\n", "\r", "\n", "" };

		public FrmComm()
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
			ComList = new ComboBox();
			BaudList = NewList("1200", "2400", "4800", "9600", "19200", "38400", "57600");
			DataList = NewList("7", "8");
			ParityList = NewList("None", "Odd", "Even");
			StopList = NewList("1", "2");
			FlowList = NewList("None", "RTS/CTS", "Xon/Xoff");
			DlmList = NewList("CR+LF", "CR", "LF", "None");
			TimOut = new TextBox();
			TxtCmdTimeout = new TextBox();
			TxtStpTimeout = new TextBox();
			Control[] inputs = { ComList, BaudList, DataList, ParityList, StopList, FlowList, DlmList, TimOut, TxtCmdTimeout, TxtStpTimeout };
			string[] names = { "Port", "Baudrate", "Data bits", "Parity", "Stop bits", "Flow control", "Delimiter",
				"Timeout (s)", "Command timeout (s)", "Stop timeout (s)" };
			this.SuspendLayout();
			for (int i = 0; i < inputs.Length; i++)
			{
				Labels[i] = new Label();
				Labels[i].Location = new System.Drawing.Point(12, 15 + 28 * i);
				Labels[i].Size = new System.Drawing.Size(140, 20);
				Labels[i].Text = names[i];
				inputs[i].Location = new System.Drawing.Point(160, 12 + 28 * i);
				inputs[i].Size = new System.Drawing.Size(110, 20);
				inputs[i].TabIndex = i;
				this.Controls.Add(Labels[i]);
				this.Controls.Add(inputs[i]);
			}
			ComList.Name = "ComList";
			OKButton = new Button();
			OKButton.Location = new System.Drawing.Point(195, 300);
			OKButton.Size = new System.Drawing.Size(75, 28);
			OKButton.TabIndex = 10;
			OKButton.Text = "OK";
			OKButton.Click += new EventHandler(this.OKButton_Click);
			ButtonCancel = new Button();
			ButtonCancel.Location = new System.Drawing.Point(110, 300);
			ButtonCancel.Size = new System.Drawing.Size(75, 28);
			ButtonCancel.TabIndex = 11;
			ButtonCancel.Text = "Cancel";
			ButtonCancel.DialogResult = DialogResult.Cancel;
			this.Controls.Add(OKButton);
			this.Controls.Add(ButtonCancel);
			this.AcceptButton = OKButton;
			this.CancelButton = ButtonCancel;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(284, 340);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmComm";
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "Communication";
			this.Load += new EventHandler(this.FrmComm_Load);
			this.ResumeLayout(false);
		}

		private static ComboBox NewList(params string[] items)
		{
			ComboBox list = new ComboBox();
			list.DropDownStyle = ComboBoxStyle.DropDownList;
			list.Items.AddRange(items);
			return list;
		}

		/// <summary>Shows the settings in force; the port list offers the COM ports found.</summary>
		private void FrmComm_Load(object sender, EventArgs e)
		{
			if (StdClass.Language)
			{
				this.Text = "通信設定";
				string[] names = { "ポート", "通信速度", "データ長", "パリティ", "ストップビット", "フロー制御", "デリミタ",
					"タイムアウト(秒)", "コマンドタイムアウト(秒)", "停止確認タイムアウト(秒)" };
				for (int i = 0; i < names.Length; i++)
				{
					Labels[i].Text = names[i];
				}
				ButtonCancel.Text = "ｷｬﾝｾﾙ";
			}
			foreach (string s in SerialPort.GetPortNames())
			{
				if (s.StartsWith("COM"))
				{
					ComList.Items.Add(s);
				}
			}
			ComList.Text = "COM" + StdClass.Comm_Port.ToString();
			BaudList.SelectedIndex = Math.Max(0, Array.IndexOf(Bauds, StdClass.Comm_BaudRate));
			DataList.SelectedIndex = StdClass.Comm_DataBits == 7 ? 0 : 1;
			ParityList.SelectedIndex = Math.Max(0, Array.IndexOf(Parities, StdClass.Comm_Parity));
			StopList.SelectedIndex = Math.Max(0, Array.IndexOf(Stops, StdClass.Comm_StopBits));
			FlowList.SelectedIndex = Math.Max(0, Array.IndexOf(Flows, StdClass.Comm_Flow64));
			DlmList.SelectedIndex = Math.Max(0, Array.IndexOf(Delimiters, StdClass.Comm_Delimiter));
			TimOut.Text = StdClass.Comm_Timeout.ToString();
			TxtCmdTimeout.Text = CtlClass.CmdTimOut.ToString();
			TxtStpTimeout.Text = CtlClass.StpTimOut.ToString();
		}

		/// <summary>
		/// Checks the entries (port COMn, timeout 0-10800 s, command and stop timeouts 1-600 s);
		/// on a wrong entry it names it and keeps the dialog open, else it stores and applies them.
		/// </summary>
		private void OKButton_Click(object sender, EventArgs e)
		{
			int port, timeout, cmdTimeout, stpTimeout;
			string name = ComList.Text.Trim().ToUpper();
			string error = null;
			if (!name.StartsWith("COM") || !int.TryParse(name.Substring(3), out port) || port < 1)
			{
				port = 0;
				error = Labels[0].Text + " (COM1, COM2 ...)";
			}
			if (!int.TryParse(TimOut.Text, out timeout) || timeout < 0 || timeout > 10800)
			{
				error = Labels[7].Text + " (0->10800)";
			}
			if (!int.TryParse(TxtCmdTimeout.Text, out cmdTimeout) || cmdTimeout < 1 || cmdTimeout > 600)
			{
				error = Labels[8].Text + " (1->600)";
			}
			if (!int.TryParse(TxtStpTimeout.Text, out stpTimeout) || stpTimeout < 1 || stpTimeout > 600)
			{
				error = Labels[9].Text + " (1->600)";
			}
			if (error != null)
			{
				MessageBox.Show((StdClass.Language ? "入力エラー\r\n" : "Input Error\r\n") + error, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				return;
			}

			StdClass.Comm_Port = port;
			StdClass.Comm_BaudRate = Bauds[BaudList.SelectedIndex];
			StdClass.Comm_DataBits = DataList.SelectedIndex == 0 ? 7 : 8;
			StdClass.Comm_Parity = Parities[ParityList.SelectedIndex];
			StdClass.Comm_StopBits = Stops[StopList.SelectedIndex];
			StdClass.Comm_Flow64 = Flows[FlowList.SelectedIndex];
			StdClass.Comm_Delimiter = Delimiters[DlmList.SelectedIndex];
			StdClass.Comm_Timeout = timeout;
			CtlClass.CmdTimOut = cmdTimeout;
			CtlClass.StpTimOut = stpTimeout;

			// An open port keeps its settings until it is closed (Disconnect in the test dialog).
			if (!StdClass.SerialPort1.IsOpen)
			{
				StdClass.SerialPort1.PortName = "COM" + StdClass.Comm_Port.ToString();
				StdClass.SerialPort1.BaudRate = StdClass.Comm_BaudRate;
				StdClass.SerialPort1.DataBits = StdClass.Comm_DataBits;
				StdClass.SerialPort1.Parity = StdClass.Comm_Parity;
				StdClass.SerialPort1.StopBits = StdClass.Comm_StopBits;
				StdClass.SerialPort1.Handshake = StdClass.Comm_Flow64;
			}
			this.DialogResult = DialogResult.OK;
			Close();
		}
	}
}
