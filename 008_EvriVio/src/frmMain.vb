' Declares the main form's controls and the values its status displays use. These are indicator
' labels with index suffixes, OLE-format color constants for alarm, limit, busy, ready and I/O
' states, and Short alarm display codes. Arrays collect labels, text boxes, combo boxes and
' buttons so that one routine can reach a control by index. Option Strict Off permits implicit
' narrowing conversions and late binding throughout the file.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Indicator labels carry a trailing index from _0 to _2, and WithEvents lets handlers bind to
    ''' their events with Handles clauses.
    ''' </summary>
    Friend WithEvents _ShapeLimitP_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_0 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_1 As System.Windows.Forms.Label
    Friend WithEvents _ShapeReady_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeBusy_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitM_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeLimitP_2 As System.Windows.Forms.Label
    Friend WithEvents _ShapeAlarm_2 As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedSUnit As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedRUnit As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedFUnit As System.Windows.Forms.Label

    '定数 色
    Private Const COLOR_ALARM_ON As Integer = &H8080FF
    ''' <summary>
    ''' The colors are OLE values with bytes ordered blue, green, red from high to low, so
    ''' &amp;H80FF80 gives red 80, green FF, blue 80, and &amp;H8080FF gives red FF, green 80, blue
    ''' 80.
    ''' </summary>
    Private Const COLOR_ALARM_OFF As Integer = &H80FF80
    ''' <summary>
    ''' &amp;H8000000F is too large for a positive Integer, so VB stores it as a negative value with
    ''' the high bit set. In the OLE color form that high bit marks a system color index, not red,
    ''' green and blue bytes. Convert it with an OLE-aware call such as ColorTranslator.FromOle.
    ''' Color.FromArgb would not read the index.
    ''' </summary>
    Private Const COLOR_ALARM_NONE As Integer = &H8000000F
    ''' <summary>
    ''' &amp;H80FF has a zero blue byte, giving red FF, green 80.
    ''' </summary>
    Private Const COLOR_NOT_CONNECT As Integer = &H80FF
    ''' <summary>
    ''' Several constants repeat a value: the limit-on and busy colors equal COLOR_ALARM_ON, and the
    ''' ready and output colors equal COLOR_ALARM_OFF, so changing one constant leaves the others as
    ''' they are.
    ''' </summary>
    Private Const COLOR_LIMIT_ON As Integer = &H8080FF
    ''' <summary>
    ''' COLOR_LIMIT_OFF, COLOR_BR_OFF and COLOR_IO_OFF share COLOR_ALARM_NONE's system color value,
    ''' so they need the same OLE-aware conversion.
    ''' </summary>
    Private Const COLOR_LIMIT_OFF As Integer = &H8000000F
    Private Const COLOR_BUSY As Integer = &H8080FF
    Private Const COLOR_READY As Integer = &H80FF80
    Private Const COLOR_BR_OFF As Integer = &H8000000F
    Private Const COLOR_IO_OFF As Integer = &H8000000F
    Private Const COLOR_IO_OUT As Integer = &H80FF80
    ''' <summary>
    ''' COLOR_IO_IN reads as red FF, green C0, blue 80, which differs from the output color.
    ''' </summary>
    Private Const COLOR_IO_IN As Integer = &H80C0FF
    Private Const COLOR_READY_ON As Integer = &H80FF80
    Private Const COLOR_BUSY_ON As Integer = &H8080FF

    '定数 エラー表示フラグ
    Private Const NO_ALARM_NOTCONNECT As Short = 10 '通信していません
    ''' <summary>
    ''' Each alarm display code has a distinct Short value of 10, 20 or 40, so a test against one
    ''' code never matches another.
    ''' </summary>
    Private Const NO_ALARM_SCALE As Short = 20 'システムパラメータ未設定
    Private Const NO_ALARM_DRV As Short = 40 'DRVファイル名が未設定

    Private Actflg As Boolean

    '複数のコントロールに共通のプロシージャを使用したい場合、または
    'プログラム中にコントロールの個数が変化する場合は、
    'コントロール配列を使用すべきです。
    '一つのフォームに存在するプロパティウィンドウにおいて名前を
    'そろえてもコントロール配列とはなりません。フォーム設計後、
    'フォームのメニュやアクティブフォームデザイナウィンドウのメニュの
    '「表示」「プロジェクトエクスプローラ」から
    'フォームモジュールを開き、フォームモジュール内の設定を
    'コントロール配列になるように設定しなおす必要あります。

    Private Label_Position() As Label '位置表示
    ''' <summary>
    ''' Each array below is declared without a size, so it stays Nothing until code assigns it, and
    ''' indexing it earlier throws a NullReferenceException.
    ''' </summary>
    Private Label_PosiUnit() As Label
    Private LabelJog() As Label
    Private LabelInfoSpeed() As Label
    Private LabelInfoAlarm() As Label
    Private LabelInfoLimit() As Label
    Private LabelAlarmCode() As Label
    Private GroupBox_Axis() As GroupBox

    Private TextMove() As TextBox
    Private ComboMove() As ComboBox

    Private Button_Stop() As Button
    Private Button_Origin() As Button
    Private Button_Return0() As Button
    Private Button_Set0() As Button

    ''' <summary>
    ''' Move buttons come in L and R arrays with suffixes 0 to 3, eight arrays in all.
    ''' </summary>
    Private CommandMoveL_0() As Button
    Private CommandMoveL_1() As Button
    Private CommandMoveL_2() As Button
    Private CommandMoveL_3() As Button
    Private CommandMoveR_0() As Button
    Private CommandMoveR_1() As Button
    Private CommandMoveR_2() As Button
    Private CommandMoveR_3() As Button


    ''' <summary>
    ''' Jog buttons follow the same L and R layout, with suffixes 0 to 3, as the move button arrays.
    ''' </summary>
    Private CommandJogL_0() As Button
    Private CommandJogL_1() As Button
    Private CommandJogL_2() As Button
    Private CommandJogL_3() As Button
    Private CommandJogR_0() As Button
    Private CommandJogR_1() As Button
    Private CommandJogR_2() As Button
    Private CommandJogR_3() As Button

End Class
