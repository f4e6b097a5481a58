''' <summary>
''' Drives a networked device's text menu to test that it can be reached, read its current settings,
''' and change its IP address, gateway, mask and port number. Each operation creates its own
''' SGLANClass and opens it on port 9999. It then alternates fixed sleeps with SGIORead and
''' SGIOWrite calls in a set order, and closes the channel at the end. Any failed read or write
''' jumps to a CHK_Error label, which closes the channel and reports failure. The string wrappers
''' Set_IP and Set_Port check and convert their input before passing it to Chg_NetInfo and
''' Chg_PortNumber, while module state is shared through LAN_MAIN_IP (the host Chg_NetInfo connects
''' to) and LAN_Select (which Chk_Connect updates).
''' </summary>
Module NewLANModule

    ''' <summary>
    ''' Chg_NetInfo uses this as its host, and so does Set_IP through it. It must hold the device's
    ''' current address before those are called, because their own address arguments are the new
    ''' values to send, not the connection target.
    ''' </summary>
    Public LAN_MAIN_IP As String    '  '選択されたLAN機器のIP
    ''' <summary>
    ''' In this module only Chk_Connect writes it: 1 after a successful open and 2 after a failed
    ''' one.
    ''' </summary>
    Public LAN_Select As Integer = 0 '  選択されたUSB機器の数 0:未選択  1:選択済 2:LAN選択済み


    ''' <summary>
    ''' Returns Chk_Connect's result unchanged, so calling it also updates LAN_Select.
    ''' </summary>
    Public Function Test_Connect(ByVal IPaddr As String) As Boolean
        Dim Ret As Boolean
        '   概要    接続テストをする
        Dim tmpStr As String = Nothing
        Ret = Chk_Connect(IPaddr)
        Return Ret
    End Function

    ''' <summary>
    ''' Always asks Get_CurrentValue for kind 3. The result is therefore the text following "Port"
    ''' in the device listing, or "" on any failure.
    ''' </summary>
    Public Function Get_Current(ByVal IPaddr As String) As String
        Dim Ret As String = Nothing
        '   概要    現在値の読み込みをする
        Ret = Get_CurrentValue(IPaddr, 3)
        Return Ret
    End Function

    ''' <summary>
    ''' Returns True only when all three dotted strings split and convert to bytes and Chg_NetInfo
    ''' succeeds. Every early Exit Function returns the Boolean default, False.
    ''' </summary>
    Public Function Set_IP(ByVal IP As String, ByVal GW As String, ByVal MK As String) As Boolean
        Dim Ret As Boolean
        '   概要    IP,ゲートウエイ,マスクの変更
        Dim tmpStr As String = Nothing
        Dim IpAddr1 As Byte
        Dim IpAddr2 As Byte
        Dim IpAddr3 As Byte
        Dim IpAddr4 As Byte

        Dim GwAddr1 As Byte
        Dim GwAddr2 As Byte
        Dim GwAddr3 As Byte
        Dim GwAddr4 As Byte

        Dim MkAddr1 As Byte
        Dim MkAddr2 As Byte
        Dim MkAddr3 As Byte
        Dim MkAddr4 As Byte

        Dim AA As String = Nothing
        Dim AB As String = Nothing
        Dim AC As String = Nothing
        Dim AD As String = Nothing

        If (IP Is Nothing) Then Exit Function ' 初期アドレスではない
        ' Comparing a String with Nothing in VB treats Nothing as "", so for an empty string both
        ' tests are true and the function exits with False.
        If ((IP = "") And (IP = Nothing)) Then Exit Function
        If (GW Is Nothing) Then Exit Function ' 初期アドレスではない
        If ((GW = "") And (GW = Nothing)) Then Exit Function
        If (MK Is Nothing) Then Exit Function ' 初期アドレスではない
        If ((MK = "") And (MK = Nothing)) Then Exit Function

        Try
            If (Div_Addr(IP, AA, AB, AC, AD) = False) Then Exit Function
            IpAddr1 = AA
            IpAddr2 = AB
            IpAddr3 = AC
            IpAddr4 = AD
            If (Div_Addr(GW, AA, AB, AC, AD) = False) Then Exit Function
            GwAddr1 = AA
            GwAddr2 = AB
            GwAddr3 = AC
            GwAddr4 = AD
            If (Div_Addr(MK, AA, AB, AC, AD) = False) Then Exit Function
            MkAddr1 = AA
            MkAddr2 = AB
            MkAddr3 = AC
            MkAddr4 = AD
        Catch ex As InvalidCastException
            Return False
        Catch ex As OverflowException
            Return False
        End Try

        ' The converted addresses are sent over a connection to LAN_MAIN_IP, not to the address
        ' held in IP.
        Ret = Chg_NetInfo(IpAddr1, IpAddr2, IpAddr3, IpAddr4, GwAddr1, GwAddr2, GwAddr3, GwAddr4, MkAddr1, MkAddr2, MkAddr3, MkAddr4)

        If (Ret = False) Then Exit Function
        Return Ret
    End Function

    ''' <summary>
    ''' Sends the new port to the device at IP through Chg_PortNumber. A Nothing or empty IP or Port
    ''' returns False before any connection is made.
    ''' </summary>
    Public Function Set_Port(ByVal IP As String, ByVal Port As String) As Boolean
        '   概要    ポートの変更をする
        Dim Ret As Boolean
        Dim tmpStr As String = Nothing
        Dim tmpInt As UInt32

        If (IP Is Nothing) Then Return False ' 初期アドレスではない
        If ((IP = "") And (IP = Nothing)) Then Return False

        If Port Is Nothing Then Return False
        If (Port = "") Then Return False
        ' Port is converted implicitly from String to UInt32 outside any Try. Text that is not a
        ' number within UInt32 range therefore raises to the caller instead of returning False.
        tmpInt = Port
        Ret = Chg_PortNumber(IP, tmpInt)
        Return Ret
    End Function
    Public Function Chg_NetInfo(ByVal IP1 As Byte, ByVal IP2 As Byte, ByVal IP3 As Byte, ByVal IP4 As Byte, _
                                Optional ByVal GW1 As Byte = 0, Optional ByVal GW2 As Byte = 0, _
                                Optional ByVal GW3 As Byte = 0, Optional ByVal GW4 As Byte = 0, _
                                Optional ByVal MK1 As Byte = &HFF, Optional ByVal MK2 As Byte = &HFF, _
                                Optional ByVal MK3 As Byte = &HFF, Optional ByVal MK4 As Byte = 0 _
                                ) As Boolean
        '   概要    ネットワーク設定を一括で行う
        '
        '   引数    IP1  ～ IP4 :  IPアドレス
        '           GW1  ～ GW4 :  ゲートウエイアドレス
        '           MK1  ～ MK4 :  マスクアドレス
        '
        '   戻値    TRUE:成功   FALSE:失敗
        Dim SGLAN As SGLANClass = New SGLANClass
        Dim ret As Boolean
        Dim vError As Object = Nothing
        Dim IP1Str, IP2Str, IP3Str, IP4Str As String
        Dim GW1Str, GW2Str, GW3Str, GW4Str As String
        Dim mk As Integer
        Dim i As Integer
        Dim j As Integer

        ' Byte-to-String conversion gives plain decimal text, so 10 becomes "10", and that is what
        ' each octet write sends.
        IP1Str = IP1
        IP2Str = IP2
        IP3Str = IP3
        IP4Str = IP4

        GW1Str = GW1
        GW2Str = GW2
        GW3Str = GW3
        GW4Str = GW4

        ' The mask bytes are stored lowest octet first, so the scan below starts from the least
        ' significant bit of the whole 32-bit mask.
        Dim chkint(3) As Byte
        '   論理和による比較用セット
        chkint(0) = MK4
        chkint(1) = MK3
        chkint(2) = MK2
        chkint(3) = MK1
        Dim chkmk(3, 7) As Byte ' 08/06/20 
        Dim flag As Byte
        ' chkmk(i, j) holds bit j of chkint(i), found by testing flag values 1, 2, 4 and so on up
        ' to 128 in turn.
        For i = 0 To 3
            flag = 1
            For j = 0 To 7
                If (chkint(i) And flag) = flag Then
                    chkmk(i, j) = 1
                Else
                    chkmk(i, j) = 0
                End If
                flag <<= 1 '  フラグを１ビット左シフト
            Next
        Next

        Dim C1 As Integer
        Dim flag2 As Boolean
        C1 = 0
        flag2 = False
        For i = 0 To 3
            For j = 0 To 7
                If (chkmk(i, j) = 0) Then '  ' 08/06/20 
                    C1 = (C1 + 1)
                Else
                    flag2 = True
                    Exit For
                End If
            Next
            If (flag2 = True) Then Exit For
        Next

        Dim maskstr As String
        ' The device is sent this zero-bit count as decimal text, not the dotted mask.
        maskstr = C1

        ' The connection goes to the module field LAN_MAIN_IP on fixed port 9999, with vbCr given
        ' to SGLANClass as the delimiter.
        SGLAN.Host = LAN_MAIN_IP
        SGLAN.PortNum = 9999
        SGLAN.Delimiter = vbCr
        ret = SGLAN.SGIOOpen ' 通信路のオープン
        If (ret = False) Then GoTo CHK_Error '   失敗

        ' 初期

        System.Threading.Thread.Sleep(300)
        ' From here the reads and writes alternate in a fixed order, with fixed counts and delays,
        ' and any False result jumps to CHK_Error. Inserting, removing or reordering a step shifts
        ' every later read and write.
        ret = SGLAN.SGIORead(vError, 143) ' 受信 （
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIOWrite("") ' 送信 (
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(800)
        ret = SGLAN.SGIORead(vError, 2273) ' 受信 （
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIOWrite("0") ' 送信 (
        If (ret = False) Then GoTo CHK_Error   ' エラー
        '  ２）

        System.Threading.Thread.Sleep(500)
        ret = SGLAN.SGIORead(vError, 24)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ' The four IP octets are sent one per write, each after its own read.
        ret = SGLAN.SGIOWrite(IP1Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 12)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite(IP2Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 12)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite(IP3Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 12)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite(IP4Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        '  （３）

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 35)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ' The delimiter flag is cleared so that "Y" goes out without the trailing delimiter. It is
        ' set back to True so the gateway octets and later writes carry the delimiter again.
        SGLAN.IO_WrtAddDelimiter = False
        ret = SGLAN.SGIOWrite("Y")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        SGLAN.IO_WrtAddDelimiter = True

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 33)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ' The gateway octets follow the same one-read, one-write pattern as the IP octets.
        ret = SGLAN.SGIOWrite(GW1Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 10)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite(GW2Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 10)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite(GW3Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 10)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite(GW4Str)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 57)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ' Sends the trailing-zero count computed above, for example "8" for 255.255.255.0.
        ret = SGLAN.SGIOWrite(maskstr)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 33)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 44)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 177)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ' The "9" write and its read end the success path, after which the function returns
        ' whatever SGIOClose returns.
        ret = SGLAN.SGIOWrite("9")
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 27)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOClose()
        SGLAN = Nothing
        Return ret

