/*
 * Main window of a sample that drives a motion controller over a serial port. On load it fills the
 * shared static settings in StdClass (port, baud rate, framing, handshake, timeouts, stage,
 * units), copies them onto a new SerialPort and creates the NEWGIP101 controller object, without
 * opening the port. The Settings tab walks through four steps, each opening a modal dialog that
 * works on the same StdClass state, after which this form refreshes its labels. After the test
 * dialog closes, StdClass.std_IsTestable decides whether the setup buttons lock and the Functions
 * tab opens. StdClass.Language switches every caption to Japanese.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO.Ports;
using System.Windows.Forms;

namespace GIP101Sample
{
	public class FrmMain : Form
	{
		#region 生成されたコード",
		private IContainer components;
		private MenuStrip MainMenu1;
		private ToolStripMenuItem MnuVersion;
		private TabControl TabControl1;
		private TabPage TabPage1;
		private TabPage TabPage2;
		internal GroupBox GroupBoxTest;
		/// <summary>
		/// OKPicture, NGPicture and OFFPicture share one location and size, so the Visible flags
		/// decide which status image shows.
		/// </summary>
		public PictureBox OKPicture;
		public PictureBox NGPicture;
		public PictureBox OFFPicture;
		internal Button ButtonTest;
		internal GroupBox GroupBoxPC;
		public PictureBox PicturePC;
		internal Button ButtonSetPC;
		internal GroupBox GroupBoxStage;
		/// <summary>
		/// The five stage pictures overlap at one spot; PictureStage_4 starts hidden, and
		/// PictureStage_0 covers 1–3 because it is added to the group box earlier and so sits
		/// higher in z-order.
		/// </summary>
		public PictureBox PictureStage_4;
		public PictureBox PictureStage_0;
		internal Label LabelStage;
		internal Button ButtonSetStage;
		public PictureBox PictureStage_1;
		public PictureBox PictureStage_2;
		public PictureBox PictureStage_3;
		internal GroupBox GroupBoxType;
		public PictureBox _PictureMark_1;
		internal Label LabelDrive;
		internal Button ButtonSetDrive;
		internal Button ButtonExcel;
		internal Button ButtonMemory;
		internal Button ButtonTerminal;
		internal Button ButtonControl;
		internal Button ButtonEnd;

		protected override void Dispose(bool disposing)
		{
			if(disposing && components != null){
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Each SuspendLayout and BeginInit here is paired with a ResumeLayout or EndInit at the
		/// end, and images load from resources keyed by control name.
		/// </summary>
		private void InitializeComponent()
		{
			ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmMain));
			this.MainMenu1 = new MenuStrip();
			this.MnuVersion = new ToolStripMenuItem();
			this.TabControl1 = new TabControl();
			this.TabPage1 = new TabPage();
			this.GroupBoxTest = new GroupBox();
			this.OKPicture = new PictureBox();
			this.NGPicture = new PictureBox();
			this.OFFPicture = new PictureBox();
			this.ButtonTest = new Button();
			this.GroupBoxPC = new GroupBox();
			this.PicturePC = new PictureBox();
			this.ButtonSetPC = new Button();
			this.GroupBoxStage = new GroupBox();
			this.PictureStage_4 = new PictureBox();
			this.PictureStage_0 = new PictureBox();
			this.LabelStage = new Label();
			this.ButtonSetStage = new Button();
			this.PictureStage_1 = new PictureBox();
			this.PictureStage_2 = new PictureBox();
			this.PictureStage_3 = new PictureBox();
			this.GroupBoxType = new GroupBox();
			this._PictureMark_1 = new PictureBox();
			this.LabelDrive = new Label();
			this.ButtonSetDrive = new Button();
			this.TabPage2 = new TabPage();
			this.ButtonExcel = new Button();
			this.ButtonMemory = new Button();
			this.ButtonTerminal = new Button();
			this.ButtonControl = new Button();
			this.ButtonEnd = new Button();
			this.MainMenu1.SuspendLayout();
			this.TabControl1.SuspendLayout();
			this.TabPage1.SuspendLayout();
			this.GroupBoxTest.SuspendLayout();
			((ISupportInitialize)(this.OKPicture)).BeginInit();
			((ISupportInitialize)(this.NGPicture)).BeginInit();
			((ISupportInitialize)(this.OFFPicture)).BeginInit();
			this.GroupBoxPC.SuspendLayout();
			((ISupportInitialize)(this.PicturePC)).BeginInit();
			this.GroupBoxStage.SuspendLayout();
			((ISupportInitialize)(this.PictureStage_4)).BeginInit();
			((ISupportInitialize)(this.PictureStage_0)).BeginInit();
			((ISupportInitialize)(this.PictureStage_1)).BeginInit();
			((ISupportInitialize)(this.PictureStage_2)).BeginInit();
			((ISupportInitialize)(this.PictureStage_3)).BeginInit();
			this.GroupBoxType.SuspendLayout();
			((ISupportInitialize)(this._PictureMark_1)).BeginInit();
			this.TabPage2.SuspendLayout();
			this.SuspendLayout();
			//
			// MainMenu1
			//
			this.MainMenu1.Items.AddRange(new ToolStripItem[] { this.MnuVersion });
			this.MainMenu1.Location = new Point(0, 0);
			this.MainMenu1.Name = "MainMenu1";
			this.MainMenu1.Size = new Size(694, 26);
			this.MainMenu1.TabIndex = 0;
			this.MainMenu1.Text = "menuStrip1";
			//
			// MnuVersion
			//
			this.MnuVersion.Name = "MnuVersion";
			this.MnuVersion.Size = new Size(62, 22);
			this.MnuVersion.Text = "Version";
			this.MnuVersion.Click += new EventHandler(this.MnuVersion_Click);
			//
			// TabControl1
			//
			this.TabControl1.Controls.Add(this.TabPage1);
			this.TabControl1.Controls.Add(this.TabPage2);
			this.TabControl1.Location = new Point(2, 26);
			this.TabControl1.Name = "TabControl1";
			this.TabControl1.SelectedIndex = 0;
			this.TabControl1.Size = new Size(690, 346);
			this.TabControl1.TabIndex = 1;
			this.TabControl1.Selecting += new TabControlCancelEventHandler(this.TabControl1_Selecting);
			//
			// TabPage1
			//
			this.TabPage1.Controls.Add(this.GroupBoxTest);
			this.TabPage1.Controls.Add(this.GroupBoxPC);
			this.TabPage1.Controls.Add(this.GroupBoxStage);
			this.TabPage1.Controls.Add(this.GroupBoxType);
			this.TabPage1.Location = new Point(4, 22);
			this.TabPage1.Name = "TabPage1";
			this.TabPage1.Padding = new Padding(3);
			this.TabPage1.Size = new Size(682, 320);
			this.TabPage1.TabIndex = 0;
			this.TabPage1.Text = "Settings";
			this.TabPage1.UseVisualStyleBackColor = true;
			//
			// GroupBoxTest
			//
			this.GroupBoxTest.Controls.Add(this.OKPicture);
			this.GroupBoxTest.Controls.Add(this.NGPicture);
			this.GroupBoxTest.Controls.Add(this.OFFPicture);
			this.GroupBoxTest.Controls.Add(this.ButtonTest);
			this.GroupBoxTest.Location = new Point(508, 11);
			this.GroupBoxTest.Name = "GroupBoxTest";
			this.GroupBoxTest.Size = new Size(158, 298);
			this.GroupBoxTest.TabIndex = 7;
			this.GroupBoxTest.TabStop = false;
			this.GroupBoxTest.Text = "Step 4  Test";
			//
			// OKPicture
			//
			this.OKPicture.BackColor = SystemColors.Window;
			this.OKPicture.Cursor = Cursors.Default;
			this.OKPicture.ForeColor = SystemColors.WindowText;
			this.OKPicture.Image = ((Image)(resources.GetObject("OKPicture.Image")));
			this.OKPicture.Location = new Point(6, 29);
			this.OKPicture.Name = "OKPicture";
			this.OKPicture.RightToLeft = RightToLeft.No;
			this.OKPicture.Size = new Size(146, 123);
			this.OKPicture.SizeMode = PictureBoxSizeMode.StretchImage;
			this.OKPicture.TabIndex = 14;
			this.OKPicture.TabStop = false;
			this.OKPicture.Visible = false;
			//
			// NGPicture
			//
			this.NGPicture.BackColor = SystemColors.Window;
			this.NGPicture.Cursor = Cursors.Default;
			this.NGPicture.ForeColor = SystemColors.WindowText;
			this.NGPicture.Image = ((Image)(resources.GetObject("NGPicture.Image")));
			this.NGPicture.Location = new Point(6, 29);
			this.NGPicture.Name = "NGPicture";
			this.NGPicture.RightToLeft = RightToLeft.No;
			this.NGPicture.Size = new Size(146, 123);
			this.NGPicture.SizeMode = PictureBoxSizeMode.StretchImage;
			this.NGPicture.TabIndex = 13;
			this.NGPicture.TabStop = false;
			this.NGPicture.Visible = false;
			//
			// OFFPicture
			//
			this.OFFPicture.BackColor = SystemColors.Window;
			this.OFFPicture.Cursor = Cursors.Default;
			this.OFFPicture.ForeColor = Color.Black;
			this.OFFPicture.Image = ((Image)(resources.GetObject("OFFPicture.Image")));
			this.OFFPicture.Location = new Point(6, 29);
			this.OFFPicture.Name = "OFFPicture";
			this.OFFPicture.RightToLeft = RightToLeft.No;
			this.OFFPicture.Size = new Size(146, 123);
			this.OFFPicture.SizeMode = PictureBoxSizeMode.StretchImage;
			this.OFFPicture.TabIndex = 12;
			this.OFFPicture.TabStop = false;
			this.OFFPicture.Visible = false;
			//
			// ButtonTest
			//
			this.ButtonTest.Font = new Font("MS UI Gothic", 12F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonTest.Location = new Point(27, 246);
			this.ButtonTest.Name = "ButtonTest";
			this.ButtonTest.Size = new Size(100, 34);
			this.ButtonTest.TabIndex = 11;
			this.ButtonTest.Text = "Test";
			this.ButtonTest.UseVisualStyleBackColor = true;
			this.ButtonTest.Click += new EventHandler(this.ButtonTest_Click);
			//
			// GroupBoxPC
			//
			this.GroupBoxPC.Controls.Add(this.PicturePC);
			this.GroupBoxPC.Controls.Add(this.ButtonSetPC);
			this.GroupBoxPC.Location = new Point(344, 11);
			this.GroupBoxPC.Name = "GroupBoxPC";
			this.GroupBoxPC.Size = new Size(158, 298);
			this.GroupBoxPC.TabIndex = 6;
			this.GroupBoxPC.TabStop = false;
			this.GroupBoxPC.Text = "Step 3  Communication";
			//
			// PicturePC
			//
			this.PicturePC.BackColor = Color.FromArgb(192, 192, 255);
			this.PicturePC.BorderStyle = BorderStyle.FixedSingle;
			this.PicturePC.Cursor = Cursors.Default;
			this.PicturePC.ForeColor = SystemColors.WindowText;
			this.PicturePC.Image = ((Image)(resources.GetObject("PicturePC.Image")));
			this.PicturePC.Location = new Point(6, 29);
			this.PicturePC.Name = "PicturePC";
			this.PicturePC.RightToLeft = RightToLeft.No;
			this.PicturePC.Size = new Size(146, 123);
			this.PicturePC.SizeMode = PictureBoxSizeMode.StretchImage;
			this.PicturePC.TabIndex = 71;
			this.PicturePC.TabStop = false;
			//
			// ButtonSetPC
			//
			this.ButtonSetPC.Font = new Font("MS UI Gothic", 12F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonSetPC.Location = new Point(27, 246);
			this.ButtonSetPC.Name = "ButtonSetPC";
			this.ButtonSetPC.Size = new Size(100, 34);
			this.ButtonSetPC.TabIndex = 11;
			this.ButtonSetPC.Text = "Set";
			this.ButtonSetPC.UseVisualStyleBackColor = true;
			this.ButtonSetPC.Click += new EventHandler(this.ButtonSetPC_Click);
			//
			// GroupBoxStage
			//
			this.GroupBoxStage.Controls.Add(this.PictureStage_4);
			this.GroupBoxStage.Controls.Add(this.PictureStage_0);
			this.GroupBoxStage.Controls.Add(this.LabelStage);
			this.GroupBoxStage.Controls.Add(this.ButtonSetStage);
			this.GroupBoxStage.Controls.Add(this.PictureStage_1);
			this.GroupBoxStage.Controls.Add(this.PictureStage_2);
			this.GroupBoxStage.Controls.Add(this.PictureStage_3);
			this.GroupBoxStage.Location = new Point(180, 11);
			this.GroupBoxStage.Name = "GroupBoxStage";
			this.GroupBoxStage.Size = new Size(158, 298);
			this.GroupBoxStage.TabIndex = 5;
			this.GroupBoxStage.TabStop = false;
			this.GroupBoxStage.Text = "Step 2  Stage";
			//
			// PictureStage_4
			//
			this.PictureStage_4.BackColor = Color.FromArgb(192, 192, 255);
			this.PictureStage_4.BorderStyle = BorderStyle.FixedSingle;
			this.PictureStage_4.Cursor = Cursors.Default;
			this.PictureStage_4.ForeColor = SystemColors.WindowText;
			this.PictureStage_4.Image = ((Image)(resources.GetObject("PictureStage_4.Image")));
			this.PictureStage_4.Location = new Point(6, 29);
			this.PictureStage_4.Name = "PictureStage_4";
			this.PictureStage_4.RightToLeft = RightToLeft.No;
			this.PictureStage_4.Size = new Size(146, 123);
			this.PictureStage_4.SizeMode = PictureBoxSizeMode.StretchImage;
			this.PictureStage_4.TabIndex = 71;
			this.PictureStage_4.TabStop = false;
			this.PictureStage_4.Visible = false;
			//
			// PictureStage_0
			//
			this.PictureStage_0.BackColor = Color.FromArgb(192, 192, 255);
			this.PictureStage_0.BorderStyle = BorderStyle.FixedSingle;
			this.PictureStage_0.Cursor = Cursors.Default;
			this.PictureStage_0.ForeColor = SystemColors.WindowText;
			this.PictureStage_0.Image = ((Image)(resources.GetObject("PictureStage_0.Image")));
			this.PictureStage_0.Location = new Point(6, 29);
			this.PictureStage_0.Name = "PictureStage_0";
			this.PictureStage_0.RightToLeft = RightToLeft.No;
			this.PictureStage_0.Size = new Size(146, 123);
			this.PictureStage_0.SizeMode = PictureBoxSizeMode.StretchImage;
			this.PictureStage_0.TabIndex = 70;
			this.PictureStage_0.TabStop = false;
			//
			// LabelStage
			//
			this.LabelStage.BorderStyle = BorderStyle.Fixed3D;
			this.LabelStage.Font = new Font("MS UI Gothic", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
			this.LabelStage.Location = new Point(6, 158);
			this.LabelStage.Name = "LabelStage";
			this.LabelStage.Size = new Size(146, 69);
			this.LabelStage.TabIndex = 11;
			this.LabelStage.Text = "1: SGSP20-20111111111111111111111111111111111111111111111111111";
			this.LabelStage.TextAlign = ContentAlignment.MiddleLeft;
			//
			// ButtonSetStage
			//
			this.ButtonSetStage.Font = new Font("MS UI Gothic", 12F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonSetStage.Location = new Point(27, 246);
			this.ButtonSetStage.Name = "ButtonSetStage";
			this.ButtonSetStage.Size = new Size(100, 34);
			this.ButtonSetStage.TabIndex = 11;
			this.ButtonSetStage.Text = "Choose";
			this.ButtonSetStage.UseVisualStyleBackColor = true;
			this.ButtonSetStage.Click += new EventHandler(this.ButtonSetStage_Click);
			//
			// PictureStage_1
			//
			this.PictureStage_1.BackColor = Color.FromArgb(192, 192, 255);
			this.PictureStage_1.BorderStyle = BorderStyle.FixedSingle;
			this.PictureStage_1.Cursor = Cursors.Default;
			this.PictureStage_1.ForeColor = SystemColors.WindowText;
			this.PictureStage_1.Image = ((Image)(resources.GetObject("PictureStage_1.Image")));
			this.PictureStage_1.Location = new Point(6, 29);
			this.PictureStage_1.Name = "PictureStage_1";
			this.PictureStage_1.RightToLeft = RightToLeft.No;
			this.PictureStage_1.Size = new Size(146, 123);
			this.PictureStage_1.SizeMode = PictureBoxSizeMode.StretchImage;
			this.PictureStage_1.TabIndex = 71;
			this.PictureStage_1.TabStop = false;
			//
			// PictureStage_2
			//
			this.PictureStage_2.BackColor = Color.FromArgb(192, 192, 255);
			this.PictureStage_2.BorderStyle = BorderStyle.FixedSingle;
			this.PictureStage_2.Cursor = Cursors.Default;
			this.PictureStage_2.ForeColor = SystemColors.WindowText;
			this.PictureStage_2.Image = ((Image)(resources.GetObject("PictureStage_2.Image")));
			this.PictureStage_2.Location = new Point(6, 29);
			this.PictureStage_2.Name = "PictureStage_2";
			this.PictureStage_2.RightToLeft = RightToLeft.No;
			this.PictureStage_2.Size = new Size(146, 123);
			this.PictureStage_2.SizeMode = PictureBoxSizeMode.StretchImage;
			this.PictureStage_2.TabIndex = 72;
			this.PictureStage_2.TabStop = false;
			//
			// PictureStage_3
			//
			this.PictureStage_3.BackColor = Color.FromArgb(192, 192, 255);
			this.PictureStage_3.BorderStyle = BorderStyle.FixedSingle;
			this.PictureStage_3.Cursor = Cursors.Default;
			this.PictureStage_3.ForeColor = SystemColors.WindowText;
			this.PictureStage_3.Image = ((Image)(resources.GetObject("PictureStage_3.Image")));
			this.PictureStage_3.Location = new Point(6, 29);
			this.PictureStage_3.Name = "PictureStage_3";
			this.PictureStage_3.RightToLeft = RightToLeft.No;
			this.PictureStage_3.Size = new Size(146, 123);
			this.PictureStage_3.SizeMode = PictureBoxSizeMode.StretchImage;
			this.PictureStage_3.TabIndex = 73;
			this.PictureStage_3.TabStop = false;
			//
			// GroupBoxType
			//
			this.GroupBoxType.Controls.Add(this._PictureMark_1);
			this.GroupBoxType.Controls.Add(this.LabelDrive);
			this.GroupBoxType.Controls.Add(this.ButtonSetDrive);
			this.GroupBoxType.Location = new Point(16, 11);
			this.GroupBoxType.Name = "GroupBoxType";
			this.GroupBoxType.Size = new Size(158, 298);
			this.GroupBoxType.TabIndex = 4;
			this.GroupBoxType.TabStop = false;
			this.GroupBoxType.Text = "Step 1  Controller";
			//
			// _PictureMark_1
			//
			this._PictureMark_1.BackColor = Color.Black;
			this._PictureMark_1.BorderStyle = BorderStyle.FixedSingle;
			this._PictureMark_1.Cursor = Cursors.Default;
			this._PictureMark_1.ForeColor = SystemColors.WindowText;
			this._PictureMark_1.Image = ((Image)(resources.GetObject("_PictureMark_1.Image")));
			this._PictureMark_1.Location = new Point(6, 29);
			this._PictureMark_1.Name = "_PictureMark_1";
			this._PictureMark_1.RightToLeft = RightToLeft.No;
			this._PictureMark_1.Size = new Size(146, 123);
			this._PictureMark_1.SizeMode = PictureBoxSizeMode.StretchImage;
			this._PictureMark_1.TabIndex = 26;
			this._PictureMark_1.TabStop = false;
			//
			// LabelDrive
			//
			this.LabelDrive.BorderStyle = BorderStyle.Fixed3D;
			this.LabelDrive.Font = new Font("MS UI Gothic", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
			this.LabelDrive.Location = new Point(6, 158);
			this.LabelDrive.Name = "LabelDrive";
			this.LabelDrive.Size = new Size(146, 69);
			this.LabelDrive.TabIndex = 11;
			this.LabelDrive.Text = "GIP101";
			this.LabelDrive.TextAlign = ContentAlignment.MiddleCenter;
			//
			// ButtonSetDrive
			//
			this.ButtonSetDrive.Font = new Font("MS UI Gothic", 12F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonSetDrive.Location = new Point(27, 246);
			this.ButtonSetDrive.Name = "ButtonSetDrive";
			this.ButtonSetDrive.Size = new Size(100, 34);
			this.ButtonSetDrive.TabIndex = 11;
			this.ButtonSetDrive.Text = "Choose";
			this.ButtonSetDrive.UseVisualStyleBackColor = true;
			this.ButtonSetDrive.Click += new EventHandler(this.ButtonSetDrive_Click);
			//
			// TabPage2
			//
			this.TabPage2.Controls.Add(this.ButtonExcel);
			this.TabPage2.Controls.Add(this.ButtonMemory);
			this.TabPage2.Controls.Add(this.ButtonTerminal);
			this.TabPage2.Controls.Add(this.ButtonControl);
			this.TabPage2.Location = new Point(4, 22);
			this.TabPage2.Name = "TabPage2";
			this.TabPage2.Padding = new Padding(3);
			this.TabPage2.Size = new Size(682, 320);
			this.TabPage2.TabIndex = 1;
			this.TabPage2.Text = "Functions";
			this.TabPage2.UseVisualStyleBackColor = true;
			//
			// ButtonExcel
			//
			this.ButtonExcel.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonExcel.Location = new Point(187, 264);
			this.ButtonExcel.Name = "ButtonExcel";
			this.ButtonExcel.Size = new Size(308, 40);
			this.ButtonExcel.TabIndex = 19;
			this.ButtonExcel.Text = "Excel Instruction";
			this.ButtonExcel.UseVisualStyleBackColor = true;
			this.ButtonExcel.Click += new EventHandler(this.ButtonExcel_Click);
			//
			// ButtonMemory
			//
			this.ButtonMemory.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonMemory.Location = new Point(187, 200);
			this.ButtonMemory.Name = "ButtonMemory";
			this.ButtonMemory.Size = new Size(308, 40);
			this.ButtonMemory.TabIndex = 18;
			this.ButtonMemory.Text = "Memory Switch";
			this.ButtonMemory.UseVisualStyleBackColor = true;
			this.ButtonMemory.Click += new EventHandler(this.ButtonMemory_Click);
			//
			// ButtonTerminal
			//
			this.ButtonTerminal.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonTerminal.Location = new Point(187, 75);
			this.ButtonTerminal.Name = "ButtonTerminal";
			this.ButtonTerminal.Size = new Size(308, 40);
			this.ButtonTerminal.TabIndex = 17;
			this.ButtonTerminal.Text = "Terminal";
			this.ButtonTerminal.UseVisualStyleBackColor = true;
			this.ButtonTerminal.Click += new EventHandler(this.ButtonTerminal_Click);
			//
			// ButtonControl
			//
			this.ButtonControl.Font = new Font("MS UI Gothic", 15.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonControl.Location = new Point(187, 16);
			this.ButtonControl.Name = "ButtonControl";
			this.ButtonControl.Size = new Size(308, 40);
			this.ButtonControl.TabIndex = 16;
			this.ButtonControl.Text = "Stage Control";
			this.ButtonControl.UseVisualStyleBackColor = true;
			this.ButtonControl.Click += new EventHandler(this.ButtonControl_Click);
			//
			// ButtonEnd
			//
			this.ButtonEnd.Font = new Font("MS UI Gothic", 12F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(128)));
			this.ButtonEnd.Location = new Point(541, 378);
			this.ButtonEnd.Name = "ButtonEnd";
			this.ButtonEnd.Size = new Size(100, 34);
			this.ButtonEnd.TabIndex = 11;
			this.ButtonEnd.Text = "End";
			this.ButtonEnd.UseVisualStyleBackColor = true;
			this.ButtonEnd.Click += new EventHandler(this.ButtonEnd_Click);
			//
			// FrmMain
			//
			this.AutoScaleDimensions = new SizeF(6F, 12F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(694, 417);
			this.Controls.Add(this.ButtonEnd);
			this.Controls.Add(this.TabControl1);
			this.Controls.Add(this.MainMenu1);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
			this.MainMenuStrip = this.MainMenu1;
			this.MaximizeBox = false;
			this.Name = "FrmMain";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "GIP101Sample";
			this.Load += new EventHandler(this.FrmMain_Load);
			this.MainMenu1.ResumeLayout(false);
			this.MainMenu1.PerformLayout();
			this.TabControl1.ResumeLayout(false);
			this.TabPage1.ResumeLayout(false);
			this.GroupBoxTest.ResumeLayout(false);
			((ISupportInitialize)(this.OKPicture)).EndInit();
			((ISupportInitialize)(this.NGPicture)).EndInit();
			((ISupportInitialize)(this.OFFPicture)).EndInit();
			this.GroupBoxPC.ResumeLayout(false);
			((ISupportInitialize)(this.PicturePC)).EndInit();
			this.GroupBoxStage.ResumeLayout(false);
			((ISupportInitialize)(this.PictureStage_4)).EndInit();
			((ISupportInitialize)(this.PictureStage_0)).EndInit();
			((ISupportInitialize)(this.PictureStage_1)).EndInit();
			((ISupportInitialize)(this.PictureStage_2)).EndInit();
			((ISupportInitialize)(this.PictureStage_3)).EndInit();
			this.GroupBoxType.ResumeLayout(false);
			((ISupportInitialize)(this._PictureMark_1)).EndInit();
			this.TabPage2.ResumeLayout(false);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

/// <summary>
/// Only builds controls; StdClass settings are not filled until the Load event.
/// </summary>
public FrmMain()
{
	//この呼び出しはデザイナで必要です。
	InitializeComponent();

}
#endregion

#region メインフォーム起動

		private void FrmMain_Load(System.Object sender, System.EventArgs e)
		{
			// When Language is set, the English designer captions are replaced before the form
			// first paints.
			if(StdClass.Language){
				this.ButtonControl.Text = "ステージ操作";
				this.ButtonTerminal.Text = "ターミナル";
				this.ButtonMemory.Text = "メモリスイッチ";
				this.ButtonEnd.Text = "終了";
				this.ButtonExcel.Text = "Excel指示";
				this.TabControl1.TabPages[0].Text = "設定";
				this.TabControl1.TabPages[1].Text = "機能";
				this.GroupBoxType.Text = "ｽﾃｯﾌﾟ1  機種選択";
				this.GroupBoxStage.Text = "ｽﾃｯﾌﾟ2  ｽﾃｰｼﾞ選択";
				this.GroupBoxPC.Text = "ｽﾃｯﾌﾟ3  通信設定";
				this.GroupBoxTest.Text = "ｽﾃｯﾌﾟ4  接続ﾃｽﾄ";
				this.ButtonSetDrive.Text = "選択";
				this.ButtonSetStage.Text = "選択";
				this.ButtonSetPC.Text = "設定";
				this.ButtonTest.Text = "テスト";
				this.ButtonEnd.Text = "終了";
                this.MnuVersion.Text = "バージョン";
			}
			//通信ポートの設定

			//メインフォームで設定したポート番号を使用する。
			StdClass.SerialPort1 = new SerialPort();
			// This is the same 38 that ButtonSetDrive_Click passes to ValteFen.exe as MID=38.
			StdClass.Controller = StdClass.mNEWGIP101;

			//ＡＣＫ通知　Ｔｒｕｅ：通知あり　Ｆａｌｓｅ：なし　通知ありのほうがよいでしょう。
			StdClass.Mode_ACK = true;

			//通信Ｐｏｒｔ　通信するＰｏｒｔの番号を入れます
			StdClass.Comm_Port = 1;

			//通信速度

			StdClass.Comm_BaudRate = 9600;


			//データーの長さ

			StdClass.Comm_DataBits = 8;
			// パリティの設定
			StdClass.Comm_Parity = Parity.None;

			// ストップビットの設定
			StdClass.Comm_StopBits = StopBits.One;

			// フロー制御の設定
			StdClass.Comm_Flow64 = Handshake.RequestToSend;

			// デリミタの設定
			StdClass.Comm_Delimiter = "\r" + "\n";

			// タイムアウトの設定
			StdClass.Comm_Timeout = 10;

			//コントローラ制御のコマンド実行タイムアウト時間 s
			CtlClass.CmdTimOut = 30;

			//コントローラ制御のステージ移動終了タイムアウト時間 s
			CtlClass.StpTimOut = 60;

			//ステージタイプ：標準
			StdClass.StageType = StdClass.stSGSP15;

			//パルスタイプ：２相
			StdClass.PulseType = 1;

			//初期設定 コントローラ制御に単位設定
			StdClass.UnitDivide = 2;
			StdClass.MovePerPulse = 1;
			StdClass.UnitType = 0;	//pulse

			if(StdClass.Language){
				StdClass.UnitStr = "ﾊﾟﾙｽ";
			}else{
				StdClass.UnitStr = "pulse";
			}

			//ステップ角
			StdClass.FullStep = 1;

			StdClass.OpenClose = 0;

			//'ステージ台設定
			if(StdClass.ValteFenMode){
				// Choosing a controller is offered only in ValteFen mode, because that choice
				// is made by relaunching ValteFen.exe.
				ButtonSetDrive.Visible = true;
			}else{
				ButtonSetDrive.Visible = false;
			}

			//コントローラ名設定
			StdClass.ControllerStr = "GIP-101";
			LabelDrive.Text = StdClass.ControllerStr;

			//ステージ詳細設定
			StdClass.SetStageDetail();
			// The label is "1: " followed by StageStr, the same format ButtonSetStage_Click uses,
			// so both paths show identical text.
			LabelStage.Text = "1: " + StdClass.StageStr;

			OKPicture.Visible = false;
			NGPicture.Visible = false;
			// Start in the untested state shown by the OFF image, matching std_IsTestable being
			// cleared below.
			OFFPicture.Visible = true;

			// 　通信設定の引き継ぎ

			//ポートOpen前にポート設定
			StdClass.SerialPort1.PortName = "COM" + StdClass.Comm_Port.ToString();

			//ポートパラメター設定

			//通信速度の引き継ぎ

			StdClass.SerialPort1.BaudRate = StdClass.Comm_BaudRate;
			//データービットの引き継ぎ
			StdClass.SerialPort1.DataBits = StdClass.Comm_DataBits;
			//パリティの引き継ぎ
			StdClass.SerialPort1.Parity = StdClass.Comm_Parity;
			//ストップビットの引き継ぎ
			StdClass.SerialPort1.StopBits = StdClass.Comm_StopBits;

			// フロー制御の引き継ぎ
			StdClass.SerialPort1.Handshake = StdClass.Comm_Flow64;

			// コントローラ制御オブジェクトの生成
			StdClass.SGobj = new NEWGIP101();
			// 接続テスト未実施
			StdClass.std_IsTestable = false;
		}
		#endregion

		#region パソコン設定クリック
		private void ButtonSetPC_Click(System.Object sender, System.EventArgs e)
		{
			FrmComm frmObj = new FrmComm();
			// ＰＣの設定
			frmObj.ShowDialog(this);
			// A form shown with ShowDialog is not disposed when it closes, so it is released
			// explicitly.
			frmObj.Dispose();
		}
		#endregion

		#region テスト実施クリック

		/// <summary>
		/// The test dialog's outcome is read only through std_IsTestable once it closes.
		/// </summary>
		private void ButtonTest_Click(System.Object sender, System.EventArgs e)
		{
			//テスト実施

			FrmTest frmObj = new FrmTest();
			frmObj.ShowDialog(this);
			frmObj.Dispose();

			//接続テストの実施結果表示
			if(StdClass.std_IsTestable){
				OKPicture.Visible = true;
				NGPicture.Visible = false;
				OFFPicture.Visible = false;
				//通信テスト成功後、コントローラ操作のタブを開く。
				TabControl1.SelectedIndex = 1;
				//設定変更不可に
				this.ButtonSetPC.Enabled = false;
				this.ButtonSetDrive.Enabled = false;
				this.ButtonSetStage.Enabled = false;
			}else{
				// Failure returns to the same picture as startup and re-enables setup so the user
				// can change settings and test again.
				OKPicture.Visible = false;
				NGPicture.Visible = false;
				OFFPicture.Visible = true;
				//設定変更可ボタン表示
				this.ButtonSetPC.Enabled = true;
				this.ButtonSetDrive.Enabled = true;
				this.ButtonSetStage.Enabled = true;
			}

		}
		#endregion

		#region ステージ選択クリック
		//ステージ選択
		private void ButtonSetStage_Click(System.Object sender, System.EventArgs e)
		{

			FrmStage frmObj = new FrmStage();
			//ステージ
			frmObj.ShowDialog(this);
			frmObj.Dispose();

			//ステージ設定 
			StdClass.SetStageDetail();
			// The label is refreshed even if the dialog was cancelled, since it is rebuilt from
			// whatever StageStr now holds.
			LabelStage.Text = "1: " + StdClass.StageStr;
		}
		#endregion

		#region 終了ボタンクリック

		private void ButtonEnd_Click(System.Object sender, System.EventArgs e)
		{
			Close();
		}
		#endregion

		#region バシリョン表示

		private void MnuVersion_Click(System.Object sender, System.EventArgs e)
		{
            // The version text is fixed here, not read from the assembly.
            MessageBox.Show("GIP101Sample Version 1.0.0", "Version", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
		}
		#endregion
		#region　通信のチェック

//－－－－－－　通信のチェックおよび任意のタブ選択のキャンセル －－－－－－－－－－－－

		private void TabControl1_Selecting(System.Object eventSender, TabControlCancelEventArgs eventArgs)
		{

			//通信ステータスチェック
			if(!StdClass.std_IsTestable){
				// Until a test succeeds, every tab change shows this warning; only a move to index
				// 1 (Functions) is cancelled, so returning to Settings still goes ahead after the
				// message.
				if(StdClass.Language){
                    MessageBox.Show("通信接続してください", "", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				}else{
                    MessageBox.Show("Connect communication.", "", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				}

				//Tabが二番目(機能 タブ)の場合はタブ選択をキャンセルする。
				if(eventArgs.TabPageIndex == 1){
					eventArgs.Cancel = true;
				}
			}
		}
		#endregion

		#region ステージ操作クリック
		//ステージ操作
		private void ButtonControl_Click(System.Object sender, System.EventArgs e)
		{
			//frmオブジェクトとインスタンス化		
			FrmAxisCtl frmObj = new FrmAxisCtl();
			frmObj.ShowDialog(this);
			frmObj.Dispose();
		}
		#endregion

		private void ButtonTerminal_Click(System.Object sender, System.EventArgs e)
		{
			//frmオブジェクトとインスタンス化		
			FrmTerminal frmObj = new FrmTerminal();
			frmObj.ShowDialog(this);
			frmObj.Dispose();
		}
		#region Excel指示
		//Excel指示
		private void ButtonExcel_Click(System.Object sender, System.EventArgs e)
		{
			//frmオブジェクトとインスタンス化		
			this.Hide();
			FrmExcel frmObj = new FrmExcel();
			frmObj.ShowDialog(this);
			frmObj.Dispose();
			this.Show();
		}
		#endregion

		#region メモリースイッチ
		private void ButtonMemory_Click(System.Object sender, System.EventArgs e)
		{

			//frmオブジェクトとインスタンス化		
			FrmMemorySw frmObj = new FrmMemorySw();
			frmObj.ShowDialog(this);
			frmObj.Dispose();

		}
		#endregion
		#region ステージ台ボタンクリック
		private void ButtonSetDrive_Click(System.Object sender, System.EventArgs e)
		{
			string Path = null;
			string Arg = null;

			//ValteFenのパス
			Path = Application.StartupPath + "\\" + "ValteFen.exe";
			//Jpn ML=38 End
			if(StdClass.Language){
				// The argument begins with a space and the Japanese form adds /JP before the same
				// MID value.
				Arg = " /JP/MID=38";
			}else{
				//Eng ML=38
				Arg = " /MID=38";
			}

			// The main window closes whether or not ValteFen.exe starts, so this sample never
			// keeps running alongside it.
			try{
				// Process.Start(path, arguments) passes Arg as the command line of ValteFen.exe
				// from the application folder.
				Process.Start(Path, Arg);
				Close();
			}catch(Exception){
				if(StdClass.Language){
                    MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				}else{
                    MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
				}
				Close();
			}
		}
		#endregion

	}
}
