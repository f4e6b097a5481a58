' Reads and changes network settings on a device over a TCP connection made through SGLANClass,
' always to port 9999 with a carriage return as delimiter. Set_IP splits dotted address strings
' with Div_Addr, converts each part to a byte and hands them to Chg_NetInfo, which talks to the
' host in LAN_MAIN_IP. Set_Port converts the port text and calls Chg_PortNumber on the host it is
' given. Get_Current and Get_CurrentValue keep one reply and cut a value out of it by searching
' for fixed labels, while Test_Connect and Chk_Connect only open and close a connection and record
' the outcome in LAN_Select. The exchange-based methods alternate writes and reads with fixed
' pauses, and on any failed step close the connection if it opened and return False or an empty
' string.
Option Strict Off
Option Explicit On

Imports System.Math
Module NewLANModule

    ''' <summary>
    ''' Host used by Chg_NetInfo, and so by Set_IP, in place of any address argument; nothing in
    ''' this module assigns it, so it has to be set elsewhere before an address change is attempted.
    ''' </summary>
    Public LAN_MAIN_IP As String
    ''' <summary>
    ''' Starts at 0 and is written here only by Chk_Connect: 1 after a connection opened, 2 after
    ''' opening failed.
    ''' </summary>
    Public LAN_Select As Integer = 0

    '   Ethernet TCP/IP 通信の接続確認コマンド函数
    Public Function Test_Connect(ByVal IPaddr As String) As Boolean
        ' Thin wrapper, so the LAN_Select update in Chk_Connect happens on every call.
        Return Chk_Connect(IPaddr)
    End Function

    '   Ethernet現在設定値(DHCP)を取得する函数
    Public Function Get_Current(ByVal IPaddr As String) As String
        ' Kind 3 makes the result the text that follows "Port" in the block found after "Channel",
        ' or an empty string on any failure.
        Return Get_CurrentValue(IPaddr, 3) 'DHCPの場合'
    End Function

    '   Ethernetの固定IP設定変更函数
    Public Function Set_IP(ByVal IP As String, ByVal GW As String, ByVal MK As String) As Boolean
        '******************************************************************************
        ' IP：新IPアドレス
        ' GW：新Gatewayアドレス
        ' MK：新Netmaskアドレス
        '******************************************************************************
        Dim FIP1, FIP2, FIP3, FIP4 As Byte
        Dim FGW1, FGW2, FGW3, FGW4 As Byte
        Dim FMK1, FMK2, FMK3, FMK4 As Byte
        Dim ret As Boolean
        Dim IP_1 As String = Nothing
        Dim IP_2 As String = Nothing
        Dim IP_3 As String = Nothing
        Dim IP_4 As String = Nothing

        ' A missing or empty string for any of the three addresses fails before any connection is
        ' opened.
        If IP Is Nothing OrElse IP = "" OrElse GW Is Nothing OrElse GW = "" OrElse MK Is Nothing OrElse MK = "" Then
            Return False
        End If

        ' Div_Addr's four outputs are reused for all three addresses, so each group of conversions
        ' must run before the next split overwrites them; a part that is not numeric or is outside
        ' 0 to 255 makes CType throw rather than return False.
        If Div_Addr(IP, IP_1, IP_2, IP_3, IP_4) = False Then Return False
        FIP1 = CType(IP_1, System.Byte)
        FIP2 = CType(IP_2, System.Byte)
        FIP3 = CType(IP_3, System.Byte)
        FIP4 = CType(IP_4, System.Byte)
        If Div_Addr(GW, IP_1, IP_2, IP_3, IP_4) = False Then Return False
        FGW1 = CType(IP_1, System.Byte)
        FGW2 = CType(IP_2, System.Byte)
        FGW3 = CType(IP_3, System.Byte)
        FGW4 = CType(IP_4, System.Byte)
        If Div_Addr(MK, IP_1, IP_2, IP_3, IP_4) = False Then Return False
        FMK1 = CType(IP_1, System.Byte)
        FMK2 = CType(IP_2, System.Byte)
        FMK3 = CType(IP_3, System.Byte)
        FMK4 = CType(IP_4, System.Byte)

        ret = Chg_NetInfo(FIP1, FIP2, FIP3, FIP4, FGW1, FGW2, FGW3, FGW4, FMK1, FMK2, FMK3, FMK4)
        If ret = False Then Return False
        Return (ret)

    End Function

    '   Portを設定する函数
    Public Function Set_Port(ByVal IP As String, ByVal Port As String) As Boolean
        Dim ret_bool As Boolean
        ' Checked before conversion so that empty input returns False instead of throwing.
        If IP Is Nothing OrElse IP = "" OrElse Port Is Nothing OrElse Port = "" Then Return False
        ' Text that is not numeric or is outside the UInt32 range throws here rather than
        ' returning False.
        Dim Port_Int As UInt32 = CType(Port, System.UInt32)
        ' Unlike Chg_NetInfo, this connects to the IP passed in.
        ret_bool = Chg_PortNumber(IP, Port_Int)
        Return (ret_bool)
    End Function

    '   IPアドレスの設定を変える函数
    Public Function Chg_NetInfo(ByVal IP1 As Byte, ByVal IP2 As Byte, ByVal IP3 As Byte, ByVal IP4 As Byte, Optional ByVal GW1 As Byte = 0, Optional ByVal GW2 As Byte = 0, Optional ByVal GW3 As Byte = 0, Optional ByVal GW4 As Byte = 0, Optional ByVal MK1 As Byte = 255, Optional ByVal MK2 As Byte = 255, Optional ByVal MK3 As Byte = 255, Optional ByVal MK4 As Byte = 0) As Boolean
        '******************************************************************************
        ' IP1→IP4：新IPアドレス
        ' GW1→GW4：新Gatewayアドレス
        ' MK1→MK4：新Netmaskアドレス
        '******************************************************************************

        Dim o_P As SGLANClass = New SGLANClass()
        ' Receives the netmask as a count of trailing zero bits in decimal text; that count, not
        ' the four mask bytes, is what gets written.
        Dim IP_SET_65535_0 As String 'IPアドレス、GW、NetマスクもPortNoを検索するデータ、
        Dim Ketugou As Boolean
        Dim Kaisuu, iLoop, LoopKai As Integer
        Dim TagKind As Byte
        Dim Ret As Boolean
        Dim IsOpen As Boolean
        Dim GW_1, GW_2, GW_3, GW_4 As String
        Dim DAT_1, DAT_2, DAT_3, DAT_4 As String
        Dim Tmp_Obj As Object = Nothing

        GW_1 = CType(IP1, System.String)
        GW_2 = CType(IP2, System.String)
        GW_3 = CType(IP3, System.String)
        GW_4 = CType(IP4, System.String)
        DAT_1 = CType(GW1, System.String)
        DAT_2 = CType(GW2, System.String)
        DAT_3 = CType(GW3, System.String)
        DAT_4 = CType(GW4, System.String)
        '
        Dim ByteData(3) As Byte
        Dim BitData(3, 7) As Byte
        ' Mask bytes are stored lowest octet first, so BitData(0, 0) is the least significant bit
        ' of the whole 32-bit mask; the inner loop tests bits 0 to 7 by shifting TagKind through
        ' 1, 2, 4 up to 128.
        ByteData(0) = MK4
        ByteData(1) = MK3
        ByteData(2) = MK2
        ByteData(3) = MK1
        For LoopKai = 0 To 3
            TagKind = 1
            For iLoop = 0 To 7
                If (ByteData(LoopKai) And TagKind) = TagKind Then
                    BitData(LoopKai, iLoop) = 1
                Else
                    BitData(LoopKai, iLoop) = 0
                End If
                TagKind <<= 1
            Next
        Next
        Kaisuu = 0
        Ketugou = False
        For LoopKai = 0 To 3
            For iLoop = 0 To 7
                If BitData(LoopKai, iLoop) = 0 Then
                    Kaisuu += 1
                Else
                    Ketugou = True
                    Exit For
                End If
            Next
            If Ketugou Then Exit For
        Next
        IP_SET_65535_0 = CType(Kaisuu, System.String)

        With o_P
            .Host = LAN_MAIN_IP
            .PortNum = 9999
            .Delimiter = vbCr
            Ret = .SGIOOpen
        End With
        IsOpen = Ret
        ' When the open fails, the empty branch falls past End If into ChgError with IsOpen False,
        ' so nothing is closed and False is returned.
        If Ret = False Then

        Else
            ' The session is lock-step: each write is followed by a read before the next write,
            ' with a fixed pause between steps. Any failed read or write jumps to ChgError. Each
            ' reply lands in Tmp_Obj and is never examined.
            System.Threading.Thread.Sleep(300)
            Ret = o_P.SGIORead(Tmp_Obj, 143)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(300)
            Ret = o_P.SGIOWrite("")
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(800)
            Ret = o_P.SGIORead(Tmp_Obj, 2273)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(300)
            Ret = o_P.SGIOWrite("0")
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(500)
            Ret = o_P.SGIORead(Tmp_Obj, 24)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            ' The four new IP octets go one per write as decimal text, such as "192", with a read
            ' after each.
            Ret = o_P.SGIOWrite(GW_1)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 12)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(GW_2)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 12)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(GW_3)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 12)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(GW_4)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 35)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            ' Delimiter appending is switched off for this "Y" write only and restored straight
            ' after, so the gateway octet writes that follow are sent the same way as the IP
            ' octets.
            o_P.IO_WrtAddDelimiter = False
            Ret = o_P.SGIOWrite("Y")
            If Ret = False Then GoTo ChgError
            o_P.IO_WrtAddDelimiter = True
            System.Threading.Thread.Sleep(200)

            Ret = o_P.SGIORead(Tmp_Obj, 33)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            ' Gateway octets follow the same pattern as the IP octets, one per write, each with a
            ' read after it.
            Ret = o_P.SGIOWrite(DAT_1)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 10)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(DAT_2)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 10)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(DAT_3)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 10)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(DAT_4)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 57)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite(IP_SET_65535_0)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 33)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite("")
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 44)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite("")
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 177)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIOWrite("9")
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            Ret = o_P.SGIORead(Tmp_Obj, 27)
            If Ret = False Then GoTo ChgError
            System.Threading.Thread.Sleep(200)
            ' The close result becomes the return value, so a failed close reports False even when
            ' every step succeeded.
            Ret = o_P.SGIOClose
            o_P = Nothing
            Return (Ret)
        End If
