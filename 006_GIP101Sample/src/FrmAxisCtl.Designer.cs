using System;
using System.ComponentModel;

namespace GIP101Sample
{
    public partial class FrmAxisCtl
    {
        //Windows フォーム デザイナで必要です。
        private System.ComponentModel.IContainer components;

        //注意: 以下のプロシージャは、Windows フォーム デザイナで必要です。
        //Windows フォーム デザイナを使って変更できます。  
        //コード エディタを使って変更しないでください。

        internal System.Windows.Forms.GroupBox GroupBox_Axis_0;
        internal System.Windows.Forms.GroupBox GroupBox_Move2_0;
        internal System.Windows.Forms.Button Button_RightFF_0;
        internal System.Windows.Forms.Button Button_LeftF_0;
        internal System.Windows.Forms.Button Button_RightF_0;
        internal System.Windows.Forms.Button Button_LeftFF_0;
        internal System.Windows.Forms.GroupBox GroupBox_Move1_0;
        internal System.Windows.Forms.Button Button_Right_0;
        internal System.Windows.Forms.TextBox TextBox_Move_0;
        internal System.Windows.Forms.Button Button_Left_0;
        internal System.Windows.Forms.Label Label_MoveUnit_0;
        internal System.Windows.Forms.Button Button_Set0_0;
        internal System.Windows.Forms.Button Button_Return0_0;
        internal System.Windows.Forms.Button Button_Origin_0;
        internal System.Windows.Forms.Button Button_Stop_0;
        internal System.Windows.Forms.GroupBox GroupBox_Position_0;
        internal System.Windows.Forms.Label Label_PosiUnit_0;
        internal System.Windows.Forms.GroupBox GroupBox_Speed_0;
        internal System.Windows.Forms.Button Button_Speed_0;
        internal System.Windows.Forms.Label Label_Speed_0;
        internal System.Windows.Forms.Label Label_SpeedUnit_0;

