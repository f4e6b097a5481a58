<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AxisCtlForm
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents EndCmd As System.Windows.Forms.Button
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EndCmd = New System.Windows.Forms.Button
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_Speed_0 = New System.Windows.Forms.GroupBox
        Me.Text_Speed_0 = New System.Windows.Forms.TextBox
        Me.Button_Speed_0 = New System.Windows.Forms.Button
        Me.Label_SpeedUnit_0 = New System.Windows.Forms.Label
        Me.GroupBox_Position_0 = New System.Windows.Forms.GroupBox
        Me.Label_Position_0 = New System.Windows.Forms.Label
        Me.Label_PosiUnit_0 = New System.Windows.Forms.Label
        Me.Button_Stop_0 = New System.Windows.Forms.Button
        Me.Button_Origin_0 = New System.Windows.Forms.Button
        Me.Button_Return0_0 = New System.Windows.Forms.Button
        Me.Button_Set0_0 = New System.Windows.Forms.Button
        Me.GroupBox_Move1_0 = New System.Windows.Forms.GroupBox
        Me.Button_Right_0 = New System.Windows.Forms.Button
        Me.TextBox_Move_0 = New System.Windows.Forms.TextBox
        Me.Button_Left_0 = New System.Windows.Forms.Button
        Me.Label_MoveUnit_0 = New System.Windows.Forms.Label
        Me.GroupBox_Axis_0 = New System.Windows.Forms.GroupBox
        Me.GroupBox_Move2_0 = New System.Windows.Forms.GroupBox
        Me.Button_RightFF_0 = New System.Windows.Forms.Button
        Me.Button_LeftF_0 = New System.Windows.Forms.Button
        Me.Button_RightF_0 = New System.Windows.Forms.Button
        Me.Button_LeftFF_0 = New System.Windows.Forms.Button
        Me.GroupBox_Volt_0 = New System.Windows.Forms.GroupBox
        Me.Label_VoltUnit_0 = New System.Windows.Forms.Label
        Me.Text_Volt_0 = New System.Windows.Forms.TextBox
        Me.Button_Volt_0 = New System.Windows.Forms.Button
        Me.GroupBox_Step_0 = New System.Windows.Forms.GroupBox
        Me.Radio_StepDirP_0 = New System.Windows.Forms.RadioButton
        Me.Radio_StepDirM_0 = New System.Windows.Forms.RadioButton
        Me.Button_Step_0 = New System.Windows.Forms.Button
        Me.TextBox_Step_0 = New System.Windows.Forms.TextBox
        Me.GroupBox_Axis_1 = New System.Windows.Forms.GroupBox
        Me.GroupBox_Volt_1 = New System.Windows.Forms.GroupBox
        Me.Label_VoltUnit_1 = New System.Windows.Forms.Label
        Me.Text_Volt_1 = New System.Windows.Forms.TextBox
        Me.Button_Volt_1 = New System.Windows.Forms.Button
        Me.GroupBox_Step_1 = New System.Windows.Forms.GroupBox
        Me.Radio_StepDirP_1 = New System.Windows.Forms.RadioButton
        Me.Radio_StepDirM_1 = New System.Windows.Forms.RadioButton
        Me.Button_Step_1 = New System.Windows.Forms.Button
        Me.TextBox_Step_1 = New System.Windows.Forms.TextBox
        Me.GroupBox_Move2_1 = New System.Windows.Forms.GroupBox
        Me.Button_RightFF_1 = New System.Windows.Forms.Button
        Me.Button_LeftF_1 = New System.Windows.Forms.Button
        Me.Button_RightF_1 = New System.Windows.Forms.Button
        Me.Button_LeftFF_1 = New System.Windows.Forms.Button
        Me.GroupBox_Move1_1 = New System.Windows.Forms.GroupBox
        Me.Button_Right_1 = New System.Windows.Forms.Button
        Me.TextBox_Move_1 = New System.Windows.Forms.TextBox
        Me.Button_Left_1 = New System.Windows.Forms.Button
        Me.Label_MoveUnit_1 = New System.Windows.Forms.Label
        Me.Button_Set0_1 = New System.Windows.Forms.Button
        Me.Button_Return0_1 = New System.Windows.Forms.Button
        Me.Button_Origin_1 = New System.Windows.Forms.Button
        Me.Button_Stop_1 = New System.Windows.Forms.Button
        Me.GroupBox_Position_1 = New System.Windows.Forms.GroupBox
        Me.Label_Position_1 = New System.Windows.Forms.Label
        Me.Label_PosiUnit_1 = New System.Windows.Forms.Label
        Me.GroupBox_Speed_1 = New System.Windows.Forms.GroupBox
        Me.Text_Speed_1 = New System.Windows.Forms.TextBox
        Me.Button_Speed_1 = New System.Windows.Forms.Button
        Me.Label_SpeedUnit_1 = New System.Windows.Forms.Label
        Me.GroupBox_Axis_2 = New System.Windows.Forms.GroupBox
        Me.GroupBox_Volt_2 = New System.Windows.Forms.GroupBox
        Me.Label_VoltUnit_2 = New System.Windows.Forms.Label
        Me.Text_Volt_2 = New System.Windows.Forms.TextBox
        Me.Button_Volt_2 = New System.Windows.Forms.Button
        Me.GroupBox_Step_2 = New System.Windows.Forms.GroupBox
        Me.Radio_StepDirP_2 = New System.Windows.Forms.RadioButton
        Me.Radio_StepDirM_2 = New System.Windows.Forms.RadioButton
        Me.Button_Step_2 = New System.Windows.Forms.Button
        Me.TextBox_Step_2 = New System.Windows.Forms.TextBox
        Me.GroupBox_Move2_2 = New System.Windows.Forms.GroupBox
        Me.Button_RightFF_2 = New System.Windows.Forms.Button
        Me.Button_LeftF_2 = New System.Windows.Forms.Button
        Me.Button_RightF_2 = New System.Windows.Forms.Button
        Me.Button_LeftFF_2 = New System.Windows.Forms.Button
        Me.GroupBox_Move1_2 = New System.Windows.Forms.GroupBox
        Me.Button_Right_2 = New System.Windows.Forms.Button
        Me.TextBox_Move_2 = New System.Windows.Forms.TextBox
        Me.Button_Left_2 = New System.Windows.Forms.Button
        Me.Label_MoveUnit_2 = New System.Windows.Forms.Label
        Me.Button_Set0_2 = New System.Windows.Forms.Button
        Me.Button_Return0_2 = New System.Windows.Forms.Button
        Me.Button_Origin_2 = New System.Windows.Forms.Button
        Me.Button_Stop_2 = New System.Windows.Forms.Button
        Me.GroupBox_Position_2 = New System.Windows.Forms.GroupBox
        Me.Label_Position_2 = New System.Windows.Forms.Label
        Me.Label_PosiUnit_2 = New System.Windows.Forms.Label
        Me.GroupBox_Speed_2 = New System.Windows.Forms.GroupBox
        Me.Text_Speed_2 = New System.Windows.Forms.TextBox
        Me.Button_Speed_2 = New System.Windows.Forms.Button
        Me.Label_SpeedUnit_2 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_Speed_0.SuspendLayout()
        Me.GroupBox_Position_0.SuspendLayout()
        Me.GroupBox_Move1_0.SuspendLayout()
        Me.GroupBox_Axis_0.SuspendLayout()
        Me.GroupBox_Move2_0.SuspendLayout()
        Me.GroupBox_Volt_0.SuspendLayout()
        Me.GroupBox_Step_0.SuspendLayout()
        Me.GroupBox_Axis_1.SuspendLayout()
        Me.GroupBox_Volt_1.SuspendLayout()
        Me.GroupBox_Step_1.SuspendLayout()
        Me.GroupBox_Move2_1.SuspendLayout()
        Me.GroupBox_Move1_1.SuspendLayout()
        Me.GroupBox_Position_1.SuspendLayout()
        Me.GroupBox_Speed_1.SuspendLayout()
        Me.GroupBox_Axis_2.SuspendLayout()
        Me.GroupBox_Volt_2.SuspendLayout()
        Me.GroupBox_Step_2.SuspendLayout()
        Me.GroupBox_Move2_2.SuspendLayout()
        Me.GroupBox_Move1_2.SuspendLayout()
        Me.GroupBox_Position_2.SuspendLayout()
        Me.GroupBox_Speed_2.SuspendLayout()
        Me.SuspendLayout()
        '
        'EndCmd
        '
        Me.EndCmd.BackColor = System.Drawing.SystemColors.Control
        Me.EndCmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.EndCmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EndCmd.Location = New System.Drawing.Point(993, 288)
        Me.EndCmd.Name = "EndCmd"
        Me.EndCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EndCmd.Size = New System.Drawing.Size(73, 33)
        Me.EndCmd.TabIndex = 0
        Me.EndCmd.Text = "End"
        Me.EndCmd.UseVisualStyleBackColor = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'GroupBox_Speed_0
        '
        Me.GroupBox_Speed_0.Controls.Add(Me.Text_Speed_0)
        Me.GroupBox_Speed_0.Controls.Add(Me.Button_Speed_0)
        Me.GroupBox_Speed_0.Controls.Add(Me.Label_SpeedUnit_0)
        Me.GroupBox_Speed_0.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox_Speed_0.Name = "GroupBox_Speed_0"
        Me.GroupBox_Speed_0.Size = New System.Drawing.Size(113, 56)
        Me.GroupBox_Speed_0.TabIndex = 0
        Me.GroupBox_Speed_0.TabStop = False
        Me.GroupBox_Speed_0.Text = "速度"
        '
        'Text_Speed_0
        '
        Me.Text_Speed_0.AcceptsReturn = True
        Me.Text_Speed_0.BackColor = System.Drawing.SystemColors.Window
        Me.Text_Speed_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Speed_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_Speed_0.Location = New System.Drawing.Point(6, 23)
        Me.Text_Speed_0.MaxLength = 5
        Me.Text_Speed_0.Name = "Text_Speed_0"
        Me.Text_Speed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Speed_0.Size = New System.Drawing.Size(38, 19)
        Me.Text_Speed_0.TabIndex = 26
        Me.Text_Speed_0.Text = "1000"
        Me.Text_Speed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Speed_0
        '
        Me.Button_Speed_0.Location = New System.Drawing.Point(68, 15)
        Me.Button_Speed_0.Name = "Button_Speed_0"
        Me.Button_Speed_0.Size = New System.Drawing.Size(40, 34)
        Me.Button_Speed_0.TabIndex = 25
        Me.Button_Speed_0.Text = "設定"
        Me.Button_Speed_0.UseVisualStyleBackColor = True
        '
        'Label_SpeedUnit_0
        '
        Me.Label_SpeedUnit_0.AutoSize = True
        Me.Label_SpeedUnit_0.Location = New System.Drawing.Point(48, 25)
        Me.Label_SpeedUnit_0.Name = "Label_SpeedUnit_0"
        Me.Label_SpeedUnit_0.Size = New System.Drawing.Size(18, 12)
        Me.Label_SpeedUnit_0.TabIndex = 23
        Me.Label_SpeedUnit_0.Text = "Hz"
        Me.Label_SpeedUnit_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox_Position_0
        '
        Me.GroupBox_Position_0.Controls.Add(Me.Label_Position_0)
        Me.GroupBox_Position_0.Controls.Add(Me.Label_PosiUnit_0)
        Me.GroupBox_Position_0.Location = New System.Drawing.Point(125, 18)
        Me.GroupBox_Position_0.Name = "GroupBox_Position_0"
        Me.GroupBox_Position_0.Size = New System.Drawing.Size(131, 56)
        Me.GroupBox_Position_0.TabIndex = 1
        Me.GroupBox_Position_0.TabStop = False
        Me.GroupBox_Position_0.Text = "現在位置"
        '
        'Label_Position_0
        '
        Me.Label_Position_0.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Position_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_0.Location = New System.Drawing.Point(6, 23)
        Me.Label_Position_0.Name = "Label_Position_0"
        Me.Label_Position_0.Size = New System.Drawing.Size(77, 19)
        Me.Label_Position_0.TabIndex = 24
        Me.Label_Position_0.Text = "100"
        Me.Label_Position_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_PosiUnit_0
        '
        Me.Label_PosiUnit_0.Location = New System.Drawing.Point(84, 25)
        Me.Label_PosiUnit_0.Name = "Label_PosiUnit_0"
        Me.Label_PosiUnit_0.Size = New System.Drawing.Size(42, 26)
        Me.Label_PosiUnit_0.TabIndex = 23
        Me.Label_PosiUnit_0.Text = "μm"
        '
        'Button_Stop_0
        '
        Me.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_0.Image = CType(resources.GetObject("Button_Stop_0.Image"), System.Drawing.Image)
        Me.Button_Stop_0.Location = New System.Drawing.Point(262, 33)
        Me.Button_Stop_0.Name = "Button_Stop_0"
        Me.Button_Stop_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_0.TabIndex = 26
        Me.Button_Stop_0.UseVisualStyleBackColor = True
        '
        'Button_Origin_0
        '
        Me.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_0.Image = CType(resources.GetObject("Button_Origin_0.Image"), System.Drawing.Image)
        Me.Button_Origin_0.Location = New System.Drawing.Point(298, 33)
        Me.Button_Origin_0.Name = "Button_Origin_0"
        Me.Button_Origin_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_0.TabIndex = 27
        Me.Button_Origin_0.UseVisualStyleBackColor = True
        '
        'Button_Return0_0
        '
        Me.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_0.Image = CType(resources.GetObject("Button_Return0_0.Image"), System.Drawing.Image)
        Me.Button_Return0_0.Location = New System.Drawing.Point(334, 33)
        Me.Button_Return0_0.Name = "Button_Return0_0"
        Me.Button_Return0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_0.TabIndex = 28
        Me.Button_Return0_0.UseVisualStyleBackColor = True
        '
        'Button_Set0_0
        '
        Me.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_0.Image = CType(resources.GetObject("Button_Set0_0.Image"), System.Drawing.Image)
        Me.Button_Set0_0.Location = New System.Drawing.Point(370, 33)
        Me.Button_Set0_0.Name = "Button_Set0_0"
        Me.Button_Set0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_0.TabIndex = 29
        Me.Button_Set0_0.UseVisualStyleBackColor = True
        '
        'GroupBox_Move1_0
        '
        Me.GroupBox_Move1_0.Controls.Add(Me.Button_Right_0)
        Me.GroupBox_Move1_0.Controls.Add(Me.TextBox_Move_0)
        Me.GroupBox_Move1_0.Controls.Add(Me.Button_Left_0)
        Me.GroupBox_Move1_0.Controls.Add(Me.Label_MoveUnit_0)
        Me.GroupBox_Move1_0.Location = New System.Drawing.Point(410, 18)
        Me.GroupBox_Move1_0.Name = "GroupBox_Move1_0"
        Me.GroupBox_Move1_0.Size = New System.Drawing.Size(213, 56)
        Me.GroupBox_Move1_0.TabIndex = 30
        Me.GroupBox_Move1_0.TabStop = False
        Me.GroupBox_Move1_0.Text = "指定量移動"
        '
        'Button_Right_0
        '
        Me.Button_Right_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Right_0.Image = CType(resources.GetObject("Button_Right_0.Image"), System.Drawing.Image)
        Me.Button_Right_0.Location = New System.Drawing.Point(172, 15)
        Me.Button_Right_0.Name = "Button_Right_0"
        Me.Button_Right_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Right_0.TabIndex = 32
        Me.Button_Right_0.UseVisualStyleBackColor = True
        '
        'TextBox_Move_0
        '
        Me.TextBox_Move_0.Location = New System.Drawing.Point(46, 23)
        Me.TextBox_Move_0.Name = "TextBox_Move_0"
        Me.TextBox_Move_0.Size = New System.Drawing.Size(78, 19)
        Me.TextBox_Move_0.TabIndex = 31
        Me.TextBox_Move_0.Text = "100"
        Me.TextBox_Move_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Left_0
        '
        Me.Button_Left_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Left_0.Image = CType(resources.GetObject("Button_Left_0.Image"), System.Drawing.Image)
        Me.Button_Left_0.Location = New System.Drawing.Point(6, 15)
        Me.Button_Left_0.Name = "Button_Left_0"
        Me.Button_Left_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Left_0.TabIndex = 30
        Me.Button_Left_0.UseVisualStyleBackColor = True
        '
        'Label_MoveUnit_0
        '
        Me.Label_MoveUnit_0.Location = New System.Drawing.Point(124, 25)
        Me.Label_MoveUnit_0.Name = "Label_MoveUnit_0"
        Me.Label_MoveUnit_0.Size = New System.Drawing.Size(42, 26)
        Me.Label_MoveUnit_0.TabIndex = 23
        Me.Label_MoveUnit_0.Text = "μm"
        '
        'GroupBox_Axis_0
        '
        Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Move2_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Move1_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Set0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Return0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Origin_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Stop_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Volt_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Step_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Position_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Speed_0)
        Me.GroupBox_Axis_0.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox_Axis_0.Name = "GroupBox_Axis_0"
        Me.GroupBox_Axis_0.Size = New System.Drawing.Size(1058, 86)
        Me.GroupBox_Axis_0.TabIndex = 0
        Me.GroupBox_Axis_0.TabStop = False
        Me.GroupBox_Axis_0.Text = "1軸"
        '
        'GroupBox_Move2_0
        '
        Me.GroupBox_Move2_0.Controls.Add(Me.Button_RightFF_0)
        Me.GroupBox_Move2_0.Controls.Add(Me.Button_LeftF_0)
        Me.GroupBox_Move2_0.Controls.Add(Me.Button_RightF_0)
        Me.GroupBox_Move2_0.Controls.Add(Me.Button_LeftFF_0)
        Me.GroupBox_Move2_0.Location = New System.Drawing.Point(629, 18)
        Me.GroupBox_Move2_0.Name = "GroupBox_Move2_0"
        Me.GroupBox_Move2_0.Size = New System.Drawing.Size(167, 56)
        Me.GroupBox_Move2_0.TabIndex = 31
        Me.GroupBox_Move2_0.TabStop = False
        Me.GroupBox_Move2_0.Text = "手動移動"
        '
        'Button_RightFF_0
        '
        Me.Button_RightFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RightFF_0.Image = CType(resources.GetObject("Button_RightFF_0.Image"), System.Drawing.Image)
        Me.Button_RightFF_0.Location = New System.Drawing.Point(127, 15)
        Me.Button_RightFF_0.Name = "Button_RightFF_0"
        Me.Button_RightFF_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_RightFF_0.TabIndex = 34
        Me.Button_RightFF_0.UseVisualStyleBackColor = True
        '
        'Button_LeftF_0
        '
        Me.Button_LeftF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_LeftF_0.Image = CType(resources.GetObject("Button_LeftF_0.Image"), System.Drawing.Image)
        Me.Button_LeftF_0.Location = New System.Drawing.Point(42, 15)
        Me.Button_LeftF_0.Name = "Button_LeftF_0"
        Me.Button_LeftF_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_LeftF_0.TabIndex = 33
        Me.Button_LeftF_0.UseVisualStyleBackColor = True
        '
        'Button_RightF_0
        '
        Me.Button_RightF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RightF_0.Image = CType(resources.GetObject("Button_RightF_0.Image"), System.Drawing.Image)
        Me.Button_RightF_0.Location = New System.Drawing.Point(91, 15)
        Me.Button_RightF_0.Name = "Button_RightF_0"
        Me.Button_RightF_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_RightF_0.TabIndex = 32
        Me.Button_RightF_0.UseVisualStyleBackColor = True
        '
        'Button_LeftFF_0
        '
        Me.Button_LeftFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_LeftFF_0.Image = CType(resources.GetObject("Button_LeftFF_0.Image"), System.Drawing.Image)
        Me.Button_LeftFF_0.Location = New System.Drawing.Point(6, 15)
        Me.Button_LeftFF_0.Name = "Button_LeftFF_0"
        Me.Button_LeftFF_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_LeftFF_0.TabIndex = 30
        Me.Button_LeftFF_0.UseVisualStyleBackColor = True
        '
        'GroupBox_Volt_0
        '
        Me.GroupBox_Volt_0.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Volt_0.Controls.Add(Me.Label_VoltUnit_0)
        Me.GroupBox_Volt_0.Controls.Add(Me.Text_Volt_0)
        Me.GroupBox_Volt_0.Controls.Add(Me.Button_Volt_0)
        Me.GroupBox_Volt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Volt_0.Location = New System.Drawing.Point(954, 18)
        Me.GroupBox_Volt_0.Name = "GroupBox_Volt_0"
        Me.GroupBox_Volt_0.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Volt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Volt_0.Size = New System.Drawing.Size(96, 56)
        Me.GroupBox_Volt_0.TabIndex = 33
        Me.GroupBox_Volt_0.TabStop = False
        Me.GroupBox_Volt_0.Text = "印加電圧"
        '
        'Label_VoltUnit_0
        '
        Me.Label_VoltUnit_0.AutoSize = True
        Me.Label_VoltUnit_0.Location = New System.Drawing.Point(38, 23)
        Me.Label_VoltUnit_0.Name = "Label_VoltUnit_0"
        Me.Label_VoltUnit_0.Size = New System.Drawing.Size(13, 12)
        Me.Label_VoltUnit_0.TabIndex = 33
        Me.Label_VoltUnit_0.Text = "V"
        Me.Label_VoltUnit_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Volt_0
        '
        Me.Text_Volt_0.Location = New System.Drawing.Point(6, 20)
        Me.Text_Volt_0.Name = "Text_Volt_0"
        Me.Text_Volt_0.Size = New System.Drawing.Size(29, 19)
        Me.Text_Volt_0.TabIndex = 32
        Me.Text_Volt_0.Text = "20"
        Me.Text_Volt_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Volt_0
        '
        Me.Button_Volt_0.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Volt_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Volt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Volt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Volt_0.Image = CType(resources.GetObject("Button_Volt_0.Image"), System.Drawing.Image)
        Me.Button_Volt_0.Location = New System.Drawing.Point(57, 15)
        Me.Button_Volt_0.Name = "Button_Volt_0"
        Me.Button_Volt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Volt_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Volt_0.TabIndex = 15
        Me.Button_Volt_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Volt_0.UseVisualStyleBackColor = False
        '
        'GroupBox_Step_0
        '
        Me.GroupBox_Step_0.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Step_0.Controls.Add(Me.Radio_StepDirP_0)
        Me.GroupBox_Step_0.Controls.Add(Me.Radio_StepDirM_0)
        Me.GroupBox_Step_0.Controls.Add(Me.Button_Step_0)
        Me.GroupBox_Step_0.Controls.Add(Me.TextBox_Step_0)
        Me.GroupBox_Step_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Step_0.Location = New System.Drawing.Point(802, 18)
        Me.GroupBox_Step_0.Name = "GroupBox_Step_0"
        Me.GroupBox_Step_0.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Step_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Step_0.Size = New System.Drawing.Size(146, 56)
        Me.GroupBox_Step_0.TabIndex = 32
        Me.GroupBox_Step_0.TabStop = False
        Me.GroupBox_Step_0.Text = "ｽﾃｯﾌﾟ移動"
        '
        'Radio_StepDirP_0
        '
        Me.Radio_StepDirP_0.AutoSize = True
        Me.Radio_StepDirP_0.Location = New System.Drawing.Point(79, 22)
        Me.Radio_StepDirP_0.Name = "Radio_StepDirP_0"
        Me.Radio_StepDirP_0.Size = New System.Drawing.Size(29, 16)
        Me.Radio_StepDirP_0.TabIndex = 20
        Me.Radio_StepDirP_0.TabStop = True
        Me.Radio_StepDirP_0.Text = "+"
        Me.Radio_StepDirP_0.UseVisualStyleBackColor = True
        '
        'Radio_StepDirM_0
        '
        Me.Radio_StepDirM_0.AutoSize = True
        Me.Radio_StepDirM_0.Location = New System.Drawing.Point(50, 22)
        Me.Radio_StepDirM_0.Name = "Radio_StepDirM_0"
        Me.Radio_StepDirM_0.Size = New System.Drawing.Size(29, 16)
        Me.Radio_StepDirM_0.TabIndex = 19
        Me.Radio_StepDirM_0.TabStop = True
        Me.Radio_StepDirM_0.Text = "-"
        Me.Radio_StepDirM_0.UseVisualStyleBackColor = True
        '
        'Button_Step_0
        '
        Me.Button_Step_0.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Step_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Step_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Step_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Step_0.Image = CType(resources.GetObject("Button_Step_0.Image"), System.Drawing.Image)
        Me.Button_Step_0.Location = New System.Drawing.Point(107, 15)
        Me.Button_Step_0.Name = "Button_Step_0"
        Me.Button_Step_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Step_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Step_0.TabIndex = 18
        Me.Button_Step_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Step_0.UseVisualStyleBackColor = False
        '
        'TextBox_Step_0
        '
        Me.TextBox_Step_0.AcceptsReturn = True
        Me.TextBox_Step_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Step_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Step_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Step_0.Location = New System.Drawing.Point(6, 20)
        Me.TextBox_Step_0.MaxLength = 5
        Me.TextBox_Step_0.Name = "TextBox_Step_0"
        Me.TextBox_Step_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Step_0.Size = New System.Drawing.Size(38, 19)
        Me.TextBox_Step_0.TabIndex = 17
        Me.TextBox_Step_0.Text = "10"
        Me.TextBox_Step_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox_Axis_1
        '
        Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Volt_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Step_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Move2_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Move1_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Set0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Return0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Origin_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Stop_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Position_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Speed_1)
        Me.GroupBox_Axis_1.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox_Axis_1.Name = "GroupBox_Axis_1"
        Me.GroupBox_Axis_1.Size = New System.Drawing.Size(1058, 86)
        Me.GroupBox_Axis_1.TabIndex = 7
        Me.GroupBox_Axis_1.TabStop = False
        Me.GroupBox_Axis_1.Text = "2軸"
        '
        'GroupBox_Volt_1
        '
        Me.GroupBox_Volt_1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Volt_1.Controls.Add(Me.Label_VoltUnit_1)
        Me.GroupBox_Volt_1.Controls.Add(Me.Text_Volt_1)
        Me.GroupBox_Volt_1.Controls.Add(Me.Button_Volt_1)
        Me.GroupBox_Volt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Volt_1.Location = New System.Drawing.Point(954, 18)
        Me.GroupBox_Volt_1.Name = "GroupBox_Volt_1"
        Me.GroupBox_Volt_1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Volt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Volt_1.Size = New System.Drawing.Size(96, 56)
        Me.GroupBox_Volt_1.TabIndex = 34
        Me.GroupBox_Volt_1.TabStop = False
        Me.GroupBox_Volt_1.Text = "印加電圧"
        '
        'Label_VoltUnit_1
        '
        Me.Label_VoltUnit_1.AutoSize = True
        Me.Label_VoltUnit_1.Location = New System.Drawing.Point(38, 23)
        Me.Label_VoltUnit_1.Name = "Label_VoltUnit_1"
        Me.Label_VoltUnit_1.Size = New System.Drawing.Size(13, 12)
        Me.Label_VoltUnit_1.TabIndex = 33
        Me.Label_VoltUnit_1.Text = "V"
        Me.Label_VoltUnit_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Volt_1
        '
        Me.Text_Volt_1.Location = New System.Drawing.Point(6, 20)
        Me.Text_Volt_1.Name = "Text_Volt_1"
        Me.Text_Volt_1.Size = New System.Drawing.Size(29, 19)
        Me.Text_Volt_1.TabIndex = 32
        Me.Text_Volt_1.Text = "20"
        Me.Text_Volt_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Volt_1
        '
        Me.Button_Volt_1.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Volt_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Volt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Volt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Volt_1.Image = CType(resources.GetObject("Button_Volt_1.Image"), System.Drawing.Image)
        Me.Button_Volt_1.Location = New System.Drawing.Point(57, 15)
        Me.Button_Volt_1.Name = "Button_Volt_1"
        Me.Button_Volt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Volt_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Volt_1.TabIndex = 15
        Me.Button_Volt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Volt_1.UseVisualStyleBackColor = False
        '
        'GroupBox_Step_1
        '
        Me.GroupBox_Step_1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Step_1.Controls.Add(Me.Radio_StepDirP_1)
        Me.GroupBox_Step_1.Controls.Add(Me.Radio_StepDirM_1)
        Me.GroupBox_Step_1.Controls.Add(Me.Button_Step_1)
        Me.GroupBox_Step_1.Controls.Add(Me.TextBox_Step_1)
        Me.GroupBox_Step_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Step_1.Location = New System.Drawing.Point(802, 18)
        Me.GroupBox_Step_1.Name = "GroupBox_Step_1"
        Me.GroupBox_Step_1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Step_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Step_1.Size = New System.Drawing.Size(146, 56)
        Me.GroupBox_Step_1.TabIndex = 33
        Me.GroupBox_Step_1.TabStop = False
        Me.GroupBox_Step_1.Text = "ｽﾃｯﾌﾟ移動"
        '
        'Radio_StepDirP_1
        '
        Me.Radio_StepDirP_1.AutoSize = True
        Me.Radio_StepDirP_1.Location = New System.Drawing.Point(79, 22)
        Me.Radio_StepDirP_1.Name = "Radio_StepDirP_1"
        Me.Radio_StepDirP_1.Size = New System.Drawing.Size(29, 16)
        Me.Radio_StepDirP_1.TabIndex = 20
        Me.Radio_StepDirP_1.TabStop = True
        Me.Radio_StepDirP_1.Text = "+"
        Me.Radio_StepDirP_1.UseVisualStyleBackColor = True
        '
        'Radio_StepDirM_1
        '
        Me.Radio_StepDirM_1.AutoSize = True
        Me.Radio_StepDirM_1.Location = New System.Drawing.Point(50, 22)
        Me.Radio_StepDirM_1.Name = "Radio_StepDirM_1"
        Me.Radio_StepDirM_1.Size = New System.Drawing.Size(29, 16)
        Me.Radio_StepDirM_1.TabIndex = 19
        Me.Radio_StepDirM_1.TabStop = True
        Me.Radio_StepDirM_1.Text = "-"
        Me.Radio_StepDirM_1.UseVisualStyleBackColor = True
        '
        'Button_Step_1
        '
        Me.Button_Step_1.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Step_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Step_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Step_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Step_1.Image = CType(resources.GetObject("Button_Step_1.Image"), System.Drawing.Image)
        Me.Button_Step_1.Location = New System.Drawing.Point(107, 15)
        Me.Button_Step_1.Name = "Button_Step_1"
        Me.Button_Step_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Step_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Step_1.TabIndex = 18
        Me.Button_Step_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Step_1.UseVisualStyleBackColor = False
        '
        'TextBox_Step_1
        '
        Me.TextBox_Step_1.AcceptsReturn = True
        Me.TextBox_Step_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Step_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Step_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Step_1.Location = New System.Drawing.Point(6, 20)
        Me.TextBox_Step_1.MaxLength = 5
        Me.TextBox_Step_1.Name = "TextBox_Step_1"
        Me.TextBox_Step_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Step_1.Size = New System.Drawing.Size(38, 19)
        Me.TextBox_Step_1.TabIndex = 17
        Me.TextBox_Step_1.Text = "10"
        Me.TextBox_Step_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox_Move2_1
        '
        Me.GroupBox_Move2_1.Controls.Add(Me.Button_RightFF_1)
        Me.GroupBox_Move2_1.Controls.Add(Me.Button_LeftF_1)
        Me.GroupBox_Move2_1.Controls.Add(Me.Button_RightF_1)
        Me.GroupBox_Move2_1.Controls.Add(Me.Button_LeftFF_1)
        Me.GroupBox_Move2_1.Location = New System.Drawing.Point(629, 18)
        Me.GroupBox_Move2_1.Name = "GroupBox_Move2_1"
        Me.GroupBox_Move2_1.Size = New System.Drawing.Size(167, 56)
        Me.GroupBox_Move2_1.TabIndex = 31
        Me.GroupBox_Move2_1.TabStop = False
        Me.GroupBox_Move2_1.Text = "手動移動"
        '
        'Button_RightFF_1
        '
        Me.Button_RightFF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RightFF_1.Image = CType(resources.GetObject("Button_RightFF_1.Image"), System.Drawing.Image)
        Me.Button_RightFF_1.Location = New System.Drawing.Point(127, 15)
        Me.Button_RightFF_1.Name = "Button_RightFF_1"
        Me.Button_RightFF_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_RightFF_1.TabIndex = 34
        Me.Button_RightFF_1.UseVisualStyleBackColor = True
        '
        'Button_LeftF_1
        '
        Me.Button_LeftF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_LeftF_1.Image = CType(resources.GetObject("Button_LeftF_1.Image"), System.Drawing.Image)
        Me.Button_LeftF_1.Location = New System.Drawing.Point(42, 15)
        Me.Button_LeftF_1.Name = "Button_LeftF_1"
        Me.Button_LeftF_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_LeftF_1.TabIndex = 33
        Me.Button_LeftF_1.UseVisualStyleBackColor = True
        '
        'Button_RightF_1
        '
        Me.Button_RightF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RightF_1.Image = CType(resources.GetObject("Button_RightF_1.Image"), System.Drawing.Image)
        Me.Button_RightF_1.Location = New System.Drawing.Point(91, 15)
        Me.Button_RightF_1.Name = "Button_RightF_1"
        Me.Button_RightF_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_RightF_1.TabIndex = 32
        Me.Button_RightF_1.UseVisualStyleBackColor = True
        '
        'Button_LeftFF_1
        '
        Me.Button_LeftFF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_LeftFF_1.Image = CType(resources.GetObject("Button_LeftFF_1.Image"), System.Drawing.Image)
        Me.Button_LeftFF_1.Location = New System.Drawing.Point(6, 15)
        Me.Button_LeftFF_1.Name = "Button_LeftFF_1"
        Me.Button_LeftFF_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_LeftFF_1.TabIndex = 30
        Me.Button_LeftFF_1.UseVisualStyleBackColor = True
        '
        'GroupBox_Move1_1
        '
        Me.GroupBox_Move1_1.Controls.Add(Me.Button_Right_1)
        Me.GroupBox_Move1_1.Controls.Add(Me.TextBox_Move_1)
        Me.GroupBox_Move1_1.Controls.Add(Me.Button_Left_1)
        Me.GroupBox_Move1_1.Controls.Add(Me.Label_MoveUnit_1)
        Me.GroupBox_Move1_1.Location = New System.Drawing.Point(410, 18)
        Me.GroupBox_Move1_1.Name = "GroupBox_Move1_1"
        Me.GroupBox_Move1_1.Size = New System.Drawing.Size(213, 56)
        Me.GroupBox_Move1_1.TabIndex = 30
        Me.GroupBox_Move1_1.TabStop = False
        Me.GroupBox_Move1_1.Text = "指定量移動"
        '
        'Button_Right_1
        '
        Me.Button_Right_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Right_1.Image = CType(resources.GetObject("Button_Right_1.Image"), System.Drawing.Image)
        Me.Button_Right_1.Location = New System.Drawing.Point(172, 15)
        Me.Button_Right_1.Name = "Button_Right_1"
        Me.Button_Right_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Right_1.TabIndex = 32
        Me.Button_Right_1.UseVisualStyleBackColor = True
        '
        'TextBox_Move_1
        '
        Me.TextBox_Move_1.Location = New System.Drawing.Point(46, 23)
        Me.TextBox_Move_1.Name = "TextBox_Move_1"
        Me.TextBox_Move_1.Size = New System.Drawing.Size(78, 19)
        Me.TextBox_Move_1.TabIndex = 31
        Me.TextBox_Move_1.Text = "100"
        Me.TextBox_Move_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Left_1
        '
        Me.Button_Left_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Left_1.Image = CType(resources.GetObject("Button_Left_1.Image"), System.Drawing.Image)
        Me.Button_Left_1.Location = New System.Drawing.Point(6, 15)
        Me.Button_Left_1.Name = "Button_Left_1"
        Me.Button_Left_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Left_1.TabIndex = 30
        Me.Button_Left_1.UseVisualStyleBackColor = True
        '
        'Label_MoveUnit_1
        '
        Me.Label_MoveUnit_1.Location = New System.Drawing.Point(124, 25)
        Me.Label_MoveUnit_1.Name = "Label_MoveUnit_1"
        Me.Label_MoveUnit_1.Size = New System.Drawing.Size(42, 26)
        Me.Label_MoveUnit_1.TabIndex = 23
        Me.Label_MoveUnit_1.Text = "μm"
        '
        'Button_Set0_1
        '
        Me.Button_Set0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_1.Image = CType(resources.GetObject("Button_Set0_1.Image"), System.Drawing.Image)
        Me.Button_Set0_1.Location = New System.Drawing.Point(370, 33)
        Me.Button_Set0_1.Name = "Button_Set0_1"
        Me.Button_Set0_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_1.TabIndex = 29
        Me.Button_Set0_1.UseVisualStyleBackColor = True
        '
        'Button_Return0_1
        '
        Me.Button_Return0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_1.Image = CType(resources.GetObject("Button_Return0_1.Image"), System.Drawing.Image)
        Me.Button_Return0_1.Location = New System.Drawing.Point(334, 33)
        Me.Button_Return0_1.Name = "Button_Return0_1"
        Me.Button_Return0_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_1.TabIndex = 28
        Me.Button_Return0_1.UseVisualStyleBackColor = True
        '
        'Button_Origin_1
        '
        Me.Button_Origin_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_1.Image = CType(resources.GetObject("Button_Origin_1.Image"), System.Drawing.Image)
        Me.Button_Origin_1.Location = New System.Drawing.Point(298, 33)
        Me.Button_Origin_1.Name = "Button_Origin_1"
        Me.Button_Origin_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_1.TabIndex = 27
        Me.Button_Origin_1.UseVisualStyleBackColor = True
        '
        'Button_Stop_1
        '
        Me.Button_Stop_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_1.Image = CType(resources.GetObject("Button_Stop_1.Image"), System.Drawing.Image)
        Me.Button_Stop_1.Location = New System.Drawing.Point(262, 33)
        Me.Button_Stop_1.Name = "Button_Stop_1"
        Me.Button_Stop_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_1.TabIndex = 26
        Me.Button_Stop_1.UseVisualStyleBackColor = True
        '
        'GroupBox_Position_1
        '
        Me.GroupBox_Position_1.Controls.Add(Me.Label_Position_1)
        Me.GroupBox_Position_1.Controls.Add(Me.Label_PosiUnit_1)
        Me.GroupBox_Position_1.Location = New System.Drawing.Point(125, 18)
        Me.GroupBox_Position_1.Name = "GroupBox_Position_1"
        Me.GroupBox_Position_1.Size = New System.Drawing.Size(131, 56)
        Me.GroupBox_Position_1.TabIndex = 1
        Me.GroupBox_Position_1.TabStop = False
        Me.GroupBox_Position_1.Text = "現在位置"
        '
        'Label_Position_1
        '
        Me.Label_Position_1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Position_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_1.Location = New System.Drawing.Point(6, 23)
        Me.Label_Position_1.Name = "Label_Position_1"
        Me.Label_Position_1.Size = New System.Drawing.Size(77, 19)
        Me.Label_Position_1.TabIndex = 24
        Me.Label_Position_1.Text = "100"
        Me.Label_Position_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_PosiUnit_1
        '
        Me.Label_PosiUnit_1.Location = New System.Drawing.Point(84, 25)
        Me.Label_PosiUnit_1.Name = "Label_PosiUnit_1"
        Me.Label_PosiUnit_1.Size = New System.Drawing.Size(42, 26)
        Me.Label_PosiUnit_1.TabIndex = 23
        Me.Label_PosiUnit_1.Text = "μm"
        '
        'GroupBox_Speed_1
        '
        Me.GroupBox_Speed_1.Controls.Add(Me.Text_Speed_1)
        Me.GroupBox_Speed_1.Controls.Add(Me.Button_Speed_1)
        Me.GroupBox_Speed_1.Controls.Add(Me.Label_SpeedUnit_1)
        Me.GroupBox_Speed_1.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox_Speed_1.Name = "GroupBox_Speed_1"
        Me.GroupBox_Speed_1.Size = New System.Drawing.Size(113, 56)
        Me.GroupBox_Speed_1.TabIndex = 0
        Me.GroupBox_Speed_1.TabStop = False
        Me.GroupBox_Speed_1.Text = "速度"
        '
        'Text_Speed_1
        '
        Me.Text_Speed_1.AcceptsReturn = True
        Me.Text_Speed_1.BackColor = System.Drawing.SystemColors.Window
        Me.Text_Speed_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Speed_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_Speed_1.Location = New System.Drawing.Point(6, 23)
        Me.Text_Speed_1.MaxLength = 5
        Me.Text_Speed_1.Name = "Text_Speed_1"
        Me.Text_Speed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Speed_1.Size = New System.Drawing.Size(38, 19)
        Me.Text_Speed_1.TabIndex = 27
        Me.Text_Speed_1.Text = "1000"
        Me.Text_Speed_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Speed_1
        '
        Me.Button_Speed_1.Location = New System.Drawing.Point(68, 15)
        Me.Button_Speed_1.Name = "Button_Speed_1"
        Me.Button_Speed_1.Size = New System.Drawing.Size(40, 34)
        Me.Button_Speed_1.TabIndex = 25
        Me.Button_Speed_1.Text = "設定"
        Me.Button_Speed_1.UseVisualStyleBackColor = True
        '
        'Label_SpeedUnit_1
        '
        Me.Label_SpeedUnit_1.AutoSize = True
        Me.Label_SpeedUnit_1.Location = New System.Drawing.Point(48, 25)
        Me.Label_SpeedUnit_1.Name = "Label_SpeedUnit_1"
        Me.Label_SpeedUnit_1.Size = New System.Drawing.Size(18, 12)
        Me.Label_SpeedUnit_1.TabIndex = 23
        Me.Label_SpeedUnit_1.Text = "Hz"
        Me.Label_SpeedUnit_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox_Axis_2
        '
        Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Volt_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Step_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Move2_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Move1_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Set0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Return0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Origin_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Stop_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Position_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Speed_2)
        Me.GroupBox_Axis_2.Location = New System.Drawing.Point(8, 196)
        Me.GroupBox_Axis_2.Name = "GroupBox_Axis_2"
        Me.GroupBox_Axis_2.Size = New System.Drawing.Size(1058, 86)
        Me.GroupBox_Axis_2.TabIndex = 8
        Me.GroupBox_Axis_2.TabStop = False
        Me.GroupBox_Axis_2.Text = "3軸"
        '
        'GroupBox_Volt_2
        '
        Me.GroupBox_Volt_2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Volt_2.Controls.Add(Me.Label_VoltUnit_2)
        Me.GroupBox_Volt_2.Controls.Add(Me.Text_Volt_2)
        Me.GroupBox_Volt_2.Controls.Add(Me.Button_Volt_2)
        Me.GroupBox_Volt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Volt_2.Location = New System.Drawing.Point(954, 18)
        Me.GroupBox_Volt_2.Name = "GroupBox_Volt_2"
        Me.GroupBox_Volt_2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Volt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Volt_2.Size = New System.Drawing.Size(96, 56)
        Me.GroupBox_Volt_2.TabIndex = 34
        Me.GroupBox_Volt_2.TabStop = False
        Me.GroupBox_Volt_2.Text = "印加電圧"
        '
        'Label_VoltUnit_2
        '
        Me.Label_VoltUnit_2.AutoSize = True
        Me.Label_VoltUnit_2.Location = New System.Drawing.Point(38, 23)
        Me.Label_VoltUnit_2.Name = "Label_VoltUnit_2"
        Me.Label_VoltUnit_2.Size = New System.Drawing.Size(13, 12)
        Me.Label_VoltUnit_2.TabIndex = 33
        Me.Label_VoltUnit_2.Text = "V"
        Me.Label_VoltUnit_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_Volt_2
        '
        Me.Text_Volt_2.Location = New System.Drawing.Point(6, 20)
        Me.Text_Volt_2.Name = "Text_Volt_2"
        Me.Text_Volt_2.Size = New System.Drawing.Size(29, 19)
        Me.Text_Volt_2.TabIndex = 32
        Me.Text_Volt_2.Text = "20"
        Me.Text_Volt_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Volt_2
        '
        Me.Button_Volt_2.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Volt_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Volt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Volt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Volt_2.Image = CType(resources.GetObject("Button_Volt_2.Image"), System.Drawing.Image)
        Me.Button_Volt_2.Location = New System.Drawing.Point(57, 15)
        Me.Button_Volt_2.Name = "Button_Volt_2"
        Me.Button_Volt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Volt_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Volt_2.TabIndex = 15
        Me.Button_Volt_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Volt_2.UseVisualStyleBackColor = False
        '
        'GroupBox_Step_2
        '
        Me.GroupBox_Step_2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Step_2.Controls.Add(Me.Radio_StepDirP_2)
        Me.GroupBox_Step_2.Controls.Add(Me.Radio_StepDirM_2)
        Me.GroupBox_Step_2.Controls.Add(Me.Button_Step_2)
        Me.GroupBox_Step_2.Controls.Add(Me.TextBox_Step_2)
        Me.GroupBox_Step_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Step_2.Location = New System.Drawing.Point(802, 18)
        Me.GroupBox_Step_2.Name = "GroupBox_Step_2"
        Me.GroupBox_Step_2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Step_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Step_2.Size = New System.Drawing.Size(146, 56)
        Me.GroupBox_Step_2.TabIndex = 33
        Me.GroupBox_Step_2.TabStop = False
        Me.GroupBox_Step_2.Text = "ｽﾃｯﾌﾟ移動"
        '
        'Radio_StepDirP_2
        '
        Me.Radio_StepDirP_2.AutoSize = True
        Me.Radio_StepDirP_2.Location = New System.Drawing.Point(79, 22)
        Me.Radio_StepDirP_2.Name = "Radio_StepDirP_2"
        Me.Radio_StepDirP_2.Size = New System.Drawing.Size(29, 16)
        Me.Radio_StepDirP_2.TabIndex = 20
        Me.Radio_StepDirP_2.TabStop = True
        Me.Radio_StepDirP_2.Text = "+"
        Me.Radio_StepDirP_2.UseVisualStyleBackColor = True
        '
        'Radio_StepDirM_2
        '
        Me.Radio_StepDirM_2.AutoSize = True
        Me.Radio_StepDirM_2.Location = New System.Drawing.Point(50, 22)
        Me.Radio_StepDirM_2.Name = "Radio_StepDirM_2"
        Me.Radio_StepDirM_2.Size = New System.Drawing.Size(29, 16)
        Me.Radio_StepDirM_2.TabIndex = 19
        Me.Radio_StepDirM_2.TabStop = True
        Me.Radio_StepDirM_2.Text = "-"
        Me.Radio_StepDirM_2.UseVisualStyleBackColor = True
        '
        'Button_Step_2
        '
        Me.Button_Step_2.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Step_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Step_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Step_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Step_2.Image = CType(resources.GetObject("Button_Step_2.Image"), System.Drawing.Image)
        Me.Button_Step_2.Location = New System.Drawing.Point(107, 15)
        Me.Button_Step_2.Name = "Button_Step_2"
        Me.Button_Step_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_Step_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Step_2.TabIndex = 18
        Me.Button_Step_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Step_2.UseVisualStyleBackColor = False
        '
        'TextBox_Step_2
        '
        Me.TextBox_Step_2.AcceptsReturn = True
        Me.TextBox_Step_2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Step_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Step_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Step_2.Location = New System.Drawing.Point(6, 20)
        Me.TextBox_Step_2.MaxLength = 5
        Me.TextBox_Step_2.Name = "TextBox_Step_2"
        Me.TextBox_Step_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Step_2.Size = New System.Drawing.Size(38, 19)
        Me.TextBox_Step_2.TabIndex = 17
        Me.TextBox_Step_2.Text = "10"
        Me.TextBox_Step_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox_Move2_2
        '
        Me.GroupBox_Move2_2.Controls.Add(Me.Button_RightFF_2)
        Me.GroupBox_Move2_2.Controls.Add(Me.Button_LeftF_2)
        Me.GroupBox_Move2_2.Controls.Add(Me.Button_RightF_2)
        Me.GroupBox_Move2_2.Controls.Add(Me.Button_LeftFF_2)
        Me.GroupBox_Move2_2.Location = New System.Drawing.Point(629, 18)
        Me.GroupBox_Move2_2.Name = "GroupBox_Move2_2"
        Me.GroupBox_Move2_2.Size = New System.Drawing.Size(167, 56)
        Me.GroupBox_Move2_2.TabIndex = 31
        Me.GroupBox_Move2_2.TabStop = False
        Me.GroupBox_Move2_2.Text = "手動移動"
        '
        'Button_RightFF_2
        '
        Me.Button_RightFF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RightFF_2.Image = CType(resources.GetObject("Button_RightFF_2.Image"), System.Drawing.Image)
        Me.Button_RightFF_2.Location = New System.Drawing.Point(127, 15)
        Me.Button_RightFF_2.Name = "Button_RightFF_2"
        Me.Button_RightFF_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_RightFF_2.TabIndex = 34
        Me.Button_RightFF_2.UseVisualStyleBackColor = True
        '
        'Button_LeftF_2
        '
        Me.Button_LeftF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_LeftF_2.Image = CType(resources.GetObject("Button_LeftF_2.Image"), System.Drawing.Image)
        Me.Button_LeftF_2.Location = New System.Drawing.Point(42, 15)
        Me.Button_LeftF_2.Name = "Button_LeftF_2"
        Me.Button_LeftF_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_LeftF_2.TabIndex = 33
        Me.Button_LeftF_2.UseVisualStyleBackColor = True
        '
        'Button_RightF_2
        '
        Me.Button_RightF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_RightF_2.Image = CType(resources.GetObject("Button_RightF_2.Image"), System.Drawing.Image)
        Me.Button_RightF_2.Location = New System.Drawing.Point(91, 15)
        Me.Button_RightF_2.Name = "Button_RightF_2"
        Me.Button_RightF_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_RightF_2.TabIndex = 32
        Me.Button_RightF_2.UseVisualStyleBackColor = True
        '
        'Button_LeftFF_2
        '
        Me.Button_LeftFF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_LeftFF_2.Image = CType(resources.GetObject("Button_LeftFF_2.Image"), System.Drawing.Image)
        Me.Button_LeftFF_2.Location = New System.Drawing.Point(6, 15)
        Me.Button_LeftFF_2.Name = "Button_LeftFF_2"
        Me.Button_LeftFF_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_LeftFF_2.TabIndex = 30
        Me.Button_LeftFF_2.UseVisualStyleBackColor = True
        '
        'GroupBox_Move1_2
        '
        Me.GroupBox_Move1_2.Controls.Add(Me.Button_Right_2)
        Me.GroupBox_Move1_2.Controls.Add(Me.TextBox_Move_2)
        Me.GroupBox_Move1_2.Controls.Add(Me.Button_Left_2)
        Me.GroupBox_Move1_2.Controls.Add(Me.Label_MoveUnit_2)
        Me.GroupBox_Move1_2.Location = New System.Drawing.Point(410, 18)
        Me.GroupBox_Move1_2.Name = "GroupBox_Move1_2"
        Me.GroupBox_Move1_2.Size = New System.Drawing.Size(213, 56)
        Me.GroupBox_Move1_2.TabIndex = 30
        Me.GroupBox_Move1_2.TabStop = False
        Me.GroupBox_Move1_2.Text = "指定量移動"
        '
        'Button_Right_2
        '
        Me.Button_Right_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Right_2.Image = CType(resources.GetObject("Button_Right_2.Image"), System.Drawing.Image)
        Me.Button_Right_2.Location = New System.Drawing.Point(172, 15)
        Me.Button_Right_2.Name = "Button_Right_2"
        Me.Button_Right_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Right_2.TabIndex = 32
        Me.Button_Right_2.UseVisualStyleBackColor = True
        '
        'TextBox_Move_2
        '
        Me.TextBox_Move_2.Location = New System.Drawing.Point(46, 23)
        Me.TextBox_Move_2.Name = "TextBox_Move_2"
        Me.TextBox_Move_2.Size = New System.Drawing.Size(78, 19)
        Me.TextBox_Move_2.TabIndex = 31
        Me.TextBox_Move_2.Text = "100"
        Me.TextBox_Move_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Left_2
        '
        Me.Button_Left_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Left_2.Image = CType(resources.GetObject("Button_Left_2.Image"), System.Drawing.Image)
        Me.Button_Left_2.Location = New System.Drawing.Point(6, 15)
        Me.Button_Left_2.Name = "Button_Left_2"
        Me.Button_Left_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Left_2.TabIndex = 30
        Me.Button_Left_2.UseVisualStyleBackColor = True
        '
        'Label_MoveUnit_2
        '
        Me.Label_MoveUnit_2.Location = New System.Drawing.Point(124, 25)
        Me.Label_MoveUnit_2.Name = "Label_MoveUnit_2"
        Me.Label_MoveUnit_2.Size = New System.Drawing.Size(42, 26)
        Me.Label_MoveUnit_2.TabIndex = 23
        Me.Label_MoveUnit_2.Text = "μm"
        '
        'Button_Set0_2
        '
        Me.Button_Set0_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_2.Image = CType(resources.GetObject("Button_Set0_2.Image"), System.Drawing.Image)
        Me.Button_Set0_2.Location = New System.Drawing.Point(370, 33)
        Me.Button_Set0_2.Name = "Button_Set0_2"
        Me.Button_Set0_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_2.TabIndex = 29
        Me.Button_Set0_2.UseVisualStyleBackColor = True
        '
        'Button_Return0_2
        '
        Me.Button_Return0_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_2.Image = CType(resources.GetObject("Button_Return0_2.Image"), System.Drawing.Image)
        Me.Button_Return0_2.Location = New System.Drawing.Point(334, 33)
        Me.Button_Return0_2.Name = "Button_Return0_2"
        Me.Button_Return0_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_2.TabIndex = 28
        Me.Button_Return0_2.UseVisualStyleBackColor = True
        '
        'Button_Origin_2
        '
        Me.Button_Origin_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_2.Image = CType(resources.GetObject("Button_Origin_2.Image"), System.Drawing.Image)
        Me.Button_Origin_2.Location = New System.Drawing.Point(298, 33)
        Me.Button_Origin_2.Name = "Button_Origin_2"
        Me.Button_Origin_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_2.TabIndex = 27
        Me.Button_Origin_2.UseVisualStyleBackColor = True
        '
        'Button_Stop_2
        '
        Me.Button_Stop_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_2.Image = CType(resources.GetObject("Button_Stop_2.Image"), System.Drawing.Image)
        Me.Button_Stop_2.Location = New System.Drawing.Point(262, 33)
        Me.Button_Stop_2.Name = "Button_Stop_2"
        Me.Button_Stop_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_2.TabIndex = 26
        Me.Button_Stop_2.UseVisualStyleBackColor = True
        '
        'GroupBox_Position_2
        '
        Me.GroupBox_Position_2.Controls.Add(Me.Label_Position_2)
        Me.GroupBox_Position_2.Controls.Add(Me.Label_PosiUnit_2)
        Me.GroupBox_Position_2.Location = New System.Drawing.Point(125, 18)
        Me.GroupBox_Position_2.Name = "GroupBox_Position_2"
        Me.GroupBox_Position_2.Size = New System.Drawing.Size(131, 56)
        Me.GroupBox_Position_2.TabIndex = 1
        Me.GroupBox_Position_2.TabStop = False
        Me.GroupBox_Position_2.Text = "現在位置"
        '
        'Label_Position_2
        '
        Me.Label_Position_2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Position_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_2.Location = New System.Drawing.Point(6, 23)
        Me.Label_Position_2.Name = "Label_Position_2"
        Me.Label_Position_2.Size = New System.Drawing.Size(77, 19)
        Me.Label_Position_2.TabIndex = 24
        Me.Label_Position_2.Text = "100"
        Me.Label_Position_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_PosiUnit_2
        '
        Me.Label_PosiUnit_2.Location = New System.Drawing.Point(84, 25)
        Me.Label_PosiUnit_2.Name = "Label_PosiUnit_2"
        Me.Label_PosiUnit_2.Size = New System.Drawing.Size(42, 26)
        Me.Label_PosiUnit_2.TabIndex = 23
        Me.Label_PosiUnit_2.Text = "μm"
        '
        'GroupBox_Speed_2
        '
        Me.GroupBox_Speed_2.Controls.Add(Me.Text_Speed_2)
        Me.GroupBox_Speed_2.Controls.Add(Me.Button_Speed_2)
        Me.GroupBox_Speed_2.Controls.Add(Me.Label_SpeedUnit_2)
        Me.GroupBox_Speed_2.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox_Speed_2.Name = "GroupBox_Speed_2"
        Me.GroupBox_Speed_2.Size = New System.Drawing.Size(113, 56)
        Me.GroupBox_Speed_2.TabIndex = 0
        Me.GroupBox_Speed_2.TabStop = False
        Me.GroupBox_Speed_2.Text = "速度"
        '
        'Text_Speed_2
        '
        Me.Text_Speed_2.AcceptsReturn = True
        Me.Text_Speed_2.BackColor = System.Drawing.SystemColors.Window
        Me.Text_Speed_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Speed_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_Speed_2.Location = New System.Drawing.Point(6, 23)
        Me.Text_Speed_2.MaxLength = 5
        Me.Text_Speed_2.Name = "Text_Speed_2"
        Me.Text_Speed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_Speed_2.Size = New System.Drawing.Size(38, 19)
        Me.Text_Speed_2.TabIndex = 28
        Me.Text_Speed_2.Text = "1000"
        Me.Text_Speed_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button_Speed_2
        '
        Me.Button_Speed_2.Location = New System.Drawing.Point(68, 15)
        Me.Button_Speed_2.Name = "Button_Speed_2"
        Me.Button_Speed_2.Size = New System.Drawing.Size(40, 34)
        Me.Button_Speed_2.TabIndex = 25
        Me.Button_Speed_2.Text = "設定"
        Me.Button_Speed_2.UseVisualStyleBackColor = True
        '
        'Label_SpeedUnit_2
        '
        Me.Label_SpeedUnit_2.AutoSize = True
        Me.Label_SpeedUnit_2.Location = New System.Drawing.Point(48, 25)
        Me.Label_SpeedUnit_2.Name = "Label_SpeedUnit_2"
        Me.Label_SpeedUnit_2.Size = New System.Drawing.Size(18, 12)
        Me.Label_SpeedUnit_2.TabIndex = 23
        Me.Label_SpeedUnit_2.Text = "Hz"
        Me.Label_SpeedUnit_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'AxisCtlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1074, 328)
        Me.Controls.Add(Me.EndCmd)
        Me.Controls.Add(Me.GroupBox_Axis_2)
        Me.Controls.Add(Me.GroupBox_Axis_1)
        Me.Controls.Add(Me.GroupBox_Axis_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AxisCtlForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Positioner Control"
        Me.GroupBox_Speed_0.ResumeLayout(False)
        Me.GroupBox_Speed_0.PerformLayout()
        Me.GroupBox_Position_0.ResumeLayout(False)
        Me.GroupBox_Move1_0.ResumeLayout(False)
        Me.GroupBox_Move1_0.PerformLayout()
        Me.GroupBox_Axis_0.ResumeLayout(False)
        Me.GroupBox_Move2_0.ResumeLayout(False)
        Me.GroupBox_Volt_0.ResumeLayout(False)
        Me.GroupBox_Volt_0.PerformLayout()
        Me.GroupBox_Step_0.ResumeLayout(False)
        Me.GroupBox_Step_0.PerformLayout()
        Me.GroupBox_Axis_1.ResumeLayout(False)
        Me.GroupBox_Volt_1.ResumeLayout(False)
        Me.GroupBox_Volt_1.PerformLayout()
        Me.GroupBox_Step_1.ResumeLayout(False)
        Me.GroupBox_Step_1.PerformLayout()
        Me.GroupBox_Move2_1.ResumeLayout(False)
        Me.GroupBox_Move1_1.ResumeLayout(False)
        Me.GroupBox_Move1_1.PerformLayout()
        Me.GroupBox_Position_1.ResumeLayout(False)
        Me.GroupBox_Speed_1.ResumeLayout(False)
        Me.GroupBox_Speed_1.PerformLayout()
        Me.GroupBox_Axis_2.ResumeLayout(False)
        Me.GroupBox_Volt_2.ResumeLayout(False)
        Me.GroupBox_Volt_2.PerformLayout()
        Me.GroupBox_Step_2.ResumeLayout(False)
        Me.GroupBox_Step_2.PerformLayout()
        Me.GroupBox_Move2_2.ResumeLayout(False)
        Me.GroupBox_Move1_2.ResumeLayout(False)
        Me.GroupBox_Move1_2.PerformLayout()
        Me.GroupBox_Position_2.ResumeLayout(False)
        Me.GroupBox_Speed_2.ResumeLayout(False)
        Me.GroupBox_Speed_2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_Speed_0 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Speed_0 As System.Windows.Forms.Button
    Friend WithEvents Label_SpeedUnit_0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Position_0 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Position_0 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_0 As System.Windows.Forms.Label
    Friend WithEvents Button_Stop_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Origin_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Return0_0 As System.Windows.Forms.Button
    Friend WithEvents Button_Set0_0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Move1_0 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Right_0 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Move_0 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Left_0 As System.Windows.Forms.Button
    Friend WithEvents Label_MoveUnit_0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Axis_0 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Move2_0 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_LeftF_0 As System.Windows.Forms.Button
    Friend WithEvents Button_RightF_0 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftFF_0 As System.Windows.Forms.Button
    Friend WithEvents Button_RightFF_0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Axis_1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Move2_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_RightFF_1 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftF_1 As System.Windows.Forms.Button
    Friend WithEvents Button_RightF_1 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftFF_1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Move1_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Right_1 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Move_1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Left_1 As System.Windows.Forms.Button
    Friend WithEvents Label_MoveUnit_1 As System.Windows.Forms.Label
    Friend WithEvents Button_Set0_1 As System.Windows.Forms.Button
    Friend WithEvents Button_Return0_1 As System.Windows.Forms.Button
    Friend WithEvents Button_Origin_1 As System.Windows.Forms.Button
    Friend WithEvents Button_Stop_1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Position_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Position_1 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Speed_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Speed_1 As System.Windows.Forms.Button
    Friend WithEvents Label_SpeedUnit_1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Axis_2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Move2_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_RightFF_2 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftF_2 As System.Windows.Forms.Button
    Friend WithEvents Button_RightF_2 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftFF_2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Move1_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Right_2 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Move_2 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Left_2 As System.Windows.Forms.Button
    Friend WithEvents Label_MoveUnit_2 As System.Windows.Forms.Label
    Friend WithEvents Button_Set0_2 As System.Windows.Forms.Button
    Friend WithEvents Button_Return0_2 As System.Windows.Forms.Button
    Friend WithEvents Button_Origin_2 As System.Windows.Forms.Button
    Friend WithEvents Button_Stop_2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Position_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Position_2 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Speed_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Speed_2 As System.Windows.Forms.Button
    Friend WithEvents Label_SpeedUnit_2 As System.Windows.Forms.Label
    Public WithEvents GroupBox_Step_0 As System.Windows.Forms.GroupBox
    Public WithEvents Button_Step_0 As System.Windows.Forms.Button
    Public WithEvents TextBox_Step_0 As System.Windows.Forms.TextBox
    Public WithEvents GroupBox_Volt_0 As System.Windows.Forms.GroupBox
    Public WithEvents Button_Volt_0 As System.Windows.Forms.Button
    Friend WithEvents Text_Volt_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label_VoltUnit_0 As System.Windows.Forms.Label
    Public WithEvents Text_Speed_0 As System.Windows.Forms.TextBox
    Friend WithEvents Radio_StepDirP_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_StepDirM_0 As System.Windows.Forms.RadioButton
    Public WithEvents Text_Speed_1 As System.Windows.Forms.TextBox
    Public WithEvents Text_Speed_2 As System.Windows.Forms.TextBox
    Public WithEvents GroupBox_Volt_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_VoltUnit_1 As System.Windows.Forms.Label
    Friend WithEvents Text_Volt_1 As System.Windows.Forms.TextBox
    Public WithEvents Button_Volt_1 As System.Windows.Forms.Button
    Public WithEvents GroupBox_Step_1 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio_StepDirP_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_StepDirM_1 As System.Windows.Forms.RadioButton
    Public WithEvents Button_Step_1 As System.Windows.Forms.Button
    Public WithEvents TextBox_Step_1 As System.Windows.Forms.TextBox
    Public WithEvents GroupBox_Volt_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_VoltUnit_2 As System.Windows.Forms.Label
    Friend WithEvents Text_Volt_2 As System.Windows.Forms.TextBox
    Public WithEvents Button_Volt_2 As System.Windows.Forms.Button
    Public WithEvents GroupBox_Step_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio_StepDirP_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_StepDirM_2 As System.Windows.Forms.RadioButton
    Public WithEvents Button_Step_2 As System.Windows.Forms.Button
    Public WithEvents TextBox_Step_2 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
#End Region
End Class
