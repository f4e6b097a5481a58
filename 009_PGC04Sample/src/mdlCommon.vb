Option Strict Off
Option Explicit On
Module mdlCommon

    '******************************************************
    '   　定数定義
    '******************************************************
    '通信インターフェース
    Public Const Comid_RS232C As Short = 1
    Public Const Comid_USB As Short = 2
    Public Const Comid_LAN As Short = 3
    Public Enum SGInterface
        Comm = 1
        USB = 2
        LAN = 3
    End Enum
    Public Enum SGInterfaceType
        SGRS232C = 1
        SGFIFO = 2
        SGLAN = 3
    End Enum

    '******************************************************
    '   　変数定義
    '******************************************************
    Public Language As Boolean      '   言語フラグ ( True:JAPANESE / False:ENGLISH )
    Public PGC04_Kind As Short      '   /MID (33:PGC-04 34:PGC-04-U)
    Public Interface_Renamed As Short
    Public Comm_Delimiter As String
    Public Comm_Timeout As Short
    Public USB_Delimiter As String
    Public USB_TimeOut As Short

    Public LAN_RemoteHost As String
    Public LAN_RemotePort As Integer
    Public LAN_Delimiter As String '区切り文字
    Public LAN_TimeOut As Short

    Public LAN_l_ip As String  '本体IP
    Public LAN_mask As String  'マスク
    Public LAN_gwip As String  'ゲートウェイ
    Public LAN_l_pt As String  'ポート
    Public LAN_ip(7) As String '対向言語
    Public LAN_TelnetFlg As Boolean 'Telnet命令送信
    Public LAN_TelnetInfo_flg As Boolean

    Public bytReceiveData() As Byte '---- LAN受信用バッファ ----
    Public bytSendData() As Byte '---- LAN送信用バッファ ----
    Public LAN_bytesTotal As Integer

    Public std_IsTestable As Boolean
    Public AxesNo As Short
    Public SpeedNo As Short
    Public IOInputFlg As Boolean
    Public frmCreatePrgFlg As Short
    Public PrgPrm As PRG_PRM
    Public Structure PRG_PRM
        Public Length1 As Integer     '   パターンの長さ
        Public Pitch1 As Integer    '   ピッチ
        Public Length2 As Integer     '   パターンの長さ
        Public Pitch2 As Integer    '   ピッチ
        Public Wait As Short '  ウェイト
    End Structure

    '各軸の速度値 (速度番号 0-3)
    Public Structure AXIS_SPEED
        Public SlowS() As Integer  '   初速度
        Public FastS() As Integer  '   最大速度
        Public RateS() As Integer  '   加減速時間
        Public Sub Initialize()
            ReDim SlowS(3)
            ReDim FastS(3)
            ReDim RateS(3)
        End Sub
    End Structure

    ' 軸番号 1-4 で使う
    Public AxisCpos(4) As Double         '   座標
    Public AxisSpeed(4) As AXIS_SPEED     '   速度パラメータ
    Public AxisDivide(4) As Short        '   分割数
    Public ErrMsg As String
    Public ErrTitle As String
    Public ChangeAxisFlg As Boolean '   軸変更フラグ
    Public Mode_Ctl As Boolean = True  '   True:SHOT  False:PGC

    '---- 通信・コマンドのオブジェクト ----
    Public RSobj As SGRS232C = New SGRS232C()
    Public LANobj As SGLAN = New SGLAN()
    Public SGobj As Mark204 = New Mark204()
    Public AxesCtl(4) As IAxes
    Public AxesHit(4) As IAxesHIT

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : Init232CSetting
    '機能 : RS232Cの設定データを初期化
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Init232CSetting()
        RSobj.CommPort = 1
        RSobj.TimeOut = 10
        RSobj.Baudrate = 38400
        RSobj.DataBit = 8
        RSobj.StopBit = System.IO.Ports.StopBits.One
        RSobj.Parity = System.IO.Ports.Parity.None
        RSobj.Handshaking = System.IO.Ports.Handshake.RequestToSend
        RSobj.Delimiter = vbCrLf
        Comm_Delimiter = RSobj.Delimiter
        Comm_Timeout = RSobj.TimeOut
        HighSpeedFlg = False
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : InitLANSetting
    '機能 : LANの設定データを初期化
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitLANSetting()
        LAN_RemoteHost = "192.168.0.1"
        LAN_RemotePort = 9004
        LAN_Delimiter = vbCrLf
        LAN_TimeOut = 20
        LAN_l_ip = "192.168.0.1"           '本体IP
        LAN_mask = "255.255.255.0"           'マスク
        LAN_gwip = "0.0.0.0"                'ゲートウェイ
        LAN_l_pt = "9004"             'ポート
        For Cnt As Short = 0 To 7
            LAN_ip(Cnt) = "0.0.0.0"
        Next
        LAN_TelnetFlg = False
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        LANobj.Delimiter = LAN_Delimiter
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : InitCtlSetting
    '機能 : 動作設定値の初期化
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitCtlSetting()
        AxesNo = 1
        CmdTimOut = 60
        StpTimOut = 60
        For i As Short = 1 To 4
            AxisSpeed(i).Initialize()
            ' 速度番号 0-3 : 最大速度 50000, 20000, 10000, 5000 (PGC: x100000 = 0.5-0.05 mm/s)
            For n As Short = 0 To 3
                AxisSpeed(i).FastS(n) = Choose(n + 1, 50000, 20000, 10000, 5000)
                AxisSpeed(i).SlowS(n) = AxisSpeed(i).FastS(n) \ 10
                AxisSpeed(i).RateS(n) = 200
            Next n
            AxisDivide(i) = 1
        Next i
        SpeedNo = 0
        IOInputFlg = False
    End Sub

    '信号の設定(SHOT)
    Public Sub InitSHOTMode()
        For i As Short = 1 To 4
            AxesCtl(i) = New IAxes
            AxesCtl(i).AxisNumber = i
        Next
    End Sub

    '信号の設定(PGC)
    Public Sub InitHITMode()
        For i As Short = 1 To 4
            AxesHit(i) = New IAxesHIT
            AxesHit(i).AxisNumber = i
        Next
    End Sub

    Public Sub Sleep(ByVal ms As Integer)
        System.Threading.Thread.Sleep(ms)
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : SelectText
    '機能 : 数値入力フィールドに入力された値をすべて選択
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub SelectText(ByRef Txt As System.Windows.Forms.TextBox)
        Txt.SelectionStart = 0
        Txt.SelectionLength = Len(Txt.Text)
        Txt.Focus()
    End Sub

End Module
