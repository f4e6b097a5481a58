' Declares the state of the main form: the controls it exposes, the color and alarm constants it
' uses, and arrays that reach several controls of one kind by index. Partial lets other
' declarations of frmMain share these fields. With Option Strict Off, late binding and implicit
' narrowing conversions compile here.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain

  Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer
  ''' <summary>
  ''' ToolTip1 and CommonDialog1Open are declared without WithEvents, so no Handles clause can bind
  ''' to their events. A handler for either one has to be attached with AddHandler.
  ''' </summary>
  Public ToolTip1 As System.Windows.Forms.ToolTip

  Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
  ''' <summary>
  ''' These labels are declared WithEvents, unlike ToolTip1 and CommonDialog1Open, so a Handles
  ''' clause can bind to their events.
  ''' </summary>
  Friend WithEvents Label_SpeedSUnit As System.Windows.Forms.Label
  Friend WithEvents Label_SpeedRUnit As System.Windows.Forms.Label
  Friend WithEvents Label_SpeedFUnit As System.Windows.Forms.Label
  ''' <summary>
  ''' Arrays cannot be declared WithEvents, so events of the controls in these arrays must be
  ''' attached with AddHandler.
  ''' </summary>
  Public OptionSpeed As System.Windows.Forms.RadioButton()
  Public Option_CH As System.Windows.Forms.RadioButton()
  Public CommandJogL As System.Windows.Forms.Button()
  Public CommandJogR As System.Windows.Forms.Button()
  Public CommandMoveL As System.Windows.Forms.Button()
  Public CommandMoveR As System.Windows.Forms.Button()

#Region "Consts"

  'Color definelations
  Const COLOR_ALARM_ON As Integer = &H8080FF
  ''' <summary>
  ''' Several colors share a value: COLOR_ALARM_ON, COLOR_LIMIT_ON, COLOR_BUSY and COLOR_BUSY_ON are
  ''' all &amp;H8080FF, and COLOR_ALARM_OFF, COLOR_READY, COLOR_IO_OUT and COLOR_READY_ON are all
  ''' &amp;H80FF80, so changing one leaves the others as they were.
  ''' </summary>
  Const COLOR_ALARM_OFF As Integer = &H80FF80
  ''' <summary>
  ''' &amp;H8000000F sets the top bit, so as an Integer it holds a negative value; COLOR_LIMIT_OFF,
  ''' COLOR_BR_OFF and COLOR_IO_OFF share it.
  ''' </summary>
  Const COLOR_ALARM_NONE As Integer = &H8000000F
  Const COLOR_NOT_CONNECT As Integer = &H80FF
  Const COLOR_LIMIT_ON As Integer = &H8080FF
  Const COLOR_LIMIT_OFF As Integer = &H8000000F
  Const COLOR_BUSY As Integer = &H8080FF
  Const COLOR_READY As Integer = &H80FF80
  Const COLOR_BR_OFF As Integer = &H8000000F
  Const COLOR_IO_OFF As Integer = &H8000000F
  Const COLOR_IO_OUT As Integer = &H80FF80
  Const COLOR_IO_IN As Integer = &H80C0FF
  Const COLOR_READY_ON As Integer = &H80FF80
  Const COLOR_BUSY_ON As Integer = &H8080FF

  ''' <summary>
  ''' The three alarm values are distinct, so a single sValue matches at most one of them.
  ''' </summary>
  Const NO_ALARM_NOTCONNECT As Short = 10  'If sValue = NO_ALARM_NOTCONNECT then controller is non-connect ,Value = 0x0A
  Const NO_ALARM_SCALE As Short = 20  'If sValue = NO_ALARM_SCALE  then Scale error has occured ,Value = 0x14
  Const NO_ALARM_DRV As Short = 40  'If sValue = NO_ALARM_DRV then the driver error has occured ,Value = 0x28

  ''' <summary>
  ''' Actflg starts False until assigned.
  ''' </summary>
  Dim Actflg As Boolean

#End Region

#Region "Arrayes to access Controls collectively"

  ''' <summary>
  ''' Each array starts as Nothing, and indexing it before it is filled raises
  ''' NullReferenceException.
  ''' </summary>
  Dim Label_Position() As System.Windows.Forms.Label
  Dim Label_PosiUnit() As System.Windows.Forms.Label
  Dim LabelJog() As System.Windows.Forms.Label
  Dim LabelInfoSpeed() As System.Windows.Forms.Label
  Dim LabelInfoAlarm() As System.Windows.Forms.Label
  Dim LabelInfoLimit() As System.Windows.Forms.Label
  Dim LabelAlarmCode() As System.Windows.Forms.Label
  Dim GroupBox_Axis() As System.Windows.Forms.GroupBox
  Dim TextMove() As System.Windows.Forms.TextBox
  Dim ComboMove() As System.Windows.Forms.ComboBox
  Dim Button_Stop() As System.Windows.Forms.Button
  Dim Button_Origin() As System.Windows.Forms.Button
  Dim Button_Return0() As System.Windows.Forms.Button
  Dim Button_Set0() As System.Windows.Forms.Button
  ''' <summary>
  ''' The suffixes _0 to _3 give four separate arrays per button kind, each declared without a size.
  ''' </summary>
  Dim CommandMoveL_0() As System.Windows.Forms.Button
  Dim CommandMoveL_1() As System.Windows.Forms.Button
  Dim CommandMoveL_2() As System.Windows.Forms.Button
  Dim CommandMoveL_3() As System.Windows.Forms.Button
  Dim CommandMoveR_0() As System.Windows.Forms.Button
  Dim CommandMoveR_1() As System.Windows.Forms.Button
  Dim CommandMoveR_2() As System.Windows.Forms.Button
  Dim CommandMoveR_3() As System.Windows.Forms.Button
  Dim CommandJogL_0() As System.Windows.Forms.Button
  Dim CommandJogL_1() As System.Windows.Forms.Button
  Dim CommandJogL_2() As System.Windows.Forms.Button
  Dim CommandJogL_3() As System.Windows.Forms.Button
  Dim CommandJogR_0() As System.Windows.Forms.Button
  Dim CommandJogR_1() As System.Windows.Forms.Button
  Dim CommandJogR_2() As System.Windows.Forms.Button
  Dim CommandJogR_3() As System.Windows.Forms.Button

#End Region

End Class
