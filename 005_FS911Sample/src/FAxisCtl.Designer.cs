namespace FS_911Sample
{
  partial class FAxisCtl
  {
    private System.ComponentModel.IContainer components = null;

    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FAxisCtl));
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
      this.GroupBox_Position_0 = new System.Windows.Forms.GroupBox();
      this.Label_Position_0 = new System.Windows.Forms.Label();
      this.Label_PosiUnit_0 = new System.Windows.Forms.Label();
      this.GroupBox_Speed_0 = new System.Windows.Forms.GroupBox();
      this.Label_Speed_0 = new System.Windows.Forms.TextBox();
      this.Button_Speed_0 = new System.Windows.Forms.Button();
      this.Label_SpeedUnit_0 = new System.Windows.Forms.Label();
      this.Button_Set0_0 = new System.Windows.Forms.Button();
      this.Button_Stop_0 = new System.Windows.Forms.Button();
      this.Button_Origin_0 = new System.Windows.Forms.Button();
      this.Button_Return0_0 = new System.Windows.Forms.Button();
      this.GroupBox_Axis_1 = new System.Windows.Forms.GroupBox();
      this.groupBox2 = new System.Windows.Forms.GroupBox();
      this.Button_RightFF_1 = new System.Windows.Forms.Button();
      this.Button_LeftF_1 = new System.Windows.Forms.Button();
      this.Button_RightF_1 = new System.Windows.Forms.Button();
      this.Button_LeftFF_1 = new System.Windows.Forms.Button();
      this.groupBox3 = new System.Windows.Forms.GroupBox();
      this.Button_Right_1 = new System.Windows.Forms.Button();
      this.TextBox_Move_1 = new System.Windows.Forms.TextBox();
      this.Button_Left_1 = new System.Windows.Forms.Button();
      this.Label_MoveUnit_1 = new System.Windows.Forms.Label();
      this.Button_Set0_1 = new System.Windows.Forms.Button();
      this.Button_Return0_1 = new System.Windows.Forms.Button();
      this.Button_Origin_1 = new System.Windows.Forms.Button();
      this.Button_Stop_1 = new System.Windows.Forms.Button();
      this.groupBox4 = new System.Windows.Forms.GroupBox();
      this.Label_Position_1 = new System.Windows.Forms.Label();
      this.Label_PosiUnit_1 = new System.Windows.Forms.Label();
      this.groupBox5 = new System.Windows.Forms.GroupBox();
      this.Label_Speed_1 = new System.Windows.Forms.TextBox();
      this.Button_Speed_1 = new System.Windows.Forms.Button();
      this.Label_SpeedUnit_1 = new System.Windows.Forms.Label();
      this.EndCmd = new System.Windows.Forms.Button();
      this.label1 = new System.Windows.Forms.Label();
      this.GroupBox_Axis_0.SuspendLayout();
      this.GroupBox_Move2_0.SuspendLayout();
      this.GroupBox_Move1_0.SuspendLayout();
      this.GroupBox_Position_0.SuspendLayout();
      this.GroupBox_Speed_0.SuspendLayout();
      this.GroupBox_Axis_1.SuspendLayout();
      this.groupBox2.SuspendLayout();
      this.groupBox3.SuspendLayout();
      this.groupBox4.SuspendLayout();
      this.groupBox5.SuspendLayout();
      this.SuspendLayout();
      // 
      // GroupBox_Axis_0
      // 
      this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Move2_0);
      this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Move1_0);
      this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Position_0);
      this.GroupBox_Axis_0.Controls.Add(this.GroupBox_Speed_0);
      this.GroupBox_Axis_0.Controls.Add(this.Button_Set0_0);
      this.GroupBox_Axis_0.Controls.Add(this.Button_Stop_0);
      this.GroupBox_Axis_0.Controls.Add(this.Button_Origin_0);
      this.GroupBox_Axis_0.Controls.Add(this.Button_Return0_0);
      this.GroupBox_Axis_0.Font = new System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.GroupBox_Axis_0.Location = new System.Drawing.Point(11, 11);
      this.GroupBox_Axis_0.Name = "GroupBox_Axis_0";
      this.GroupBox_Axis_0.Size = new System.Drawing.Size(884, 139);
      this.GroupBox_Axis_0.TabIndex = 2;
      this.GroupBox_Axis_0.TabStop = false;
      this.GroupBox_Axis_0.Text = "Axis 1";
      // 
      // GroupBox_Move2_0
      // 
      this.GroupBox_Move2_0.Controls.Add(this.Button_RightFF_0);
      this.GroupBox_Move2_0.Controls.Add(this.Button_LeftF_0);
      this.GroupBox_Move2_0.Controls.Add(this.Button_RightF_0);
      this.GroupBox_Move2_0.Controls.Add(this.Button_LeftFF_0);
      this.GroupBox_Move2_0.Location = new System.Drawing.Point(680, 24);
      this.GroupBox_Move2_0.Name = "GroupBox_Move2_0";
      this.GroupBox_Move2_0.Size = new System.Drawing.Size(188, 64);
      this.GroupBox_Move2_0.TabIndex = 31;
      this.GroupBox_Move2_0.TabStop = false;
      this.GroupBox_Move2_0.Text = "Manual movement";
      // 
      // Button_RightFF_0
      // 
      this.Button_RightFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_RightFF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_RightFF_0.Image")));
      this.Button_RightFF_0.Location = new System.Drawing.Point(131, 23);
      this.Button_RightFF_0.Name = "Button_RightFF_0";
      this.Button_RightFF_0.Size = new System.Drawing.Size(38, 30);
      this.Button_RightFF_0.TabIndex = 34;
      this.Button_RightFF_0.UseVisualStyleBackColor = true;
      this.Button_RightFF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_0_MouseDown);
      this.Button_RightFF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_0_MouseUp);
      // 
      // Button_LeftF_0
      // 
      this.Button_LeftF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_LeftF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_LeftF_0.Image")));
      this.Button_LeftF_0.Location = new System.Drawing.Point(55, 23);
      this.Button_LeftF_0.Name = "Button_LeftF_0";
      this.Button_LeftF_0.Size = new System.Drawing.Size(38, 30);
      this.Button_LeftF_0.TabIndex = 33;
      this.Button_LeftF_0.UseVisualStyleBackColor = true;
      this.Button_LeftF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_0_MouseDown);
      this.Button_LeftF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_0_MouseUp);
      // 
      // Button_RightF_0
      // 
      this.Button_RightF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_RightF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_RightF_0.Image")));
      this.Button_RightF_0.Location = new System.Drawing.Point(93, 23);
      this.Button_RightF_0.Name = "Button_RightF_0";
      this.Button_RightF_0.Size = new System.Drawing.Size(38, 30);
      this.Button_RightF_0.TabIndex = 32;
      this.Button_RightF_0.UseVisualStyleBackColor = true;
      this.Button_RightF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_0_MouseDown);
      this.Button_RightF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_0_MouseUp);
      // 
      // Button_LeftFF_0
      // 
      this.Button_LeftFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_LeftFF_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_LeftFF_0.Image")));
      this.Button_LeftFF_0.Location = new System.Drawing.Point(17, 23);
      this.Button_LeftFF_0.Name = "Button_LeftFF_0";
      this.Button_LeftFF_0.Size = new System.Drawing.Size(38, 30);
      this.Button_LeftFF_0.TabIndex = 30;
      this.Button_LeftFF_0.UseVisualStyleBackColor = true;
      this.Button_LeftFF_0.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_0_MouseDown);
      this.Button_LeftFF_0.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_0_MouseUp);
      // 
      // GroupBox_Move1_0
      // 
      this.GroupBox_Move1_0.Controls.Add(this.Button_Right_0);
      this.GroupBox_Move1_0.Controls.Add(this.TextBox_Move_0);
      this.GroupBox_Move1_0.Controls.Add(this.Button_Left_0);
      this.GroupBox_Move1_0.Controls.Add(this.Label_MoveUnit_0);
      this.GroupBox_Move1_0.Location = new System.Drawing.Point(447, 24);
      this.GroupBox_Move1_0.Name = "GroupBox_Move1_0";
      this.GroupBox_Move1_0.Size = new System.Drawing.Size(227, 64);
      this.GroupBox_Move1_0.TabIndex = 30;
      this.GroupBox_Move1_0.TabStop = false;
      this.GroupBox_Move1_0.Text = "Move the specified amount";
      // 
      // Button_Right_0
      // 
      this.Button_Right_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Right_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Right_0.Image")));
      this.Button_Right_0.Location = new System.Drawing.Point(192, 23);
      this.Button_Right_0.Name = "Button_Right_0";
      this.Button_Right_0.Size = new System.Drawing.Size(28, 30);
      this.Button_Right_0.TabIndex = 32;
      this.Button_Right_0.UseVisualStyleBackColor = true;
      this.Button_Right_0.Click += new System.EventHandler(this.Button_Right_0_Click);
      // 
      // TextBox_Move_0
      // 
      this.TextBox_Move_0.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.TextBox_Move_0.Location = new System.Drawing.Point(33, 27);
      this.TextBox_Move_0.Name = "TextBox_Move_0";
      this.TextBox_Move_0.Size = new System.Drawing.Size(130, 29);
      this.TextBox_Move_0.TabIndex = 31;
      this.TextBox_Move_0.Text = "100";
      this.TextBox_Move_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
      this.TextBox_Move_0.Validating += new System.ComponentModel.CancelEventHandler(this.TextBox_Move_0_Validating);
      // 
      // Button_Left_0
      // 
      this.Button_Left_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Left_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Left_0.Image")));
      this.Button_Left_0.Location = new System.Drawing.Point(2, 23);
      this.Button_Left_0.Name = "Button_Left_0";
      this.Button_Left_0.Size = new System.Drawing.Size(28, 30);
      this.Button_Left_0.TabIndex = 30;
      this.Button_Left_0.UseVisualStyleBackColor = true;
      this.Button_Left_0.Click += new System.EventHandler(this.Button_Left_0_Click);
      // 
      // Label_MoveUnit_0
      // 
      this.Label_MoveUnit_0.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_MoveUnit_0.Location = new System.Drawing.Point(166, 35);
      this.Label_MoveUnit_0.Name = "Label_MoveUnit_0";
      this.Label_MoveUnit_0.Size = new System.Drawing.Size(42, 21);
      this.Label_MoveUnit_0.TabIndex = 23;
      this.Label_MoveUnit_0.Text = "mm";
      // 
      // GroupBox_Position_0
      // 
      this.GroupBox_Position_0.Controls.Add(this.Label_Position_0);
      this.GroupBox_Position_0.Controls.Add(this.Label_PosiUnit_0);
      this.GroupBox_Position_0.Location = new System.Drawing.Point(239, 24);
      this.GroupBox_Position_0.Name = "GroupBox_Position_0";
      this.GroupBox_Position_0.Size = new System.Drawing.Size(201, 64);
      this.GroupBox_Position_0.TabIndex = 1;
      this.GroupBox_Position_0.TabStop = false;
      this.GroupBox_Position_0.Text = "Current position";
      // 
      // Label_Position_0
      // 
      this.Label_Position_0.BackColor = System.Drawing.Color.Gainsboro;
      this.Label_Position_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      this.Label_Position_0.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_Position_0.Location = new System.Drawing.Point(7, 25);
      this.Label_Position_0.Name = "Label_Position_0";
      this.Label_Position_0.Size = new System.Drawing.Size(152, 29);
      this.Label_Position_0.TabIndex = 24;
      this.Label_Position_0.Text = "100";
      this.Label_Position_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      // 
      // Label_PosiUnit_0
      // 
      this.Label_PosiUnit_0.Location = new System.Drawing.Point(160, 31);
      this.Label_PosiUnit_0.Name = "Label_PosiUnit_0";
      this.Label_PosiUnit_0.Size = new System.Drawing.Size(35, 26);
      this.Label_PosiUnit_0.TabIndex = 23;
      this.Label_PosiUnit_0.Text = "mm";
      // 
      // GroupBox_Speed_0
      // 
      this.GroupBox_Speed_0.Controls.Add(this.Label_Speed_0);
      this.GroupBox_Speed_0.Controls.Add(this.Button_Speed_0);
      this.GroupBox_Speed_0.Controls.Add(this.Label_SpeedUnit_0);
      this.GroupBox_Speed_0.Location = new System.Drawing.Point(4, 24);
      this.GroupBox_Speed_0.Name = "GroupBox_Speed_0";
      this.GroupBox_Speed_0.Size = new System.Drawing.Size(229, 64);
      this.GroupBox_Speed_0.TabIndex = 0;
      this.GroupBox_Speed_0.TabStop = false;
      this.GroupBox_Speed_0.Text = "Speed";
      // 
      // Label_Speed_0
      // 
      this.Label_Speed_0.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_Speed_0.Location = new System.Drawing.Point(5, 27);
      this.Label_Speed_0.Name = "Label_Speed_0";
      this.Label_Speed_0.Size = new System.Drawing.Size(125, 29);
      this.Label_Speed_0.TabIndex = 10;
      this.Label_Speed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
      this.Label_Speed_0.Validating += new System.ComponentModel.CancelEventHandler(this.Label_Speed_0_Validating);
      // 
      // Button_Speed_0
      // 
      this.Button_Speed_0.Location = new System.Drawing.Point(164, 24);
      this.Button_Speed_0.Name = "Button_Speed_0";
      this.Button_Speed_0.Size = new System.Drawing.Size(59, 30);
      this.Button_Speed_0.TabIndex = 25;
      this.Button_Speed_0.Text = "Set";
      this.Button_Speed_0.UseVisualStyleBackColor = true;
      this.Button_Speed_0.Click += new System.EventHandler(this.Button_Speed_0_Click);
      // 
      // Label_SpeedUnit_0
      // 
      this.Label_SpeedUnit_0.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_SpeedUnit_0.Location = new System.Drawing.Point(127, 30);
      this.Label_SpeedUnit_0.Name = "Label_SpeedUnit_0";
      this.Label_SpeedUnit_0.Size = new System.Drawing.Size(44, 26);
      this.Label_SpeedUnit_0.TabIndex = 23;
      this.Label_SpeedUnit_0.Text = "mm/s";
      // 
      // Button_Set0_0
      // 
      this.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Set0_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Set0_0.Image")));
      this.Button_Set0_0.Location = new System.Drawing.Point(805, 93);
      this.Button_Set0_0.Name = "Button_Set0_0";
      this.Button_Set0_0.Size = new System.Drawing.Size(32, 34);
      this.Button_Set0_0.TabIndex = 29;
      this.Button_Set0_0.UseVisualStyleBackColor = true;
      this.Button_Set0_0.Click += new System.EventHandler(this.Button_Set0_0_Click);
      // 
      // Button_Stop_0
      // 
      this.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Stop_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Stop_0.Image")));
      this.Button_Stop_0.Location = new System.Drawing.Point(709, 93);
      this.Button_Stop_0.Name = "Button_Stop_0";
      this.Button_Stop_0.Size = new System.Drawing.Size(32, 34);
      this.Button_Stop_0.TabIndex = 26;
      this.Button_Stop_0.UseVisualStyleBackColor = true;
      this.Button_Stop_0.Click += new System.EventHandler(this.Button_Stop_0_Click);
      // 
      // Button_Origin_0
      // 
      this.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Origin_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Origin_0.Image")));
      this.Button_Origin_0.Location = new System.Drawing.Point(741, 93);
      this.Button_Origin_0.Name = "Button_Origin_0";
      this.Button_Origin_0.Size = new System.Drawing.Size(32, 34);
      this.Button_Origin_0.TabIndex = 27;
      this.Button_Origin_0.UseVisualStyleBackColor = true;
      this.Button_Origin_0.Click += new System.EventHandler(this.Button_Origin_0_Click);
      // 
      // Button_Return0_0
      // 
      this.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Return0_0.Image = ((System.Drawing.Image)(resources.GetObject("Button_Return0_0.Image")));
      this.Button_Return0_0.Location = new System.Drawing.Point(773, 93);
      this.Button_Return0_0.Name = "Button_Return0_0";
      this.Button_Return0_0.Size = new System.Drawing.Size(32, 34);
      this.Button_Return0_0.TabIndex = 28;
      this.Button_Return0_0.UseVisualStyleBackColor = true;
      this.Button_Return0_0.Click += new System.EventHandler(this.Button_Return0_0_Click);
      // 
      // GroupBox_Axis_1
      // 
      this.GroupBox_Axis_1.Controls.Add(this.groupBox2);
      this.GroupBox_Axis_1.Controls.Add(this.groupBox3);
      this.GroupBox_Axis_1.Controls.Add(this.Button_Set0_1);
      this.GroupBox_Axis_1.Controls.Add(this.Button_Return0_1);
      this.GroupBox_Axis_1.Controls.Add(this.Button_Origin_1);
      this.GroupBox_Axis_1.Controls.Add(this.Button_Stop_1);
      this.GroupBox_Axis_1.Controls.Add(this.groupBox4);
      this.GroupBox_Axis_1.Controls.Add(this.groupBox5);
      this.GroupBox_Axis_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.GroupBox_Axis_1.Location = new System.Drawing.Point(11, 156);
      this.GroupBox_Axis_1.Name = "GroupBox_Axis_1";
      this.GroupBox_Axis_1.Size = new System.Drawing.Size(884, 146);
      this.GroupBox_Axis_1.TabIndex = 9;
      this.GroupBox_Axis_1.TabStop = false;
      this.GroupBox_Axis_1.Text = "Axis 2";
      // 
      // groupBox2
      // 
      this.groupBox2.Controls.Add(this.Button_RightFF_1);
      this.groupBox2.Controls.Add(this.Button_LeftF_1);
      this.groupBox2.Controls.Add(this.Button_RightF_1);
      this.groupBox2.Controls.Add(this.Button_LeftFF_1);
      this.groupBox2.Location = new System.Drawing.Point(680, 21);
      this.groupBox2.Name = "groupBox2";
      this.groupBox2.Size = new System.Drawing.Size(188, 64);
      this.groupBox2.TabIndex = 31;
      this.groupBox2.TabStop = false;
      this.groupBox2.Text = "Manual movement";
      // 
      // Button_RightFF_1
      // 
      this.Button_RightFF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_RightFF_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_RightFF_1.Image")));
      this.Button_RightFF_1.Location = new System.Drawing.Point(125, 24);
      this.Button_RightFF_1.Name = "Button_RightFF_1";
      this.Button_RightFF_1.Size = new System.Drawing.Size(38, 30);
      this.Button_RightFF_1.TabIndex = 34;
      this.Button_RightFF_1.UseVisualStyleBackColor = true;
      this.Button_RightFF_1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_1_MouseDown);
      this.Button_RightFF_1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_RightFF_1_MouseUp);
      // 
      // Button_LeftF_1
      // 
      this.Button_LeftF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_LeftF_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_LeftF_1.Image")));
      this.Button_LeftF_1.Location = new System.Drawing.Point(53, 24);
      this.Button_LeftF_1.Name = "Button_LeftF_1";
      this.Button_LeftF_1.Size = new System.Drawing.Size(38, 30);
      this.Button_LeftF_1.TabIndex = 33;
      this.Button_LeftF_1.UseVisualStyleBackColor = true;
      this.Button_LeftF_1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_1_MouseDown);
      this.Button_LeftF_1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_LeftF_1_MouseUp);
      // 
      // Button_RightF_1
      // 
      this.Button_RightF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_RightF_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_RightF_1.Image")));
      this.Button_RightF_1.Location = new System.Drawing.Point(89, 24);
      this.Button_RightF_1.Name = "Button_RightF_1";
      this.Button_RightF_1.Size = new System.Drawing.Size(38, 30);
      this.Button_RightF_1.TabIndex = 32;
      this.Button_RightF_1.UseVisualStyleBackColor = true;
      this.Button_RightF_1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_1_MouseDown);
      this.Button_RightF_1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_RightF_1_MouseUp);
      // 
      // Button_LeftFF_1
      // 
      this.Button_LeftFF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_LeftFF_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_LeftFF_1.Image")));
      this.Button_LeftFF_1.Location = new System.Drawing.Point(17, 24);
      this.Button_LeftFF_1.Name = "Button_LeftFF_1";
      this.Button_LeftFF_1.Size = new System.Drawing.Size(38, 30);
      this.Button_LeftFF_1.TabIndex = 30;
      this.Button_LeftFF_1.UseVisualStyleBackColor = true;
      this.Button_LeftFF_1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_1_MouseDown);
      this.Button_LeftFF_1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Button_LeftFF_1_MouseUp);
      // 
      // groupBox3
      // 
      this.groupBox3.Controls.Add(this.Button_Right_1);
      this.groupBox3.Controls.Add(this.TextBox_Move_1);
      this.groupBox3.Controls.Add(this.Button_Left_1);
      this.groupBox3.Controls.Add(this.Label_MoveUnit_1);
      this.groupBox3.Location = new System.Drawing.Point(447, 21);
      this.groupBox3.Name = "groupBox3";
      this.groupBox3.Size = new System.Drawing.Size(227, 64);
      this.groupBox3.TabIndex = 30;
      this.groupBox3.TabStop = false;
      this.groupBox3.Text = "Move the specified amount";
      // 
      // Button_Right_1
      // 
      this.Button_Right_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Right_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_Right_1.Image")));
      this.Button_Right_1.Location = new System.Drawing.Point(192, 24);
      this.Button_Right_1.Name = "Button_Right_1";
      this.Button_Right_1.Size = new System.Drawing.Size(28, 30);
      this.Button_Right_1.TabIndex = 32;
      this.Button_Right_1.UseVisualStyleBackColor = true;
      this.Button_Right_1.Click += new System.EventHandler(this.Button_Right_1_Click);
      // 
      // TextBox_Move_1
      // 
      this.TextBox_Move_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.TextBox_Move_1.Location = new System.Drawing.Point(33, 28);
      this.TextBox_Move_1.Name = "TextBox_Move_1";
      this.TextBox_Move_1.Size = new System.Drawing.Size(130, 29);
      this.TextBox_Move_1.TabIndex = 31;
      this.TextBox_Move_1.Text = "100";
      this.TextBox_Move_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
      this.TextBox_Move_1.Validating += new System.ComponentModel.CancelEventHandler(this.TextBox_Move_1_Validating);
      // 
      // Button_Left_1
      // 
      this.Button_Left_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Left_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_Left_1.Image")));
      this.Button_Left_1.Location = new System.Drawing.Point(2, 24);
      this.Button_Left_1.Name = "Button_Left_1";
      this.Button_Left_1.Size = new System.Drawing.Size(28, 30);
      this.Button_Left_1.TabIndex = 30;
      this.Button_Left_1.UseVisualStyleBackColor = true;
      this.Button_Left_1.Click += new System.EventHandler(this.Button_Left_1_Click);
      // 
      // Label_MoveUnit_1
      // 
      this.Label_MoveUnit_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_MoveUnit_1.Location = new System.Drawing.Point(166, 39);
      this.Label_MoveUnit_1.Name = "Label_MoveUnit_1";
      this.Label_MoveUnit_1.Size = new System.Drawing.Size(42, 21);
      this.Label_MoveUnit_1.TabIndex = 23;
      this.Label_MoveUnit_1.Text = "mm";
      // 
      // Button_Set0_1
      // 
      this.Button_Set0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Set0_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_Set0_1.Image")));
      this.Button_Set0_1.Location = new System.Drawing.Point(805, 90);
      this.Button_Set0_1.Name = "Button_Set0_1";
      this.Button_Set0_1.Size = new System.Drawing.Size(32, 35);
      this.Button_Set0_1.TabIndex = 29;
      this.Button_Set0_1.UseVisualStyleBackColor = true;
      this.Button_Set0_1.Click += new System.EventHandler(this.Button_Set0_1_Click);
      // 
      // Button_Return0_1
      // 
      this.Button_Return0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Return0_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_Return0_1.Image")));
      this.Button_Return0_1.Location = new System.Drawing.Point(773, 90);
      this.Button_Return0_1.Name = "Button_Return0_1";
      this.Button_Return0_1.Size = new System.Drawing.Size(32, 35);
      this.Button_Return0_1.TabIndex = 28;
      this.Button_Return0_1.UseVisualStyleBackColor = true;
      this.Button_Return0_1.Click += new System.EventHandler(this.Button_Return0_1_Click);
      // 
      // Button_Origin_1
      // 
      this.Button_Origin_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Origin_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_Origin_1.Image")));
      this.Button_Origin_1.Location = new System.Drawing.Point(741, 90);
      this.Button_Origin_1.Name = "Button_Origin_1";
      this.Button_Origin_1.Size = new System.Drawing.Size(32, 35);
      this.Button_Origin_1.TabIndex = 27;
      this.Button_Origin_1.UseVisualStyleBackColor = true;
      this.Button_Origin_1.Click += new System.EventHandler(this.Button_Origin_1_Click);
      // 
      // Button_Stop_1
      // 
      this.Button_Stop_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
      this.Button_Stop_1.Image = ((System.Drawing.Image)(resources.GetObject("Button_Stop_1.Image")));
      this.Button_Stop_1.Location = new System.Drawing.Point(709, 90);
      this.Button_Stop_1.Name = "Button_Stop_1";
      this.Button_Stop_1.Size = new System.Drawing.Size(32, 35);
      this.Button_Stop_1.TabIndex = 26;
      this.Button_Stop_1.UseVisualStyleBackColor = true;
      this.Button_Stop_1.Click += new System.EventHandler(this.Button_Stop_1_Click);
      // 
      // groupBox4
      // 
      this.groupBox4.Controls.Add(this.Label_Position_1);
      this.groupBox4.Controls.Add(this.Label_PosiUnit_1);
      this.groupBox4.Location = new System.Drawing.Point(239, 21);
      this.groupBox4.Name = "groupBox4";
      this.groupBox4.Size = new System.Drawing.Size(201, 64);
      this.groupBox4.TabIndex = 1;
      this.groupBox4.TabStop = false;
      this.groupBox4.Text = "Current position";
      // 
      // Label_Position_1
      // 
      this.Label_Position_1.BackColor = System.Drawing.Color.Gainsboro;
      this.Label_Position_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      this.Label_Position_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_Position_1.Location = new System.Drawing.Point(7, 26);
      this.Label_Position_1.Name = "Label_Position_1";
      this.Label_Position_1.Size = new System.Drawing.Size(152, 29);
      this.Label_Position_1.TabIndex = 24;
      this.Label_Position_1.Text = "100";
      this.Label_Position_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      // 
      // Label_PosiUnit_1
      // 
      this.Label_PosiUnit_1.Location = new System.Drawing.Point(160, 32);
      this.Label_PosiUnit_1.Name = "Label_PosiUnit_1";
      this.Label_PosiUnit_1.Size = new System.Drawing.Size(35, 26);
      this.Label_PosiUnit_1.TabIndex = 23;
      this.Label_PosiUnit_1.Text = "mm";
      // 
      // groupBox5
      // 
      this.groupBox5.Controls.Add(this.Label_Speed_1);
      this.groupBox5.Controls.Add(this.Button_Speed_1);
      this.groupBox5.Controls.Add(this.Label_SpeedUnit_1);
      this.groupBox5.Location = new System.Drawing.Point(4, 21);
      this.groupBox5.Name = "groupBox5";
      this.groupBox5.Size = new System.Drawing.Size(229, 64);
      this.groupBox5.TabIndex = 0;
      this.groupBox5.TabStop = false;
      this.groupBox5.Text = "Speed";
      // 
      // Label_Speed_1
      // 
      this.Label_Speed_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_Speed_1.Location = new System.Drawing.Point(6, 28);
      this.Label_Speed_1.Name = "Label_Speed_1";
      this.Label_Speed_1.Size = new System.Drawing.Size(124, 29);
      this.Label_Speed_1.TabIndex = 26;
      this.Label_Speed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
      this.Label_Speed_1.Validating += new System.ComponentModel.CancelEventHandler(this.Label_Speed_1_Validating);
      // 
      // Button_Speed_1
      // 
      this.Button_Speed_1.Location = new System.Drawing.Point(164, 25);
      this.Button_Speed_1.Name = "Button_Speed_1";
      this.Button_Speed_1.Size = new System.Drawing.Size(59, 30);
      this.Button_Speed_1.TabIndex = 25;
      this.Button_Speed_1.Text = "Set";
      this.Button_Speed_1.UseVisualStyleBackColor = true;
      this.Button_Speed_1.Click += new System.EventHandler(this.Button_Speed_1_Click);
      // 
      // Label_SpeedUnit_1
      // 
      this.Label_SpeedUnit_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.Label_SpeedUnit_1.Location = new System.Drawing.Point(127, 34);
      this.Label_SpeedUnit_1.Name = "Label_SpeedUnit_1";
      this.Label_SpeedUnit_1.Size = new System.Drawing.Size(44, 26);
      this.Label_SpeedUnit_1.TabIndex = 23;
      this.Label_SpeedUnit_1.Text = "mm/s";
      // 
      // EndCmd
      // 
      this.EndCmd.BackColor = System.Drawing.SystemColors.Control;
      this.EndCmd.Cursor = System.Windows.Forms.Cursors.Default;
      this.EndCmd.ForeColor = System.Drawing.SystemColors.ControlText;
      this.EndCmd.Location = new System.Drawing.Point(820, 307);
      this.EndCmd.Name = "EndCmd";
      this.EndCmd.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.EndCmd.Size = new System.Drawing.Size(75, 35);
      this.EndCmd.TabIndex = 8;
      this.EndCmd.Text = "End";
      this.EndCmd.UseVisualStyleBackColor = false;
      this.EndCmd.Click += new System.EventHandler(this.EndCmd_Click);
      // 
      // label1
      // 
      this.label1.BackColor = System.Drawing.Color.Gainsboro;
      this.label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
      this.label1.Location = new System.Drawing.Point(62, 308);
      this.label1.Name = "label1";
      this.label1.Size = new System.Drawing.Size(690, 29);
      this.label1.TabIndex = 25;
      this.label1.Text = "100";
      this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      // 
      // FAxisCtl
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.AutoSize = true;
      this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
      this.ClientSize = new System.Drawing.Size(910, 345);
      this.Controls.Add(this.label1);
      this.Controls.Add(this.GroupBox_Axis_1);
      this.Controls.Add(this.EndCmd);
      this.Controls.Add(this.GroupBox_Axis_0);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
      this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
      this.MaximizeBox = false;
      this.Name = "FAxisCtl";
      this.Text = "Axis Control";
      this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FAxisCtl_FormClosing);
      this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FAxisCtl_FormClosed);
      this.Load += new System.EventHandler(this.FAxisCtl_Load);
      this.Shown += new System.EventHandler(this.FAxisCtl_Shown);
      this.GroupBox_Axis_0.ResumeLayout(false);
      this.GroupBox_Move2_0.ResumeLayout(false);
      this.GroupBox_Move1_0.ResumeLayout(false);
      this.GroupBox_Move1_0.PerformLayout();
      this.GroupBox_Position_0.ResumeLayout(false);
      this.GroupBox_Speed_0.ResumeLayout(false);
      this.GroupBox_Speed_0.PerformLayout();
      this.GroupBox_Axis_1.ResumeLayout(false);
      this.groupBox2.ResumeLayout(false);
      this.groupBox3.ResumeLayout(false);
      this.groupBox3.PerformLayout();
      this.groupBox4.ResumeLayout(false);
      this.groupBox5.ResumeLayout(false);
      this.groupBox5.PerformLayout();
      this.ResumeLayout(false);
    }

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
    public System.Windows.Forms.Label Label_Position_0;
    internal System.Windows.Forms.Label Label_PosiUnit_0;
    internal System.Windows.Forms.GroupBox GroupBox_Speed_0;
    internal System.Windows.Forms.Button Button_Speed_0;
    internal System.Windows.Forms.Label Label_SpeedUnit_0;
    public System.Windows.Forms.Button EndCmd;
    internal System.Windows.Forms.GroupBox GroupBox_Axis_1;
    internal System.Windows.Forms.GroupBox groupBox2;
    internal System.Windows.Forms.Button Button_RightFF_1;
    internal System.Windows.Forms.Button Button_LeftF_1;
    internal System.Windows.Forms.Button Button_RightF_1;
    internal System.Windows.Forms.Button Button_LeftFF_1;
    internal System.Windows.Forms.GroupBox groupBox3;
    internal System.Windows.Forms.Button Button_Right_1;
    internal System.Windows.Forms.TextBox TextBox_Move_1;
    internal System.Windows.Forms.Button Button_Left_1;
    internal System.Windows.Forms.Button Button_Set0_1;
    internal System.Windows.Forms.Button Button_Return0_1;
    internal System.Windows.Forms.Button Button_Origin_1;
    internal System.Windows.Forms.Button Button_Stop_1;
    internal System.Windows.Forms.GroupBox groupBox4;
    public System.Windows.Forms.Label Label_Position_1;
    internal System.Windows.Forms.Label Label_PosiUnit_1;
    internal System.Windows.Forms.GroupBox groupBox5;
    internal System.Windows.Forms.Button Button_Speed_1;
    internal System.Windows.Forms.Label Label_SpeedUnit_1;
    public System.Windows.Forms.TextBox Label_Speed_0;
    public System.Windows.Forms.TextBox Label_Speed_1;
    public System.Windows.Forms.Label label1;
    internal System.Windows.Forms.Label Label_MoveUnit_1;
  }
}
