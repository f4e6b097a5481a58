' Wraps one TcpClient as a line-oriented ASCII command channel, using a Windows Forms timer for
' read timeouts. SGIOOpen connects to Host:PortNum, SGIOWrite sends text with Delimiter appended,
' SGIORead collects a reply until Delimiter, a character count or the timeout, and SGIOClose
' closes the client. Each SGIO call resets IO_Error to 0 and sets a negative code on failure: -1
' open, -2 close, -3 write, -4 read or timeout. A message box is also shown when Msg_Show is True.
' SGIORead keeps unconsumed text between calls, so a reply split over several reads, or several
' replies arriving in one read, are handed out one reply per call. Telnet_Read and TelnetByteWrite
' move raw bytes through bytReceiveData and bytSendData instead of strings.
Imports System
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Thread
Imports System.Windows.Forms.Timer

Public Class SGLAN
    'TCP Class
    Private TcpLan As New TcpClient
    Private d_Host As String = "localhost"
    Private d_PortNum As Integer = 80
    ''' <summary>
    ''' Appended by SGIOWrite and searched for by SGIORead; an empty string turns off delimiter
    ''' matching, so reads end only by length or timeout.
    ''' </summary>
    Private d_Delimiter As String = vbCrLf
    ''' <summary>
    ''' Seconds; Start_Timer receives TimeOut * 10 and multiplies by 100, so the default 10 gives a
    ''' 10000 ms timer interval.
    ''' </summary>
    Private d_TimeOut As Integer = 10
    Private IO_d_WrtAddDelimiter As Boolean = True
    Private IO_d_Open_State As Boolean = False
    ''' <summary>
    ''' Cancel request checked after each network read; nothing in the class sets it back to False,
    ''' so the caller must clear it before the next read.
    ''' </summary>
    Private IO_d_Read_Stop As Boolean
    ''' <summary>
    ''' 0 after a successful SGIO call; -1 to -4 identify which SGIO call failed.
    ''' </summary>
    Private IO_d_Error As Integer = 0
    Private IO_d_Busy As Boolean = False
    ''' <summary>
    ''' When True, the read loops pump the message queue on each pass, which keeps the UI
    ''' responsive, lets a handler set IO_Read_Stop and lets TimerTrack raise Tick.
    ''' </summary>
    Private IO_d_Read_DoEvents As Boolean = True
    Public Msg_Show As Boolean = True
    'Timer
    Private WithEvents TimerTrack As New System.Windows.Forms.Timer     '1000/1 sec
    ''' <summary>
    ''' Set by the Tick handler and cleared by Start_Timer; the read loops poll it through
    ''' Check_Timer to detect the timeout.
    ''' </summary>
    Private Timer_Flag As Boolean

#Region "Standard property define"
    Property Host() As String
        Get
            Return d_Host
        End Get
        Set(ByVal Value As String)
            d_Host = Value
        End Set
    End Property

    Property PortNum() As Integer
        Get
            Return d_PortNum
        End Get
        Set(ByVal Value As Integer)
            d_PortNum = Value
        End Set
    End Property

    'Get the number of bytes that have arrived and are available to be read.
    ReadOnly Property Available() As Integer
        Get
            Available = TcpLan.Available
        End Get
    End Property

    Property Socket() As Socket
        Get
            Socket = TcpLan.Client
        End Get
        Set(ByVal Value As Socket)
            TcpLan.Client = Value
        End Set
    End Property

    'Get whether a connection was successfully made on the last Connect.
    ReadOnly Property Connected() As Boolean
        Get
            Connected = TcpLan.Connected
        End Get
    End Property

    'Whether the Socket allows only one client to use a port.
    Property ExclusiveAddressUse() As Boolean
        Get
            ExclusiveAddressUse = TcpLan.ExclusiveAddressUse
        End Get
        Set(ByVal Value As Boolean)
            TcpLan.ExclusiveAddressUse = Value
        End Set
    End Property

    Property LingerState() As LingerOption
        Get
            LingerState = TcpLan.LingerState
        End Get
        Set(ByVal Value As LingerOption)
            TcpLan.LingerState = Value
        End Set
    End Property

    'Get and set the option that disables a delay when sending or receiving buffers that are not full.
    Property NoDelay() As Boolean
        Get
            NoDelay = TcpLan.NoDelay
        End Get
        Set(ByVal Value As Boolean)
            TcpLan.NoDelay = Value
        End Set
    End Property

    'The size of the receive buffer.
    Property ReceiveBufferSize() As Integer
        Get
            Return TcpLan.ReceiveBufferSize
        End Get
        Set(ByVal Value As Integer)
            TcpLan.ReceiveBufferSize = Value
        End Set
    End Property

    Property ReceiveTimeout() As Integer
        Get
            Return TcpLan.ReceiveTimeout
        End Get
        Set(ByVal Value As Integer)
            TcpLan.ReceiveTimeout = Value
        End Set
    End Property

    'The Size Of The Send Buffer.
    Property SendBufferSize() As Integer
        Get
            Return TcpLan.SendBufferSize
        End Get
        Set(ByVal Value As Integer)
            TcpLan.SendBufferSize = Value
        End Set
    End Property

    Property SendTimeout() As Integer
        Get
            Return TcpLan.SendTimeout
        End Get
        Set(ByVal Value As Integer)
            TcpLan.SendTimeout = Value
        End Set
    End Property

    Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal Value As String)
            d_Delimiter = Value
        End Set
    End Property

    Property IO_WrtAddDelimiter() As Boolean
        Get
            Return IO_d_WrtAddDelimiter
        End Get
        Set(ByVal Value As Boolean)
            IO_d_WrtAddDelimiter = Value
        End Set
    End Property

    'between 0~+600 sec; when 0 , no timeout
    Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            ' Values outside 0..600 are ignored and the previous timeout is kept; 0 disables the
            ' timer checks in every read.
            If Value >= 0 And Value <= 600 Then
                d_TimeOut = Value
            End If
        End Set
    End Property

    Property IO_Read_DoEvents() As Boolean
        Get
            Return IO_d_Read_DoEvents
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_DoEvents = Value
        End Set
    End Property

    Property IO_Read_Stop() As Boolean
        Get
            Return IO_d_Read_Stop
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Read_Stop = Value
        End Set
    End Property

    Property IO_Open_State() As Boolean
        Get
            Return IO_d_Open_State
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Open_State = Value
        End Set
    End Property

    Property IO_Error() As Integer
        Get
            Return IO_d_Error
        End Get
        Set(ByVal Value As Integer)
            IO_d_Error = Value
        End Set
    End Property

    Property IO_Busy() As Boolean
        Get
            Return IO_d_Busy
        End Get
        Set(ByVal Value As Boolean)
            IO_d_Busy = Value
        End Set
    End Property
#End Region

#Region "Standard SGIO function define"
    ''' <summary>
    ''' Connects synchronously to Host and PortNum; any exception jumps to S_ERR, so IO_Open_State
    ''' becomes True only after Connect returns.
    ''' </summary>
    Function SGIOOpen() As Boolean
        On Error GoTo S_ERR

        IO_Error = 0

        TcpLan.Connect(Host, PortNum)

        IO_Open_State = True

        ' Returning here keeps the success path from falling through into the error label below.
        Return True

S_ERR:
        IO_Error = -1
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIOOpen(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

    Function SGIOClose() As Boolean
        On Error GoTo S_ERR

        IO_Error = 0

        TcpLan.Close()
        IO_Open_State = False

        Return True

S_ERR:
        IO_Error = -2
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIOClose(TCP/IP) !", "TCP/IP" & vbCrLf, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Wcmd is untyped, so + joins it to the delimiter as text when it holds a string; ASCII
    ''' encoding turns any character above 127 into a '?' byte.
    ''' </summary>
    Function SGIOWrite(ByVal Wcmd) As Boolean
        On Error GoTo S_ERR

        IO_Error = 0

        Dim Wdata() As Byte
        Dim Wdelimiter As String = Delimiter
        Dim LAN_Stream As NetworkStream
        Dim Finalcmd

        If IO_WrtAddDelimiter = True Then
            Finalcmd = Wcmd + Wdelimiter
        Else
            Finalcmd = Wcmd
        End If

        LAN_Stream = TcpLan.GetStream
        Wdata = System.Text.Encoding.ASCII.GetBytes(Finalcmd)
        ' A stream that cannot be written is reported through the same -3 path as an exception.
        If LAN_Stream.CanWrite Then
            LAN_Stream.Write(Wdata, 0, Wdata.Length)
        Else
            GoTo S_ERR
        End If

        Return True
S_ERR:
        IO_Error = -3
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIOWrite(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True with Rcmd set to one reply, or to an empty string when nothing is buffered or
    ''' waiting, so callers poll; False means cancel, timeout or error. Rnum &gt; 0 ends a read once
    ''' at least Rnum characters are buffered, tested only after the delimiter search fails.
    ''' </summary>
    Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean
        On Error GoTo S_ERR

        ' Waits 50 ms and pumps messages once, giving a reply to a just-sent command time to
        ' arrive before DataAvailable is tested.
        Sleep(50)
        System.Windows.Forms.Application.DoEvents()
        IO_Busy = True
        IO_Error = 0

        Dim Rest As Integer
        Dim RData() As Byte
        Dim Rdelimiter As String
        Dim Di As Long
        Dim Total As Integer
        Dim LAN_Stream As NetworkStream
        Dim TimeOutFlag As Boolean = False
        ' A Static local keeps its value across calls on the same instance, so text received after
        ' a delimiter survives to the next SGIORead.
        Static Rbuffer

        Rdelimiter = Delimiter
        LAN_Stream = TcpLan.GetStream
        ' 3073-byte receive buffer; one Read may return only part of a reply, and the loop appends
        ' each part to Rbuffer.
        ReDim RData(1024 * 3)
        If Len(Rbuffer) <> 0 Then   'data left from the last read
            ' Buffered text skips the DataAvailable check. A complete reply already held is
            ' returned without touching the socket.
            If TimeOut Then
                Start_Timer(TimeOut * 10)
            End If
            GoTo Check_Data
        End If
        ' With no buffered text and nothing on the socket, the call returns at once instead of
        ' waiting.
        If Not (LAN_Stream.DataAvailable) Then
            IO_Busy = False
            Rcmd = ""
            Return True
        End If
        If TimeOut Then
            Start_Timer(TimeOut * 10)
        End If

