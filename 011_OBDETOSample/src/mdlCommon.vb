' Holds the shared state for the whole program: protocol constants, connection settings for
' RS-232C and LAN, per-axis speed tables, and the communication and command objects. The Init
' routines fill in defaults. Save_Settings and Load_Settings keep the connection and timeout
' settings in the per-user registry under matching key names. GetIP asks the device for four
' fields with SGWrite/SGRead and joins them into a dotted address. LimitValue_HIT and
' LimitValue_SHOT turn raw status replies into short labels for display. Option Strict Off is
' relied on: Load_Settings assigns GetSetting strings straight to numeric and Boolean targets.
Option Strict Off
Option Explicit On
Module mdlCommon

    '******************************************************
    '   　定数定義
    '******************************************************
    '通信インターフェース
    Public Const IF_RS232C As Short = 1
    ''' <summary>
        ''' InterfaceType holds one of these codes. Load_Settings falls back to IF_RS232C when
    ''' nothing has been stored.
    ''' </summary>
    Public Const IF_LAN As Short = 3
    '命令の定数定義
    Public Const OPT_WILL As Byte = &HFB
    ''' <summary>
    ''' With OPT_WILL above, these bytes are the Telnet negotiation codes: WILL 251, WONT 252, DO
    ''' 253, DONT 254. OPT_COM is 255, the IAC prefix that introduces each of them.
    ''' </summary>
    Public Const OPT_WONT As Byte = &HFC
    Public Const OPT_DO As Byte = &HFD
    Public Const OPT_DONT As Byte = &HFE
    Public Const OPT_COM As Byte = &HFF
    '******************************************************
    '   　変数定義
    '******************************************************
    '   言語フラグ
    Public Language As Boolean      '   言語フラグ ( True:JAPANESE / False:ENGLISH )
    Public InterfaceType As Short
    Public Comm_Delimiter As String
    Public Comm_Timeout As Short

    Public LAN_RemoteHost As String
    Public LAN_RemotePort As Integer
    Public LAN_Delimiter As String '区切り文字
    Public LAN_TimeOut As Short '遅延时间
    Public LAN_Wait As Short '休止时间

    Public LAN_l_ip As String  '本体IP
    Public LAN_mask As String  'マスク
    Public LAN_gwip As String  'ゲートウェイ
    Public LAN_l_pt As String  'ポート
    ''' <summary>
    ''' Upper bound 7 gives eight slots, 0 to 7, and InitLANSetting resets all eight.
    ''' </summary>
    Public LAN_ip(7) As String '対向言語
    Public LAN_TelnetFlg As Boolean 'Telnet命令送信
    Public LAN_TelnetInfo_flg As Boolean
    Public LAN_ReceveInfo_flg As Boolean

    Public bytReceiveData() As Byte '---- LAN受信用バッファ ----
    Public bytSendData() As Byte '---- LAN送信用バッファ ----
    '   データの格納数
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
        Public Length3 As Integer     '   パターンの長さ
        Public Pitch3 As Integer    '   ピッチ
        Public Wait As Short '  ウェイト
    End Structure

    '各軸の速度値に関係する変数の定義
    Public Structure AXIS_SPEED
        ''' <summary>
        ''' VBFixedArray(3) does not allocate anything. All three arrays stay Nothing until
        ''' Initialize runs, and then each gets four elements, 0 to 3.
        ''' </summary>
        <VBFixedArray(3)> Public SlowS() As Integer  '   中速度
        <VBFixedArray(3)> Public FastS() As Integer  '   高速度
        <VBFixedArray(3)> Public RateS() As Integer  '   加減速度
        Public Sub Initialize()
            ReDim SlowS(3)
            ReDim FastS(3)
            ReDim RateS(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Each of these arrays has bound 3, so it has four entries, 0 to 3. InitCtlSetting fills
    ''' AxisSpeed and AxisDivide for every one of them.
    ''' </summary>
    Public AxisCpos(3) As Double         '   座標
    Public AxisSpeed(3) As AXIS_SPEED     '   速度パラメータ
    Public AxisDivide(3) As Short        '   方向速度での除算数
    Public ErrMsg As String         '   エラーメッセージ
    Public ErrTitle As String        '   エラーコード
    Public ResID As Short           '   ヘルプ
    Public MSCommObj As Object      '   MSComm
    Public MSMaker As Boolean       '   メーカー
    '   共用変数
    Public ChangeAxisFlg As Boolean '   軸変更フラグ
    Public BelmeZoMode As Boolean  '   外部モード切替が有効かどうか

    '合図信号状態確認用変数
    Public Axis_Flg As Integer
    Public StartLoad_Flg As Boolean

    Public HIT_Type As Integer = 0
    Public Mode_Ctl As Boolean = True

    '---- 通信フォームの要素関係 ----
    Public RSobj As SGRS232C = New SGRS232C()
    Public LANobj As SGLAN = New SGLAN()
    Public Cmd_SHOT As OBDETO203_SHOT = New OBDETO203_SHOT()
    Public Cmd_HIT As OBDETO203_HIT = New OBDETO203_HIT()

    Public Const MSHIT As Short = &HAB

    ''' <summary>
    ''' Both bounds are 2, so this is a 3 by 3 table. AxisEnable, Unittype and UnitStr each have
    ''' three entries, 0 to 2.
    ''' </summary>
    Public CurrentSpeed(2, 2) As Integer
    Public AxisEnable(2) As Boolean
    Public Unittype(2) As Integer
    Public UnitStr(2) As String
    ''' <summary>
    ''' Both start at 1, so any value scaled by them stays unchanged until something else sets them.
    ''' </summary>
    Public Coeff As Double = 1
    Public AmountPerPulse As Double = 1

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : Init232CSetting
    '機能 : RS232Cの設定データを初期化
    '引数 : nothing
    '戻り値 :  なし
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub Init232CSetting()
        ' Defaults are port 1, 38400 baud, 8 data bits, one stop bit, no parity and RTS
        ' handshaking. Load_Settings uses the same defaults, except its timeout fallback is 30
        ' where this sets 10.
        RSobj.CommPort = 1
        RSobj.TimeOut = 10
        '通信速度
        RSobj.Baudrate = 38400
        'データビット
        RSobj.DataBit = 8
        'ストップビット
        RSobj.StopBit = System.IO.Ports.StopBits.One
        'パリティーチェック
        RSobj.Parity = System.IO.Ports.Parity.None
        'ハンドシェーク
        RSobj.Handshaking = System.IO.Ports.Handshake.RequestToSend
        'High Speed Libraryの利用設定
        mdlControl.HighSpeedFlg = False
    End Sub


    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : InitLANSetting
    '機能 : LANの設定データを初期化
    '引数 : nothing
    '戻り値 :  なし
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitLANSetting()
        ' The remote host and the device's own IP start at the same address. LAN_RemotePort and
        ' LAN_l_pt both hold 9004, one as a number and one as text. Load_Settings writes its LAN
        ' values into LANobj, not into these variables.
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
    '機能 : 動作設定値の初期化
    '引数 : nothing
    '戻り値 :  なし
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitCtlSetting()
        ' Speed row 0 is the fastest: High 1,000,000 and Mid 100,000. Each row down is slower,
        ' ending at row 3 with 100,000 and 10,000. In every row Mid is one tenth of High, and the
        ' rate is always 200. SpeedNo = 0 selects row 0.
        AxesNo = 1
        ' Both timeouts are set to 60 here. Load_Settings falls back to 30 for CmdTimOut and 60
        ' for StpTimOut when nothing is stored.
        CmdTimOut = 60
        StpTimOut = 60
        For i As Short = 0 To 3
            ' Initialize has to run before the element writes below. Otherwise SlowS, FastS and
            ' RateS are Nothing and the first index throws.
            AxisSpeed(i).Initialize()
            AxisSpeed(i).SlowS(3) = 10000
            AxisSpeed(i).FastS(3) = 100000
            AxisSpeed(i).RateS(3) = 200
            AxisSpeed(i).SlowS(2) = 30000
            AxisSpeed(i).FastS(2) = 300000
            AxisSpeed(i).RateS(2) = 200
            AxisSpeed(i).SlowS(1) = 70000
            AxisSpeed(i).FastS(1) = 700000
            AxisSpeed(i).RateS(1) = 200
            AxisSpeed(i).SlowS(0) = 100000
            AxisSpeed(i).FastS(0) = 1000000
            AxisSpeed(i).RateS(0) = 200
            AxisDivide(i) = 20
        Next i
        SpeedNo = 0
        'IOLouderからのInput情報取得有無を設定
        IOInputFlg = False
    End Sub

    '信号の設定(SHOT)
    Public Sub InitSHOTMode()
        ' Any earlier DevCtl_SHOT instance is replaced by a fresh one bound to axis 0. InitHITMode
        ' does the same for DevCtl_HIT.
        DevCtl_SHOT = New IAxes
        DevCtl_SHOT.AxisNumber = 0
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : InitHITMode
    '機能 : HITノード用に設定
    '引数 : 無し
    '戻り値 :  なし
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub InitHITMode()
        DevCtl_HIT = New IAxesHIT
        DevCtl_HIT.AxisNumber = 0

    End Sub


    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : SelectText
    '機能 : 数値入力フィールドに入力された値をすべて選択
    '引数 : 選択するText
    '戻り値 :  なし
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub SelectText(ByRef Txt As System.Windows.Forms.TextBox)
        ' Selecting from 0 for the full text length highlights the whole entry. Focus is then
        ' given so the next keystroke replaces it.
        Txt.SelectionStart = 0
        Txt.SelectionLength = Len(Txt.Text)
        Txt.Focus()
    End Sub


    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : GetIP
    '機能 : IPアドレスを取得
    '引数 : IP
    '戻り値 :  成否
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function GetIP(ByRef MemIP As String) As Boolean

        '変数定義
        Dim control As String
        Dim returnstr As String
        Dim i As Integer
        Dim arrIP(3) As String

        control = ""
        returnstr = ""

        ' The result stays False on every early exit, and only the last step sets True.
        GetIP = False

        '機種ｾﾚｸﾄﾞｴﾗｰﾁｪｯｸ
        If Check_2Act() = False Then
            GetIP = False
            Exit Function
        End If

        For i = 0 To 3
            '命令の設定

            control = "?:I" & i + 1

            '命令の送信
            If Not SGWrite(control) Then Act_Flg = False : Exit Function
            ' There is a 300 ms pause before each read and another after it. Four rounds therefore
            ' take at least 2.4 seconds.
            Call System.Threading.Thread.Sleep(300)

            'データの読み込み
            If Not SGRead(returnstr, 0, True) Then Act_Flg = False : Exit Function
            ' Trailing CR and LF are removed, so a reply of "192" followed by CR LF is stored as
            ' "192".
            arrIP(i) = returnstr.TrimEnd(ControlChars.Cr, ControlChars.Lf)

            Call System.Threading.Thread.Sleep(300)
        Next i

        control = arrIP(0) & "." & arrIP(1) & "." & arrIP(2) & "." & arrIP(3)
        ' MemIP is only written once all four reads have run. When Check_2Act, a write or a read
        ' fails, the caller's value is left as it was.
        MemIP = control

        GetIP = True

        ' Act_Flg is cleared on the success path as well as on the failure paths.
        Act_Flg = False

    End Function

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '関数名 : LimitValue_HIT
    '機能 : リミット出力の数値を意味する言葉に変換
    '引数 :  数値
    '戻り値 :   意味する言葉
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function LimitValue_HIT(ByVal Data As String) As String
        Dim DataString As String

        DataString = ""
        ' An empty string is thrown on purpose so it falls into the Catch, which returns "----".
        ' Text that is not hex makes Convert.ToInt32 throw and gives "----" in the same way.
        Try
            If Data = "" Then
                Throw New System.Exception
            Else
                '16進数を10進数に変換
                Dim DataValue As Integer = Convert.ToInt32(Data, 16)

                'ビット検査
                If (DataValue And 1) = 1 Then '----
                    DataString = "----"
                ElseIf (DataValue And 2) = 2 Then 'Cmd err.
                    DataString = "Cmd err."
                ElseIf (DataValue And 4) = 4 Then 'Scale err.
                    DataString = "Scale err."
                ElseIf (DataValue And 8) = 8 Then 'Disconnection err.
                    DataString = "Disconnection err."
                ElseIf (DataValue And 16) = 16 Then 'Over flow err.
                    DataString = "Over flow err."
                ElseIf (DataValue And 32) = 32 Then 'Emergency stop
                    DataString = "Emergency stop"
                ElseIf (DataValue And 64) = 64 Then 'Hunthing err.
                    DataString = "Hunthing err."
                ElseIf (DataValue And 128) = 128 Then 'Limit err.
                    DataString = "Limit err."
                ElseIf (DataValue And 256) = 256 Then 'Counter over
                    DataString = "Counter over"
                ElseIf (DataValue And 512) = 512 Then 'Config err.
                    DataString = "Config err."
                ElseIf (DataValue And 1024) = 1024 Then '24V over(W1)
                    DataString = "24V over(W1)"
                ElseIf (DataValue And 2048) = 2048 Then '24V over(W2)
                    DataString = "24V over(W2)"
                ElseIf (DataValue And 4096) = 4096 Then 'System err.
                    DataString = "System err."
                ElseIf (DataValue And 8192) = 8192 Then 'Over heat(W3)
                    DataString = "Over heat(W3)"
                ElseIf (DataValue And 16384) = 16384 Then 'Over heat(S10)
                    DataString = "Over heat(S10)"
                ElseIf (DataValue And 32768) = 32768 Then 'Inposition(R)
                    DataString = "Inposition(R)"
                ElseIf (DataValue And 65536) = 65536 Then 'Inposition(B)
                    DataString = "Inposition(B)"
                ElseIf (DataValue And 131072) = 131072 Then 'Logical Origin
                    DataString = "Logical Origin"
                ElseIf (DataValue And 262144) = 262144 Then 'Origin
                    DataString = "Origin"
                ElseIf (DataValue And 524288) = 524288 Then 'CW
                    DataString = "CW"
                ElseIf (DataValue And 1048576) = 1048576 Then 'CCW
                    DataString = "CCW"
                ElseIf (DataValue And 2097152) = 2097152 Then 'CW soft
                    DataString = "CW soft"
                ElseIf (DataValue And 4194304) = 4194304 Then 'CCW soft
                    DataString = "CCW soft"
                ElseIf (DataValue And 8388608) = 8388608 Then 'NEAR
                    DataString = "NEAR"
                ElseIf (DataValue And 16777216) = 16777216 Then 'ORG
                    DataString = "ORG"
                Else
                    ' This case covers zero, and values whose only set bits are above 16777216.
                    DataString = "Error"
                End If
            End If
        Catch ex As Exception
            Return "----"
        End Try
        Return DataString
    End Function

    Public Function LimitValue_SHOT(ByVal Data As String) As String
        LimitValue_SHOT = ""

        Try

            ' The comparisons are exact, so lowercase letters do not match. An empty string, or
            ' any letter not listed, gives "LS".
            If Data = "C" Then
                LimitValue_SHOT = "CW"
            ElseIf Data = "W" Then
                LimitValue_SHOT = "CCW"
            ElseIf Data = "E" Then
                LimitValue_SHOT = "ER"
            ElseIf Data = "K" OrElse Data = "D" Then
                LimitValue_SHOT = "--"
            Else
                LimitValue_SHOT = "LS"
            End If

        Catch ex As Exception
            Return "????"

        End Try
    End Function

    ''' <summary>
    ''' Values are read from RSobj and LANobj, not from the LAN_ globals. If a write throws, the
    ''' function returns False, and keys written before the failure stay saved.
    ''' </summary>
    Public Function Save_Settings() As Boolean

        Try
            ' SaveSetting writes strings under the current user's VB and VBA Program Settings
            ' registry key, at BelmeZo\IniData. Load_Settings reads the same key names, so
            ' renaming a key here means renaming it there as well.
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_Port", RSobj.CommPort)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_Baudrate", RSobj.Baudrate)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_DataBit", RSobj.DataBit)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_StopBit", RSobj.StopBit)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_Parity", RSobj.Parity)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_Handshaking", RSobj.Handshaking)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_Delimiter", RSobj.Delimiter)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Comm_Timeout", RSobj.TimeOut)

            SaveSetting("BelmeZo", "IniData", "OBDETO_Lan_Host", LANobj.Host)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Lan_Port", LANobj.PortNum)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Lan_Delimiter", LANobj.Delimiter)
            SaveSetting("BelmeZo", "IniData", "OBDETO_Lan_Timeout", LANobj.TimeOut)

            SaveSetting("BelmeZo", "IniData", "OBDETO_CmdTimOut", CmdTimOut)
            SaveSetting("BelmeZo", "IniData", "OBDETO_StpTimOut", StpTimOut)
            SaveSetting("BelmeZo", "IniData", "OBDETO_InterfaceType", InterfaceType)
            ' The Boolean is stored as the text "True" or "False". Load_Settings turns it back
            ' into a Boolean through implicit conversion.
            SaveSetting("BelmeZo", "IniData", "OBDETO_Mode_Ctl", Mode_Ctl)
            SaveSetting("BelmeZo", "IniData", "OBDETO_UnitStr1", UnitStr(0))
            SaveSetting("BelmeZo", "IniData", "OBDETO_UnitStr2", UnitStr(1))
            SaveSetting("BelmeZo", "IniData", "OBDETO_UnitStr3", UnitStr(2))
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Each key has a fallback that is used when the key is absent. Stored strings are converted
    ''' implicitly to the target types. If a stored value cannot convert, the remaining keys are
    ''' skipped and the function returns False, keeping the values already assigned.
    ''' </summary>
    Public Function Load_Settings() As Boolean
        Try

            RSobj.CommPort = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_Port", "1")
            RSobj.Baudrate = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_Baudrate", "38400")
            RSobj.DataBit = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_DataBit", "8")
            RSobj.StopBit = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_StopBit", "1")
            ' Parity.None is 0 and Handshake.RequestToSend is 2, so the fallbacks are "0" and "2".
            ' These match the defaults in Init232CSetting.
            RSobj.Parity = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_Parity", CStr(CInt(IO.Ports.Parity.None)))
            RSobj.Handshaking = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_Handshaking", CStr(CInt(IO.Ports.Handshake.RequestToSend)))
            RSobj.Delimiter = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_Delimiter", vbCrLf)
            ' Mono's settings store gives a saved CR/LF back as an empty string.
            If RSobj.Delimiter = "" Then RSobj.Delimiter = vbCrLf
            ' The fallback here is 30, while Init232CSetting sets 10.
            RSobj.TimeOut = GetSetting("BelmeZo", "IniData", "OBDETO_Comm_Timeout", CStr(30))

            LANobj.Host = GetSetting("BelmeZo", "IniData", "OBDETO_Lan_Host", "192.168.0.1")
            LANobj.PortNum = GetSetting("BelmeZo", "IniData", "OBDETO_Lan_Port", "9004")
            LANobj.Delimiter = GetSetting("BelmeZo", "IniData", "OBDETO_Lan_Delimiter", vbCrLf)
            If LANobj.Delimiter = "" Then LANobj.Delimiter = vbCrLf
            LANobj.TimeOut = GetSetting("BelmeZo", "IniData", "OBDETO_Lan_Timeout", CStr(20))

            CmdTimOut = GetSetting("BelmeZo", "IniData", "OBDETO_CmdTimOut", CStr(30))
            StpTimOut = GetSetting("BelmeZo", "IniData", "OBDETO_StpTimOut", CStr(60))
            ' CInt parses the stored text, and the Integer is then narrowed into the Short
            ' InterfaceType.
            InterfaceType = CInt(GetSetting("BelmeZo", "IniData", "OBDETO_InterfaceType", CStr(IF_RS232C))) 'RS232CとLANをControlから選択する。
            ' The fallback is CStr(True), the text "True". It converts back into the Boolean
            ' Mode_Ctl.
            Mode_Ctl = GetSetting("BelmeZo", "IniData", "OBDETO_Mode_Ctl", CStr(True)) 'RS232CとLANをControlから選択する。
            UnitStr(0) = GetSetting("BelmeZo", "IniData", "OBDETO_UnitStr1", "") 'for frmVarConstの値を引き継ぐ
            UnitStr(1) = GetSetting("BelmeZo", "IniData", "OBDETO_UnitStr2", "") 'for frmVarConstの値を引き継ぐ
            UnitStr(2) = GetSetting("BelmeZo", "IniData", "OBDETO_UnitStr3", "") 'for frmVarConstの値を引き継ぐ

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

End Module