        public System.Windows.Forms.Button EndCmd;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Button ButtonPG5;
        internal System.Windows.Forms.Button ButtonPG4;
        internal System.Windows.Forms.Button ButtonPG3;
        internal System.Windows.Forms.Button ButtonPG2;
        internal System.Windows.Forms.Button ButtonPG1;
        internal System.Windows.Forms.Button ButtonP5;
        internal System.Windows.Forms.Button ButtonP4;
        internal System.Windows.Forms.Button ButtonP3;
        internal System.Windows.Forms.Button ButtonP2;
        internal System.Windows.Forms.Button ButtonP1;
        internal System.Windows.Forms.Label LabelP5;
        internal System.Windows.Forms.Label LabelP4;
        internal System.Windows.Forms.Label LabelP3;
        internal System.Windows.Forms.Label LabelP2;
        internal System.Windows.Forms.Label LabelP1;
        public System.Windows.Forms.Label Label_Position_0;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmAxisCtl));
            this.GroupBox_Axis_0 = new System.Windows.Forms.GroupBox();
            this.GroupBox_Move2_0 = new System.Windows.Forms.GroupBox();
            this.Button_RightFF_0 = new System.Windows.Forms.Button();
            this.Button_LeftF_0 = new System.Windows.Forms.Button();
            this.Button_RightF_0 = new System.Windows.Forms.Button();
            this.Button_LeftFF_0 = new System.Windows.Forms.Button();
            this.GroupBox_Move1_0 = new System.Windows.Forms.GroupBox();
            this.Button_Right_0 = new System.Windows.Forms.Button();
            this.TextBox_Move_0 = new System.Windows.Forms.TextBox();
            this.Button_Left_0 = new System.Windows.Forms.Button();
            this.Label_MoveUnit_0 = new System.Windows.Forms.Label();
            this.Button_Set0_0 = new System.Windows.Forms.Button();
            this.Button_Return0_0 = new System.Windows.Forms.Button();
            this.Button_Origin_0 = new System.Windows.Forms.Button();
            this.Button_Stop_0 = new System.Windows.Forms.Button();
            this.GroupBox_Position_0 = new System.Windows.Forms.GroupBox();
            this.Label_Position_0 = new System.Windows.Forms.Label();
            this.Label_PosiUnit_0 = new System.Windows.Forms.Label();
            this.GroupBox_Speed_0 = new System.Windows.Forms.GroupBox();
            this.Button_Speed_0 = new System.Windows.Forms.Button();
            this.Label_Speed_0 = new System.Windows.Forms.Label();
            this.Label_SpeedUnit_0 = new System.Windows.Forms.Label();
            this.EndCmd = new System.Windows.Forms.Button();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.ButtonPG5 = new System.Windows.Forms.Button();
            this.ButtonPG4 = new System.Windows.Forms.Button();
            this.ButtonPG3 = new System.Windows.Forms.Button();
            this.ButtonPG2 = new System.Windows.Forms.Button();
            this.ButtonPG1 = new System.Windows.Forms.Button();
            this.ButtonP5 = new System.Windows.Forms.Button();
            this.ButtonP4 = new System.Windows.Forms.Button();
            this.ButtonP3 = new System.Windows.Forms.Button();
            this.ButtonP2 = new System.Windows.Forms.Button();
            this.ButtonP1 = new System.Windows.Forms.Button();
            this.LabelP5 = new System.Windows.Forms.Label();
            this.LabelP4 = new System.Windows.Forms.Label();
            this.LabelP3 = new System.Windows.Forms.Label();
            this.LabelP2 = new System.Windows.Forms.Label();
            this.LabelP1 = new System.Windows.Forms.Label();
            this.GroupBox_Axis_0.SuspendLayout();
            this.GroupBox_Move2_0.SuspendLayout();
            this.GroupBox_Move1_0.SuspendLayout();
            this.GroupBox_Position_0.SuspendLayout();
            this.GroupBox_Speed_0.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            //
            // GroupBox_Axis_0
            //
            this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Move2_0);
            this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Move1_0);
            this.GroupBox_Axis_0.Controls.Add(this.Button_Set0_0);
            this.GroupBox_Axis_0.Controls.Add(this.Button_Return0_0);
            this.GroupBox_Axis_0.Controls.Add(this.Button_Origin_0);
            this.GroupBox_Axis_0.Controls.Add(this.Button_Stop_0);
            this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Position_0);
            this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Speed_0);
            this.GroupBox_Axis_0.Location = new System.Drawing.Point(6, 12);
            this.GroupBox_Axis_0.Name = "GroupBox_Axis_0";
            this.GroupBox_Axis_0.Size = new System.Drawing.Size(874, 86);
            this.GroupBox_Axis_0.TabIndex = 1;
            this.GroupBox_Axis_0.TabStop = false;
            this.GroupBox_Axis_0.Text = "1軸";
            //
            // GroupBox_Move2_0
            //
            this.GroupBox_Move2_0.Controls.Add(this.Button_RightFF_0);
            this.GroupBox_Move2_0.Controls.Add(this.Button_LeftF_0);
            this.GroupBox_Move2_0.Controls.Add(this.Button_RightF_0);
            this.GroupBox_Move2_0.Controls.Add(this.Button_LeftFF_0);
            this.GroupBox_Move2_0.Location = new System.Drawing.Point(701, 18);
            this.GroupBox_Move2_0.Name = "GroupBox_Move2_0";
            this.GroupBox_Move2_0.Size = new System.Drawing.Size(167, 56);
            this.GroupBox_Move2_0.TabIndex = 31;
            this.GroupBox_Move2_0.TabStop = false;
            this.GroupBox_Move2_0.Text = "手動移動";
            //
            // Button_RightFF_0
            //
            this.Button_RightFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_RightFF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_RightFF_0.Image")));
            this.Button_RightFF_0.Location = new System.Drawing.Point(127, 15);
            this.Button_RightFF_0.Name = "Button_RightFF_0";
            this.Button_RightFF_0.Size = new System.Drawing.Size(34, 34);
            this.Button_RightFF_0.TabIndex = 34;
            this.Button_RightFF_0.UseVisualStyleBackColor = true;
            this.Button_RightFF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_0_MouseDown);
            this.Button_RightFF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_0_MouseUp);
            this.Button_RightFF_0.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_0_MouseMove);
            //
            // Button_LeftF_0
            //
            this.Button_LeftF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_LeftF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_LeftF_0.Image")));
            this.Button_LeftF_0.Location = new System.Drawing.Point(42, 15);
            this.Button_LeftF_0.Name = "Button_LeftF_0";
            this.Button_LeftF_0.Size = new System.Drawing.Size(34, 34);
            this.Button_LeftF_0.TabIndex = 33;
            this.Button_LeftF_0.UseVisualStyleBackColor = true;
            this.Button_LeftF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_0_MouseDown);
            this.Button_LeftF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_0_MouseUp);
            this.Button_LeftF_0.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_0_MouseMove);
            //
            // Button_RightF_0
            //
            this.Button_RightF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_RightF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_RightF_0.Image")));
            this.Button_RightF_0.Location = new System.Drawing.Point(91, 15);
            this.Button_RightF_0.Name = "Button_RightF_0";
            this.Button_RightF_0.Size = new System.Drawing.Size(34, 34);
            this.Button_RightF_0.TabIndex = 32;
            this.Button_RightF_0.UseVisualStyleBackColor = true;
            this.Button_RightF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_0_MouseDown);
            this.Button_RightF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_0_MouseUp);
            this.Button_RightF_0.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_0_MouseMove);
            //
            // Button_LeftFF_0
            //
            this.Button_LeftFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_LeftFF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_LeftFF_0.Image")));
            this.Button_LeftFF_0.Location = new System.Drawing.Point(6, 15);
            this.Button_LeftFF_0.Name = "Button_LeftFF_0";
            this.Button_LeftFF_0.Size = new System.Drawing.Size(34, 34);
            this.Button_LeftFF_0.TabIndex = 30;
            this.Button_LeftFF_0.UseVisualStyleBackColor = true;
            this.Button_LeftFF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_0_MouseDown);
            this.Button_LeftFF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_0_MouseUp);
            this.Button_LeftFF_0.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_0_MouseMove);
            //
            // GroupBox_Move1_0
            //
            this.GroupBox_Move1_0.Controls.Add(this.Button_Right_0);
            this.GroupBox_Move1_0.Controls.Add(this.TextBox_Move_0);
            this.GroupBox_Move1_0.Controls.Add(this.Button_Left_0);
            this.GroupBox_Move1_0.Controls.Add(this.Label_MoveUnit_0);
            this.GroupBox_Move1_0.Location = new System.Drawing.Point(482, 18);
            this.GroupBox_Move1_0.Name = "GroupBox_Move1_0";
            this.GroupBox_Move1_0.Size = new System.Drawing.Size(213, 56);
            this.GroupBox_Move1_0.TabIndex = 30;
            this.GroupBox_Move1_0.TabStop = false;
            this.GroupBox_Move1_0.Text = "指定量移動";
            //
            // Button_Right_0
            //
            this.Button_Right_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_Right_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Right_0.Image")));
            this.Button_Right_0.Location = new System.Drawing.Point(172, 15);
            this.Button_Right_0.Name = "Button_Right_0";
            this.Button_Right_0.Size = new System.Drawing.Size(34, 34);
            this.Button_Right_0.TabIndex = 32;
            this.Button_Right_0.UseVisualStyleBackColor = true;
            this.Button_Right_0.Click += new System.EventHandler(this.Button_Right_0_Click);
            //
            // TextBox_Move_0
            //
            this.TextBox_Move_0.Location = new System.Drawing.Point(46, 23);
            this.TextBox_Move_0.Name = "TextBox_Move_0";
            this.TextBox_Move_0.Size = new System.Drawing.Size(78, 19);
            this.TextBox_Move_0.TabIndex = 31;
            this.TextBox_Move_0.Text = "100";
            this.TextBox_Move_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TextBox_Move_0.Validating += new System.ComponentModel.CancelEventHandler(this.TextBox_Move_0_Validating);
            //
            // Button_Left_0
            //
            this.Button_Left_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_Left_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Left_0.Image")));
            this.Button_Left_0.Location = new System.Drawing.Point(6, 15);
            this.Button_Left_0.Name = "Button_Left_0";
            this.Button_Left_0.Size = new System.Drawing.Size(34, 34);
            this.Button_Left_0.TabIndex = 30;
            this.Button_Left_0.UseVisualStyleBackColor = true;
            this.Button_Left_0.Click += new System.EventHandler(this.Button_Left_0_Click);
            //
            // Label_MoveUnit_0
            //
            this.Label_MoveUnit_0.Location = new System.Drawing.Point(124, 25);
            this.Label_MoveUnit_0.Name = "Label_MoveUnit_0";
            this.Label_MoveUnit_0.Size = new System.Drawing.Size(42, 26);
            this.Label_MoveUnit_0.TabIndex = 23;
            this.Label_MoveUnit_0.Text = "mm";
            //
            // Button_Set0_0
            //
            this.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_Set0_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Set0_0.Image")));
            this.Button_Set0_0.Location = new System.Drawing.Point(442, 33);
            this.Button_Set0_0.Name = "Button_Set0_0";
            this.Button_Set0_0.Size = new System.Drawing.Size(34, 34);
            this.Button_Set0_0.TabIndex = 29;
            this.Button_Set0_0.UseVisualStyleBackColor = true;
            this.Button_Set0_0.Click += new System.EventHandler(this.Button_Set0_0_Click);
            //
            // Button_Return0_0
            //
            this.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_Return0_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Return0_0.Image")));
            this.Button_Return0_0.Location = new System.Drawing.Point(406, 33);
            this.Button_Return0_0.Name = "Button_Return0_0";
            this.Button_Return0_0.Size = new System.Drawing.Size(34, 34);
            this.Button_Return0_0.TabIndex = 28;
            this.Button_Return0_0.UseVisualStyleBackColor = true;
            this.Button_Return0_0.Click += new System.EventHandler(this.Button_Return0_0_Click);
            //
            // Button_Origin_0
            //
            this.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_Origin_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Origin_0.Image")));
            this.Button_Origin_0.Location = new System.Drawing.Point(370, 33);
            this.Button_Origin_0.Name = "Button_Origin_0";
            this.Button_Origin_0.Size = new System.Drawing.Size(34, 34);
            this.Button_Origin_0.TabIndex = 27;
            this.Button_Origin_0.UseVisualStyleBackColor = true;
            this.Button_Origin_0.Click += new System.EventHandler(this.Button_Origin_0_Click);
            //
            // Button_Stop_0
            //
            this.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.Button_Stop_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Stop_0.Image")));
            this.Button_Stop_0.Location = new System.Drawing.Point(334, 33);
            this.Button_Stop_0.Name = "Button_Stop_0";
            this.Button_Stop_0.Size = new System.Drawing.Size(34, 34);
            this.Button_Stop_0.TabIndex = 26;
            this.Button_Stop_0.UseVisualStyleBackColor = true;
            this.Button_Stop_0.Click += new System.EventHandler(this.Button_Stop_0_Click);
            //
            // GroupBox_Position_0
            //
            this.GroupBox_Position_0.Controls.Add(this.Label_Position_0);
            this.GroupBox_Position_0.Controls.Add(this.Label_PosiUnit_0);
            this.GroupBox_Position_0.Location = new System.Drawing.Point(197, 18);
            this.GroupBox_Position_0.Name = "GroupBox_Position_0";
            this.GroupBox_Position_0.Size = new System.Drawing.Size(131, 56);
            this.GroupBox_Position_0.TabIndex = 1;
            this.GroupBox_Position_0.TabStop = false;
            this.GroupBox_Position_0.Text = "現在位置";
            //
            // Label_Position_0
            //
            this.Label_Position_0.BackColor = System.Drawing.Color.Gainsboro;
            this.Label_Position_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label_Position_0.Location = new System.Drawing.Point(6, 23);
            this.Label_Position_0.Name = "Label_Position_0";
            this.Label_Position_0.Size = new System.Drawing.Size(77, 19);
            this.Label_Position_0.TabIndex = 24;
            this.Label_Position_0.Text = "100";
            this.Label_Position_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // Label_PosiUnit_0
            //
            this.Label_PosiUnit_0.Location = new System.Drawing.Point(84, 25);
            this.Label_PosiUnit_0.Name = "Label_PosiUnit_0";
            this.Label_PosiUnit_0.Size = new System.Drawing.Size(42, 26);
            this.Label_PosiUnit_0.TabIndex = 23;
            this.Label_PosiUnit_0.Text = "mm";
            //
            // GroupBox_Speed_0
            //
            this.GroupBox_Speed_0.Controls.Add(this.Button_Speed_0);
            this.GroupBox_Speed_0.Controls.Add(this.Label_Speed_0);
            this.GroupBox_Speed_0.Controls.Add(this.Label_SpeedUnit_0);
            this.GroupBox_Speed_0.Location = new System.Drawing.Point(6, 18);
            this.GroupBox_Speed_0.Name = "GroupBox_Speed_0";
            this.GroupBox_Speed_0.Size = new System.Drawing.Size(185, 56);
            this.GroupBox_Speed_0.TabIndex = 0;
            this.GroupBox_Speed_0.TabStop = false;
            this.GroupBox_Speed_0.Text = "速度";
            //
            // Button_Speed_0
            //
            this.Button_Speed_0.Location = new System.Drawing.Point(130, 15);
            this.Button_Speed_0.Name = "Button_Speed_0";
            this.Button_Speed_0.Size = new System.Drawing.Size(50, 30);
            this.Button_Speed_0.TabIndex = 25;
            this.Button_Speed_0.Text = "設定";
            this.Button_Speed_0.UseVisualStyleBackColor = true;
            this.Button_Speed_0.Click += new System.EventHandler(this.Button_Speed_0_Click);
            //
            // Label_Speed_0
            //
            this.Label_Speed_0.BackColor = System.Drawing.Color.Gainsboro;
            this.Label_Speed_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.Label_Speed_0.Location = new System.Drawing.Point(6, 23);
            this.Label_Speed_0.Name = "Label_Speed_0";
            this.Label_Speed_0.Size = new System.Drawing.Size(77, 19);
            this.Label_Speed_0.TabIndex = 24;
            this.Label_Speed_0.Text = "100";
            this.Label_Speed_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // Label_SpeedUnit_0
            //
            this.Label_SpeedUnit_0.Location = new System.Drawing.Point(84, 25);
            this.Label_SpeedUnit_0.Name = "Label_SpeedUnit_0";
            this.Label_SpeedUnit_0.Size = new System.Drawing.Size(44, 26);
            this.Label_SpeedUnit_0.TabIndex = 23;
            this.Label_SpeedUnit_0.Text = "mm/s";
            //
            // EndCmd
            //
            this.EndCmd.BackColor = System.Drawing.SystemColors.Control;
            this.EndCmd.Cursor = System.Windows.Forms.Cursors.Default;
            this.EndCmd.ForeColor = System.Drawing.SystemColors.ControlText;
            this.EndCmd.Location = new System.Drawing.Point(807, 173);
            this.EndCmd.Name = "EndCmd";
            this.EndCmd.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.EndCmd.Size = new System.Drawing.Size(73, 33);
            this.EndCmd.TabIndex = 7;
            this.EndCmd.Text = "End";
            this.EndCmd.UseVisualStyleBackColor = false;
            this.EndCmd.Click += new System.EventHandler(this.EndCmd_Click);
            //
            // GroupBox1
            //
            this.GroupBox1.Controls.Add(this.ButtonPG5);
            this.GroupBox1.Controls.Add(this.ButtonPG4);
            this.GroupBox1.Controls.Add(this.ButtonPG3);
            this.GroupBox1.Controls.Add(this.ButtonPG2);
            this.GroupBox1.Controls.Add(this.ButtonPG1);
            this.GroupBox1.Controls.Add(this.ButtonP5);
            this.GroupBox1.Controls.Add(this.ButtonP4);
            this.GroupBox1.Controls.Add(this.ButtonP3);
            this.GroupBox1.Controls.Add(this.ButtonP2);
            this.GroupBox1.Controls.Add(this.ButtonP1);
            this.GroupBox1.Controls.Add(this.LabelP5);
            this.GroupBox1.Controls.Add(this.LabelP4);
            this.GroupBox1.Controls.Add(this.LabelP3);
            this.GroupBox1.Controls.Add(this.LabelP2);
            this.GroupBox1.Controls.Add(this.LabelP1);
            this.GroupBox1.Location = new System.Drawing.Point(6, 104);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(451, 102);
            this.GroupBox1.TabIndex = 8;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Position";
            //
            // ButtonPG5
            //
            this.ButtonPG5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ButtonPG5.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonPG5.Location = new System.Drawing.Point(380, 67);
            this.ButtonPG5.Name = "ButtonPG5";
            this.ButtonPG5.Size = new System.Drawing.Size(58, 25);
            this.ButtonPG5.TabIndex = 14;
            this.ButtonPG5.Text = "5";
            this.ButtonPG5.UseVisualStyleBackColor = false;
            this.ButtonPG5.Click += new System.EventHandler(this.ButtonPG5_Click);
            //
            // ButtonPG4
            //
            this.ButtonPG4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ButtonPG4.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonPG4.Location = new System.Drawing.Point(290, 67);
            this.ButtonPG4.Name = "ButtonPG4";
            this.ButtonPG4.Size = new System.Drawing.Size(58, 25);
            this.ButtonPG4.TabIndex = 13;
            this.ButtonPG4.Text = "4";
            this.ButtonPG4.UseVisualStyleBackColor = false;
            this.ButtonPG4.Click += new System.EventHandler(this.ButtonPG4_Click);
            //
            // ButtonPG3
            //
            this.ButtonPG3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ButtonPG3.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonPG3.Location = new System.Drawing.Point(200, 67);
            this.ButtonPG3.Name = "ButtonPG3";
            this.ButtonPG3.Size = new System.Drawing.Size(58, 25);
            this.ButtonPG3.TabIndex = 12;
            this.ButtonPG3.Text = "3";
            this.ButtonPG3.UseVisualStyleBackColor = false;
            this.ButtonPG3.Click += new System.EventHandler(this.ButtonPG3_Click);
            //
            // ButtonPG2
            //
            this.ButtonPG2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ButtonPG2.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonPG2.Location = new System.Drawing.Point(110, 67);
            this.ButtonPG2.Name = "ButtonPG2";
            this.ButtonPG2.Size = new System.Drawing.Size(58, 25);
            this.ButtonPG2.TabIndex = 11;
            this.ButtonPG2.Text = "2";
            this.ButtonPG2.UseVisualStyleBackColor = false;
            this.ButtonPG2.Click += new System.EventHandler(this.ButtonPG2_Click);
            //
            // ButtonPG1
            //
            this.ButtonPG1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ButtonPG1.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonPG1.Location = new System.Drawing.Point(20, 67);
            this.ButtonPG1.Name = "ButtonPG1";
            this.ButtonPG1.Size = new System.Drawing.Size(58, 25);
            this.ButtonPG1.TabIndex = 10;
            this.ButtonPG1.Text = "1";
            this.ButtonPG1.UseVisualStyleBackColor = false;
            this.ButtonPG1.Click += new System.EventHandler(this.ButtonPG1_Click);
            //
            // ButtonP5
            //
            this.ButtonP5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.ButtonP5.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonP5.Location = new System.Drawing.Point(380, 37);
            this.ButtonP5.Name = "ButtonP5";
            this.ButtonP5.Size = new System.Drawing.Size(58, 25);
            this.ButtonP5.TabIndex = 9;
            this.ButtonP5.Text = "SET 5";
            this.ButtonP5.UseVisualStyleBackColor = false;
            this.ButtonP5.Click += new System.EventHandler(this.ButtonP5_Click);
            //
            // ButtonP4
            //
            this.ButtonP4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.ButtonP4.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonP4.Location = new System.Drawing.Point(290, 37);
            this.ButtonP4.Name = "ButtonP4";
            this.ButtonP4.Size = new System.Drawing.Size(58, 25);
            this.ButtonP4.TabIndex = 8;
            this.ButtonP4.Text = "SET 4";
            this.ButtonP4.UseVisualStyleBackColor = false;
            this.ButtonP4.Click += new System.EventHandler(this.ButtonP4_Click);
            //
            // ButtonP3
            //
            this.ButtonP3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.ButtonP3.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonP3.Location = new System.Drawing.Point(200, 37);
            this.ButtonP3.Name = "ButtonP3";
            this.ButtonP3.Size = new System.Drawing.Size(58, 25);
            this.ButtonP3.TabIndex = 7;
            this.ButtonP3.Text = "SET 3";
            this.ButtonP3.UseVisualStyleBackColor = false;
            this.ButtonP3.Click += new System.EventHandler(this.ButtonP3_Click);
            //
            // ButtonP2
            //
            this.ButtonP2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.ButtonP2.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonP2.Location = new System.Drawing.Point(110, 37);
            this.ButtonP2.Name = "ButtonP2";
            this.ButtonP2.Size = new System.Drawing.Size(58, 25);
            this.ButtonP2.TabIndex = 6;
            this.ButtonP2.Text = "SET 2";
            this.ButtonP2.UseVisualStyleBackColor = false;
            this.ButtonP2.Click += new System.EventHandler(this.ButtonP2_Click);
            //
            // ButtonP1
            //
            this.ButtonP1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.ButtonP1.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ButtonP1.Location = new System.Drawing.Point(20, 37);
            this.ButtonP1.Name = "ButtonP1";
            this.ButtonP1.Size = new System.Drawing.Size(58, 25);
            this.ButtonP1.TabIndex = 5;
            this.ButtonP1.Text = "SET 1";
            this.ButtonP1.UseVisualStyleBackColor = false;
            this.ButtonP1.Click += new System.EventHandler(this.ButtonP1_Click);
            //
            // LabelP5
            //
            this.LabelP5.BackColor = System.Drawing.Color.Gainsboro;
            this.LabelP5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelP5.Location = new System.Drawing.Point(372, 15);
            this.LabelP5.Name = "LabelP5";
            this.LabelP5.Size = new System.Drawing.Size(73, 19);
            this.LabelP5.TabIndex = 4;
            this.LabelP5.Text = "---------";
            this.LabelP5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // LabelP4
            //
            this.LabelP4.BackColor = System.Drawing.Color.Gainsboro;
            this.LabelP4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelP4.Location = new System.Drawing.Point(282, 15);
            this.LabelP4.Name = "LabelP4";
            this.LabelP4.Size = new System.Drawing.Size(73, 19);
            this.LabelP4.TabIndex = 3;
            this.LabelP4.Text = "---------";
            this.LabelP4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // LabelP3
            //
            this.LabelP3.BackColor = System.Drawing.Color.Gainsboro;
            this.LabelP3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelP3.Location = new System.Drawing.Point(192, 15);
            this.LabelP3.Name = "LabelP3";
            this.LabelP3.Size = new System.Drawing.Size(73, 19);
            this.LabelP3.TabIndex = 2;
            this.LabelP3.Text = "---------";
            this.LabelP3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // LabelP2
            //
            this.LabelP2.BackColor = System.Drawing.Color.Gainsboro;
            this.LabelP2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelP2.Location = new System.Drawing.Point(102, 15);
            this.LabelP2.Name = "LabelP2";
            this.LabelP2.Size = new System.Drawing.Size(73, 19);
            this.LabelP2.TabIndex = 1;
            this.LabelP2.Text = "----------";
            this.LabelP2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // LabelP1
            //
            this.LabelP1.BackColor = System.Drawing.Color.Gainsboro;
            this.LabelP1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.LabelP1.Location = new System.Drawing.Point(12, 15);
            this.LabelP1.Name = "LabelP1";
            this.LabelP1.Size = new System.Drawing.Size(73, 19);
            this.LabelP1.TabIndex = 0;
            this.LabelP1.Text = "----------";
            this.LabelP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            // FrmAxisCtl
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(892, 216);
            this.Controls.Add(this.EndCmd);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.GroupBox_Axis_0);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmAxisCtl";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "FrmAxisCtl";
            this.Load += new System.EventHandler(this.FrmAxisCtl_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmAxisCtl_FormClosing);
            this.GroupBox_Axis_0.ResumeLayout(false);
            this.GroupBox_Move2_0.ResumeLayout(false);
            this.GroupBox_Move1_0.ResumeLayout(false);
            this.GroupBox_Move1_0.PerformLayout();
            this.GroupBox_Position_0.ResumeLayout(false);
            this.GroupBox_Speed_0.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
