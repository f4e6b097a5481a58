Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private ObjShapeAlarm(7) As System.Windows.Forms.Label
    Private ObjShapeBusy(7) As System.Windows.Forms.Label
    Private ObjShapeReady(7) As System.Windows.Forms.Label
    Private ObjShapeLimitM(7) As System.Windows.Forms.Label
    Private ObjShapeLimitP(7) As System.Windows.Forms.Label
    Private ObjShapeIN(3) As System.Windows.Forms.Label
    Private ObjShapeOUT(3) As System.Windows.Forms.Label
    Private ObjLabelSlaveSpeedF(7) As System.Windows.Forms.Label
    Private ObjLabelSlaveDivide(7) As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

	Public WithEvents MnuInputOn As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuInputOff As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuInput As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuOutput As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuIO As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents TimerPosition As System.Windows.Forms.Timer
	Public WithEvents ComboMove_0 As System.Windows.Forms.ComboBox
	Public WithEvents LabelMode As System.Windows.Forms.Label
	Public WithEvents FrameMode As System.Windows.Forms.GroupBox
	Public WithEvents TimerTerminal As System.Windows.Forms.Timer
	Public WithEvents MnuTerminal As System.Windows.Forms.ToolStripMenuItem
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
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Public WithEvents _Label2_2 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents FrameIO As System.Windows.Forms.GroupBox
    Public WithEvents _CommandJogR_0_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogR_1_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogR_2_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogR_3_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogL_3_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogL_2_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogL_1_0 As System.Windows.Forms.Button
    Public WithEvents _CommandJogL_0_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveR_0_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveR_1_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveR_2_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveR_3_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveL_3_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveL_2_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveL_1_0 As System.Windows.Forms.Button
    Public WithEvents _CommandMoveL_0_0 As System.Windows.Forms.Button
	Public WithEvents TextMove_0 As System.Windows.Forms.TextBox
	Public WithEvents _Option_CH_7 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_6 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_5 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_4 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option_CH_0 As System.Windows.Forms.RadioButton
	Public WithEvents FrameCH As System.Windows.Forms.GroupBox
    Public WithEvents Label_Position_0 As System.Windows.Forms.Label
    Public WithEvents LabelJog_0 As System.Windows.Forms.Label
End Class
