' Declares the controls and state of an axis control form, as a designer-generated partial class:
' numbered buttons, group boxes and labels for sets 2 and 3, three voltage labels, a few flag and
' number fields, and unbounded arrays typed like those numbered controls. The Friend WithEvents
' fields can be bound to handler methods through Handles clauses, while the arrays and state
' fields hold nothing but defaults until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-pattern container for components; as a plain field it is Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared Public and without WithEvents, so unlike the controls below no Handles clause can
    ''' name its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The numeric suffix groups controls into sets, so each control ending _2 belongs with the
    ''' others ending _2.
    ''' </summary>
    Friend WithEvents Button_Set0_2 As System.Windows.Forms.Button
    Friend WithEvents Button_Return0_2 As System.Windows.Forms.Button
    Friend WithEvents Button_Origin_2 As System.Windows.Forms.Button
    Friend WithEvents Button_Stop_2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Position_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Position_2 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Speed_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Speed_2 As System.Windows.Forms.Button
    Friend WithEvents Label_Speed_2 As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedUnit_2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Move buttons, the move text box and the move group boxes exist only for set 3, not for set
    ''' 2.
    ''' </summary>
    Friend WithEvents GroupBox_Axis_3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Move2_3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_RightFF_3 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftF_3 As System.Windows.Forms.Button
    Friend WithEvents Button_RightF_3 As System.Windows.Forms.Button
    Friend WithEvents Button_LeftFF_3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Move1_3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Right_3 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Move_3 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Left_3 As System.Windows.Forms.Button
    Friend WithEvents Label_MoveUnit_3 As System.Windows.Forms.Label
    Friend WithEvents Button_Set0_3 As System.Windows.Forms.Button
    Friend WithEvents Button_Return0_3 As System.Windows.Forms.Button
    Friend WithEvents Button_Origin_3 As System.Windows.Forms.Button
    Friend WithEvents Button_Stop_3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Position_3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Position_3 As System.Windows.Forms.Label
    Friend WithEvents Label_PosiUnit_3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Speed_3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Speed_3 As System.Windows.Forms.Button
    Friend WithEvents Label_Speed_3 As System.Windows.Forms.Label
    Friend WithEvents Label_SpeedUnit_3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Voltage labels are numbered from 0, unlike the sets above, which start at 2.
    ''' </summary>
    Friend WithEvents Label_Volt_0 As System.Windows.Forms.Label
    Friend WithEvents Label_Volt_1 As System.Windows.Forms.Label
    Friend WithEvents Label_Volt_2 As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields start as False, 0 and 0, and any read before an assignment sees those defaults.
    ''' </summary>
    Private jogmode As Boolean
    Private pulsedata As Integer
    Private RangeS As Short


    Private Actflg As Boolean

    Private inperr As Boolean

    Private SaveController As Short

    ' Label
    Private Label_Speed() As System.Windows.Forms.Label
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until created or assigned, so indexing one
    ''' earlier throws NullReferenceException.
    ''' </summary>
    Private Label_SpeedUnit() As System.Windows.Forms.Label
    Private Label_Position() As System.Windows.Forms.Label
    Private Label_PosiUnit() As System.Windows.Forms.Label
    Private Label_MoveUnit() As System.Windows.Forms.Label


    'コマンドボタン
    Private Button_Speed() As System.Windows.Forms.Button       '速度設定
    ''' <summary>
    ''' Each array's element type matches the numbered buttons of the same name, so an element can
    ''' refer to one of them.
    ''' </summary>
    Private Button_Stop() As System.Windows.Forms.Button        '一時停止
    Private Button_Origin() As System.Windows.Forms.Button      '原点復帰
    Private Button_Return0() As System.Windows.Forms.Button     '原点位置へ移動
    Private Button_Set0() As System.Windows.Forms.Button        '原点設定
    Private Button_Left() As System.Windows.Forms.Button        '-書く
    Private Button_Right() As System.Windows.Forms.Button       '+書く
    Private Button_LeftFF() As System.Windows.Forms.Button      '<<書く
    Private Button_LeftF() As System.Windows.Forms.Button       '<書く
    Private Button_RightF() As System.Windows.Forms.Button      '>書く
    Private Button_RightFF() As System.Windows.Forms.Button     '>>書く

    ' textbox
    Private TextBox_Move() As System.Windows.Forms.TextBox      '駆動量
    ''' <summary>
    ''' Unlike TextBox_Move, which has TextBox_Move_3, no numbered TextBox_Step field is declared in
    ''' this class.
    ''' </summary>
    Private TextBox_Step() As System.Windows.Forms.TextBox      'ステップ数
    Private Label_Volt() As System.Windows.Forms.Label

    ' button
    Private Button_Step() As System.Windows.Forms.Button  'ステップ駆動設定
    ''' <summary>
    ''' Likewise, no numbered Button_Step or Button_Volt field is declared in this class.
    ''' </summary>
    Private Button_Volt() As System.Windows.Forms.Button  '電圧駆動設定
End Class
