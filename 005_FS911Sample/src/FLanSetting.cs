/*
 * Dialog for editing the LAN host, port and timeout kept in SGLANC. Load copies the stored host
 * and port into the text boxes. OK parses the port and timeout and writes them to the LAN_ fields.
 * It then copies them into SGLANC's TimeOut, Host and PortNum and closes. Cancel closes without
 * writing anything.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace FS_911Sample
{
	public class FLanSetting : Form
	{
		public FLanSetting()
		{
			InitializeComponent();
		}

		private void ButtonCancel_Click(Object eventSender, EventArgs eventArgs)
		{
			Close();
		}

		private void FLanSetting_Load(Object eventSender, EventArgs eventArgs)
		{
			// *********************LAN通信******************************
			Frame6.Enabled = false;
			TextHost.Text = SGLANC.LAN_RemoteHost;
			TextPort.Text = SGLANC.LAN_RemotePort.ToString();
			// The timeout box always starts at 5 rather than at SGLANC.LAN_TimeOut, so OK stores 5
			// unless the user types another value.
			TextTimOut.Text = "5";
		}

		private void OKButton_Click(Object eventSender, EventArgs eventArgs)
		{
			int port, timeOut;
			// Empty or non-numeric text stores nothing: the dialog says so and stays open.
			if (!int.TryParse(TextPort.Text, out port) || !int.TryParse(TextTimOut.Text, out timeOut))
			{
				MessageBox.Show("Please enter a number.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
			}
			// Host text is stored as typed; only the port and timeout are checked.
			SGLANC.LAN_RemoteHost = TextHost.Text;
			SGLANC.LAN_RemotePort = port;
			SGLANC.LAN_TimeOut = timeOut;
			// These copies read the LAN_ fields just assigned, so they must come after them; moved
			// earlier, TimeOut, Host and PortNum would keep the previous settings.
			SGLANC.TimeOut = SGLANC.LAN_TimeOut;
			SGLANC.Host = SGLANC.LAN_RemoteHost;
			SGLANC.PortNum = SGLANC.LAN_RemotePort;
			Close();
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
			this.GroupBox4 = new System.Windows.Forms.GroupBox();
			this.Frame1 = new System.Windows.Forms.GroupBox();
			this.TextHost = new System.Windows.Forms.TextBox();
			this.Frame2 = new System.Windows.Forms.GroupBox();
			this.TextPort = new System.Windows.Forms.TextBox();
			this.Frame3 = new System.Windows.Forms.GroupBox();
			this.CmdGet = new System.Windows.Forms.Button();
			this.Frame5 = new System.Windows.Forms.GroupBox();
			this.TextPortDisp = new System.Windows.Forms.TextBox();
			this.Frame4 = new System.Windows.Forms.GroupBox();
			this.TextHostDisp = new System.Windows.Forms.TextBox();
			this.OKButton = new System.Windows.Forms.Button();
			this.ButtonCancel = new System.Windows.Forms.Button();
			this.Frame7 = new System.Windows.Forms.GroupBox();
			this.TextTimOut = new System.Windows.Forms.TextBox();
			this.Frame6 = new System.Windows.Forms.GroupBox();
			this.LblDelimiter = new System.Windows.Forms.Label();
			this.GroupBox4.SuspendLayout();
			this.Frame1.SuspendLayout();
			this.Frame2.SuspendLayout();
			this.Frame3.SuspendLayout();
			this.Frame5.SuspendLayout();
			this.Frame4.SuspendLayout();
			this.Frame7.SuspendLayout();
			this.Frame6.SuspendLayout();
			this.SuspendLayout();
			// 
			// GroupBox4
			// 
			this.GroupBox4.Controls.Add(this.Frame1);
			this.GroupBox4.Controls.Add(this.Frame2);
			this.GroupBox4.Location = new System.Drawing.Point(7, 6);
			this.GroupBox4.Name = "GroupBox4";
			this.GroupBox4.Size = new System.Drawing.Size(297, 104);
			this.GroupBox4.TabIndex = 20;
			this.GroupBox4.TabStop = false;
			// 
			// Frame1
			// 
			this.Frame1.BackColor = System.Drawing.SystemColors.Control;
			this.Frame1.Controls.Add(this.TextHost);
			this.Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame1.Location = new System.Drawing.Point(4, 10);
			this.Frame1.Name = "Frame1";
			this.Frame1.Padding = new System.Windows.Forms.Padding(0);
			this.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame1.Size = new System.Drawing.Size(286, 43);
			this.Frame1.TabIndex = 7;
			this.Frame1.TabStop = false;
			this.Frame1.Text = "Host";
			// 
			// TextHost
			// 
			this.TextHost.AcceptsReturn = true;
			this.TextHost.BackColor = System.Drawing.SystemColors.Window;
			this.TextHost.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TextHost.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TextHost.Location = new System.Drawing.Point(5, 15);
			this.TextHost.MaxLength = 0;
			this.TextHost.Name = "TextHost";
			this.TextHost.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TextHost.Size = new System.Drawing.Size(275, 19);
			this.TextHost.TabIndex = 0;
			// 
			// Frame2
			// 
			this.Frame2.BackColor = System.Drawing.SystemColors.Control;
			this.Frame2.Controls.Add(this.TextPort);
			this.Frame2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame2.Location = new System.Drawing.Point(4, 54);
			this.Frame2.Name = "Frame2";
			this.Frame2.Padding = new System.Windows.Forms.Padding(0);
			this.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame2.Size = new System.Drawing.Size(113, 45);
			this.Frame2.TabIndex = 8;
			this.Frame2.TabStop = false;
			this.Frame2.Text = "Port";
			// 
			// TextPort
			// 
			this.TextPort.AcceptsReturn = true;
			this.TextPort.BackColor = System.Drawing.SystemColors.Window;
			this.TextPort.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TextPort.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TextPort.Location = new System.Drawing.Point(5, 15);
			this.TextPort.MaxLength = 0;
			this.TextPort.Name = "TextPort";
			this.TextPort.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TextPort.Size = new System.Drawing.Size(100, 19);
			this.TextPort.TabIndex = 1;
			// 
			// Frame3
			// 
			this.Frame3.Controls.Add(this.CmdGet);
			this.Frame3.Controls.Add(this.Frame5);
			this.Frame3.Controls.Add(this.Frame4);
			this.Frame3.Enabled = false;
			this.Frame3.Location = new System.Drawing.Point(7, 118);
			this.Frame3.Name = "Frame3";
			this.Frame3.Size = new System.Drawing.Size(297, 65);
			this.Frame3.TabIndex = 19;
			this.Frame3.TabStop = false;
			this.Frame3.Text = "Present value";
			// 
			// CmdGet
			// 
			this.CmdGet.BackColor = System.Drawing.SystemColors.Control;
			this.CmdGet.Cursor = System.Windows.Forms.Cursors.Default;
			this.CmdGet.ForeColor = System.Drawing.SystemColors.ControlText;
			this.CmdGet.Location = new System.Drawing.Point(206, 23);
			this.CmdGet.Name = "CmdGet";
			this.CmdGet.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.CmdGet.Size = new System.Drawing.Size(81, 25);
			this.CmdGet.TabIndex = 2;
			this.CmdGet.Text = "Port Read";
			this.CmdGet.UseVisualStyleBackColor = false;
			// 
			// Frame5
			// 
			this.Frame5.BackColor = System.Drawing.SystemColors.Control;
			this.Frame5.Controls.Add(this.TextPortDisp);
			this.Frame5.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame5.Location = new System.Drawing.Point(4, 14);
			this.Frame5.Name = "Frame5";
			this.Frame5.Padding = new System.Windows.Forms.Padding(0);
			this.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame5.Size = new System.Drawing.Size(113, 41);
			this.Frame5.TabIndex = 9;
			this.Frame5.TabStop = false;
			this.Frame5.Text = "Port";
			// 
			// TextPortDisp
			// 
			this.TextPortDisp.AcceptsReturn = true;
			this.TextPortDisp.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
			this.TextPortDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TextPortDisp.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TextPortDisp.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TextPortDisp.Location = new System.Drawing.Point(5, 15);
			this.TextPortDisp.MaxLength = 0;
			this.TextPortDisp.Name = "TextPortDisp";
			this.TextPortDisp.ReadOnly = true;
			this.TextPortDisp.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TextPortDisp.Size = new System.Drawing.Size(100, 19);
			this.TextPortDisp.TabIndex = 1;
			// 
			// Frame4
			// 
			this.Frame4.BackColor = System.Drawing.SystemColors.Control;
			this.Frame4.Controls.Add(this.TextHostDisp);
			this.Frame4.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame4.Location = new System.Drawing.Point(4, 14);
			this.Frame4.Name = "Frame4";
			this.Frame4.Padding = new System.Windows.Forms.Padding(0);
			this.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame4.Size = new System.Drawing.Size(191, 43);
			this.Frame4.TabIndex = 10;
			this.Frame4.TabStop = false;
			this.Frame4.Text = "Host";
			this.Frame4.Visible = false;
			// 
            // TextHostDisp
            // 
            this.TextHostDisp.AcceptsReturn = true;
            this.TextHostDisp.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));			this.TextHostDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.TextHostDisp.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TextHostDisp.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TextHostDisp.Location = new System.Drawing.Point(5, 15);
			this.TextHostDisp.MaxLength = 0;
			this.TextHostDisp.Name = "TextHostDisp";
			this.TextHostDisp.ReadOnly = true;
			this.TextHostDisp.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TextHostDisp.Size = new System.Drawing.Size(176, 19);
			this.TextHostDisp.TabIndex = 0;
			this.TextHostDisp.Visible = false;
			// 
			// OKButton
			// 
			this.OKButton.BackColor = System.Drawing.SystemColors.Control;
			this.OKButton.Cursor = System.Windows.Forms.Cursors.Default;
			this.OKButton.ForeColor = System.Drawing.SystemColors.ControlText;
			this.OKButton.Location = new System.Drawing.Point(121, 240);
			this.OKButton.Name = "OKButton";
			this.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.OKButton.Size = new System.Drawing.Size(81, 25);
			this.OKButton.TabIndex = 17;
			this.OKButton.Text = "OK";
			this.OKButton.UseVisualStyleBackColor = false;
			this.OKButton.Click += new System.EventHandler(this.OKButton_Click);
			// 
			// ButtonCancel
			// 
			this.ButtonCancel.BackColor = System.Drawing.SystemColors.Control;
			this.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default;
			this.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.ButtonCancel.Location = new System.Drawing.Point(213, 240);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.ButtonCancel.Size = new System.Drawing.Size(81, 25);
			this.ButtonCancel.TabIndex = 18;
			this.ButtonCancel.Text = "Cancel";
			this.ButtonCancel.UseVisualStyleBackColor = false;
			this.ButtonCancel.Click += new System.EventHandler(this.ButtonCancel_Click);
			// 
			// Frame7
			// 
			this.Frame7.BackColor = System.Drawing.SystemColors.Control;
			this.Frame7.Controls.Add(this.TextTimOut);
			this.Frame7.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame7.Location = new System.Drawing.Point(121, 189);
			this.Frame7.Name = "Frame7";
			this.Frame7.Padding = new System.Windows.Forms.Padding(0);
			this.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame7.Size = new System.Drawing.Size(90, 45);
			this.Frame7.TabIndex = 16;
			this.Frame7.TabStop = false;
			this.Frame7.Text = "Timeout";
			// 
			// TextTimOut
			// 
			this.TextTimOut.AcceptsReturn = true;
			this.TextTimOut.BackColor = System.Drawing.SystemColors.Window;
			this.TextTimOut.Cursor = System.Windows.Forms.Cursors.IBeam;
			this.TextTimOut.ForeColor = System.Drawing.SystemColors.WindowText;
			this.TextTimOut.Location = new System.Drawing.Point(16, 16);
			this.TextTimOut.MaxLength = 5;
			this.TextTimOut.Name = "TextTimOut";
			this.TextTimOut.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.TextTimOut.Size = new System.Drawing.Size(55, 19);
			this.TextTimOut.TabIndex = 3;
			this.TextTimOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// Frame6
			// 
			this.Frame6.BackColor = System.Drawing.SystemColors.Control;
			this.Frame6.Controls.Add(this.LblDelimiter);
			this.Frame6.Enabled = false;
			this.Frame6.ForeColor = System.Drawing.SystemColors.ControlText;
			this.Frame6.Location = new System.Drawing.Point(213, 189);
			this.Frame6.Name = "Frame6";
			this.Frame6.Padding = new System.Windows.Forms.Padding(0);
			this.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.Frame6.Size = new System.Drawing.Size(91, 45);
			this.Frame6.TabIndex = 14;
			this.Frame6.TabStop = false;
			this.Frame6.Text = "Delimiter";
			// 
			// LblDelimiter
			// 
			this.LblDelimiter.BackColor = System.Drawing.SystemColors.Control;
			this.LblDelimiter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.LblDelimiter.Cursor = System.Windows.Forms.Cursors.Default;
			this.LblDelimiter.Enabled = false;
			this.LblDelimiter.ForeColor = System.Drawing.SystemColors.ControlText;
			this.LblDelimiter.Location = new System.Drawing.Point(16, 16);
			this.LblDelimiter.Name = "LblDelimiter";
			this.LblDelimiter.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.LblDelimiter.Size = new System.Drawing.Size(49, 17);
			this.LblDelimiter.TabIndex = 4;
			this.LblDelimiter.Text = "CRLF";
			this.LblDelimiter.TextAlign = System.Drawing.ContentAlignment.TopCenter;
			// 
			// FLanSetting
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(313, 273);
			this.Controls.Add(this.GroupBox4);
			this.Controls.Add(this.Frame3);
			this.Controls.Add(this.OKButton);
			this.Controls.Add(this.ButtonCancel);
			this.Controls.Add(this.Frame7);
			this.Controls.Add(this.Frame6);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.Name = "FLanSetting";
			this.Text = "Lan Setting";
			this.Load += new System.EventHandler(this.FLanSetting_Load);
			this.GroupBox4.ResumeLayout(false);
			this.Frame1.ResumeLayout(false);
			this.Frame1.PerformLayout();
			this.Frame2.ResumeLayout(false);
			this.Frame2.PerformLayout();
			this.Frame3.ResumeLayout(false);
			this.Frame5.ResumeLayout(false);
			this.Frame5.PerformLayout();
			this.Frame4.ResumeLayout(false);
			this.Frame4.PerformLayout();
			this.Frame7.ResumeLayout(false);
			this.Frame7.PerformLayout();
			this.Frame6.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		private System.ComponentModel.IContainer components;
		internal System.Windows.Forms.GroupBox GroupBox4;
		public System.Windows.Forms.GroupBox Frame1;
		public System.Windows.Forms.TextBox TextHost;
		public System.Windows.Forms.GroupBox Frame2;
		public System.Windows.Forms.TextBox TextPort;
		internal System.Windows.Forms.GroupBox Frame3;
		public System.Windows.Forms.Button CmdGet;
		public System.Windows.Forms.GroupBox Frame5;
		public System.Windows.Forms.TextBox TextPortDisp;
		public System.Windows.Forms.GroupBox Frame4;
		public System.Windows.Forms.TextBox TextHostDisp;
		public System.Windows.Forms.Button OKButton;
		public System.Windows.Forms.Button ButtonCancel;
		public System.Windows.Forms.GroupBox Frame7;
		public System.Windows.Forms.TextBox TextTimOut;
		public System.Windows.Forms.GroupBox Frame6;
		public System.Windows.Forms.Label LblDelimiter;
	}
}
