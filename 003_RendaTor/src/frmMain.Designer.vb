Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.GroupBox_1 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_0 = New System.Windows.Forms.Label()
        Me.Label_Limit_0 = New System.Windows.Forms.Label()
        Me.TextBox_ID_0 = New System.Windows.Forms.TextBox()
        Me.Label_Device_0 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_0 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_0 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_0 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_0 = New System.Windows.Forms.Label()
        Me.Label_Speed_0 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_0 = New System.Windows.Forms.Label()
        Me.Label_Position_0 = New System.Windows.Forms.Label()
        Me.Label_CurPos_0 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_0 = New System.Windows.Forms.Label()
        Me.TextSpeed_R = New System.Windows.Forms.TextBox()
        Me.TextSpeed_S = New System.Windows.Forms.TextBox()
        Me.Label_Speed_R_0 = New System.Windows.Forms.Label()
        Me.Label_Speed_F_0 = New System.Windows.Forms.Label()
        Me.Label_Speed_S_0 = New System.Windows.Forms.Label()
        Me.Button_SpeedSet_0 = New System.Windows.Forms.Button()
        Me.TextSpeed_F = New System.Windows.Forms.TextBox()
        Me.Button_Set0_0 = New System.Windows.Forms.Button()
        Me.Button_Return0_0 = New System.Windows.Forms.Button()
        Me.Button_Origin_0 = New System.Windows.Forms.Button()
        Me.Button_Stop_0 = New System.Windows.Forms.Button()
        Me.GroupBox_3 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_2 = New System.Windows.Forms.Label()
        Me.Label_Limit_2 = New System.Windows.Forms.Label()
        Me.TextBox_ID_2 = New System.Windows.Forms.TextBox()
        Me.Label_Device_2 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_2 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_2 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_2 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_2 = New System.Windows.Forms.Label()
        Me.Label_Speed_2 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_2 = New System.Windows.Forms.Label()
        Me.Label_Position_2 = New System.Windows.Forms.Label()
        Me.Label_CurPos_2 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_2 = New System.Windows.Forms.Label()
        Me.GroupBox_2 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_1 = New System.Windows.Forms.Label()
        Me.Label_Limit_1 = New System.Windows.Forms.Label()
        Me.TextBox_ID_1 = New System.Windows.Forms.TextBox()
        Me.Label_Device_1 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_1 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_1 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_1 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_1 = New System.Windows.Forms.Label()
        Me.Label_Speed_1 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_1 = New System.Windows.Forms.Label()
        Me.Label_Position_1 = New System.Windows.Forms.Label()
        Me.Label_CurPos_1 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_1 = New System.Windows.Forms.Label()
        Me.GroupBox_4 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_3 = New System.Windows.Forms.Label()
        Me.Label_Limit_3 = New System.Windows.Forms.Label()
        Me.TextBox_ID_3 = New System.Windows.Forms.TextBox()
        Me.Label_Device_3 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_3 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_3 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_3 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_3 = New System.Windows.Forms.Label()
        Me.Label_Speed_3 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_3 = New System.Windows.Forms.Label()
        Me.Label_Position_3 = New System.Windows.Forms.Label()
        Me.Label_CurPos_3 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_3 = New System.Windows.Forms.Label()
        Me.GroupBox_5 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_4 = New System.Windows.Forms.Label()
        Me.Label_Limit_4 = New System.Windows.Forms.Label()
        Me.TextBox_ID_4 = New System.Windows.Forms.TextBox()
        Me.Label_Device_4 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_4 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_4 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_4 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_4 = New System.Windows.Forms.Label()
        Me.Label_Speed_4 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_4 = New System.Windows.Forms.Label()
        Me.Label_Position_4 = New System.Windows.Forms.Label()
        Me.Label_CurPos_4 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_4 = New System.Windows.Forms.Label()
        Me.GroupBox_6 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_5 = New System.Windows.Forms.Label()
        Me.Label_Limit_5 = New System.Windows.Forms.Label()
        Me.TextBox_ID_5 = New System.Windows.Forms.TextBox()
        Me.Label_Device_5 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_5 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_5 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_5 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_5 = New System.Windows.Forms.Label()
        Me.Label_Speed_5 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_5 = New System.Windows.Forms.Label()
        Me.Label_Position_5 = New System.Windows.Forms.Label()
        Me.Label_CurPos_5 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_5 = New System.Windows.Forms.Label()
        Me.GroupBox_7 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_6 = New System.Windows.Forms.Label()
        Me.Label_Limit_6 = New System.Windows.Forms.Label()
        Me.TextBox_ID_6 = New System.Windows.Forms.TextBox()
        Me.Label_Device_6 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_6 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_6 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_6 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_6 = New System.Windows.Forms.Label()
        Me.Label_Speed_6 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_6 = New System.Windows.Forms.Label()
        Me.Label_Position_6 = New System.Windows.Forms.Label()
        Me.Label_CurPos_6 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_6 = New System.Windows.Forms.Label()
        Me.GroupBox_8 = New System.Windows.Forms.GroupBox()
        Me.Label_FreeHold_7 = New System.Windows.Forms.Label()
        Me.Label_Limit_7 = New System.Windows.Forms.Label()
        Me.TextBox_ID_7 = New System.Windows.Forms.TextBox()
        Me.Label_Device_7 = New System.Windows.Forms.Label()
        Me.CheckBoxEnable_7 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_7 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_7 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_7 = New System.Windows.Forms.Label()
        Me.Label_Speed_7 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_7 = New System.Windows.Forms.Label()
        Me.Label_Position_7 = New System.Windows.Forms.Label()
        Me.Label_CurPos_7 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_7 = New System.Windows.Forms.Label()
        Me.ButtonMoveR_2 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_1 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_1 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_2 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_15 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_15 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_05 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_05 = New System.Windows.Forms.Button()
        Me.RadioButton_Rel = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Abs = New System.Windows.Forms.RadioButton()
        Me.GroupBox_Mode = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Jog = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.GroupBox_Speed = New System.Windows.Forms.GroupBox()
        Me.Button_Right = New System.Windows.Forms.Button()
        Me.Button_Left = New System.Windows.Forms.Button()
        Me.GroupBox_Mov1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox_Mov2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox_Hold_0 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox_1.SuspendLayout()
        Me.GroupBox_3.SuspendLayout()
        Me.GroupBox_2.SuspendLayout()
        Me.GroupBox_4.SuspendLayout()
        Me.GroupBox_5.SuspendLayout()
        Me.GroupBox_6.SuspendLayout()
        Me.GroupBox_7.SuspendLayout()
        Me.GroupBox_8.SuspendLayout()
        Me.GroupBox_Mode.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_Speed.SuspendLayout()
        Me.GroupBox_Mov1.SuspendLayout()
        Me.GroupBox_Mov2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_1
        '
        Me.GroupBox_1.Controls.Add(Me.Label_FreeHold_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Limit_0)
        Me.GroupBox_1.Controls.Add(Me.TextBox_ID_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Device_0)
        Me.GroupBox_1.Controls.Add(Me.CheckBoxEnable_0)
        Me.GroupBox_1.Controls.Add(Me.Label_PosiUnit2_0)
        Me.GroupBox_1.Controls.Add(Me.TextBox_Dist_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Dist_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Speed_0)
        Me.GroupBox_1.Controls.Add(Me.Label_SpeedUnit_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Position_0)
        Me.GroupBox_1.Controls.Add(Me.Label_CurPos_0)
        Me.GroupBox_1.Controls.Add(Me.Label_PosiUnit_0)
        Me.GroupBox_1.Location = New System.Drawing.Point(2, 23)
        Me.GroupBox_1.Name = "GroupBox_1"
        Me.GroupBox_1.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_1.TabIndex = 216
        Me.GroupBox_1.TabStop = False
        Me.GroupBox_1.Text = "Axis1"
        '
        'Label_FreeHold_0
        '
        Me.Label_FreeHold_0.AutoSize = True
        Me.Label_FreeHold_0.Location = New System.Drawing.Point(198, 12)
        Me.Label_FreeHold_0.Name = "Label_FreeHold_0"
        Me.Label_FreeHold_0.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_0.TabIndex = 260
        Me.Label_FreeHold_0.Text = "----"
        '
        'Label_Limit_0
        '
        Me.Label_Limit_0.AutoSize = True
        Me.Label_Limit_0.Location = New System.Drawing.Point(90, 106)
        Me.Label_Limit_0.Name = "Label_Limit_0"
        Me.Label_Limit_0.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_0.TabIndex = 260
        Me.Label_Limit_0.Text = "Limit：--"
        '
        'TextBox_ID_0
        '
        Me.TextBox_ID_0.Enabled = False
        Me.TextBox_ID_0.Location = New System.Drawing.Point(137, 12)
        Me.TextBox_ID_0.MaxLength = 5
        Me.TextBox_ID_0.Name = "TextBox_ID_0"
        Me.TextBox_ID_0.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_0.TabIndex = 254
        Me.TextBox_ID_0.Text = "12345"
        Me.TextBox_ID_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_0
        '
        Me.Label_Device_0.Location = New System.Drawing.Point(77, 15)
        Me.Label_Device_0.Name = "Label_Device_0"
        Me.Label_Device_0.Size = New System.Drawing.Size(66, 16)
        Me.Label_Device_0.TabIndex = 228
        Me.Label_Device_0.Text = "Device:"
        '
        'CheckBoxEnable_0
        '
        Me.CheckBoxEnable_0.AutoSize = True
        Me.CheckBoxEnable_0.Location = New System.Drawing.Point(7, 14)
        Me.CheckBoxEnable_0.Name = "CheckBoxEnable_0"
        Me.CheckBoxEnable_0.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_0.TabIndex = 225
        Me.CheckBoxEnable_0.Text = "Enable"
        Me.CheckBoxEnable_0.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_0
        '
        Me.Label_PosiUnit2_0.Location = New System.Drawing.Point(174, 83)
        Me.Label_PosiUnit2_0.Name = "Label_PosiUnit2_0"
        Me.Label_PosiUnit2_0.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_0.TabIndex = 228
        Me.Label_PosiUnit2_0.Text = "pulse"
        '
        'TextBox_Dist_0
        '
        Me.TextBox_Dist_0.AcceptsReturn = True
        Me.TextBox_Dist_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_0.Location = New System.Drawing.Point(92, 80)
        Me.TextBox_Dist_0.MaxLength = 0
        Me.TextBox_Dist_0.Name = "TextBox_Dist_0"
        Me.TextBox_Dist_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_0.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_0.TabIndex = 226
        Me.TextBox_Dist_0.Text = "0"
        Me.TextBox_Dist_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_0
        '
        Me.Label_Dist_0.Location = New System.Drawing.Point(39, 83)
        Me.Label_Dist_0.Name = "Label_Dist_0"
        Me.Label_Dist_0.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_0.TabIndex = 227
        Me.Label_Dist_0.Text = "Distance:"
        '
        'Label_Speed_0
        '
        Me.Label_Speed_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_0.Location = New System.Drawing.Point(92, 34)
        Me.Label_Speed_0.Name = "Label_Speed_0"
        Me.Label_Speed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_0.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_0.TabIndex = 218
        Me.Label_Speed_0.Text = "S2000F20000R2000"
        Me.Label_Speed_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_0
        '
        Me.Label_SpeedUnit_0.Location = New System.Drawing.Point(52, 37)
        Me.Label_SpeedUnit_0.Name = "Label_SpeedUnit_0"
        Me.Label_SpeedUnit_0.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_0.TabIndex = 225
        Me.Label_SpeedUnit_0.Text = "Speed:"
        '
        'Label_Position_0
        '
        Me.Label_Position_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_0.Location = New System.Drawing.Point(92, 57)
        Me.Label_Position_0.Name = "Label_Position_0"
        Me.Label_Position_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_0.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_0.TabIndex = 88
        Me.Label_Position_0.Text = "0"
        Me.Label_Position_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_0
        '
        Me.Label_CurPos_0.Location = New System.Drawing.Point(5, 61)
        Me.Label_CurPos_0.Name = "Label_CurPos_0"
        Me.Label_CurPos_0.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_0.TabIndex = 225
        Me.Label_CurPos_0.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_0
        '
        Me.Label_PosiUnit_0.Location = New System.Drawing.Point(200, 61)
        Me.Label_PosiUnit_0.Name = "Label_PosiUnit_0"
        Me.Label_PosiUnit_0.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_0.TabIndex = 89
        Me.Label_PosiUnit_0.Text = "pulse"
        '
        'TextSpeed_R
        '
        Me.TextSpeed_R.AcceptsReturn = True
        Me.TextSpeed_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeed_R.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeed_R.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeed_R.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed_R.Location = New System.Drawing.Point(168, 25)
        Me.TextSpeed_R.MaxLength = 0
        Me.TextSpeed_R.Name = "TextSpeed_R"
        Me.TextSpeed_R.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeed_R.Size = New System.Drawing.Size(46, 20)
        Me.TextSpeed_R.TabIndex = 223
        Me.TextSpeed_R.Text = "200"
        Me.TextSpeed_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextSpeed_S
        '
        Me.TextSpeed_S.AcceptsReturn = True
        Me.TextSpeed_S.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeed_S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeed_S.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeed_S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed_S.Location = New System.Drawing.Point(26, 25)
        Me.TextSpeed_S.MaxLength = 0
        Me.TextSpeed_S.Name = "TextSpeed_S"
        Me.TextSpeed_S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeed_S.Size = New System.Drawing.Size(54, 20)
        Me.TextSpeed_S.TabIndex = 222
        Me.TextSpeed_S.Text = "2000"
        Me.TextSpeed_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Speed_R_0
        '
        Me.Label_Speed_R_0.AutoSize = True
        Me.Label_Speed_R_0.Location = New System.Drawing.Point(154, 29)
        Me.Label_Speed_R_0.Name = "Label_Speed_R_0"
        Me.Label_Speed_R_0.Size = New System.Drawing.Size(13, 12)
        Me.Label_Speed_R_0.TabIndex = 221
        Me.Label_Speed_R_0.Text = "R"
        '
        'Label_Speed_F_0
        '
        Me.Label_Speed_F_0.AutoSize = True
        Me.Label_Speed_F_0.Location = New System.Drawing.Point(84, 29)
        Me.Label_Speed_F_0.Name = "Label_Speed_F_0"
        Me.Label_Speed_F_0.Size = New System.Drawing.Size(12, 12)
        Me.Label_Speed_F_0.TabIndex = 220
        Me.Label_Speed_F_0.Text = "F"
        '
        'Label_Speed_S_0
        '
        Me.Label_Speed_S_0.AutoSize = True
        Me.Label_Speed_S_0.Location = New System.Drawing.Point(14, 29)
        Me.Label_Speed_S_0.Name = "Label_Speed_S_0"
        Me.Label_Speed_S_0.Size = New System.Drawing.Size(12, 12)
        Me.Label_Speed_S_0.TabIndex = 219
        Me.Label_Speed_S_0.Text = "S"
        '
        'Button_SpeedSet_0
        '
        Me.Button_SpeedSet_0.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SpeedSet_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SpeedSet_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_SpeedSet_0.Location = New System.Drawing.Point(229, 18)
        Me.Button_SpeedSet_0.Name = "Button_SpeedSet_0"
        Me.Button_SpeedSet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_SpeedSet_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_SpeedSet_0.TabIndex = 217
        Me.Button_SpeedSet_0.Text = "Set"
        Me.Button_SpeedSet_0.UseVisualStyleBackColor = False
        '
        'TextSpeed_F
        '
        Me.TextSpeed_F.AcceptsReturn = True
        Me.TextSpeed_F.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeed_F.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeed_F.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeed_F.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed_F.Location = New System.Drawing.Point(96, 25)
        Me.TextSpeed_F.MaxLength = 0
        Me.TextSpeed_F.Name = "TextSpeed_F"
        Me.TextSpeed_F.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeed_F.Size = New System.Drawing.Size(54, 20)
        Me.TextSpeed_F.TabIndex = 217
        Me.TextSpeed_F.Text = "20000"
        Me.TextSpeed_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Set0_0
        '
        Me.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_0.Image = CType(resources.GetObject("Button_Set0_0.Image"), System.Drawing.Image)
        Me.Button_Set0_0.Location = New System.Drawing.Point(139, 369)
        Me.Button_Set0_0.Name = "Button_Set0_0"
        Me.Button_Set0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_0.TabIndex = 93
        Me.Button_Set0_0.UseVisualStyleBackColor = True
        '
        'Button_Return0_0
        '
        Me.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_0.Image = CType(resources.GetObject("Button_Return0_0.Image"), System.Drawing.Image)
        Me.Button_Return0_0.Location = New System.Drawing.Point(103, 369)
        Me.Button_Return0_0.Name = "Button_Return0_0"
        Me.Button_Return0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_0.TabIndex = 92
        Me.Button_Return0_0.UseVisualStyleBackColor = True
        '
        'Button_Origin_0
        '
        Me.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_0.Image = CType(resources.GetObject("Button_Origin_0.Image"), System.Drawing.Image)
        Me.Button_Origin_0.Location = New System.Drawing.Point(67, 369)
        Me.Button_Origin_0.Name = "Button_Origin_0"
        Me.Button_Origin_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_0.TabIndex = 91
        Me.Button_Origin_0.UseVisualStyleBackColor = True
        '
        'Button_Stop_0
        '
        Me.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_0.Image = CType(resources.GetObject("Button_Stop_0.Image"), System.Drawing.Image)
        Me.Button_Stop_0.Location = New System.Drawing.Point(31, 369)
        Me.Button_Stop_0.Name = "Button_Stop_0"
        Me.Button_Stop_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_0.TabIndex = 90
        Me.Button_Stop_0.UseVisualStyleBackColor = True
        '
        'GroupBox_3
        '
        Me.GroupBox_3.Controls.Add(Me.Label_FreeHold_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Limit_2)
        Me.GroupBox_3.Controls.Add(Me.TextBox_ID_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Device_2)
        Me.GroupBox_3.Controls.Add(Me.CheckBoxEnable_2)
        Me.GroupBox_3.Controls.Add(Me.Label_PosiUnit2_2)
        Me.GroupBox_3.Controls.Add(Me.TextBox_Dist_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Dist_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Speed_2)
        Me.GroupBox_3.Controls.Add(Me.Label_SpeedUnit_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Position_2)
        Me.GroupBox_3.Controls.Add(Me.Label_CurPos_2)
        Me.GroupBox_3.Controls.Add(Me.Label_PosiUnit_2)
        Me.GroupBox_3.Location = New System.Drawing.Point(490, 23)
        Me.GroupBox_3.Name = "GroupBox_3"
        Me.GroupBox_3.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_3.TabIndex = 225
        Me.GroupBox_3.TabStop = False
        Me.GroupBox_3.Text = "Axis3"
        '
        'Label_FreeHold_2
        '
        Me.Label_FreeHold_2.AutoSize = True
        Me.Label_FreeHold_2.Location = New System.Drawing.Point(200, 12)
        Me.Label_FreeHold_2.Name = "Label_FreeHold_2"
        Me.Label_FreeHold_2.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_2.TabIndex = 262
        Me.Label_FreeHold_2.Text = "----"
        '
        'Label_Limit_2
        '
        Me.Label_Limit_2.AutoSize = True
        Me.Label_Limit_2.Location = New System.Drawing.Point(92, 106)
        Me.Label_Limit_2.Name = "Label_Limit_2"
        Me.Label_Limit_2.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_2.TabIndex = 261
        Me.Label_Limit_2.Text = "Limit：--"
        '
        'TextBox_ID_2
        '
        Me.TextBox_ID_2.Enabled = False
        Me.TextBox_ID_2.Location = New System.Drawing.Point(141, 10)
        Me.TextBox_ID_2.MaxLength = 5
        Me.TextBox_ID_2.Name = "TextBox_ID_2"
        Me.TextBox_ID_2.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_2.TabIndex = 256
        Me.TextBox_ID_2.Text = "12345"
        Me.TextBox_ID_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_2
        '
        Me.Label_Device_2.Location = New System.Drawing.Point(82, 15)
        Me.Label_Device_2.Name = "Label_Device_2"
        Me.Label_Device_2.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_2.TabIndex = 228
        Me.Label_Device_2.Text = "Device:"
        '
        'CheckBoxEnable_2
        '
        Me.CheckBoxEnable_2.AutoSize = True
        Me.CheckBoxEnable_2.Location = New System.Drawing.Point(7, 14)
        Me.CheckBoxEnable_2.Name = "CheckBoxEnable_2"
        Me.CheckBoxEnable_2.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_2.TabIndex = 225
        Me.CheckBoxEnable_2.Text = "Enable"
        Me.CheckBoxEnable_2.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_2
        '
        Me.Label_PosiUnit2_2.Location = New System.Drawing.Point(176, 82)
        Me.Label_PosiUnit2_2.Name = "Label_PosiUnit2_2"
        Me.Label_PosiUnit2_2.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_2.TabIndex = 228
        Me.Label_PosiUnit2_2.Text = "pulse"
        '
        'TextBox_Dist_2
        '
        Me.TextBox_Dist_2.AcceptsReturn = True
        Me.TextBox_Dist_2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_2.Location = New System.Drawing.Point(94, 79)
        Me.TextBox_Dist_2.MaxLength = 0
        Me.TextBox_Dist_2.Name = "TextBox_Dist_2"
        Me.TextBox_Dist_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_2.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_2.TabIndex = 226
        Me.TextBox_Dist_2.Text = "0"
        Me.TextBox_Dist_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_2
        '
        Me.Label_Dist_2.Location = New System.Drawing.Point(41, 82)
        Me.Label_Dist_2.Name = "Label_Dist_2"
        Me.Label_Dist_2.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_2.TabIndex = 227
        Me.Label_Dist_2.Text = "Distance:"
        '
        'Label_Speed_2
        '
        Me.Label_Speed_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_2.Location = New System.Drawing.Point(94, 33)
        Me.Label_Speed_2.Name = "Label_Speed_2"
        Me.Label_Speed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_2.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_2.TabIndex = 218
        Me.Label_Speed_2.Text = "S2000F200000R2000"
        Me.Label_Speed_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_2
        '
        Me.Label_SpeedUnit_2.Location = New System.Drawing.Point(54, 36)
        Me.Label_SpeedUnit_2.Name = "Label_SpeedUnit_2"
        Me.Label_SpeedUnit_2.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_2.TabIndex = 225
        Me.Label_SpeedUnit_2.Text = "Speed:"
        '
        'Label_Position_2
        '
        Me.Label_Position_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_2.Location = New System.Drawing.Point(94, 56)
        Me.Label_Position_2.Name = "Label_Position_2"
        Me.Label_Position_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_2.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_2.TabIndex = 88
        Me.Label_Position_2.Text = "0"
        Me.Label_Position_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_2
        '
        Me.Label_CurPos_2.Location = New System.Drawing.Point(7, 60)
        Me.Label_CurPos_2.Name = "Label_CurPos_2"
        Me.Label_CurPos_2.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_2.TabIndex = 225
        Me.Label_CurPos_2.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_2
        '
        Me.Label_PosiUnit_2.Location = New System.Drawing.Point(202, 60)
        Me.Label_PosiUnit_2.Name = "Label_PosiUnit_2"
        Me.Label_PosiUnit_2.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_2.TabIndex = 89
        Me.Label_PosiUnit_2.Text = "pulse"
        '
        'GroupBox_2
        '
        Me.GroupBox_2.Controls.Add(Me.Label_FreeHold_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Limit_1)
        Me.GroupBox_2.Controls.Add(Me.TextBox_ID_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Device_1)
        Me.GroupBox_2.Controls.Add(Me.CheckBoxEnable_1)
        Me.GroupBox_2.Controls.Add(Me.Label_PosiUnit2_1)
        Me.GroupBox_2.Controls.Add(Me.TextBox_Dist_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Dist_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Speed_1)
        Me.GroupBox_2.Controls.Add(Me.Label_SpeedUnit_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Position_1)
        Me.GroupBox_2.Controls.Add(Me.Label_CurPos_1)
        Me.GroupBox_2.Controls.Add(Me.Label_PosiUnit_1)
        Me.GroupBox_2.Location = New System.Drawing.Point(246, 23)
        Me.GroupBox_2.Name = "GroupBox_2"
        Me.GroupBox_2.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_2.TabIndex = 226
        Me.GroupBox_2.TabStop = False
        Me.GroupBox_2.Text = "Axis2"
        '
        'Label_FreeHold_1
        '
        Me.Label_FreeHold_1.AutoSize = True
        Me.Label_FreeHold_1.Location = New System.Drawing.Point(198, 15)
        Me.Label_FreeHold_1.Name = "Label_FreeHold_1"
        Me.Label_FreeHold_1.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_1.TabIndex = 262
        Me.Label_FreeHold_1.Text = "----"
        '
        'Label_Limit_1
        '
        Me.Label_Limit_1.AutoSize = True
        Me.Label_Limit_1.Location = New System.Drawing.Point(90, 106)
        Me.Label_Limit_1.Name = "Label_Limit_1"
        Me.Label_Limit_1.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_1.TabIndex = 261
        Me.Label_Limit_1.Text = "Limit：--"
        '
        'TextBox_ID_1
        '
        Me.TextBox_ID_1.Enabled = False
        Me.TextBox_ID_1.Location = New System.Drawing.Point(139, 12)
        Me.TextBox_ID_1.MaxLength = 5
        Me.TextBox_ID_1.Name = "TextBox_ID_1"
        Me.TextBox_ID_1.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_1.TabIndex = 255
        Me.TextBox_ID_1.Text = "12345"
        Me.TextBox_ID_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_1
        '
        Me.Label_Device_1.Location = New System.Drawing.Point(75, 15)
        Me.Label_Device_1.Name = "Label_Device_1"
        Me.Label_Device_1.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_1.TabIndex = 228
        Me.Label_Device_1.Text = "Device:"
        '
        'CheckBoxEnable_1
        '
        Me.CheckBoxEnable_1.AutoSize = True
        Me.CheckBoxEnable_1.Location = New System.Drawing.Point(7, 14)
        Me.CheckBoxEnable_1.Name = "CheckBoxEnable_1"
        Me.CheckBoxEnable_1.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_1.TabIndex = 225
        Me.CheckBoxEnable_1.Text = "Enable"
        Me.CheckBoxEnable_1.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_1
        '
        Me.Label_PosiUnit2_1.Location = New System.Drawing.Point(174, 84)
        Me.Label_PosiUnit2_1.Name = "Label_PosiUnit2_1"
        Me.Label_PosiUnit2_1.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_1.TabIndex = 228
        Me.Label_PosiUnit2_1.Text = "pulse"
        '
        'TextBox_Dist_1
        '
        Me.TextBox_Dist_1.AcceptsReturn = True
        Me.TextBox_Dist_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_1.Location = New System.Drawing.Point(92, 81)
        Me.TextBox_Dist_1.MaxLength = 0
        Me.TextBox_Dist_1.Name = "TextBox_Dist_1"
        Me.TextBox_Dist_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_1.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_1.TabIndex = 226
        Me.TextBox_Dist_1.Text = "0"
        Me.TextBox_Dist_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_1
        '
        Me.Label_Dist_1.Location = New System.Drawing.Point(39, 84)
        Me.Label_Dist_1.Name = "Label_Dist_1"
        Me.Label_Dist_1.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_1.TabIndex = 227
        Me.Label_Dist_1.Text = "Distance:"
        '
        'Label_Speed_1
        '
        Me.Label_Speed_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_1.Location = New System.Drawing.Point(92, 35)
        Me.Label_Speed_1.Name = "Label_Speed_1"
        Me.Label_Speed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_1.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_1.TabIndex = 218
        Me.Label_Speed_1.Text = "S2000F200000R2000"
        Me.Label_Speed_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_1
        '
        Me.Label_SpeedUnit_1.Location = New System.Drawing.Point(52, 38)
        Me.Label_SpeedUnit_1.Name = "Label_SpeedUnit_1"
        Me.Label_SpeedUnit_1.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_1.TabIndex = 225
        Me.Label_SpeedUnit_1.Text = "Speed:"
        '
        'Label_Position_1
        '
        Me.Label_Position_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_1.Location = New System.Drawing.Point(92, 58)
        Me.Label_Position_1.Name = "Label_Position_1"
        Me.Label_Position_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_1.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_1.TabIndex = 88
        Me.Label_Position_1.Text = "0"
        Me.Label_Position_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_1
        '
        Me.Label_CurPos_1.Location = New System.Drawing.Point(5, 62)
        Me.Label_CurPos_1.Name = "Label_CurPos_1"
        Me.Label_CurPos_1.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_1.TabIndex = 225
        Me.Label_CurPos_1.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_1
        '
        Me.Label_PosiUnit_1.Location = New System.Drawing.Point(200, 62)
        Me.Label_PosiUnit_1.Name = "Label_PosiUnit_1"
        Me.Label_PosiUnit_1.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_1.TabIndex = 89
        Me.Label_PosiUnit_1.Text = "pulse"
        '
        'GroupBox_4
        '
        Me.GroupBox_4.Controls.Add(Me.Label_FreeHold_3)
        Me.GroupBox_4.Controls.Add(Me.Label_Limit_3)
        Me.GroupBox_4.Controls.Add(Me.TextBox_ID_3)
        Me.GroupBox_4.Controls.Add(Me.Label_Device_3)
        Me.GroupBox_4.Controls.Add(Me.CheckBoxEnable_3)
        Me.GroupBox_4.Controls.Add(Me.Label_PosiUnit2_3)
        Me.GroupBox_4.Controls.Add(Me.TextBox_Dist_3)
        Me.GroupBox_4.Controls.Add(Me.Label_Dist_3)
        Me.GroupBox_4.Controls.Add(Me.Label_Speed_3)
        Me.GroupBox_4.Controls.Add(Me.Label_SpeedUnit_3)
        Me.GroupBox_4.Controls.Add(Me.Label_Position_3)
        Me.GroupBox_4.Controls.Add(Me.Label_CurPos_3)
        Me.GroupBox_4.Controls.Add(Me.Label_PosiUnit_3)
        Me.GroupBox_4.Location = New System.Drawing.Point(734, 23)
        Me.GroupBox_4.Name = "GroupBox_4"
        Me.GroupBox_4.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_4.TabIndex = 227
        Me.GroupBox_4.TabStop = False
        Me.GroupBox_4.Text = "Axis4"
        '
        'Label_FreeHold_3
        '
        Me.Label_FreeHold_3.AutoSize = True
        Me.Label_FreeHold_3.Location = New System.Drawing.Point(204, 12)
        Me.Label_FreeHold_3.Name = "Label_FreeHold_3"
        Me.Label_FreeHold_3.Size = New System.Drawing.Size(25, 12)
        Me.Label_FreeHold_3.TabIndex = 262
        Me.Label_FreeHold_3.Text = "^^^^"
        '
        'Label_Limit_3
        '
        Me.Label_Limit_3.AutoSize = True
        Me.Label_Limit_3.Location = New System.Drawing.Point(90, 106)
        Me.Label_Limit_3.Name = "Label_Limit_3"
        Me.Label_Limit_3.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_3.TabIndex = 261
        Me.Label_Limit_3.Text = "Limit：--"
        '
        'TextBox_ID_3
        '
        Me.TextBox_ID_3.Enabled = False
        Me.TextBox_ID_3.Location = New System.Drawing.Point(142, 9)
        Me.TextBox_ID_3.MaxLength = 5
        Me.TextBox_ID_3.Name = "TextBox_ID_3"
        Me.TextBox_ID_3.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_3.TabIndex = 257
        Me.TextBox_ID_3.Text = "12345"
        Me.TextBox_ID_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_3
        '
        Me.Label_Device_3.Location = New System.Drawing.Point(77, 13)
        Me.Label_Device_3.Name = "Label_Device_3"
        Me.Label_Device_3.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_3.TabIndex = 228
        Me.Label_Device_3.Text = "Device:"
        '
        'CheckBoxEnable_3
        '
        Me.CheckBoxEnable_3.AutoSize = True
        Me.CheckBoxEnable_3.Location = New System.Drawing.Point(7, 14)
        Me.CheckBoxEnable_3.Name = "CheckBoxEnable_3"
        Me.CheckBoxEnable_3.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_3.TabIndex = 225
        Me.CheckBoxEnable_3.Text = "Enable"
        Me.CheckBoxEnable_3.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_3
        '
        Me.Label_PosiUnit2_3.Location = New System.Drawing.Point(174, 82)
        Me.Label_PosiUnit2_3.Name = "Label_PosiUnit2_3"
        Me.Label_PosiUnit2_3.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_3.TabIndex = 228
        Me.Label_PosiUnit2_3.Text = "pulse"
        '
        'TextBox_Dist_3
        '
        Me.TextBox_Dist_3.AcceptsReturn = True
        Me.TextBox_Dist_3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_3.Location = New System.Drawing.Point(92, 79)
        Me.TextBox_Dist_3.MaxLength = 0
        Me.TextBox_Dist_3.Name = "TextBox_Dist_3"
        Me.TextBox_Dist_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_3.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_3.TabIndex = 226
        Me.TextBox_Dist_3.Text = "0"
        Me.TextBox_Dist_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_3
        '
        Me.Label_Dist_3.Location = New System.Drawing.Point(39, 82)
        Me.Label_Dist_3.Name = "Label_Dist_3"
        Me.Label_Dist_3.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_3.TabIndex = 227
        Me.Label_Dist_3.Text = "Distance:"
        '
        'Label_Speed_3
        '
        Me.Label_Speed_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_3.Location = New System.Drawing.Point(92, 33)
        Me.Label_Speed_3.Name = "Label_Speed_3"
        Me.Label_Speed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_3.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_3.TabIndex = 218
        Me.Label_Speed_3.Text = "S2000F200000R2000"
        Me.Label_Speed_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_3
        '
        Me.Label_SpeedUnit_3.Location = New System.Drawing.Point(52, 36)
        Me.Label_SpeedUnit_3.Name = "Label_SpeedUnit_3"
        Me.Label_SpeedUnit_3.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_3.TabIndex = 225
        Me.Label_SpeedUnit_3.Text = "Speed:"
        '
        'Label_Position_3
        '
        Me.Label_Position_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_3.Location = New System.Drawing.Point(92, 56)
        Me.Label_Position_3.Name = "Label_Position_3"
        Me.Label_Position_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_3.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_3.TabIndex = 88
        Me.Label_Position_3.Text = "0"
        Me.Label_Position_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_3
        '
        Me.Label_CurPos_3.Location = New System.Drawing.Point(5, 60)
        Me.Label_CurPos_3.Name = "Label_CurPos_3"
        Me.Label_CurPos_3.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_3.TabIndex = 225
        Me.Label_CurPos_3.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_3
        '
        Me.Label_PosiUnit_3.Location = New System.Drawing.Point(200, 60)
        Me.Label_PosiUnit_3.Name = "Label_PosiUnit_3"
        Me.Label_PosiUnit_3.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_3.TabIndex = 89
        Me.Label_PosiUnit_3.Text = "pulse"
        '
        'GroupBox_5
        '
        Me.GroupBox_5.Controls.Add(Me.Label_FreeHold_4)
        Me.GroupBox_5.Controls.Add(Me.Label_Limit_4)
        Me.GroupBox_5.Controls.Add(Me.TextBox_ID_4)
        Me.GroupBox_5.Controls.Add(Me.Label_Device_4)
        Me.GroupBox_5.Controls.Add(Me.CheckBoxEnable_4)
        Me.GroupBox_5.Controls.Add(Me.Label_PosiUnit2_4)
        Me.GroupBox_5.Controls.Add(Me.TextBox_Dist_4)
        Me.GroupBox_5.Controls.Add(Me.Label_Dist_4)
        Me.GroupBox_5.Controls.Add(Me.Label_Speed_4)
        Me.GroupBox_5.Controls.Add(Me.Label_SpeedUnit_4)
        Me.GroupBox_5.Controls.Add(Me.Label_Position_4)
        Me.GroupBox_5.Controls.Add(Me.Label_CurPos_4)
        Me.GroupBox_5.Controls.Add(Me.Label_PosiUnit_4)
        Me.GroupBox_5.Location = New System.Drawing.Point(2, 155)
        Me.GroupBox_5.Name = "GroupBox_5"
        Me.GroupBox_5.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_5.TabIndex = 228
        Me.GroupBox_5.TabStop = False
        Me.GroupBox_5.Text = "Axis5"
        '
        'Label_FreeHold_4
        '
        Me.Label_FreeHold_4.AutoSize = True
        Me.Label_FreeHold_4.Location = New System.Drawing.Point(198, 16)
        Me.Label_FreeHold_4.Name = "Label_FreeHold_4"
        Me.Label_FreeHold_4.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_4.TabIndex = 262
        Me.Label_FreeHold_4.Text = "----"
        '
        'Label_Limit_4
        '
        Me.Label_Limit_4.AutoSize = True
        Me.Label_Limit_4.Location = New System.Drawing.Point(90, 108)
        Me.Label_Limit_4.Name = "Label_Limit_4"
        Me.Label_Limit_4.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_4.TabIndex = 261
        Me.Label_Limit_4.Text = "Limit：--"
        '
        'TextBox_ID_4
        '
        Me.TextBox_ID_4.Enabled = False
        Me.TextBox_ID_4.Location = New System.Drawing.Point(137, 12)
        Me.TextBox_ID_4.MaxLength = 5
        Me.TextBox_ID_4.Name = "TextBox_ID_4"
        Me.TextBox_ID_4.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_4.TabIndex = 257
        Me.TextBox_ID_4.Text = "12345"
        Me.TextBox_ID_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_4
        '
        Me.Label_Device_4.Location = New System.Drawing.Point(77, 16)
        Me.Label_Device_4.Name = "Label_Device_4"
        Me.Label_Device_4.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_4.TabIndex = 228
        Me.Label_Device_4.Text = "Device:"
        '
        'CheckBoxEnable_4
        '
        Me.CheckBoxEnable_4.AutoSize = True
        Me.CheckBoxEnable_4.Location = New System.Drawing.Point(7, 15)
        Me.CheckBoxEnable_4.Name = "CheckBoxEnable_4"
        Me.CheckBoxEnable_4.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_4.TabIndex = 225
        Me.CheckBoxEnable_4.Text = "Enable"
        Me.CheckBoxEnable_4.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_4
        '
        Me.Label_PosiUnit2_4.Location = New System.Drawing.Point(174, 84)
        Me.Label_PosiUnit2_4.Name = "Label_PosiUnit2_4"
        Me.Label_PosiUnit2_4.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_4.TabIndex = 228
        Me.Label_PosiUnit2_4.Text = "pulse"
        '
        'TextBox_Dist_4
        '
        Me.TextBox_Dist_4.AcceptsReturn = True
        Me.TextBox_Dist_4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_4.Location = New System.Drawing.Point(92, 81)
        Me.TextBox_Dist_4.MaxLength = 0
        Me.TextBox_Dist_4.Name = "TextBox_Dist_4"
        Me.TextBox_Dist_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_4.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_4.TabIndex = 226
        Me.TextBox_Dist_4.Text = "0"
        Me.TextBox_Dist_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_4
        '
        Me.Label_Dist_4.Location = New System.Drawing.Point(39, 84)
        Me.Label_Dist_4.Name = "Label_Dist_4"
        Me.Label_Dist_4.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_4.TabIndex = 227
        Me.Label_Dist_4.Text = "Distance:"
        '
        'Label_Speed_4
        '
        Me.Label_Speed_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_4.Location = New System.Drawing.Point(92, 35)
        Me.Label_Speed_4.Name = "Label_Speed_4"
        Me.Label_Speed_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_4.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_4.TabIndex = 218
        Me.Label_Speed_4.Text = "S2000F200000R2000"
        Me.Label_Speed_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_4
        '
        Me.Label_SpeedUnit_4.Location = New System.Drawing.Point(52, 38)
        Me.Label_SpeedUnit_4.Name = "Label_SpeedUnit_4"
        Me.Label_SpeedUnit_4.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_4.TabIndex = 225
        Me.Label_SpeedUnit_4.Text = "Speed:"
        '
        'Label_Position_4
        '
        Me.Label_Position_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_4.Location = New System.Drawing.Point(92, 58)
        Me.Label_Position_4.Name = "Label_Position_4"
        Me.Label_Position_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_4.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_4.TabIndex = 88
        Me.Label_Position_4.Text = "0"
        Me.Label_Position_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_4
        '
        Me.Label_CurPos_4.Location = New System.Drawing.Point(5, 62)
        Me.Label_CurPos_4.Name = "Label_CurPos_4"
        Me.Label_CurPos_4.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_4.TabIndex = 225
        Me.Label_CurPos_4.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_4
        '
        Me.Label_PosiUnit_4.Location = New System.Drawing.Point(200, 62)
        Me.Label_PosiUnit_4.Name = "Label_PosiUnit_4"
        Me.Label_PosiUnit_4.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_4.TabIndex = 89
        Me.Label_PosiUnit_4.Text = "pulse"
        '
        'GroupBox_6
        '
        Me.GroupBox_6.Controls.Add(Me.Label_FreeHold_5)
        Me.GroupBox_6.Controls.Add(Me.Label_Limit_5)
        Me.GroupBox_6.Controls.Add(Me.TextBox_ID_5)
        Me.GroupBox_6.Controls.Add(Me.Label_Device_5)
        Me.GroupBox_6.Controls.Add(Me.CheckBoxEnable_5)
        Me.GroupBox_6.Controls.Add(Me.Label_PosiUnit2_5)
        Me.GroupBox_6.Controls.Add(Me.TextBox_Dist_5)
        Me.GroupBox_6.Controls.Add(Me.Label_Dist_5)
        Me.GroupBox_6.Controls.Add(Me.Label_Speed_5)
        Me.GroupBox_6.Controls.Add(Me.Label_SpeedUnit_5)
        Me.GroupBox_6.Controls.Add(Me.Label_Position_5)
        Me.GroupBox_6.Controls.Add(Me.Label_CurPos_5)
        Me.GroupBox_6.Controls.Add(Me.Label_PosiUnit_5)
        Me.GroupBox_6.Location = New System.Drawing.Point(246, 155)
        Me.GroupBox_6.Name = "GroupBox_6"
        Me.GroupBox_6.Size = New System.Drawing.Size(238, 123)
        Me.GroupBox_6.TabIndex = 229
        Me.GroupBox_6.TabStop = False
        Me.GroupBox_6.Text = "Axis6"
        '
        'Label_FreeHold_5
        '
        Me.Label_FreeHold_5.AutoSize = True
        Me.Label_FreeHold_5.Location = New System.Drawing.Point(198, 16)
        Me.Label_FreeHold_5.Name = "Label_FreeHold_5"
        Me.Label_FreeHold_5.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_5.TabIndex = 262
        Me.Label_FreeHold_5.Text = "----"
        '
        'Label_Limit_5
        '
        Me.Label_Limit_5.AutoSize = True
        Me.Label_Limit_5.Location = New System.Drawing.Point(91, 107)
        Me.Label_Limit_5.Name = "Label_Limit_5"
        Me.Label_Limit_5.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_5.TabIndex = 261
        Me.Label_Limit_5.Text = "Limit：--"
        '
        'TextBox_ID_5
        '
        Me.TextBox_ID_5.Enabled = False
        Me.TextBox_ID_5.Location = New System.Drawing.Point(139, 12)
        Me.TextBox_ID_5.MaxLength = 5
        Me.TextBox_ID_5.Name = "TextBox_ID_5"
        Me.TextBox_ID_5.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_5.TabIndex = 257
        Me.TextBox_ID_5.Text = "12345"
        Me.TextBox_ID_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_5
        '
        Me.Label_Device_5.Location = New System.Drawing.Point(75, 16)
        Me.Label_Device_5.Name = "Label_Device_5"
        Me.Label_Device_5.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_5.TabIndex = 228
        Me.Label_Device_5.Text = "Device:"
        '
        'CheckBoxEnable_5
        '
        Me.CheckBoxEnable_5.AutoSize = True
        Me.CheckBoxEnable_5.Location = New System.Drawing.Point(7, 15)
        Me.CheckBoxEnable_5.Name = "CheckBoxEnable_5"
        Me.CheckBoxEnable_5.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_5.TabIndex = 225
        Me.CheckBoxEnable_5.Text = "Enable"
        Me.CheckBoxEnable_5.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_5
        '
        Me.Label_PosiUnit2_5.Location = New System.Drawing.Point(174, 84)
        Me.Label_PosiUnit2_5.Name = "Label_PosiUnit2_5"
        Me.Label_PosiUnit2_5.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_5.TabIndex = 228
        Me.Label_PosiUnit2_5.Text = "pulse"
        '
        'TextBox_Dist_5
        '
        Me.TextBox_Dist_5.AcceptsReturn = True
        Me.TextBox_Dist_5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_5.Location = New System.Drawing.Point(92, 81)
        Me.TextBox_Dist_5.MaxLength = 0
        Me.TextBox_Dist_5.Name = "TextBox_Dist_5"
        Me.TextBox_Dist_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_5.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_5.TabIndex = 226
        Me.TextBox_Dist_5.Text = "0"
        Me.TextBox_Dist_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_5
        '
        Me.Label_Dist_5.Location = New System.Drawing.Point(39, 84)
        Me.Label_Dist_5.Name = "Label_Dist_5"
        Me.Label_Dist_5.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_5.TabIndex = 227
        Me.Label_Dist_5.Text = "Distance:"
        '
        'Label_Speed_5
        '
        Me.Label_Speed_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_5.Location = New System.Drawing.Point(92, 35)
        Me.Label_Speed_5.Name = "Label_Speed_5"
        Me.Label_Speed_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_5.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_5.TabIndex = 218
        Me.Label_Speed_5.Text = "S2000F200000R2000"
        Me.Label_Speed_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_5
        '
        Me.Label_SpeedUnit_5.Location = New System.Drawing.Point(52, 38)
        Me.Label_SpeedUnit_5.Name = "Label_SpeedUnit_5"
        Me.Label_SpeedUnit_5.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_5.TabIndex = 225
        Me.Label_SpeedUnit_5.Text = "Speed:"
        '
        'Label_Position_5
        '
        Me.Label_Position_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_5.Location = New System.Drawing.Point(92, 58)
        Me.Label_Position_5.Name = "Label_Position_5"
        Me.Label_Position_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_5.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_5.TabIndex = 88
        Me.Label_Position_5.Text = "0"
        Me.Label_Position_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_5
        '
        Me.Label_CurPos_5.Location = New System.Drawing.Point(5, 62)
        Me.Label_CurPos_5.Name = "Label_CurPos_5"
        Me.Label_CurPos_5.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_5.TabIndex = 225
        Me.Label_CurPos_5.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_5
        '
        Me.Label_PosiUnit_5.Location = New System.Drawing.Point(200, 62)
        Me.Label_PosiUnit_5.Name = "Label_PosiUnit_5"
        Me.Label_PosiUnit_5.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_5.TabIndex = 89
        Me.Label_PosiUnit_5.Text = "pulse"
        '
        'GroupBox_7
        '
        Me.GroupBox_7.Controls.Add(Me.Label_FreeHold_6)
        Me.GroupBox_7.Controls.Add(Me.Label_Limit_6)
        Me.GroupBox_7.Controls.Add(Me.TextBox_ID_6)
        Me.GroupBox_7.Controls.Add(Me.Label_Device_6)
        Me.GroupBox_7.Controls.Add(Me.CheckBoxEnable_6)
        Me.GroupBox_7.Controls.Add(Me.Label_PosiUnit2_6)
        Me.GroupBox_7.Controls.Add(Me.TextBox_Dist_6)
        Me.GroupBox_7.Controls.Add(Me.Label_Dist_6)
        Me.GroupBox_7.Controls.Add(Me.Label_Speed_6)
        Me.GroupBox_7.Controls.Add(Me.Label_SpeedUnit_6)
        Me.GroupBox_7.Controls.Add(Me.Label_Position_6)
        Me.GroupBox_7.Controls.Add(Me.Label_CurPos_6)
        Me.GroupBox_7.Controls.Add(Me.Label_PosiUnit_6)
        Me.GroupBox_7.Location = New System.Drawing.Point(490, 155)
        Me.GroupBox_7.Name = "GroupBox_7"
        Me.GroupBox_7.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_7.TabIndex = 230
        Me.GroupBox_7.TabStop = False
        Me.GroupBox_7.Text = "Axis7"
        '
        'Label_FreeHold_6
        '
        Me.Label_FreeHold_6.AutoSize = True
        Me.Label_FreeHold_6.Location = New System.Drawing.Point(200, 16)
        Me.Label_FreeHold_6.Name = "Label_FreeHold_6"
        Me.Label_FreeHold_6.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_6.TabIndex = 262
        Me.Label_FreeHold_6.Text = "----"
        '
        'Label_Limit_6
        '
        Me.Label_Limit_6.AutoSize = True
        Me.Label_Limit_6.Location = New System.Drawing.Point(92, 108)
        Me.Label_Limit_6.Name = "Label_Limit_6"
        Me.Label_Limit_6.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_6.TabIndex = 261
        Me.Label_Limit_6.Text = "Limit：--"
        '
        'TextBox_ID_6
        '
        Me.TextBox_ID_6.Enabled = False
        Me.TextBox_ID_6.Location = New System.Drawing.Point(141, 13)
        Me.TextBox_ID_6.MaxLength = 5
        Me.TextBox_ID_6.Name = "TextBox_ID_6"
        Me.TextBox_ID_6.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_6.TabIndex = 257
        Me.TextBox_ID_6.Text = "12345"
        Me.TextBox_ID_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_6
        '
        Me.Label_Device_6.Location = New System.Drawing.Point(82, 15)
        Me.Label_Device_6.Name = "Label_Device_6"
        Me.Label_Device_6.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_6.TabIndex = 228
        Me.Label_Device_6.Text = "Device:"
        '
        'CheckBoxEnable_6
        '
        Me.CheckBoxEnable_6.AutoSize = True
        Me.CheckBoxEnable_6.Location = New System.Drawing.Point(7, 14)
        Me.CheckBoxEnable_6.Name = "CheckBoxEnable_6"
        Me.CheckBoxEnable_6.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_6.TabIndex = 225
        Me.CheckBoxEnable_6.Text = "Enable"
        Me.CheckBoxEnable_6.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_6
        '
        Me.Label_PosiUnit2_6.Location = New System.Drawing.Point(176, 84)
        Me.Label_PosiUnit2_6.Name = "Label_PosiUnit2_6"
        Me.Label_PosiUnit2_6.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_6.TabIndex = 228
        Me.Label_PosiUnit2_6.Text = "pulse"
        '
        'TextBox_Dist_6
        '
        Me.TextBox_Dist_6.AcceptsReturn = True
        Me.TextBox_Dist_6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_6.Location = New System.Drawing.Point(94, 81)
        Me.TextBox_Dist_6.MaxLength = 0
        Me.TextBox_Dist_6.Name = "TextBox_Dist_6"
        Me.TextBox_Dist_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_6.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_6.TabIndex = 226
        Me.TextBox_Dist_6.Text = "0"
        Me.TextBox_Dist_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_6
        '
        Me.Label_Dist_6.Location = New System.Drawing.Point(41, 84)
        Me.Label_Dist_6.Name = "Label_Dist_6"
        Me.Label_Dist_6.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_6.TabIndex = 227
        Me.Label_Dist_6.Text = "Distance:"
        '
        'Label_Speed_6
        '
        Me.Label_Speed_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_6.Location = New System.Drawing.Point(94, 35)
        Me.Label_Speed_6.Name = "Label_Speed_6"
        Me.Label_Speed_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_6.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_6.TabIndex = 218
        Me.Label_Speed_6.Text = "S2000F200000R2000"
        Me.Label_Speed_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_6
        '
        Me.Label_SpeedUnit_6.Location = New System.Drawing.Point(54, 38)
        Me.Label_SpeedUnit_6.Name = "Label_SpeedUnit_6"
        Me.Label_SpeedUnit_6.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_6.TabIndex = 225
        Me.Label_SpeedUnit_6.Text = "Speed:"
        '
        'Label_Position_6
        '
        Me.Label_Position_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_6.Location = New System.Drawing.Point(94, 58)
        Me.Label_Position_6.Name = "Label_Position_6"
        Me.Label_Position_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_6.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_6.TabIndex = 88
        Me.Label_Position_6.Text = "0"
        Me.Label_Position_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_6
        '
        Me.Label_CurPos_6.Location = New System.Drawing.Point(7, 62)
        Me.Label_CurPos_6.Name = "Label_CurPos_6"
        Me.Label_CurPos_6.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_6.TabIndex = 225
        Me.Label_CurPos_6.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_6
        '
        Me.Label_PosiUnit_6.Location = New System.Drawing.Point(202, 62)
        Me.Label_PosiUnit_6.Name = "Label_PosiUnit_6"
        Me.Label_PosiUnit_6.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_6.TabIndex = 89
        Me.Label_PosiUnit_6.Text = "pulse"
        '
        'GroupBox_8
        '
        Me.GroupBox_8.Controls.Add(Me.Label_FreeHold_7)
        Me.GroupBox_8.Controls.Add(Me.Label_Limit_7)
        Me.GroupBox_8.Controls.Add(Me.TextBox_ID_7)
        Me.GroupBox_8.Controls.Add(Me.Label_Device_7)
        Me.GroupBox_8.Controls.Add(Me.CheckBoxEnable_7)
        Me.GroupBox_8.Controls.Add(Me.Label_PosiUnit2_7)
        Me.GroupBox_8.Controls.Add(Me.TextBox_Dist_7)
        Me.GroupBox_8.Controls.Add(Me.Label_Dist_7)
        Me.GroupBox_8.Controls.Add(Me.Label_Speed_7)
        Me.GroupBox_8.Controls.Add(Me.Label_SpeedUnit_7)
        Me.GroupBox_8.Controls.Add(Me.Label_Position_7)
        Me.GroupBox_8.Controls.Add(Me.Label_CurPos_7)
        Me.GroupBox_8.Controls.Add(Me.Label_PosiUnit_7)
        Me.GroupBox_8.Location = New System.Drawing.Point(734, 155)
        Me.GroupBox_8.Name = "GroupBox_8"
        Me.GroupBox_8.Size = New System.Drawing.Size(238, 126)
        Me.GroupBox_8.TabIndex = 231
        Me.GroupBox_8.TabStop = False
        Me.GroupBox_8.Text = "Axis8"
        '
        'Label_FreeHold_7
        '
        Me.Label_FreeHold_7.AutoSize = True
        Me.Label_FreeHold_7.Location = New System.Drawing.Point(200, 15)
        Me.Label_FreeHold_7.Name = "Label_FreeHold_7"
        Me.Label_FreeHold_7.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_7.TabIndex = 262
        Me.Label_FreeHold_7.Text = "----"
        '
        'Label_Limit_7
        '
        Me.Label_Limit_7.AutoSize = True
        Me.Label_Limit_7.Location = New System.Drawing.Point(90, 107)
        Me.Label_Limit_7.Name = "Label_Limit_7"
        Me.Label_Limit_7.Size = New System.Drawing.Size(48, 12)
        Me.Label_Limit_7.TabIndex = 261
        Me.Label_Limit_7.Text = "Limit：--"
        '
        'TextBox_ID_7
        '
        Me.TextBox_ID_7.Enabled = False
        Me.TextBox_ID_7.Location = New System.Drawing.Point(142, 10)
        Me.TextBox_ID_7.MaxLength = 5
        Me.TextBox_ID_7.Name = "TextBox_ID_7"
        Me.TextBox_ID_7.Size = New System.Drawing.Size(42, 19)
        Me.TextBox_ID_7.TabIndex = 257
        Me.TextBox_ID_7.Text = "12345"
        Me.TextBox_ID_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device_7
        '
        Me.Label_Device_7.Location = New System.Drawing.Point(77, 16)
        Me.Label_Device_7.Name = "Label_Device_7"
        Me.Label_Device_7.Size = New System.Drawing.Size(73, 13)
        Me.Label_Device_7.TabIndex = 228
        Me.Label_Device_7.Text = "Device:"
        '
        'CheckBoxEnable_7
        '
        Me.CheckBoxEnable_7.AutoSize = True
        Me.CheckBoxEnable_7.Location = New System.Drawing.Point(7, 12)
        Me.CheckBoxEnable_7.Name = "CheckBoxEnable_7"
        Me.CheckBoxEnable_7.Size = New System.Drawing.Size(58, 16)
        Me.CheckBoxEnable_7.TabIndex = 225
        Me.CheckBoxEnable_7.Text = "Enable"
        Me.CheckBoxEnable_7.UseVisualStyleBackColor = True
        '
        'Label_PosiUnit2_7
        '
        Me.Label_PosiUnit2_7.Location = New System.Drawing.Point(174, 83)
        Me.Label_PosiUnit2_7.Name = "Label_PosiUnit2_7"
        Me.Label_PosiUnit2_7.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit2_7.TabIndex = 228
        Me.Label_PosiUnit2_7.Text = "pulse"
        '
        'TextBox_Dist_7
        '
        Me.TextBox_Dist_7.AcceptsReturn = True
        Me.TextBox_Dist_7.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Dist_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Dist_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_Dist_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Dist_7.Location = New System.Drawing.Point(92, 80)
        Me.TextBox_Dist_7.MaxLength = 0
        Me.TextBox_Dist_7.Name = "TextBox_Dist_7"
        Me.TextBox_Dist_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Dist_7.Size = New System.Drawing.Size(76, 20)
        Me.TextBox_Dist_7.TabIndex = 226
        Me.TextBox_Dist_7.Text = "0"
        Me.TextBox_Dist_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Dist_7
        '
        Me.Label_Dist_7.Location = New System.Drawing.Point(39, 83)
        Me.Label_Dist_7.Name = "Label_Dist_7"
        Me.Label_Dist_7.Size = New System.Drawing.Size(59, 15)
        Me.Label_Dist_7.TabIndex = 227
        Me.Label_Dist_7.Text = "Distance:"
        '
        'Label_Speed_7
        '
        Me.Label_Speed_7.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Speed_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Speed_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Speed_7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_7.Location = New System.Drawing.Point(92, 34)
        Me.Label_Speed_7.Name = "Label_Speed_7"
        Me.Label_Speed_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_7.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_7.TabIndex = 218
        Me.Label_Speed_7.Text = "S2000F200000R2000"
        Me.Label_Speed_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpeedUnit_7
        '
        Me.Label_SpeedUnit_7.Location = New System.Drawing.Point(52, 37)
        Me.Label_SpeedUnit_7.Name = "Label_SpeedUnit_7"
        Me.Label_SpeedUnit_7.Size = New System.Drawing.Size(38, 15)
        Me.Label_SpeedUnit_7.TabIndex = 225
        Me.Label_SpeedUnit_7.Text = "Speed:"
        '
        'Label_Position_7
        '
        Me.Label_Position_7.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_7.Enabled = False
        Me.Label_Position_7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_7.Location = New System.Drawing.Point(92, 57)
        Me.Label_Position_7.Name = "Label_Position_7"
        Me.Label_Position_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_7.Size = New System.Drawing.Size(105, 20)
        Me.Label_Position_7.TabIndex = 88
        Me.Label_Position_7.Text = "0"
        Me.Label_Position_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_CurPos_7
        '
        Me.Label_CurPos_7.Location = New System.Drawing.Point(5, 61)
        Me.Label_CurPos_7.Name = "Label_CurPos_7"
        Me.Label_CurPos_7.Size = New System.Drawing.Size(96, 15)
        Me.Label_CurPos_7.TabIndex = 225
        Me.Label_CurPos_7.Text = "CurrentPosition:"
        '
        'Label_PosiUnit_7
        '
        Me.Label_PosiUnit_7.Location = New System.Drawing.Point(200, 61)
        Me.Label_PosiUnit_7.Name = "Label_PosiUnit_7"
        Me.Label_PosiUnit_7.Size = New System.Drawing.Size(32, 17)
        Me.Label_PosiUnit_7.TabIndex = 89
        Me.Label_PosiUnit_7.Text = "pulse"
        '
        'ButtonMoveR_2
        '
        Me.ButtonMoveR_2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_2.Location = New System.Drawing.Point(369, 10)
        Me.ButtonMoveR_2.Name = "ButtonMoveR_2"
        Me.ButtonMoveR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_2.Size = New System.Drawing.Size(46, 34)
        Me.ButtonMoveR_2.TabIndex = 241
        Me.ButtonMoveR_2.Text = ">×2"
        Me.ButtonMoveR_2.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_1
        '
        Me.ButtonMoveR_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_1.Location = New System.Drawing.Point(225, 10)
        Me.ButtonMoveR_1.Name = "ButtonMoveR_1"
        Me.ButtonMoveR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_1.Size = New System.Drawing.Size(32, 34)
        Me.ButtonMoveR_1.TabIndex = 240
        Me.ButtonMoveR_1.Text = ">"
        Me.ButtonMoveR_1.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_1
        '
        Me.ButtonMoveL_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_1.Location = New System.Drawing.Point(172, 10)
        Me.ButtonMoveL_1.Name = "ButtonMoveL_1"
        Me.ButtonMoveL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_1.Size = New System.Drawing.Size(32, 34)
        Me.ButtonMoveL_1.TabIndex = 239
        Me.ButtonMoveL_1.Text = "<"
        Me.ButtonMoveL_1.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_2
        '
        Me.ButtonMoveL_2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_2.Location = New System.Drawing.Point(19, 10)
        Me.ButtonMoveL_2.Name = "ButtonMoveL_2"
        Me.ButtonMoveL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_2.Size = New System.Drawing.Size(45, 34)
        Me.ButtonMoveL_2.TabIndex = 238
        Me.ButtonMoveL_2.Text = "×2<"
        Me.ButtonMoveL_2.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_15
        '
        Me.ButtonMoveR_15.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_15.Location = New System.Drawing.Point(317, 10)
        Me.ButtonMoveR_15.Name = "ButtonMoveR_15"
        Me.ButtonMoveR_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_15.Size = New System.Drawing.Size(46, 34)
        Me.ButtonMoveR_15.TabIndex = 242
        Me.ButtonMoveR_15.Text = ">×1.5"
        Me.ButtonMoveR_15.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_15
        '
        Me.ButtonMoveL_15.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_15.Location = New System.Drawing.Point(70, 10)
        Me.ButtonMoveL_15.Name = "ButtonMoveL_15"
        Me.ButtonMoveL_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_15.Size = New System.Drawing.Size(45, 34)
        Me.ButtonMoveL_15.TabIndex = 243
        Me.ButtonMoveL_15.Text = "×1.5<"
        Me.ButtonMoveL_15.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_05
        '
        Me.ButtonMoveR_05.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_05.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_05.Location = New System.Drawing.Point(263, 10)
        Me.ButtonMoveR_05.Name = "ButtonMoveR_05"
        Me.ButtonMoveR_05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_05.Size = New System.Drawing.Size(46, 34)
        Me.ButtonMoveR_05.TabIndex = 244
        Me.ButtonMoveR_05.Text = ">×0.5"
        Me.ButtonMoveR_05.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_05
        '
        Me.ButtonMoveL_05.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_05.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_05.Location = New System.Drawing.Point(121, 10)
        Me.ButtonMoveL_05.Name = "ButtonMoveL_05"
        Me.ButtonMoveL_05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_05.Size = New System.Drawing.Size(45, 34)
        Me.ButtonMoveL_05.TabIndex = 245
        Me.ButtonMoveL_05.Text = "×0.5<"
        Me.ButtonMoveL_05.UseVisualStyleBackColor = False
        '
        'RadioButton_Rel
        '
        Me.RadioButton_Rel.AutoSize = True
        Me.RadioButton_Rel.Checked = True
        Me.RadioButton_Rel.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton_Rel.Name = "RadioButton_Rel"
        Me.RadioButton_Rel.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton_Rel.TabIndex = 246
        Me.RadioButton_Rel.TabStop = True
        Me.RadioButton_Rel.Text = "Relative"
        Me.RadioButton_Rel.UseVisualStyleBackColor = True
        '
        'RadioButton_Abs
        '
        Me.RadioButton_Abs.AutoSize = True
        Me.RadioButton_Abs.Location = New System.Drawing.Point(79, 18)
        Me.RadioButton_Abs.Name = "RadioButton_Abs"
        Me.RadioButton_Abs.Size = New System.Drawing.Size(77, 16)
        Me.RadioButton_Abs.TabIndex = 247
        Me.RadioButton_Abs.TabStop = True
        Me.RadioButton_Abs.Text = "Absolutely"
        Me.RadioButton_Abs.UseVisualStyleBackColor = True
        '
        'GroupBox_Mode
        '
        Me.GroupBox_Mode.Controls.Add(Me.RadioButton_Rel)
        Me.GroupBox_Mode.Controls.Add(Me.RadioButton_Abs)
        Me.GroupBox_Mode.Controls.Add(Me.RadioButton_Jog)
        Me.GroupBox_Mode.Location = New System.Drawing.Point(12, 307)
        Me.GroupBox_Mode.Name = "GroupBox_Mode"
        Me.GroupBox_Mode.Size = New System.Drawing.Size(216, 42)
        Me.GroupBox_Mode.TabIndex = 250
        Me.GroupBox_Mode.TabStop = False
        Me.GroupBox_Mode.Text = "TravelMode"
        '
        'RadioButton_Jog
        '
        Me.RadioButton_Jog.AutoSize = True
        Me.RadioButton_Jog.Location = New System.Drawing.Point(167, 18)
        Me.RadioButton_Jog.Name = "RadioButton_Jog"
        Me.RadioButton_Jog.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton_Jog.TabIndex = 248
        Me.RadioButton_Jog.TabStop = True
        Me.RadioButton_Jog.Text = "Jog"
        Me.RadioButton_Jog.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(978, 24)
        Me.MenuStrip1.TabIndex = 251
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SettingToolStripMenuItem
        '
        Me.SettingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TypeToolStripMenuItem, Me.ChToolStripMenuItem})
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SettingToolStripMenuItem.Text = "Setting"
        '
        'TypeToolStripMenuItem
        '
        Me.TypeToolStripMenuItem.Name = "TypeToolStripMenuItem"
        Me.TypeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TypeToolStripMenuItem.Text = "OperationType"
        '
        'ChToolStripMenuItem
        '
        Me.ChToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllToolStripMenuItem, Me.NoneToolStripMenuItem})
        Me.ChToolStripMenuItem.Name = "ChToolStripMenuItem"
        Me.ChToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ChToolStripMenuItem.Text = "Selection"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NoneToolStripMenuItem.Text = "None"
        '
        'Button_Exit
        '
        Me.Button_Exit.Location = New System.Drawing.Point(876, 341)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(73, 35)
        Me.Button_Exit.TabIndex = 252
        Me.Button_Exit.Text = "Exit"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'GroupBox_Speed
        '
        Me.GroupBox_Speed.Controls.Add(Me.Button_SpeedSet_0)
        Me.GroupBox_Speed.Controls.Add(Me.TextSpeed_F)
        Me.GroupBox_Speed.Controls.Add(Me.Label_Speed_S_0)
        Me.GroupBox_Speed.Controls.Add(Me.Label_Speed_F_0)
        Me.GroupBox_Speed.Controls.Add(Me.Label_Speed_R_0)
        Me.GroupBox_Speed.Controls.Add(Me.TextSpeed_S)
        Me.GroupBox_Speed.Controls.Add(Me.TextSpeed_R)
        Me.GroupBox_Speed.Location = New System.Drawing.Point(323, 298)
        Me.GroupBox_Speed.Name = "GroupBox_Speed"
        Me.GroupBox_Speed.Size = New System.Drawing.Size(283, 60)
        Me.GroupBox_Speed.TabIndex = 253
        Me.GroupBox_Speed.TabStop = False
        Me.GroupBox_Speed.Text = "Speed"
        '
        'Button_Right
        '
        Me.Button_Right.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Right.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Right.Location = New System.Drawing.Point(65, 14)
        Me.Button_Right.Name = "Button_Right"
        Me.Button_Right.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Right.Size = New System.Drawing.Size(32, 34)
        Me.Button_Right.TabIndex = 255
        Me.Button_Right.Text = ">"
        Me.Button_Right.UseVisualStyleBackColor = False
        '
        'Button_Left
        '
        Me.Button_Left.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Left.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Left.Location = New System.Drawing.Point(22, 14)
        Me.Button_Left.Name = "Button_Left"
        Me.Button_Left.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Left.Size = New System.Drawing.Size(32, 34)
        Me.Button_Left.TabIndex = 256
        Me.Button_Left.Text = "<"
        Me.Button_Left.UseVisualStyleBackColor = False
        '
        'GroupBox_Mov1
        '
        Me.GroupBox_Mov1.Controls.Add(Me.Label2)
        Me.GroupBox_Mov1.Controls.Add(Me.Label1)
        Me.GroupBox_Mov1.Controls.Add(Me.Button_Right)
        Me.GroupBox_Mov1.Controls.Add(Me.Button_Left)
        Me.GroupBox_Mov1.Location = New System.Drawing.Point(192, 355)
        Me.GroupBox_Mov1.Name = "GroupBox_Mov1"
        Me.GroupBox_Mov1.Size = New System.Drawing.Size(119, 54)
        Me.GroupBox_Mov1.TabIndex = 257
        Me.GroupBox_Mov1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 262
        Me.Label2.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 261
        Me.Label1.Text = "+"
        '
        'GroupBox_Mov2
        '
        Me.GroupBox_Mov2.Controls.Add(Me.Label4)
        Me.GroupBox_Mov2.Controls.Add(Me.Label3)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveL_05)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveR_05)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveL_15)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveR_15)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveL_2)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveL_1)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveR_1)
        Me.GroupBox_Mov2.Controls.Add(Me.ButtonMoveR_2)
        Me.GroupBox_Mov2.Location = New System.Drawing.Point(323, 359)
        Me.GroupBox_Mov2.Name = "GroupBox_Mov2"
        Me.GroupBox_Mov2.Size = New System.Drawing.Size(436, 50)
        Me.GroupBox_Mov2.TabIndex = 258
        Me.GroupBox_Mov2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 263
        Me.Label4.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(419, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 262
        Me.Label3.Text = "+"
        '
        'CheckBox_Hold_0
        '
        Me.CheckBox_Hold_0.AutoSize = True
        Me.CheckBox_Hold_0.Checked = True
        Me.CheckBox_Hold_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Hold_0.Location = New System.Drawing.Point(642, 325)
        Me.CheckBox_Hold_0.Name = "CheckBox_Hold_0"
        Me.CheckBox_Hold_0.Size = New System.Drawing.Size(76, 16)
        Me.CheckBox_Hold_0.TabIndex = 259
        Me.CheckBox_Hold_0.Text = "Hold/Free"
        Me.CheckBox_Hold_0.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(257, 313)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 35)
        Me.Button1.TabIndex = 260
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 413)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox_Mov2)
        Me.Controls.Add(Me.GroupBox_Mov1)
        Me.Controls.Add(Me.CheckBox_Hold_0)
        Me.Controls.Add(Me.GroupBox_Speed)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.GroupBox_Mode)
        Me.Controls.Add(Me.GroupBox_8)
        Me.Controls.Add(Me.GroupBox_7)
        Me.Controls.Add(Me.GroupBox_6)
        Me.Controls.Add(Me.GroupBox_5)
        Me.Controls.Add(Me.GroupBox_4)
        Me.Controls.Add(Me.GroupBox_2)
        Me.Controls.Add(Me.GroupBox_3)
        Me.Controls.Add(Me.GroupBox_1)
        Me.Controls.Add(Me.Button_Stop_0)
        Me.Controls.Add(Me.Button_Origin_0)
        Me.Controls.Add(Me.Button_Return0_0)
        Me.Controls.Add(Me.Button_Set0_0)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RendaTor"
        Me.GroupBox_1.ResumeLayout(False)
        Me.GroupBox_1.PerformLayout()
        Me.GroupBox_3.ResumeLayout(False)
        Me.GroupBox_3.PerformLayout()
        Me.GroupBox_2.ResumeLayout(False)
        Me.GroupBox_2.PerformLayout()
        Me.GroupBox_4.ResumeLayout(False)
        Me.GroupBox_4.PerformLayout()
        Me.GroupBox_5.ResumeLayout(False)
        Me.GroupBox_5.PerformLayout()
        Me.GroupBox_6.ResumeLayout(False)
        Me.GroupBox_6.PerformLayout()
        Me.GroupBox_7.ResumeLayout(False)
        Me.GroupBox_7.PerformLayout()
        Me.GroupBox_8.ResumeLayout(False)
        Me.GroupBox_8.PerformLayout()
        Me.GroupBox_Mode.ResumeLayout(False)
        Me.GroupBox_Mode.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_Speed.ResumeLayout(False)
        Me.GroupBox_Speed.PerformLayout()
        Me.GroupBox_Mov1.ResumeLayout(False)
        Me.GroupBox_Mov1.PerformLayout()
        Me.GroupBox_Mov2.ResumeLayout(False)
        Me.GroupBox_Mov2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
