' Partial Windows Forms form that keeps per-axis state and declares the controls that show and
' drive it. The constructor builds the control tree through InitializeComponent, and Dispose
' releases the designer's component container before the base form. The indexed controls such as
' _Position_0 sit beside VB6 compatibility control arrays, so one handler can serve a whole group
' of like controls. Both kinds of field are WithEvents, so handlers can bind to them with Handles
' clauses.
Partial Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each per-axis array is declared with upper bound 4, so it has five slots, indices 0 through
    ''' 4. Any index outside that range throws IndexOutOfRangeException.
    ''' </summary>
    Dim FHmode(4) As Boolean    'FH=True  J=False
    Dim pulsedataT(4) As Integer
    ''' <summary>
    ''' The numeric arrays start with every element at zero until code elsewhere writes them.
    ''' </summary>
    Dim axpos(4) As Integer '¶äJåuKwÌÌð
    Dim SlowS(4) As Integer
    Dim FastS(4) As Integer
    Dim RateS(4) As Integer
    Dim StepVal(4) As Integer
    ''' <summary>
    ''' AxesCtl holds one IAxes reference per slot, and every element is Nothing until it is
    ''' assigned. A call through an unassigned slot throws NullReferenceException.
    ''' </summary>
    Dim AxesCtl(4) As IAxes

    'Windows Framki[ABä[Éĺ¶Ł¬CxgÝüňęŘĺŽ˘­[ÜB
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form constructor must run before InitializeComponent creates and wires the
        ' controls. Every WithEvents control field stays Nothing until that call finishes.
        MyBase.New()

        'ÄąĚŞL°j[UCŔsğZú[ĹKvÜB
        InitializeComponent()

    End Sub

    'Formڪlpj[úăĹR-[hÝÇ«RCLĂÄŢżB
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call. On the finalizer path it is False,
        ' and managed objects such as components must not be touched there.
        If Disposing Then
            ' components stays Nothing when the designer added no component that needs disposal,
            ' and this check avoids a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs whether Disposing is True or False, so the form's own window
        ' resources are released on both paths.
        MyBase.Dispose(Disposing)
    End Sub

    'gŮٰvSY[ÜB 
    'SY[ÍȘZÁÄүٰvŰÄxkA
    'RcްcgUăĹôłĆÂÂRĚ|ˆâs˘Ü›ńB
    'R-[hIhCů­gpĆpŁđRÄĆŐB
    Public WithEvents Mnu_Grp_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Grp_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Mnu_Grp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' The _0 suffix marks the member at index 0 of a control group.
    ''' </summary>
    Public WithEvents _Position_0 As System.Windows.Forms.TextBox
    Public WithEvents _Left_0 As System.Windows.Forms.Button
    Public WithEvents _Stop_0 As System.Windows.Forms.Button
    Public WithEvents _Right_0 As System.Windows.Forms.Button
    Public WithEvents _SetZero_0 As System.Windows.Forms.Button
    Public WithEvents _ReturnZero_0 As System.Windows.Forms.Button
    Public WithEvents _ReturnOrigin_0 As System.Windows.Forms.Button
    Public WithEvents _Pulse_0 As System.Windows.Forms.TextBox
    Public WithEvents _LeftFF_0 As System.Windows.Forms.Button
    Public WithEvents _RightFF_0 As System.Windows.Forms.Button
    Public WithEvents _Label5_0 As System.Windows.Forms.Label
    Public WithEvents _Label6_0 As System.Windows.Forms.Label
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents _Speed_0 As System.Windows.Forms.TextBox
    Public WithEvents _Slow_0 As System.Windows.Forms.TextBox
    Public WithEvents _Fast_0 As System.Windows.Forms.TextBox
    Public WithEvents _Rate_0 As System.Windows.Forms.TextBox
    Public WithEvents _SpeedCmd_0 As System.Windows.Forms.Button
    Public WithEvents _Range_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label2_0 As System.Windows.Forms.Label
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents _Label4_0 As System.Windows.Forms.Label
    Public WithEvents RangeLabel As System.Windows.Forms.Label
    Public WithEvents _Frame3_0 As System.Windows.Forms.GroupBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents AxisNo As System.Windows.Forms.GroupBox
    Public WithEvents POption As System.Windows.Forms.RadioButton
    Public WithEvents NOption As System.Windows.Forms.RadioButton
    Public WithEvents JogCmd As System.Windows.Forms.Button
    Public WithEvents Jog As System.Windows.Forms.GroupBox
    Public WithEvents FOption As System.Windows.Forms.RadioButton
    Public WithEvents HOption As System.Windows.Forms.RadioButton
    Public WithEvents FreeHold As System.Windows.Forms.GroupBox
    Public WithEvents _Axis_0 As System.Windows.Forms.GroupBox
    Public WithEvents EndCmd As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each VB6 compatibility array groups controls of one kind under integer indexes. An event
    ''' from any member reaches a single handler, which gets that member's index from the array's
    ''' GetIndex method.
    ''' </summary>
    Public WithEvents Axis As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Fast As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Frame3 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label4 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label5 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Left_Renamed As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents LeftFF As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Position As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Pulse As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Range As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Rate_Renamed As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents ReturnOrigin As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents ReturnZero As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    ''' <summary>
    ''' Right_Renamed is a ButtonArray like Left_Renamed and LeftFF, so its buttons are reached by
    ''' index rather than by field name.
    ''' </summary>
    Public WithEvents Right_Renamed As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
End Class
