' Wraps one TcpClient as a text link. SGIOOpen connects to Host and PortNum, SGIOWrite sends ASCII
' text with Delimiter appended, SGIORead gathers one reply, and SGIOClose closes the client;
' errors return False, set IO_Error from -1 to -4 and optionally show a message box. SGIORead
' starts each call with an empty buffer, so text that arrives after a delimiter in the same Read
' is dropped. With Rnum set, it maps unprintable bytes to spaces and also stops when the stream
' has nothing more waiting.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.Net.Sockets

Public Class SGLANClass

    ''' <summary>
    ''' Created once, in New. After SGIOClose the same instance cannot connect again, because a
    ''' closed TcpClient refuses Connect and SGIOOpen then ends with -1.
    ''' </summary>
    Dim TcpLan As TcpClient
    Private d_Host As String
    Private d_PortNum As Integer
    Private d_Delimiter As String

    ''' <summary>
    ''' Timeout in seconds: Start_Timer gets TimeOut * 10 and multiplies by 100, so the default 10
    ''' gives 10000 ms, and 0 starts no timer.
    ''' </summary>
    Private d_TimeOut As Integer
    Dim IO_d_WrtAddDelimiter As Boolean

    Dim IO_d_Open_State As Boolean
    Dim IO_d_Read_Stop As Boolean
    Dim IO_d_Error As Integer
    Dim IO_d_Busy As Boolean
    Dim IO_d_Read_DoEvents As Boolean

    ''' <summary>
    ''' When True, each error path shows a modal MessageBox, and the call only returns False after
    ''' the user dismisses it.
    ''' </summary>
    Public Msg_Show As Boolean

    ''' <summary>
    ''' A Windows Forms timer, as its Tick event shows; Tick is only handled while messages are
    ''' pumped, which inside SGIORead happens through Application.DoEvents when IO_Read_DoEvents is
    ''' True.
    ''' </summary>
    Dim WithEvents TimerTrack As Timer

    ''' <summary>
    ''' Set by TimerTrack_Tick and read through Check_Timer; Start_Timer resets it so an old Tick
    ''' cannot end a new read.
    ''' </summary>
    Dim Timer_Flag As Boolean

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
    ''' Bytes waiting in the socket that no Read has taken yet.
    ''' </summary>
    Public ReadOnly Property Available As Integer
        Get
            Available = TcpLan.Available
        End Get
    End Property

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
    ''' In milliseconds, with 0 meaning no limit. It bounds a blocking ns.Read in SGIORead, since
    ''' TimeOut is only checked between reads, and a Read that exceeds it ends at ReadError with -4.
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
    ''' Appended by SGIOWrite and searched for by SGIORead; an empty string disables both.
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
    ''' Values outside 0 to 600 are ignored without an error, so the previous timeout stays.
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
    ''' Nothing in this class clears it, so once set, every SGIORead that receives data returns
    ''' False until the caller resets it.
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
    ''' Connect blocks until it succeeds or throws; on error IO_Open_State keeps its previous value.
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
    ''' IO_Open_State is cleared only when Close returns without error.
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
    ''' Wcmd is untyped; with Option Strict Off a string Wcmd is concatenated with Delimiter. ASCII
    ''' encoding sends characters above 0x7F as '?', so "ABCD" with CrLf becomes six bytes.
    ''' GetStream on an unconnected client throws and ends with -3.
    ''' </summary>
    Function SGIOWrite(Wcmd) As Boolean
        On Error GoTo WriteError
        IO_Error = 0
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        Dim Tcmd As String
        Dim Wstr As Object
        Dim bytresp() As Byte
        Dim ns As NetworkStream


        Tcmd = Delimiter
        If IO_WrtAddDelimiter Then
            Wstr = Wcmd + Tcmd
        Else
            Wstr = Wcmd
        End If

        ns = TcpLan.GetStream()

        bytresp = System.Text.ASCIIEncoding.ASCII.GetBytes(Wstr)

        If ns.CanWrite Then
            ns.Write(bytresp, 0, bytresp.Length)
        Else
            ' An unwritable stream is reported the same way as an exception, with -3.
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
    ''' Unlike a blocking read, this returns True at once with Rcmd empty when nothing is waiting,
    ''' so callers poll. Otherwise it returns text through the delimiter, or the Rnum result, or on
    ''' timeout the partial text with False and IO_Error -4.
    ''' </summary>
    Function SGIORead(ByRef Rcmd As Object, Optional Rnum As Integer = 0) As Boolean
        On Error GoTo ReadError
        ' ---------------------------------------------------------------
        'From Here
        ' ---------------------------------------------------------------
        Dim Tcmd As String
        Dim TimeOutFlg As Boolean
        ' Local, so each call starts empty and anything after the delimiter is discarded when the
        ' call returns.
        Dim Temp As String
        Dim X As Long

        ' Upper bound 3072, so one Read takes at most 3073 bytes.
        Dim bytresp(3072) As Byte
        Dim I As Long, II As Integer
        Dim ns As NetworkStream

        IO_Busy = True
        IO_Error = 0
        Tcmd = ""
        Temp = ""
        TimeOutFlg = False
        Tcmd = Delimiter

        ns = TcpLan.GetStream()
        Temp = Nothing
        ' No waiting bytes means no timer, no Read and an immediate True with Rcmd empty.
        If Not ns.DataAvailable Then
            IO_Busy = False
            Rcmd = ""
            SGIORead = True
            Exit Function
        End If

        ' The timer starts only after data is seen, so TimeOut bounds finishing a reply, not
        ' waiting for its first byte.
        If TimeOut Then Start_Timer(TimeOut * 10)

        Do


            If IO_Read_DoEvents Then Application.DoEvents()
            'Receive code
            II = ns.Read(bytresp, 0, bytresp.Length)

            ' Read waits for at least one byte and returns 0 once the peer has closed. ASCII
            ' decoding turns bytes above 0x7F into '?'.
            If Rnum = 0 Then
                Temp = Temp + System.Text.Encoding.ASCII.GetString(bytresp, 0, II)
            Else
                ' With Rnum set, the bytes received on each pass are mapped: 0x20
                ' to 0x7F as they are, and everything else as a space. For example, O, K, CR, LF,
                ' 1 with Rnum 5 gives "OK  1", so a CRLF delimiter cannot match in this mode and
                ' the length test ends the read, or the end of the bytes waiting when fewer came.
                For I = 0 To II - 1
                    If bytresp(I) >= &H20 And bytresp(I) <= &H7F Then
                        Temp = Temp + Chr(bytresp(I))
                    Else
                        Temp = Temp & " "
                    End If
                Next I
            End If

            ' Checked after each Read returns, so a Read still waiting cannot be interrupted; Rcmd
            ' is left untouched on this path.
            If IO_Read_Stop Then
                IO_Busy = False
                Stop_Timer()
                SGIORead = False
                Exit Function
            End If

            If Tcmd <> "" Then
                ' InStr gives the 1-based start of the delimiter. With Temp "OK" & CrLf & "NX", X
                ' is 3 and Rcmd becomes "OK" & CrLf, including the delimiter, while "NX" goes no
                ' further.
                X = InStr(1, Temp, Tcmd)
                If X <> 0 Then
                    Rcmd = Mid(Temp, 1, X - 1 + Len(Tcmd))
                    Exit Do
                End If
            End If

            If Rnum <> 0 Then
                ' Rnum is a minimum, not a cut: one Read of 12 characters with Rnum 10 returns all
                ' 12.
                If Len(Temp) >= Rnum Or Not ns.DataAvailable Then
                    Rcmd = Temp
                    Exit Do
                End If
            End If

            ' With TimeOut 0 this is skipped, and only delimiter, Rnum, stop or an error end the
            ' loop. On timeout the partial text goes to Rcmd.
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

        IO_Busy = False
        Stop_Timer()

        If IO_Read_Stop Then
            SGIORead = False
        Else
            SGIORead = True
        End If
        Exit Function

' Any exception, including a Read that exceeds ReceiveTimeout, gives the same -4 as a timeout.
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
    ''' Takes tenths of a second and stores milliseconds: 100 becomes 10000. It is only called with
    ''' TimeOut nonzero, so Interval stays at 1000 or more.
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
    ''' The timer keeps running until Stop_Timer; further ticks just leave the flag True.
    ''' </summary>
    Private Sub TimerTrack_Tick(Sender As Object, e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub

End Class
