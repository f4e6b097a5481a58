''' <summary>
''' Wraps a System.IO.Ports.SerialPort, supplied through RSobj, behind open, close, write and read
''' calls that report failures as codes in IO_Error and, when Msg_Show is set, in message boxes.
''' Settings pass straight through to the SerialPort, and setters act only while the port is closed,
''' so configuration belongs before SGIOOpen. IO_InputMode selects one of two modes: text mode sends
''' strings with Delimiter and reads up to it, while the other mode exchanges data as hexadecimal
''' text converted to and from bytes. SGIORead polls the port in a loop, keeps unconsumed data in
''' static buffers between calls, and gives up through TimeOut and a Windows Forms timer.
''' </summary>
Public Class SGRS232C
    ''' <summary>
    ''' Stays Nothing until RSobj assigns it, and almost every property and SGIO method dereferences
    ''' it, so RSobj must be set before anything else is used.
    ''' </summary>
    Private RSPort As System.IO.Ports.SerialPort
    Private d_BaudRate As Double
    Private d_BreakState As Boolean
    Private d_DataBits As Integer
    Private d_DiscardNull As Boolean
    Private d_DtrEnable As Boolean
    Private d_Handshake As System.IO.Ports.Handshake
    Private d_NewLine As String
    Private d_Parity As System.IO.Ports.Parity
    Private d_ParityReplace As Byte
    Private d_PortName As String
    Private d_ReadBufferSize As Integer
    Private d_ReadTimeout As Integer
    Private d_ReceiveBytesThreshold As Integer
    Private d_RtsEnable As Boolean
    Private d_StopBits As System.IO.Ports.StopBits
    Private d_WriteBufferSize As Integer
    Private d_WriteTimeout As Integer
    Private d_Delimiter As String
    Private d_TimeOut As Integer
    Private d_BinDlm As String
    Private d_BinDlmVal As Byte
    Private IO_d_WrtAddDelimiter As Boolean
    Private IO_d_Read_DoEvents As Boolean
    Private IO_d_Read_Stop As Boolean
    Private IO_d_Open_State As Boolean
    Private IO_d_Error As Integer
    Private IO_d_Busy As Boolean
    ''' <summary>
    ''' Zero selects text mode in SGIOWrite and SGIORead; any other value selects the hexadecimal
    ''' byte mode.
    ''' </summary>
    Private IO_d_InputMode As Integer
    Public Msg_Show As Boolean
    ''' <summary>
    ''' A Windows Forms timer raises Tick through the message loop, so during SGIORead's polling the
    ''' flag can change only while Application.DoEvents runs.
    ''' </summary>
    Private WithEvents TimerTrack As New Timer()
    ''' <summary>
    ''' Set by the first Tick after Start_Timer and cleared again only by the next Start_Timer.
    ''' </summary>
    Private Timer_Flag As Boolean

    ''' <summary>
    ''' The defaults give text mode with a CR LF delimiter, the delimiter appended on writes, and a
    ''' 5 second read limit (Start_Timer(50) becomes a 5000 ms interval).
    ''' </summary>
    Public Sub New()

        'コモン
        If RSPort IsNot Nothing Then RSPort.PortName = "COM1"
        Delimiter = vbCrLf
        TimeOut = 5
        IO_d_WrtAddDelimiter = True
        IO_d_Read_DoEvents = True
        IO_d_Read_Stop = False
        IO_d_Open_State = False
        IO_d_Error = 0
        IO_d_Busy = False
        IO_d_InputMode = 0
        Msg_Show = True
        TimerTrack.Enabled = False
    End Sub

    'コモン
    Public Property RSobj() As Object
        Get
            Return RSPort
        End Get
        Set(Value As Object)
            ' With an untyped Object value the conversion to SerialPort happens at run time, so
            ' any other kind of object fails here.
            RSPort = Value
        End Set
    End Property

    'ポート番号　個別設定値
    Public Property CommPort() As Integer
        Get
            Dim lenStr As Integer
            Dim ch As Integer
            ' For PortName "COM12", lenStr is 5, "COM" is found, and Mid from position 4 for 2
            ' characters gives 12; a name of "COM" alone or without "COM" yields 0.
            lenStr = Len(RSPort.PortName)
            ch = InStr(UCase(RSPort.PortName), "COM")
            If ch <> 0 And lenStr > 3 Then
                Return CInt(Mid(RSPort.PortName, 4, lenStr - 3))
            Else
                Return 0
            End If
        End Get
        Set(Value As Integer)
            ' Zero, negative numbers and changes to an open port are dropped without any error.
            If Value > 0 And RSPort.IsOpen = False Then
                RSPort.PortName = "COM" & Value
            End If
        End Set
    End Property

    'DTRフラグ　個別設定値
    Public Property DTREnable() As Boolean
        Get
            Return RSPort.DtrEnable
        End Get
        Set(Value As Boolean)
            If RSPort.IsOpen = False Then
                RSPort.DtrEnable = Value
            End If
        End Set
    End Property

    'EOF文字検出　個別設定値
    Public Property EOFEnable() As Boolean
        Get
            Return False
        End Get
        Set(Value As Boolean)
            If RSPort.IsOpen = False Then
            End If
        End Set
    End Property

    '通信ハンドシェーク　コモン
    Public Property Handshaking() As System.IO.Ports.Handshake
        Get
            Return RSPort.Handshake
        End Get
        Set(Value As System.IO.Ports.Handshake)
            If RSPort.IsOpen = False Then
                RSPort.Handshake = Value
            End If
        End Set
    End Property

    '入力バッファサイズ　個別設定値
    Public Property InBufferSize() As Integer
        Get
            Return RSPort.ReadBufferSize
        End Get
        Set(Value As Integer)
            If Value >= 0 And RSPort.IsOpen = False Then
                RSPort.ReadBufferSize = Value
            End If
        End Set
    End Property

    'ヌル文字検定　個別設定値
    Public Property NullDiscard() As Boolean
        Get
            Return RSPort.DiscardNull
        End Get
        Set(Value As Boolean)
            If RSPort.IsOpen = False Then
                RSPort.DiscardNull = Value
            End If
        End Set
    End Property

    '出力バッファサイズ　個別設定値
    Public Property OutBufferSize() As Integer
        Get
            Return RSPort.WriteBufferSize
        End Get
        Set(Value As Integer)
            If Value >= 0 And RSPort.IsOpen = False Then
                RSPort.WriteBufferSize = Value
            End If
        End Set
    End Property

    'パリティエラー時の文字列　個別設定値
    Public Property ParityReplace() As String
        Get
            ' The byte is exposed as decimal text, so the setter expects the same form, e.g. "0",
            ' and CByte fails on text outside 0 to 255.
            Return CStr(RSPort.ParityReplace)
        End Get
        Set(Value As String)
            If RSPort.IsOpen = False Then
                RSPort.ParityReplace = CByte(Value)
            End If
        End Set
    End Property

    '受信バイト設定　個別設定値
    Public Property RThreshold() As Integer
        Get
            Return RSPort.ReceivedBytesThreshold
        End Get
        Set(Value As Integer)
            If Value >= 0 And RSPort.IsOpen = False Then
                RSPort.ReceivedBytesThreshold = Value
            End If
        End Set
    End Property

    'RTSフラグ　個別設定値
    Public Property RTSEnable() As Boolean
        Get
            Return RSPort.RtsEnable
        End Get
        Set(Value As Boolean)
            If RSPort.IsOpen = False Then
                RSPort.RtsEnable = Value
            End If
        End Set
    End Property

    '通信速度　個別設定値
    Public Property Baudrate() As Double
        Get
            Return RSPort.BaudRate
        End Get
        Set(Value As Double)
            If RSPort.IsOpen = False Then
                ' CInt rounds a fractional rate to the nearest whole number, e.g. 9600.4 becomes
                ' 9600.
                RSPort.BaudRate = CInt(Value)
            End If
        End Set
    End Property

    'パリティー　コモン
    Public Property Parity() As System.IO.Ports.Parity
        Get
            Return RSPort.Parity
        End Get
        Set(Value As System.IO.Ports.Parity)
            If RSPort.IsOpen = False Then
                RSPort.Parity = Value
            End If
        End Set
    End Property

    'データービット　コモン
    Public Property DataBit() As Integer
        Get
            Return RSPort.DataBits
        End Get
        Set(Value As Integer)
            If RSPort.IsOpen = False Then
                RSPort.DataBits = Value
            End If
        End Set
    End Property

    'ストップビット　コモン
    Public Property StopBit() As System.IO.Ports.StopBits
        Get
            Return RSPort.StopBits
        End Get
        Set(Value As System.IO.Ports.StopBits)
            If RSPort.IsOpen = False Then
                RSPort.StopBits = Value
            End If
        End Set
    End Property

    'コモン
    Public Property Delimiter() As String
        Get
            Return d_Delimiter
        End Get
        Set(Value As String)
            d_Delimiter = Value
        End Set
    End Property

    'コモン
    Public Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(Value As Integer)
            ' Values outside 0 to 600 are ignored and the old value stays; the unit is seconds,
            ' and 0 makes SGIORead wait with no time limit.
            If Value >= 0 And Value <= 600 Then
                d_TimeOut = Value
            End If
        End Set
    End Property

    'コモン
    Public Property BinDlm() As String
        Get
            Return d_BinDlm
        End Get
        Set(Value As String)
            d_BinDlm = Value
        End Set
    End Property

    'コモン
    Public Property BinDlmVal() As Byte
        Get
            Return d_BinDlmVal
        End Get
        Set(Value As Byte)
            d_BinDlmVal = Value
        End Set
    End Property

    'コモン
    Public ReadOnly Property PortOpen() As Boolean
        Get
            Return RSPort.IsOpen
        End Get
    End Property

    'コモン
    Public ReadOnly Property Input() As String
        Get
            ' Reads directly from the port, around SGIORead's static buffer and delimiter
            ' handling; a closed port yields Nothing rather than an empty string.
            If RSPort.IsOpen = True Then
                Return RSPort.ReadExisting
            Else
                Return Nothing
            End If
        End Get
    End Property

    'コモン
    Public WriteOnly Property Output() As String
        Set(Value As String)
            ' Sends the text as is, with no delimiter, and writes to a closed port are dropped
            ' without any error.
            If RSPort.IsOpen = True Then
                RSPort.Write(Value)
            End If
        End Set
    End Property

    '書出しの場合にデリミタを追加する　コモン
    Public Property IO_WrtAddDelimiter() As Boolean
        Get
            Return IO_d_WrtAddDelimiter
        End Get
        Set(Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    '読込時にDoEventsを実行する　コモン
    Public Property IO_Read_DoEvents() As Boolean
        Get
            Return IO_d_Read_DoEvents
        End Get
        Set(Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    '読込終了フラグ　コモン
    Public Property IO_Read_Stop() As Boolean
        Get
            Return IO_d_Read_Stop
        End Get
        Set(Value As Boolean)
            IO_d_Read_Stop = Value
        End Set
    End Property

    '入出力のオープン状態フラグ　コモン
    Public Property IO_Open_State() As Boolean
        Get
            ' Changed only by SGIOOpen and SGIOClose, so it can differ from PortOpen, which asks
            ' the port itself.
            Return IO_d_Open_State
        End Get
        Set(Value As Boolean)
            IO_d_Open_State = Value
        End Set
    End Property

    '入出力エラーフラグ　コモン
    Public Property IO_Error() As Integer
        Get
            Return IO_d_Error
        End Get
        Set(Value As Integer)
            IO_d_Error = Value
        End Set
    End Property

    'ビジー　コモン
    Public Property IO_Busy() As Boolean
        Get
            Return IO_d_Busy
        End Get
        Set(Value As Boolean)
            IO_d_Busy = Value
        End Set
    End Property

    '入力モード　SRS232C常時テキストモードに設定されている
    Public Property IO_InputMode() As Integer
        Get
            Return IO_d_InputMode
        End Get
        Set(Value As Integer)
            IO_d_InputMode = Value
        End Set
    End Property

    'ポートオープン　コモン
    Public Function SGIOOpen() As Boolean
        ' Any exception from Open lands at Err; the success path returns before reaching the
        ' label, giving -1 and False on failure.
        On Error GoTo Err
        IO_Error = 0
        RSPort.Open()
        IO_Open_State = True
        Return True
Err:
        IO_Error = -1
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIOOpen(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Return False
    End Function

    'ポートクローズ　コモン
    Public Function SGIOClose() As Boolean
        On Error GoTo Err
        IO_Error = 0
        RSPort.Close()
        IO_Open_State = False
        Return True
Err:
        IO_Error = -2
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIOClose(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Return False
    End Function

    '出力　コモン
    Public Function SGIOWrite(ByVal Wcmd As Object) As Boolean
        On Error GoTo Err
        IO_Error = 0
        Dim strTmp1 As String, tmp1
        If (IO_InputMode = 0) Then 'テキストモードなら
            strTmp1 = Delimiter
            If (IO_WrtAddDelimiter) Then 'デリミタを追加する設定なら
                ' With an Object operand, + concatenates here because both sides are strings in
                ' normal use.
                tmp1 = Wcmd + strTmp1
            Else
                tmp1 = Wcmd
            End If
            ' When the global check flag is on and CTS is low, nothing is sent and the call fails
            ' as a write error.
            If mdlControl.CtsHoldingChkFlg Then
                If Not RSPort.CtsHolding Then
                    GoTo Err
                End If
            End If
            RSPort.Write(tmp1)
        Else
            Dim wktbl() As Byte
            ' An empty command becomes a one element array, so a single zero byte is sent.
            If (Wcmd = "") Then
                ReDim wktbl(0)
            Else
                ' The command is hexadecimal text: "0A1" is padded to "0A10" and sent as the two
                ' bytes 0x0A and 0x10.
                wktbl = TextToBinary(Wcmd)
            End If
            If mdlControl.CtsHoldingChkFlg Then
                If Not RSPort.CtsHolding Then
                    GoTo Err
                End If
            End If
            RSPort.Write(wktbl, 0, wktbl.Length)
        End If
        Return True
Err:
        IO_Error = -3
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIOWrite(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        ' Every write failure, including the CTS check, also clears this shared flag.
        mdlCommon.std_IsTestable = False
        Return False
    End Function

    '入力　コモン
    Public Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean
        ' Static locals survive between calls on the same instance, so data after a delimiter is
        ' kept and returned by the next read.
        Static strBuf As Object
        Static binBuf(-1) As Byte
        Static binLen As Short
        On Error GoTo Err
        Dim strTmp1 As String
        Dim flgTimeOut As Boolean
        Dim tmp1 As Object
        Dim pos As Long
        Dim restLen As Integer
        Dim rdTbl() As Byte, wkTbl() As Byte, restTbl() As Byte
        Dim rdLen As Short, newLen As Short, T1 As Short, T2 As Short, restCnt As Short
        ' IO_Busy is cleared on every exit from this function, including Err.
        IO_Busy = True
        IO_Error = 0
        flgTimeOut = False
        If (IO_InputMode = 0) Then 'テキストモードなら
            strTmp1 = Delimiter
            ' TimeOut seconds times 10 times 100 in Start_Timer gives milliseconds, e.g. 5 becomes
            ' 5000 ms.
            Start_Timer(TimeOut * 10)
            ' Leftover data is checked before polling, so a second buffered message returns at
            ' once without waiting on the port.
            If Len(strBuf) <> 0 Then GoTo TxtCheck
TxtRead:
            If (IO_Read_DoEvents) Then Application.DoEvents()
            tmp1 = ""
            If RSPort.BytesToRead > 0 Then tmp1 = RSPort.ReadExisting() ' Mono's ReadExisting waits for data when none is there
            If tmp1 <> "" Then
                strBuf = strBuf + tmp1
                tmp1 = ""
            Else
                ' A stop request is honoured only on a pass with no new data, and the buffer is
                ' kept for the next call.
                If IO_Read_Stop Then
                    IO_Busy = False
                    Stop_Timer()
                    Return False
                End If
            End If
TxtCheck:
            If strTmp1 <> "" Then
                ' With buffer "OK" CR LF "NG" CR LF and a CR LF delimiter, pos is 3, Rcmd gets the
                ' first 4 characters including the delimiter, and the remaining 4 stay buffered.
                pos = InStr(1, strBuf, strTmp1)
                If pos <> 0 Then
                    Rcmd = Mid(strBuf, 1, pos - 1 + Len(strTmp1))
                    restLen = Len(strBuf) - Len(Rcmd)
                    If restLen >= 1 Then
                        strBuf = Mid(strBuf, Len(Rcmd) + 1, restLen)
                    Else
                        strBuf = ""
                    End If
                    GoTo TxtEnd
                End If
            End If
            ' With Rnum set, the whole buffer is returned once it holds at least Rnum characters,
            ' so the result can be longer than Rnum.
            If Rnum <> 0 Then
                If Len(strBuf) >= Rnum Then
                    Rcmd = strBuf
                    strBuf = ""
                    GoTo TxtEnd
                End If
            End If
            ' On timeout the partial buffer is handed back and cleared, and the call fails with
            ' -4.
            If TimeOut <> 0 Then
                If Check_Timer() Then
                    Stop_Timer()
                    flgTimeOut = True
                End If
                If flgTimeOut Then
                    If (Msg_Show) Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Rcmd = strBuf
                    strBuf = ""
                    IO_Busy = False
                    IO_Error = -4
                    Return False
                End If
            End If
            GoTo TxtRead
TxtEnd:
        Else
            Start_Timer(TimeOut * 10)
            If binLen <> 0 Then GoTo BinCheck
BinRead:
            If (IO_Read_DoEvents) Then Application.DoEvents()
            ' With nothing waiting this makes an empty array, so Read asks for zero bytes and the
            ' else branch runs.
            ReDim rdTbl(RSPort.BytesToRead - 1)
            RSPort.Read(rdTbl, 0, rdTbl.GetLength(0))
            If rdTbl.GetLength(0) <> 0 Then
                rdLen = rdTbl.GetLength(0)
                ' binLen and the counters are Short, so more than 32767 buffered bytes overflows
                ' and ends in the Err handler.
                newLen = binLen + rdLen
                ReDim Preserve binBuf(newLen - 1)
                T2 = 0
                For T1 = binLen To newLen - 1
                    binBuf(T1) = rdTbl(T2)
                    T2 = T2 + 1
                Next
                binLen = newLen
                ReDim rdTbl(0)
            Else
                If IO_Read_Stop Then
                    IO_Busy = False
                    Stop_Timer()
                    Return False
                End If
            End If
BinCheck:
            If binLen <> 0 Then
                ' BinDlm only switches delimiter scanning on; the byte actually searched for is
                ' BinDlmVal.
                If BinDlm <> "" Then
                    For pos = 0 To UBound(binBuf)
                        If binBuf(pos) = BinDlmVal Then
                            ReDim wkTbl(pos)
                            For T1 = 0 To pos
                                wkTbl(T1) = binBuf(T1)
                            Next
                            Rcmd = BinaryToText(wkTbl)
                            ' For buffer 01 0D 02 and delimiter 0x0D, pos is 1, Rcmd is "010D",
                            ' restCnt is 1, and the buffer keeps just 02.
                            restCnt = UBound(binBuf) - pos
                            If restCnt >= 1 Then
                                ReDim restTbl(restCnt - 1)
                                T2 = 0
                                For T1 = pos + 1 To UBound(binBuf)
                                    restTbl(T2) = binBuf(T1)
                                    T2 = T2 + 1
                                Next
                                binBuf = restTbl
                                binLen = binBuf.GetLength(0)
                            Else
                                ' A one element array with binLen 0 counts as empty, because the
                                ' next append overwrites from index binLen.
                                ReDim binBuf(0)
                                binLen = 0
                            End If
                            GoTo BinEnd
                        End If
                    Next
                End If
            End If
            If TimeOut <> 0 Then
                If Check_Timer() Then
                    Stop_Timer()
                    flgTimeOut = True
                End If
                If flgTimeOut Then
                    ' With a delimiter set, running out of time is an error: the partial data
                    ' comes back as hex and the call fails with -4.
                    If BinDlm <> "" Then
                        If (Msg_Show) Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        If binLen <> 0 Then
                            Rcmd = BinaryToText(binBuf)
                        Else
                            Rcmd = ""
                        End If
                        ReDim binBuf(0)
                        binLen = 0
                        IO_Busy = False
                        IO_Error = -4
                        Return False
                    End If
                    ' Without a delimiter, the timeout is the normal end of a read, so everything
                    ' gathered in TimeOut seconds is returned as success; with TimeOut 0 only
                    ' IO_Read_Stop ends the loop.
                    If binLen <> 0 Then
                        Rcmd = BinaryToText(binBuf)
                    Else
                        Rcmd = ""
                    End If
                    ReDim binBuf(0)
                    binLen = 0
                    GoTo BinEnd
                End If
            End If
            GoTo BinRead
BinEnd:
        End If
        IO_Busy = False
        Stop_Timer()
        ' A stop request raised during the read makes even a completed read report False, although
        ' Rcmd has already been set.
        If IO_Read_Stop Then
            Return False
        End If
        Return True
Err:
        ' The timer is stopped here as well, so a failed read leaves no pending timeout for the
        ' next call.
        Stop_Timer()
        IO_Busy = False
        IO_Error = -4
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Return False
    End Function

    ''' <summary>
    ''' The interval is in tenths of a second, multiplied by 100 to get milliseconds; zero or less
    ''' leaves the timer off, so Check_Timer stays False.
    ''' </summary>
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        If Interval > 0 Then
            TimerTrack.Interval = CInt(Interval * 100)
            TimerTrack.Enabled = True
        End If
    End Sub
    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub
    Private Function Check_Timer() As Boolean
        Return Timer_Flag
    End Function
    Private Sub TimerTrack_Tick(Sender As Object, e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub
    Private Function TextToBinary(ByRef Txt) As Byte()
        Dim BinTbl() As Byte
        Dim T1, T2, T3, T4 As Short
        Dim str1 As String
        ' Odd length text gets a trailing "0", so the last digit becomes the high nibble, e.g. "A"
        ' is sent as 0xA0.
        If (Len(Txt) Mod 2 <> 0) Then
            Txt = Txt & "0"
        End If
        T2 = 1
        T4 = 0
        T3 = CShort(Len(Txt) / 2)
        ReDim BinTbl(T3 - 1)
        ' The For bound is fixed on entry, so reusing T3 inside the loop for each parsed byte does
        ' not change how many pairs are read.
        For T1 = 1 To T3
            str1 = Mid(Txt, T2, 2)
            T3 = CShort(Val("&H" + str1))
            BinTbl(T4) = CByte(T3)
            T2 = T2 + 2
            T4 = T4 + 1
        Next
        Return BinTbl
    End Function

    ''' <summary>
    ''' Each byte becomes exactly two hex digits with no separators, e.g. 0x0A and 0xFF give "0AFF".
    ''' </summary>
    Private Function BinaryToText(ByRef BinTbl() As Byte)
        Dim T1 As Short, str2 As String, str1 As String, Txt As String
        Txt = ""
        For T1 = 0 To UBound(BinTbl)
            str1 = Hex(BinTbl(T1))
            If (Len(str1) = 1) Then
                str2 = "0" + UCase(str1)
            Else
                str2 = UCase(str1)
            End If
            Txt = Txt & str2
        Next
        Return Txt
    End Function
End Class
