' Holds the program-wide state shared by the controller code: the interface choice, RS-232C and
' LAN parameters, per-axis speed tables, unit settings, the active control mode, and one command
' object and one controller object per mode. The Init routines fill in defaults for the serial
' port, the LAN fields and the speed tables, and create a fresh controller for each mode.
' Load_Settings overwrites the serial, LAN, timeout, interface, mode and unit values from the
' per-user settings store, and Save_Settings writes the same keys back. GetIP asks the device for
' its address over the serial link, and the LimitValue functions turn each mode's status reply
' into display text.
Imports System.IO.Ports
Module mdlCommon
    ' 通信フラグ
    Public Const IF_RS232C As Short = 1
    ''' <summary>
    ''' InterfaceType holds one of these two values; Load_Settings defaults it to 1, the RS-232C
    ''' value.
    ''' </summary>
    Public Const IF_LAN As Short = 3

    ''' <summary>
    ''' These five bytes match the Telnet negotiation codes, where IAC (255) is followed by WILL,
    ''' WONT, DO or DONT.
    ''' </summary>
    Public Const OPT_WILL As Byte = &HFB
    Public Const OPT_WONT As Byte = &HFC
    Public Const OPT_DO As Byte = &HFD
    Public Const OPT_DONT As Byte = &HFE
    Public Const OPT_COM As Byte = &HFF

    ''' <summary>
    ''' The three arrays stay Nothing until Initialize runs, so any index before that call fails;
    ''' Initialize sizes each array to four entries (0 to 3), one per speed row.
    ''' </summary>
    Public Structure AXIS_SPEED
        <VBFixedArray(3)> Dim SlowS() As Integer
        <VBFixedArray(3)> Dim FastS() As Integer
        <VBFixedArray(3)> Dim RateS() As Integer
        Public Sub Initialize()
            ReDim SlowS(0 To 3)
            ReDim FastS(0 To 3)
            ReDim RateS(0 To 3)
        End Sub
    End Structure

    ''' <summary>
    ''' The members number 0 to 3 in order (SHOT, HIT, ESP, GCODE); MODE_ENSO100 and MODE_SHOT_FC
    ''' are only other names for 0, so a stored or compared value cannot tell them apart from
    ''' MODE_SHOT.
    ''' </summary>
    Enum ModeType
        MODE_SHOT
        MODE_HIT
        MODE_ESP
        MODE_GCODE
        MODE_ENSO100 = MODE_SHOT
        MODE_SHOT_FC = MODE_SHOT
    End Enum

    Public Structure PRG_PRM
        Dim Length1 As Integer                                               ' 1ｽﾃｯﾌﾟ距離(長さ)
        Dim Pitch1 As Integer                                                ' 1ｽﾃｯﾌﾟ距離(ﾋﾟｯﾁ)
        Dim Length2 As Integer                                               ' 2ｽﾃｯﾌﾟ距離(長さ)
        Dim Pitch2 As Integer                                                ' 2ｽﾃｯﾌﾟ距離(ﾋﾟｯﾁ)
        Dim Length3 As Integer                                               ' 3ｽﾃｯﾌﾟ距離(長さ)
        Dim Pitch3 As Integer                                                ' 3ｽﾃｯﾌﾟ距離(ﾋﾟｯﾁ)
        Dim Wait As Short                                                    ' 最後のｽﾃｯﾌ゚回数 (1〜99)
    End Structure

    Public Language As Boolean          '0:日本語,1:英語
    Public InterfaceType As Short                '通信種類
    Public Comm_Delimiter As String         '区切り文字(RECOVED DATA）
    Public Comm_Timeout As Short            'Timeout time

    Public LAN_RemoteHost As String         'リモートIPアドレス
    Public LAN_RemotePort As Integer        'ポート番号
    Public LAN_Delimiter As String   '通信用区切り文字
    Public LAN_TimeOut As Short       'タイムアウト用遅延時間
    Public LAN_Wait As Short       't(msec)ウェイト

    Public LAN_l_ip As String         'IPアドレス
    Public LAN_mask As String         'マスク
    Public LAN_gwip As String         'ゲートウェイアドレス
    Public LAN_l_pt As String         'ポート番号
    Public LAN_ip(0 To 7) As String     'ローカルIPアドレス

    Public LAN_TelnetFlg As Boolean

    Public LAN_TelnetInfo_flg As Boolean
    Public LAN_ReceveInfo_flg As Boolean

    Public bytReceiveData() As Byte
    Public bytSendData() As Byte
    Public LAN_bytesTotal As Integer

    Public std_IsTestable As Boolean

    Public AxesNo As Short                  '軸の数
    ''' <summary>
    ''' Speed tables and divide counts have four entries, indexes 0 to 3; InitCtlSetting fills all
    ''' four identically.
    ''' </summary>
    Public AxisSpeed(0 To 3) As AXIS_SPEED                '各軸速度データ
    Public AxisDivide(0 To 3) As Short                   ' 分割数
    Public SpeedNo As Short                                        ' 速度データ
    Public IOInputFlg As Boolean                        ' I/O入力ﾓｰﾄﾞ
    ''' <summary>
    ''' Both link objects are created once when the module loads; Init232CSetting, Save_Settings and
    ''' Load_Settings work on their properties rather than replacing them.
    ''' </summary>
    Public RSobj As New SGRS232C                             'RS232Cオブジェクト
    Public LANobj As New SGLAN                             'LANオブジェクト

    Public Cmd_SHOT As New OBDETO203_M2_SHOT                       '型（SHOT Mode）
    Public Cmd_HIT As New OBDETO203_M2_HIT                         '型（HIT Mode）
    Public Cmd_ESP As New OBDETO203_M2_ESP
    Public Cmd_GCODE As New OBDETO203_M2_GCODE

    Public PrgPrm As PRG_PRM                                    ' 自動ﾌﾟﾛｸﾞﾗﾑ入力データ
    Public frmCreatePrgFlg As Short                             ' 自動ﾌﾟﾛｸﾞﾗﾑ入力フラグ
    Public ErrMsg As String                 'エラーメッセージ
    Public ErrTitle As String               'エラーメッセージタイトル
    Public ResID As Short                       'WINAPI
    Public MSCommObj As Object
    Public MSMaker As Boolean
    Public ChangeAxisFlg As Boolean             '軸変更フラグ

    Public Const MSHIT As Short = &HAB
    Public Axis_Flg As Integer
    Public BelmeZoMode As Boolean
    Public StartLoad_Flg As Boolean
    Public HIT_Type As Integer = 0
    ''' <summary>
    ''' The current-speed grid, AxisEnable, the unit arrays and the unit text have three entries (0
    ''' to 2), while AxisSpeed, AxisDivide and AxisCpos have four.
    ''' </summary>
    Public CurrentSpeed(0 To 2, 0 To 2) As Double
    Public AxisEnable(2) As Boolean

    ''' <summary>
    ''' Load_Settings replaces this with the stored number, defaulting to "0", which is MODE_SHOT.
    ''' </summary>
    Public Mode_Ctl As ModeType = ModeType.MODE_SHOT
    Public Unittype(0 To 2) As Integer '0:pulse, 1:mm(inch), 2:rpm, 3:deg/s
    Public UnitStr(0 To 2) As String
    ''' <summary>
    ''' ESP and GCODE modes keep their own unit choices, saved and loaded under separate keys from
    ''' Unittype.
    ''' </summary>
    Public UnitType_ESP_Mode(0 To 2) As Integer
    Public UnitType_GC_Mode(0 To 2) As Integer
    Public Coeff As Double = 1
    Public AmountPerPulse As Double = 1

    Public AxisCpos(0 To 3) As Double   '現在位置

