Option Strict Off
Option Explicit On
''' <summary>
''' The program's shared settings and link objects, and the routines that give them their start
''' values. Axis arrays are indexed by axis number 1 to 8 (index 0 unused).
''' </summary>
Module mdlCommon

    Public Structure AXIS_SPEED
        <VBFixedArray(3)> Dim SlowS() As Integer
        <VBFixedArray(3)> Dim FastS() As Integer
        <VBFixedArray(3)> Dim RateS() As Integer
        Public Sub Initialize()
            ReDim SlowS(3)
            ReDim FastS(3)
            ReDim RateS(3)
        End Sub
    End Structure

    Public Structure PRG_PRM
        Dim Length1 As Integer
        Dim Pitch1 As Integer
        Dim Length2 As Integer
        Dim Pitch2 As Integer
        Dim Wait As Short
    End Structure

    Public Language As Boolean                  'True: Japanese
    Public Unittype As Short                    '0 pulse, 1 um, 2 degree
    Public Interface_Renamed As Short           '1 RS-232C, 2 USB, 3 LAN
    Public Comm_Delimiter As String
    Public Comm_Timeout As Short
    Public USB_Delimiter As String
    Public USB_TimeOut As Short
    Public USBReadWait As Short
    Public USBUseFlg As Boolean
    Public USB_Success_Flg As Boolean
    Public MainForm_hWnd As Integer

    Public LAN_RemoteHost As String
    Public LAN_RemotePort As Integer
    Public LAN_Delimiter As String
    Public LAN_TimeOut As Short
    Public LAN_Wait As Short
    Public LAN_l_ip As String
    Public LAN_mask As String
    Public LAN_gwip As String
    Public LAN_l_pt As String
    Public LAN_ip(7) As String
    Public LAN_TelnetFlg As Boolean
    Public LAN_TelnetInfo_flg As Boolean
    Public bytReceiveData() As Byte
    Public bytSendData() As Byte
    Public LAN_bytesTotal As Integer

    Public std_IsTestable As Boolean
    Public AxesNo As Short
    Public SpeedNo As Short
    Public IOInputFlg As Boolean
    Public MonitorFlg As Boolean
    Public MSMaker As Boolean
    Public ChangeAxisFlg As Boolean
    Public BelmeZoMode As Boolean
    Public StartLoad_Flg As Boolean
    Public SetDivideFlg As Boolean
    Public Mode_Ctl As Boolean                  'True: SHOT commands, False: HIT commands

    Public AxisSpeed(8) As AXIS_SPEED
    Public AxisDivide(8) As Short
    Public AxisCpos(8) As Double
    Public AxisCont(8) As Boolean               'a stage is fitted on the axis

    Public AxesCtl(4) As IAxes
    Public AxesHit(8) As IAxesHIT
    Public SGobj As Object                      'Mark204 (SHOT) or HIT8 (HIT) command builder
    Public RSobj As New SGRS232C
    Public USBobj As sigma_usb_hit_1221.USBClass
    Public LANobj As New SGLAN

    Public PrgPrm As PRG_PRM
    Public frmCreatePrgFlg As Short
    Public ErrMsg As String
    Public ErrTitle As String

    Public Sub Sleep(ByVal ms As Integer)
        System.Threading.Thread.Sleep(ms)
    End Sub

    Public Sub SelectText(ByRef Txt As TextBox)
        Txt.SelectionStart = 0
        Txt.SelectionLength = Len(Txt.Text)
        Txt.Focus()
    End Sub

    Public Sub Init232CSetting()
        RSobj.CommPort = 1
        RSobj.TimeOut = 10
        RSobj.Baudrate = 38400
        RSobj.DataBit = 8
        RSobj.StopBit = System.IO.Ports.StopBits.One
        RSobj.Parity = System.IO.Ports.Parity.None
        RSobj.Handshaking = System.IO.Ports.Handshake.RequestToSend
        RSobj.Delimiter = vbCrLf
        Comm_Delimiter = vbCrLf
        Comm_Timeout = 10
        HighSpeedFlg = False
    End Sub

    Public Sub InitUSBSetting()
        USBobj.ID = 1
        USBobj.TimeOut = 10
        USBobj.Delimiter = vbCrLf
        USB_Delimiter = vbCrLf
        USB_TimeOut = 10
    End Sub

    Public Sub InitLANSetting()
        LAN_RemoteHost = "192.168.0.1"
        LAN_RemotePort = 9004
        LAN_Delimiter = vbCrLf
        LAN_TimeOut = 20
        LAN_l_ip = "192.168.0.1"
        LAN_mask = "255.255.255.0"
        LAN_gwip = "0.0.0.0"
        LAN_l_pt = "9004"
        For i As Short = 0 To 7
            LAN_ip(i) = "0.0.0.0"
        Next
        LAN_TelnetFlg = False
    End Sub

    Public Sub InitCtlSetting()
        AxesNo = 1
        CmdTimOut = 60
        StpTimOut = 60
        For i As Short = 0 To 8
            AxisSpeed(i).Initialize()
            ' Preset 0 is the fastest ("<<<<" buttons), preset 3 the slowest ("<").
            AxisSpeed(i).SlowS(0) = 5000 : AxisSpeed(i).FastS(0) = 50000 : AxisSpeed(i).RateS(0) = 200
            AxisSpeed(i).SlowS(1) = 2000 : AxisSpeed(i).FastS(1) = 20000 : AxisSpeed(i).RateS(1) = 200
            AxisSpeed(i).SlowS(2) = 1000 : AxisSpeed(i).FastS(2) = 10000 : AxisSpeed(i).RateS(2) = 200
            AxisSpeed(i).SlowS(3) = 500 : AxisSpeed(i).FastS(3) = 5000 : AxisSpeed(i).RateS(3) = 200
            AxisDivide(i) = 20
            AxisCont(i) = True
        Next i
        SpeedNo = 0
        IOInputFlg = False
        Mode_Ctl = False
    End Sub

    ''' <summary>SHOT dialect: Mark204 commands, axes 1 to 4.</summary>
    Public Sub InitSHOTMode()
        SGobj = New Mark204
        For i As Short = 0 To 4
            If AxesCtl(i) IsNot Nothing Then AxesCtl(i).AxisNumber = i
        Next
    End Sub

    ''' <summary>HIT dialect: HIT8 commands, axes 1 to 8.</summary>
    Public Sub InitHITMode()
        SGobj = New HIT8
        For i As Short = 0 To 8
            If AxesHit(i) IsNot Nothing Then AxesHit(i).AxisNumber = i
        Next
    End Sub

End Module