' Reached from any failed step, including a failed open. It writes "8", reads and closes, ignores
' all three results, and always returns False.
CHK_Error:
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("8")
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 30)
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOClose()
        SGLAN = Nothing
        Return False
    End Function

    '********************************************************************************
    '   戻り値は、True : OK  / False：NG
    '********************************************************************************
    Public Function Chg_PortNumber(ByVal IP As String, ByVal Port_Num As UInt32) As Boolean
        '   概要    ポート番号を変更する
        Dim SGLAN As SGLANClass = New SGLANClass
        ' Changes the port on the device at IP (not LAN_MAIN_IP) over port 9999 with vbCr as the
        ' delimiter, using a fixed series of reads and writes. Returns SGIOClose's result on
        ' success and False from CHK_Error.
        Dim vError As Object = Nothing
        Dim ret As Boolean

        '固定のIPアドレス及びポート番号つなぐ-------------------
        SGLAN.Host = IP
        SGLAN.PortNum = 9999
        SGLAN.Delimiter = vbCr

        ret = SGLAN.SGIOOpen ' 通信路のオープン

        ' UInt32-to-String conversion gives decimal digits, so 10001 becomes "10001".
        Dim sPort As String = Port_Num
        '   アドレス変更メニュー
        '初期
        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIORead(vError, 143)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(800)
        ' 初期アドレスメニュー
        ret = SGLAN.SGIORead(vError, 2130)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        '  ２）
        System.Threading.Thread.Sleep(300)
        ' After the opening read, the empty write and the long read, "1" is the only non-empty
        ' choice sent before the port text.
        ret = SGLAN.SGIOWrite("1")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIORead(vError, 24)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 19)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 15)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 20)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ' The port text goes out after three empty writes. Moving it changes which read it follows
        ' and which reply it answers in the sequence.
        ret = SGLAN.SGIOWrite(sPort)
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' 8085　置き換え -------Port
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 26)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        '( ３)-------
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 35)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 36)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 37)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 29)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 7)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 7)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 7)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 22)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        '  ）
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 22)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 22)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 24)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 1)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 22)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        ' BackSpace1文字追加
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 22)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error   ' エラー
        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 174)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        '----2
        System.Threading.Thread.Sleep(200)
        ' The "9" write and its read are the last exchange before the channel closes.
        ret = SGLAN.SGIOWrite("9")
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIORead(vError, 27)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(200)
        ret = SGLAN.SGIOClose()
        SGLAN = Nothing
        Return ret