#Region "初期処理"
    ''' <summary>
    ''' RS232Cの初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Init232CSetting()
        ' Sets 8 data bits, one stop bit, no parity and RTS/CTS handshaking; the timeout set here
        ' is 10, while Load_Settings falls back to 30 when no value is stored.
        mdlCommon.RSobj.CommPort = 1                                    ' COM1
        mdlCommon.RSobj.TimeOut = 10
        mdlCommon.RSobj.Baudrate = 38400
        mdlCommon.RSobj.DataBit = 8
        mdlCommon.RSobj.StopBit = System.IO.Ports.StopBits.One
        mdlCommon.RSobj.Parity = System.IO.Ports.Parity.None
        mdlCommon.RSobj.Handshaking = IO.Ports.Handshake.RequestToSend
        ' Clears mdlControl.HighSpeedFlg, so each call to this setup also resets that flag.
        mdlControl.HighSpeedFlg = False

    End Sub

    ''' <summary>
    ''' LANの初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitLANSetting()
        ' Writes only the module's LAN_ fields; the LANobj properties used by Save_Settings and
        ' Load_Settings are left as they are.
        LAN_RemoteHost = "192.168.0.1"      'ローカルIP
        LAN_RemotePort = 9004               'ポート番号
        LAN_Delimiter = vbCrLf              '区切り文字
        LAN_TimeOut = 20                    'TimeOut時間（sec）
        LAN_l_ip = "192.168.0.1"         'ローカルIP
        LAN_mask = "255.255.255.0"
        LAN_gwip = "0.0.0.0"
        LAN_l_pt = "9004"                   'ポート番号

        ' All eight entries are reset to the all-zero address.
        For i As Short = 0 To 7
            LAN_ip(i) = "0.0.0.0"         'ローカルIP
        Next

        LAN_TelnetFlg = False

    End Sub

    ''' <summary>
    ''' コントローラー制御の初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitCtlSetting()
        ' Both timeouts become 60 here, while Load_Settings falls back to 30 for CmdTimOut and 60
        ' for StpTimOut when nothing is stored.
        AxesNo = 1                      '軸の数
        CmdTimOut = 60
        StpTimOut = 60
        ' Row 0 holds the largest values and row 3 the smallest; in every row the fast value is
        ' ten times the slow one (for example 10000 and 100000 in row 3), and the rate is 200
        ' throughout.
        For i As Short = 0 To 3
            ' Initialize must come first, because the arrays are Nothing until it sizes them.
            AxisSpeed(i).Initialize()
            AxisSpeed(i).SlowS(3) = 10000       ' 速度
            AxisSpeed(i).FastS(3) = 100000      ' 速度
            AxisSpeed(i).RateS(3) = 200         ' 加速度
            AxisSpeed(i).SlowS(2) = 30000       ' 速度
            AxisSpeed(i).FastS(2) = 300000      ' 速度
            AxisSpeed(i).RateS(2) = 200         ' 加速度
            AxisSpeed(i).SlowS(1) = 70000       ' 速度
            AxisSpeed(i).FastS(1) = 700000      ' 速度
            AxisSpeed(i).RateS(1) = 200         ' 加速度
            AxisSpeed(i).SlowS(0) = 100000       ' 速度
            AxisSpeed(i).FastS(0) = 1000000      ' 速度
            AxisSpeed(i).RateS(0) = 200         ' 加速度
            AxisDivide(i) = 20                    ' 分割数
        Next i
        ' SpeedNo starts at 0, the row with the largest slow and fast values.
        mdlCommon.SpeedNo = 0                             ' 速度データ
        mdlCommon.IOInputFlg = False                       ' I/O入力ﾓｰﾄﾞ
    End Sub

    Public Sub InitSHOTMode()
        ' Each InitXMode routine replaces its mode's controller in mdlControl with a new object
        ' with no axis selected, dropping whatever object was there before.
        mdlControl.DevCtl_SHOT = New IAxes
        mdlControl.DevCtl_SHOT.AxisNumber = IAxes.IAxisNumber.AxisNone
    End Sub

    Public Sub InitHITMode()
        mdlControl.DevCtl_HIT = New IAxesHIT
        mdlControl.DevCtl_HIT.AxisNumber = 0
    End Sub

    Public Sub InitESPMode()
        mdlControl.DevCtl_ESP = New IAxesESP
        mdlControl.DevCtl_ESP.AxisNumber = 0
    End Sub
    Public Sub InitGCODEMode()
        mdlControl.DevCtl_GCode = New IAxesGCODE
        mdlControl.DevCtl_GCode.AxisNumber = 0
    End Sub

