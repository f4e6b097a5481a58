Partial Class frmMain
	Inherits System.Windows.Forms.Form
	
	'注: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MnuIO = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInputOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInputOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTerminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerPosition = New System.Windows.Forms.Timer(Me.components)
        Me.ComboMove_0 = New System.Windows.Forms.ComboBox()
        Me.FrameMode = New System.Windows.Forms.GroupBox()
        Me.LabelMode = New System.Windows.Forms.Label()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.TimerTerminal = New System.Windows.Forms.Timer(Me.components)
        Me.TimerIO = New System.Windows.Forms.Timer(Me.components)
        Me.FrameDivide = New System.Windows.Forms.GroupBox()
        Me.CommandDivide = New System.Windows.Forms.Button()
        Me.ComboDivide = New System.Windows.Forms.ComboBox()
        Me.FrameSpeed = New System.Windows.Forms.GroupBox()
        Me.Label_SpeedRUnit = New System.Windows.Forms.Label()
        Me.Label_SpeedFUnit = New System.Windows.Forms.Label()
        Me.Label_SpeedSUnit = New System.Windows.Forms.Label()
        Me.TextSpeedS = New System.Windows.Forms.TextBox()
        Me.TextSpeedF = New System.Windows.Forms.TextBox()
        Me.TextSpeedR = New System.Windows.Forms.TextBox()
        Me.CommandSpeed = New System.Windows.Forms.Button()
        Me._OptionSpeed_3 = New System.Windows.Forms.RadioButton()
        Me._OptionSpeed_2 = New System.Windows.Forms.RadioButton()
        Me._OptionSpeed_1 = New System.Windows.Forms.RadioButton()
        Me._OptionSpeed_0 = New System.Windows.Forms.RadioButton()
        Me.LabelSpeedS = New System.Windows.Forms.Label()
        Me.LabelSpeedF = New System.Windows.Forms.Label()
        Me.LabelSpeedR = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.FrameIO = New System.Windows.Forms.GroupBox()
        Me._ShapeOUT_3 = New System.Windows.Forms.Label()
        Me._ShapeOUT_2 = New System.Windows.Forms.Label()
        Me._ShapeOUT_1 = New System.Windows.Forms.Label()
        Me._ShapeOUT_0 = New System.Windows.Forms.Label()
        Me._ShapeIN_3 = New System.Windows.Forms.Label()
        Me._ShapeIN_2 = New System.Windows.Forms.Label()
        Me._ShapeIN_1 = New System.Windows.Forms.Label()
        Me._ShapeIN_0 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._CommandJogR_0_0 = New System.Windows.Forms.Button()
        Me._CommandJogR_1_0 = New System.Windows.Forms.Button()
        Me._CommandJogR_2_0 = New System.Windows.Forms.Button()
        Me._CommandJogR_3_0 = New System.Windows.Forms.Button()
        Me._CommandJogL_3_0 = New System.Windows.Forms.Button()
        Me._CommandJogL_2_0 = New System.Windows.Forms.Button()
        Me._CommandJogL_1_0 = New System.Windows.Forms.Button()
        Me._CommandJogL_0_0 = New System.Windows.Forms.Button()
        Me._CommandMoveR_0_0 = New System.Windows.Forms.Button()
        Me._CommandMoveR_1_0 = New System.Windows.Forms.Button()
        Me._CommandMoveR_2_0 = New System.Windows.Forms.Button()
        Me._CommandMoveR_3_0 = New System.Windows.Forms.Button()
        Me._CommandMoveL_3_0 = New System.Windows.Forms.Button()
        Me._CommandMoveL_2_0 = New System.Windows.Forms.Button()
        Me._CommandMoveL_1_0 = New System.Windows.Forms.Button()
        Me._CommandMoveL_0_0 = New System.Windows.Forms.Button()
        Me.TextMove_0 = New System.Windows.Forms.TextBox()
        Me.FrameCH = New System.Windows.Forms.GroupBox()
        Me._Option_CH_7 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_6 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_5 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_4 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_3 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_2 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_1 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_0 = New System.Windows.Forms.RadioButton()
        Me.Label_Position_0 = New System.Windows.Forms.Label()
        Me.LabelJog_0 = New System.Windows.Forms.Label()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox_Main = New System.Windows.Forms.GroupBox()
        Me.Button_Connect = New System.Windows.Forms.Button()
        Me.Button_Disconnect = New System.Windows.Forms.Button()
        Me.CmdEnd = New System.Windows.Forms.Button()
        Me.GroupBox_Axis_0 = New System.Windows.Forms.GroupBox()
        Me.Label_PosiUnit_0 = New System.Windows.Forms.Label()
        Me.Button_Set0_0 = New System.Windows.Forms.Button()
        Me.Button_Return0_0 = New System.Windows.Forms.Button()
        Me.Button_Origin_0 = New System.Windows.Forms.Button()
        Me.Button_Stop_0 = New System.Windows.Forms.Button()
        Me.GroupBox_Axis_1 = New System.Windows.Forms.GroupBox()
        Me.Label_PosiUnit_1 = New System.Windows.Forms.Label()
        Me.Label_Position_1 = New System.Windows.Forms.Label()
        Me.Button_Set0_1 = New System.Windows.Forms.Button()
        Me.Button_Return0_1 = New System.Windows.Forms.Button()
        Me.ComboMove_1 = New System.Windows.Forms.ComboBox()
        Me.Button_Origin_1 = New System.Windows.Forms.Button()
        Me.Button_Stop_1 = New System.Windows.Forms.Button()
        Me.TextMove_1 = New System.Windows.Forms.TextBox()
        Me._CommandMoveL_0_1 = New System.Windows.Forms.Button()
        Me._CommandMoveL_1_1 = New System.Windows.Forms.Button()
        Me._CommandMoveL_2_1 = New System.Windows.Forms.Button()
        Me._CommandMoveL_3_1 = New System.Windows.Forms.Button()
        Me._CommandMoveR_3_1 = New System.Windows.Forms.Button()
        Me._CommandMoveR_2_1 = New System.Windows.Forms.Button()
        Me._CommandJogR_0_1 = New System.Windows.Forms.Button()
        Me._CommandMoveR_1_1 = New System.Windows.Forms.Button()
        Me._CommandJogR_1_1 = New System.Windows.Forms.Button()
        Me._CommandMoveR_0_1 = New System.Windows.Forms.Button()
        Me._CommandJogR_2_1 = New System.Windows.Forms.Button()
        Me._CommandJogL_3_1 = New System.Windows.Forms.Button()
        Me._CommandJogR_3_1 = New System.Windows.Forms.Button()
        Me.LabelJog_1 = New System.Windows.Forms.Label()
        Me._CommandJogL_0_1 = New System.Windows.Forms.Button()
        Me._CommandJogL_2_1 = New System.Windows.Forms.Button()
        Me._CommandJogL_1_1 = New System.Windows.Forms.Button()
        Me.GroupBox_Axis_2 = New System.Windows.Forms.GroupBox()
        Me.Label_PosiUnit_2 = New System.Windows.Forms.Label()
        Me.Label_Position_2 = New System.Windows.Forms.Label()
        Me.Button_Set0_2 = New System.Windows.Forms.Button()
        Me.Button_Return0_2 = New System.Windows.Forms.Button()
        Me.ComboMove_2 = New System.Windows.Forms.ComboBox()
        Me.Button_Origin_2 = New System.Windows.Forms.Button()
        Me.Button_Stop_2 = New System.Windows.Forms.Button()
        Me.TextMove_2 = New System.Windows.Forms.TextBox()
        Me._CommandMoveL_0_2 = New System.Windows.Forms.Button()
        Me._CommandMoveL_1_2 = New System.Windows.Forms.Button()
        Me._CommandMoveL_2_2 = New System.Windows.Forms.Button()
        Me._CommandMoveL_3_2 = New System.Windows.Forms.Button()
        Me._CommandMoveR_3_2 = New System.Windows.Forms.Button()
        Me._CommandMoveR_2_2 = New System.Windows.Forms.Button()
        Me._CommandJogR_0_2 = New System.Windows.Forms.Button()
        Me._CommandMoveR_1_2 = New System.Windows.Forms.Button()
        Me._CommandJogR_1_2 = New System.Windows.Forms.Button()
        Me._CommandMoveR_0_2 = New System.Windows.Forms.Button()
        Me._CommandJogR_2_2 = New System.Windows.Forms.Button()
        Me._CommandJogL_3_2 = New System.Windows.Forms.Button()
        Me._CommandJogR_3_2 = New System.Windows.Forms.Button()
        Me.LabelJog_2 = New System.Windows.Forms.Label()
        Me._CommandJogL_0_2 = New System.Windows.Forms.Button()
        Me._CommandJogL_2_2 = New System.Windows.Forms.Button()
        Me._CommandJogL_1_2 = New System.Windows.Forms.Button()
        Me.GroupBox_Axis_3 = New System.Windows.Forms.GroupBox()
        Me.Label_PosiUnit_3 = New System.Windows.Forms.Label()
        Me.Label_Position_3 = New System.Windows.Forms.Label()
        Me.Button_Set0_3 = New System.Windows.Forms.Button()
        Me.Button_Return0_3 = New System.Windows.Forms.Button()
        Me.ComboMove_3 = New System.Windows.Forms.ComboBox()
        Me.Button_Origin_3 = New System.Windows.Forms.Button()
        Me.Button_Stop_3 = New System.Windows.Forms.Button()
        Me.TextMove_3 = New System.Windows.Forms.TextBox()
        Me._CommandMoveL_0_3 = New System.Windows.Forms.Button()
        Me._CommandMoveL_1_3 = New System.Windows.Forms.Button()
        Me._CommandMoveL_2_3 = New System.Windows.Forms.Button()
        Me._CommandMoveL_3_3 = New System.Windows.Forms.Button()
        Me._CommandMoveR_3_3 = New System.Windows.Forms.Button()
        Me._CommandMoveR_2_3 = New System.Windows.Forms.Button()
        Me._CommandJogR_0_3 = New System.Windows.Forms.Button()
        Me._CommandMoveR_1_3 = New System.Windows.Forms.Button()
        Me._CommandJogR_1_3 = New System.Windows.Forms.Button()
        Me._CommandMoveR_0_3 = New System.Windows.Forms.Button()
        Me._CommandJogR_2_3 = New System.Windows.Forms.Button()
        Me._CommandJogL_3_3 = New System.Windows.Forms.Button()
        Me._CommandJogR_3_3 = New System.Windows.Forms.Button()
        Me.LabelJog_3 = New System.Windows.Forms.Label()
        Me._CommandJogL_0_3 = New System.Windows.Forms.Button()
        Me._CommandJogL_2_3 = New System.Windows.Forms.Button()
        Me._CommandJogL_1_3 = New System.Windows.Forms.Button()
        Me._FrameInfo_0 = New System.Windows.Forms.GroupBox()
        Me._ShapeReady_0 = New System.Windows.Forms.Label()
        Me._ShapeBusy_0 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_0 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_0 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_0 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_0 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_0 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_0 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_0 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_0 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_0 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_0 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_0 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_0 = New System.Windows.Forms.Label()
        Me._FrameInfo_1 = New System.Windows.Forms.GroupBox()
        Me._ShapeReady_1 = New System.Windows.Forms.Label()
        Me._ShapeBusy_1 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_1 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_1 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_1 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_1 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_1 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_1 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_1 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_1 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_1 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_1 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_1 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_1 = New System.Windows.Forms.Label()
        Me._FrameInfo_2 = New System.Windows.Forms.GroupBox()
        Me._ShapeReady_2 = New System.Windows.Forms.Label()
        Me._ShapeBusy_2 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_2 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_2 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_2 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_2 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_2 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_2 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_2 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_2 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_2 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_2 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_2 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_2 = New System.Windows.Forms.Label()
        Me._FrameInfo_3 = New System.Windows.Forms.GroupBox()
        Me._ShapeReady_3 = New System.Windows.Forms.Label()
        Me._ShapeBusy_3 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_3 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_3 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_3 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_3 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_3 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_3 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_3 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_3 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_3 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_3 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_3 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_3 = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.FrameMode.SuspendLayout()
        Me.FrameDivide.SuspendLayout()
        Me.FrameSpeed.SuspendLayout()
        Me.FrameIO.SuspendLayout()
        Me.FrameCH.SuspendLayout()
        Me.GroupBox_Main.SuspendLayout()
        Me.GroupBox_Axis_0.SuspendLayout()
        Me.GroupBox_Axis_1.SuspendLayout()
        Me.GroupBox_Axis_2.SuspendLayout()
        Me.GroupBox_Axis_3.SuspendLayout()
        Me._FrameInfo_0.SuspendLayout()
        Me._FrameInfo_1.SuspendLayout()
        Me._FrameInfo_2.SuspendLayout()
        Me._FrameInfo_3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuIO, Me.MnuTerminal})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(781, 26)
        Me.MainMenu1.TabIndex = 213
        '
        'MnuIO
        '
        Me.MnuIO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInput, Me.MnuOutput})
        Me.MnuIO.Name = "MnuIO"
        Me.MnuIO.Size = New System.Drawing.Size(39, 22)
        Me.MnuIO.Text = "I/O"
        '
        'MnuInput
        '
        Me.MnuInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInputOn, Me.MnuInputOff})
        Me.MnuInput.Name = "MnuInput"
        Me.MnuInput.Size = New System.Drawing.Size(100, 22)
        Me.MnuInput.Text = "入力"
        '
        'MnuInputOn
        '
        Me.MnuInputOn.Name = "MnuInputOn"
        Me.MnuInputOn.Size = New System.Drawing.Size(136, 22)
        Me.MnuInputOn.Text = "入力する"
        '
        'MnuInputOff
        '
        Me.MnuInputOff.Checked = True
        Me.MnuInputOff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuInputOff.Name = "MnuInputOff"
        Me.MnuInputOff.Size = New System.Drawing.Size(136, 22)
        Me.MnuInputOff.Text = "入力しない"
        '
        'MnuOutput
        '
        Me.MnuOutput.Name = "MnuOutput"
        Me.MnuOutput.Size = New System.Drawing.Size(100, 22)
        Me.MnuOutput.Text = "出力"
        Me.MnuTerminal.Name = "MnuTerminal"
        Me.MnuTerminal.Text = "ターミナル"
        '
        'TimerPosition
        '
        Me.TimerPosition.Interval = 1000
        '
        'ComboMove_0
        '
        Me.ComboMove_0.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMove_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMove_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMove_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMove_0.Items.AddRange(New Object() {"相対移動", "絶対移動"})
        Me.ComboMove_0.Location = New System.Drawing.Point(172, 20)
        Me.ComboMove_0.Name = "ComboMove_0"
        Me.ComboMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMove_0.Size = New System.Drawing.Size(81, 20)
        Me.ComboMove_0.TabIndex = 162
        '
        'FrameMode
        '
        Me.FrameMode.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMode.Controls.Add(Me.LabelMode)
        Me.FrameMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMode.Location = New System.Drawing.Point(674, 32)
        Me.FrameMode.Name = "FrameMode"
        Me.FrameMode.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMode.Size = New System.Drawing.Size(97, 46)
        Me.FrameMode.TabIndex = 110
        Me.FrameMode.TabStop = False
        Me.FrameMode.Text = "モード"
        '
        'LabelMode
        '
        Me.LabelMode.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMode.Location = New System.Drawing.Point(8, 18)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMode.Size = New System.Drawing.Size(81, 17)
        Me.LabelMode.TabIndex = 111
        Me.LabelMode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerTerminal
        '
        Me.TimerTerminal.Interval = 1000
        '
        'TimerIO
        '
        Me.TimerIO.Interval = 1000
        '
        'FrameDivide
        '
        Me.FrameDivide.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDivide.Controls.Add(Me.CommandDivide)
        Me.FrameDivide.Controls.Add(Me.ComboDivide)
        Me.FrameDivide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDivide.Location = New System.Drawing.Point(283, 516)
        Me.FrameDivide.Name = "FrameDivide"
        Me.FrameDivide.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDivide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDivide.Size = New System.Drawing.Size(145, 49)
        Me.FrameDivide.TabIndex = 109
        Me.FrameDivide.TabStop = False
        Me.FrameDivide.Text = "分割数"
        Me.FrameDivide.Visible = False
        '
        'CommandDivide
        '
        Me.CommandDivide.BackColor = System.Drawing.SystemColors.Control
        Me.CommandDivide.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandDivide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandDivide.Location = New System.Drawing.Point(80, 14)
        Me.CommandDivide.Name = "CommandDivide"
        Me.CommandDivide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandDivide.Size = New System.Drawing.Size(57, 25)
        Me.CommandDivide.TabIndex = 39
        Me.CommandDivide.Text = "設定"
        Me.CommandDivide.UseVisualStyleBackColor = False
        '
        'ComboDivide
        '
        Me.ComboDivide.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDivide.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDivide.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDivide.Items.AddRange(New Object() {"1", "2", "4", "5", "8", "10", "20", "25", "40", "50", "80", "100", "125", "200", "250"})
        Me.ComboDivide.Location = New System.Drawing.Point(8, 18)
        Me.ComboDivide.Name = "ComboDivide"
        Me.ComboDivide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDivide.Size = New System.Drawing.Size(65, 20)
        Me.ComboDivide.TabIndex = 38
        Me.ComboDivide.Text = "Combo1"
        '
        'FrameSpeed
        '
        Me.FrameSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSpeed.Controls.Add(Me.Label_SpeedRUnit)
        Me.FrameSpeed.Controls.Add(Me.Label_SpeedFUnit)
        Me.FrameSpeed.Controls.Add(Me.Label_SpeedSUnit)
        Me.FrameSpeed.Controls.Add(Me.TextSpeedS)
        Me.FrameSpeed.Controls.Add(Me.TextSpeedF)
        Me.FrameSpeed.Controls.Add(Me.TextSpeedR)
        Me.FrameSpeed.Controls.Add(Me.CommandSpeed)
        Me.FrameSpeed.Controls.Add(Me._OptionSpeed_3)
        Me.FrameSpeed.Controls.Add(Me._OptionSpeed_2)
        Me.FrameSpeed.Controls.Add(Me._OptionSpeed_1)
        Me.FrameSpeed.Controls.Add(Me._OptionSpeed_0)
        Me.FrameSpeed.Controls.Add(Me.LabelSpeedS)
        Me.FrameSpeed.Controls.Add(Me.LabelSpeedF)
        Me.FrameSpeed.Controls.Add(Me.LabelSpeedR)
        Me.FrameSpeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSpeed.Location = New System.Drawing.Point(9, 428)
        Me.FrameSpeed.Name = "FrameSpeed"
        Me.FrameSpeed.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSpeed.Size = New System.Drawing.Size(242, 111)
        Me.FrameSpeed.TabIndex = 105
        Me.FrameSpeed.TabStop = False
        Me.FrameSpeed.Text = "速度"
        '
        'Label_SpeedRUnit
        '
        Me.Label_SpeedRUnit.Location = New System.Drawing.Point(109, 88)
        Me.Label_SpeedRUnit.Name = "Label_SpeedRUnit"
        Me.Label_SpeedRUnit.Size = New System.Drawing.Size(60, 16)
        Me.Label_SpeedRUnit.TabIndex = 111
        Me.Label_SpeedRUnit.Text = "ms"
        '
        'Label_SpeedFUnit
        '
        Me.Label_SpeedFUnit.Location = New System.Drawing.Point(109, 66)
        Me.Label_SpeedFUnit.Name = "Label_SpeedFUnit"
        Me.Label_SpeedFUnit.Size = New System.Drawing.Size(60, 16)
        Me.Label_SpeedFUnit.TabIndex = 110
        Me.Label_SpeedFUnit.Text = "mm/s"
        '
        'Label_SpeedSUnit
        '
        Me.Label_SpeedSUnit.Location = New System.Drawing.Point(109, 44)
        Me.Label_SpeedSUnit.Name = "Label_SpeedSUnit"
        Me.Label_SpeedSUnit.Size = New System.Drawing.Size(60, 16)
        Me.Label_SpeedSUnit.TabIndex = 109
        Me.Label_SpeedSUnit.Text = "mm/s"
        '
        'TextSpeedS
        '
        Me.TextSpeedS.AcceptsReturn = True
        Me.TextSpeedS.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeedS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeedS.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeedS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeedS.Location = New System.Drawing.Point(24, 40)
        Me.TextSpeedS.MaxLength = 9
        Me.TextSpeedS.Name = "TextSpeedS"
        Me.TextSpeedS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeedS.Size = New System.Drawing.Size(80, 20)
        Me.TextSpeedS.TabIndex = 34
        Me.TextSpeedS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextSpeedF
        '
        Me.TextSpeedF.AcceptsReturn = True
        Me.TextSpeedF.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeedF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeedF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeedF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeedF.Location = New System.Drawing.Point(24, 62)
        Me.TextSpeedF.MaxLength = 9
        Me.TextSpeedF.Name = "TextSpeedF"
        Me.TextSpeedF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeedF.Size = New System.Drawing.Size(80, 20)
        Me.TextSpeedF.TabIndex = 35
        Me.TextSpeedF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextSpeedR
        '
        Me.TextSpeedR.AcceptsReturn = True
        Me.TextSpeedR.BackColor = System.Drawing.SystemColors.Window
        Me.TextSpeedR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextSpeedR.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextSpeedR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextSpeedR.Location = New System.Drawing.Point(24, 84)
        Me.TextSpeedR.MaxLength = 4
        Me.TextSpeedR.Name = "TextSpeedR"
        Me.TextSpeedR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSpeedR.Size = New System.Drawing.Size(80, 20)
        Me.TextSpeedR.TabIndex = 36
        Me.TextSpeedR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CommandSpeed
        '
        Me.CommandSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.CommandSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandSpeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandSpeed.Location = New System.Drawing.Point(175, 57)
        Me.CommandSpeed.Name = "CommandSpeed"
        Me.CommandSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSpeed.Size = New System.Drawing.Size(57, 25)
        Me.CommandSpeed.TabIndex = 37
        Me.CommandSpeed.Text = "設定"
        Me.CommandSpeed.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_3
        '
        Me._OptionSpeed_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_3.Location = New System.Drawing.Point(176, 16)
        Me._OptionSpeed_3.Name = "_OptionSpeed_3"
        Me._OptionSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_3.Size = New System.Drawing.Size(33, 17)
        Me._OptionSpeed_3.TabIndex = 33
        Me._OptionSpeed_3.TabStop = True
        Me._OptionSpeed_3.Text = ">"
        Me._OptionSpeed_3.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_2
        '
        Me._OptionSpeed_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_2.Location = New System.Drawing.Point(128, 16)
        Me._OptionSpeed_2.Name = "_OptionSpeed_2"
        Me._OptionSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_2.Size = New System.Drawing.Size(41, 17)
        Me._OptionSpeed_2.TabIndex = 32
        Me._OptionSpeed_2.TabStop = True
        Me._OptionSpeed_2.Text = ">>"
        Me._OptionSpeed_2.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_1
        '
        Me._OptionSpeed_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_1.Location = New System.Drawing.Point(72, 16)
        Me._OptionSpeed_1.Name = "_OptionSpeed_1"
        Me._OptionSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_1.Size = New System.Drawing.Size(49, 17)
        Me._OptionSpeed_1.TabIndex = 31
        Me._OptionSpeed_1.TabStop = True
        Me._OptionSpeed_1.Text = ">>>"
        Me._OptionSpeed_1.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_0
        '
        Me._OptionSpeed_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_0.Location = New System.Drawing.Point(16, 16)
        Me._OptionSpeed_0.Name = "_OptionSpeed_0"
        Me._OptionSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_0.Size = New System.Drawing.Size(49, 17)
        Me._OptionSpeed_0.TabIndex = 30
        Me._OptionSpeed_0.TabStop = True
        Me._OptionSpeed_0.Text = ">>>>"
        Me._OptionSpeed_0.UseVisualStyleBackColor = False
        '
        'LabelSpeedS
        '
        Me.LabelSpeedS.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpeedS.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpeedS.Location = New System.Drawing.Point(12, 44)
        Me.LabelSpeedS.Name = "LabelSpeedS"
        Me.LabelSpeedS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedS.Size = New System.Drawing.Size(10, 13)
        Me.LabelSpeedS.TabIndex = 108
        Me.LabelSpeedS.Text = "S"
        '
        'LabelSpeedF
        '
        Me.LabelSpeedF.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpeedF.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpeedF.Location = New System.Drawing.Point(12, 66)
        Me.LabelSpeedF.Name = "LabelSpeedF"
        Me.LabelSpeedF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedF.Size = New System.Drawing.Size(10, 16)
        Me.LabelSpeedF.TabIndex = 107
        Me.LabelSpeedF.Text = "F"
        '
        'LabelSpeedR
        '
        Me.LabelSpeedR.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpeedR.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpeedR.Location = New System.Drawing.Point(12, 88)
        Me.LabelSpeedR.Name = "LabelSpeedR"
        Me.LabelSpeedR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedR.Size = New System.Drawing.Size(10, 16)
        Me.LabelSpeedR.TabIndex = 106
        Me.LabelSpeedR.Text = "R"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'FrameIO
        '
        Me.FrameIO.BackColor = System.Drawing.SystemColors.Control
        Me.FrameIO.Controls.Add(Me._ShapeOUT_3)
        Me.FrameIO.Controls.Add(Me._ShapeOUT_2)
        Me.FrameIO.Controls.Add(Me._ShapeOUT_1)
        Me.FrameIO.Controls.Add(Me._ShapeOUT_0)
        Me.FrameIO.Controls.Add(Me._ShapeIN_3)
        Me.FrameIO.Controls.Add(Me._ShapeIN_2)
        Me.FrameIO.Controls.Add(Me._ShapeIN_1)
        Me.FrameIO.Controls.Add(Me._ShapeIN_0)
        Me.FrameIO.Controls.Add(Me._Label2_3)
        Me.FrameIO.Controls.Add(Me._Label2_2)
        Me.FrameIO.Controls.Add(Me._Label2_1)
        Me.FrameIO.Controls.Add(Me._Label2_0)
        Me.FrameIO.Controls.Add(Me._Label1_3)
        Me.FrameIO.Controls.Add(Me._Label1_2)
        Me.FrameIO.Controls.Add(Me._Label1_1)
        Me.FrameIO.Controls.Add(Me._Label1_0)
        Me.FrameIO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameIO.Location = New System.Drawing.Point(405, 428)
        Me.FrameIO.Name = "FrameIO"
        Me.FrameIO.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameIO.Size = New System.Drawing.Size(214, 70)
        Me.FrameIO.TabIndex = 41
        Me.FrameIO.TabStop = False
        Me.FrameIO.Text = "I/O チェックランプ"
        '
        '_ShapeOUT_3
        '
        Me._ShapeOUT_3.AutoSize = True
        Me._ShapeOUT_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeOUT_3.Location = New System.Drawing.Point(161, 41)
        Me._ShapeOUT_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_3.Name = "_ShapeOUT_3"
        Me._ShapeOUT_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_3.TabIndex = 57
        '
        '_ShapeOUT_2
        '
        Me._ShapeOUT_2.AutoSize = True
        Me._ShapeOUT_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeOUT_2.Location = New System.Drawing.Point(109, 41)
        Me._ShapeOUT_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_2.Name = "_ShapeOUT_2"
        Me._ShapeOUT_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_2.TabIndex = 56
        '
        '_ShapeOUT_1
        '
        Me._ShapeOUT_1.AutoSize = True
        Me._ShapeOUT_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeOUT_1.Location = New System.Drawing.Point(58, 41)
        Me._ShapeOUT_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_1.Name = "_ShapeOUT_1"
        Me._ShapeOUT_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_1.TabIndex = 55
        '
        '_ShapeOUT_0
        '
        Me._ShapeOUT_0.AutoSize = True
        Me._ShapeOUT_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeOUT_0.Location = New System.Drawing.Point(10, 41)
        Me._ShapeOUT_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_0.Name = "_ShapeOUT_0"
        Me._ShapeOUT_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeOUT_0.TabIndex = 54
        '
        '_ShapeIN_3
        '
        Me._ShapeIN_3.AutoSize = True
        Me._ShapeIN_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeIN_3.Location = New System.Drawing.Point(161, 20)
        Me._ShapeIN_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_3.Name = "_ShapeIN_3"
        Me._ShapeIN_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeIN_3.TabIndex = 53
        '
        '_ShapeIN_2
        '
        Me._ShapeIN_2.AutoSize = True
        Me._ShapeIN_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeIN_2.Location = New System.Drawing.Point(109, 20)
        Me._ShapeIN_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_2.Name = "_ShapeIN_2"
        Me._ShapeIN_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeIN_2.TabIndex = 52
        '
        '_ShapeIN_1
        '
        Me._ShapeIN_1.AutoSize = True
        Me._ShapeIN_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeIN_1.Location = New System.Drawing.Point(58, 20)
        Me._ShapeIN_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_1.Name = "_ShapeIN_1"
        Me._ShapeIN_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeIN_1.TabIndex = 51
        '
        '_ShapeIN_0
        '
        Me._ShapeIN_0.AutoSize = True
        Me._ShapeIN_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeIN_0.Location = New System.Drawing.Point(10, 20)
        Me._ShapeIN_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeIN_0.Name = "_ShapeIN_0"
        Me._ShapeIN_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeIN_0.TabIndex = 50
        '
        '_Label2_3
        '
        Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Location = New System.Drawing.Point(174, 42)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(34, 13)
        Me._Label2_3.TabIndex = 49
        Me._Label2_3.Text = "OUT4"
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Location = New System.Drawing.Point(123, 42)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(34, 13)
        Me._Label2_2.TabIndex = 48
        Me._Label2_2.Text = "OUT3"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(72, 42)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(34, 13)
        Me._Label2_1.TabIndex = 47
        Me._Label2_1.Text = "OUT2"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(24, 42)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(34, 13)
        Me._Label2_0.TabIndex = 46
        Me._Label2_0.Text = "OUT1"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(174, 21)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(25, 13)
        Me._Label1_3.TabIndex = 45
        Me._Label1_3.Text = "IN4"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(126, 21)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(25, 13)
        Me._Label1_2.TabIndex = 44
        Me._Label1_2.Text = "IN3"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(75, 21)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(25, 13)
        Me._Label1_1.TabIndex = 43
        Me._Label1_1.Text = "IN2"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(27, 21)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(25, 13)
        Me._Label1_0.TabIndex = 42
        Me._Label1_0.Text = "IN1"
        '
        '_CommandJogR_0_0
        '
        Me._CommandJogR_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_0_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_0_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogR_0_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_0_0.Location = New System.Drawing.Point(569, 49)
        Me._CommandJogR_0_0.Name = "_CommandJogR_0_0"
        Me._CommandJogR_0_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_0_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogR_0_0.TabIndex = 25
        Me._CommandJogR_0_0.Text = ">>>>"
        Me._CommandJogR_0_0.UseVisualStyleBackColor = False
        '
        '_CommandJogR_1_0
        '
        Me._CommandJogR_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_1_0.Location = New System.Drawing.Point(537, 49)
        Me._CommandJogR_1_0.Name = "_CommandJogR_1_0"
        Me._CommandJogR_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_1_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_1_0.TabIndex = 24
        Me._CommandJogR_1_0.Text = ">>>"
        Me._CommandJogR_1_0.UseVisualStyleBackColor = False
        '
        '_CommandJogR_2_0
        '
        Me._CommandJogR_2_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_2_0.Location = New System.Drawing.Point(505, 49)
        Me._CommandJogR_2_0.Name = "_CommandJogR_2_0"
        Me._CommandJogR_2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_2_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_2_0.TabIndex = 23
        Me._CommandJogR_2_0.Text = ">>"
        Me._CommandJogR_2_0.UseVisualStyleBackColor = False
        '
        '_CommandJogR_3_0
        '
        Me._CommandJogR_3_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_3_0.Location = New System.Drawing.Point(473, 49)
        Me._CommandJogR_3_0.Name = "_CommandJogR_3_0"
        Me._CommandJogR_3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_3_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_3_0.TabIndex = 22
        Me._CommandJogR_3_0.Text = ">"
        Me._CommandJogR_3_0.UseVisualStyleBackColor = False
        '
        '_CommandJogL_3_0
        '
        Me._CommandJogL_3_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_3_0.Location = New System.Drawing.Point(437, 49)
        Me._CommandJogL_3_0.Name = "_CommandJogL_3_0"
        Me._CommandJogL_3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_3_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_3_0.TabIndex = 21
        Me._CommandJogL_3_0.Text = "<"
        Me._CommandJogL_3_0.UseVisualStyleBackColor = False
        '
        '_CommandJogL_2_0
        '
        Me._CommandJogL_2_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_2_0.Location = New System.Drawing.Point(405, 49)
        Me._CommandJogL_2_0.Name = "_CommandJogL_2_0"
        Me._CommandJogL_2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_2_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_2_0.TabIndex = 20
        Me._CommandJogL_2_0.Text = "<<"
        Me._CommandJogL_2_0.UseVisualStyleBackColor = False
        '
        '_CommandJogL_1_0
        '
        Me._CommandJogL_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_1_0.Location = New System.Drawing.Point(373, 49)
        Me._CommandJogL_1_0.Name = "_CommandJogL_1_0"
        Me._CommandJogL_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_1_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_1_0.TabIndex = 19
        Me._CommandJogL_1_0.Text = "<<<"
        Me._CommandJogL_1_0.UseVisualStyleBackColor = False
        '
        '_CommandJogL_0_0
        '
        Me._CommandJogL_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_0_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_0_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogL_0_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_0_0.Location = New System.Drawing.Point(341, 49)
        Me._CommandJogL_0_0.Name = "_CommandJogL_0_0"
        Me._CommandJogL_0_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_0_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogL_0_0.TabIndex = 18
        Me._CommandJogL_0_0.Text = "<<<<"
        Me._CommandJogL_0_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_0_0
        '
        Me._CommandMoveR_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_0_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_0_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveR_0_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_0_0.Location = New System.Drawing.Point(569, 15)
        Me._CommandMoveR_0_0.Name = "_CommandMoveR_0_0"
        Me._CommandMoveR_0_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_0_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveR_0_0.TabIndex = 17
        Me._CommandMoveR_0_0.Text = ">>>>"
        Me._CommandMoveR_0_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_1_0
        '
        Me._CommandMoveR_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_1_0.Location = New System.Drawing.Point(537, 15)
        Me._CommandMoveR_1_0.Name = "_CommandMoveR_1_0"
        Me._CommandMoveR_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_1_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_1_0.TabIndex = 16
        Me._CommandMoveR_1_0.Text = ">>>"
        Me._CommandMoveR_1_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_2_0
        '
        Me._CommandMoveR_2_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_2_0.Location = New System.Drawing.Point(505, 15)
        Me._CommandMoveR_2_0.Name = "_CommandMoveR_2_0"
        Me._CommandMoveR_2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_2_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_2_0.TabIndex = 15
        Me._CommandMoveR_2_0.Text = ">>"
        Me._CommandMoveR_2_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_3_0
        '
        Me._CommandMoveR_3_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_3_0.Location = New System.Drawing.Point(473, 15)
        Me._CommandMoveR_3_0.Name = "_CommandMoveR_3_0"
        Me._CommandMoveR_3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_3_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_3_0.TabIndex = 14
        Me._CommandMoveR_3_0.Text = ">"
        Me._CommandMoveR_3_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_3_0
        '
        Me._CommandMoveL_3_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_3_0.Location = New System.Drawing.Point(437, 15)
        Me._CommandMoveL_3_0.Name = "_CommandMoveL_3_0"
        Me._CommandMoveL_3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_3_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_3_0.TabIndex = 13
        Me._CommandMoveL_3_0.Text = "<"
        Me._CommandMoveL_3_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_2_0
        '
        Me._CommandMoveL_2_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_2_0.Location = New System.Drawing.Point(405, 15)
        Me._CommandMoveL_2_0.Name = "_CommandMoveL_2_0"
        Me._CommandMoveL_2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_2_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_2_0.TabIndex = 12
        Me._CommandMoveL_2_0.Text = "<<"
        Me._CommandMoveL_2_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_1_0
        '
        Me._CommandMoveL_1_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_1_0.Location = New System.Drawing.Point(373, 15)
        Me._CommandMoveL_1_0.Name = "_CommandMoveL_1_0"
        Me._CommandMoveL_1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_1_0.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_1_0.TabIndex = 11
        Me._CommandMoveL_1_0.Text = "<<<"
        Me._CommandMoveL_1_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_0_0
        '
        Me._CommandMoveL_0_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_0_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_0_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveL_0_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_0_0.Location = New System.Drawing.Point(341, 15)
        Me._CommandMoveL_0_0.Name = "_CommandMoveL_0_0"
        Me._CommandMoveL_0_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_0_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveL_0_0.TabIndex = 10
        Me._CommandMoveL_0_0.Text = "<<<<"
        Me._CommandMoveL_0_0.UseVisualStyleBackColor = False
        '
        'TextMove_0
        '
        Me.TextMove_0.AcceptsReturn = True
        Me.TextMove_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextMove_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMove_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMove_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove_0.Location = New System.Drawing.Point(255, 19)
        Me.TextMove_0.MaxLength = 0
        Me.TextMove_0.Name = "TextMove_0"
        Me.TextMove_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMove_0.Size = New System.Drawing.Size(76, 20)
        Me.TextMove_0.TabIndex = 9
        Me.TextMove_0.Text = "0"
        Me.TextMove_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrameCH
        '
        Me.FrameCH.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCH.Controls.Add(Me._Option_CH_7)
        Me.FrameCH.Controls.Add(Me._Option_CH_6)
        Me.FrameCH.Controls.Add(Me._Option_CH_5)
        Me.FrameCH.Controls.Add(Me._Option_CH_4)
        Me.FrameCH.Controls.Add(Me._Option_CH_3)
        Me.FrameCH.Controls.Add(Me._Option_CH_2)
        Me.FrameCH.Controls.Add(Me._Option_CH_1)
        Me.FrameCH.Controls.Add(Me._Option_CH_0)
        Me.FrameCH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCH.Location = New System.Drawing.Point(434, 512)
        Me.FrameCH.Name = "FrameCH"
        Me.FrameCH.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCH.Size = New System.Drawing.Size(342, 46)
        Me.FrameCH.TabIndex = 0
        Me.FrameCH.TabStop = False
        Me.FrameCH.Text = "CH"
        Me.FrameCH.Visible = False
        '
        '_Option_CH_7
        '
        Me._Option_CH_7.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_7.Location = New System.Drawing.Point(296, 18)
        Me._Option_CH_7.Name = "_Option_CH_7"
        Me._Option_CH_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_7.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_7.TabIndex = 8
        Me._Option_CH_7.TabStop = True
        Me._Option_CH_7.Text = "S7"
        Me._Option_CH_7.UseVisualStyleBackColor = False
        '
        '_Option_CH_6
        '
        Me._Option_CH_6.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_6.Location = New System.Drawing.Point(256, 18)
        Me._Option_CH_6.Name = "_Option_CH_6"
        Me._Option_CH_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_6.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_6.TabIndex = 7
        Me._Option_CH_6.TabStop = True
        Me._Option_CH_6.Text = "S6"
        Me._Option_CH_6.UseVisualStyleBackColor = False
        '
        '_Option_CH_5
        '
        Me._Option_CH_5.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_5.Location = New System.Drawing.Point(216, 18)
        Me._Option_CH_5.Name = "_Option_CH_5"
        Me._Option_CH_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_5.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_5.TabIndex = 6
        Me._Option_CH_5.TabStop = True
        Me._Option_CH_5.Text = "S5"
        Me._Option_CH_5.UseVisualStyleBackColor = False
        '
        '_Option_CH_4
        '
        Me._Option_CH_4.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_4.Location = New System.Drawing.Point(176, 18)
        Me._Option_CH_4.Name = "_Option_CH_4"
        Me._Option_CH_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_4.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_4.TabIndex = 5
        Me._Option_CH_4.TabStop = True
        Me._Option_CH_4.Text = "S4"
        Me._Option_CH_4.UseVisualStyleBackColor = False
        '
        '_Option_CH_3
        '
        Me._Option_CH_3.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_3.Location = New System.Drawing.Point(136, 18)
        Me._Option_CH_3.Name = "_Option_CH_3"
        Me._Option_CH_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_3.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_3.TabIndex = 4
        Me._Option_CH_3.TabStop = True
        Me._Option_CH_3.Text = "S3"
        Me._Option_CH_3.UseVisualStyleBackColor = False
        '
        '_Option_CH_2
        '
        Me._Option_CH_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_2.Location = New System.Drawing.Point(96, 18)
        Me._Option_CH_2.Name = "_Option_CH_2"
        Me._Option_CH_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_2.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_2.TabIndex = 3
        Me._Option_CH_2.TabStop = True
        Me._Option_CH_2.Text = "S2"
        Me._Option_CH_2.UseVisualStyleBackColor = False
        '
        '_Option_CH_1
        '
        Me._Option_CH_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_1.Location = New System.Drawing.Point(56, 18)
        Me._Option_CH_1.Name = "_Option_CH_1"
        Me._Option_CH_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_1.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_1.TabIndex = 2
        Me._Option_CH_1.TabStop = True
        Me._Option_CH_1.Text = "S1"
        Me._Option_CH_1.UseVisualStyleBackColor = False
        '
        '_Option_CH_0
        '
        Me._Option_CH_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_0.Location = New System.Drawing.Point(14, 18)
        Me._Option_CH_0.Name = "_Option_CH_0"
        Me._Option_CH_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_0.Size = New System.Drawing.Size(37, 19)
        Me._Option_CH_0.TabIndex = 1
        Me._Option_CH_0.TabStop = True
        Me._Option_CH_0.Text = "S0"
        Me._Option_CH_0.UseVisualStyleBackColor = False
        '
        'Label_Position_0
        '
        Me.Label_Position_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_0.Location = New System.Drawing.Point(6, 18)
        Me.Label_Position_0.Name = "Label_Position_0"
        Me.Label_Position_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_0.Size = New System.Drawing.Size(121, 20)
        Me.Label_Position_0.TabIndex = 88
        Me.Label_Position_0.Text = "0"
        Me.Label_Position_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelJog_0
        '
        Me.LabelJog_0.BackColor = System.Drawing.SystemColors.Control
        Me.LabelJog_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelJog_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelJog_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelJog_0.Location = New System.Drawing.Point(255, 56)
        Me.LabelJog_0.Name = "LabelJog_0"
        Me.LabelJog_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelJog_0.Size = New System.Drawing.Size(76, 15)
        Me.LabelJog_0.TabIndex = 86
        Me.LabelJog_0.Text = "JOG移動"
        Me.LabelJog_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'GroupBox_Main
        '
        Me.GroupBox_Main.Controls.Add(Me.Button_Connect)
        Me.GroupBox_Main.Controls.Add(Me.Button_Disconnect)
        Me.GroupBox_Main.Location = New System.Drawing.Point(9, 23)
        Me.GroupBox_Main.Name = "GroupBox_Main"
        Me.GroupBox_Main.Size = New System.Drawing.Size(169, 55)
        Me.GroupBox_Main.TabIndex = 214
        Me.GroupBox_Main.TabStop = False
        '
        'Button_Connect
        '
        Me.Button_Connect.Location = New System.Drawing.Point(9, 12)
        Me.Button_Connect.Name = "Button_Connect"
        Me.Button_Connect.Size = New System.Drawing.Size(72, 34)
        Me.Button_Connect.TabIndex = 1
        Me.Button_Connect.Text = "通信接続"
        Me.Button_Connect.UseVisualStyleBackColor = True
        '
        'Button_Disconnect
        '
        Me.Button_Disconnect.Location = New System.Drawing.Point(87, 12)
        Me.Button_Disconnect.Name = "Button_Disconnect"
        Me.Button_Disconnect.Size = New System.Drawing.Size(72, 34)
        Me.Button_Disconnect.TabIndex = 2
        Me.Button_Disconnect.Text = "通信切断"
        Me.Button_Disconnect.UseVisualStyleBackColor = True
        '
        'CmdEnd
        '
        Me.CmdEnd.Location = New System.Drawing.Point(699, 464)
        Me.CmdEnd.Name = "CmdEnd"
        Me.CmdEnd.Size = New System.Drawing.Size(72, 34)
        Me.CmdEnd.TabIndex = 5
        Me.CmdEnd.Text = "閉じる"
        Me.CmdEnd.UseVisualStyleBackColor = True
        '
        'GroupBox_Axis_0
        '
        Me.GroupBox_Axis_0.Controls.Add(Me.Label_PosiUnit_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Label_Position_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Set0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Return0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.ComboMove_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Origin_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.Button_Stop_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.TextMove_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveL_0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveL_1_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveL_2_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveL_3_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveR_3_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveR_2_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogR_0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveR_1_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogR_1_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandMoveR_0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogR_2_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogL_3_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogR_3_0)
        Me.GroupBox_Axis_0.Controls.Add(Me.LabelJog_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogL_0_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogL_2_0)
        Me.GroupBox_Axis_0.Controls.Add(Me._CommandJogL_1_0)
        Me.GroupBox_Axis_0.Location = New System.Drawing.Point(9, 84)
        Me.GroupBox_Axis_0.Name = "GroupBox_Axis_0"
        Me.GroupBox_Axis_0.Size = New System.Drawing.Size(610, 85)
        Me.GroupBox_Axis_0.TabIndex = 215
        Me.GroupBox_Axis_0.TabStop = False
        Me.GroupBox_Axis_0.Text = "1軸"
        '
        'Label_PosiUnit_0
        '
        Me.Label_PosiUnit_0.Location = New System.Drawing.Point(128, 22)
        Me.Label_PosiUnit_0.Name = "Label_PosiUnit_0"
        Me.Label_PosiUnit_0.Size = New System.Drawing.Size(38, 16)
        Me.Label_PosiUnit_0.TabIndex = 89
        Me.Label_PosiUnit_0.Text = "mm"
        '
        'Button_Set0_0
        '
        Me.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_0.Image = CType(resources.GetObject("Button_Set0_0.Image"), System.Drawing.Image)
        Me.Button_Set0_0.Location = New System.Drawing.Point(113, 43)
        Me.Button_Set0_0.Name = "Button_Set0_0"
        Me.Button_Set0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_0.TabIndex = 93
        Me.Button_Set0_0.UseVisualStyleBackColor = True
        '
        'Button_Return0_0
        '
        Me.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_0.Image = CType(resources.GetObject("Button_Return0_0.Image"), System.Drawing.Image)
        Me.Button_Return0_0.Location = New System.Drawing.Point(77, 43)
        Me.Button_Return0_0.Name = "Button_Return0_0"
        Me.Button_Return0_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_0.TabIndex = 92
        Me.Button_Return0_0.UseVisualStyleBackColor = True
        '
        'Button_Origin_0
        '
        Me.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_0.Image = CType(resources.GetObject("Button_Origin_0.Image"), System.Drawing.Image)
        Me.Button_Origin_0.Location = New System.Drawing.Point(41, 43)
        Me.Button_Origin_0.Name = "Button_Origin_0"
        Me.Button_Origin_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_0.TabIndex = 91
        Me.Button_Origin_0.UseVisualStyleBackColor = True
        '
        'Button_Stop_0
        '
        Me.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_0.Image = CType(resources.GetObject("Button_Stop_0.Image"), System.Drawing.Image)
        Me.Button_Stop_0.Location = New System.Drawing.Point(5, 43)
        Me.Button_Stop_0.Name = "Button_Stop_0"
        Me.Button_Stop_0.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_0.TabIndex = 90
        Me.Button_Stop_0.UseVisualStyleBackColor = True
        '
        'GroupBox_Axis_1
        '
        Me.GroupBox_Axis_1.Controls.Add(Me.Label_PosiUnit_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Label_Position_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Set0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Return0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.ComboMove_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Origin_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.Button_Stop_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.TextMove_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveL_0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveL_1_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveL_2_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveL_3_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveR_3_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveR_2_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogR_0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveR_1_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogR_1_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandMoveR_0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogR_2_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogL_3_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogR_3_1)
        Me.GroupBox_Axis_1.Controls.Add(Me.LabelJog_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogL_0_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogL_2_1)
        Me.GroupBox_Axis_1.Controls.Add(Me._CommandJogL_1_1)
        Me.GroupBox_Axis_1.Location = New System.Drawing.Point(9, 170)
        Me.GroupBox_Axis_1.Name = "GroupBox_Axis_1"
        Me.GroupBox_Axis_1.Size = New System.Drawing.Size(610, 85)
        Me.GroupBox_Axis_1.TabIndex = 216
        Me.GroupBox_Axis_1.TabStop = False
        Me.GroupBox_Axis_1.Text = "2軸"
        '
        'Label_PosiUnit_1
        '
        Me.Label_PosiUnit_1.Location = New System.Drawing.Point(128, 20)
        Me.Label_PosiUnit_1.Name = "Label_PosiUnit_1"
        Me.Label_PosiUnit_1.Size = New System.Drawing.Size(38, 16)
        Me.Label_PosiUnit_1.TabIndex = 89
        Me.Label_PosiUnit_1.Text = "mm"
        '
        'Label_Position_1
        '
        Me.Label_Position_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_1.Location = New System.Drawing.Point(6, 18)
        Me.Label_Position_1.Name = "Label_Position_1"
        Me.Label_Position_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_1.Size = New System.Drawing.Size(121, 18)
        Me.Label_Position_1.TabIndex = 88
        Me.Label_Position_1.Text = "0"
        Me.Label_Position_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Set0_1
        '
        Me.Button_Set0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_1.Image = CType(resources.GetObject("Button_Set0_1.Image"), System.Drawing.Image)
        Me.Button_Set0_1.Location = New System.Drawing.Point(113, 43)
        Me.Button_Set0_1.Name = "Button_Set0_1"
        Me.Button_Set0_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_1.TabIndex = 93
        Me.Button_Set0_1.UseVisualStyleBackColor = True
        '
        'Button_Return0_1
        '
        Me.Button_Return0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_1.Image = CType(resources.GetObject("Button_Return0_1.Image"), System.Drawing.Image)
        Me.Button_Return0_1.Location = New System.Drawing.Point(77, 43)
        Me.Button_Return0_1.Name = "Button_Return0_1"
        Me.Button_Return0_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_1.TabIndex = 92
        Me.Button_Return0_1.UseVisualStyleBackColor = True
        '
        'ComboMove_1
        '
        Me.ComboMove_1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMove_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMove_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMove_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMove_1.Items.AddRange(New Object() {"相対移動", "絶対移動"})
        Me.ComboMove_1.Location = New System.Drawing.Point(172, 20)
        Me.ComboMove_1.Name = "ComboMove_1"
        Me.ComboMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMove_1.Size = New System.Drawing.Size(81, 20)
        Me.ComboMove_1.TabIndex = 162
        '
        'Button_Origin_1
        '
        Me.Button_Origin_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_1.Image = CType(resources.GetObject("Button_Origin_1.Image"), System.Drawing.Image)
        Me.Button_Origin_1.Location = New System.Drawing.Point(41, 43)
        Me.Button_Origin_1.Name = "Button_Origin_1"
        Me.Button_Origin_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_1.TabIndex = 91
        Me.Button_Origin_1.UseVisualStyleBackColor = True
        '
        'Button_Stop_1
        '
        Me.Button_Stop_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_1.Image = CType(resources.GetObject("Button_Stop_1.Image"), System.Drawing.Image)
        Me.Button_Stop_1.Location = New System.Drawing.Point(5, 43)
        Me.Button_Stop_1.Name = "Button_Stop_1"
        Me.Button_Stop_1.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_1.TabIndex = 90
        Me.Button_Stop_1.UseVisualStyleBackColor = True
        '
        'TextMove_1
        '
        Me.TextMove_1.AcceptsReturn = True
        Me.TextMove_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextMove_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMove_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMove_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove_1.Location = New System.Drawing.Point(255, 19)
        Me.TextMove_1.MaxLength = 0
        Me.TextMove_1.Name = "TextMove_1"
        Me.TextMove_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMove_1.Size = New System.Drawing.Size(76, 20)
        Me.TextMove_1.TabIndex = 9
        Me.TextMove_1.Text = "0"
        Me.TextMove_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandMoveL_0_1
        '
        Me._CommandMoveL_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_0_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_0_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveL_0_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_0_1.Location = New System.Drawing.Point(341, 15)
        Me._CommandMoveL_0_1.Name = "_CommandMoveL_0_1"
        Me._CommandMoveL_0_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_0_1.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveL_0_1.TabIndex = 10
        Me._CommandMoveL_0_1.Text = "<<<<"
        Me._CommandMoveL_0_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_1_1
        '
        Me._CommandMoveL_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_1_1.Location = New System.Drawing.Point(373, 15)
        Me._CommandMoveL_1_1.Name = "_CommandMoveL_1_1"
        Me._CommandMoveL_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_1_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_1_1.TabIndex = 11
        Me._CommandMoveL_1_1.Text = "<<<"
        Me._CommandMoveL_1_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_2_1
        '
        Me._CommandMoveL_2_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_2_1.Location = New System.Drawing.Point(405, 15)
        Me._CommandMoveL_2_1.Name = "_CommandMoveL_2_1"
        Me._CommandMoveL_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_2_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_2_1.TabIndex = 12
        Me._CommandMoveL_2_1.Text = "<<"
        Me._CommandMoveL_2_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_3_1
        '
        Me._CommandMoveL_3_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_3_1.Location = New System.Drawing.Point(437, 15)
        Me._CommandMoveL_3_1.Name = "_CommandMoveL_3_1"
        Me._CommandMoveL_3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_3_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_3_1.TabIndex = 13
        Me._CommandMoveL_3_1.Text = "<"
        Me._CommandMoveL_3_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_3_1
        '
        Me._CommandMoveR_3_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_3_1.Location = New System.Drawing.Point(473, 15)
        Me._CommandMoveR_3_1.Name = "_CommandMoveR_3_1"
        Me._CommandMoveR_3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_3_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_3_1.TabIndex = 14
        Me._CommandMoveR_3_1.Text = ">"
        Me._CommandMoveR_3_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_2_1
        '
        Me._CommandMoveR_2_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_2_1.Location = New System.Drawing.Point(505, 15)
        Me._CommandMoveR_2_1.Name = "_CommandMoveR_2_1"
        Me._CommandMoveR_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_2_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_2_1.TabIndex = 15
        Me._CommandMoveR_2_1.Text = ">>"
        Me._CommandMoveR_2_1.UseVisualStyleBackColor = False
        '
        '_CommandJogR_0_1
        '
        Me._CommandJogR_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_0_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_0_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogR_0_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_0_1.Location = New System.Drawing.Point(569, 49)
        Me._CommandJogR_0_1.Name = "_CommandJogR_0_1"
        Me._CommandJogR_0_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_0_1.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogR_0_1.TabIndex = 25
        Me._CommandJogR_0_1.Text = ">>>>"
        Me._CommandJogR_0_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_1_1
        '
        Me._CommandMoveR_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_1_1.Location = New System.Drawing.Point(537, 15)
        Me._CommandMoveR_1_1.Name = "_CommandMoveR_1_1"
        Me._CommandMoveR_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_1_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_1_1.TabIndex = 16
        Me._CommandMoveR_1_1.Text = ">>>"
        Me._CommandMoveR_1_1.UseVisualStyleBackColor = False
        '
        '_CommandJogR_1_1
        '
        Me._CommandJogR_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_1_1.Location = New System.Drawing.Point(537, 49)
        Me._CommandJogR_1_1.Name = "_CommandJogR_1_1"
        Me._CommandJogR_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_1_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_1_1.TabIndex = 24
        Me._CommandJogR_1_1.Text = ">>>"
        Me._CommandJogR_1_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_0_1
        '
        Me._CommandMoveR_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_0_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_0_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveR_0_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_0_1.Location = New System.Drawing.Point(569, 15)
        Me._CommandMoveR_0_1.Name = "_CommandMoveR_0_1"
        Me._CommandMoveR_0_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_0_1.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveR_0_1.TabIndex = 17
        Me._CommandMoveR_0_1.Text = ">>>>"
        Me._CommandMoveR_0_1.UseVisualStyleBackColor = False
        '
        '_CommandJogR_2_1
        '
        Me._CommandJogR_2_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_2_1.Location = New System.Drawing.Point(505, 49)
        Me._CommandJogR_2_1.Name = "_CommandJogR_2_1"
        Me._CommandJogR_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_2_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_2_1.TabIndex = 23
        Me._CommandJogR_2_1.Text = ">>"
        Me._CommandJogR_2_1.UseVisualStyleBackColor = False
        '
        '_CommandJogL_3_1
        '
        Me._CommandJogL_3_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_3_1.Location = New System.Drawing.Point(437, 49)
        Me._CommandJogL_3_1.Name = "_CommandJogL_3_1"
        Me._CommandJogL_3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_3_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_3_1.TabIndex = 21
        Me._CommandJogL_3_1.Text = "<"
        Me._CommandJogL_3_1.UseVisualStyleBackColor = False
        '
        '_CommandJogR_3_1
        '
        Me._CommandJogR_3_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_3_1.Location = New System.Drawing.Point(473, 49)
        Me._CommandJogR_3_1.Name = "_CommandJogR_3_1"
        Me._CommandJogR_3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_3_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_3_1.TabIndex = 22
        Me._CommandJogR_3_1.Text = ">"
        Me._CommandJogR_3_1.UseVisualStyleBackColor = False
        '
        'LabelJog_1
        '
        Me.LabelJog_1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelJog_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelJog_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelJog_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelJog_1.Location = New System.Drawing.Point(255, 56)
        Me.LabelJog_1.Name = "LabelJog_1"
        Me.LabelJog_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelJog_1.Size = New System.Drawing.Size(76, 15)
        Me.LabelJog_1.TabIndex = 86
        Me.LabelJog_1.Text = "JOG移動"
        Me.LabelJog_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_CommandJogL_0_1
        '
        Me._CommandJogL_0_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_0_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_0_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogL_0_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_0_1.Location = New System.Drawing.Point(341, 49)
        Me._CommandJogL_0_1.Name = "_CommandJogL_0_1"
        Me._CommandJogL_0_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_0_1.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogL_0_1.TabIndex = 18
        Me._CommandJogL_0_1.Text = "<<<<"
        Me._CommandJogL_0_1.UseVisualStyleBackColor = False
        '
        '_CommandJogL_2_1
        '
        Me._CommandJogL_2_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_2_1.Location = New System.Drawing.Point(405, 49)
        Me._CommandJogL_2_1.Name = "_CommandJogL_2_1"
        Me._CommandJogL_2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_2_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_2_1.TabIndex = 20
        Me._CommandJogL_2_1.Text = "<<"
        Me._CommandJogL_2_1.UseVisualStyleBackColor = False
        '
        '_CommandJogL_1_1
        '
        Me._CommandJogL_1_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_1_1.Location = New System.Drawing.Point(373, 49)
        Me._CommandJogL_1_1.Name = "_CommandJogL_1_1"
        Me._CommandJogL_1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_1_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_1_1.TabIndex = 19
        Me._CommandJogL_1_1.Text = "<<<"
        Me._CommandJogL_1_1.UseVisualStyleBackColor = False
        '
        'GroupBox_Axis_2
        '
        Me.GroupBox_Axis_2.Controls.Add(Me.Label_PosiUnit_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Label_Position_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Set0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Return0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.ComboMove_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Origin_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.Button_Stop_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.TextMove_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveL_0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveL_1_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveL_2_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveL_3_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveR_3_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveR_2_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogR_0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveR_1_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogR_1_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandMoveR_0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogR_2_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogL_3_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogR_3_2)
        Me.GroupBox_Axis_2.Controls.Add(Me.LabelJog_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogL_0_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogL_2_2)
        Me.GroupBox_Axis_2.Controls.Add(Me._CommandJogL_1_2)
        Me.GroupBox_Axis_2.Location = New System.Drawing.Point(9, 256)
        Me.GroupBox_Axis_2.Name = "GroupBox_Axis_2"
        Me.GroupBox_Axis_2.Size = New System.Drawing.Size(610, 85)
        Me.GroupBox_Axis_2.TabIndex = 217
        Me.GroupBox_Axis_2.TabStop = False
        Me.GroupBox_Axis_2.Text = "3軸"
        '
        'Label_PosiUnit_2
        '
        Me.Label_PosiUnit_2.Location = New System.Drawing.Point(128, 20)
        Me.Label_PosiUnit_2.Name = "Label_PosiUnit_2"
        Me.Label_PosiUnit_2.Size = New System.Drawing.Size(38, 16)
        Me.Label_PosiUnit_2.TabIndex = 89
        Me.Label_PosiUnit_2.Text = "mm"
        '
        'Label_Position_2
        '
        Me.Label_Position_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_2.Location = New System.Drawing.Point(6, 18)
        Me.Label_Position_2.Name = "Label_Position_2"
        Me.Label_Position_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_2.Size = New System.Drawing.Size(121, 18)
        Me.Label_Position_2.TabIndex = 88
        Me.Label_Position_2.Text = "0"
        Me.Label_Position_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Set0_2
        '
        Me.Button_Set0_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_2.Image = CType(resources.GetObject("Button_Set0_2.Image"), System.Drawing.Image)
        Me.Button_Set0_2.Location = New System.Drawing.Point(113, 43)
        Me.Button_Set0_2.Name = "Button_Set0_2"
        Me.Button_Set0_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_2.TabIndex = 93
        Me.Button_Set0_2.UseVisualStyleBackColor = True
        '
        'Button_Return0_2
        '
        Me.Button_Return0_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_2.Image = CType(resources.GetObject("Button_Return0_2.Image"), System.Drawing.Image)
        Me.Button_Return0_2.Location = New System.Drawing.Point(77, 43)
        Me.Button_Return0_2.Name = "Button_Return0_2"
        Me.Button_Return0_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_2.TabIndex = 92
        Me.Button_Return0_2.UseVisualStyleBackColor = True
        '
        'ComboMove_2
        '
        Me.ComboMove_2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMove_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMove_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMove_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMove_2.Items.AddRange(New Object() {"相対移動", "絶対移動"})
        Me.ComboMove_2.Location = New System.Drawing.Point(172, 20)
        Me.ComboMove_2.Name = "ComboMove_2"
        Me.ComboMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMove_2.Size = New System.Drawing.Size(81, 20)
        Me.ComboMove_2.TabIndex = 162
        '
        'Button_Origin_2
        '
        Me.Button_Origin_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_2.Image = CType(resources.GetObject("Button_Origin_2.Image"), System.Drawing.Image)
        Me.Button_Origin_2.Location = New System.Drawing.Point(41, 43)
        Me.Button_Origin_2.Name = "Button_Origin_2"
        Me.Button_Origin_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_2.TabIndex = 91
        Me.Button_Origin_2.UseVisualStyleBackColor = True
        '
        'Button_Stop_2
        '
        Me.Button_Stop_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_2.Image = CType(resources.GetObject("Button_Stop_2.Image"), System.Drawing.Image)
        Me.Button_Stop_2.Location = New System.Drawing.Point(5, 43)
        Me.Button_Stop_2.Name = "Button_Stop_2"
        Me.Button_Stop_2.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_2.TabIndex = 90
        Me.Button_Stop_2.UseVisualStyleBackColor = True
        '
        'TextMove_2
        '
        Me.TextMove_2.AcceptsReturn = True
        Me.TextMove_2.BackColor = System.Drawing.SystemColors.Window
        Me.TextMove_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMove_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMove_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove_2.Location = New System.Drawing.Point(255, 19)
        Me.TextMove_2.MaxLength = 0
        Me.TextMove_2.Name = "TextMove_2"
        Me.TextMove_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMove_2.Size = New System.Drawing.Size(76, 20)
        Me.TextMove_2.TabIndex = 9
        Me.TextMove_2.Text = "0"
        Me.TextMove_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandMoveL_0_2
        '
        Me._CommandMoveL_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_0_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_0_2.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveL_0_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_0_2.Location = New System.Drawing.Point(341, 15)
        Me._CommandMoveL_0_2.Name = "_CommandMoveL_0_2"
        Me._CommandMoveL_0_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_0_2.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveL_0_2.TabIndex = 10
        Me._CommandMoveL_0_2.Text = "<<<<"
        Me._CommandMoveL_0_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_1_2
        '
        Me._CommandMoveL_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_1_2.Location = New System.Drawing.Point(373, 15)
        Me._CommandMoveL_1_2.Name = "_CommandMoveL_1_2"
        Me._CommandMoveL_1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_1_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_1_2.TabIndex = 11
        Me._CommandMoveL_1_2.Text = "<<<"
        Me._CommandMoveL_1_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_2_2
        '
        Me._CommandMoveL_2_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_2_2.Location = New System.Drawing.Point(405, 15)
        Me._CommandMoveL_2_2.Name = "_CommandMoveL_2_2"
        Me._CommandMoveL_2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_2_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_2_2.TabIndex = 12
        Me._CommandMoveL_2_2.Text = "<<"
        Me._CommandMoveL_2_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_3_2
        '
        Me._CommandMoveL_3_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_3_2.Location = New System.Drawing.Point(437, 15)
        Me._CommandMoveL_3_2.Name = "_CommandMoveL_3_2"
        Me._CommandMoveL_3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_3_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_3_2.TabIndex = 13
        Me._CommandMoveL_3_2.Text = "<"
        Me._CommandMoveL_3_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_3_2
        '
        Me._CommandMoveR_3_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_3_2.Location = New System.Drawing.Point(473, 15)
        Me._CommandMoveR_3_2.Name = "_CommandMoveR_3_2"
        Me._CommandMoveR_3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_3_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_3_2.TabIndex = 14
        Me._CommandMoveR_3_2.Text = ">"
        Me._CommandMoveR_3_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_2_2
        '
        Me._CommandMoveR_2_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_2_2.Location = New System.Drawing.Point(505, 15)
        Me._CommandMoveR_2_2.Name = "_CommandMoveR_2_2"
        Me._CommandMoveR_2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_2_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_2_2.TabIndex = 15
        Me._CommandMoveR_2_2.Text = ">>"
        Me._CommandMoveR_2_2.UseVisualStyleBackColor = False
        '
        '_CommandJogR_0_2
        '
        Me._CommandJogR_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_0_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_0_2.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogR_0_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_0_2.Location = New System.Drawing.Point(569, 49)
        Me._CommandJogR_0_2.Name = "_CommandJogR_0_2"
        Me._CommandJogR_0_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_0_2.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogR_0_2.TabIndex = 25
        Me._CommandJogR_0_2.Text = ">>>>"
        Me._CommandJogR_0_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_1_2
        '
        Me._CommandMoveR_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_1_2.Location = New System.Drawing.Point(537, 15)
        Me._CommandMoveR_1_2.Name = "_CommandMoveR_1_2"
        Me._CommandMoveR_1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_1_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_1_2.TabIndex = 16
        Me._CommandMoveR_1_2.Text = ">>>"
        Me._CommandMoveR_1_2.UseVisualStyleBackColor = False
        '
        '_CommandJogR_1_2
        '
        Me._CommandJogR_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_1_2.Location = New System.Drawing.Point(537, 49)
        Me._CommandJogR_1_2.Name = "_CommandJogR_1_2"
        Me._CommandJogR_1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_1_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_1_2.TabIndex = 24
        Me._CommandJogR_1_2.Text = ">>>"
        Me._CommandJogR_1_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_0_2
        '
        Me._CommandMoveR_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_0_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_0_2.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveR_0_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_0_2.Location = New System.Drawing.Point(569, 15)
        Me._CommandMoveR_0_2.Name = "_CommandMoveR_0_2"
        Me._CommandMoveR_0_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_0_2.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveR_0_2.TabIndex = 17
        Me._CommandMoveR_0_2.Text = ">>>>"
        Me._CommandMoveR_0_2.UseVisualStyleBackColor = False
        '
        '_CommandJogR_2_2
        '
        Me._CommandJogR_2_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_2_2.Location = New System.Drawing.Point(505, 49)
        Me._CommandJogR_2_2.Name = "_CommandJogR_2_2"
        Me._CommandJogR_2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_2_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_2_2.TabIndex = 23
        Me._CommandJogR_2_2.Text = ">>"
        Me._CommandJogR_2_2.UseVisualStyleBackColor = False
        '
        '_CommandJogL_3_2
        '
        Me._CommandJogL_3_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_3_2.Location = New System.Drawing.Point(437, 49)
        Me._CommandJogL_3_2.Name = "_CommandJogL_3_2"
        Me._CommandJogL_3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_3_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_3_2.TabIndex = 21
        Me._CommandJogL_3_2.Text = "<"
        Me._CommandJogL_3_2.UseVisualStyleBackColor = False
        '
        '_CommandJogR_3_2
        '
        Me._CommandJogR_3_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_3_2.Location = New System.Drawing.Point(473, 49)
        Me._CommandJogR_3_2.Name = "_CommandJogR_3_2"
        Me._CommandJogR_3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_3_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_3_2.TabIndex = 22
        Me._CommandJogR_3_2.Text = ">"
        Me._CommandJogR_3_2.UseVisualStyleBackColor = False
        '
        'LabelJog_2
        '
        Me.LabelJog_2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelJog_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelJog_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelJog_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelJog_2.Location = New System.Drawing.Point(255, 56)
        Me.LabelJog_2.Name = "LabelJog_2"
        Me.LabelJog_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelJog_2.Size = New System.Drawing.Size(76, 15)
        Me.LabelJog_2.TabIndex = 86
        Me.LabelJog_2.Text = "JOG移動"
        Me.LabelJog_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_CommandJogL_0_2
        '
        Me._CommandJogL_0_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_0_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_0_2.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogL_0_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_0_2.Location = New System.Drawing.Point(341, 49)
        Me._CommandJogL_0_2.Name = "_CommandJogL_0_2"
        Me._CommandJogL_0_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_0_2.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogL_0_2.TabIndex = 18
        Me._CommandJogL_0_2.Text = "<<<<"
        Me._CommandJogL_0_2.UseVisualStyleBackColor = False
        '
        '_CommandJogL_2_2
        '
        Me._CommandJogL_2_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_2_2.Location = New System.Drawing.Point(405, 49)
        Me._CommandJogL_2_2.Name = "_CommandJogL_2_2"
        Me._CommandJogL_2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_2_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_2_2.TabIndex = 20
        Me._CommandJogL_2_2.Text = "<<"
        Me._CommandJogL_2_2.UseVisualStyleBackColor = False
        '
        '_CommandJogL_1_2
        '
        Me._CommandJogL_1_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_1_2.Location = New System.Drawing.Point(373, 49)
        Me._CommandJogL_1_2.Name = "_CommandJogL_1_2"
        Me._CommandJogL_1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_1_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_1_2.TabIndex = 19
        Me._CommandJogL_1_2.Text = "<<<"
        Me._CommandJogL_1_2.UseVisualStyleBackColor = False
        '
        'GroupBox_Axis_3
        '
        Me.GroupBox_Axis_3.Controls.Add(Me.Label_PosiUnit_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.Label_Position_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.Button_Set0_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.Button_Return0_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.ComboMove_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.Button_Origin_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.Button_Stop_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.TextMove_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveL_0_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveL_1_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveL_2_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveL_3_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveR_3_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveR_2_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogR_0_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveR_1_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogR_1_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandMoveR_0_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogR_2_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogL_3_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogR_3_3)
        Me.GroupBox_Axis_3.Controls.Add(Me.LabelJog_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogL_0_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogL_2_3)
        Me.GroupBox_Axis_3.Controls.Add(Me._CommandJogL_1_3)
        Me.GroupBox_Axis_3.Location = New System.Drawing.Point(9, 342)
        Me.GroupBox_Axis_3.Name = "GroupBox_Axis_3"
        Me.GroupBox_Axis_3.Size = New System.Drawing.Size(610, 85)
        Me.GroupBox_Axis_3.TabIndex = 218
        Me.GroupBox_Axis_3.TabStop = False
        Me.GroupBox_Axis_3.Text = "4軸"
        '
        'Label_PosiUnit_3
        '
        Me.Label_PosiUnit_3.Location = New System.Drawing.Point(128, 20)
        Me.Label_PosiUnit_3.Name = "Label_PosiUnit_3"
        Me.Label_PosiUnit_3.Size = New System.Drawing.Size(38, 16)
        Me.Label_PosiUnit_3.TabIndex = 89
        Me.Label_PosiUnit_3.Text = "mm"
        '
        'Label_Position_3
        '
        Me.Label_Position_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Label_Position_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Position_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Position_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Position_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Position_3.Location = New System.Drawing.Point(6, 18)
        Me.Label_Position_3.Name = "Label_Position_3"
        Me.Label_Position_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Position_3.Size = New System.Drawing.Size(121, 18)
        Me.Label_Position_3.TabIndex = 88
        Me.Label_Position_3.Text = "0"
        Me.Label_Position_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Set0_3
        '
        Me.Button_Set0_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Set0_3.Image = CType(resources.GetObject("Button_Set0_3.Image"), System.Drawing.Image)
        Me.Button_Set0_3.Location = New System.Drawing.Point(113, 43)
        Me.Button_Set0_3.Name = "Button_Set0_3"
        Me.Button_Set0_3.Size = New System.Drawing.Size(34, 34)
        Me.Button_Set0_3.TabIndex = 93
        Me.Button_Set0_3.UseVisualStyleBackColor = True
        '
        'Button_Return0_3
        '
        Me.Button_Return0_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Return0_3.Image = CType(resources.GetObject("Button_Return0_3.Image"), System.Drawing.Image)
        Me.Button_Return0_3.Location = New System.Drawing.Point(77, 43)
        Me.Button_Return0_3.Name = "Button_Return0_3"
        Me.Button_Return0_3.Size = New System.Drawing.Size(34, 34)
        Me.Button_Return0_3.TabIndex = 92
        Me.Button_Return0_3.UseVisualStyleBackColor = True
        '
        'ComboMove_3
        '
        Me.ComboMove_3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMove_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMove_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMove_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMove_3.Items.AddRange(New Object() {"相対移動", "絶対移動"})
        Me.ComboMove_3.Location = New System.Drawing.Point(172, 20)
        Me.ComboMove_3.Name = "ComboMove_3"
        Me.ComboMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMove_3.Size = New System.Drawing.Size(81, 20)
        Me.ComboMove_3.TabIndex = 162
        '
        'Button_Origin_3
        '
        Me.Button_Origin_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Origin_3.Image = CType(resources.GetObject("Button_Origin_3.Image"), System.Drawing.Image)
        Me.Button_Origin_3.Location = New System.Drawing.Point(41, 43)
        Me.Button_Origin_3.Name = "Button_Origin_3"
        Me.Button_Origin_3.Size = New System.Drawing.Size(34, 34)
        Me.Button_Origin_3.TabIndex = 91
        Me.Button_Origin_3.UseVisualStyleBackColor = True
        '
        'Button_Stop_3
        '
        Me.Button_Stop_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Stop_3.Image = CType(resources.GetObject("Button_Stop_3.Image"), System.Drawing.Image)
        Me.Button_Stop_3.Location = New System.Drawing.Point(5, 43)
        Me.Button_Stop_3.Name = "Button_Stop_3"
        Me.Button_Stop_3.Size = New System.Drawing.Size(34, 34)
        Me.Button_Stop_3.TabIndex = 90
        Me.Button_Stop_3.UseVisualStyleBackColor = True
        '
        'TextMove_3
        '
        Me.TextMove_3.AcceptsReturn = True
        Me.TextMove_3.BackColor = System.Drawing.SystemColors.Window
        Me.TextMove_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMove_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMove_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove_3.Location = New System.Drawing.Point(255, 19)
        Me.TextMove_3.MaxLength = 0
        Me.TextMove_3.Name = "TextMove_3"
        Me.TextMove_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMove_3.Size = New System.Drawing.Size(76, 20)
        Me.TextMove_3.TabIndex = 9
        Me.TextMove_3.Text = "0"
        Me.TextMove_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CommandMoveL_0_3
        '
        Me._CommandMoveL_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_0_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_0_3.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveL_0_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_0_3.Location = New System.Drawing.Point(341, 15)
        Me._CommandMoveL_0_3.Name = "_CommandMoveL_0_3"
        Me._CommandMoveL_0_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_0_3.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveL_0_3.TabIndex = 10
        Me._CommandMoveL_0_3.Text = "<<<<"
        Me._CommandMoveL_0_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_1_3
        '
        Me._CommandMoveL_1_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_1_3.Location = New System.Drawing.Point(373, 15)
        Me._CommandMoveL_1_3.Name = "_CommandMoveL_1_3"
        Me._CommandMoveL_1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_1_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_1_3.TabIndex = 11
        Me._CommandMoveL_1_3.Text = "<<<"
        Me._CommandMoveL_1_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_2_3
        '
        Me._CommandMoveL_2_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_2_3.Location = New System.Drawing.Point(405, 15)
        Me._CommandMoveL_2_3.Name = "_CommandMoveL_2_3"
        Me._CommandMoveL_2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_2_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_2_3.TabIndex = 12
        Me._CommandMoveL_2_3.Text = "<<"
        Me._CommandMoveL_2_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_3_3
        '
        Me._CommandMoveL_3_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_3_3.Location = New System.Drawing.Point(437, 15)
        Me._CommandMoveL_3_3.Name = "_CommandMoveL_3_3"
        Me._CommandMoveL_3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_3_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_3_3.TabIndex = 13
        Me._CommandMoveL_3_3.Text = "<"
        Me._CommandMoveL_3_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_3_3
        '
        Me._CommandMoveR_3_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_3_3.Location = New System.Drawing.Point(473, 15)
        Me._CommandMoveR_3_3.Name = "_CommandMoveR_3_3"
        Me._CommandMoveR_3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_3_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_3_3.TabIndex = 14
        Me._CommandMoveR_3_3.Text = ">"
        Me._CommandMoveR_3_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_2_3
        '
        Me._CommandMoveR_2_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_2_3.Location = New System.Drawing.Point(505, 15)
        Me._CommandMoveR_2_3.Name = "_CommandMoveR_2_3"
        Me._CommandMoveR_2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_2_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_2_3.TabIndex = 15
        Me._CommandMoveR_2_3.Text = ">>"
        Me._CommandMoveR_2_3.UseVisualStyleBackColor = False
        '
        '_CommandJogR_0_3
        '
        Me._CommandJogR_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_0_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_0_3.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogR_0_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_0_3.Location = New System.Drawing.Point(569, 49)
        Me._CommandJogR_0_3.Name = "_CommandJogR_0_3"
        Me._CommandJogR_0_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_0_3.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogR_0_3.TabIndex = 25
        Me._CommandJogR_0_3.Text = ">>>>"
        Me._CommandJogR_0_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_1_3
        '
        Me._CommandMoveR_1_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_1_3.Location = New System.Drawing.Point(537, 15)
        Me._CommandMoveR_1_3.Name = "_CommandMoveR_1_3"
        Me._CommandMoveR_1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_1_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_1_3.TabIndex = 16
        Me._CommandMoveR_1_3.Text = ">>>"
        Me._CommandMoveR_1_3.UseVisualStyleBackColor = False
        '
        '_CommandJogR_1_3
        '
        Me._CommandJogR_1_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_1_3.Location = New System.Drawing.Point(537, 49)
        Me._CommandJogR_1_3.Name = "_CommandJogR_1_3"
        Me._CommandJogR_1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_1_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_1_3.TabIndex = 24
        Me._CommandJogR_1_3.Text = ">>>"
        Me._CommandJogR_1_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_0_3
        '
        Me._CommandMoveR_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_0_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_0_3.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveR_0_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_0_3.Location = New System.Drawing.Point(569, 15)
        Me._CommandMoveR_0_3.Name = "_CommandMoveR_0_3"
        Me._CommandMoveR_0_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_0_3.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveR_0_3.TabIndex = 17
        Me._CommandMoveR_0_3.Text = ">>>>"
        Me._CommandMoveR_0_3.UseVisualStyleBackColor = False
        '
        '_CommandJogR_2_3
        '
        Me._CommandJogR_2_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_2_3.Location = New System.Drawing.Point(505, 49)
        Me._CommandJogR_2_3.Name = "_CommandJogR_2_3"
        Me._CommandJogR_2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_2_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_2_3.TabIndex = 23
        Me._CommandJogR_2_3.Text = ">>"
        Me._CommandJogR_2_3.UseVisualStyleBackColor = False
        '
        '_CommandJogL_3_3
        '
        Me._CommandJogL_3_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_3_3.Location = New System.Drawing.Point(437, 49)
        Me._CommandJogL_3_3.Name = "_CommandJogL_3_3"
        Me._CommandJogL_3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_3_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_3_3.TabIndex = 21
        Me._CommandJogL_3_3.Text = "<"
        Me._CommandJogL_3_3.UseVisualStyleBackColor = False
        '
        '_CommandJogR_3_3
        '
        Me._CommandJogR_3_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_3_3.Location = New System.Drawing.Point(473, 49)
        Me._CommandJogR_3_3.Name = "_CommandJogR_3_3"
        Me._CommandJogR_3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_3_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_3_3.TabIndex = 22
        Me._CommandJogR_3_3.Text = ">"
        Me._CommandJogR_3_3.UseVisualStyleBackColor = False
        '
        'LabelJog_3
        '
        Me.LabelJog_3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelJog_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelJog_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelJog_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelJog_3.Location = New System.Drawing.Point(255, 56)
        Me.LabelJog_3.Name = "LabelJog_3"
        Me.LabelJog_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelJog_3.Size = New System.Drawing.Size(76, 15)
        Me.LabelJog_3.TabIndex = 86
        Me.LabelJog_3.Text = "JOG移動"
        Me.LabelJog_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_CommandJogL_0_3
        '
        Me._CommandJogL_0_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_0_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_0_3.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogL_0_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_0_3.Location = New System.Drawing.Point(341, 49)
        Me._CommandJogL_0_3.Name = "_CommandJogL_0_3"
        Me._CommandJogL_0_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_0_3.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogL_0_3.TabIndex = 18
        Me._CommandJogL_0_3.Text = "<<<<"
        Me._CommandJogL_0_3.UseVisualStyleBackColor = False
        '
        '_CommandJogL_2_3
        '
        Me._CommandJogL_2_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_2_3.Location = New System.Drawing.Point(405, 49)
        Me._CommandJogL_2_3.Name = "_CommandJogL_2_3"
        Me._CommandJogL_2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_2_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_2_3.TabIndex = 20
        Me._CommandJogL_2_3.Text = "<<"
        Me._CommandJogL_2_3.UseVisualStyleBackColor = False
        '
        '_CommandJogL_1_3
        '
        Me._CommandJogL_1_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_1_3.Location = New System.Drawing.Point(373, 49)
        Me._CommandJogL_1_3.Name = "_CommandJogL_1_3"
        Me._CommandJogL_1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_1_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_1_3.TabIndex = 19
        Me._CommandJogL_1_3.Text = "<<<"
        Me._CommandJogL_1_3.UseVisualStyleBackColor = False
        '
        '_FrameInfo_0
        '
        Me._FrameInfo_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_0.Controls.Add(Me._ShapeReady_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeBusy_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitM_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitP_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeAlarm_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimit_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoBusy_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoReady_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelAlarmCode_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitM_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitP_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveSpeedF_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAlarm_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoSpeed_0)
        Me._FrameInfo_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameInfo_0.Location = New System.Drawing.Point(625, 84)
        Me._FrameInfo_0.Name = "_FrameInfo_0"
        Me._FrameInfo_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_0.Size = New System.Drawing.Size(146, 85)
        Me._FrameInfo_0.TabIndex = 219
        Me._FrameInfo_0.TabStop = False
        '
        '_ShapeReady_0
        '
        Me._ShapeReady_0.AutoSize = True
        Me._ShapeReady_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_0.Location = New System.Drawing.Point(125, 65)
        Me._ShapeReady_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_0.Name = "_ShapeReady_0"
        Me._ShapeReady_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_0.TabIndex = 174
        '
        '_ShapeBusy_0
        '
        Me._ShapeBusy_0.AutoSize = True
        Me._ShapeBusy_0.BackColor = System.Drawing.SystemColors.Control
        Me._ShapeBusy_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_0.Location = New System.Drawing.Point(54, 65)
        Me._ShapeBusy_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_0.Name = "_ShapeBusy_0"
        Me._ShapeBusy_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_0.TabIndex = 170
        '
        '_ShapeLimitM_0
        '
        Me._ShapeLimitM_0.AutoSize = True
        Me._ShapeLimitM_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_0.Location = New System.Drawing.Point(107, 49)
        Me._ShapeLimitM_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_0.Name = "_ShapeLimitM_0"
        Me._ShapeLimitM_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_0.TabIndex = 163
        '
        '_ShapeLimitP_0
        '
        Me._ShapeLimitP_0.AutoSize = True
        Me._ShapeLimitP_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_0.Location = New System.Drawing.Point(54, 49)
        Me._ShapeLimitP_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_0.Name = "_ShapeLimitP_0"
        Me._ShapeLimitP_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_0.TabIndex = 162
        '
        '_ShapeAlarm_0
        '
        Me._ShapeAlarm_0.AutoSize = True
        Me._ShapeAlarm_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_0.Location = New System.Drawing.Point(54, 33)
        Me._ShapeAlarm_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_0.Name = "_ShapeAlarm_0"
        Me._ShapeAlarm_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_0.TabIndex = 158
        '
        '_LabelInfoLimit_0
        '
        Me._LabelInfoLimit_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_0.Location = New System.Drawing.Point(6, 49)
        Me._LabelInfoLimit_0.Name = "_LabelInfoLimit_0"
        Me._LabelInfoLimit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_0.Size = New System.Drawing.Size(35, 13)
        Me._LabelInfoLimit_0.TabIndex = 140
        Me._LabelInfoLimit_0.Text = "リミット"
        Me._LabelInfoLimit_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoBusy_0
        '
        Me._LabelInfoBusy_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_0.Location = New System.Drawing.Point(6, 65)
        Me._LabelInfoBusy_0.Name = "_LabelInfoBusy_0"
        Me._LabelInfoBusy_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_0.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_0.TabIndex = 139
        Me._LabelInfoBusy_0.Text = "BUSY"
        '
        '_LabelInfoReady_0
        '
        Me._LabelInfoReady_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_0.Location = New System.Drawing.Point(80, 65)
        Me._LabelInfoReady_0.Name = "_LabelInfoReady_0"
        Me._LabelInfoReady_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_0.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_0.TabIndex = 138
        Me._LabelInfoReady_0.Text = "READY"
        '
        '_LabelAlarmCode_0
        '
        Me._LabelAlarmCode_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_0.Location = New System.Drawing.Point(74, 32)
        Me._LabelAlarmCode_0.Name = "_LabelAlarmCode_0"
        Me._LabelAlarmCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_0.Size = New System.Drawing.Size(67, 15)
        Me._LabelAlarmCode_0.TabIndex = 130
        Me._LabelAlarmCode_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimitM_0
        '
        Me._LabelInfoLimitM_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_0.Location = New System.Drawing.Point(122, 49)
        Me._LabelInfoLimitM_0.Name = "_LabelInfoLimitM_0"
        Me._LabelInfoLimitM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_0.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitM_0.TabIndex = 115
        Me._LabelInfoLimitM_0.Text = "-"
        '
        '_LabelInfoLimitP_0
        '
        Me._LabelInfoLimitP_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_0.Location = New System.Drawing.Point(69, 49)
        Me._LabelInfoLimitP_0.Name = "_LabelInfoLimitP_0"
        Me._LabelInfoLimitP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_0.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitP_0.TabIndex = 114
        Me._LabelInfoLimitP_0.Text = "+"
        '
        '_LabelSlaveSpeedF_0
        '
        Me._LabelSlaveSpeedF_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_0.Location = New System.Drawing.Point(54, 14)
        Me._LabelSlaveSpeedF_0.Name = "_LabelSlaveSpeedF_0"
        Me._LabelSlaveSpeedF_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_0.Size = New System.Drawing.Size(85, 15)
        Me._LabelSlaveSpeedF_0.TabIndex = 89
        Me._LabelSlaveSpeedF_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoAlarm_0
        '
        Me._LabelInfoAlarm_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_0.Location = New System.Drawing.Point(6, 33)
        Me._LabelInfoAlarm_0.Name = "_LabelInfoAlarm_0"
        Me._LabelInfoAlarm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_0.Size = New System.Drawing.Size(47, 13)
        Me._LabelInfoAlarm_0.TabIndex = 53
        Me._LabelInfoAlarm_0.Text = "アラーム"
        '
        '_LabelInfoSpeed_0
        '
        Me._LabelInfoSpeed_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_0.Location = New System.Drawing.Point(6, 15)
        Me._LabelInfoSpeed_0.Name = "_LabelInfoSpeed_0"
        Me._LabelInfoSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_0.Size = New System.Drawing.Size(42, 13)
        Me._LabelInfoSpeed_0.TabIndex = 51
        Me._LabelInfoSpeed_0.Text = "速度F"
        '
        '_FrameInfo_1
        '
        Me._FrameInfo_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_1.Controls.Add(Me._ShapeReady_1)
        Me._FrameInfo_1.Controls.Add(Me._ShapeBusy_1)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitM_1)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitP_1)
        Me._FrameInfo_1.Controls.Add(Me._ShapeAlarm_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimit_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoBusy_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoReady_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelAlarmCode_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitM_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitP_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveSpeedF_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAlarm_1)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoSpeed_1)
        Me._FrameInfo_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameInfo_1.Location = New System.Drawing.Point(625, 170)
        Me._FrameInfo_1.Name = "_FrameInfo_1"
        Me._FrameInfo_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_1.Size = New System.Drawing.Size(146, 85)
        Me._FrameInfo_1.TabIndex = 220
        Me._FrameInfo_1.TabStop = False
        '
        '_ShapeReady_1
        '
        Me._ShapeReady_1.AutoSize = True
        Me._ShapeReady_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_1.Location = New System.Drawing.Point(125, 65)
        Me._ShapeReady_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_1.Name = "_ShapeReady_1"
        Me._ShapeReady_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_1.TabIndex = 174
        '
        '_ShapeBusy_1
        '
        Me._ShapeBusy_1.AutoSize = True
        Me._ShapeBusy_1.BackColor = System.Drawing.SystemColors.Control
        Me._ShapeBusy_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_1.Location = New System.Drawing.Point(54, 65)
        Me._ShapeBusy_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_1.Name = "_ShapeBusy_1"
        Me._ShapeBusy_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_1.TabIndex = 170
        '
        '_ShapeLimitM_1
        '
        Me._ShapeLimitM_1.AutoSize = True
        Me._ShapeLimitM_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_1.Location = New System.Drawing.Point(107, 49)
        Me._ShapeLimitM_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_1.Name = "_ShapeLimitM_1"
        Me._ShapeLimitM_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_1.TabIndex = 163
        '
        '_ShapeLimitP_1
        '
        Me._ShapeLimitP_1.AutoSize = True
        Me._ShapeLimitP_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_1.Location = New System.Drawing.Point(54, 49)
        Me._ShapeLimitP_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_1.Name = "_ShapeLimitP_1"
        Me._ShapeLimitP_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_1.TabIndex = 162
        '
        '_ShapeAlarm_1
        '
        Me._ShapeAlarm_1.AutoSize = True
        Me._ShapeAlarm_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_1.Location = New System.Drawing.Point(54, 33)
        Me._ShapeAlarm_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_1.Name = "_ShapeAlarm_1"
        Me._ShapeAlarm_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_1.TabIndex = 158
        '
        '_LabelInfoLimit_1
        '
        Me._LabelInfoLimit_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_1.Location = New System.Drawing.Point(6, 49)
        Me._LabelInfoLimit_1.Name = "_LabelInfoLimit_1"
        Me._LabelInfoLimit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_1.Size = New System.Drawing.Size(35, 13)
        Me._LabelInfoLimit_1.TabIndex = 140
        Me._LabelInfoLimit_1.Text = "リミット"
        Me._LabelInfoLimit_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoBusy_1
        '
        Me._LabelInfoBusy_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_1.Location = New System.Drawing.Point(6, 65)
        Me._LabelInfoBusy_1.Name = "_LabelInfoBusy_1"
        Me._LabelInfoBusy_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_1.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_1.TabIndex = 139
        Me._LabelInfoBusy_1.Text = "BUSY"
        '
        '_LabelInfoReady_1
        '
        Me._LabelInfoReady_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_1.Location = New System.Drawing.Point(80, 65)
        Me._LabelInfoReady_1.Name = "_LabelInfoReady_1"
        Me._LabelInfoReady_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_1.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_1.TabIndex = 138
        Me._LabelInfoReady_1.Text = "READY"
        '
        '_LabelAlarmCode_1
        '
        Me._LabelAlarmCode_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_1.Location = New System.Drawing.Point(74, 32)
        Me._LabelAlarmCode_1.Name = "_LabelAlarmCode_1"
        Me._LabelAlarmCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_1.Size = New System.Drawing.Size(67, 15)
        Me._LabelAlarmCode_1.TabIndex = 130
        Me._LabelAlarmCode_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimitM_1
        '
        Me._LabelInfoLimitM_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_1.Location = New System.Drawing.Point(122, 49)
        Me._LabelInfoLimitM_1.Name = "_LabelInfoLimitM_1"
        Me._LabelInfoLimitM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_1.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitM_1.TabIndex = 115
        Me._LabelInfoLimitM_1.Text = "-"
        '
        '_LabelInfoLimitP_1
        '
        Me._LabelInfoLimitP_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_1.Location = New System.Drawing.Point(69, 49)
        Me._LabelInfoLimitP_1.Name = "_LabelInfoLimitP_1"
        Me._LabelInfoLimitP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_1.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitP_1.TabIndex = 114
        Me._LabelInfoLimitP_1.Text = "+"
        '
        '_LabelSlaveSpeedF_1
        '
        Me._LabelSlaveSpeedF_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_1.Location = New System.Drawing.Point(54, 14)
        Me._LabelSlaveSpeedF_1.Name = "_LabelSlaveSpeedF_1"
        Me._LabelSlaveSpeedF_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_1.Size = New System.Drawing.Size(85, 15)
        Me._LabelSlaveSpeedF_1.TabIndex = 89
        Me._LabelSlaveSpeedF_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoAlarm_1
        '
        Me._LabelInfoAlarm_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_1.Location = New System.Drawing.Point(6, 33)
        Me._LabelInfoAlarm_1.Name = "_LabelInfoAlarm_1"
        Me._LabelInfoAlarm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_1.Size = New System.Drawing.Size(47, 13)
        Me._LabelInfoAlarm_1.TabIndex = 53
        Me._LabelInfoAlarm_1.Text = "アラーム"
        '
        '_LabelInfoSpeed_1
        '
        Me._LabelInfoSpeed_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_1.Location = New System.Drawing.Point(6, 15)
        Me._LabelInfoSpeed_1.Name = "_LabelInfoSpeed_1"
        Me._LabelInfoSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_1.Size = New System.Drawing.Size(42, 13)
        Me._LabelInfoSpeed_1.TabIndex = 51
        Me._LabelInfoSpeed_1.Text = "速度F"
        '
        '_FrameInfo_2
        '
        Me._FrameInfo_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_2.Controls.Add(Me._ShapeReady_2)
        Me._FrameInfo_2.Controls.Add(Me._ShapeBusy_2)
        Me._FrameInfo_2.Controls.Add(Me._ShapeLimitM_2)
        Me._FrameInfo_2.Controls.Add(Me._ShapeLimitP_2)
        Me._FrameInfo_2.Controls.Add(Me._ShapeAlarm_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoLimit_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoBusy_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoReady_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelAlarmCode_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoLimitM_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoLimitP_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelSlaveSpeedF_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoAlarm_2)
        Me._FrameInfo_2.Controls.Add(Me._LabelInfoSpeed_2)
        Me._FrameInfo_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameInfo_2.Location = New System.Drawing.Point(625, 256)
        Me._FrameInfo_2.Name = "_FrameInfo_2"
        Me._FrameInfo_2.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_2.Size = New System.Drawing.Size(146, 85)
        Me._FrameInfo_2.TabIndex = 221
        Me._FrameInfo_2.TabStop = False
        '
        '_ShapeReady_2
        '
        Me._ShapeReady_2.AutoSize = True
        Me._ShapeReady_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_2.Location = New System.Drawing.Point(125, 65)
        Me._ShapeReady_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_2.Name = "_ShapeReady_2"
        Me._ShapeReady_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_2.TabIndex = 174
        '
        '_ShapeBusy_2
        '
        Me._ShapeBusy_2.AutoSize = True
        Me._ShapeBusy_2.BackColor = System.Drawing.SystemColors.Control
        Me._ShapeBusy_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_2.Location = New System.Drawing.Point(54, 65)
        Me._ShapeBusy_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_2.Name = "_ShapeBusy_2"
        Me._ShapeBusy_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_2.TabIndex = 170
        '
        '_ShapeLimitM_2
        '
        Me._ShapeLimitM_2.AutoSize = True
        Me._ShapeLimitM_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_2.Location = New System.Drawing.Point(107, 49)
        Me._ShapeLimitM_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_2.Name = "_ShapeLimitM_2"
        Me._ShapeLimitM_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_2.TabIndex = 163
        '
        '_ShapeLimitP_2
        '
        Me._ShapeLimitP_2.AutoSize = True
        Me._ShapeLimitP_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_2.Location = New System.Drawing.Point(54, 49)
        Me._ShapeLimitP_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_2.Name = "_ShapeLimitP_2"
        Me._ShapeLimitP_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_2.TabIndex = 162
        '
        '_ShapeAlarm_2
        '
        Me._ShapeAlarm_2.AutoSize = True
        Me._ShapeAlarm_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_2.Location = New System.Drawing.Point(54, 33)
        Me._ShapeAlarm_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_2.Name = "_ShapeAlarm_2"
        Me._ShapeAlarm_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_2.TabIndex = 158
        '
        '_LabelInfoLimit_2
        '
        Me._LabelInfoLimit_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_2.Location = New System.Drawing.Point(6, 49)
        Me._LabelInfoLimit_2.Name = "_LabelInfoLimit_2"
        Me._LabelInfoLimit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_2.Size = New System.Drawing.Size(35, 13)
        Me._LabelInfoLimit_2.TabIndex = 140
        Me._LabelInfoLimit_2.Text = "リミット"
        Me._LabelInfoLimit_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoBusy_2
        '
        Me._LabelInfoBusy_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_2.Location = New System.Drawing.Point(6, 65)
        Me._LabelInfoBusy_2.Name = "_LabelInfoBusy_2"
        Me._LabelInfoBusy_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_2.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_2.TabIndex = 139
        Me._LabelInfoBusy_2.Text = "BUSY"
        '
        '_LabelInfoReady_2
        '
        Me._LabelInfoReady_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_2.Location = New System.Drawing.Point(80, 65)
        Me._LabelInfoReady_2.Name = "_LabelInfoReady_2"
        Me._LabelInfoReady_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_2.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_2.TabIndex = 138
        Me._LabelInfoReady_2.Text = "READY"
        '
        '_LabelAlarmCode_2
        '
        Me._LabelAlarmCode_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_2.Location = New System.Drawing.Point(74, 32)
        Me._LabelAlarmCode_2.Name = "_LabelAlarmCode_2"
        Me._LabelAlarmCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_2.Size = New System.Drawing.Size(67, 15)
        Me._LabelAlarmCode_2.TabIndex = 130
        Me._LabelAlarmCode_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimitM_2
        '
        Me._LabelInfoLimitM_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_2.Location = New System.Drawing.Point(122, 49)
        Me._LabelInfoLimitM_2.Name = "_LabelInfoLimitM_2"
        Me._LabelInfoLimitM_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_2.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitM_2.TabIndex = 115
        Me._LabelInfoLimitM_2.Text = "-"
        '
        '_LabelInfoLimitP_2
        '
        Me._LabelInfoLimitP_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_2.Location = New System.Drawing.Point(69, 49)
        Me._LabelInfoLimitP_2.Name = "_LabelInfoLimitP_2"
        Me._LabelInfoLimitP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_2.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitP_2.TabIndex = 114
        Me._LabelInfoLimitP_2.Text = "+"
        '
        '_LabelSlaveSpeedF_2
        '
        Me._LabelSlaveSpeedF_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_2.Location = New System.Drawing.Point(54, 14)
        Me._LabelSlaveSpeedF_2.Name = "_LabelSlaveSpeedF_2"
        Me._LabelSlaveSpeedF_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_2.Size = New System.Drawing.Size(85, 15)
        Me._LabelSlaveSpeedF_2.TabIndex = 89
        Me._LabelSlaveSpeedF_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoAlarm_2
        '
        Me._LabelInfoAlarm_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_2.Location = New System.Drawing.Point(6, 33)
        Me._LabelInfoAlarm_2.Name = "_LabelInfoAlarm_2"
        Me._LabelInfoAlarm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_2.Size = New System.Drawing.Size(47, 13)
        Me._LabelInfoAlarm_2.TabIndex = 53
        Me._LabelInfoAlarm_2.Text = "アラーム"
        '
        '_LabelInfoSpeed_2
        '
        Me._LabelInfoSpeed_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_2.Location = New System.Drawing.Point(6, 15)
        Me._LabelInfoSpeed_2.Name = "_LabelInfoSpeed_2"
        Me._LabelInfoSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_2.Size = New System.Drawing.Size(42, 13)
        Me._LabelInfoSpeed_2.TabIndex = 51
        Me._LabelInfoSpeed_2.Text = "速度F"
        '
        '_FrameInfo_3
        '
        Me._FrameInfo_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_3.Controls.Add(Me._ShapeReady_3)
        Me._FrameInfo_3.Controls.Add(Me._ShapeBusy_3)
        Me._FrameInfo_3.Controls.Add(Me._ShapeLimitM_3)
        Me._FrameInfo_3.Controls.Add(Me._ShapeLimitP_3)
        Me._FrameInfo_3.Controls.Add(Me._ShapeAlarm_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoLimit_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoBusy_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoReady_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelAlarmCode_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoLimitM_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoLimitP_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelSlaveSpeedF_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoAlarm_3)
        Me._FrameInfo_3.Controls.Add(Me._LabelInfoSpeed_3)
        Me._FrameInfo_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameInfo_3.Location = New System.Drawing.Point(625, 342)
        Me._FrameInfo_3.Name = "_FrameInfo_3"
        Me._FrameInfo_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_3.Size = New System.Drawing.Size(146, 85)
        Me._FrameInfo_3.TabIndex = 222
        Me._FrameInfo_3.TabStop = False
        '
        '_ShapeReady_3
        '
        Me._ShapeReady_3.AutoSize = True
        Me._ShapeReady_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_3.Location = New System.Drawing.Point(125, 65)
        Me._ShapeReady_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_3.Name = "_ShapeReady_3"
        Me._ShapeReady_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_3.TabIndex = 174
        '
        '_ShapeBusy_3
        '
        Me._ShapeBusy_3.AutoSize = True
        Me._ShapeBusy_3.BackColor = System.Drawing.SystemColors.Control
        Me._ShapeBusy_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_3.Location = New System.Drawing.Point(54, 65)
        Me._ShapeBusy_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_3.Name = "_ShapeBusy_3"
        Me._ShapeBusy_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_3.TabIndex = 170
        '
        '_ShapeLimitM_3
        '
        Me._ShapeLimitM_3.AutoSize = True
        Me._ShapeLimitM_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_3.Location = New System.Drawing.Point(107, 49)
        Me._ShapeLimitM_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_3.Name = "_ShapeLimitM_3"
        Me._ShapeLimitM_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_3.TabIndex = 163
        '
        '_ShapeLimitP_3
        '
        Me._ShapeLimitP_3.AutoSize = True
        Me._ShapeLimitP_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_3.Location = New System.Drawing.Point(54, 49)
        Me._ShapeLimitP_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_3.Name = "_ShapeLimitP_3"
        Me._ShapeLimitP_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_3.TabIndex = 162
        '
        '_ShapeAlarm_3
        '
        Me._ShapeAlarm_3.AutoSize = True
        Me._ShapeAlarm_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_3.Location = New System.Drawing.Point(54, 33)
        Me._ShapeAlarm_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_3.Name = "_ShapeAlarm_3"
        Me._ShapeAlarm_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_3.TabIndex = 158
        '
        '_LabelInfoLimit_3
        '
        Me._LabelInfoLimit_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_3.Location = New System.Drawing.Point(6, 49)
        Me._LabelInfoLimit_3.Name = "_LabelInfoLimit_3"
        Me._LabelInfoLimit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_3.Size = New System.Drawing.Size(35, 13)
        Me._LabelInfoLimit_3.TabIndex = 140
        Me._LabelInfoLimit_3.Text = "リミット"
        Me._LabelInfoLimit_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoBusy_3
        '
        Me._LabelInfoBusy_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_3.Location = New System.Drawing.Point(6, 65)
        Me._LabelInfoBusy_3.Name = "_LabelInfoBusy_3"
        Me._LabelInfoBusy_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_3.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_3.TabIndex = 139
        Me._LabelInfoBusy_3.Text = "BUSY"
        '
        '_LabelInfoReady_3
        '
        Me._LabelInfoReady_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_3.Location = New System.Drawing.Point(80, 65)
        Me._LabelInfoReady_3.Name = "_LabelInfoReady_3"
        Me._LabelInfoReady_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_3.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_3.TabIndex = 138
        Me._LabelInfoReady_3.Text = "READY"
        '
        '_LabelAlarmCode_3
        '
        Me._LabelAlarmCode_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_3.Location = New System.Drawing.Point(74, 32)
        Me._LabelAlarmCode_3.Name = "_LabelAlarmCode_3"
        Me._LabelAlarmCode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_3.Size = New System.Drawing.Size(67, 15)
        Me._LabelAlarmCode_3.TabIndex = 130
        Me._LabelAlarmCode_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimitM_3
        '
        Me._LabelInfoLimitM_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_3.Location = New System.Drawing.Point(122, 49)
        Me._LabelInfoLimitM_3.Name = "_LabelInfoLimitM_3"
        Me._LabelInfoLimitM_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_3.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitM_3.TabIndex = 115
        Me._LabelInfoLimitM_3.Text = "-"
        '
        '_LabelInfoLimitP_3
        '
        Me._LabelInfoLimitP_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_3.Location = New System.Drawing.Point(69, 49)
        Me._LabelInfoLimitP_3.Name = "_LabelInfoLimitP_3"
        Me._LabelInfoLimitP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_3.Size = New System.Drawing.Size(10, 12)
        Me._LabelInfoLimitP_3.TabIndex = 114
        Me._LabelInfoLimitP_3.Text = "+"
        '
        '_LabelSlaveSpeedF_3
        '
        Me._LabelSlaveSpeedF_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_3.Location = New System.Drawing.Point(54, 14)
        Me._LabelSlaveSpeedF_3.Name = "_LabelSlaveSpeedF_3"
        Me._LabelSlaveSpeedF_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_3.Size = New System.Drawing.Size(85, 15)
        Me._LabelSlaveSpeedF_3.TabIndex = 89
        Me._LabelSlaveSpeedF_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoAlarm_3
        '
        Me._LabelInfoAlarm_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_3.Location = New System.Drawing.Point(6, 33)
        Me._LabelInfoAlarm_3.Name = "_LabelInfoAlarm_3"
        Me._LabelInfoAlarm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_3.Size = New System.Drawing.Size(47, 13)
        Me._LabelInfoAlarm_3.TabIndex = 53
        Me._LabelInfoAlarm_3.Text = "アラーム"
        '
        '_LabelInfoSpeed_3
        '
        Me._LabelInfoSpeed_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_3.Location = New System.Drawing.Point(6, 15)
        Me._LabelInfoSpeed_3.Name = "_LabelInfoSpeed_3"
        Me._LabelInfoSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_3.Size = New System.Drawing.Size(42, 13)
        Me._LabelInfoSpeed_3.TabIndex = 51
        Me._LabelInfoSpeed_3.Text = "速度F"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(781, 544)
        Me.Controls.Add(Me.GroupBox_Main)
        Me.Controls.Add(Me._FrameInfo_3)
        Me.Controls.Add(Me._FrameInfo_2)
        Me.Controls.Add(Me._FrameInfo_1)
        Me.Controls.Add(Me._FrameInfo_0)
        Me.Controls.Add(Me.GroupBox_Axis_3)
        Me.Controls.Add(Me.GroupBox_Axis_2)
        Me.Controls.Add(Me.GroupBox_Axis_1)
        Me.Controls.Add(Me.GroupBox_Axis_0)
        Me.Controls.Add(Me.FrameMode)
        Me.Controls.Add(Me.CmdEnd)
        Me.Controls.Add(Me.FrameDivide)
        Me.Controls.Add(Me.FrameSpeed)
        Me.Controls.Add(Me.FrameIO)
        Me.Controls.Add(Me.FrameCH)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 50)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PGC04Sample"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FrameMode.ResumeLayout(False)
        Me.FrameDivide.ResumeLayout(False)
        Me.FrameSpeed.ResumeLayout(False)
        Me.FrameSpeed.PerformLayout()
        Me.FrameIO.ResumeLayout(False)
        Me.FrameIO.PerformLayout()
        Me.FrameCH.ResumeLayout(False)
        Me.GroupBox_Main.ResumeLayout(False)
        Me.GroupBox_Axis_0.ResumeLayout(False)
        Me.GroupBox_Axis_0.PerformLayout()
        Me.GroupBox_Axis_1.ResumeLayout(False)
        Me.GroupBox_Axis_1.PerformLayout()
        Me.GroupBox_Axis_2.ResumeLayout(False)
        Me.GroupBox_Axis_2.PerformLayout()
        Me.GroupBox_Axis_3.ResumeLayout(False)
        Me.GroupBox_Axis_3.PerformLayout()
        Me._FrameInfo_0.ResumeLayout(False)
        Me._FrameInfo_0.PerformLayout()
        Me._FrameInfo_1.ResumeLayout(False)
        Me._FrameInfo_1.PerformLayout()
        Me._FrameInfo_2.ResumeLayout(False)
        Me._FrameInfo_2.PerformLayout()
        Me._FrameInfo_3.ResumeLayout(False)
        Me._FrameInfo_3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