' Unlike Chg_NetInfo's error path, this one sends nothing before closing and simply returns False.
CHK_Error:
        'エラー通知
        ret = SGLAN.SGIOClose()
        SGLAN = Nothing
        Return False
    End Function
    '********************************************************************************
    '　戻り値は、Value : OK　"" : NG
    Public Function Get_CurrentValue(ByVal IP As String, ByVal vKind As UInt32) As String
        '   概要    対象機器の現在値を読み込む
        Dim SGLAN As SGLANClass = New SGLANClass
        ' Reads the device listing and extracts the text after "IP", "gateway", "netmask" or
        ' "Port" for vKind 0, 1, 2 or 3. It returns "" when a step fails, when a search string is
        ' not found, or when vKind is outside 0 to 3, so callers must treat "" as failure.
        Dim vError As Object = Nothing
        Dim ret As Boolean
        Dim vStr As String = Nothing
        Dim retStr As String = Nothing


        SGLAN.Host = IP
        SGLAN.PortNum = 9999
        SGLAN.Delimiter = vbCr

        ret = SGLAN.SGIOOpen ' 通信路のオープン

        '   現在値表示
        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIORead(vError, 143)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(800)
        ret = SGLAN.SGIOWrite("")
        If (ret = False) Then GoTo CHK_Error

        System.Threading.Thread.Sleep(500)
        ret = SGLAN.SGIORead(vError, 2130)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        ' vError was filled by the preceding SGIORead. Copying it here keeps the listing before
        ' the next read reuses vError.
        vStr = vError

        System.Threading.Thread.Sleep(300)
        ' The "8" write and its read come after the listing is captured, and all parsing happens
        ' only after the channel is closed.
        ret = SGLAN.SGIOWrite("8")
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIORead(vError, 30)
        If (ret = False) Then GoTo CHK_Error   ' エラー

        System.Threading.Thread.Sleep(300)
        ret = SGLAN.SGIOClose()
        SGLAN = Nothing
        Dim mPos As Integer

        ' Searches begin at fixed positions (50, or 535 for "Channel"), so any match earlier in
        ' the listing is skipped.
        If (vKind = 0) Then
            mPos = InStr(50, vStr, "IP")
            If (mPos <= 0) Then GoTo CHK_Error   '   エラー
            retStr = Mid(vStr, mPos, 23)
            retStr = Mid(retStr, 9)
        ElseIf (vKind = 1) Then
            mPos = InStr(50, vStr, "gateway")
            If (mPos <= 0) Then GoTo CHK_Error   '   エラー
            retStr = Mid(vStr, mPos, 23)
            mPos = InStr(1, retStr, "set")

            If (mPos > 1) Then
                retStr = "0.0.0.0"
            Else
                retStr = Mid(retStr, 9)
            End If
        ElseIf (vKind = 2) Then
            mPos = InStr(50, vStr, "netmask")
            If (mPos <= 0) Then GoTo CHK_Error   '   エラー
            retStr = Mid(vStr, mPos, 23)
            retStr = Mid(retStr, 9)
        ElseIf (vKind = 3) Then
            mPos = InStr(535, vStr, "Channel")
            If (mPos <= 0) Then GoTo CHK_Error   '   エラー
            retStr = Mid(vStr, mPos, 64)

            ' Within the 64-character window from "Channel", everything from 5 characters after
            ' the start of "Port" is returned, which skips "Port" and the character after it. For
            ' example, a window containing "Port 10001" yields "10001" plus whatever follows it up
            ' to the window's end.
            mPos = InStr(retStr, "Port")
            If (mPos <= 0) Then GoTo CHK_Error   '   エラー
            retStr = Mid(retStr, mPos + 5)
        Else
            ' An unknown vKind returns "" only after the full exchange with the device has run.
            retStr = ""
        End If

        Return retStr
