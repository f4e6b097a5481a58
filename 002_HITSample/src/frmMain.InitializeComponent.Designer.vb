Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuComm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCommIF = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCommIF_RS232C = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCommIF_USB = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCommIF_LAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCommSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCommTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuIO = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInputOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInputOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPrg = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerPosition = New System.Windows.Forms.Timer(Me.components)
        Me.ComboMove = New System.Windows.Forms.ComboBox()
        Me.CommandLogicalOrigin = New System.Windows.Forms.Button()
        Me.CommandStop = New System.Windows.Forms.Button()
        Me.FrameMode = New System.Windows.Forms.GroupBox()
        Me.LabelMode = New System.Windows.Forms.Label()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.TimerTerminal = New System.Windows.Forms.Timer(Me.components)
        Me.TimerIO = New System.Windows.Forms.Timer(Me.components)
        Me.FrameDivide = New System.Windows.Forms.GroupBox()
        Me.CommandDivide = New System.Windows.Forms.Button()
        Me.ComboDivide = New System.Windows.Forms.ComboBox()
        Me.FrameSpeed = New System.Windows.Forms.GroupBox()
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
        Me.CmdEnd = New System.Windows.Forms.Button()
        Me._FrameInfo_1 = New System.Windows.Forms.GroupBox()
        Me._ShapeReady_7 = New System.Windows.Forms.Label()
        Me._ShapeReady_6 = New System.Windows.Forms.Label()
        Me._ShapeReady_5 = New System.Windows.Forms.Label()
        Me._ShapeReady_4 = New System.Windows.Forms.Label()
        Me._ShapeBusy_7 = New System.Windows.Forms.Label()
        Me._ShapeBusy_6 = New System.Windows.Forms.Label()
        Me._ShapeBusy_5 = New System.Windows.Forms.Label()
        Me._ShapeBusy_4 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_7 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_7 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_6 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_6 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_5 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_5 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_4 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_4 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_7 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_6 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_5 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_4 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_7 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_6 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_5 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_4 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_7 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_6 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_5 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_4 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_7 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_6 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_5 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_4 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_7 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_6 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_5 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_4 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_7 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_6 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_5 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_4 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_7 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_6 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_5 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_4 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_7 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_6 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_5 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_4 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_7 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_6 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_5 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_4 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_7 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_7 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_7 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_7 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_6 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_6 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_6 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_6 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_5 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_5 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_5 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_5 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_4 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_4 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_4 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_4 = New System.Windows.Forms.Label()
        Me.TextTerminal = New System.Windows.Forms.TextBox()
        Me._FrameInfo_0 = New System.Windows.Forms.GroupBox()
        Me._ShapeReady_3 = New System.Windows.Forms.Label()
        Me._ShapeReady_2 = New System.Windows.Forms.Label()
        Me._ShapeReady_1 = New System.Windows.Forms.Label()
        Me._ShapeReady_0 = New System.Windows.Forms.Label()
        Me._ShapeBusy_3 = New System.Windows.Forms.Label()
        Me._ShapeBusy_2 = New System.Windows.Forms.Label()
        Me._ShapeBusy_1 = New System.Windows.Forms.Label()
        Me._ShapeBusy_0 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_3 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_3 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_2 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_2 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_1 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_1 = New System.Windows.Forms.Label()
        Me._ShapeLimitM_0 = New System.Windows.Forms.Label()
        Me._ShapeLimitP_0 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_3 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_2 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_1 = New System.Windows.Forms.Label()
        Me._ShapeAlarm_0 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_3 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_2 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_1 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_3 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_2 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_1 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_3 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_2 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_0 = New System.Windows.Forms.Label()
        Me._LabelInfoBusy_0 = New System.Windows.Forms.Label()
        Me._LabelInfoReady_0 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_3 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_2 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_1 = New System.Windows.Forms.Label()
        Me._LabelAlarmCode_0 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_3 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_2 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_1 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_3 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_2 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_1 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitM_0 = New System.Windows.Forms.Label()
        Me._LabelInfoLimitP_0 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_3 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_2 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_1 = New System.Windows.Forms.Label()
        Me._LabelSlaveDivide_0 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_3 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_2 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_1 = New System.Windows.Forms.Label()
        Me._LabelSlaveSpeedF_0 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_3 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_3 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_3 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_3 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_2 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_2 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_2 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_2 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_1 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_1 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_1 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_1 = New System.Windows.Forms.Label()
        Me._LabelInfoAxis_0 = New System.Windows.Forms.Label()
        Me._LabelInfoAlarm_0 = New System.Windows.Forms.Label()
        Me._LabelInfoDivide_0 = New System.Windows.Forms.Label()
        Me._LabelInfoSpeed_0 = New System.Windows.Forms.Label()
        Me._LabelInfoLimit_1 = New System.Windows.Forms.Label()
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
        Me.CommandReset = New System.Windows.Forms.Button()
        Me.CommandOrigin = New System.Windows.Forms.Button()
        Me._CommandJogR_0 = New System.Windows.Forms.Button()
        Me._CommandJogR_1 = New System.Windows.Forms.Button()
        Me._CommandJogR_2 = New System.Windows.Forms.Button()
        Me._CommandJogR_3 = New System.Windows.Forms.Button()
        Me._CommandJogL_3 = New System.Windows.Forms.Button()
        Me._CommandJogL_2 = New System.Windows.Forms.Button()
        Me._CommandJogL_1 = New System.Windows.Forms.Button()
        Me._CommandJogL_0 = New System.Windows.Forms.Button()
        Me._CommandMoveR_0 = New System.Windows.Forms.Button()
        Me._CommandMoveR_1 = New System.Windows.Forms.Button()
        Me._CommandMoveR_2 = New System.Windows.Forms.Button()
        Me._CommandMoveR_3 = New System.Windows.Forms.Button()
        Me._CommandMoveL_3 = New System.Windows.Forms.Button()
        Me._CommandMoveL_2 = New System.Windows.Forms.Button()
        Me._CommandMoveL_1 = New System.Windows.Forms.Button()
        Me._CommandMoveL_0 = New System.Windows.Forms.Button()
        Me.TextMove = New System.Windows.Forms.TextBox()
        Me.FrameCH = New System.Windows.Forms.GroupBox()
        Me._Option_CH_7 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_6 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_5 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_4 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_3 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_2 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_1 = New System.Windows.Forms.RadioButton()
        Me._Option_CH_0 = New System.Windows.Forms.RadioButton()
        Me.LabelLogOrg = New System.Windows.Forms.Label()
        Me.LabelCurpos = New System.Windows.Forms.Label()
        Me.LabelTerminal = New System.Windows.Forms.Label()
        Me.LabelJog = New System.Windows.Forms.Label()
        Me.LabelReset = New System.Windows.Forms.Label()
        Me.LabelOrg = New System.Windows.Forms.Label()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Unit = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.FrameMode.SuspendLayout()
        Me.FrameDivide.SuspendLayout()
        Me.FrameSpeed.SuspendLayout()
        Me._FrameInfo_1.SuspendLayout()
        Me._FrameInfo_0.SuspendLayout()
        Me.FrameIO.SuspendLayout()
        Me.FrameCH.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuComm, Me.MnuIO, Me.MnuPrg, Me.MnuMem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(771, 26)
        Me.MainMenu1.TabIndex = 213
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileSave, Me.MnuFileLoad, Me.MnuFileEnd})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(68, 22)
        Me.MnuFile.Text = "ファイル"
        Me.MnuFile.Visible = False
        '
        'MnuFileSave
        '
        Me.MnuFileSave.Name = "MnuFileSave"
        Me.MnuFileSave.Size = New System.Drawing.Size(184, 22)
        Me.MnuFileSave.Text = "設定ファイルの保存"
        '
        'MnuFileLoad
        '
        Me.MnuFileLoad.Name = "MnuFileLoad"
        Me.MnuFileLoad.Size = New System.Drawing.Size(184, 22)
        Me.MnuFileLoad.Text = "設定ファイルの読込"
        '
        'MnuFileEnd
        '
        Me.MnuFileEnd.Name = "MnuFileEnd"
        Me.MnuFileEnd.Size = New System.Drawing.Size(184, 22)
        Me.MnuFileEnd.Text = "終了"
        '
        'MnuComm
        '
        Me.MnuComm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCommIF, Me.MnuCommSet, Me.MnuCommTest})
        Me.MnuComm.Name = "MnuComm"
        Me.MnuComm.Size = New System.Drawing.Size(68, 22)
        Me.MnuComm.Text = "通信設定"
        Me.MnuComm.Visible = False
        '
        'MnuCommIF
        '
        Me.MnuCommIF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCommIF_RS232C, Me.MnuCommIF_USB, Me.MnuCommIF_LAN})
        Me.MnuCommIF.Name = "MnuCommIF"
        Me.MnuCommIF.Size = New System.Drawing.Size(172, 22)
        Me.MnuCommIF.Text = "インターフェイス"
        '
        'MnuCommIF_RS232C
        '
        Me.MnuCommIF_RS232C.Name = "MnuCommIF_RS232C"
        Me.MnuCommIF_RS232C.Size = New System.Drawing.Size(121, 22)
        Me.MnuCommIF_RS232C.Text = "RS232C"
        '
        'MnuCommIF_USB
        '
        Me.MnuCommIF_USB.Name = "MnuCommIF_USB"
        Me.MnuCommIF_USB.Size = New System.Drawing.Size(121, 22)
        Me.MnuCommIF_USB.Text = "USB"
        '
        'MnuCommIF_LAN
        '
        Me.MnuCommIF_LAN.Name = "MnuCommIF_LAN"
        Me.MnuCommIF_LAN.Size = New System.Drawing.Size(121, 22)
        Me.MnuCommIF_LAN.Text = "LAN"
        '
        'MnuCommSet
        '
        Me.MnuCommSet.Name = "MnuCommSet"
        Me.MnuCommSet.Size = New System.Drawing.Size(172, 22)
        Me.MnuCommSet.Text = "通信設定"
        '
        'MnuCommTest
        '
        Me.MnuCommTest.Name = "MnuCommTest"
        Me.MnuCommTest.Size = New System.Drawing.Size(172, 22)
        Me.MnuCommTest.Text = "接続テスト"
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
        '
        'MnuPrg
        '
        Me.MnuPrg.Name = "MnuPrg"
        Me.MnuPrg.Size = New System.Drawing.Size(80, 22)
        Me.MnuPrg.Text = "プログラム"
        Me.MnuPrg.Visible = False
        '
        'MnuMem
        '
        Me.MnuMem.Name = "MnuMem"
        Me.MnuMem.Size = New System.Drawing.Size(104, 22)
        Me.MnuMem.Text = "メモリスイッチ"
        Me.MnuMem.Visible = False
        '
        'TimerPosition
        '
        Me.TimerPosition.Interval = 1000
        '
        'ComboMove
        '
        Me.ComboMove.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMove.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMove.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMove.Items.AddRange(New Object() {"相対移動", "絶対移動"})
        Me.ComboMove.Location = New System.Drawing.Point(3, 140)
        Me.ComboMove.Name = "ComboMove"
        Me.ComboMove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMove.Size = New System.Drawing.Size(81, 20)
        Me.ComboMove.TabIndex = 162
        '
        'CommandLogicalOrigin
        '
        Me.CommandLogicalOrigin.BackColor = System.Drawing.SystemColors.Control
        Me.CommandLogicalOrigin.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandLogicalOrigin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandLogicalOrigin.Location = New System.Drawing.Point(51, 246)
        Me.CommandLogicalOrigin.Name = "CommandLogicalOrigin"
        Me.CommandLogicalOrigin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandLogicalOrigin.Size = New System.Drawing.Size(28, 25)
        Me.CommandLogicalOrigin.TabIndex = 112
        Me.CommandLogicalOrigin.UseVisualStyleBackColor = False
        '
        'CommandStop
        '
        Me.CommandStop.BackColor = System.Drawing.SystemColors.Control
        Me.CommandStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandStop.Image = CType(resources.GetObject("CommandStop.Image"), System.Drawing.Image)
        Me.CommandStop.Location = New System.Drawing.Point(376, 160)
        Me.CommandStop.Name = "CommandStop"
        Me.CommandStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandStop.Size = New System.Drawing.Size(56, 56)
        Me.CommandStop.TabIndex = 26
        Me.CommandStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CommandStop.UseVisualStyleBackColor = False
        '
        'FrameMode
        '
        Me.FrameMode.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMode.Controls.Add(Me.LabelMode)
        Me.FrameMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMode.Location = New System.Drawing.Point(352, 30)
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
        Me.FrameDivide.Location = New System.Drawing.Point(232, 360)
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
        Me.FrameSpeed.Location = New System.Drawing.Point(3, 288)
        Me.FrameSpeed.Name = "FrameSpeed"
        Me.FrameSpeed.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSpeed.Size = New System.Drawing.Size(225, 121)
        Me.FrameSpeed.TabIndex = 105
        Me.FrameSpeed.TabStop = False
        Me.FrameSpeed.Text = "速度"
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
        Me.TextSpeedF.Location = New System.Drawing.Point(24, 64)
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
        Me.TextSpeedR.Location = New System.Drawing.Point(24, 88)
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
        Me.CommandSpeed.Location = New System.Drawing.Point(136, 64)
        Me.CommandSpeed.Name = "CommandSpeed"
        Me.CommandSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandSpeed.Size = New System.Drawing.Size(57, 25)
        Me.CommandSpeed.TabIndex = 37
        Me.CommandSpeed.Text = "設定"
        Me.CommandSpeed.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_3
        '
        Me._OptionSpeed_3.AutoSize = True
        Me._OptionSpeed_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_3.Location = New System.Drawing.Point(176, 16)
        Me._OptionSpeed_3.Name = "_OptionSpeed_3"
        Me._OptionSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_3.Size = New System.Drawing.Size(29, 16)
        Me._OptionSpeed_3.TabIndex = 33
        Me._OptionSpeed_3.TabStop = True
        Me._OptionSpeed_3.Text = "<"
        Me._OptionSpeed_3.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_2
        '
        Me._OptionSpeed_2.AutoSize = True
        Me._OptionSpeed_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_2.Location = New System.Drawing.Point(128, 16)
        Me._OptionSpeed_2.Name = "_OptionSpeed_2"
        Me._OptionSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_2.Size = New System.Drawing.Size(35, 16)
        Me._OptionSpeed_2.TabIndex = 32
        Me._OptionSpeed_2.TabStop = True
        Me._OptionSpeed_2.Text = "<<"
        Me._OptionSpeed_2.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_1
        '
        Me._OptionSpeed_1.AutoSize = True
        Me._OptionSpeed_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_1.Location = New System.Drawing.Point(72, 16)
        Me._OptionSpeed_1.Name = "_OptionSpeed_1"
        Me._OptionSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_1.Size = New System.Drawing.Size(41, 16)
        Me._OptionSpeed_1.TabIndex = 31
        Me._OptionSpeed_1.TabStop = True
        Me._OptionSpeed_1.Text = "<<<"
        Me._OptionSpeed_1.UseVisualStyleBackColor = False
        '
        '_OptionSpeed_0
        '
        Me._OptionSpeed_0.AutoSize = True
        Me._OptionSpeed_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSpeed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSpeed_0.Location = New System.Drawing.Point(16, 16)
        Me._OptionSpeed_0.Name = "_OptionSpeed_0"
        Me._OptionSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSpeed_0.Size = New System.Drawing.Size(47, 16)
        Me._OptionSpeed_0.TabIndex = 30
        Me._OptionSpeed_0.TabStop = True
        Me._OptionSpeed_0.Text = "<<<<"
        Me._OptionSpeed_0.UseVisualStyleBackColor = False
        '
        'LabelSpeedS
        '
        Me.LabelSpeedS.AutoSize = True
        Me.LabelSpeedS.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpeedS.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpeedS.Location = New System.Drawing.Point(10, 44)
        Me.LabelSpeedS.Name = "LabelSpeedS"
        Me.LabelSpeedS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedS.Size = New System.Drawing.Size(12, 12)
        Me.LabelSpeedS.TabIndex = 108
        Me.LabelSpeedS.Text = "S"
        '
        'LabelSpeedF
        '
        Me.LabelSpeedF.AutoSize = True
        Me.LabelSpeedF.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpeedF.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpeedF.Location = New System.Drawing.Point(10, 68)
        Me.LabelSpeedF.Name = "LabelSpeedF"
        Me.LabelSpeedF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedF.Size = New System.Drawing.Size(12, 12)
        Me.LabelSpeedF.TabIndex = 107
        Me.LabelSpeedF.Text = "F"
        '
        'LabelSpeedR
        '
        Me.LabelSpeedR.AutoSize = True
        Me.LabelSpeedR.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpeedR.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpeedR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpeedR.Location = New System.Drawing.Point(10, 92)
        Me.LabelSpeedR.Name = "LabelSpeedR"
        Me.LabelSpeedR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpeedR.Size = New System.Drawing.Size(13, 12)
        Me.LabelSpeedR.TabIndex = 106
        Me.LabelSpeedR.Text = "R"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'CmdEnd
        '
        Me.CmdEnd.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnd.Location = New System.Drawing.Point(384, 368)
        Me.CmdEnd.Name = "CmdEnd"
        Me.CmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEnd.Size = New System.Drawing.Size(65, 33)
        Me.CmdEnd.TabIndex = 40
        Me.CmdEnd.Text = "閉じる"
        Me.CmdEnd.UseVisualStyleBackColor = False
        '
        '_FrameInfo_1
        '
        Me._FrameInfo_1.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_1.Controls.Add(Me._ShapeReady_7)
        Me._FrameInfo_1.Controls.Add(Me._ShapeReady_6)
        Me._FrameInfo_1.Controls.Add(Me._ShapeReady_5)
        Me._FrameInfo_1.Controls.Add(Me._ShapeReady_4)
        Me._FrameInfo_1.Controls.Add(Me._ShapeBusy_7)
        Me._FrameInfo_1.Controls.Add(Me._ShapeBusy_6)
        Me._FrameInfo_1.Controls.Add(Me._ShapeBusy_5)
        Me._FrameInfo_1.Controls.Add(Me._ShapeBusy_4)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitM_7)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitP_7)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitM_6)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitP_6)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitM_5)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitP_5)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitM_4)
        Me._FrameInfo_1.Controls.Add(Me._ShapeLimitP_4)
        Me._FrameInfo_1.Controls.Add(Me._ShapeAlarm_7)
        Me._FrameInfo_1.Controls.Add(Me._ShapeAlarm_6)
        Me._FrameInfo_1.Controls.Add(Me._ShapeAlarm_5)
        Me._FrameInfo_1.Controls.Add(Me._ShapeAlarm_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoReady_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoReady_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoReady_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoReady_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoBusy_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoBusy_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoBusy_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoBusy_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimit_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimit_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimit_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimit_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelAlarmCode_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelAlarmCode_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelAlarmCode_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelAlarmCode_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitM_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitM_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitM_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitM_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitP_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitP_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitP_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoLimitP_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveDivide_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveDivide_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveDivide_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveDivide_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveSpeedF_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveSpeedF_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveSpeedF_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelSlaveSpeedF_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoSpeed_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoDivide_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAlarm_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAxis_7)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAxis_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoSpeed_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoDivide_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAlarm_6)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAxis_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoSpeed_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoDivide_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAlarm_5)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAxis_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoSpeed_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoDivide_4)
        Me._FrameInfo_1.Controls.Add(Me._LabelInfoAlarm_4)
        Me._FrameInfo_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameInfo_1.Location = New System.Drawing.Point(612, 24)
        Me._FrameInfo_1.Name = "_FrameInfo_1"
        Me._FrameInfo_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_1.Size = New System.Drawing.Size(154, 397)
        Me._FrameInfo_1.TabIndex = 67
        Me._FrameInfo_1.TabStop = False
        '
        '_ShapeReady_7
        '
        Me._ShapeReady_7.AutoSize = True
        Me._ShapeReady_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_7.Location = New System.Drawing.Point(125, 368)
        Me._ShapeReady_7.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_7.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_7.Name = "_ShapeReady_7"
        Me._ShapeReady_7.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_7.TabIndex = 181
        '
        '_ShapeReady_6
        '
        Me._ShapeReady_6.AutoSize = True
        Me._ShapeReady_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_6.Location = New System.Drawing.Point(125, 273)
        Me._ShapeReady_6.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_6.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_6.Name = "_ShapeReady_6"
        Me._ShapeReady_6.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_6.TabIndex = 180
        '
        '_ShapeReady_5
        '
        Me._ShapeReady_5.AutoSize = True
        Me._ShapeReady_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_5.Location = New System.Drawing.Point(125, 178)
        Me._ShapeReady_5.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_5.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_5.Name = "_ShapeReady_5"
        Me._ShapeReady_5.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_5.TabIndex = 179
        '
        '_ShapeReady_4
        '
        Me._ShapeReady_4.AutoSize = True
        Me._ShapeReady_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_4.Location = New System.Drawing.Point(125, 83)
        Me._ShapeReady_4.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_4.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_4.Name = "_ShapeReady_4"
        Me._ShapeReady_4.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_4.TabIndex = 178
        '
        '_ShapeBusy_7
        '
        Me._ShapeBusy_7.AutoSize = True
        Me._ShapeBusy_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_7.Location = New System.Drawing.Point(54, 368)
        Me._ShapeBusy_7.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_7.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_7.Name = "_ShapeBusy_7"
        Me._ShapeBusy_7.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_7.TabIndex = 177
        '
        '_ShapeBusy_6
        '
        Me._ShapeBusy_6.AutoSize = True
        Me._ShapeBusy_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_6.Location = New System.Drawing.Point(54, 273)
        Me._ShapeBusy_6.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_6.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_6.Name = "_ShapeBusy_6"
        Me._ShapeBusy_6.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_6.TabIndex = 176
        '
        '_ShapeBusy_5
        '
        Me._ShapeBusy_5.AutoSize = True
        Me._ShapeBusy_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_5.Location = New System.Drawing.Point(54, 178)
        Me._ShapeBusy_5.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_5.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_5.Name = "_ShapeBusy_5"
        Me._ShapeBusy_5.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_5.TabIndex = 175
        '
        '_ShapeBusy_4
        '
        Me._ShapeBusy_4.AutoSize = True
        Me._ShapeBusy_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_4.Location = New System.Drawing.Point(54, 83)
        Me._ShapeBusy_4.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_4.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_4.Name = "_ShapeBusy_4"
        Me._ShapeBusy_4.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_4.TabIndex = 174
        '
        '_ShapeLimitM_7
        '
        Me._ShapeLimitM_7.AutoSize = True
        Me._ShapeLimitM_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_7.Location = New System.Drawing.Point(125, 335)
        Me._ShapeLimitM_7.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_7.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_7.Name = "_ShapeLimitM_7"
        Me._ShapeLimitM_7.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_7.TabIndex = 173
        '
        '_ShapeLimitP_7
        '
        Me._ShapeLimitP_7.AutoSize = True
        Me._ShapeLimitP_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_7.Location = New System.Drawing.Point(125, 318)
        Me._ShapeLimitP_7.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_7.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_7.Name = "_ShapeLimitP_7"
        Me._ShapeLimitP_7.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_7.TabIndex = 172
        '
        '_ShapeLimitM_6
        '
        Me._ShapeLimitM_6.AutoSize = True
        Me._ShapeLimitM_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_6.Location = New System.Drawing.Point(125, 240)
        Me._ShapeLimitM_6.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_6.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_6.Name = "_ShapeLimitM_6"
        Me._ShapeLimitM_6.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_6.TabIndex = 171
        '
        '_ShapeLimitP_6
        '
        Me._ShapeLimitP_6.AutoSize = True
        Me._ShapeLimitP_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_6.Location = New System.Drawing.Point(125, 223)
        Me._ShapeLimitP_6.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_6.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_6.Name = "_ShapeLimitP_6"
        Me._ShapeLimitP_6.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_6.TabIndex = 170
        '
        '_ShapeLimitM_5
        '
        Me._ShapeLimitM_5.AutoSize = True
        Me._ShapeLimitM_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_5.Location = New System.Drawing.Point(125, 143)
        Me._ShapeLimitM_5.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_5.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_5.Name = "_ShapeLimitM_5"
        Me._ShapeLimitM_5.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_5.TabIndex = 169
        '
        '_ShapeLimitP_5
        '
        Me._ShapeLimitP_5.AutoSize = True
        Me._ShapeLimitP_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_5.Location = New System.Drawing.Point(125, 126)
        Me._ShapeLimitP_5.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_5.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_5.Name = "_ShapeLimitP_5"
        Me._ShapeLimitP_5.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_5.TabIndex = 168
        '
        '_ShapeLimitM_4
        '
        Me._ShapeLimitM_4.AutoSize = True
        Me._ShapeLimitM_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_4.Location = New System.Drawing.Point(125, 50)
        Me._ShapeLimitM_4.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_4.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_4.Name = "_ShapeLimitM_4"
        Me._ShapeLimitM_4.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_4.TabIndex = 167
        '
        '_ShapeLimitP_4
        '
        Me._ShapeLimitP_4.AutoSize = True
        Me._ShapeLimitP_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_4.Location = New System.Drawing.Point(125, 33)
        Me._ShapeLimitP_4.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_4.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_4.Name = "_ShapeLimitP_4"
        Me._ShapeLimitP_4.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_4.TabIndex = 166
        '
        '_ShapeAlarm_7
        '
        Me._ShapeAlarm_7.AutoSize = True
        Me._ShapeAlarm_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_7.Location = New System.Drawing.Point(54, 352)
        Me._ShapeAlarm_7.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_7.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_7.Name = "_ShapeAlarm_7"
        Me._ShapeAlarm_7.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_7.TabIndex = 165
        '
        '_ShapeAlarm_6
        '
        Me._ShapeAlarm_6.AutoSize = True
        Me._ShapeAlarm_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_6.Location = New System.Drawing.Point(54, 257)
        Me._ShapeAlarm_6.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_6.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_6.Name = "_ShapeAlarm_6"
        Me._ShapeAlarm_6.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_6.TabIndex = 164
        '
        '_ShapeAlarm_5
        '
        Me._ShapeAlarm_5.AutoSize = True
        Me._ShapeAlarm_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_5.Location = New System.Drawing.Point(54, 162)
        Me._ShapeAlarm_5.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_5.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_5.Name = "_ShapeAlarm_5"
        Me._ShapeAlarm_5.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_5.TabIndex = 163
        '
        '_ShapeAlarm_4
        '
        Me._ShapeAlarm_4.AutoSize = True
        Me._ShapeAlarm_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_4.Location = New System.Drawing.Point(54, 67)
        Me._ShapeAlarm_4.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_4.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_4.Name = "_ShapeAlarm_4"
        Me._ShapeAlarm_4.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_4.TabIndex = 162
        '
        '_LabelInfoReady_7
        '
        Me._LabelInfoReady_7.AutoSize = True
        Me._LabelInfoReady_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_7.Location = New System.Drawing.Point(80, 368)
        Me._LabelInfoReady_7.Name = "_LabelInfoReady_7"
        Me._LabelInfoReady_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_7.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_7.TabIndex = 161
        Me._LabelInfoReady_7.Text = "READY"
        '
        '_LabelInfoReady_6
        '
        Me._LabelInfoReady_6.AutoSize = True
        Me._LabelInfoReady_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_6.Location = New System.Drawing.Point(80, 273)
        Me._LabelInfoReady_6.Name = "_LabelInfoReady_6"
        Me._LabelInfoReady_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_6.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_6.TabIndex = 160
        Me._LabelInfoReady_6.Text = "READY"
        '
        '_LabelInfoReady_5
        '
        Me._LabelInfoReady_5.AutoSize = True
        Me._LabelInfoReady_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_5.Location = New System.Drawing.Point(80, 178)
        Me._LabelInfoReady_5.Name = "_LabelInfoReady_5"
        Me._LabelInfoReady_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_5.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_5.TabIndex = 159
        Me._LabelInfoReady_5.Text = "READY"
        '
        '_LabelInfoReady_4
        '
        Me._LabelInfoReady_4.AutoSize = True
        Me._LabelInfoReady_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_4.Location = New System.Drawing.Point(80, 83)
        Me._LabelInfoReady_4.Name = "_LabelInfoReady_4"
        Me._LabelInfoReady_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_4.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_4.TabIndex = 158
        Me._LabelInfoReady_4.Text = "READY"
        '
        '_LabelInfoBusy_7
        '
        Me._LabelInfoBusy_7.AutoSize = True
        Me._LabelInfoBusy_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_7.Location = New System.Drawing.Point(6, 368)
        Me._LabelInfoBusy_7.Name = "_LabelInfoBusy_7"
        Me._LabelInfoBusy_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_7.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_7.TabIndex = 154
        Me._LabelInfoBusy_7.Text = "BUSY"
        '
        '_LabelInfoBusy_6
        '
        Me._LabelInfoBusy_6.AutoSize = True
        Me._LabelInfoBusy_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_6.Location = New System.Drawing.Point(6, 273)
        Me._LabelInfoBusy_6.Name = "_LabelInfoBusy_6"
        Me._LabelInfoBusy_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_6.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_6.TabIndex = 153
        Me._LabelInfoBusy_6.Text = "BUSY"
        '
        '_LabelInfoBusy_5
        '
        Me._LabelInfoBusy_5.AutoSize = True
        Me._LabelInfoBusy_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_5.Location = New System.Drawing.Point(6, 178)
        Me._LabelInfoBusy_5.Name = "_LabelInfoBusy_5"
        Me._LabelInfoBusy_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_5.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_5.TabIndex = 152
        Me._LabelInfoBusy_5.Text = "BUSY"
        '
        '_LabelInfoBusy_4
        '
        Me._LabelInfoBusy_4.AutoSize = True
        Me._LabelInfoBusy_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_4.Location = New System.Drawing.Point(6, 83)
        Me._LabelInfoBusy_4.Name = "_LabelInfoBusy_4"
        Me._LabelInfoBusy_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_4.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_4.TabIndex = 151
        Me._LabelInfoBusy_4.Text = "BUSY"
        '
        '_LabelInfoLimit_7
        '
        Me._LabelInfoLimit_7.AutoSize = True
        Me._LabelInfoLimit_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_7.Location = New System.Drawing.Point(112, 302)
        Me._LabelInfoLimit_7.Name = "_LabelInfoLimit_7"
        Me._LabelInfoLimit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_7.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_7.TabIndex = 147
        Me._LabelInfoLimit_7.Text = "リミット"
        Me._LabelInfoLimit_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimit_6
        '
        Me._LabelInfoLimit_6.AutoSize = True
        Me._LabelInfoLimit_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_6.Location = New System.Drawing.Point(112, 207)
        Me._LabelInfoLimit_6.Name = "_LabelInfoLimit_6"
        Me._LabelInfoLimit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_6.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_6.TabIndex = 146
        Me._LabelInfoLimit_6.Text = "リミット"
        Me._LabelInfoLimit_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimit_5
        '
        Me._LabelInfoLimit_5.AutoSize = True
        Me._LabelInfoLimit_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_5.Location = New System.Drawing.Point(112, 112)
        Me._LabelInfoLimit_5.Name = "_LabelInfoLimit_5"
        Me._LabelInfoLimit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_5.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_5.TabIndex = 145
        Me._LabelInfoLimit_5.Text = "リミット"
        Me._LabelInfoLimit_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimit_4
        '
        Me._LabelInfoLimit_4.AutoSize = True
        Me._LabelInfoLimit_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_4.Location = New System.Drawing.Point(112, 17)
        Me._LabelInfoLimit_4.Name = "_LabelInfoLimit_4"
        Me._LabelInfoLimit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_4.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_4.TabIndex = 144
        Me._LabelInfoLimit_4.Text = "リミット"
        Me._LabelInfoLimit_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_7
        '
        Me._LabelAlarmCode_7.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_7.Location = New System.Drawing.Point(72, 350)
        Me._LabelAlarmCode_7.Name = "_LabelAlarmCode_7"
        Me._LabelAlarmCode_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_7.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_7.TabIndex = 137
        Me._LabelAlarmCode_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_6
        '
        Me._LabelAlarmCode_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_6.Location = New System.Drawing.Point(72, 255)
        Me._LabelAlarmCode_6.Name = "_LabelAlarmCode_6"
        Me._LabelAlarmCode_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_6.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_6.TabIndex = 136
        Me._LabelAlarmCode_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_5
        '
        Me._LabelAlarmCode_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_5.Location = New System.Drawing.Point(72, 157)
        Me._LabelAlarmCode_5.Name = "_LabelAlarmCode_5"
        Me._LabelAlarmCode_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_5.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_5.TabIndex = 135
        Me._LabelAlarmCode_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_4
        '
        Me._LabelAlarmCode_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_4.Location = New System.Drawing.Point(72, 65)
        Me._LabelAlarmCode_4.Name = "_LabelAlarmCode_4"
        Me._LabelAlarmCode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_4.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_4.TabIndex = 134
        Me._LabelAlarmCode_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimitM_7
        '
        Me._LabelInfoLimitM_7.AutoSize = True
        Me._LabelInfoLimitM_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_7.Location = New System.Drawing.Point(140, 336)
        Me._LabelInfoLimitM_7.Name = "_LabelInfoLimitM_7"
        Me._LabelInfoLimitM_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_7.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_7.TabIndex = 129
        Me._LabelInfoLimitM_7.Text = "-"
        '
        '_LabelInfoLimitM_6
        '
        Me._LabelInfoLimitM_6.AutoSize = True
        Me._LabelInfoLimitM_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_6.Location = New System.Drawing.Point(140, 241)
        Me._LabelInfoLimitM_6.Name = "_LabelInfoLimitM_6"
        Me._LabelInfoLimitM_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_6.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_6.TabIndex = 128
        Me._LabelInfoLimitM_6.Text = "-"
        '
        '_LabelInfoLimitM_5
        '
        Me._LabelInfoLimitM_5.AutoSize = True
        Me._LabelInfoLimitM_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_5.Location = New System.Drawing.Point(140, 144)
        Me._LabelInfoLimitM_5.Name = "_LabelInfoLimitM_5"
        Me._LabelInfoLimitM_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_5.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_5.TabIndex = 127
        Me._LabelInfoLimitM_5.Text = "-"
        '
        '_LabelInfoLimitM_4
        '
        Me._LabelInfoLimitM_4.AutoSize = True
        Me._LabelInfoLimitM_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_4.Location = New System.Drawing.Point(140, 51)
        Me._LabelInfoLimitM_4.Name = "_LabelInfoLimitM_4"
        Me._LabelInfoLimitM_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_4.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_4.TabIndex = 126
        Me._LabelInfoLimitM_4.Text = "-"
        '
        '_LabelInfoLimitP_7
        '
        Me._LabelInfoLimitP_7.AutoSize = True
        Me._LabelInfoLimitP_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_7.Location = New System.Drawing.Point(140, 319)
        Me._LabelInfoLimitP_7.Name = "_LabelInfoLimitP_7"
        Me._LabelInfoLimitP_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_7.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_7.TabIndex = 122
        Me._LabelInfoLimitP_7.Text = "+"
        '
        '_LabelInfoLimitP_6
        '
        Me._LabelInfoLimitP_6.AutoSize = True
        Me._LabelInfoLimitP_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_6.Location = New System.Drawing.Point(140, 224)
        Me._LabelInfoLimitP_6.Name = "_LabelInfoLimitP_6"
        Me._LabelInfoLimitP_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_6.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_6.TabIndex = 121
        Me._LabelInfoLimitP_6.Text = "+"
        '
        '_LabelInfoLimitP_5
        '
        Me._LabelInfoLimitP_5.AutoSize = True
        Me._LabelInfoLimitP_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_5.Location = New System.Drawing.Point(140, 127)
        Me._LabelInfoLimitP_5.Name = "_LabelInfoLimitP_5"
        Me._LabelInfoLimitP_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_5.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_5.TabIndex = 120
        Me._LabelInfoLimitP_5.Text = "+"
        '
        '_LabelInfoLimitP_4
        '
        Me._LabelInfoLimitP_4.AutoSize = True
        Me._LabelInfoLimitP_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_4.Location = New System.Drawing.Point(140, 34)
        Me._LabelInfoLimitP_4.Name = "_LabelInfoLimitP_4"
        Me._LabelInfoLimitP_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_4.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_4.TabIndex = 119
        Me._LabelInfoLimitP_4.Text = "+"
        '
        '_LabelSlaveDivide_7
        '
        Me._LabelSlaveDivide_7.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_7.Location = New System.Drawing.Point(54, 333)
        Me._LabelSlaveDivide_7.Name = "_LabelSlaveDivide_7"
        Me._LabelSlaveDivide_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_7.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_7.TabIndex = 104
        Me._LabelSlaveDivide_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveDivide_6
        '
        Me._LabelSlaveDivide_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_6.Location = New System.Drawing.Point(54, 238)
        Me._LabelSlaveDivide_6.Name = "_LabelSlaveDivide_6"
        Me._LabelSlaveDivide_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_6.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_6.TabIndex = 103
        Me._LabelSlaveDivide_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveDivide_5
        '
        Me._LabelSlaveDivide_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_5.Location = New System.Drawing.Point(54, 141)
        Me._LabelSlaveDivide_5.Name = "_LabelSlaveDivide_5"
        Me._LabelSlaveDivide_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_5.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_5.TabIndex = 102
        Me._LabelSlaveDivide_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveDivide_4
        '
        Me._LabelSlaveDivide_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_4.Location = New System.Drawing.Point(54, 48)
        Me._LabelSlaveDivide_4.Name = "_LabelSlaveDivide_4"
        Me._LabelSlaveDivide_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_4.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_4.TabIndex = 101
        Me._LabelSlaveDivide_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_7
        '
        Me._LabelSlaveSpeedF_7.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_7.Location = New System.Drawing.Point(54, 316)
        Me._LabelSlaveSpeedF_7.Name = "_LabelSlaveSpeedF_7"
        Me._LabelSlaveSpeedF_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_7.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_7.TabIndex = 96
        Me._LabelSlaveSpeedF_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_6
        '
        Me._LabelSlaveSpeedF_6.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_6.Location = New System.Drawing.Point(54, 221)
        Me._LabelSlaveSpeedF_6.Name = "_LabelSlaveSpeedF_6"
        Me._LabelSlaveSpeedF_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_6.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_6.TabIndex = 95
        Me._LabelSlaveSpeedF_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_5
        '
        Me._LabelSlaveSpeedF_5.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_5.Location = New System.Drawing.Point(54, 124)
        Me._LabelSlaveSpeedF_5.Name = "_LabelSlaveSpeedF_5"
        Me._LabelSlaveSpeedF_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_5.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_5.TabIndex = 94
        Me._LabelSlaveSpeedF_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_4
        '
        Me._LabelSlaveSpeedF_4.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_4.Location = New System.Drawing.Point(54, 31)
        Me._LabelSlaveSpeedF_4.Name = "_LabelSlaveSpeedF_4"
        Me._LabelSlaveSpeedF_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_4.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_4.TabIndex = 93
        Me._LabelSlaveSpeedF_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoSpeed_7
        '
        Me._LabelInfoSpeed_7.AutoSize = True
        Me._LabelInfoSpeed_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_7.Location = New System.Drawing.Point(6, 318)
        Me._LabelInfoSpeed_7.Name = "_LabelInfoSpeed_7"
        Me._LabelInfoSpeed_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_7.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_7.TabIndex = 83
        Me._LabelInfoSpeed_7.Text = "速度F"
        '
        '_LabelInfoDivide_7
        '
        Me._LabelInfoDivide_7.AutoSize = True
        Me._LabelInfoDivide_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_7.Location = New System.Drawing.Point(6, 335)
        Me._LabelInfoDivide_7.Name = "_LabelInfoDivide_7"
        Me._LabelInfoDivide_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_7.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_7.TabIndex = 82
        Me._LabelInfoDivide_7.Text = "分割数"
        '
        '_LabelInfoAlarm_7
        '
        Me._LabelInfoAlarm_7.AutoSize = True
        Me._LabelInfoAlarm_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_7.Location = New System.Drawing.Point(6, 352)
        Me._LabelInfoAlarm_7.Name = "_LabelInfoAlarm_7"
        Me._LabelInfoAlarm_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_7.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_7.TabIndex = 81
        Me._LabelInfoAlarm_7.Text = "アラーム"
        '
        '_LabelInfoAxis_7
        '
        Me._LabelInfoAxis_7.AutoSize = True
        Me._LabelInfoAxis_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_7.Location = New System.Drawing.Point(6, 302)
        Me._LabelInfoAxis_7.Name = "_LabelInfoAxis_7"
        Me._LabelInfoAxis_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_7.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_7.TabIndex = 80
        Me._LabelInfoAxis_7.Text = "S7"
        '
        '_LabelInfoAxis_6
        '
        Me._LabelInfoAxis_6.AutoSize = True
        Me._LabelInfoAxis_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_6.Location = New System.Drawing.Point(6, 207)
        Me._LabelInfoAxis_6.Name = "_LabelInfoAxis_6"
        Me._LabelInfoAxis_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_6.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_6.TabIndex = 79
        Me._LabelInfoAxis_6.Text = "S6"
        '
        '_LabelInfoSpeed_6
        '
        Me._LabelInfoSpeed_6.AutoSize = True
        Me._LabelInfoSpeed_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_6.Location = New System.Drawing.Point(6, 223)
        Me._LabelInfoSpeed_6.Name = "_LabelInfoSpeed_6"
        Me._LabelInfoSpeed_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_6.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_6.TabIndex = 78
        Me._LabelInfoSpeed_6.Text = "速度F"
        '
        '_LabelInfoDivide_6
        '
        Me._LabelInfoDivide_6.AutoSize = True
        Me._LabelInfoDivide_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_6.Location = New System.Drawing.Point(6, 240)
        Me._LabelInfoDivide_6.Name = "_LabelInfoDivide_6"
        Me._LabelInfoDivide_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_6.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_6.TabIndex = 77
        Me._LabelInfoDivide_6.Text = "分割数"
        '
        '_LabelInfoAlarm_6
        '
        Me._LabelInfoAlarm_6.AutoSize = True
        Me._LabelInfoAlarm_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_6.Location = New System.Drawing.Point(6, 257)
        Me._LabelInfoAlarm_6.Name = "_LabelInfoAlarm_6"
        Me._LabelInfoAlarm_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_6.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_6.TabIndex = 76
        Me._LabelInfoAlarm_6.Text = "アラーム"
        '
        '_LabelInfoAxis_5
        '
        Me._LabelInfoAxis_5.AutoSize = True
        Me._LabelInfoAxis_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_5.Location = New System.Drawing.Point(6, 112)
        Me._LabelInfoAxis_5.Name = "_LabelInfoAxis_5"
        Me._LabelInfoAxis_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_5.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_5.TabIndex = 75
        Me._LabelInfoAxis_5.Text = "S5"
        '
        '_LabelInfoSpeed_5
        '
        Me._LabelInfoSpeed_5.AutoSize = True
        Me._LabelInfoSpeed_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_5.Location = New System.Drawing.Point(6, 128)
        Me._LabelInfoSpeed_5.Name = "_LabelInfoSpeed_5"
        Me._LabelInfoSpeed_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_5.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_5.TabIndex = 74
        Me._LabelInfoSpeed_5.Text = "速度F"
        '
        '_LabelInfoDivide_5
        '
        Me._LabelInfoDivide_5.AutoSize = True
        Me._LabelInfoDivide_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_5.Location = New System.Drawing.Point(6, 145)
        Me._LabelInfoDivide_5.Name = "_LabelInfoDivide_5"
        Me._LabelInfoDivide_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_5.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_5.TabIndex = 73
        Me._LabelInfoDivide_5.Text = "分割数"
        '
        '_LabelInfoAlarm_5
        '
        Me._LabelInfoAlarm_5.AutoSize = True
        Me._LabelInfoAlarm_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_5.Location = New System.Drawing.Point(6, 162)
        Me._LabelInfoAlarm_5.Name = "_LabelInfoAlarm_5"
        Me._LabelInfoAlarm_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_5.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_5.TabIndex = 72
        Me._LabelInfoAlarm_5.Text = "アラーム"
        '
        '_LabelInfoAxis_4
        '
        Me._LabelInfoAxis_4.AutoSize = True
        Me._LabelInfoAxis_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_4.Location = New System.Drawing.Point(6, 17)
        Me._LabelInfoAxis_4.Name = "_LabelInfoAxis_4"
        Me._LabelInfoAxis_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_4.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_4.TabIndex = 71
        Me._LabelInfoAxis_4.Text = "S4"
        '
        '_LabelInfoSpeed_4
        '
        Me._LabelInfoSpeed_4.AutoSize = True
        Me._LabelInfoSpeed_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_4.Location = New System.Drawing.Point(6, 33)
        Me._LabelInfoSpeed_4.Name = "_LabelInfoSpeed_4"
        Me._LabelInfoSpeed_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_4.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_4.TabIndex = 70
        Me._LabelInfoSpeed_4.Text = "速度F"
        '
        '_LabelInfoDivide_4
        '
        Me._LabelInfoDivide_4.AutoSize = True
        Me._LabelInfoDivide_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_4.Location = New System.Drawing.Point(6, 50)
        Me._LabelInfoDivide_4.Name = "_LabelInfoDivide_4"
        Me._LabelInfoDivide_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_4.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_4.TabIndex = 69
        Me._LabelInfoDivide_4.Text = "分割数"
        '
        '_LabelInfoAlarm_4
        '
        Me._LabelInfoAlarm_4.AutoSize = True
        Me._LabelInfoAlarm_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_4.Location = New System.Drawing.Point(6, 67)
        Me._LabelInfoAlarm_4.Name = "_LabelInfoAlarm_4"
        Me._LabelInfoAlarm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_4.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_4.TabIndex = 68
        Me._LabelInfoAlarm_4.Text = "アラーム"
        '
        'TextTerminal
        '
        Me.TextTerminal.AcceptsReturn = True
        Me.TextTerminal.BackColor = System.Drawing.SystemColors.Window
        Me.TextTerminal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTerminal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTerminal.Location = New System.Drawing.Point(153, 240)
        Me.TextTerminal.MaxLength = 0
        Me.TextTerminal.Multiline = True
        Me.TextTerminal.Name = "TextTerminal"
        Me.TextTerminal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTerminal.Size = New System.Drawing.Size(292, 43)
        Me.TextTerminal.TabIndex = 29
        '
        '_FrameInfo_0
        '
        Me._FrameInfo_0.BackColor = System.Drawing.SystemColors.Control
        Me._FrameInfo_0.Controls.Add(Me._ShapeReady_3)
        Me._FrameInfo_0.Controls.Add(Me._ShapeReady_2)
        Me._FrameInfo_0.Controls.Add(Me._ShapeReady_1)
        Me._FrameInfo_0.Controls.Add(Me._ShapeReady_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeBusy_3)
        Me._FrameInfo_0.Controls.Add(Me._ShapeBusy_2)
        Me._FrameInfo_0.Controls.Add(Me._ShapeBusy_1)
        Me._FrameInfo_0.Controls.Add(Me._ShapeBusy_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitM_3)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitP_3)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitM_2)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitP_2)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitM_1)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitP_1)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitM_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeLimitP_0)
        Me._FrameInfo_0.Controls.Add(Me._ShapeAlarm_3)
        Me._FrameInfo_0.Controls.Add(Me._ShapeAlarm_2)
        Me._FrameInfo_0.Controls.Add(Me._ShapeAlarm_1)
        Me._FrameInfo_0.Controls.Add(Me._ShapeAlarm_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoReady_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoReady_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoReady_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoBusy_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoBusy_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoBusy_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimit_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimit_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimit_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoBusy_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoReady_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelAlarmCode_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelAlarmCode_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelAlarmCode_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelAlarmCode_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitM_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitM_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitM_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitP_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitP_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitP_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitM_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimitP_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveDivide_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveDivide_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveDivide_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveDivide_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveSpeedF_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveSpeedF_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveSpeedF_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelSlaveSpeedF_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAlarm_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoDivide_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoSpeed_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAxis_3)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAlarm_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoDivide_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoSpeed_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAxis_2)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAlarm_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoDivide_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoSpeed_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAxis_1)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAxis_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoAlarm_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoDivide_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoSpeed_0)
        Me._FrameInfo_0.Controls.Add(Me._LabelInfoLimit_1)
        Me._FrameInfo_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameInfo_0.Location = New System.Drawing.Point(456, 24)
        Me._FrameInfo_0.Name = "_FrameInfo_0"
        Me._FrameInfo_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameInfo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameInfo_0.Size = New System.Drawing.Size(154, 397)
        Me._FrameInfo_0.TabIndex = 50
        Me._FrameInfo_0.TabStop = False
        '
        '_ShapeReady_3
        '
        Me._ShapeReady_3.AutoSize = True
        Me._ShapeReady_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_3.Location = New System.Drawing.Point(125, 368)
        Me._ShapeReady_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_3.Name = "_ShapeReady_3"
        Me._ShapeReady_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_3.TabIndex = 177
        '
        '_ShapeReady_2
        '
        Me._ShapeReady_2.AutoSize = True
        Me._ShapeReady_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_2.Location = New System.Drawing.Point(125, 273)
        Me._ShapeReady_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_2.Name = "_ShapeReady_2"
        Me._ShapeReady_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_2.TabIndex = 176
        '
        '_ShapeReady_1
        '
        Me._ShapeReady_1.AutoSize = True
        Me._ShapeReady_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_1.Location = New System.Drawing.Point(125, 178)
        Me._ShapeReady_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_1.Name = "_ShapeReady_1"
        Me._ShapeReady_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_1.TabIndex = 175
        '
        '_ShapeReady_0
        '
        Me._ShapeReady_0.AutoSize = True
        Me._ShapeReady_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeReady_0.Location = New System.Drawing.Point(125, 83)
        Me._ShapeReady_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeReady_0.Name = "_ShapeReady_0"
        Me._ShapeReady_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeReady_0.TabIndex = 174
        '
        '_ShapeBusy_3
        '
        Me._ShapeBusy_3.AutoSize = True
        Me._ShapeBusy_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_3.Location = New System.Drawing.Point(54, 368)
        Me._ShapeBusy_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_3.Name = "_ShapeBusy_3"
        Me._ShapeBusy_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_3.TabIndex = 173
        '
        '_ShapeBusy_2
        '
        Me._ShapeBusy_2.AutoSize = True
        Me._ShapeBusy_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_2.Location = New System.Drawing.Point(54, 273)
        Me._ShapeBusy_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_2.Name = "_ShapeBusy_2"
        Me._ShapeBusy_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_2.TabIndex = 172
        '
        '_ShapeBusy_1
        '
        Me._ShapeBusy_1.AutoSize = True
        Me._ShapeBusy_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_1.Location = New System.Drawing.Point(54, 178)
        Me._ShapeBusy_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_1.Name = "_ShapeBusy_1"
        Me._ShapeBusy_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_1.TabIndex = 171
        '
        '_ShapeBusy_0
        '
        Me._ShapeBusy_0.AutoSize = True
        Me._ShapeBusy_0.BackColor = System.Drawing.SystemColors.Control
        Me._ShapeBusy_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeBusy_0.Location = New System.Drawing.Point(54, 83)
        Me._ShapeBusy_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_0.Name = "_ShapeBusy_0"
        Me._ShapeBusy_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeBusy_0.TabIndex = 170
        '
        '_ShapeLimitM_3
        '
        Me._ShapeLimitM_3.AutoSize = True
        Me._ShapeLimitM_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_3.Location = New System.Drawing.Point(125, 335)
        Me._ShapeLimitM_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_3.Name = "_ShapeLimitM_3"
        Me._ShapeLimitM_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_3.TabIndex = 169
        '
        '_ShapeLimitP_3
        '
        Me._ShapeLimitP_3.AutoSize = True
        Me._ShapeLimitP_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_3.Location = New System.Drawing.Point(125, 318)
        Me._ShapeLimitP_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_3.Name = "_ShapeLimitP_3"
        Me._ShapeLimitP_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_3.TabIndex = 168
        '
        '_ShapeLimitM_2
        '
        Me._ShapeLimitM_2.AutoSize = True
        Me._ShapeLimitM_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_2.Location = New System.Drawing.Point(125, 240)
        Me._ShapeLimitM_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_2.Name = "_ShapeLimitM_2"
        Me._ShapeLimitM_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_2.TabIndex = 167
        '
        '_ShapeLimitP_2
        '
        Me._ShapeLimitP_2.AutoSize = True
        Me._ShapeLimitP_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_2.Location = New System.Drawing.Point(125, 223)
        Me._ShapeLimitP_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_2.Name = "_ShapeLimitP_2"
        Me._ShapeLimitP_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_2.TabIndex = 166
        '
        '_ShapeLimitM_1
        '
        Me._ShapeLimitM_1.AutoSize = True
        Me._ShapeLimitM_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_1.Location = New System.Drawing.Point(125, 143)
        Me._ShapeLimitM_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_1.Name = "_ShapeLimitM_1"
        Me._ShapeLimitM_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitM_1.TabIndex = 165
        '
        '_ShapeLimitP_1
        '
        Me._ShapeLimitP_1.AutoSize = True
        Me._ShapeLimitP_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitP_1.Location = New System.Drawing.Point(125, 126)
        Me._ShapeLimitP_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_1.Name = "_ShapeLimitP_1"
        Me._ShapeLimitP_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_1.TabIndex = 164
        '
        '_ShapeLimitM_0
        '
        Me._ShapeLimitM_0.AutoSize = True
        Me._ShapeLimitM_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeLimitM_0.Location = New System.Drawing.Point(125, 50)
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
        Me._ShapeLimitP_0.Location = New System.Drawing.Point(125, 33)
        Me._ShapeLimitP_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_0.Name = "_ShapeLimitP_0"
        Me._ShapeLimitP_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeLimitP_0.TabIndex = 162
        '
        '_ShapeAlarm_3
        '
        Me._ShapeAlarm_3.AutoSize = True
        Me._ShapeAlarm_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_3.Location = New System.Drawing.Point(54, 352)
        Me._ShapeAlarm_3.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_3.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_3.Name = "_ShapeAlarm_3"
        Me._ShapeAlarm_3.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_3.TabIndex = 161
        '
        '_ShapeAlarm_2
        '
        Me._ShapeAlarm_2.AutoSize = True
        Me._ShapeAlarm_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_2.Location = New System.Drawing.Point(54, 257)
        Me._ShapeAlarm_2.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_2.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_2.Name = "_ShapeAlarm_2"
        Me._ShapeAlarm_2.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_2.TabIndex = 160
        '
        '_ShapeAlarm_1
        '
        Me._ShapeAlarm_1.AutoSize = True
        Me._ShapeAlarm_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_1.Location = New System.Drawing.Point(54, 162)
        Me._ShapeAlarm_1.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_1.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_1.Name = "_ShapeAlarm_1"
        Me._ShapeAlarm_1.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_1.TabIndex = 159
        '
        '_ShapeAlarm_0
        '
        Me._ShapeAlarm_0.AutoSize = True
        Me._ShapeAlarm_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ShapeAlarm_0.Location = New System.Drawing.Point(54, 67)
        Me._ShapeAlarm_0.MaximumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_0.MinimumSize = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_0.Name = "_ShapeAlarm_0"
        Me._ShapeAlarm_0.Size = New System.Drawing.Size(14, 14)
        Me._ShapeAlarm_0.TabIndex = 158
        '
        '_LabelInfoReady_3
        '
        Me._LabelInfoReady_3.AutoSize = True
        Me._LabelInfoReady_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_3.Location = New System.Drawing.Point(80, 368)
        Me._LabelInfoReady_3.Name = "_LabelInfoReady_3"
        Me._LabelInfoReady_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_3.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_3.TabIndex = 157
        Me._LabelInfoReady_3.Text = "READY"
        '
        '_LabelInfoReady_2
        '
        Me._LabelInfoReady_2.AutoSize = True
        Me._LabelInfoReady_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_2.Location = New System.Drawing.Point(80, 273)
        Me._LabelInfoReady_2.Name = "_LabelInfoReady_2"
        Me._LabelInfoReady_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_2.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_2.TabIndex = 156
        Me._LabelInfoReady_2.Text = "READY"
        '
        '_LabelInfoReady_1
        '
        Me._LabelInfoReady_1.AutoSize = True
        Me._LabelInfoReady_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_1.Location = New System.Drawing.Point(80, 178)
        Me._LabelInfoReady_1.Name = "_LabelInfoReady_1"
        Me._LabelInfoReady_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_1.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_1.TabIndex = 155
        Me._LabelInfoReady_1.Text = "READY"
        '
        '_LabelInfoBusy_3
        '
        Me._LabelInfoBusy_3.AutoSize = True
        Me._LabelInfoBusy_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_3.Location = New System.Drawing.Point(6, 368)
        Me._LabelInfoBusy_3.Name = "_LabelInfoBusy_3"
        Me._LabelInfoBusy_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_3.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_3.TabIndex = 150
        Me._LabelInfoBusy_3.Text = "BUSY"
        '
        '_LabelInfoBusy_2
        '
        Me._LabelInfoBusy_2.AutoSize = True
        Me._LabelInfoBusy_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_2.Location = New System.Drawing.Point(6, 273)
        Me._LabelInfoBusy_2.Name = "_LabelInfoBusy_2"
        Me._LabelInfoBusy_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_2.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_2.TabIndex = 149
        Me._LabelInfoBusy_2.Text = "BUSY"
        '
        '_LabelInfoBusy_1
        '
        Me._LabelInfoBusy_1.AutoSize = True
        Me._LabelInfoBusy_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_1.Location = New System.Drawing.Point(6, 178)
        Me._LabelInfoBusy_1.Name = "_LabelInfoBusy_1"
        Me._LabelInfoBusy_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_1.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_1.TabIndex = 148
        Me._LabelInfoBusy_1.Text = "BUSY"
        '
        '_LabelInfoLimit_3
        '
        Me._LabelInfoLimit_3.AutoSize = True
        Me._LabelInfoLimit_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_3.Location = New System.Drawing.Point(112, 302)
        Me._LabelInfoLimit_3.Name = "_LabelInfoLimit_3"
        Me._LabelInfoLimit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_3.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_3.TabIndex = 143
        Me._LabelInfoLimit_3.Text = "リミット"
        Me._LabelInfoLimit_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimit_2
        '
        Me._LabelInfoLimit_2.AutoSize = True
        Me._LabelInfoLimit_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_2.Location = New System.Drawing.Point(112, 207)
        Me._LabelInfoLimit_2.Name = "_LabelInfoLimit_2"
        Me._LabelInfoLimit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_2.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_2.TabIndex = 142
        Me._LabelInfoLimit_2.Text = "リミット"
        Me._LabelInfoLimit_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimit_0
        '
        Me._LabelInfoLimit_0.AutoSize = True
        Me._LabelInfoLimit_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_0.Location = New System.Drawing.Point(112, 17)
        Me._LabelInfoLimit_0.Name = "_LabelInfoLimit_0"
        Me._LabelInfoLimit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_0.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_0.TabIndex = 140
        Me._LabelInfoLimit_0.Text = "リミット"
        Me._LabelInfoLimit_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoBusy_0
        '
        Me._LabelInfoBusy_0.AutoSize = True
        Me._LabelInfoBusy_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoBusy_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoBusy_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoBusy_0.Location = New System.Drawing.Point(6, 83)
        Me._LabelInfoBusy_0.Name = "_LabelInfoBusy_0"
        Me._LabelInfoBusy_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoBusy_0.Size = New System.Drawing.Size(35, 12)
        Me._LabelInfoBusy_0.TabIndex = 139
        Me._LabelInfoBusy_0.Text = "BUSY"
        '
        '_LabelInfoReady_0
        '
        Me._LabelInfoReady_0.AutoSize = True
        Me._LabelInfoReady_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoReady_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoReady_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoReady_0.Location = New System.Drawing.Point(80, 83)
        Me._LabelInfoReady_0.Name = "_LabelInfoReady_0"
        Me._LabelInfoReady_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoReady_0.Size = New System.Drawing.Size(43, 12)
        Me._LabelInfoReady_0.TabIndex = 138
        Me._LabelInfoReady_0.Text = "READY"
        '
        '_LabelAlarmCode_3
        '
        Me._LabelAlarmCode_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_3.Location = New System.Drawing.Point(72, 350)
        Me._LabelAlarmCode_3.Name = "_LabelAlarmCode_3"
        Me._LabelAlarmCode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_3.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_3.TabIndex = 133
        Me._LabelAlarmCode_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_2
        '
        Me._LabelAlarmCode_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_2.Location = New System.Drawing.Point(72, 255)
        Me._LabelAlarmCode_2.Name = "_LabelAlarmCode_2"
        Me._LabelAlarmCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_2.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_2.TabIndex = 132
        Me._LabelAlarmCode_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_1
        '
        Me._LabelAlarmCode_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_1.Location = New System.Drawing.Point(72, 158)
        Me._LabelAlarmCode_1.Name = "_LabelAlarmCode_1"
        Me._LabelAlarmCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_1.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_1.TabIndex = 131
        Me._LabelAlarmCode_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelAlarmCode_0
        '
        Me._LabelAlarmCode_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelAlarmCode_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelAlarmCode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelAlarmCode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelAlarmCode_0.Location = New System.Drawing.Point(72, 65)
        Me._LabelAlarmCode_0.Name = "_LabelAlarmCode_0"
        Me._LabelAlarmCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelAlarmCode_0.Size = New System.Drawing.Size(67, 16)
        Me._LabelAlarmCode_0.TabIndex = 130
        Me._LabelAlarmCode_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoLimitM_3
        '
        Me._LabelInfoLimitM_3.AutoSize = True
        Me._LabelInfoLimitM_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_3.Location = New System.Drawing.Point(140, 336)
        Me._LabelInfoLimitM_3.Name = "_LabelInfoLimitM_3"
        Me._LabelInfoLimitM_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_3.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_3.TabIndex = 125
        Me._LabelInfoLimitM_3.Text = "-"
        '
        '_LabelInfoLimitM_2
        '
        Me._LabelInfoLimitM_2.AutoSize = True
        Me._LabelInfoLimitM_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_2.Location = New System.Drawing.Point(140, 241)
        Me._LabelInfoLimitM_2.Name = "_LabelInfoLimitM_2"
        Me._LabelInfoLimitM_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_2.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_2.TabIndex = 124
        Me._LabelInfoLimitM_2.Text = "-"
        '
        '_LabelInfoLimitM_1
        '
        Me._LabelInfoLimitM_1.AutoSize = True
        Me._LabelInfoLimitM_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_1.Location = New System.Drawing.Point(140, 144)
        Me._LabelInfoLimitM_1.Name = "_LabelInfoLimitM_1"
        Me._LabelInfoLimitM_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_1.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_1.TabIndex = 123
        Me._LabelInfoLimitM_1.Text = "-"
        '
        '_LabelInfoLimitP_3
        '
        Me._LabelInfoLimitP_3.AutoSize = True
        Me._LabelInfoLimitP_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_3.Location = New System.Drawing.Point(140, 319)
        Me._LabelInfoLimitP_3.Name = "_LabelInfoLimitP_3"
        Me._LabelInfoLimitP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_3.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_3.TabIndex = 118
        Me._LabelInfoLimitP_3.Text = "+"
        '
        '_LabelInfoLimitP_2
        '
        Me._LabelInfoLimitP_2.AutoSize = True
        Me._LabelInfoLimitP_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_2.Location = New System.Drawing.Point(140, 224)
        Me._LabelInfoLimitP_2.Name = "_LabelInfoLimitP_2"
        Me._LabelInfoLimitP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_2.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_2.TabIndex = 117
        Me._LabelInfoLimitP_2.Text = "+"
        '
        '_LabelInfoLimitP_1
        '
        Me._LabelInfoLimitP_1.AutoSize = True
        Me._LabelInfoLimitP_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_1.Location = New System.Drawing.Point(140, 127)
        Me._LabelInfoLimitP_1.Name = "_LabelInfoLimitP_1"
        Me._LabelInfoLimitP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_1.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_1.TabIndex = 116
        Me._LabelInfoLimitP_1.Text = "+"
        '
        '_LabelInfoLimitM_0
        '
        Me._LabelInfoLimitM_0.AutoSize = True
        Me._LabelInfoLimitM_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitM_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitM_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitM_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitM_0.Location = New System.Drawing.Point(140, 51)
        Me._LabelInfoLimitM_0.Name = "_LabelInfoLimitM_0"
        Me._LabelInfoLimitM_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitM_0.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitM_0.TabIndex = 115
        Me._LabelInfoLimitM_0.Text = "-"
        '
        '_LabelInfoLimitP_0
        '
        Me._LabelInfoLimitP_0.AutoSize = True
        Me._LabelInfoLimitP_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimitP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimitP_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoLimitP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimitP_0.Location = New System.Drawing.Point(140, 34)
        Me._LabelInfoLimitP_0.Name = "_LabelInfoLimitP_0"
        Me._LabelInfoLimitP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimitP_0.Size = New System.Drawing.Size(11, 12)
        Me._LabelInfoLimitP_0.TabIndex = 114
        Me._LabelInfoLimitP_0.Text = "+"
        '
        '_LabelSlaveDivide_3
        '
        Me._LabelSlaveDivide_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_3.Location = New System.Drawing.Point(54, 333)
        Me._LabelSlaveDivide_3.Name = "_LabelSlaveDivide_3"
        Me._LabelSlaveDivide_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_3.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_3.TabIndex = 100
        Me._LabelSlaveDivide_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveDivide_2
        '
        Me._LabelSlaveDivide_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_2.Location = New System.Drawing.Point(54, 238)
        Me._LabelSlaveDivide_2.Name = "_LabelSlaveDivide_2"
        Me._LabelSlaveDivide_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_2.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_2.TabIndex = 99
        Me._LabelSlaveDivide_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveDivide_1
        '
        Me._LabelSlaveDivide_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_1.Location = New System.Drawing.Point(54, 141)
        Me._LabelSlaveDivide_1.Name = "_LabelSlaveDivide_1"
        Me._LabelSlaveDivide_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_1.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_1.TabIndex = 98
        Me._LabelSlaveDivide_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveDivide_0
        '
        Me._LabelSlaveDivide_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveDivide_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveDivide_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveDivide_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveDivide_0.Location = New System.Drawing.Point(54, 48)
        Me._LabelSlaveDivide_0.Name = "_LabelSlaveDivide_0"
        Me._LabelSlaveDivide_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveDivide_0.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveDivide_0.TabIndex = 97
        Me._LabelSlaveDivide_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_3
        '
        Me._LabelSlaveSpeedF_3.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_3.Location = New System.Drawing.Point(54, 316)
        Me._LabelSlaveSpeedF_3.Name = "_LabelSlaveSpeedF_3"
        Me._LabelSlaveSpeedF_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_3.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_3.TabIndex = 92
        Me._LabelSlaveSpeedF_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_2
        '
        Me._LabelSlaveSpeedF_2.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_2.Location = New System.Drawing.Point(54, 221)
        Me._LabelSlaveSpeedF_2.Name = "_LabelSlaveSpeedF_2"
        Me._LabelSlaveSpeedF_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_2.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_2.TabIndex = 91
        Me._LabelSlaveSpeedF_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_1
        '
        Me._LabelSlaveSpeedF_1.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_1.Location = New System.Drawing.Point(54, 124)
        Me._LabelSlaveSpeedF_1.Name = "_LabelSlaveSpeedF_1"
        Me._LabelSlaveSpeedF_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_1.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_1.TabIndex = 90
        Me._LabelSlaveSpeedF_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelSlaveSpeedF_0
        '
        Me._LabelSlaveSpeedF_0.BackColor = System.Drawing.SystemColors.HighlightText
        Me._LabelSlaveSpeedF_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelSlaveSpeedF_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelSlaveSpeedF_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelSlaveSpeedF_0.Location = New System.Drawing.Point(54, 31)
        Me._LabelSlaveSpeedF_0.Name = "_LabelSlaveSpeedF_0"
        Me._LabelSlaveSpeedF_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelSlaveSpeedF_0.Size = New System.Drawing.Size(67, 16)
        Me._LabelSlaveSpeedF_0.TabIndex = 89
        Me._LabelSlaveSpeedF_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelInfoAlarm_3
        '
        Me._LabelInfoAlarm_3.AutoSize = True
        Me._LabelInfoAlarm_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_3.Location = New System.Drawing.Point(6, 352)
        Me._LabelInfoAlarm_3.Name = "_LabelInfoAlarm_3"
        Me._LabelInfoAlarm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_3.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_3.TabIndex = 66
        Me._LabelInfoAlarm_3.Text = "アラーム"
        '
        '_LabelInfoDivide_3
        '
        Me._LabelInfoDivide_3.AutoSize = True
        Me._LabelInfoDivide_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_3.Location = New System.Drawing.Point(6, 335)
        Me._LabelInfoDivide_3.Name = "_LabelInfoDivide_3"
        Me._LabelInfoDivide_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_3.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_3.TabIndex = 65
        Me._LabelInfoDivide_3.Text = "分割数"
        '
        '_LabelInfoSpeed_3
        '
        Me._LabelInfoSpeed_3.AutoSize = True
        Me._LabelInfoSpeed_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_3.Location = New System.Drawing.Point(6, 318)
        Me._LabelInfoSpeed_3.Name = "_LabelInfoSpeed_3"
        Me._LabelInfoSpeed_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_3.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_3.TabIndex = 64
        Me._LabelInfoSpeed_3.Text = "速度F"
        '
        '_LabelInfoAxis_3
        '
        Me._LabelInfoAxis_3.AutoSize = True
        Me._LabelInfoAxis_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_3.Location = New System.Drawing.Point(6, 302)
        Me._LabelInfoAxis_3.Name = "_LabelInfoAxis_3"
        Me._LabelInfoAxis_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_3.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_3.TabIndex = 63
        Me._LabelInfoAxis_3.Text = "S3"
        '
        '_LabelInfoAlarm_2
        '
        Me._LabelInfoAlarm_2.AutoSize = True
        Me._LabelInfoAlarm_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_2.Location = New System.Drawing.Point(6, 257)
        Me._LabelInfoAlarm_2.Name = "_LabelInfoAlarm_2"
        Me._LabelInfoAlarm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_2.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_2.TabIndex = 62
        Me._LabelInfoAlarm_2.Text = "アラーム"
        '
        '_LabelInfoDivide_2
        '
        Me._LabelInfoDivide_2.AutoSize = True
        Me._LabelInfoDivide_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_2.Location = New System.Drawing.Point(6, 240)
        Me._LabelInfoDivide_2.Name = "_LabelInfoDivide_2"
        Me._LabelInfoDivide_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_2.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_2.TabIndex = 61
        Me._LabelInfoDivide_2.Text = "分割数"
        '
        '_LabelInfoSpeed_2
        '
        Me._LabelInfoSpeed_2.AutoSize = True
        Me._LabelInfoSpeed_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_2.Location = New System.Drawing.Point(6, 223)
        Me._LabelInfoSpeed_2.Name = "_LabelInfoSpeed_2"
        Me._LabelInfoSpeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_2.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_2.TabIndex = 60
        Me._LabelInfoSpeed_2.Text = "速度F"
        '
        '_LabelInfoAxis_2
        '
        Me._LabelInfoAxis_2.AutoSize = True
        Me._LabelInfoAxis_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_2.Location = New System.Drawing.Point(6, 207)
        Me._LabelInfoAxis_2.Name = "_LabelInfoAxis_2"
        Me._LabelInfoAxis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_2.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_2.TabIndex = 59
        Me._LabelInfoAxis_2.Text = "S2"
        '
        '_LabelInfoAlarm_1
        '
        Me._LabelInfoAlarm_1.AutoSize = True
        Me._LabelInfoAlarm_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_1.Location = New System.Drawing.Point(6, 162)
        Me._LabelInfoAlarm_1.Name = "_LabelInfoAlarm_1"
        Me._LabelInfoAlarm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_1.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_1.TabIndex = 58
        Me._LabelInfoAlarm_1.Text = "アラーム"
        '
        '_LabelInfoDivide_1
        '
        Me._LabelInfoDivide_1.AutoSize = True
        Me._LabelInfoDivide_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_1.Location = New System.Drawing.Point(6, 145)
        Me._LabelInfoDivide_1.Name = "_LabelInfoDivide_1"
        Me._LabelInfoDivide_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_1.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_1.TabIndex = 57
        Me._LabelInfoDivide_1.Text = "分割数"
        '
        '_LabelInfoSpeed_1
        '
        Me._LabelInfoSpeed_1.AutoSize = True
        Me._LabelInfoSpeed_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_1.Location = New System.Drawing.Point(6, 128)
        Me._LabelInfoSpeed_1.Name = "_LabelInfoSpeed_1"
        Me._LabelInfoSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_1.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_1.TabIndex = 56
        Me._LabelInfoSpeed_1.Text = "速度F"
        '
        '_LabelInfoAxis_1
        '
        Me._LabelInfoAxis_1.AutoSize = True
        Me._LabelInfoAxis_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_1.Location = New System.Drawing.Point(6, 112)
        Me._LabelInfoAxis_1.Name = "_LabelInfoAxis_1"
        Me._LabelInfoAxis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_1.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_1.TabIndex = 55
        Me._LabelInfoAxis_1.Text = "S1"
        '
        '_LabelInfoAxis_0
        '
        Me._LabelInfoAxis_0.AutoSize = True
        Me._LabelInfoAxis_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAxis_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAxis_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._LabelInfoAxis_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAxis_0.Location = New System.Drawing.Point(6, 17)
        Me._LabelInfoAxis_0.Name = "_LabelInfoAxis_0"
        Me._LabelInfoAxis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAxis_0.Size = New System.Drawing.Size(18, 12)
        Me._LabelInfoAxis_0.TabIndex = 54
        Me._LabelInfoAxis_0.Text = "S0"
        '
        '_LabelInfoAlarm_0
        '
        Me._LabelInfoAlarm_0.AutoSize = True
        Me._LabelInfoAlarm_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoAlarm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoAlarm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoAlarm_0.Location = New System.Drawing.Point(6, 67)
        Me._LabelInfoAlarm_0.Name = "_LabelInfoAlarm_0"
        Me._LabelInfoAlarm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoAlarm_0.Size = New System.Drawing.Size(42, 12)
        Me._LabelInfoAlarm_0.TabIndex = 53
        Me._LabelInfoAlarm_0.Text = "アラーム"
        '
        '_LabelInfoDivide_0
        '
        Me._LabelInfoDivide_0.AutoSize = True
        Me._LabelInfoDivide_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoDivide_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoDivide_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoDivide_0.Location = New System.Drawing.Point(6, 50)
        Me._LabelInfoDivide_0.Name = "_LabelInfoDivide_0"
        Me._LabelInfoDivide_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoDivide_0.Size = New System.Drawing.Size(41, 12)
        Me._LabelInfoDivide_0.TabIndex = 52
        Me._LabelInfoDivide_0.Text = "分割数"
        '
        '_LabelInfoSpeed_0
        '
        Me._LabelInfoSpeed_0.AutoSize = True
        Me._LabelInfoSpeed_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoSpeed_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoSpeed_0.Location = New System.Drawing.Point(6, 33)
        Me._LabelInfoSpeed_0.Name = "_LabelInfoSpeed_0"
        Me._LabelInfoSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoSpeed_0.Size = New System.Drawing.Size(36, 12)
        Me._LabelInfoSpeed_0.TabIndex = 51
        Me._LabelInfoSpeed_0.Text = "速度F"
        '
        '_LabelInfoLimit_1
        '
        Me._LabelInfoLimit_1.AutoSize = True
        Me._LabelInfoLimit_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelInfoLimit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelInfoLimit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelInfoLimit_1.Location = New System.Drawing.Point(112, 112)
        Me._LabelInfoLimit_1.Name = "_LabelInfoLimit_1"
        Me._LabelInfoLimit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelInfoLimit_1.Size = New System.Drawing.Size(34, 12)
        Me._LabelInfoLimit_1.TabIndex = 141
        Me._LabelInfoLimit_1.Text = "リミット"
        Me._LabelInfoLimit_1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.FrameIO.Location = New System.Drawing.Point(232, 288)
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
        Me._Label2_3.AutoSize = True
        Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Location = New System.Drawing.Point(174, 41)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(34, 12)
        Me._Label2_3.TabIndex = 49
        Me._Label2_3.Text = "OUT4"
        '
        '_Label2_2
        '
        Me._Label2_2.AutoSize = True
        Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Location = New System.Drawing.Point(123, 41)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(34, 12)
        Me._Label2_2.TabIndex = 48
        Me._Label2_2.Text = "OUT3"
        '
        '_Label2_1
        '
        Me._Label2_1.AutoSize = True
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(72, 41)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(34, 12)
        Me._Label2_1.TabIndex = 47
        Me._Label2_1.Text = "OUT2"
        '
        '_Label2_0
        '
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(24, 41)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(34, 12)
        Me._Label2_0.TabIndex = 46
        Me._Label2_0.Text = "OUT1"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(174, 20)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(22, 12)
        Me._Label1_3.TabIndex = 45
        Me._Label1_3.Text = "IN4"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(123, 20)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(22, 12)
        Me._Label1_2.TabIndex = 44
        Me._Label1_2.Text = "IN3"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(72, 20)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(22, 12)
        Me._Label1_1.TabIndex = 43
        Me._Label1_1.Text = "IN2"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(24, 20)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(22, 12)
        Me._Label1_0.TabIndex = 42
        Me._Label1_0.Text = "IN1"
        '
        'CommandReset
        '
        Me.CommandReset.BackColor = System.Drawing.SystemColors.Control
        Me.CommandReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandReset.Location = New System.Drawing.Point(100, 246)
        Me.CommandReset.Name = "CommandReset"
        Me.CommandReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandReset.Size = New System.Drawing.Size(28, 25)
        Me.CommandReset.TabIndex = 28
        Me.CommandReset.UseVisualStyleBackColor = False
        '
        'CommandOrigin
        '
        Me.CommandOrigin.BackColor = System.Drawing.SystemColors.Control
        Me.CommandOrigin.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandOrigin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandOrigin.Location = New System.Drawing.Point(7, 246)
        Me.CommandOrigin.Name = "CommandOrigin"
        Me.CommandOrigin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandOrigin.Size = New System.Drawing.Size(28, 25)
        Me.CommandOrigin.TabIndex = 27
        Me.CommandOrigin.UseVisualStyleBackColor = False
        '
        '_CommandJogR_0
        '
        Me._CommandJogR_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogR_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_0.Location = New System.Drawing.Point(317, 192)
        Me._CommandJogR_0.Name = "_CommandJogR_0"
        Me._CommandJogR_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogR_0.TabIndex = 25
        Me._CommandJogR_0.Text = ">>>>"
        Me._CommandJogR_0.UseVisualStyleBackColor = False
        '
        '_CommandJogR_1
        '
        Me._CommandJogR_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogR_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_1.Location = New System.Drawing.Point(285, 192)
        Me._CommandJogR_1.Name = "_CommandJogR_1"
        Me._CommandJogR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_1.TabIndex = 24
        Me._CommandJogR_1.Text = ">>>"
        Me._CommandJogR_1.UseVisualStyleBackColor = False
        '
        '_CommandJogR_2
        '
        Me._CommandJogR_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_2.Location = New System.Drawing.Point(253, 192)
        Me._CommandJogR_2.Name = "_CommandJogR_2"
        Me._CommandJogR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_2.TabIndex = 23
        Me._CommandJogR_2.Text = ">>"
        Me._CommandJogR_2.UseVisualStyleBackColor = False
        '
        '_CommandJogR_3
        '
        Me._CommandJogR_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogR_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogR_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogR_3.Location = New System.Drawing.Point(221, 192)
        Me._CommandJogR_3.Name = "_CommandJogR_3"
        Me._CommandJogR_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogR_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogR_3.TabIndex = 22
        Me._CommandJogR_3.Text = ">"
        Me._CommandJogR_3.UseVisualStyleBackColor = False
        '
        '_CommandJogL_3
        '
        Me._CommandJogL_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_3.Location = New System.Drawing.Point(185, 192)
        Me._CommandJogL_3.Name = "_CommandJogL_3"
        Me._CommandJogL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_3.TabIndex = 21
        Me._CommandJogL_3.Text = "<"
        Me._CommandJogL_3.UseVisualStyleBackColor = False
        '
        '_CommandJogL_2
        '
        Me._CommandJogL_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_2.Location = New System.Drawing.Point(153, 192)
        Me._CommandJogL_2.Name = "_CommandJogL_2"
        Me._CommandJogL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_2.TabIndex = 20
        Me._CommandJogL_2.Text = "<<"
        Me._CommandJogL_2.UseVisualStyleBackColor = False
        '
        '_CommandJogL_1
        '
        Me._CommandJogL_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogL_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_1.Location = New System.Drawing.Point(121, 192)
        Me._CommandJogL_1.Name = "_CommandJogL_1"
        Me._CommandJogL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandJogL_1.TabIndex = 19
        Me._CommandJogL_1.Text = "<<<"
        Me._CommandJogL_1.UseVisualStyleBackColor = False
        '
        '_CommandJogL_0
        '
        Me._CommandJogL_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandJogL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandJogL_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandJogL_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandJogL_0.Location = New System.Drawing.Point(89, 192)
        Me._CommandJogL_0.Name = "_CommandJogL_0"
        Me._CommandJogL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandJogL_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandJogL_0.TabIndex = 18
        Me._CommandJogL_0.Text = "<<<<"
        Me._CommandJogL_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_0
        '
        Me._CommandMoveR_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveR_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_0.Location = New System.Drawing.Point(317, 153)
        Me._CommandMoveR_0.Name = "_CommandMoveR_0"
        Me._CommandMoveR_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveR_0.TabIndex = 17
        Me._CommandMoveR_0.Text = ">>>>"
        Me._CommandMoveR_0.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_1
        '
        Me._CommandMoveR_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveR_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_1.Location = New System.Drawing.Point(285, 153)
        Me._CommandMoveR_1.Name = "_CommandMoveR_1"
        Me._CommandMoveR_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_1.TabIndex = 16
        Me._CommandMoveR_1.Text = ">>>"
        Me._CommandMoveR_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_2
        '
        Me._CommandMoveR_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_2.Location = New System.Drawing.Point(253, 153)
        Me._CommandMoveR_2.Name = "_CommandMoveR_2"
        Me._CommandMoveR_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_2.TabIndex = 15
        Me._CommandMoveR_2.Text = ">>"
        Me._CommandMoveR_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveR_3
        '
        Me._CommandMoveR_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveR_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveR_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveR_3.Location = New System.Drawing.Point(221, 153)
        Me._CommandMoveR_3.Name = "_CommandMoveR_3"
        Me._CommandMoveR_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveR_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveR_3.TabIndex = 14
        Me._CommandMoveR_3.Text = ">"
        Me._CommandMoveR_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_3
        '
        Me._CommandMoveL_3.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_3.Location = New System.Drawing.Point(185, 153)
        Me._CommandMoveL_3.Name = "_CommandMoveL_3"
        Me._CommandMoveL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_3.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_3.TabIndex = 13
        Me._CommandMoveL_3.Text = "<"
        Me._CommandMoveL_3.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_2
        '
        Me._CommandMoveL_2.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_2.Location = New System.Drawing.Point(153, 153)
        Me._CommandMoveL_2.Name = "_CommandMoveL_2"
        Me._CommandMoveL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_2.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_2.TabIndex = 12
        Me._CommandMoveL_2.Text = "<<"
        Me._CommandMoveL_2.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_1
        '
        Me._CommandMoveL_1.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_1.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveL_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_1.Location = New System.Drawing.Point(121, 153)
        Me._CommandMoveL_1.Name = "_CommandMoveL_1"
        Me._CommandMoveL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_1.Size = New System.Drawing.Size(32, 28)
        Me._CommandMoveL_1.TabIndex = 11
        Me._CommandMoveL_1.Text = "<<<"
        Me._CommandMoveL_1.UseVisualStyleBackColor = False
        '
        '_CommandMoveL_0
        '
        Me._CommandMoveL_0.BackColor = System.Drawing.SystemColors.Control
        Me._CommandMoveL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CommandMoveL_0.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._CommandMoveL_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CommandMoveL_0.Location = New System.Drawing.Point(89, 153)
        Me._CommandMoveL_0.Name = "_CommandMoveL_0"
        Me._CommandMoveL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CommandMoveL_0.Size = New System.Drawing.Size(33, 28)
        Me._CommandMoveL_0.TabIndex = 10
        Me._CommandMoveL_0.Text = "<<<<"
        Me._CommandMoveL_0.UseVisualStyleBackColor = False
        '
        'TextMove
        '
        Me.TextMove.AcceptsReturn = True
        Me.TextMove.BackColor = System.Drawing.SystemColors.Window
        Me.TextMove.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMove.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMove.Location = New System.Drawing.Point(3, 160)
        Me.TextMove.MaxLength = 0
        Me.TextMove.Name = "TextMove"
        Me.TextMove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMove.Size = New System.Drawing.Size(76, 20)
        Me.TextMove.TabIndex = 9
        Me.TextMove.Text = "0"
        Me.TextMove.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.FrameCH.Location = New System.Drawing.Point(3, 30)
        Me.FrameCH.Name = "FrameCH"
        Me.FrameCH.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCH.Size = New System.Drawing.Size(342, 46)
        Me.FrameCH.TabIndex = 0
        Me.FrameCH.TabStop = False
        Me.FrameCH.Text = "CH"
        '
        '_Option_CH_7
        '
        Me._Option_CH_7.AutoSize = True
        Me._Option_CH_7.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_7.Location = New System.Drawing.Point(296, 18)
        Me._Option_CH_7.Name = "_Option_CH_7"
        Me._Option_CH_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_7.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_7.TabIndex = 8
        Me._Option_CH_7.TabStop = True
        Me._Option_CH_7.Text = "S7"
        Me._Option_CH_7.UseVisualStyleBackColor = False
        '
        '_Option_CH_6
        '
        Me._Option_CH_6.AutoSize = True
        Me._Option_CH_6.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_6.Location = New System.Drawing.Point(256, 18)
        Me._Option_CH_6.Name = "_Option_CH_6"
        Me._Option_CH_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_6.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_6.TabIndex = 7
        Me._Option_CH_6.TabStop = True
        Me._Option_CH_6.Text = "S6"
        Me._Option_CH_6.UseVisualStyleBackColor = False
        '
        '_Option_CH_5
        '
        Me._Option_CH_5.AutoSize = True
        Me._Option_CH_5.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_5.Location = New System.Drawing.Point(216, 18)
        Me._Option_CH_5.Name = "_Option_CH_5"
        Me._Option_CH_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_5.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_5.TabIndex = 6
        Me._Option_CH_5.TabStop = True
        Me._Option_CH_5.Text = "S5"
        Me._Option_CH_5.UseVisualStyleBackColor = False
        '
        '_Option_CH_4
        '
        Me._Option_CH_4.AutoSize = True
        Me._Option_CH_4.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_4.Location = New System.Drawing.Point(176, 18)
        Me._Option_CH_4.Name = "_Option_CH_4"
        Me._Option_CH_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_4.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_4.TabIndex = 5
        Me._Option_CH_4.TabStop = True
        Me._Option_CH_4.Text = "S4"
        Me._Option_CH_4.UseVisualStyleBackColor = False
        '
        '_Option_CH_3
        '
        Me._Option_CH_3.AutoSize = True
        Me._Option_CH_3.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_3.Location = New System.Drawing.Point(136, 18)
        Me._Option_CH_3.Name = "_Option_CH_3"
        Me._Option_CH_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_3.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_3.TabIndex = 4
        Me._Option_CH_3.TabStop = True
        Me._Option_CH_3.Text = "S3"
        Me._Option_CH_3.UseVisualStyleBackColor = False
        '
        '_Option_CH_2
        '
        Me._Option_CH_2.AutoSize = True
        Me._Option_CH_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_2.Location = New System.Drawing.Point(96, 18)
        Me._Option_CH_2.Name = "_Option_CH_2"
        Me._Option_CH_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_2.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_2.TabIndex = 3
        Me._Option_CH_2.TabStop = True
        Me._Option_CH_2.Text = "S2"
        Me._Option_CH_2.UseVisualStyleBackColor = False
        '
        '_Option_CH_1
        '
        Me._Option_CH_1.AutoSize = True
        Me._Option_CH_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_1.Location = New System.Drawing.Point(56, 18)
        Me._Option_CH_1.Name = "_Option_CH_1"
        Me._Option_CH_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_1.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_1.TabIndex = 2
        Me._Option_CH_1.TabStop = True
        Me._Option_CH_1.Text = "S1"
        Me._Option_CH_1.UseVisualStyleBackColor = False
        '
        '_Option_CH_0
        '
        Me._Option_CH_0.AutoSize = True
        Me._Option_CH_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option_CH_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option_CH_0.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Option_CH_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_CH_0.Location = New System.Drawing.Point(14, 18)
        Me._Option_CH_0.Name = "_Option_CH_0"
        Me._Option_CH_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option_CH_0.Size = New System.Drawing.Size(36, 16)
        Me._Option_CH_0.TabIndex = 1
        Me._Option_CH_0.TabStop = True
        Me._Option_CH_0.Text = "S0"
        Me._Option_CH_0.UseVisualStyleBackColor = False
        '
        'LabelLogOrg
        '
        Me.LabelLogOrg.AutoSize = True
        Me.LabelLogOrg.BackColor = System.Drawing.SystemColors.Control
        Me.LabelLogOrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogOrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLogOrg.Location = New System.Drawing.Point(48, 232)
        Me.LabelLogOrg.Name = "LabelLogOrg"
        Me.LabelLogOrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogOrg.Size = New System.Drawing.Size(35, 12)
        Me.LabelLogOrg.TabIndex = 113
        Me.LabelLogOrg.Text = "ZERO"
        Me.LabelLogOrg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCurpos
        '
        Me.LabelCurpos.BackColor = System.Drawing.SystemColors.HighlightText
        Me.LabelCurpos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCurpos.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCurpos.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCurpos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCurpos.Location = New System.Drawing.Point(3, 84)
        Me.LabelCurpos.Name = "LabelCurpos"
        Me.LabelCurpos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCurpos.Size = New System.Drawing.Size(342, 53)
        Me.LabelCurpos.TabIndex = 88
        Me.LabelCurpos.Text = "0"
        Me.LabelCurpos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelTerminal
        '
        Me.LabelTerminal.BackColor = System.Drawing.SystemColors.Control
        Me.LabelTerminal.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTerminal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTerminal.Location = New System.Drawing.Point(156, 228)
        Me.LabelTerminal.Name = "LabelTerminal"
        Me.LabelTerminal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTerminal.Size = New System.Drawing.Size(287, 16)
        Me.LabelTerminal.TabIndex = 87
        Me.LabelTerminal.Text = "コマンド入力(ターミナル)"
        '
        'LabelJog
        '
        Me.LabelJog.BackColor = System.Drawing.SystemColors.Control
        Me.LabelJog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelJog.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelJog.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelJog.Location = New System.Drawing.Point(3, 200)
        Me.LabelJog.Name = "LabelJog"
        Me.LabelJog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelJog.Size = New System.Drawing.Size(76, 15)
        Me.LabelJog.TabIndex = 86
        Me.LabelJog.Text = "JOG移動"
        Me.LabelJog.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelReset
        '
        Me.LabelReset.AutoSize = True
        Me.LabelReset.BackColor = System.Drawing.SystemColors.Control
        Me.LabelReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelReset.Location = New System.Drawing.Point(98, 231)
        Me.LabelReset.Name = "LabelReset"
        Me.LabelReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelReset.Size = New System.Drawing.Size(41, 12)
        Me.LabelReset.TabIndex = 85
        Me.LabelReset.Text = "RESET"
        '
        'LabelOrg
        '
        Me.LabelOrg.AutoSize = True
        Me.LabelOrg.BackColor = System.Drawing.SystemColors.Control
        Me.LabelOrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelOrg.Location = New System.Drawing.Point(7, 231)
        Me.LabelOrg.Name = "LabelOrg"
        Me.LabelOrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOrg.Size = New System.Drawing.Size(29, 12)
        Me.LabelOrg.TabIndex = 84
        Me.LabelOrg.Text = "ORG"
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'Unit
        '
        Me.Unit.AutoSize = True
        Me.Unit.Location = New System.Drawing.Point(24, 181)
        Me.Unit.Name = "Unit"
        Me.Unit.Size = New System.Drawing.Size(26, 12)
        Me.Unit.TabIndex = 214
        Me.Unit.Text = "Unit"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(771, 427)
        Me.Controls.Add(Me.Unit)
        Me.Controls.Add(Me.ComboMove)
        Me.Controls.Add(Me.CommandLogicalOrigin)
        Me.Controls.Add(Me.CommandStop)
        Me.Controls.Add(Me.FrameMode)
        Me.Controls.Add(Me.FrameDivide)
        Me.Controls.Add(Me.FrameSpeed)
        Me.Controls.Add(Me.CmdEnd)
        Me.Controls.Add(Me._FrameInfo_1)
        Me.Controls.Add(Me.TextTerminal)
        Me.Controls.Add(Me._FrameInfo_0)
        Me.Controls.Add(Me.FrameIO)
        Me.Controls.Add(Me.CommandReset)
        Me.Controls.Add(Me.CommandOrigin)
        Me.Controls.Add(Me._CommandJogR_0)
        Me.Controls.Add(Me._CommandJogR_1)
        Me.Controls.Add(Me._CommandJogR_2)
        Me.Controls.Add(Me._CommandJogR_3)
        Me.Controls.Add(Me._CommandJogL_3)
        Me.Controls.Add(Me._CommandJogL_2)
        Me.Controls.Add(Me._CommandJogL_1)
        Me.Controls.Add(Me._CommandJogL_0)
        Me.Controls.Add(Me._CommandMoveR_0)
        Me.Controls.Add(Me._CommandMoveR_1)
        Me.Controls.Add(Me._CommandMoveR_2)
        Me.Controls.Add(Me._CommandMoveR_3)
        Me.Controls.Add(Me._CommandMoveL_3)
        Me.Controls.Add(Me._CommandMoveL_2)
        Me.Controls.Add(Me._CommandMoveL_1)
        Me.Controls.Add(Me._CommandMoveL_0)
        Me.Controls.Add(Me.TextMove)
        Me.Controls.Add(Me.FrameCH)
        Me.Controls.Add(Me.LabelLogOrg)
        Me.Controls.Add(Me.LabelCurpos)
        Me.Controls.Add(Me.LabelTerminal)
        Me.Controls.Add(Me.LabelJog)
        Me.Controls.Add(Me.LabelReset)
        Me.Controls.Add(Me.LabelOrg)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 50)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sample for HIT"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FrameMode.ResumeLayout(False)
        Me.FrameDivide.ResumeLayout(False)
        Me.FrameSpeed.ResumeLayout(False)
        Me.FrameSpeed.PerformLayout()
        Me._FrameInfo_1.ResumeLayout(False)
        Me._FrameInfo_1.PerformLayout()
        Me._FrameInfo_0.ResumeLayout(False)
        Me._FrameInfo_0.PerformLayout()
        Me.FrameIO.ResumeLayout(False)
        Me.FrameIO.PerformLayout()
        Me.FrameCH.ResumeLayout(False)
        Me.FrameCH.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region
End Class
