' Wraps one TcpClient for text commands in the same way as SGLAN, with the same open, write and
' property behaviour and the same IO_Error codes from -1 to -4. SGIORead here starts each call
' from an empty string, so text after a delimiter in the same receive is dropped rather than kept.
' It also polls the socket for each read instead of testing DataAvailable. When Rnum is given,
' incoming bytes become printable characters, and the read stops on length or when nothing more is
' waiting. The timer, stopwatch and Tick flag together decide timeouts for the read loop.
Imports System.Windows.Forms
Imports System.Text
Imports System.Net.Sockets

Public Class SGLANClass
    ''' <summary>
    ''' The single connection for all calls. After SGIOClose it cannot connect again, so a later
    ''' SGIOOpen on the same instance ends with -1.
    ''' </summary>
    Private TcpLan As Sockets.TcpClient                                                             '宣告一個 Tcp Client
    Private d_Host As String = "localhost"
    Private d_PortNum As Integer = 80
    Private d_Delimiter As String = vbCrLf
    ''' <summary>
    ''' Timeout in seconds, where 0 turns it off. It is passed as TimeOut * 10 and multiplied by 100
    ''' in Start_Timer, so 10 gives 10,000 ms.
    ''' </summary>
    Private d_TimeOut As Integer = 10
    Private IO_d_WrtAddDelimiter As Boolean = True
    Private IO_d_Open_State As Boolean = False
    ''' <summary>
    ''' Set from outside, for example during DoEvents, to end a read with False. This class never
    ''' clears it, so the caller must reset it.
    ''' </summary>
    Private IO_d_Read_Stop As Boolean
    ''' <summary>
    ''' Result code of the last call: 0 for success, -1 for connect, -2 for close, -3 for write, and
    ''' -4 for a read error, closed connection or timeout.
    ''' </summary>
    Private IO_d_Error As Integer = 0
    Private IO_d_Busy As Boolean = False
    Private IO_d_Read_DoEvents As Boolean = True
    Public Msg_Show As Boolean = True
    ''' <summary>
    ''' Tick only arrives while messages are pumped, so Check_Timer also compares Timer_Watch with
    ''' the interval.
    ''' </summary>
    Private WithEvents TimerTrack As New System.Windows.Forms.Timer
    Private Timer_Flag As Boolean
    Private Timer_Watch As New System.Diagnostics.Stopwatch

    Public Sub New()
        TcpLan = New Sockets.TcpClient()
    End Sub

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
    ReadOnly Property Available() As Integer
        Get
            Return TcpLan.Available
        End Get
    End Property
    Property Socket() As Socket
        Get
            Return TcpLan.Client
        End Get
        Set(ByVal Value As Socket)
            TcpLan.Client = Value
        End Set
    End Property
    ReadOnly Property Connected() As Boolean
        Get
            Return TcpLan.Connected
        End Get
    End Property
    Property ExclusiveAddressUse() As Boolean
        Get
            Return TcpLan.ExclusiveAddressUse
        End Get
        Set(ByVal Value As Boolean)
            TcpLan.ExclusiveAddressUse = Value
        End Set
    End Property
    Property LingerState() As LingerOption
        Get
            Return TcpLan.LingerState
        End Get
        Set(ByVal Value As LingerOption)
            TcpLan.LingerState = Value
        End Set
    End Property
    Property NoDelay() As Boolean
        Get
            Return TcpLan.NoDelay
        End Get
        Set(ByVal Value As Boolean)
            TcpLan.NoDelay = Value
        End Set
    End Property
    Property ReceiveBufferSize() As Integer
        Get
            Return TcpLan.ReceiveBufferSize
        End Get
        Set(ByVal Value As Integer)                                             '指定收訊資料緩衝區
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
            Return d_Delimiter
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
    Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            ' Values outside 0 to 600 are dropped and the previous timeout stays.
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

    Function SGIOOpen() As Boolean
        On Error GoTo SGIOOpen_Error

        IO_Error = 0                                                                            '設定動作成功
        ' Connects synchronously, so the calling thread waits for the result. Any exception leads
        ' to -1 and False.
        TcpLan.Connect(Host, PortNum)                                                           '連線
        IO_Open_State = True
        SGIOOpen = True
        Exit Function
