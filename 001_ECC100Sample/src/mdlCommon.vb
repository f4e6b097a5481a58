Module mdlCommon
    ''' <summary>
    ''' Upper bound, not a count: each per-axis array below holds AXIS_MAX + 1 = 3 entries, indexed
    ''' 0 to 2.
    ''' </summary>
    Public Const AXIS_MAX As Short = 2

    Public AxesCtl(AXIS_MAX) As IAxes
    'Language type
    Public Language As Boolean

    Public AxisHz(AXIS_MAX) As Integer
    Public AxisVolt(AXIS_MAX) As Integer

    'Flag of Standard Simulator Test mode
    Public std_IsTestable As Boolean

    'Fags and Temp data for Work Region
    Public WR_Doing As Boolean
    Public WR_Stp As Boolean
    Public WR_Move_Stp As Boolean

    'For Time Out
    Public Timer2Count As Integer
    'stop time out
    Public StpTimOut As Integer

    'activation flag
    Public Act_Flg As Boolean
    'axis move control
    Public AxisCtl_Flg As Boolean

    'error message info
    Public ErrMsg As String
    Public ErrTitle As String

    'odr axesno
    Public AxesNo As Short
    Public StageType(AXIS_MAX) As Short
    Public StageStr(AXIS_MAX) As String

    Public UnitStr(AXIS_MAX) As String
    Public WaitStopType As Short
    Public InPosition As Integer


    Public ECCObj As New ECC_Class

    Public BelmeZoMode As Boolean

    ''' <summary>
    ''' Blocks the calling thread for the given milliseconds.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Sub InitCtlSetting()
        AxesNo = 0

        StpTimOut = 10

        'For CLP
        Dim AxisNo As Short
        For AxisNo = 0 To AXIS_MAX
            AxisHz(AxisNo) = 1000
            AxisVolt(AxisNo) = 20
            StageType(AxisNo) = ptPOSITIONER
            StageStr(AxisNo) = "Positioner"
            UnitStr(AxisNo) = "um"
            ' These are single values, so each pass rewrites the same setting.
            WaitStopType = 0
            InPosition = 100
        Next AxisNo
    End Sub
End Module