' Parse failures jump here after SGLAN has already been set to Nothing, and the IsNot Nothing
' guard keeps SGIOClose from being called on Nothing.
CHK_Error:
        'エラー通知
        If (SGLAN IsNot Nothing) Then ret = SGLAN.SGIOClose()
        SGLAN = Nothing
        Return ""
    End Function

    '********************************************************************************

    Public Function Chk_Connect(ByVal IPaddr As String) As Boolean
        '   概要    接続テストをする
        Dim SGLAN As SGLANClass = New SGLANClass
        ' Counts a successful SGIOOpen as success: it opens, waits 500 ms, and closes without
        ' sending anything. The close result is ignored, and LAN_Select is set to 1 on success or
        ' 2 when the open fails.
        Dim ret As Boolean
        Dim retStr As String = Nothing


        SGLAN.Host = IPaddr
        SGLAN.PortNum = 9999
        SGLAN.Delimiter = vbCr

        SGLAN.IO_WrtAddDelimiter = True '   書きコミ時に、デリミタを追加する
        SGLAN.Msg_Show = False

        ret = SGLAN.SGIOOpen ' 通信路のオープン
        If (ret = False) Then GoTo Err_Exit '   エラー

        System.Threading.Thread.Sleep(500)
        ret = SGLAN.SGIOClose()

        LAN_Select = 1
        SGLAN = Nothing
        Return True