SGIOOpen_Error:
        IO_Error = -1                                                                           '設定動作失敗
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIOOpen(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SGIOOpen = False
    End Function

    Function SGIOClose() As Boolean
        On Error GoTo SGIOClose_Error

        IO_Error = 0                                                                            '設定動作成功
        TcpLan.Close()                                                                          '關閉連線
        IO_Open_State = False
        SGIOClose = True
        Exit Function
SGIOClose_Error:
        IO_Error = -2                                                                           '設定動作失敗
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIOClose(TCP/IP) !", "TCP/IP" & vbCrLf, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SGIOClose = False
    End Function

    Function SGIOWrite(ByVal Wcmd As Object) As Boolean
        Dim Cmd As Object
        Dim WriteDelimiter As String
        Dim bytSendData() As Byte
        Dim Stream As NetworkStream

        On Error GoTo SGIOWrite_Error

        IO_Error = 0                                                                            '設定動作成功 (for TimeOut Control)
        WriteDelimiter = Delimiter                                                              '讀取命令結束字元字串
        If IO_WrtAddDelimiter Then
            Cmd = Wcmd + WriteDelimiter                                                         '將命令結束字元字串加入傳送資料
        Else
            Cmd = Wcmd
        End If
        Stream = TcpLan.GetStream()                                                             '取得串流
        ' ASCII encoding sends characters above 127 as '?'.
        bytSendData = System.Text.Encoding.ASCII.GetBytes(Cmd)                                  '轉換字串為 Byte 陣列
        ' A stream that cannot be written falls through to SGIOWrite_Error, giving -3 and False.
        If Stream.CanWrite Then                                                                    '檢查加入命令是否成功
            Stream.Write(bytSendData, 0, bytSendData.Length)                                    '寫入命令資料到 Byte 陣列
            SGIOWrite = True                                                                    '加入命令成功
            Exit Function
        End If
SGIOWrite_Error:
        IO_Error = -3                                                                           '設定動作失敗 (for TimeOut Control)
        If Msg_Show Then
            MessageBox.Show("Error occured in SGIOWrite(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SGIOWrite = False
    End Function
    ''' <summary>
    ''' Returns in Rcmd the text up to and including Delimiter, or the text gathered for Rnum. True
    ''' with an empty Rcmd means nothing was waiting at the call. False means a stop, timeout or
    ''' error.
    ''' </summary>
    Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean
        ' Local, so nothing carries over between calls; bytes after the delimiter are lost when
        ' the call returns.
        Dim Dcmd As String
        Dim Timer_Check As Boolean
        Dim ReadDelimiter As String
        ' 3073 bytes (0 to 3072); the copy loop below takes no more than the bytes of one read.
        Dim bytReceiveData(3072) As Byte
        Dim iCount As Long
        Dim Stream As NetworkStream

        On Error GoTo SGIORead_Error

        IO_Busy = True
        IO_Error = 0                                                                            '設定動作成功 (for TimeOut Control)
        Timer_Check = False
        Dcmd = ""
        ReadDelimiter = Delimiter                                                               '讀取命令結束字元字串
        Stream = TcpLan.GetStream()                                                             '取得串流
        ' A Nothing string acts as "" under & and +, so the appends below start cleanly.
        Dcmd = Nothing
        ' Returns at once with no delay when nothing is waiting, so a caller that sends and reads
        ' immediately may get an empty reply.
        If Not Stream.DataAvailable Then                                                            '檢查是否有資料到達
            IO_Busy = False                                                                     '設定為非忙碌
            Rcmd = ""                                                                           '設定資料為空
            SGIORead = True                                                                     'Return True
            Exit Function
        End If
        ' Start_Timer here has no zero check, so it is only called for a non-zero TimeOut. The
        ' default 10 gives 10,000 ms.
        If TimeOut <> 0 Then Start_Timer(TimeOut * 10)                                          '設定計時器
        While True
            If IO_Read_DoEvents Then Application.DoEvents()                                     '中斷交換權
            Dim bytesRead As Int32 = 0
            ' Read is called only when data or a close is pending, so the timer is checked on
            ' every pass; a closed connection ends in the error path with -4.
            If TcpLan.Client.Poll(0, SelectMode.SelectRead) Then
                ' When Poll is False, bytesRead stays 0, and the append below adds nothing on that
                ' pass.
                bytesRead = Stream.Read(bytReceiveData, 0, bytReceiveData.Length)
                If bytesRead = 0 Then GoTo SGIORead_Error
            End If
            If Rnum = 0 Then
                ' With Rnum 0 the text is kept as received, CR and LF included, so a vbCrLf
                ' delimiter can match.
                Dcmd = Dcmd & System.Text.Encoding.ASCII.GetString(bytReceiveData, 0, bytesRead)
            Else
                ' With Rnum set, the bytes read are added: bytes 32 to 127 are kept and all others,
                ' CR and LF included, become spaces. A vbCrLf delimiter therefore cannot match, and
                ' the length test ends the read, or the end of the bytes waiting when fewer came.
                For iCount = 0 To bytesRead - 1
                    If bytReceiveData(iCount) >= Asc(" ") And bytReceiveData(iCount) <= 127 Then
                        Dcmd = Dcmd + Chr(bytReceiveData(iCount))
                    Else
                        Dcmd = Dcmd + " "
                    End If
                Next iCount
            End If

            ' Tested after every append, so a stop request ends the loop within one pass.
            If IO_Read_Stop Then
                IO_Busy = False                                                                 '設定為非忙碌
                Stop_Timer()                                                                    '關閉計時器
                SGIORead = False                                                                'Return False
                Exit Function
            End If
            If ReadDelimiter <> "" Then                                                         '有指定命令結束字元字串才 InStr
                ' For example, with Dcmd "OK"&vbCrLf&"NEXT", InStr gives 3 and Rcmd takes 3 - 1 +
                ' 2 = 4 characters, "OK"&vbCrLf, while "NEXT" is discarded with Dcmd.
                iCount = InStr(1, Dcmd, ReadDelimiter, CompareMethod.Binary)                    '檢查是否有指定命令結束字元字串
                If iCount <> 0 Then
                    Rcmd = Mid(Dcmd, 1, iCount - 1 + Len(ReadDelimiter))                        '從讀取回來得資料中擷取到找到命令結束字元字串
                    GoTo GOGOGO_Exit:                                                           '結束讀取,到結束的地方
                End If
            End If
            If Rnum <> 0 Then                                                                   '有指定讀取的長度
                ' For example, with Rnum 10, 6 characters read and nothing more waiting, Rcmd gets
                ' those 6 characters and the call returns True. With 14 read, Rcmd gets all 14.
                If Len(Dcmd) >= Rnum Or Not Stream.DataAvailable Then
                    Rcmd = Dcmd                                                                 '資料長度足夠
                    GoTo GOGOGO_Exit:                                                           '結束讀取,到結束的地方
                End If
            End If
            ' With TimeOut 0 this test is skipped, and the loop runs until a delimiter, the length
            ' test, the stop flag or an error ends it.
            If TimeOut <> 0 Then                                                                '檢查 Timeout 設定  TimeOut = 0 表示關閉 Timeout 設定
                If Check_Timer() Then                                                           '檢查 Timeout 時間是否已到
                    Stop_Timer()                                                                '關閉計時器
                    Timer_Check = True
                End If
                If Timer_Check Then                                                             '是否已超時
                    Exit While
                End If
            End If
        End While
        If Msg_Show Then                                                                        '顯示錯誤訊息
            MessageBox.Show("Comunnication is TimeOut in SGIORead(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The partial text gathered before the timeout is returned along with False.
        Rcmd = Dcmd
        IO_Busy = False                                                                         '設定為動作非忙碌
        IO_Error = -4                                                                           '設定動作失敗 (for TimeOut Control)
        SGIORead = False                                                                        'Return False
        Exit Function
GOGOGO_Exit:
        IO_Busy = False                                                                         '設定為非忙碌
        Stop_Timer()                                                                            '關閉計時器
        ' IO_Read_Stop may be set during DoEvents even after the data was found, so a completed
        ' read can still report False with Rcmd filled.
        If IO_Read_Stop Then
            SGIORead = False                                                                    '讀動作結束,但中斷(資料不完整,視為無資料)
        Else
            SGIORead = True                                                                     '讀取動作完畢
        End If
        Exit Function
' Also reached when Read returns 0 after Poll, which is how a connection closed by the other side
' shows up.
SGIORead_Error:
        Stop_Timer()                                                                            '關閉計時器
        IO_Busy = False                                                                         '設定為非忙碌
        IO_Error = -4                                                                           '設定動作失敗 (for TimeOut Control)
        If Msg_Show Then                                                                        '顯示錯誤訊息
            MessageBox.Show("Error occured in SGIORead(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SGIORead = False                                                                        'Return False
    End Function

    ''' <summary>
    ''' Interval is in tenths of a second and is multiplied by 100 to give milliseconds. Timer_Flag
    ''' is reset so an earlier Tick does not count against this read.
    ''' </summary>
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        TimerTrack.Interval = CInt(Interval * 100)
        ' Restart zeroes the stopwatch and starts it in one call.
        Timer_Watch.Restart()
        TimerTrack.Enabled = True
    End Sub

    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub

    ''' <summary>
    ''' True once Tick has fired, or once the stopwatch reaches the interval while the timer is
    ''' enabled. The second test works without message pumping.
    ''' </summary>
    Private Function Check_Timer() As Boolean
        Return Timer_Flag OrElse (TimerTrack.Enabled AndAlso Timer_Watch.ElapsedMilliseconds >= TimerTrack.Interval)
    End Function

    ''' <summary>
    ''' Only Start_Timer clears this flag; Stop_Timer just disables the timer.
    ''' </summary>
    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub
End Class