#End Region


#Region "文字列の選択"
    ''' <summary>
    ''' Selects the whole text, then focuses the box; with empty text the selection length is 0.
    ''' </summary>
    Public Sub SelectText(ByRef Txt As TextBox)
        Txt.SelectionStart = 0
        Txt.SelectionLength = Len(Txt.Text)
        Txt.Focus()
    End Sub

#End Region

#Region "IP取得"
    Public Function GetIP(ByRef MemIP As String) As Boolean
        Dim strMsg As String = ""
        Dim strTmp As String = ""

        ' If Check_2Act refuses, the function returns False before anything is sent.
        If Not Check_2Act() Then
            GetIP = False
            Exit Function
        End If
        Dim strIP(0 To 3) As String

        For i As Integer = 0 To 3
            ' Sends "?:I1" to "?:I4" in turn, one query per address part, each followed by one
            ' reply read.
            strMsg = "?:I" & (i + 1)
            If Not mdlRS232C.SGWrite(strMsg) Then Act_Flg = False : Return False
            ' Each pass waits 300 ms after the write and again after the read, so a full read
            ' takes at least 2.4 seconds.
            System.Threading.Thread.Sleep(300)
            If Not mdlRS232C.SGRead(strTmp, 0, True) Then Act_Flg = False : Return False
            ' Strips trailing CR and LF from the reply, so "192" followed by CR LF becomes "192"
            ' before the parts are joined.
            strIP(i) = strTmp.TrimEnd(vbCr, vbLf)
            System.Threading.Thread.Sleep(300)
        Next

        strMsg = strIP(0) & "." & strIP(1) & "." & strIP(2) & "." & strIP(3)
        MemIP = strMsg
        GetIP = True
        ' Act_Flg is cleared on every path that took it; the refused early exit leaves it as it
        ' was. A failed write or read returns False.
        Act_Flg = False
    End Function
#End Region

#Region "HIT Mode Error message"
    ''' <summary>
    ''' Parses the reply as hexadecimal and appends one label per set bit from 1 to 24, each
    ''' followed by a space; bits above 24 are ignored.
    ''' </summary>
    Public Function LimitValue_HIT(ByVal Data As String) As String
        Dim LIM1 As String = ""
        Try
            ' Empty input is sent to the Catch block, so it returns "----", the same as any text
            ' that is not valid hexadecimal.
            If Data = "" Then Throw New Exception
            Dim tmp As Integer = Convert.ToInt32(Data, 16)

            ' Example: "A0" is 160, which sets bits 5 and 7, giving "Emergency stop Limit err. ".
            If (tmp And &H2) = &H2 Then LIM1 &= "Cmd err. "                 'b1
            If (tmp And &H4) = &H4 Then LIM1 &= "Scale err. "               'b2
            If (tmp And &H8) = &H8 Then LIM1 &= "Disconnection err. "       'b3
            If (tmp And &H10) = &H10 Then LIM1 &= "Over flow err. "         'b4
            If (tmp And &H20) = &H20 Then LIM1 &= "Emergency stop "         'b5
            If (tmp And &H40) = &H40 Then LIM1 &= "Hunthing err. "          'b6
            If (tmp And &H80) = &H80 Then LIM1 &= "Limit err. "             'b7
            If (tmp And &H100) = &H100 Then LIM1 &= "Counter over "         'b8
            If (tmp And &H200) = &H200 Then LIM1 &= "Config err. "          'b9
            If (tmp And &H400) = &H400 Then LIM1 &= "24V over(W1) "         'b10
            If (tmp And &H800) = &H800 Then LIM1 &= "24V over(W2) "         'b11
            If (tmp And &H1000) = &H1000 Then LIM1 &= "System err. "        'b12
            If (tmp And &H2000) = &H2000 Then LIM1 &= "Over heat(W3) "      'b13
            If (tmp And &H4000) = &H4000 Then LIM1 &= "Over heat(S10) "     'b14
            If (tmp And &H8000) = &H8000 Then LIM1 &= "Inposition(R) "      'b15
            If (tmp And &H10000) = &H10000 Then LIM1 &= "Inposition(B) "    'b16
            If (tmp And &H20000) = &H20000 Then LIM1 &= "Logical Origin "   'b17
            If (tmp And &H40000) = &H40000 Then LIM1 &= "Origin "           'b18
            If (tmp And &H80000) = &H80000 Then LIM1 &= "CW "               'b19
            If (tmp And &H100000) = &H100000 Then LIM1 &= "CCW "            'b20
            If (tmp And &H200000) = &H200000 Then LIM1 &= "CW soft "        'b21
            If (tmp And &H400000) = &H400000 Then LIM1 &= "CCW soft "       'b22
            If (tmp And &H800000) = &H800000 Then LIM1 &= "NEAR "           'b23
            If (tmp And &H1000000) = &H1000000 Then LIM1 &= "ORG "          'b24

            ' Bit 0 counts only when no other listed bit is set: "1" gives "---- ", while "3"
            ' gives just "Cmd err. ".
            If (tmp And &H1) = &H1 And LIM1.Length = 0 Then LIM1 = "---- "
            ' A value with no listed bit, such as "0", gives "Error".
            If LIM1.Length = 0 Then LIM1 = "Error"
        Catch ex As Exception
            Return "----"
        End Try

        Return LIM1
    End Function
#End Region
#Region "SHOT Mode Error Message "
    ''' <summary>
    ''' Maps a one-letter code: C gives CW, W gives CCW, E gives ER, K or D gives "--", and anything
    ''' else, including an empty string, gives LS.
    ''' </summary>
    Public Function LimitValue_SHOT(ByVal Data As String) As String
        Dim LIM1 As String

        Try
            If Data = "C" Then
                LIM1 = "CW"
            ElseIf Data = "W" Then
                LIM1 = "CCW"
            ElseIf Data = "E" Then
                LIM1 = "ER"
            ElseIf Data = "K" Or Data = "D" Then
                LIM1 = "--"
            Else
                LIM1 = "LS"
            End If
        Catch ex As Exception
            Return "????"
        End Try


        Return LIM1
    End Function
#End Region
#Region "ESP Mode Error message"
    ''' <summary>
    ''' Packs the characters into an Integer with the first character in the lowest byte, so the
    ''' flags tested here are bits 0, 2, 3 and 4 of the second character.
    ''' </summary>
    Public Function LimitValue_ESP(ByVal Data As String) As String
        Dim LIM1 As String = ""
        Dim tmp As Integer = 0

        Try
            If Data = "" Then Throw New Exception
            ' Characters are read from last to first, and each earlier one shifts the total left
            ' by 8 bits; only the first four characters remain in the 32-bit value.
            For i As Integer = 0 To Data.Length - 1
                tmp <<= 8
                Dim c As Char = Data(Data.Length - 1 - i)
                tmp += Asc(c)
            Next

            ' Example: "04" gives &H3430; bits 10 and 12 are set, so the result is "CWORG", with
            ' labels joined without spaces, unlike the HIT and GCODE texts.
            If (tmp And 256) <> 0 Then LIM1 = LIM1 & "Hunthing err." 'b9

            If (tmp And 1024) <> 0 Then LIM1 = LIM1 & "CW"   'b11
            If (tmp And 2048) <> 0 Then LIM1 = LIM1 & "CCW" 'b12
            If (tmp And 4096) = &H1000 Then LIM1 = LIM1 & "ORG" 'b13
            ' No tested bit set gives "----", the same text as empty input.
            If LIM1.Length = 0 Then LIM1 = "----"
        Catch ex As Exception
            Return "----"
        End Try

        Return LIM1
    End Function
#End Region


#Region "GCODE Mode Error message"
    ''' <summary>
    ''' Uses the same bit table and the same fallbacks as LimitValue_HIT, so "A0" again gives
    ''' "Emergency stop Limit err. "; a change to one table needs the same change in the other to
    ''' keep both modes alike.
    ''' </summary>
    Public Function LimitValue_GCODE(ByVal Data As String) As String
        Dim LIM1 As String = ""
        Try
            If Data = "" Then Throw New Exception
            Dim tmp As Integer = Convert.ToInt32(Data, 16)

            If (tmp And &H2) = &H2 Then LIM1 &= "Cmd err. "                 'b1
            If (tmp And &H4) = &H4 Then LIM1 &= "Scale err. "               'b2
            If (tmp And &H8) = &H8 Then LIM1 &= "Disconnection err. "       'b3
            If (tmp And &H10) = &H10 Then LIM1 &= "Over flow err. "         'b4
            If (tmp And &H20) = &H20 Then LIM1 &= "Emergency stop "         'b5
            If (tmp And &H40) = &H40 Then LIM1 &= "Hunthing err. "          'b6
            If (tmp And &H80) = &H80 Then LIM1 &= "Limit err. "             'b7
            If (tmp And &H100) = &H100 Then LIM1 &= "Counter over "         'b8
            If (tmp And &H200) = &H200 Then LIM1 &= "Config err. "          'b9
            If (tmp And &H400) = &H400 Then LIM1 &= "24V over(W1) "         'b10
            If (tmp And &H800) = &H800 Then LIM1 &= "24V over(W2) "         'b11
            If (tmp And &H1000) = &H1000 Then LIM1 &= "System err. "        'b12
            If (tmp And &H2000) = &H2000 Then LIM1 &= "Over heat(W3) "      'b13
            If (tmp And &H4000) = &H4000 Then LIM1 &= "Over heat(S10) "     'b14
            If (tmp And &H8000) = &H8000 Then LIM1 &= "Inposition(R) "      'b15
            If (tmp And &H10000) = &H10000 Then LIM1 &= "Inposition(B) "    'b16
            If (tmp And &H20000) = &H20000 Then LIM1 &= "Logical Origin "   'b17
            If (tmp And &H40000) = &H40000 Then LIM1 &= "Origin "           'b18
            If (tmp And &H80000) = &H80000 Then LIM1 &= "CW "               'b19
            If (tmp And &H100000) = &H100000 Then LIM1 &= "CCW "            'b20
            If (tmp And &H200000) = &H200000 Then LIM1 &= "CW soft "        'b21
            If (tmp And &H400000) = &H400000 Then LIM1 &= "CCW soft "       'b22
            If (tmp And &H800000) = &H800000 Then LIM1 &= "NEAR "           'b23
            If (tmp And &H1000000) = &H1000000 Then LIM1 &= "ORG "          'b24

            If (tmp And &H1) = &H1 And LIM1.Length = 0 Then LIM1 = "---- "
            If LIM1.Length = 0 Then LIM1 = "Error"
        Catch ex As Exception
            Return "----"
        End Try

        Return LIM1
    End Function