ChgError:
        ' IsOpen keeps an unopened connection from being closed.
        If IsOpen Then Ret = o_P.SGIOClose
        o_P = Nothing
        Return False
    End Function

    '   Portの設定を変える函数
    Public Function Chg_PortNumber(ByVal IP As String, ByVal Port_Num As UInt32) As Boolean
        '******************************************************************************
        ' IP：IPアドレス
        ' Port_Num：新Portアドレス
        '******************************************************************************
        Dim o_P As SGLANClass = New SGLANClass()
        ' Gets the port as decimal text, e.g. 10001 becomes "10001".
        Dim IP_SET_Port_OUT As String 'IPアドレス、GW、NetマスクもPortNo
        Dim Ret As Boolean
        Dim IsOpen As Boolean
        Dim Tmp_Obj As Object = Nothing

        With o_P
            .Host = IP
            .PortNum = 9999
            .Delimiter = vbCr
            Ret = .SGIOOpen
        End With
        ' The open result is not checked before the exchange starts; IsOpen only decides whether
        ' ChangeEnd2 closes the connection.
        IsOpen = Ret
        IP_SET_Port_OUT = CType(Port_Num, System.String)
        System.Threading.Thread.Sleep(300)
        ' Same lock-step pattern as Chg_NetInfo. After the first read and an empty write, "1" is
        ' sent, then three empty writes, the port text, fifteen empty writes and finally "9". A
        ' read follows each write, and any failure jumps to ChangeEnd2.
        Ret = o_P.SGIORead(Tmp_Obj, 143)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(300)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(800)
        Ret = o_P.SGIORead(Tmp_Obj, 2130)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(300)
        Ret = o_P.SGIOWrite("1")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(300)
        Ret = o_P.SGIORead(Tmp_Obj, 24)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 19)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 15)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 20)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        ' The only write that carries the new value; everything else in the sequence is fixed
        ' text.
        Ret = o_P.SGIOWrite(IP_SET_Port_OUT)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 26)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 35)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 36)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 37)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 29)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 7)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 7)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 7)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 22)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 22)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 22)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 24)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 1)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 22)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 22)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 174)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIOWrite("9")
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        Ret = o_P.SGIORead(Tmp_Obj, 27)
        If Ret = False Then GoTo ChangeEnd2
        System.Threading.Thread.Sleep(200)
        ' The close result is returned, so a failed close gives False even after a complete
        ' sequence.
        Ret = o_P.SGIOClose
        o_P = Nothing
        Return (Ret)
