<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AxisCtlForm2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm2))
        Me.GroupBox_Mov2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonMoveL_05 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_05 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_15 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_15 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_2 = New System.Windows.Forms.Button()
        Me.ButtonMoveL_1 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_1 = New System.Windows.Forms.Button()
        Me.ButtonMoveR_2 = New System.Windows.Forms.Button()
        Me.GroupBox_Mov1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Right = New System.Windows.Forms.Button()
        Me.Button_Left = New System.Windows.Forms.Button()
        Me.GroupBox_Speed = New System.Windows.Forms.GroupBox()
        Me.Button_SpeedSet_0 = New System.Windows.Forms.Button()
        Me.TextSpeed_F = New System.Windows.Forms.TextBox()
        Me.Label_Speed_S_0 = New System.Windows.Forms.Label()
        Me.Label_Speed_F_0 = New System.Windows.Forms.Label()
        Me.Label_Speed_R_0 = New System.Windows.Forms.Label()
        Me.TextSpeed_S = New System.Windows.Forms.TextBox()
        Me.TextSpeed_R = New System.Windows.Forms.TextBox()
        Me.GroupBox_Mode = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Rel = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Abs = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Jog = New System.Windows.Forms.RadioButton()
        Me.Button_Stop_0 = New System.Windows.Forms.Button()
        Me.Button_Origin_0 = New System.Windows.Forms.Button()
        Me.Button_Return0_0 = New System.Windows.Forms.Button()
        Me.Button_Set0_0 = New System.Windows.Forms.Button()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.GroupBox_1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxEnable_0 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_0 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_0 = New System.Windows.Forms.TextBox()
        Me.Label_Limit_0 = New System.Windows.Forms.Label()
        Me.Label_FreeHold_0 = New System.Windows.Forms.Label()
        Me.Label_Dist_0 = New System.Windows.Forms.Label()
        Me.Label_Speed_0 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_0 = New System.Windows.Forms.Label()
        Me.Label_Position_0 = New System.Windows.Forms.Label()
        Me.Label_CurPos_0 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_0 = New System.Windows.Forms.Label()
        Me.GroupBox_2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxEnable_1 = New System.Windows.Forms.CheckBox()
        Me.Label_PosiUnit2_1 = New System.Windows.Forms.Label()
        Me.Label_Limit_1 = New System.Windows.Forms.Label()
        Me.Label_FreeHold_1 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_1 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_1 = New System.Windows.Forms.Label()
        Me.Label_Speed_1 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_1 = New System.Windows.Forms.Label()
        Me.Label_Position_1 = New System.Windows.Forms.Label()
        Me.Label_CurPos_1 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_1 = New System.Windows.Forms.Label()
        Me.GroupBox_3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxEnable_2 = New System.Windows.Forms.CheckBox()
        Me.Label_Limit_2 = New System.Windows.Forms.Label()
        Me.Label_FreeHold_2 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit2_2 = New System.Windows.Forms.Label()
        Me.TextBox_Dist_2 = New System.Windows.Forms.TextBox()
        Me.Label_Dist_2 = New System.Windows.Forms.Label()
        Me.Label_Speed_2 = New System.Windows.Forms.Label()
        Me.Label_SpeedUnit_2 = New System.Windows.Forms.Label()
        Me.Label_Position_2 = New System.Windows.Forms.Label()
        Me.Label_CurPos_2 = New System.Windows.Forms.Label()
        Me.Label_PosiUnit_2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_Mode = New System.Windows.Forms.Label()
        Me.CheckBox_Hold_0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Mov2.SuspendLayout()
        Me.GroupBox_Mov1.SuspendLayout()
        Me.GroupBox_Speed.SuspendLayout()
        Me.GroupBox_Mode.SuspendLayout()
        Me.GroupBox_1.SuspendLayout()
        Me.GroupBox_2.SuspendLayout()
        Me.GroupBox_3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GroupBox_Mov2.Location = New System.Drawing.Point(323, 206)
        Me.GroupBox_Mov2.Name = "GroupBox_Mov2"
        Me.GroupBox_Mov2.Size = New System.Drawing.Size(416, 50)
        Me.GroupBox_Mov2.TabIndex = 267
        Me.GroupBox_Mov2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(399, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 12)
        Me.Label4.TabIndex = 282
        Me.Label4.Text = "+"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 283
        Me.Label3.Text = "-"
        '
        'ButtonMoveL_05
        '
        Me.ButtonMoveL_05.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_05.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_05.Location = New System.Drawing.Point(116, 10)
        Me.ButtonMoveL_05.Name = "ButtonMoveL_05"
        Me.ButtonMoveL_05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_05.Size = New System.Drawing.Size(45, 34)
        Me.ButtonMoveL_05.TabIndex = 245
        Me.ButtonMoveL_05.Text = "×0.5<"
        Me.ButtonMoveL_05.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_05
        '
        Me.ButtonMoveR_05.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_05.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_05.Location = New System.Drawing.Point(243, 10)
        Me.ButtonMoveR_05.Name = "ButtonMoveR_05"
        Me.ButtonMoveR_05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_05.Size = New System.Drawing.Size(46, 34)
        Me.ButtonMoveR_05.TabIndex = 244
        Me.ButtonMoveR_05.Text = ">×0.5"
        Me.ButtonMoveR_05.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_15
        '
        Me.ButtonMoveL_15.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_15.Location = New System.Drawing.Point(65, 10)
        Me.ButtonMoveL_15.Name = "ButtonMoveL_15"
        Me.ButtonMoveL_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_15.Size = New System.Drawing.Size(45, 34)
        Me.ButtonMoveL_15.TabIndex = 243
        Me.ButtonMoveL_15.Text = "×1.5<"
        Me.ButtonMoveL_15.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_15
        '
        Me.ButtonMoveR_15.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_15.Location = New System.Drawing.Point(297, 10)
        Me.ButtonMoveR_15.Name = "ButtonMoveR_15"
        Me.ButtonMoveR_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_15.Size = New System.Drawing.Size(46, 34)
        Me.ButtonMoveR_15.TabIndex = 242
        Me.ButtonMoveR_15.Text = ">×1.5"
        Me.ButtonMoveR_15.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_2
        '
        Me.ButtonMoveL_2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_2.Location = New System.Drawing.Point(14, 10)
        Me.ButtonMoveL_2.Name = "ButtonMoveL_2"
        Me.ButtonMoveL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_2.Size = New System.Drawing.Size(45, 34)
        Me.ButtonMoveL_2.TabIndex = 238
        Me.ButtonMoveL_2.Text = "×2<"
        Me.ButtonMoveL_2.UseVisualStyleBackColor = False
        '
        'ButtonMoveL_1
        '
        Me.ButtonMoveL_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveL_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveL_1.Location = New System.Drawing.Point(167, 10)
        Me.ButtonMoveL_1.Name = "ButtonMoveL_1"
        Me.ButtonMoveL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveL_1.Size = New System.Drawing.Size(32, 34)
        Me.ButtonMoveL_1.TabIndex = 239
        Me.ButtonMoveL_1.Text = "<"
        Me.ButtonMoveL_1.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_1
        '
        Me.ButtonMoveR_1.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_1.Location = New System.Drawing.Point(205, 10)
        Me.ButtonMoveR_1.Name = "ButtonMoveR_1"
        Me.ButtonMoveR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_1.Size = New System.Drawing.Size(32, 34)
        Me.ButtonMoveR_1.TabIndex = 240
        Me.ButtonMoveR_1.Text = ">"
        Me.ButtonMoveR_1.UseVisualStyleBackColor = False
        '
        'ButtonMoveR_2
        '
        Me.ButtonMoveR_2.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMoveR_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonMoveR_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonMoveR_2.Location = New System.Drawing.Point(349, 10)
        Me.ButtonMoveR_2.Name = "ButtonMoveR_2"
        Me.ButtonMoveR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonMoveR_2.Size = New System.Drawing.Size(46, 34)
        Me.ButtonMoveR_2.TabIndex = 241
        Me.ButtonMoveR_2.Text = ">×2"
        Me.ButtonMoveR_2.UseVisualStyleBackColor = False
        '
        'GroupBox_Mov1
        '
        Me.GroupBox_Mov1.Controls.Add(Me.Label2)
        Me.GroupBox_Mov1.Controls.Add(Me.Label1)
        Me.GroupBox_Mov1.Controls.Add(Me.Button_Right)
        Me.GroupBox_Mov1.Controls.Add(Me.Button_Left)
        Me.GroupBox_Mov1.Location = New System.Drawing.Point(192, 205)
        Me.GroupBox_Mov1.Name = "GroupBox_Mov1"
        Me.GroupBox_Mov1.Size = New System.Drawing.Size(121, 51)
        Me.GroupBox_Mov1.TabIndex = 266
        Me.GroupBox_Mov1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 282
        Me.Label2.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(104, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 281
        Me.Label1.Text = "+"
        '
        'Button_Right
        '
        Me.Button_Right.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Right.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Right.Location = New System.Drawing.Point(66, 11)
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
        Me.Button_Left.Location = New System.Drawing.Point(22, 11)
        Me.Button_Left.Name = "Button_Left"
        Me.Button_Left.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Left.Size = New System.Drawing.Size(32, 34)
        Me.Button_Left.TabIndex = 256
        Me.Button_Left.Text = "<"
        Me.Button_Left.UseVisualStyleBackColor = False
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
        Me.GroupBox_Speed.Location = New System.Drawing.Point(348, 150)
        Me.GroupBox_Speed.Name = "GroupBox_Speed"
        Me.GroupBox_Speed.Size = New System.Drawing.Size(283, 51)
        Me.GroupBox_Speed.TabIndex = 264
        Me.GroupBox_Speed.TabStop = False
        Me.GroupBox_Speed.Text = "Speed"
        '
        'Button_SpeedSet_0
        '
        Me.Button_SpeedSet_0.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SpeedSet_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SpeedSet_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_SpeedSet_0.Location = New System.Drawing.Point(221, 9)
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
        Me.TextSpeed_F.Location = New System.Drawing.Point(88, 16)
        Me.TextSpeed_F.MaxLength = 0
        Me.TextSpeed_F.Name = "TextSpeed_F"
        Me.TextSpeed_F.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeed_F.Size = New System.Drawing.Size(54, 20)
        Me.TextSpeed_F.TabIndex = 217
        Me.TextSpeed_F.Text = "20000"
        Me.TextSpeed_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Speed_S_0
        '
        Me.Label_Speed_S_0.AutoSize = True
        Me.Label_Speed_S_0.Location = New System.Drawing.Point(6, 20)
        Me.Label_Speed_S_0.Name = "Label_Speed_S_0"
        Me.Label_Speed_S_0.Size = New System.Drawing.Size(12, 12)
        Me.Label_Speed_S_0.TabIndex = 219
        Me.Label_Speed_S_0.Text = "S"
        '
        'Label_Speed_F_0
        '
        Me.Label_Speed_F_0.AutoSize = True
        Me.Label_Speed_F_0.Location = New System.Drawing.Point(76, 20)
        Me.Label_Speed_F_0.Name = "Label_Speed_F_0"
        Me.Label_Speed_F_0.Size = New System.Drawing.Size(12, 12)
        Me.Label_Speed_F_0.TabIndex = 220
        Me.Label_Speed_F_0.Text = "F"
        '
        'Label_Speed_R_0
        '
        Me.Label_Speed_R_0.AutoSize = True
        Me.Label_Speed_R_0.Location = New System.Drawing.Point(146, 20)
        Me.Label_Speed_R_0.Name = "Label_Speed_R_0"
        Me.Label_Speed_R_0.Size = New System.Drawing.Size(13, 12)
        Me.Label_Speed_R_0.TabIndex = 221
        Me.Label_Speed_R_0.Text = "R"
        '
        'TextSpeed_S
        '
        Me.TextSpeed_S.AcceptsReturn = True
        Me.TextSpeed_S.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeed_S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeed_S.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeed_S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed_S.Location = New System.Drawing.Point(18, 16)
        Me.TextSpeed_S.MaxLength = 0
        Me.TextSpeed_S.Name = "TextSpeed_S"
        Me.TextSpeed_S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeed_S.Size = New System.Drawing.Size(54, 20)
        Me.TextSpeed_S.TabIndex = 222
        Me.TextSpeed_S.Text = "2000"
        Me.TextSpeed_S.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextSpeed_R
        '
        Me.TextSpeed_R.AcceptsReturn = True
        Me.TextSpeed_R.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeed_R.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeed_R.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeed_R.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeed_R.Location = New System.Drawing.Point(160, 16)
        Me.TextSpeed_R.MaxLength = 0
        Me.TextSpeed_R.Name = "TextSpeed_R"
        Me.TextSpeed_R.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeed_R.Size = New System.Drawing.Size(46, 20)
        Me.TextSpeed_R.TabIndex = 223
        Me.TextSpeed_R.Text = "200"
        Me.TextSpeed_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox_Mode
        '
        Me.GroupBox_Mode.Controls.Add(Me.RadioButton_Rel)
        Me.GroupBox_Mode.Controls.Add(Me.RadioButton_Abs)
        Me.GroupBox_Mode.Controls.Add(Me.RadioButton_Jog)
        Me.GroupBox_Mode.Location = New System.Drawing.Point(104, 150)
        Me.GroupBox_Mode.Name = "GroupBox_Mode"
        Me.GroupBox_Mode.Size = New System.Drawing.Size(232, 51)
        Me.GroupBox_Mode.TabIndex = 263
        Me.GroupBox_Mode.TabStop = False
        Me.GroupBox_Mode.Text = "TravelMode"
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
        'Button_Stop_0
        '
        Me.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_0.Image = CType(resources.GetObject("Button_Stop_0.Image"), System.Drawing.Image)
        Me.Button_Stop_0.Location = New System.Drawing.Point(38, 216)
        Me.Button_Stop_0.Name = "Button_Stop_0"
        Me.Button_Stop_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_0.TabIndex = 259
        Me.Button_Stop_0.UseVisualStyleBackColor = True
        '
        'Button_Origin_0
        '
        Me.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_0.Image = CType(resources.GetObject("Button_Origin_0.Image"), System.Drawing.Image)
        Me.Button_Origin_0.Location = New System.Drawing.Point(74, 216)
        Me.Button_Origin_0.Name = "Button_Origin_0"
        Me.Button_Origin_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_0.TabIndex = 260
        Me.Button_Origin_0.UseVisualStyleBackColor = True
        '
        'Button_Return0_0
        '
        Me.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_0.Image = CType(resources.GetObject("Button_Return0_0.Image"), System.Drawing.Image)
        Me.Button_Return0_0.Location = New System.Drawing.Point(110, 216)
        Me.Button_Return0_0.Name = "Button_Return0_0"
        Me.Button_Return0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_0.TabIndex = 261
        Me.Button_Return0_0.UseVisualStyleBackColor = True
        '
        'Button_Set0_0
        '
        Me.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_0.Image = CType(resources.GetObject("Button_Set0_0.Image"), System.Drawing.Image)
        Me.Button_Set0_0.Location = New System.Drawing.Point(146, 216)
        Me.Button_Set0_0.Name = "Button_Set0_0"
        Me.Button_Set0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_0.TabIndex = 262
        Me.Button_Set0_0.UseVisualStyleBackColor = True
        '
        'Button_Exit
        '
        Me.Button_Exit.Location = New System.Drawing.Point(656, 262)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(73, 35)
        Me.Button_Exit.TabIndex = 268
        Me.Button_Exit.Text = "Exit"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'GroupBox_1
        '
        Me.GroupBox_1.Controls.Add(Me.CheckBoxEnable_0)
        Me.GroupBox_1.Controls.Add(Me.Label_PosiUnit2_0)
        Me.GroupBox_1.Controls.Add(Me.TextBox_Dist_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Limit_0)
        Me.GroupBox_1.Controls.Add(Me.Label_FreeHold_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Dist_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Speed_0)
        Me.GroupBox_1.Controls.Add(Me.Label_SpeedUnit_0)
        Me.GroupBox_1.Controls.Add(Me.Label_Position_0)
        Me.GroupBox_1.Controls.Add(Me.Label_CurPos_0)
        Me.GroupBox_1.Controls.Add(Me.Label_PosiUnit_0)
        Me.GroupBox_1.Enabled = False
        Me.GroupBox_1.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox_1.Name = "GroupBox_1"
        Me.GroupBox_1.Size = New System.Drawing.Size(238, 107)
        Me.GroupBox_1.TabIndex = 269
        Me.GroupBox_1.TabStop = False
        Me.GroupBox_1.Text = "Axis1"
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
        Me.Label_PosiUnit2_0.Size = New System.Drawing.Size(52, 14)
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
        'Label_Limit_0
        '
        Me.Label_Limit_0.AutoSize = True
        Me.Label_Limit_0.Location = New System.Drawing.Point(72, 14)
        Me.Label_Limit_0.Name = "Label_Limit_0"
        Me.Label_Limit_0.Size = New System.Drawing.Size(68, 12)
        Me.Label_Limit_0.TabIndex = 274
        Me.Label_Limit_0.Text = "Status: ----"
        '
        'Label_FreeHold_0
        '
        Me.Label_FreeHold_0.AutoSize = True
        Me.Label_FreeHold_0.Location = New System.Drawing.Point(5, 38)
        Me.Label_FreeHold_0.Name = "Label_FreeHold_0"
        Me.Label_FreeHold_0.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_0.TabIndex = 277
        Me.Label_FreeHold_0.Text = "----"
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
        Me.Label_Speed_0.Enabled = False
        Me.Label_Speed_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_0.Location = New System.Drawing.Point(92, 34)
        Me.Label_Speed_0.Name = "Label_Speed_0"
        Me.Label_Speed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_0.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_0.TabIndex = 218
        Me.Label_Speed_0.Text = "S2000F20000R200"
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
        Me.Label_Position_0.Enabled = False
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
        'GroupBox_2
        '
        Me.GroupBox_2.Controls.Add(Me.CheckBoxEnable_1)
        Me.GroupBox_2.Controls.Add(Me.Label_PosiUnit2_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Limit_1)
        Me.GroupBox_2.Controls.Add(Me.Label_FreeHold_1)
        Me.GroupBox_2.Controls.Add(Me.TextBox_Dist_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Dist_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Speed_1)
        Me.GroupBox_2.Controls.Add(Me.Label_SpeedUnit_1)
        Me.GroupBox_2.Controls.Add(Me.Label_Position_1)
        Me.GroupBox_2.Controls.Add(Me.Label_CurPos_1)
        Me.GroupBox_2.Controls.Add(Me.Label_PosiUnit_1)
        Me.GroupBox_2.Enabled = False
        Me.GroupBox_2.Location = New System.Drawing.Point(256, 27)
        Me.GroupBox_2.Name = "GroupBox_2"
        Me.GroupBox_2.Size = New System.Drawing.Size(238, 107)
        Me.GroupBox_2.TabIndex = 270
        Me.GroupBox_2.TabStop = False
        Me.GroupBox_2.Text = "Axis2"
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
        Me.Label_PosiUnit2_1.Size = New System.Drawing.Size(58, 20)
        Me.Label_PosiUnit2_1.TabIndex = 228
        Me.Label_PosiUnit2_1.Text = "pulse"
        '
        'Label_Limit_1
        '
        Me.Label_Limit_1.AutoSize = True
        Me.Label_Limit_1.Location = New System.Drawing.Point(71, 14)
        Me.Label_Limit_1.Name = "Label_Limit_1"
        Me.Label_Limit_1.Size = New System.Drawing.Size(68, 12)
        Me.Label_Limit_1.TabIndex = 275
        Me.Label_Limit_1.Text = "Status: ----"
        '
        'Label_FreeHold_1
        '
        Me.Label_FreeHold_1.AutoSize = True
        Me.Label_FreeHold_1.Location = New System.Drawing.Point(6, 38)
        Me.Label_FreeHold_1.Name = "Label_FreeHold_1"
        Me.Label_FreeHold_1.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_1.TabIndex = 278
        Me.Label_FreeHold_1.Text = "----"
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
        Me.Label_Speed_1.Enabled = False
        Me.Label_Speed_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_1.Location = New System.Drawing.Point(92, 35)
        Me.Label_Speed_1.Name = "Label_Speed_1"
        Me.Label_Speed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_1.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_1.TabIndex = 218
        Me.Label_Speed_1.Text = "S2000F20000R200"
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
        Me.Label_Position_1.Enabled = False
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
        Me.Label_PosiUnit_1.Location = New System.Drawing.Point(198, 62)
        Me.Label_PosiUnit_1.Name = "Label_PosiUnit_1"
        Me.Label_PosiUnit_1.Size = New System.Drawing.Size(38, 16)
        Me.Label_PosiUnit_1.TabIndex = 89
        Me.Label_PosiUnit_1.Text = "pulse"
        '
        'GroupBox_3
        '
        Me.GroupBox_3.Controls.Add(Me.CheckBoxEnable_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Limit_2)
        Me.GroupBox_3.Controls.Add(Me.Label_FreeHold_2)
        Me.GroupBox_3.Controls.Add(Me.Label_PosiUnit2_2)
        Me.GroupBox_3.Controls.Add(Me.TextBox_Dist_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Dist_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Speed_2)
        Me.GroupBox_3.Controls.Add(Me.Label_SpeedUnit_2)
        Me.GroupBox_3.Controls.Add(Me.Label_Position_2)
        Me.GroupBox_3.Controls.Add(Me.Label_CurPos_2)
        Me.GroupBox_3.Controls.Add(Me.Label_PosiUnit_2)
        Me.GroupBox_3.Enabled = False
        Me.GroupBox_3.Location = New System.Drawing.Point(501, 27)
        Me.GroupBox_3.Name = "GroupBox_3"
        Me.GroupBox_3.Size = New System.Drawing.Size(238, 107)
        Me.GroupBox_3.TabIndex = 271
        Me.GroupBox_3.TabStop = False
        Me.GroupBox_3.Text = "Axis3"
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
        'Label_Limit_2
        '
        Me.Label_Limit_2.AutoSize = True
        Me.Label_Limit_2.Location = New System.Drawing.Point(71, 14)
        Me.Label_Limit_2.Name = "Label_Limit_2"
        Me.Label_Limit_2.Size = New System.Drawing.Size(68, 12)
        Me.Label_Limit_2.TabIndex = 276
        Me.Label_Limit_2.Text = "Status: ----"
        '
        'Label_FreeHold_2
        '
        Me.Label_FreeHold_2.AutoSize = True
        Me.Label_FreeHold_2.Location = New System.Drawing.Point(7, 37)
        Me.Label_FreeHold_2.Name = "Label_FreeHold_2"
        Me.Label_FreeHold_2.Size = New System.Drawing.Size(29, 12)
        Me.Label_FreeHold_2.TabIndex = 279
        Me.Label_FreeHold_2.Text = "----"
        '
        'Label_PosiUnit2_2
        '
        Me.Label_PosiUnit2_2.Location = New System.Drawing.Point(176, 82)
        Me.Label_PosiUnit2_2.Name = "Label_PosiUnit2_2"
        Me.Label_PosiUnit2_2.Size = New System.Drawing.Size(56, 17)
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
        Me.Label_Speed_2.Enabled = False
        Me.Label_Speed_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Speed_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Speed_2.Location = New System.Drawing.Point(94, 33)
        Me.Label_Speed_2.Name = "Label_Speed_2"
        Me.Label_Speed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Speed_2.Size = New System.Drawing.Size(134, 20)
        Me.Label_Speed_2.TabIndex = 218
        Me.Label_Speed_2.Text = "S2000F20000R200"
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
        Me.Label_Position_2.Enabled = False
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
        Me.Label_PosiUnit_2.Location = New System.Drawing.Point(200, 60)
        Me.Label_PosiUnit_2.Name = "Label_PosiUnit_2"
        Me.Label_PosiUnit_2.Size = New System.Drawing.Size(36, 16)
        Me.Label_PosiUnit_2.TabIndex = 89
        Me.Label_PosiUnit_2.Text = "pulse"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(748, 24)
        Me.MenuStrip1.TabIndex = 272
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_Mode)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(70, 51)
        Me.GroupBox1.TabIndex = 273
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mode"
        '
        'Label_Mode
        '
        Me.Label_Mode.AutoSize = True
        Me.Label_Mode.Location = New System.Drawing.Point(17, 24)
        Me.Label_Mode.Name = "Label_Mode"
        Me.Label_Mode.Size = New System.Drawing.Size(35, 12)
        Me.Label_Mode.TabIndex = 0
        Me.Label_Mode.Text = "SHOT"
        '
        'CheckBox_Hold_0
        '
        Me.CheckBox_Hold_0.AutoSize = True
        Me.CheckBox_Hold_0.Checked = True
        Me.CheckBox_Hold_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Hold_0.Location = New System.Drawing.Point(653, 170)
        Me.CheckBox_Hold_0.Name = "CheckBox_Hold_0"
        Me.CheckBox_Hold_0.Size = New System.Drawing.Size(76, 16)
        Me.CheckBox_Hold_0.TabIndex = 280
        Me.CheckBox_Hold_0.Text = "Hold/Free"
        Me.CheckBox_Hold_0.UseVisualStyleBackColor = True
        '
        'AxisCtlForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 308)
        Me.Controls.Add(Me.CheckBox_Hold_0)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_3)
        Me.Controls.Add(Me.GroupBox_2)
        Me.Controls.Add(Me.GroupBox_1)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.GroupBox_Mov2)
        Me.Controls.Add(Me.GroupBox_Mov1)
        Me.Controls.Add(Me.GroupBox_Speed)
        Me.Controls.Add(Me.GroupBox_Mode)
        Me.Controls.Add(Me.Button_Stop_0)
        Me.Controls.Add(Me.Button_Origin_0)
        Me.Controls.Add(Me.Button_Return0_0)
        Me.Controls.Add(Me.Button_Set0_0)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "AxisCtlForm2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AxisCtlForm2"
        Me.GroupBox_Mov2.ResumeLayout(False)
        Me.GroupBox_Mov2.PerformLayout()
        Me.GroupBox_Mov1.ResumeLayout(False)
        Me.GroupBox_Mov1.PerformLayout()
        Me.GroupBox_Speed.ResumeLayout(False)
        Me.GroupBox_Speed.PerformLayout()
        Me.GroupBox_Mode.ResumeLayout(False)
        Me.GroupBox_Mode.PerformLayout()
        Me.GroupBox_1.ResumeLayout(False)
        Me.GroupBox_1.PerformLayout()
        Me.GroupBox_2.ResumeLayout(False)
        Me.GroupBox_2.PerformLayout()
        Me.GroupBox_3.ResumeLayout(False)
        Me.GroupBox_3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox_Mov2 As System.Windows.Forms.GroupBox
    Public WithEvents ButtonMoveL_05 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveR_05 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveL_15 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveR_15 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveL_2 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveL_1 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveR_1 As System.Windows.Forms.Button
    Public WithEvents ButtonMoveR_2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Mov1 As System.Windows.Forms.GroupBox
    Public WithEvents Button_Right As System.Windows.Forms.Button
    Public WithEvents Button_Left As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Speed As System.Windows.Forms.GroupBox
    Public WithEvents Button_SpeedSet_0 As System.Windows.Forms.Button
    Public WithEvents TextSpeed_F As System.Windows.Forms.TextBox
    Friend WithEvents Label_Speed_S_0 As System.Windows.Forms.Label
    Friend WithEvents Label_Speed_F_0 As System.Windows.Forms.Label
    Friend WithEvents Label_Speed_R_0 As System.Windows.Forms.Label
    Public WithEvents TextSpeed_S As System.Windows.Forms.TextBox
    Public WithEvents TextSpeed_R As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Mode As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Rel As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Abs As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Jog As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Stop_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Origin_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Return0_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Set0_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents GroupBox_1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxEnable_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_PosiUnit2_0 As System.Windows.Forms.Label
    Public WithEvents TextBox_Dist_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Dist_0 As System.Windows.Forms.Label
    Public WithEvents Label_Speed_0 As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedUnit_0 As System.Windows.Forms.Label
    Public WithEvents Label_Position_0 As System.Windows.Forms.Label
    Friend WithEvents Label_CurPos_0 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxEnable_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_PosiUnit2_1 As System.Windows.Forms.Label
    Public WithEvents TextBox_Dist_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Dist_1 As System.Windows.Forms.Label
    Public WithEvents Label_Speed_1 As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedUnit_1 As System.Windows.Forms.Label
    Public WithEvents Label_Position_1 As System.Windows.Forms.Label
    Friend WithEvents Label_CurPos_1 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxEnable_2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_PosiUnit2_2 As System.Windows.Forms.Label
    Public WithEvents TextBox_Dist_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Dist_2 As System.Windows.Forms.Label
    Public WithEvents Label_Speed_2 As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedUnit_2 As System.Windows.Forms.Label
    Public WithEvents Label_Position_2 As System.Windows.Forms.Label
    Friend WithEvents Label_CurPos_2 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Mode As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_0 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_0 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_1 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_1 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_2 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Hold_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