#End Region

#Region "Save / Load"

    ''' <summary>
    ''' Writes each value as text under one application section, with enums stored as their numbers;
    ''' if one write throws, the later keys are not written and the function returns False.
    ''' </summary>
    Public Function Save_Settings() As Boolean
        Try
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Port", RSobj.CommPort)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Baudrate", RSobj.Baudrate)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_DataBit", RSobj.DataBit)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_StopBit", RSobj.StopBit)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Parity", RSobj.Parity)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Handshaking", RSobj.Handshaking)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Delimiter", RSobj.Delimiter)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Timeout", RSobj.TimeOut)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Host", LANobj.Host)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Port", LANobj.PortNum)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Delimiter", LANobj.Delimiter)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Timeout", LANobj.TimeOut)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_CmdTimOut", CmdTimOut)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_StpTimOut", StpTimOut)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_InterfaceType", InterfaceType)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_Mode_Ctl", Mode_Ctl)
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitStr1", UnitStr(0))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitStr2", UnitStr(1))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitStr3", UnitStr(2))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType1", Unittype(0))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType2", Unittype(1))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType3", Unittype(2))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_ESP_Mode1", UnitType_ESP_Mode(0))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_ESP_Mode2", UnitType_ESP_Mode(1))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_ESP_Mode3", UnitType_ESP_Mode(2))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_GC_Mode1", UnitType_GC_Mode(0))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_GC_Mode2", UnitType_GC_Mode(1))
            SaveSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_GC_Mode3", UnitType_GC_Mode(2))

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Values are assigned in order through implicit conversion from text; a stored value that
    ''' fails to convert throws, returns False, and leaves the fields read before it already
    ''' changed.
    ''' </summary>
    Public Function Load_Settings() As Boolean
        Try
            ' Settings live in the current user's VB program-settings registry area under
            ' "BelmeZo\IniData". A default is used only when the key is missing.
            RSobj.CommPort = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Port", "1")
            RSobj.Baudrate = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Baudrate", "38400")
            RSobj.DataBit = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_DataBit", "8")
            RSobj.StopBit = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_StopBit", "1")
            ' The defaults are enum numbers turned into text, matching the numeric form
            ' Save_Settings stores for these enums.
            RSobj.Parity = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Parity", CStr(CInt(IO.Ports.Parity.None)))
            RSobj.Handshaking = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Handshaking", CStr(CInt(IO.Ports.Handshake.RequestToSend)))
            RSobj.Delimiter = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Delimiter", vbCrLf)
            ' Mono's settings store gives a saved CR/LF back as an empty string.
            If RSobj.Delimiter = "" Then RSobj.Delimiter = vbCrLf
            ' A missing serial timeout defaults to 30, not the 10 set by Init232CSetting.
            RSobj.TimeOut = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Comm_Timeout", 30)
            LANobj.Host = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Host", "192.168.0.1")
            LANobj.PortNum = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Port", "9004")
            LANobj.Delimiter = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Delimiter", vbCrLf)
            ' The same empty-delimiter fallback is applied to the LAN delimiter.
            If LANobj.Delimiter = "" Then LANobj.Delimiter = vbCrLf
            LANobj.TimeOut = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Lan_Timeout", "20")
            CmdTimOut = GetSetting("BelmeZo", "IniData", "OBDETO_M2_CmdTimOut", 30)
            StpTimOut = GetSetting("BelmeZo", "IniData", "OBDETO_M2_StpTimOut", 60)
            ' Only the two values defined at the top are expected here; the stored text is
            ' converted without a range check.
            InterfaceType = CInt(GetSetting("BelmeZo", "IniData", "OBDETO_M2_InterfaceType", "1"))
            ' The stored number is assigned to the enum directly, so 0 reads back as MODE_SHOT
            ' even if an alias of it was saved.
            Mode_Ctl = GetSetting("BelmeZo", "IniData", "OBDETO_M2_Mode_Ctl", "0")
            UnitStr(0) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitStr1", "P")
            ' An empty unit string would leave nothing to display, so each of the three falls back
            ' to "P".
            If UnitStr(0) = "" Then UnitStr(0) = "P"
            UnitStr(1) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitStr2", "P")
            If UnitStr(1) = "" Then UnitStr(1) = "P"
            UnitStr(2) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitStr3", "P")
            If UnitStr(2) = "" Then UnitStr(2) = "P"
            Unittype(0) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType1", "0")
            Unittype(1) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType2", "0")
            Unittype(2) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType3", "0")
            UnitType_ESP_Mode(0) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_ESP_Mode1", "0")
            UnitType_ESP_Mode(1) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_ESP_Mode2", "0")
            UnitType_ESP_Mode(2) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_ESP_Mode3", "0")
            UnitType_GC_Mode(0) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_GC_Mode1", "0")
            UnitType_GC_Mode(1) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_GC_Mode2", "0")
            UnitType_GC_Mode(2) = GetSetting("BelmeZo", "IniData", "OBDETO_M2_UnitType_GC_Mode3", "0")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

#End Region

End Module