Read_Loop:
        If IO_Read_DoEvents = True Then
            System.Windows.Forms.Application.DoEvents()
        End If

        ' Read blocks until data arrives unless ReceiveTimeout is set; the bytes are decoded as
        ' ASCII and appended to whatever remains from earlier reads.
        Total = LAN_Stream.Read(RData, 0, RData.Length)
        Rbuffer = Rbuffer + System.Text.Encoding.ASCII.GetString(RData, 0, Total)

        ' On cancel the bytes just read stay in Rbuffer and are seen by the next call.
        If IO_Read_Stop = True Then 'User cancel
            IO_Busy = False
            Stop_Timer()
            Return False
        End If

Check_Data:
        If Rdelimiter <> "" Then    'a character to end
            ' Example: Rbuffer "OK" & vbCrLf & "NEXT" gives Di = 3, so Rcmd takes 3 - 1 + 2 = 4
            ' characters including the delimiter, Rest = 8 - 4 = 4, and "NEXT" is kept for the
            ' next call.
            Di = InStr(1, Rbuffer, Rdelimiter)
            If Di Then
                Rcmd = Mid(Rbuffer, 1, Di - 1 + Len(Rdelimiter))
                Rest = Len(Rbuffer) - Len(Rcmd)
                If Rest >= 1 Then
                    Rbuffer = Mid(Rbuffer, Len(Rcmd) + 1, Rest)
                Else
                    Rbuffer = ""
                End If
                GoTo Read_End
            End If
        End If

        ' Length mode hands back the whole buffer, which may be longer than Rnum.
        If Rnum Then                'a length to end
            If Len(Rbuffer) >= Rnum Then
                Rcmd = Rbuffer
                GoTo Read_End
            End If
        End If

        ' Check_Timer turns True only after Tick has run, which needs messages to be pumped; on
        ' timeout the partial text is returned in Rcmd with IO_Error -4.
        If TimeOut Then
            If Check_Timer() Then
                Stop_Timer()
                TimeOutFlag = True
            End If
            If TimeOutFlag Then
                If Msg_Show Then
                    MessageBox.Show("Comunnication is TimeOut in SGIORead(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Rcmd = Rbuffer
                IO_Busy = False
                IO_Error = -4
                Return False
            End If
        End If
        GoTo Read_Loop

Read_End:
        IO_Busy = False
        Stop_Timer()

        ' Because IO_Read_Stop is never cleared here, a reply taken straight from buffered text
        ' still reports False while the flag remains set.
        If IO_Read_Stop = True Then
            Return False
        Else
            Return True
        End If
S_ERR:
        Stop_Timer()
        IO_Busy = False
        IO_Error = -4
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIORead(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function
#End Region

#Region "Timer function for Timer Track"
    ''' <summary>
    ''' Interval arrives as seconds times 10 and is multiplied by 100 to give milliseconds: TimeOut
    ''' 5 gives 5 * 10 * 100 = 5000. Clearing Timer_Flag first discards a Tick left over from an
    ''' earlier read.
    ''' </summary>
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        TimerTrack.Interval = Interval * 100
        TimerTrack.Enabled = True
    End Sub

    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub

    Private Function Check_Timer() As Boolean
        Return Timer_Flag
    End Function

    ''' <summary>
    ''' Runs on the UI thread when messages are pumped; it only records that the interval elapsed
    ''' and leaves the timer running until Stop_Timer.
    ''' </summary>
    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub
#End Region

#Region "Telnet Byte Read/Write IO function define"
    ''' <summary>
    ''' Waits for the first chunk of raw bytes, copies exactly that many into bytReceiveData and
    ''' stores the count in LAN_bytesTotal; a longer message needs further calls. Unlike the SGIO
    ''' methods, it leaves IO_Error unchanged.
    ''' </summary>
    Function Telnet_Read() As Boolean
        ' Declared with upper bound 1024, so one call takes at most 1025 bytes.
        Dim bytRead(1024) As Byte
        On Error GoTo S_ERR

        Dim FinalRead As Long
        Dim Total As Integer
        Dim LAN_Stream As NetworkStream = TcpLan.GetStream
        Dim TimeOutFlag As Boolean = False

        If TimeOut Then
            Start_Timer(TimeOut * 10)
        End If

        Do
            If IO_Read_DoEvents = True Then
                System.Windows.Forms.Application.DoEvents()
            End If
            ' Testing DataAvailable first keeps Read from blocking, so the timeout check below
            ' runs on every pass.
            If LAN_Stream.DataAvailable Then
                Total = LAN_Stream.Read(bytRead, 0, bytRead.Length)
                ' Sizes the target to exactly Total bytes, so its Length equals the received
                ' count.
                ReDim bytReceiveData(Total - 1)
                LAN_bytesTotal = Total

                For FinalRead = 0 To Total - 1
                    bytReceiveData(FinalRead) = bytRead(FinalRead)
                Next FinalRead

                Exit Do
            End If
            If TimeOut Then
                If Check_Timer() Then
                    Stop_Timer()
                    TimeOutFlag = True
                End If
                If TimeOutFlag Then
                    If Msg_Show Then
                        MessageBox.Show("Comunnication is TimeOut in Telnet_Read(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Return False
                End If
            End If
        Loop
        Stop_Timer()

        Return True
S_ERR:
        Stop_Timer()
        If Msg_Show Then
            MessageBox.Show("Error occured in Telnet_Read(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sends bytSendData as it is, with no delimiter or text encoding; on failure it leaves
    ''' IO_Error unchanged.
    ''' </summary>
    Function TelnetByteWrite() As Boolean
        On Error GoTo S_ERR
        Dim LAN_Stream As NetworkStream = TcpLan.GetStream
        If LAN_Stream.CanWrite Then
            LAN_Stream.Write(bytSendData, 0, bytSendData.Length)
        Else
            GoTo S_ERR
        End If

        Return True
S_ERR:
        If Msg_Show Then
            MessageBox.Show("Error occured in TelnetByteWrite(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return False
    End Function
#End Region
End Class
