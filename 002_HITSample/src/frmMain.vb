' Declares the fields and constants of the main form's partial class, with no logic of its own.
' Individually named indicator labels cover inputs and outputs on indices 0 to 3, and alarm,
' limit, busy and ready states on indices 0 to 7. Public arrays are declared to group per-channel
' controls so they can be addressed by index. Integer color constants and Short alarm numbers give
' the values those indicators are meant to take, and two private fields hold a flag and a settings
' file path. Every array stays Nothing until other code of the class assigns it.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports sigma_usb_hit_1221
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Four input and four output indicator labels, numbered 0 to 3; WithEvents lets methods of the
    ''' class attach handlers to them with Handles clauses.
    ''' </summary>
    Friend WithEvents _ShapeIN_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeOUT_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeOUT_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeOUT_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeOUT_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeIN_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeIN_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeIN_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Alarm, limit, busy and ready indicators each run from index 0 to 7, with limit split into a
    ''' P and an M label per index, so there are eight of each kind.
    ''' </summary>
    Friend WithEvents _ShapeAlarm_5 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_4 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_7 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_6 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_4 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_4 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_7 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_7 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_6 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_6 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_5 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_5 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_7 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_6 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_5 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_4 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_7 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_6 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_5 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_4 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_3 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The save dialog and serial port are declared WithEvents, so their events can be handled with
    ''' Handles clauses, unlike the open dialog and tooltip declared as plain public fields above.
    ''' </summary>
    Friend WithEvents CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Unit As System.Windows.Forms.Label
#End Region

#Region "Public 変数"

    ''' <summary>
    ''' Declared without bounds, so each array is Nothing, and indexing it throws
    ''' NullReferenceException until it is assigned; being Public, these arrays can be reached
    ''' through the form instance.
    ''' </summary>
    Public FrameInfo() As GroupBox
    Public Label1() As Label
    Public Label2() As Label
    Public LabelAlarmCode() As Label
    Public LabelInfoAlarm() As Label
    Public LabelInfoAxis() As Label
    Public LabelInfoBusy() As Label
    Public LabelInfoDivide() As Label
    Public LabelInfoLimit() As Label

    Public LabelInfoLimitM() As Label
    Public LabelInfoLimitP() As Label
    Public LabelInfoReady() As Label
    Public LabelInfoSpeed() As Label
    Public OptionSpeed() As RadioButton
    Public Option_CH() As RadioButton
    Public CommandJogL() As System.Windows.Forms.Button
    Public CommandJogR() As System.Windows.Forms.Button
    Public CommandMoveL() As System.Windows.Forms.Button
    Public CommandMoveR() As System.Windows.Forms.Button
#End Region ' Public 変数

#Region "Private 定数"

    ''' <summary>
    ''' Colors are stored as Integer rather than Color, so code applying them to a control must
    ''' convert them first. Several names share one value, e.g. COLOR_ALARM_ON, COLOR_LIMIT_ON,
    ''' COLOR_BUSY and COLOR_BUSY_ON are all &amp;H8080FF, so changing one leaves the others as they
    ''' are.
    ''' </summary>
    Const COLOR_ALARM_ON As Integer = &H8080FF
    Const COLOR_ALARM_OFF As Integer = &H80FF80
    ''' <summary>
    ''' The high bit of &amp;H8000000F makes this Integer literal negative, unlike the other colors;
    ''' COLOR_LIMIT_OFF, COLOR_BR_OFF and COLOR_IO_OFF use the same value.
    ''' </summary>
    Const COLOR_ALARM_NONE As Integer = &H8000000F
    Const COLOR_NOT_CONNECT As Integer = &H80FF
    Const COLOR_LIMIT_ON As Integer = &H8080FF
    Const COLOR_LIMIT_OFF As Integer = &H8000000F
    Const COLOR_BUSY As Integer = &H8080FF
    Const COLOR_READY As Integer = &H80FF80
    Const COLOR_BR_OFF As Integer = &H8000000F

    ''' <summary>
    ''' COLOR_IO_OUT and COLOR_READY_ON repeat &amp;H80FF80, while COLOR_IO_IN holds a value no
    ''' other constant uses.
    ''' </summary>
    Const COLOR_IO_OFF As Integer = &H8000000F
    Const COLOR_IO_OUT As Integer = &H80FF80
    Const COLOR_IO_IN As Integer = &H80C0FF
    Const COLOR_READY_ON As Integer = &H80FF80
    Const COLOR_BUSY_ON As Integer = &H8080FF

    ''' <summary>
    ''' Three distinct alarm numbers typed Short, so they can be assigned to Short variables without
    ''' a narrowing conversion.
    ''' </summary>
    Const NO_ALARM_NOTCONNECT As Short = 10
    Const NO_ALARM_SCALE As Short = 20
    Const NO_ALARM_DRV As Short = 40

#End Region ' Private 定数

#Region "Private 変数"

    ''' <summary>
    ''' Both fields start at their defaults, False and Nothing, and nothing here sets them.
    ''' </summary>
    Dim Actflg As Boolean
    Dim SettingFile As String

#End Region ' Private 変数

End Class
