' Wraps one TcpClient as a text link. SGIOOpen connects to Host and PortNum, SGIOWrite sends ASCII
' text with Delimiter appended, SGIORead collects ASCII text until Delimiter, a length or TimeOut,
' and SGIOClose closes the client. An error in any of these four returns False, sets IO_Error to a
' negative code (-1 open, -2 close, -3 write, -4 read or timeout) and, when Msg_Show is set, shows
' a message box. SGIORead keeps unused text in a static buffer between calls, so a second reply
' that arrived with the first is returned by the next call. Telnet_Read and TelnetByteWrite move
' raw bytes through bytReceiveData and bytSendData instead.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.Net.Sockets

Public Class SGLAN

    ''' <summary>
    ''' Created once, in New. SGIOClose closes it and nothing here creates another, and a closed
    ''' TcpClient cannot connect again, so SGIOOpen after SGIOClose on the same instance ends at
    ''' OpenError with -1.
    ''' </summary>
    Dim TcpLan As TcpClient
    Private d_Host As String
    Private d_PortNum As Integer
    Private d_Delimiter As String

    ''' <summary>
    ''' Timeout in seconds for SGIORead and Telnet_Read. Start_Timer receives TimeOut * 10 and
    ''' multiplies by 100, so the default 10 gives a 10000 ms timer; zero starts no timer at all.
    ''' </summary>
    Private d_TimeOut As Integer
    Dim IO_d_WrtAddDelimiter As Boolean

    Dim IO_d_Open_State As Boolean
    Dim IO_d_Read_Stop As Boolean
    Dim IO_d_Error As Integer
    Dim IO_d_Busy As Boolean
    Dim IO_d_Read_DoEvents As Boolean

    ''' <summary>
    ''' When True, every error path shows a modal MessageBox, so the calling thread waits for the
    ''' user to dismiss it before the function returns False.
    ''' </summary>
    Public Msg_Show As Boolean

    ''' <summary>
    ''' A Windows Forms timer, as its Tick event and Interval show. Tick is raised through the
    ''' message loop, so during a read it can only set Timer_Flag when the loop pumps messages with
    ''' Application.DoEvents, which depends on IO_Read_DoEvents.
    ''' </summary>
    Dim WithEvents TimerTrack As Timer

    ''' <summary>
    ''' Set by TimerTrack_Tick and read by Check_Timer; Start_Timer clears it so that a Tick left
    ''' from an earlier read cannot end the next one.
    ''' </summary>
    Dim Timer_Flag As Boolean

    ''' <summary>
    ''' Only fills defaults and creates the TcpClient; no connection exists until SGIOOpen.
    ''' </summary>
    Public Sub New()
        d_Host = "localhost"
        d_PortNum = 80
        d_Delimiter = ControlChars.CrLf

        d_TimeOut = 10
        IO_d_WrtAddDelimiter = True

        IO_d_Open_State = False
        IO_d_Error = 0
        IO_d_Busy = False
        IO_d_Read_DoEvents = True
        Msg_Show = True
        TimerTrack = New Timer

        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        TcpLan = New TcpClient()
        ' ---------------------------------------------------------------
        'To Here
        ' ---------------------------------------------------------------
    End Sub

    ' ---------------------------------------------------------------
#Region " TCPClient Class Properties  From Here"

    Public Property Host As String ' HostName
        Get
            Host = d_Host
        End Get
        Set(Value As String)
            d_Host = Value
        End Set
    End Property

    Public Property PortNum As Integer ' PortNumber
        Get
            PortNum = d_PortNum
        End Get
        Set(Value As Integer)
            d_PortNum = Value
        End Set
    End Property

    ''' <summary>
    ''' Counts bytes still waiting in the socket; text that SGIORead already holds in its static
    ''' buffer is not included.
    ''' </summary>
    Public ReadOnly Property Available As Integer
        Get
            Available = TcpLan.Available
        End Get
    End Property

    ''' <summary>
    ''' Setting this swaps the socket under TcpLan, so every later GetStream in the I/O methods
    ''' works on the new socket.
    ''' </summary>
    Public Property Socket As System.Net.Sockets.Socket
        Get
            Socket = TcpLan.Client
        End Get
        Set(value As System.Net.Sockets.Socket)
            TcpLan.Client = value
        End Set

        ' SocketProperty
    End Property

    Public ReadOnly Property Connected As Boolean
        Get
            Connected = TcpLan.Connected
        End Get

        ' ReadOnly Connected
    End Property

    Public Property ExclusiveAddressUse As Boolean
        Get
            ExclusiveAddressUse = TcpLan.ExclusiveAddressUse
        End Get
        Set(Value As Boolean)
            TcpLan.ExclusiveAddressUse = Value
        End Set
    End Property

    Public Property LingerState As System.Net.Sockets.LingerOption
        Get
            LingerState = TcpLan.LingerState
        End Get
        Set(value As System.Net.Sockets.LingerOption)
            TcpLan.LingerState = value
        End Set

        ' LingerState
    End Property

    Public Property NoDelay As Boolean
        Get
            NoDelay = TcpLan.NoDelay
        End Get
        Set(value As Boolean)
            TcpLan.NoDelay = value
        End Set

        ' NoDelay
    End Property

    Public Property ReceiveBufferSize As Integer
        Get
            ReceiveBufferSize = TcpLan.ReceiveBufferSize
        End Get
        Set(Value As Integer)
            TcpLan.ReceiveBufferSize = Value
        End Set
    End Property

    ''' <summary>
    ''' In milliseconds, with 0 meaning no limit. This, not TimeOut, bounds a blocking ns.Read in
    ''' SGIORead, because the timer is only checked after Read returns; a Read that hits this limit
    ''' raises an error that ends in ReadError.
    ''' </summary>
    Public Property ReceiveTimeout As Integer
        Get
            ReceiveTimeout = TcpLan.ReceiveTimeout
        End Get
        Set(Value As Integer)
            TcpLan.ReceiveTimeout = Value
        End Set
    End Property

    Public Property SendBufferSize As Integer
        Get
            SendBufferSize = TcpLan.SendBufferSize
        End Get
        Set(Value As Integer)
            TcpLan.SendBufferSize = Value
        End Set
    End Property

    Public Property SendTimeout As Integer
        Get
            SendTimeout = TcpLan.SendTimeout
        End Get
        Set(Value As Integer)
            TcpLan.SendTimeout = Value
        End Set
    End Property

