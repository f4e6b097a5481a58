Option Strict Off
Option Explicit On
Module mdlCommon

    '******************************************************
    '   　変数定義
    '******************************************************
    Public Language As Boolean      '   言語フラグ ( True:JAPANESE / False:ENGLISH )
    Public Interface_Renamed As Short   '   1:RS232C 2:USB 3:LAN
    Public Comm_Delimiter As String
    Public Comm_Timeout As Short
    Public USB_Delimiter As String
    Public USB_TimeOut As Short

    Public LAN_RemoteHost As String
    Public LAN_RemotePort As Integer
    Public LAN_Delimiter As String '区切り文字
    Public LAN_TimeOut As Short '遅延时间
    Public LAN_Wait As Short '休止时间

    Public LAN_l_ip As String  '本体IP
    Public LAN_mask As String  'マスク
    Public LAN_gwip As String  'ゲートウェイ
    Public LAN_l_pt As String  'ポート
    Public LAN_ip(7) As String '対向言語
    Public LAN_TelnetFlg As Boolean 'Telnet命令送信
    Public LAN_TelnetInfo_flg As Boolean

    Public bytReceiveData() As Byte '---- LAN受信用バッファ ----
    Public bytSendData() As Byte '---- LAN送信用バッファ ----
    Public LAN_bytesTotal As Integer    '   データの格納数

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

    '各軸の速度値 (速度スロット 0～3)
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

    ' Axis numbers 1 to 4 index these tables directly.
    Public AxisCpos(4) As Double         '   座標
    Public AxisSpeed(4) As AXIS_SPEED     '   速度パラメータ
    Public AxisDivide(4) As Short        '   分割数
    Public ErrMsg As String         '   エラーメッセージ
    Public ErrTitle As String        '   エラーコード
    Public MSMaker As Boolean       '   メーカー
    Public ChangeAxisFlg As Boolean '   軸変更フラグ
    Public BelmeZoMode As Boolean  '   ランチャーから起動されたか
    Public USBUseFlg As Boolean
    Public USB_Success_Flg As Boolean
    Public Mode_Ctl As Boolean      '   True:SHOT  False:EVNODOR

    '---- 通信・コマンドの要素 ----
    Public RSobj As SGRS232C = New SGRS232C()
    Public LANobj As SGLAN = New SGLAN()
    Public SGobj As Object          '   Mark204 (SHOT) / EVNODOR_103 (EVNODOR)
    Public AxesCtl(4) As IAxes
    Public AxesHit(4) As IAxesHIT

    Public Sub Sleep(ByVal ms As Integer)
        System.Threading.Thread.Sleep(ms)
    End Sub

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
        mdlControl.HighSpeedFlg = False
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : InitUSBSetting
    '機能 : USBの設定データを初期化
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitUSBSetting()
        USB_Delimiter = vbCrLf
        USB_TimeOut = 10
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
        LAN_TelnetFlg = False         'Telnet命令送信
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : InitCtlSetting
    '機能 : 動作設定値の初期化 (速度は mm×100000 単位、SHOT では pulse/s: 両方の入力範囲 1～500000 に収める)
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitCtlSetting()
        AxesNo = 1
        CmdTimOut = 60
        StpTimOut = 60
        For i As Short = 0 To 4
            AxisSpeed(i).Initialize()
            AxisSpeed(i).SlowS(0) = 100000
            AxisSpeed(i).FastS(0) = 500000
            AxisSpeed(i).RateS(0) = 200
            AxisSpeed(i).SlowS(1) = 70000
            AxisSpeed(i).FastS(1) = 400000
            AxisSpeed(i).RateS(1) = 200
            AxisSpeed(i).SlowS(2) = 30000
            AxisSpeed(i).FastS(2) = 300000
            AxisSpeed(i).RateS(2) = 200
            AxisSpeed(i).SlowS(3) = 10000
            AxisSpeed(i).FastS(3) = 100000
            AxisSpeed(i).RateS(3) = 200
            AxisDivide(i) = 20
        Next i
        SpeedNo = 0
        IOInputFlg = False
    End Sub

    '信号の設定(SHOT): Mark204 のコマンド、軸オブジェクトは自分の軸番号
    Public Sub InitSHOTMode()
        SGobj = New Mark204
        For i As Short = 0 To 4
            AxesCtl(i).AxisNumber = i
        Next
    End Sub

    '信号の設定(EVNODOR): EVNODOR_103 のコマンド
    Public Sub InitHITMode()
        SGobj = New EVNODOR_103
        For i As Short = 0 To 4
            AxesHit(i).AxisNumber = i
        Next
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
