Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード"

	Private ObjShapeAlarm(7) As System.Windows.Forms.Label
	Private ObjShapeBusy(7) As System.Windows.Forms.Label
	Private ObjShapeReady(7) As System.Windows.Forms.Label
	Private ObjShapeLimitM(7) As System.Windows.Forms.Label
	Private ObjShapeLimitP(7) As System.Windows.Forms.Label
	Private ObjShapeIN(3) As System.Windows.Forms.Label
	Private ObjShapeOUT(3) As System.Windows.Forms.Label
	Private ObjLabelSlaveSpeedF(7) As System.Windows.Forms.Label
	Private ObjLabelSlaveDivide(7) As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		
		'この呼び出しは Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	Public WithEvents MnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuFileLoad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuFileEnd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuCommIF_RS232C As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuCommIF_USB As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuCommIF_LAN As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuCommIF As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuCommSet As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuCommTest As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuComm As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuInputOn As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuInputOff As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuInput As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuOutput As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuIO As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuPrg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuMem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents TimerPosition As System.Windows.Forms.Timer
	Public WithEvents ComboMove As System.Windows.Forms.ComboBox
	Public WithEvents CommandLogicalOrigin As System.Windows.Forms.Button
	Public WithEvents CommandStop As System.Windows.Forms.Button
	Public WithEvents LabelMode As System.Windows.Forms.Label
    Public WithEvents FrameMode As System.Windows.Forms.GroupBox
	Public WithEvents TimerTerminal As System.Windows.Forms.Timer
	Public WithEvents TimerIO As System.Windows.Forms.Timer
	Public WithEvents CommandDivide As System.Windows.Forms.Button
	Public WithEvents ComboDivide As System.Windows.Forms.ComboBox
	Public WithEvents FrameDivide As System.Windows.Forms.GroupBox
	Public WithEvents TextSpeedS As System.Windows.Forms.TextBox
	Public WithEvents TextSpeedF As System.Windows.Forms.TextBox
	Public WithEvents TextSpeedR As System.Windows.Forms.TextBox
	Public WithEvents CommandSpeed As System.Windows.Forms.Button
    Public WithEvents _OptionSpeed_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSpeed_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSpeed_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSpeed_0 As System.Windows.Forms.RadioButton
	Public WithEvents LabelSpeedS As System.Windows.Forms.Label
	Public WithEvents LabelSpeedF As System.Windows.Forms.Label
	Public WithEvents LabelSpeedR As System.Windows.Forms.Label
    Public WithEvents FrameSpeed As System.Windows.Forms.GroupBox
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents CmdEnd As System.Windows.Forms.Button
	Public WithEvents _LabelInfoReady_7 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoReady_6 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoReady_5 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoReady_4 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoBusy_7 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoBusy_6 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoBusy_5 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoBusy_4 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoLimit_7 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoLimit_6 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoLimit_5 As System.Windows.Forms.Label
	Public WithEvents _LabelInfoLimit_4 As System.Windows.Forms.Label
	Public WithEvents _LabelAlarmCode_7 As System.Windows.Forms.Label
	Public WithEvents _LabelAlarmCode_6 As System.Windows.Forms.Label
#End Region 
End Class
