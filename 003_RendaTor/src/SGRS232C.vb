' Wraps a System.IO.Ports.SerialPort so a caller can exchange delimiter-ended text or hex-encoded
' binary with a device. It is configured through properties and driven by the SGIO open, write,
' read and close functions. Most line settings reach the port only while it is closed, and writes
' to them while it is open are silently dropped. SGIORead polls the port in a loop, keeps
' unconsumed data in Static buffers between calls, and detects its timeout through a Windows Forms
' timer whose Tick sets a flag. SGIORead2 instead relies on SerialPort.ReadLine and the port's
' ReadTimeout. Each SGIO function resets IO_Error to 0 and sets a negative code on failure (-1
' open, -2 close, -3 write, -4 read or timeout), showing a MessageBox when Msg_Show is True.
Imports System.IO.Ports

Public Class SGRS232C

    ''' <summary>
    ''' The RSobj setter can replace this object, and every property and I/O function then works on
    ''' the new instance, which gets none of the constructor defaults.
    ''' </summary>
    Dim RSPort As New System.IO.Ports.SerialPort                          '.NET RS232C I/O Port

    '*** 標準 RS232C Property ***

    Dim PortName() As String

    '(1) Module Level Property Field
    Dim d_BaudRate As Double
    Dim d_BreakState As Boolean
    Dim d_DataBits As Integer
    Dim d_DiscardNull As Boolean
    Dim d_DtrEnable As Boolean
    Dim d_Handshake As System.IO.Ports.Handshake
    Dim d_NewLine As String
    Dim d_Parity As System.IO.Ports.Parity
    Dim d_ParityReplace As Byte
    Dim d_PortName As String
    Dim d_ReadBufferSize As Integer
    Dim d_ReadTimeout As Integer
    Dim d_ReceiveBytesThreshold As Integer
    Dim d_RtsEnable As Boolean
    Dim d_StopBits As System.IO.Ports.StopBits
    Dim d_WriteBufferSize As Integer
    Dim d_WriteTimeout As Integer

    '* Property Arguments *
    Dim d_Delimiter As String
    Dim d_TimeOut As Integer
    Dim d_BinDlm As String
    Dim d_BinDlmVal As Byte

    '*** Class I/O Property ***

    '(1) Module Level Property Field
    Dim IO_d_WrtAddDelimiter As Boolean
    Dim IO_d_Read_DoEvents As Boolean
    Dim IO_d_Read_Stop As Boolean
    Dim IO_d_Open_State As Boolean
    ''' <summary>
    ''' Holds 0 after a successful SGIO call; each SGIO function clears it on entry, so it reflects
    ''' only the most recent call.
    ''' </summary>
    Dim IO_d_Error As Integer
    Dim IO_d_Busy As Boolean
    ''' <summary>
    ''' 0 selects delimiter text mode in SGIOWrite and SGIORead; any other value selects hex binary
    ''' mode.
    ''' </summary>
    Dim IO_d_InputMode As Integer

    '(2) General Property Interface
    Public Msg_Show As Boolean

    '*** Class Timer Property ***

    '(1) Module Level Property Field
    Private WithEvents TimerTrack As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Start_Timer clears it and TimerTrack_Tick sets it; SGIORead polls it through Check_Timer to
    ''' detect its timeout.
    ''' </summary>
    Dim Timer_Flag As Boolean

    Public Sub New()                               'Constructor Procedure
        '*** 標準 RS232C Property Initial Value ***

        Dim i As Integer
        i = 0
        PortName = Nothing
        ' PortName grows one slot at a time with ReDim Preserve, so null or empty names never take
        ' a slot, and it stays Nothing when no ports are reported.
        For Each pname As String In My.Computer.Ports.SerialPortNames
            If pname IsNot Nothing Then
                If pname <> "" Then
                    ReDim Preserve PortName(i)
                    PortName(i) = pname
                    i = i + 1
                End If
            End If
        Next
        If RSPort IsNot Nothing Then
            If PortName IsNot Nothing AndAlso PortName.Length > 0 Then
                RSPort.PortName = PortName(0)
            Else
                RSPort.PortName = "COM1"
            End If
        End If
        RSPort.BaudRate = 38400                 'Serial port BaudRate
        RSPort.Parity = System.IO.Ports.Parity.None                       'Serial port Parity
        RSPort.DataBits = 8                'Serial port DataBit
        RSPort.StopBits = System.IO.Ports.StopBits.One                    'Serial port StopBit
        RSPort.Handshake = System.IO.Ports.Handshake.None                     'Serial port Handshake
        Delimiter = vbCrLf                       'Delimiter Character(CRLF)
        TimeOut = 30                   'Communication Timeout(30sec)
        ' NewLine is copied only here, so a later Delimiter change reaches the port only when
        ' SGIORead2 copies it again; until then SGIOWrite2 keeps the older line ending.
        RSPort.NewLine = Delimiter
        ' ReadTimeout is in milliseconds, so the default 30 s becomes 30000; later TimeOut changes
        ' do not update it, and only SGIORead2 reads it.
        RSPort.ReadTimeout = TimeOut * 1000

        '*** Class I/O Property Initial Value ***
        IO_d_WrtAddDelimiter = True             'Add Delimiter Characters when Write
        IO_d_Read_DoEvents = True               'Operating System's DoEvents Statement Execute
        IO_d_Read_Stop = False                  'Continuation Reading
        IO_d_Open_State = False                 'Port's Initial Close State
        IO_d_Error = 0                          'Error Number Initial Value(No-error)
        IO_d_Busy = False                       'System's Initial Operating State(Non-busy)
        IO_d_InputMode = 0                      'Delimiter Mode

        '*** General Property Initial Value ***
        Msg_Show = True                        'Error Message Display

        '*** Class Timer Property Initial Value ***
        TimerTrack.Enabled = False            'System's Initial Timer Flag(Timer Off)

    End Sub

    '*** Class Property ***
    Public Property RSobj() As SerialPort
        Get
            ' The live port object is returned, so anything done to it directly, such as opening
            ' it, bypasses IO_Open_State and the closed-port checks below.
            Return RSPort
        End Get
        Set(ByVal Value As SerialPort)
            RSPort = Value
        End Set
    End Property

    Public Property CommPort() As Integer
        Get
            Dim temp As Integer
            Dim max As Integer = Len(RSPort.PortName)
            ' The number is read from position 4 onward, e.g. "COM12" has length 5, so Mid takes 2
            ' characters, "12", which converts to 12; names without COM, or of 3 characters or
            ' fewer, give 0.
            If InStr(UCase(RSPort.PortName), "COM") <> 0 And max > 3 Then
                temp = Mid(RSPort.PortName, 4, max - 3)
            Else
                temp = 0
            End If
            CommPort = temp
        End Get
        Set(ByVal Value As Integer)
            ' Zero or negative numbers are ignored, as is any change while the port is open, all
            ' without an error.
            If Value > 0 And Not RSPort.IsOpen Then
                RSPort.PortName = "COM" & Value
            End If
        End Set
    End Property

    '*** 標準 RS232C Property ***
    Public Property DTREnable() As Boolean
        Get
            DTREnable = RSPort.DtrEnable
        End Get
        Set(ByVal Value As Boolean)
            ' Like the other line settings below, the new value is dropped without notice while
            ' the port is open, so close it before changing it.
            If Not RSPort.IsOpen Then
                RSPort.DtrEnable = Value
            End If
        End Set
    End Property

    Public Property EOFEnable() As Boolean
        Get
            EOFEnable = False
        End Get
        Set(ByVal Value As Boolean)
            If RSPort.IsOpen Then
            End If
        End Set
    End Property

    Public Property Handshaking() As Handshake
        Get
            Handshaking = RSPort.Handshake
        End Get
        Set(ByVal Value As Handshake)
            If Not RSPort.IsOpen Then
                RSPort.Handshake = Value
            End If
        End Set
    End Property

    Public Property InBufferSize() As Integer
        Get
            InBufferSize = RSPort.ReadBufferSize
        End Get
        Set(ByVal Value As Integer)
            ' Negative sizes are ignored along with any change while the port is open.
            If Value >= 0 And Not RSPort.IsOpen Then
                RSPort.ReadBufferSize = Value
            End If
        End Set
    End Property

    Public Property NullDiscard() As Boolean
        Get
            NullDiscard = RSPort.DiscardNull
        End Get
        Set(ByVal Value As Boolean)
            If Not RSPort.IsOpen Then
                RSPort.DiscardNull = Value
            End If
        End Set
    End Property

    Public Property OutBufferSize() As Integer
        Get
            OutBufferSize = RSPort.WriteBufferSize
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Not RSPort.IsOpen Then
                RSPort.WriteBufferSize = Value
            End If
        End Set
    End Property

    Public Property ParityReplace() As String
        Get
            ParityReplace = RSPort.ParityReplace
        End Get
        Set(ByVal Value As String)
            If Not RSPort.IsOpen Then
                ' The string must convert to a byte number, e.g. "63" stores 63; non-numeric text
                ' throws from CType. The getter returns the byte as decimal text.
                RSPort.ParityReplace = CType(Value, Byte)
            End If
        End Set
    End Property

    Public Property RThreshold() As Integer
        Get
            RThreshold = RSPort.ReceivedBytesThreshold
        End Get
        Set(ByVal Value As Integer)
            ' Applied only while the current ReceivedBytesThreshold is 0 and the value is not
            ' negative; unlike the other setters, this one does not test IsOpen.
            If Value >= 0 And RSPort.ReceivedBytesThreshold = 0 Then
                RSPort.ReceivedBytesThreshold = Value
            End If
        End Set
    End Property

    Public Property RTSEnable() As Boolean
        Get
            RTSEnable = RSPort.RtsEnable
        End Get
        Set(ByVal Value As Boolean)
            If Not RSPort.IsOpen Then
                RSPort.RtsEnable = Value
            End If
        End Set
    End Property

    Public Property Baudrate() As Double
        Get
            Baudrate = RSPort.BaudRate
        End Get
        Set(ByVal Value As Double)
            If Not RSPort.IsOpen Then
                RSPort.BaudRate = Value
            End If
        End Set
    End Property

    Public Property Parity() As Parity
        Get
            Parity = RSPort.Parity
        End Get
        Set(ByVal Value As Parity)
            If Not RSPort.IsOpen Then
                RSPort.Parity = Value
            End If
        End Set
    End Property

    Public Property DataBit() As Integer
        Get
            DataBit = RSPort.DataBits
        End Get
        Set(ByVal Value As Integer)
            If Not RSPort.IsOpen Then
                RSPort.DataBits = Value
            End If
        End Set
    End Property

    Public Property StopBit() As StopBits
        Get
            StopBit = RSPort.StopBits
        End Get
        Set(ByVal Value As StopBits)
            If Not RSPort.IsOpen Then
                RSPort.StopBits = Value
            End If
        End Set
    End Property

    Public Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal Value As String)
            ' SGIOWrite appends this in text mode and SGIORead searches for it. If it is empty,
            ' only Rnum or the timeout can end a text read.
            d_Delimiter = Value
        End Set
    End Property

    Public Property TimeOut() As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            '超過エラー
            If Value >= 0 And Value <= 600 Then
                d_TimeOut = Value
            End If
        End Set
    End Property

    Public Property BinDlm() As String
        Get
            BinDlm = d_BinDlm
        End Get
        Set(ByVal Value As String)
            ' In binary reads only whether this is empty matters: non-empty enables splitting at
            ' BinDlmVal, and empty makes SGIORead collect bytes until the timeout.
            d_BinDlm = Value
        End Set
    End Property

    Public Property BinDlmVal() As Byte
        Get
            BinDlmVal = d_BinDlmVal
        End Get
        Set(ByVal Value As Byte)
            ' This byte ends a binary record and is included at the end of the hex text SGIORead
            ' returns.
            d_BinDlmVal = Value
        End Set
    End Property

    Public ReadOnly Property PortOpen() As Boolean
        Get
            PortOpen = RSPort.IsOpen
        End Get
    End Property

    Public ReadOnly Property Input() As String
        Get
            If RSPort.IsOpen Then
                ' Takes whatever text is already buffered without waiting, so that text is no
                ' longer there for SGIORead's next poll.
                Input = RSPort.ReadExisting()
            Else
                Input = Nothing
            End If
        End Get
    End Property

    Public WriteOnly Property Output() As String
        Set(ByVal Value As String)
            If RSPort.IsOpen Then
                ' Sends the text as is, with no delimiter, and does nothing while the port is
                ' closed.
                RSPort.Write(Value)
            End If
        End Set
    End Property

    '*** Class I/O Property ***
    Public Property IO_WrtAddDelimiter() As Boolean
        Get
            IO_WrtAddDelimiter = IO_d_WrtAddDelimiter
        End Get
        Set(ByVal Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    Public Property IO_Read_DoEvents() As Boolean
        Get
            IO_Read_DoEvents = IO_d_Read_DoEvents
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    Public Property IO_Read_Stop() As Boolean
        Get
            IO_Read_Stop = IO_d_Read_Stop
        End Get
        Set(ByVal Value As Boolean)
            ' SGIORead tests it only on a poll that brought no new data, and both reads test it at
            ' the end, where it turns even a successful read into False; only the constructor and
            ' this setter change it.
            IO_d_Read_Stop = Value
        End Set
    End Property

    Public Property IO_Open_State() As Boolean
        Get
            IO_Open_State = IO_d_Open_State
        End Get
        Set(ByVal Value As Boolean)
            ' SGIOOpen and SGIOClose set it only on success, so it can differ from PortOpen when
            ' the port is opened or closed through RSobj.
            IO_d_Open_State = Value
        End Set
    End Property

    Public Property IO_Error() As Integer
        Get
            IO_Error = IO_d_Error
        End Get
        Set(ByVal Value As Integer)
            IO_d_Error = Value
        End Set
    End Property

    Public Property IO_Busy() As Boolean
        Get
            IO_Busy = IO_d_Busy
        End Get
        Set(ByVal Value As Boolean)
            ' The reads set it on entry and their Finally blocks clear it on every exit.
            IO_d_Busy = Value
        End Set
    End Property

    Public Property IO_InputMode() As Integer
        Get
            IO_InputMode = IO_d_InputMode
        End Get
        Set(ByVal Value As Integer)
            IO_d_InputMode = Value
        End Set
    End Property

    '*** Class Method ***

    '*** 標準 RS232C Method ***
    Public Function InBufClear() As Boolean
        ' Nothing here catches an exception from DiscardInBuffer, so any failure reaches the
        ' caller instead of returning False.
        RSPort.DiscardInBuffer()
        Return True
    End Function

    Public Property ReadTimeout() As Integer
        Get
            ReadTimeout = RSPort.ReadTimeout
        End Get
        Set(ByVal Value As Integer)
            If Not RSPort.IsOpen Then
                ' SGIORead2 itself changes ReadTimeout while the port is open when Term is True,
                ' and restores it afterwards.
                RSPort.ReadTimeout = Value
            End If
        End Set
    End Property

    Public Sub DiscardInBuffer()
        RSPort.DiscardInBuffer()
    End Sub

    Public Sub DiscardOutBuffer()
        RSPort.DiscardOutBuffer()
    End Sub

    '*** 標準 RS232C Accessory Method ***
    Public Function SGIOOpen() As Boolean               'Open RS232C port
        Try
            IO_Error = 0
            ' A failure here, such as a port that is already open or does not exist, becomes
            ' IO_Error -1 and a False result.
            RSPort.Open()
            IO_Open_State = True
        Catch ex As Exception
            IO_Error = -1
            If Msg_Show Then MessageBox.Show("Error occured in SGIOOpen(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
        Return True
    End Function

    Public Function SGIOClose() As Boolean              'Close RS232C port
        Try
            IO_Error = 0
            RSPort.Close()
            IO_Open_State = False
        Catch ex As Exception
            IO_Error = -2
            If Msg_Show Then MessageBox.Show("Error occured in SGIOClose(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
        Return True
    End Function

    Public Function SGIOWrite(ByVal Wcmd As String) As Boolean          'Write to RS232C port
        Dim Bin() As Byte
        Try
            IO_Error = 0
            If IO_InputMode = 0 Then   'Delimiter Mode
                ' In text mode Delimiter is appended only while IO_WrtAddDelimiter is True.
                RSPort.Write(If(IO_WrtAddDelimiter, Wcmd & Delimiter, Wcmd))
            Else                     'Binary Mode
                If Wcmd = "" Then
                    ' An empty command still sends one byte of value 0, since ReDim Bin(0) makes a
                    ' one-element array.
                    ReDim Bin(0)
                Else
                    ' Wcmd is read as hex text with two digits per byte, so "41420D" sends the
                    ' three bytes &H41, &H42 and &H0D.
                    Bin = TextToBinary(Wcmd)
                End If
                RSPort.Write(Bin, 0, Bin.Length)
            End If
        Catch ex As Exception
            IO_Error = -3
            If Msg_Show Then MessageBox.Show("Error occured in SGIOWrite(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
        Return True
    End Function
    Public Function SGIOWrite2(ByVal Wcmd As String) As Boolean          'Write to RS232C port
        Try
            IO_Error = 0
            ' WriteLine appends RSPort.NewLine, ignoring both IO_WrtAddDelimiter and IO_InputMode;
            ' the error code and message match SGIOWrite's.
            RSPort.WriteLine(Wcmd)
        Catch ex As Exception
            IO_Error = -3
            If Msg_Show Then MessageBox.Show("Error occured in SGIOWrite(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
        Return True
    End Function

    Public Function SGIORead(ByRef Rcmd As String, Optional ByVal Rnum As Integer = 0) As Boolean 'Read from RS232C port
        ' Static locals keep their values across calls on the same instance, so text or bytes
        ' received after a delimiter stay buffered for the next read.
        Static Rtmp As Object                   '受信データ
        Static Rtbl() As Byte = {}
        ' Count of bytes buffered in Rtbl; whenever it is nonzero, Rtbl holds exactly that many
        ' bytes.
        Static Ptbl As Short
        Dim Tout As Boolean
        Try
            IO_Busy = True
            IO_Error = 0
            Tout = False

            If IO_InputMode = 0 Then           'Delimiter Mode
                Dim Dlm As String = Delimiter        'Delimiter Characters
                ' Start_Timer scales by 100 ms, so TimeOut 30 gives 30 × 10 × 100 = 30000 ms.
                Start_Timer(TimeOut * 10)                 'Start Timeout
                ' Text left over from an earlier call is checked for a delimiter before any new
                ' data is read.
                If Len(Rtmp) <> 0 Then GoTo CheckText
                Do
                    ' DoEvents runs the message loop, which is also what lets TimerTrack raise
                    ' Tick while this loop runs on the timer's thread; without it Timer_Flag may
                    ' never be set.
                    If IO_Read_DoEvents Then Application.DoEvents()  'Other-task Execute
                    Dim Buf As Object = ""
                    Buf = RSPort.ReadExisting()
                    If Buf <> "" Then
                        Rtmp = Rtmp + Buf
                        Buf = ""
                    ElseIf IO_Read_Stop Then        'Quit Condition
                        Stop_Timer()                                 'Stop Timeout
                        Return False
                    End If
CheckText:
                    If Dlm <> "" Then
                        Dim p As Long
                        p = InStr(1, Rtmp, Dlm)
                        If p <> 0 Then
                            ' The result keeps the delimiter. For example, with Rtmp = "OK" &
                            ' vbCrLf & "NEXT" (8 characters), InStr gives 3, Rcmd takes 3 - 1 + 2
                            ' = 4 characters, and Remain is 4, so Rtmp becomes "NEXT".
                            Rcmd = Mid(Rtmp, 1, p - 1 + Len(Dlm))
                            Dim Remain As Integer = Len(Rtmp) - Len(Rcmd)
                            If Remain < 1 Then
                                Rtmp = ""
                            Else
                                Rtmp = Mid(Rtmp, Len(Rcmd) + 1, Remain)
                            End If
                            Exit Do
                        End If
                    End If
                    ' A found delimiter takes priority; otherwise, once Rnum or more characters
                    ' are buffered, the whole buffer is returned, which can be longer than Rnum.
                    If Rnum <> 0 Then
                        If Len(Rtmp) >= Rnum Then
                            Rcmd = Rtmp
                            Rtmp = ""
                            Exit Do
                        End If
                    End If
                    If TimeOut <> 0 Then
                        If Check_Timer() Then
                            Stop_Timer()
                            Tout = True
                        End If
                        If Tout Then
                            If Msg_Show Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            ' The partial text is returned, but Rtmp is not cleared, so the same
                            ' text is still buffered and checked first by the next call.
                            Rcmd = Rtmp
                            IO_Error = -4
                            Return False
                        End If
                    End If
                Loop
            Else            'Binary Mode
                Start_Timer(TimeOut * 10)                                'Start Timeout
                ' Bytes left over from an earlier call go straight to the delimiter scan.
                If Ptbl Then GoTo CheckBinary
                Do
                    Dim Rdtmp() As Byte
                    Dim Rdcount, Rdnum As Short
                    Dim i, j As Short

                    If IO_Read_DoEvents Then Application.DoEvents()  'Other-task Execute

                    ' When nothing is waiting, BytesToRead - 1 is -1 and ReDim makes an empty
                    ' array, so Read reads nothing and the append branch is skipped.
                    ReDim Rdtmp(RSPort.BytesToRead - 1)
                    RSPort.Read(Rdtmp, 0, Rdtmp.GetLength(0))
                    If Rdtmp.GetLength(0) Then
                        Rdcount = Rdtmp.GetLength(0)
                        Rdnum = Ptbl + Rdcount
                        ' Rtbl grows to hold the new bytes after the Ptbl bytes already there; the
                        ' counts are Short, so buffering more than 32767 bytes overflows and ends
                        ' in the Catch as error -4.
                        ReDim Preserve Rtbl(Rdnum - 1)
                        j = 0
                        For i = Ptbl To Rdnum - 1
                            Rtbl(i) = Rdtmp(j)
                            j = j + 1
                        Next
                        Ptbl = Rdnum
                        ReDim Rdtmp(0)
                    Else
                        If IO_Read_Stop Then        'Quit Condition
                            Stop_Timer()                                 'Stop Timeout
                            Return False
                        End If
                    End If
CheckBinary:
                    If Ptbl Then
                        If BinDlm <> "" Then
                            Dim Rdcmd(), Rdrest() As Byte
                            Dim Pos As Long, p, Rlen, k As Short

                            For Pos = 0 To UBound(Rtbl)
                                ' The first match ends the record. For example, Rtbl {&H01, &H0D,
                                ' &H02} with BinDlmVal &H0D gives Pos 1 and Rcmd "010D", and Rlen
                                ' 2 - 1 = 1 leaves {&H02} with Ptbl 1.
                                If Rtbl(Pos) = BinDlmVal Then   'Found Delimiter code
                                    ReDim Rdcmd(Pos)
                                    For p = 0 To Pos
                                        Rdcmd(p) = Rtbl(p)
                                    Next

                                    Rcmd = BinaryToText(Rdcmd)
                                    Rlen = UBound(Rtbl) - Pos
                                    If Rlen < 1 Then
                                        ' With nothing after the delimiter, the buffer resets to
                                        ' one zero byte and Ptbl 0, and the If Ptbl tests then
                                        ' treat it as empty.
                                        ReDim Rtbl(0)
                                        Ptbl = 0
                                    Else
                                        ReDim Rdrest(Rlen - 1)
                                        k = 0
                                        For p = Pos + 1 To UBound(Rtbl)
                                            Rdrest(k) = Rtbl(p)
                                            k = k + 1
                                        Next
                                        Rtbl = Rdrest
                                        Ptbl = Rtbl.GetLength(0)
                                    End If

                                    Exit Do
                                End If
                            Next
                        End If
                    End If
                    If TimeOut <> 0 Then
                        If Check_Timer() Then
                            Stop_Timer()
                            Tout = True
                        End If
                        If Tout Then                                         'Time Out
                            ' With BinDlm set, a timeout is a failure that returns the partial
                            ' bytes and discards them; without it, the timeout is the normal end
                            ' of a read and the collected bytes are returned as success.
                            If BinDlm <> "" Then
                                If Msg_Show Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                If Ptbl Then
                                    Rcmd = BinaryToText(Rtbl)
                                Else
                                    Rcmd = ""
                                End If
                                ReDim Rtbl(0)
                                Ptbl = 0
                                IO_Busy = False
                                IO_Error = -4
                                Return False
                            Else
                                If Ptbl Then
                                    Rcmd = BinaryToText(Rtbl)
                                Else
                                    Rcmd = ""
                                End If
                                ReDim Rtbl(0)
                                Ptbl = 0
                                Exit Do
                            End If
                        End If
                    End If
                Loop
            End If
        Catch ex As Exception
            IO_Error = -4
            If Msg_Show Then MessageBox.Show("Error occured in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        Finally
            ' Finally also runs for each Return inside Try, so the timer stops and IO_Busy clears
            ' on every exit.
            Stop_Timer()
            IO_Busy = False
        End Try
        ' A stop request turns even a completed read into False, and it stays set until the caller
        ' clears it.
        If IO_Read_Stop Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Unlike SGIORead, ReadLine strips the delimiter from the result and blocks for up to
    ''' RSPort.ReadTimeout milliseconds instead of using TimerTrack, and nothing is buffered between
    ''' calls.
    ''' </summary>
    Public Function SGIORead2(ByRef Rcmd As String, Optional ByVal Term As Boolean = False) As Boolean 'Read from RS232C port
        Dim Rtmp As String = ""                   '受信データ
        Dim Dlm As String = Delimiter
        Dim ReadTOut As Integer = RSPort.ReadTimeout

        Try
            IO_Busy = True
            IO_Error = 0

            ' NewLine is refreshed from Delimiter on every call, so a changed delimiter takes
            ' effect here.
            RSPort.NewLine = Delimiter

            If Term Then
                ' With Term set, ReadTimeout 0 makes the read non-waiting: ReadLine returns a line
                ' only if one is already complete in the buffer, and otherwise times out at once.
                RSPort.ReadTimeout = 0
            End If

            Rtmp = ""
            Rtmp = RSPort.ReadLine()

            If Rtmp <> "" Then
                Rcmd = Rtmp
            Else
                ' An empty line counts as an error and becomes IO_Error -4 through the general
                ' Catch.
                Throw New System.Exception()
            End If
        Catch ex As TimeoutException
            ' When TimeOut is 0 the timeout is swallowed: Rcmd is left unchanged, and the function
            ' returns True unless IO_Read_Stop is set.
            If TimeOut <> 0 Then
                If Msg_Show Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                ' Rtmp is still empty here because ReadLine threw before assigning it, so the
                ' caller receives an empty string.
                Rcmd = Rtmp
                IO_Busy = False
                IO_Error = -4
                Return False
            End If
        Catch ex As Exception
            IO_Error = -4
            If Msg_Show Then MessageBox.Show("Error occured in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        Finally
            IO_Busy = False

            ' Restores the Delimiter value read on entry, and the original ReadTimeout when Term
            ' changed it.
            Delimiter = Dlm
            If Term Then
                RSPort.ReadTimeout = ReadTOut
            End If
        End Try
        If IO_Read_Stop Then
            Return False
        Else
            Return True
        End If
    End Function

    '*** Class Timer Method ***
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False                     'Start Timer
        ' Interval is in tenths of a second, e.g. 300 becomes 30000 ms. The timer keeps ticking
        ' until Stop_Timer, and later ticks leave Timer_Flag True.
        TimerTrack.Interval = CInt(Interval * 100)
        TimerTrack.Enabled = True
    End Sub

    Private Sub Stop_Timer()                  'Stop Timer
        TimerTrack.Enabled = False
    End Sub

    Private Function Check_Timer() As Boolean
        Check_Timer = Timer_Flag               'Check Timeout
    End Function

    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TimerTrack.Tick
        ' Only sets the flag; SGIORead notices it on its next pass through the loop.
        Timer_Flag = True                    'Timeout Flag ON
    End Sub

    '*** Class Accessory Method ***
    Private Function TextToBinary(ByRef Txt As Object) As Byte()
        Dim StrLen, Strx As Short
        Dim Converi As String
        Dim Converio As Short
        Dim sptr As Short
        Dim Bin() As Byte

        ' Odd-length text gets a trailing "0", so "ABC" becomes "ABC0" and yields &HAB and &HC0;
        ' Val reads each pair as a hex literal.
        If Len(Txt) Mod 2 Then Txt = Txt & "0"
        sptr = 1
        StrLen = 0
        ReDim Bin(Len(Txt) / 2 - 1)
        For Strx = 1 To (Len(Txt) / 2)
            Converi = Mid(Txt, sptr, 2)
            Converio = Val("&H" & Converi)
            Bin(StrLen) = Converio
            sptr = sptr + 2
            StrLen = StrLen + 1
        Next
        Return Bin
    End Function

    Private Function BinaryToText(ByRef BinTbl() As Byte) As Object
        Dim Strx As Short
        Dim st, Ret As String
        Dim Txt As String

        Txt = ""
        For Strx = 0 To UBound(BinTbl)
            ' Each byte becomes two uppercase hex digits, padded with a leading zero, e.g. {&H0A,
            ' &HFF} gives "0AFF", the same form TextToBinary reads.
            Ret = Hex(BinTbl(Strx))
            If Len(Ret) = 1 Then
                st = "0" & UCase(Ret)
            Else
                st = UCase(Ret)
            End If
            Txt = Txt + st
        Next
        Return Txt
    End Function

End Class