ChangeEnd2:
        ' IsOpen keeps a connection that never opened from being closed.
        If IsOpen Then Ret = o_P.SGIOClose
        o_P = Nothing
        Return False
    End Function

    '   現在の値を得る函数Module
    Public Function Get_CurrentValue(ByVal IP As String, ByVal vKind As UInt32) As String
        ' vKind picks the label searched in the saved reply: 0 "IP", 1 "gateway", 2 "netmask", 3
        ' "Channel" and then "Port". Any other value returns an empty string.
        Dim Tmp_Obj As Object = Nothing
        Dim Tmp_Data As String = Nothing
        Dim InStr_Pos As Integer
        Dim Ret As Boolean
        Dim IsOpen As Boolean
        Dim o_P As SGLANClass = New SGLANClass()
        With o_P
            .Host = IP
            .PortNum = 9999
            .Delimiter = vbCr
            Ret = .SGIOOpen
        End With
        ' The open result is not checked here; IsOpen only guards the close in GetCVErr.
        IsOpen = Ret
        '
        System.Threading.Thread.Sleep(300)
        Ret = o_P.SGIORead(Tmp_Obj, 143)
        If Ret = False Then GoTo GetCVErr
        '
        System.Threading.Thread.Sleep(800)
        Ret = o_P.SGIOWrite("")
        If Ret = False Then GoTo GetCVErr
        System.Threading.Thread.Sleep(500)
        Ret = o_P.SGIORead(Tmp_Obj, 2130)
        If Ret = False Then GoTo GetCVErr
        ' Only the reply to the first empty write is kept. It is copied into Tmp_Data before
        ' Tmp_Obj is reused by the next read, and all parsing works on this copy.
        Tmp_Data = CType(Tmp_Obj, String)
        '
        System.Threading.Thread.Sleep(300)
        ' "8" is written and its reply read but not parsed. The connection is closed before
        ' parsing, so a parse failure reaches GetCVErr with o_P already Nothing.
        Ret = o_P.SGIOWrite("8")
        If Ret = False Then GoTo GetCVErr
        System.Threading.Thread.Sleep(300)
        Ret = o_P.SGIORead(Tmp_Obj, 30)
        If Ret = False Then GoTo GetCVErr
        System.Threading.Thread.Sleep(300)
        Ret = o_P.SGIOClose
        o_P = Nothing
        If vKind = 0 Then
            ' InStr and Mid are 1-based. The search starts at character 50 and takes a
            ' 23-character slice from the label, and Mid(..., 9) drops its first 8 characters,
            ' leaving at most 15. A reply shorter than 50 characters finds nothing and returns an
            ' empty string.
            InStr_Pos = InStr(50, Tmp_Data, "IP")
            If InStr_Pos <= 0 Then GoTo GetCVErr
            Get_CurrentValue = Mid(Tmp_Data, InStr_Pos, 23)
            Get_CurrentValue = Mid(Get_CurrentValue, 9)
        ElseIf vKind = 1 Then
            InStr_Pos = InStr(50, Tmp_Data, "gateway")
            If InStr_Pos <= 0 Then GoTo GetCVErr
            Get_CurrentValue = Mid(Tmp_Data, InStr_Pos, 23)
            InStr_Pos = InStr(1, Get_CurrentValue, "set")
            If InStr_Pos > 1 Then
                Get_CurrentValue = "0.0.0.0"
            Else
                Get_CurrentValue = Mid(Get_CurrentValue, 9)
            End If
        ElseIf vKind = 2 Then
            InStr_Pos = InStr(50, Tmp_Data, "netmask")
            If InStr_Pos <= 0 Then GoTo GetCVErr
            Get_CurrentValue = Mid(Tmp_Data, InStr_Pos, 23)
            Get_CurrentValue = Mid(Get_CurrentValue, 9)
        ElseIf vKind = 3 Then
            ' The search starts at character 535 and takes a 64-character slice. The result runs
            ' from 5 characters past the start of "Port" to the end of the slice, skipping "Port"
            ' and one more character: with "Port" at position 20 of the slice, the text from
            ' position 25 on is returned.
            InStr_Pos = InStr(535, Tmp_Data, "Channel")
            If InStr_Pos <= 0 Then GoTo GetCVErr
            Get_CurrentValue = Mid(Tmp_Data, InStr_Pos, 64)
            InStr_Pos = InStr(Get_CurrentValue, "Port")
            If InStr_Pos <= 0 Then GoTo GetCVErr
            Get_CurrentValue = Mid(Get_CurrentValue, InStr_Pos + 5)
        Else
            Get_CurrentValue = ""
        End If
        ' Leaves before GetCVErr, which would otherwise blank the result just set.
        Exit Function