Err_Exit:
        LAN_Select = 2
        SGLAN = Nothing
        Return False
    End Function

    '********************************************************************************

    Public Function Div_Addr(ByVal dStr As String, ByRef a1 As String, ByRef a2 As String, ByRef a3 As String, ByRef a4 As String) As Boolean
        ' Splits a dotted string on its first three dots into a1 to a4 without checking that the
        ' parts are numbers. Nothing, "" or fewer than three dots returns False, but any parts
        ' found before the failure are still written to the ByRef arguments.
        Dim i As Integer
        Dim vStr As String

        If (dStr Is Nothing = True) Then Return False
        If (dStr = "") Then Return False

        vStr = dStr

        i = InStr(dStr, ".")
        If i <= 0 Then Return False '   エラー
        a1 = Mid(dStr, 1, i - 1)
        vStr = Mid(dStr, i + 1)

        i = InStr(vStr, ".")
        If i <= 0 Then Return False '   エラー
        a2 = Mid(vStr, 1, i - 1)
        vStr = Mid(vStr, i + 1)

        i = InStr(vStr, ".")
        If i <= 0 Then Return False '   エラー
        a3 = Mid(vStr, 1, i - 1)
        vStr = Mid(vStr, i + 1)
        ' a4 takes the whole remainder, so "1.2.3.4.5" gives a4 = "4.5" and the function still
        ' returns True.
        a4 = vStr

        Return True

    End Function
End Module