#End Region
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
#Region " I/O Port Power On Reset Properties From Here"

    ''' <summary>
    ''' Appended by SGIOWrite and searched for by SGIORead; an empty string turns both off, leaving
    ''' reads to end by Rnum, TimeOut or IO_Read_Stop.
    ''' </summary>
    Public Property Delimiter As String   'Break Keys
        Get
            Delimiter = d_Delimiter
        End Get
        Set(Value As String)
            d_Delimiter = Value
        End Set
    End Property

    Public Property IO_WrtAddDelimiter As Boolean
        Get
            IO_WrtAddDelimiter = IO_d_WrtAddDelimiter
        End Get
        Set(Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    ''' <summary>
    ''' Values outside 0 to 600 seconds are dropped without an error, so setting 700 keeps the
    ''' previous value.
    ''' </summary>
    Public Property TimeOut As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(Value As Integer)
            If Value >= 0 And Value <= 600 Then
                d_TimeOut = Value
            End If
        End Set
    End Property

    Public Property IO_Read_DoEvents As Boolean
        Get
            IO_Read_DoEvents = IO_d_Read_DoEvents
        End Get
        Set(Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    ''' <summary>
    ''' Set from outside to abandon a read. Nothing in this class clears it, so every later SGIORead
    ''' also returns False until the caller resets it.
    ''' </summary>
    Public Property IO_Read_Stop As Boolean
        Get
            IO_Read_Stop = IO_d_Read_Stop
        End Get
        Set(Value As Boolean)
            IO_d_Read_Stop = Value
        End Set
    End Property

    Public Property IO_Open_State As Boolean
        Get
            IO_Open_State = IO_d_Open_State
        End Get
        Set(Value As Boolean)
            IO_d_Open_State = Value
        End Set
    End Property

    Public Property IO_Error As Integer
        Get
            IO_Error = IO_d_Error
        End Get
        Set(Value As Integer)
            IO_d_Error = Value
        End Set
    End Property

    Public Property IO_Busy As Boolean
        Get
            IO_Busy = IO_d_Busy
        End Get
        Set(Value As Boolean)
            IO_d_Busy = Value
        End Set
    End Property

#End Region
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' function   : SIOOpen
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
#Region " SIOOpen From Here "

    ''' <summary>
    ''' Connect blocks until the connection is made or fails. Any exception goes to OpenError, which
    ''' leaves IO_Open_State unchanged.
    ''' </summary>
    Function SGIOOpen() As Boolean
        On Error GoTo OpenError
        IO_Error = 0
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        TcpLan.Connect(Host, PortNum)
        IO_Open_State = True
        SGIOOpen = True
        Exit Function

OpenError:
        IO_Error = -1
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIOOpen(TCP/IP) !" & Chr(13) & Chr(10), "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        SGIOOpen = False

    End Function

#End Region
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' functione   : SGIOClose
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
#Region " SGIOClose "

    ''' <summary>
    ''' IO_Open_State is cleared only when Close returns without error; the text buffered inside
    ''' SGIORead is not cleared here.
    ''' </summary>
    Function SGIOClose() As Boolean
        On Error GoTo CloseError
        IO_Error = 0
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        TcpLan.Close()
        IO_Open_State = False
        SGIOClose = True
        Exit Function

CloseError:
        IO_Error = -2
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIOClose(TCP/IP) !", "TCP/IP" & Chr(13) & Chr(10), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        SGIOClose = False

    End Function

#End Region
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' function   : SGIOWrite
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
#Region " SGIOWrite From Here "

    ''' <summary>
    ''' Wcmd is untyped; with Option Strict Off, Wcmd + Delimiter concatenates when Wcmd is a
    ''' string. ASCII encoding sends any character above 0x7F as '?'. For example, "ABCD" with the
    ''' default CrLf becomes six bytes. Any exception, including GetStream on an unconnected client,
    ''' ends at WriteError.
    ''' </summary>
    Function SGIOWrite(Wcmd) As Boolean
        On Error GoTo WriteError
        IO_Error = 0
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        Dim Tcmd As String
        Dim strSendData As Object
        Dim bytSendData() As Byte
        Dim ns As NetworkStream

        Tcmd = Delimiter
        If IO_WrtAddDelimiter Then
            strSendData = Wcmd + Tcmd
        Else
            strSendData = Wcmd
        End If

        ns = TcpLan.GetStream()

        bytSendData = System.Text.ASCIIEncoding.ASCII.GetBytes(strSendData)
        If ns.CanWrite Then
            ns.Write(bytSendData, 0, bytSendData.Length)
        Else
            ' A stream that cannot be written is handled like an exception and also gives -3.
            GoTo WriteError
        End If

        SGIOWrite = True
        ' ---------------------------------------------------------------
        'To Here
        ' ---------------------------------------------------------------
        Exit Function

WriteError:
        IO_Error = -3
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIOWrite(TCP/IP) !" & Chr(13) & Chr(10), "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        SGIOWrite = False

    End Function

#End Region
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' function   : SGIORead
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
#Region " SGIORead From Here "

    ''' <summary>
    ''' Returns one reply in Rcmd: either text up to and including Delimiter, or everything held
    ''' once at least Rnum characters have gathered. With nothing buffered and nothing waiting, it
    ''' returns True at once with Rcmd empty, so callers poll until Rcmd is non-empty. A timeout
    ''' returns False with the partial text and IO_Error -4, while a stop returns False with
    ''' IO_Error 0.
    ''' </summary>
    Function SGIORead(ByRef Rcmd As Object, Optional Rnum As Integer = 0) As Boolean
        On Error GoTo ReadError
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        Dim Tcmd As String
        Dim TimeOutFlg As Boolean
        ' Static, so it lives as long as this instance and carries text across calls. What
        ' followed a delimiter is parsed first on the next call, and so is anything a timeout or a
        ' stop left behind.
        Static Temp As Object
        Dim X As Long
        Dim Y As Integer

        Dim ns As NetworkStream

        ' The upper bound is 3072, so each Read takes at most 3073 bytes; a longer reply builds up
        ' in Temp over several passes.
        Dim bytresp(3072) As Byte
        Dim II As Integer

        ' Every call waits 50 ms and pumps messages before anything else, so a loop polling
        ' SGIORead runs at most about 20 times a second even when nothing has arrived.
        System.Threading.Thread.Sleep(50)
        Application.DoEvents()

        IO_Busy = True
        IO_Error = 0
        Tcmd = ""

        TimeOutFlg = False
        Tcmd = Delimiter

        ns = TcpLan.GetStream()

        ' Buffered text is parsed before the socket is touched. The jump to JmpTimkan skips Read
        ' and the stop test, so a reply already held is returned without waiting for new bytes.
        ' Only if the held text completes nothing does the loop go on to Read.
        If Len(Temp) <> 0 Then
            If TimeOut Then Start_Timer(TimeOut * 10)
            GoTo JmpTimkan
        End If

        ' Reached only with an empty buffer: no waiting bytes gives an immediate True with Rcmd
        ' empty, and no timer is started.
        If Not ns.DataAvailable Then
            IO_Busy = False
            Rcmd = ""
            SGIORead = True
            Exit Function
        End If


        ' The timer starts only after data has been seen, so TimeOut limits how long a started
        ' reply may take to finish, not the wait for its first byte.
        If TimeOut Then Start_Timer(TimeOut * 10)

        Do

            If IO_Read_DoEvents Then Application.DoEvents()
            'Receive code
            II = ns.Read(bytresp, 0, bytresp.Length)

            ' Read waits for at least one byte and returns 0 once the peer has closed, which adds
            ' nothing here. ASCII decoding turns any byte above 0x7F into '?'.
            Temp += System.Text.Encoding.ASCII.GetString(bytresp, 0, II)

            ' This is checked only after Read returns, so setting IO_Read_Stop cannot interrupt a
            ' Read that is still waiting. Rcmd and the buffer are left as they are.
            If IO_Read_Stop Then
                IO_Busy = False
                Stop_Timer()
                SGIORead = False
                Exit Function
            End If

JmpTimkan:
            If Tcmd <> "" Then
                ' InStr gives the 1-based start of the delimiter. For Temp "OK" & CrLf & "NX" (6
                ' chars), X is 3 and Rcmd takes the 4 characters "OK" & CrLf. Y is then 2, and
                ' Temp keeps "NX" for the next call; when Y is 0 the buffer is emptied.
                X = InStr(1, Temp, Tcmd)
                If X <> 0 Then
                    Rcmd = Mid(Temp, 1, X - 1 + Len(Tcmd))
                    Y = Len(Temp) - Len(Rcmd)
                    If Y >= 1 Then
                        Temp = Mid(Temp, Len(Rcmd) + 1, Y)
                    Else
                        Temp = ""
                    End If

                    GoTo REND
                End If
            End If

            ' Rnum is a minimum, not a cut: once Temp holds at least Rnum characters the whole
            ' buffer is returned, so Rnum 10 with 14 held gives all 14. The delimiter test runs
            ' first and wins when both apply.
            If Rnum <> 0 Then
                If Len(Temp) >= Rnum Then
                    Rcmd = Temp
                    Temp = ""
                    GoTo REND
                End If
            End If

            ' With TimeOut 0 this block is skipped, and the loop ends only by delimiter, Rnum,
            ' stop or an error. On timeout the partial text goes to Rcmd but also stays in Temp,
            ' so the next call sees it again.
            If TimeOut Then
                If Check_Timer() Then
                    Stop_Timer()
                    TimeOutFlg = True
                End If
                If TimeOutFlg Then
                    If (Msg_Show) Then MessageBox.Show("Comunnication is TimeOut in SGIORead(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Rcmd = Temp
                    IO_Busy = False
                    IO_Error = -4
                    SGIORead = False
                    Exit Function
                End If
            End If

        Loop While True


REND:
        IO_Busy = False
        Stop_Timer()

        ' When IO_Read_Stop was already set on entry, a reply taken from the buffer through
        ' JmpTimkan still lands in Rcmd, but the result is False.
        If IO_Read_Stop Then
            SGIORead = False
        Else
            SGIORead = True
        End If
        Exit Function

' Any exception, such as GetStream without a connection or a Read that hits ReceiveTimeout, ends
' here with the same -4 a timeout gives, and Temp is kept as it was.
ReadError:
        Stop_Timer()
        IO_Busy = False
        IO_Error = -4
        If (Msg_Show) Then MessageBox.Show("Error occured in SGIORead(TCP/IP) !" & Chr(13) & Chr(10), "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        SGIORead = False
        ' ---------------------------------------------------------------
        'To Here
        ' ---------------------------------------------------------------

    End Function

#End Region

    ''' <summary>
    ''' Interval arrives in tenths of a second and is turned into milliseconds: TimeOut 10 arrives
    ''' as 100 and becomes 10000. Callers only call this when TimeOut is nonzero, which keeps
    ''' Interval at 1000 or more.
    ''' </summary>
    Private Sub Start_Timer(Interval As Double)
        Timer_Flag = False
        TimerTrack.Interval = Interval * 100
        TimerTrack.Enabled = True
    End Sub

    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub

    Private Function Check_Timer() As Boolean
        Check_Timer = Timer_Flag
    End Function

    ''' <summary>
    ''' The timer is not stopped here; it keeps ticking until Stop_Timer, and the flag simply stays
    ''' True.
    ''' </summary>
    Private Sub TimerTrack_Tick(Sender As Object, e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub

    ''' <summary>
    ''' Copies one Read's worth, up to 1025 bytes, into bytReceiveData sized to fit, and puts the
    ''' count in LAN_bytesTotal; for example, 5 bytes give bytReceiveData(0 To 4) and LAN_bytesTotal
    ''' 5. It uses no delimiter, never sees SGIORead's buffer, and leaves IO_Error and IO_Busy
    ''' unchanged.
    ''' </summary>
    Function Telnet_Read() As Boolean
        On Error GoTo ReadError

        Dim TimeOutFlg As Boolean

        Dim ns As NetworkStream
        Dim bytresp(1024) As Byte
        Dim I As Long, II As Integer

        ns = TcpLan.GetStream()

        TimeOutFlg = False

        ' Here the timer runs from the start, so TimeOut bounds the wait for the first byte; with
        ' TimeOut 0 the loop waits for data without limit.
        If TimeOut Then Start_Timer(TimeOut * 10)

        Do

            If IO_Read_DoEvents Then Application.DoEvents()

            ' Read is only called when bytes are waiting, so it does not block and II is at least
            ' 1, which keeps the ReDim bound at 0 or more.
            If ns.DataAvailable Then
                II = ns.Read(bytresp, 0, bytresp.Length)
                ReDim bytReceiveData(II - 1)
                LAN_bytesTotal = II
                For I = 0 To II - 1
                    bytReceiveData(I) = bytresp(I)
                Next I
                Exit Do
            End If
            ' ---------------------------------------------------------------
            'To Here
            ' ---------------------------------------------------------------


            If TimeOut Then
                If Check_Timer() Then
                    Stop_Timer()
                    TimeOutFlg = True
                End If
                If TimeOutFlg Then
                    ' A timeout returns False and leaves bytReceiveData and LAN_bytesTotal holding
                    ' whatever the previous call put there.
                    If (Msg_Show) Then MessageBox.Show("Comunnication is TimeOut in Telnet_Read(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Telnet_Read = False
                    Exit Function
                End If
            End If

        Loop While True

        Stop_Timer()

        Telnet_Read = True
        Exit Function

ReadError:
        Stop_Timer()
        If (Msg_Show) Then MessageBox.Show("Error occured in Telnet_Read(TCP/IP) !" & Chr(13) & Chr(10), "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Telnet_Read = False

    End Function


    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    ' function   : TelnetByteWrite
    ' ---------------------------------------------------------------
    ' ---------------------------------------------------------------
    Function TelnetByteWrite() As Boolean
        ' Sends bytSendData exactly as it stands, with no Delimiter and no encoding; this is the
        ' shared array, not the local of the same name inside SGIOWrite. Failure returns False but
        ' leaves IO_Error unchanged.
        On Error GoTo WriteError
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        Dim ns As NetworkStream

        ns = TcpLan.GetStream()

        If ns.CanWrite Then
            ns.Write(bytSendData, 0, bytSendData.Length)
        Else
            GoTo WriteError
        End If

        TelnetByteWrite = True
        ' ---------------------------------------------------------------
        'To Here
        ' ---------------------------------------------------------------
        Exit Function

WriteError:
        If (Msg_Show) Then MessageBox.Show("Error occured in TelnetByteWrite(TCP/IP) !" & Chr(13) & Chr(10), "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        TelnetByteWrite = False

    End Function

End Class