GetCVErr:
        ' The Nothing check stops a second close when the failure comes from parsing after the
        ' connection was already closed.
        If IsOpen AndAlso o_P IsNot Nothing Then Ret = o_P.SGIOClose
        o_P = Nothing
        Get_CurrentValue = ""
    End Function

    '   接続チェック函数
    Public Function Chk_Connect(ByVal IPaddr As String) As Boolean
        ' Only opening is tested, and no data is exchanged. After a successful open it waits 500
        ' ms and closes, and the close result is ignored, so True is returned even if the close
        ' fails.
        Dim o_P As SGLANClass = New SGLANClass()
        Dim Ret As Boolean
        With o_P
            .Host = IPaddr
            .PortNum = 9999
            .Delimiter = vbCr
            .IO_WrtAddDelimiter = True
            .Msg_Show = False
            Ret = .SGIOOpen
        End With
        If Ret = False Then
            LAN_Select = 2
            o_P = Nothing
            Chk_Connect = False
            Exit Function
        End If
        System.Threading.Thread.Sleep(500)
        Ret = o_P.SGIOClose
        LAN_Select = 1
        Chk_Connect = True
        o_P = Nothing
    End Function

    '   分ける函数（IP Address分ける為）
    Public Function Div_Addr(ByVal dStr As String, ByRef a1 As String, ByRef a2 As String, ByRef a3 As String, ByRef a4 As String) As Boolean
        ' Splits on the first three dots only, and a4 takes everything after the third dot,
        ' including any further dots. Parts are not checked, so "1..2.3" succeeds with a2 empty.
        ' On an early False the outputs set so far keep their new values, e.g. "1.2" sets a1 to
        ' "1" and then fails.
        Dim iPos As Integer
        Dim sLeft As String
        If dStr Is Nothing OrElse dStr = "" Then Return (False)
        iPos = InStr(dStr, ".")
        If iPos <= 0 Then Return (False)
        a1 = Mid(dStr, 1, iPos - 1)
        sLeft = Mid(dStr, iPos + 1)
        iPos = InStr(sLeft, ".")
        If iPos <= 0 Then Return (False)
        a2 = Mid(sLeft, 1, iPos - 1)
        sLeft = Mid(sLeft, iPos + 1)
        iPos = InStr(sLeft, ".")
        If iPos <= 0 Then Return (False)
        a3 = Mid(sLeft, 1, iPos - 1)
        sLeft = Mid(sLeft, iPos + 1)
        a4 = sLeft
        Return (True)
    End Function

End Module
