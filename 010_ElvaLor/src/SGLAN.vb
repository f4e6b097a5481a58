' Wraps one TcpClient as a text command channel. SGIOOpen connects to Host and PortNum, SGIOWrite
' sends ASCII text with Delimiter appended, and SGIORead polls the stream until a delimiter, a
' requested length, a stop request or a timeout ends the read. Text received after a delimiter is
' kept per instance and handed out by the next SGIORead. SGIORead and Telnet_Read share one
' WinForms timer and one stopwatch, so only one read should run at a time. Results are Boolean,
' with a code left in IO_Error and an optional message box, while Telnet_Read and TelnetByteWrite
' move raw bytes through bytReceiveData and bytSendData.
Imports System.Text
Imports System.Windows.Forms
Imports System.Net.Sockets

Public Class SGLAN
    ''' <summary>
    ''' The single connection used by every read and write. SGIOClose closes it, and a closed
    ''' TcpClient cannot connect again, so a later SGIOOpen on the same instance ends in its error
    ''' path.
    ''' </summary>
    Private TcpLan As Sockets.TcpClient                                                             '宣告一個 Tcp Client
    Private d_Host As String = "localhost"
    Private d_PortNum As Integer = 80
    Private d_Delimiter As String = vbCrLf
    ''' <summary>
    ''' Read timeout in seconds, where 0 turns it off. Reads pass TimeOut * 10 to Start_Timer, which
    ''' multiplies by 100, so the default 10 gives 10,000 ms.
    ''' </summary>
    Private d_TimeOut As Integer = 10
    Private IO_d_WrtAddDelimiter As Boolean = True
    Private IO_d_Open_State As Boolean = False
    ''' <summary>
    ''' Set from outside, for example by an event handler run during DoEvents, to make a pending
    ''' read return False. Nothing in this class clears it, so it must be reset before a later read
    ''' can report success.
    ''' </summary>
    Private IO_d_Read_Stop As Boolean
    ''' <summary>
    ''' Result code of the last operation: 0 for success, -1 for connect, -2 for close, -3 for
    ''' write, and -4 for a read error or timeout. Telnet_Read and TelnetByteWrite leave it
    ''' unchanged.
    ''' </summary>
    Private IO_d_Error As Integer = 0
    ''' <summary>
    ''' True while SGIORead runs; every exit path of SGIORead sets it back to False.
    ''' </summary>
    Private IO_d_Busy As Boolean = False
    ''' <summary>
    ''' When True, the read loops pump the message queue on each pass, which lets the form respond
    ''' and the timer's Tick run. When False, the stopwatch test in Check_Timer still ends the read.
    ''' </summary>
    Private IO_d_Read_DoEvents As Boolean = True
    Public Msg_Show As Boolean = True
    ''' <summary>
    ''' Tick sets Timer_Flag, but Tick is only delivered while messages are pumped, so Timer_Watch
    ''' is checked as well.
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
    ''' <summary>
    ''' Gives direct access to the socket inside TcpLan; assigning one replaces the connection
    ''' without going through Host, PortNum or SGIOOpen.
    ''' </summary>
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
    ''' <summary>
    ''' Values outside 0 to 600 are ignored and the old value stays. The largest value, 600, gives a
    ''' limit of 600,000 ms.
    ''' </summary>
    Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(ByVal Value As Integer)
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
    ''' <summary>
    ''' Only SGIOOpen and SGIOClose change this, so it does not follow a connection dropped by the
    ''' other side; Connected reads the live state instead.
    ''' </summary>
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

    ''' <summary>
    ''' Connects synchronously, so the calling thread waits until the connect succeeds or fails. Any
    ''' exception sets IO_Error to -1 and returns False.
    ''' </summary>
    Function SGIOOpen() As Boolean
        On Error GoTo SGIOOpen_Error

        IO_Error = 0                                                                            '設定動作成功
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

    ''' <summary>
    ''' Wcmd is combined late-bound with Delimiter when IO_WrtAddDelimiter is set, then sent as
    ''' ASCII, which turns characters outside ASCII into '?'.
    ''' </summary>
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
        bytSendData = System.Text.Encoding.ASCII.GetBytes(Cmd)                                  '轉換字串為 Byte 陣列
        ' If the stream cannot be written, control falls through into SGIOWrite_Error, so this
        ' case also shows the message and reports -3 and False.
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
    ''' Returns in Rcmd the next text ending with Delimiter, delimiter included, or at least Rnum
    ''' characters when Rnum is not 0. True with an empty Rcmd means nothing was waiting. False
    ''' means a stop, timeout or error, and the last two set IO_Error to -4.
    ''' </summary>
    Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean
        ' Static, so this buffer lives on per instance between calls. Text received after a
        ' delimiter is held here and returned by the next call before the stream is read again.
        Static Dcmd As Object
        Dim ReadDelimiter As String
        Dim intTmp As Integer
        Dim iCount As Long
        ' Holds 3073 bytes (0 to 3072); each pass appends at most one read's worth.
        Dim bytReceiveData(3072) As Byte
        Dim Timer_Check As Boolean
        Dim Stream As NetworkStream
        Dim bytesRead As Int32

        On Error GoTo SGIORead_Error

        ' Waits 50 ms before looking at the stream, giving a reply time to arrive; every call pays
        ' this delay.
        Threading.Thread.Sleep(50)
        Application.DoEvents()                                                                      '中斷交換權
        IO_Busy = True
        IO_Error = 0                                                                                '設定動作成功 (for TimeOut Control)
        Timer_Check = False
        ReadDelimiter = Delimiter                                                                   '讀取命令結束字元字串
        Stream = TcpLan.GetStream()                                                                 '取得串流

        ' Len of Nothing is 0, so the first call on an instance also takes this branch.
        If Len(Dcmd) = 0 Then
            '第一次執行讀取時,判斷串流內容是否為空
            If Not Stream.DataAvailable Then
                '如果為空,直接跳出
                IO_Busy = False                                                                     '設定為非忙碌
                Rcmd = ""                                                                           '設定資料為空
                SGIORead = True                                                                     'Return True
                Exit Function
            End If
            ' With TimeOut 0 this passes 0, and Start_Timer leaves the timer off.
            Start_Timer(TimeOut * 10)                                                               '設定計時器
        Else
            Start_Timer(TimeOut * 10)
            ' Leftover text is searched before the stream is touched, so a second message already
            ' buffered returns without a network read.
            GoTo CheckBuffer                                                                        '先處理上次保留的資料
        End If
GOGOGO:
        If IO_Read_DoEvents Then Application.DoEvents()                                             '中斷交換權
        ' Read is called only when data is waiting, so the timer check stays reachable while the
        ' device is silent.
        If Stream.DataAvailable Then
            bytesRead = Stream.Read(bytReceiveData, 0, bytReceiveData.Length)                       '填入資料到 Byte Array
            ' Text accumulates across passes, so a message split over several TCP segments is
            ' joined here before the delimiter search.
            Dcmd = Dcmd + System.Text.Encoding.ASCII.GetString(bytReceiveData, 0, bytesRead)       '轉換並串接資料
        End If
        ' The stop flag is only tested after the read step, so the jump to CheckBuffer skips this
        ' test on that first pass.
        If IO_Read_Stop Then
            IO_Busy = False                                                                         '設定為非忙碌
            Stop_Timer()                                                                            '關閉計時器
            SGIORead = False                                                                        '無資料
            Exit Function
        End If
CheckBuffer:
        If ReadDelimiter <> "" Then                                                                 '有指定命令結束字元字串才 InStr
            ' Binary compare, so matching is case-sensitive. For example, with Dcmd
            ' "OK"&vbCrLf&"NEXT", InStr gives 3 and Rcmd takes 3 - 1 + 2 = 4 characters. intTmp is
            ' then 8 - 4 = 4, and Dcmd keeps "NEXT" for the next call.
            iCount = InStr(1, Dcmd, ReadDelimiter, CompareMethod.Binary)                            '尋找是否有收到結束字元
            If iCount <> 0 Then
                Rcmd = Mid(Dcmd, 1, iCount - 1 + Len(ReadDelimiter))                                '全部資料(含結束字元)
                intTmp = Len(Dcmd) - Len(Rcmd)                                                      '取出多餘資料的長度
                If intTmp >= 1 Then
                    '多餘資料長度大於 1 則是接收到多餘的資料.將保留作為下一次讀取
                    Dcmd = Mid(Dcmd, Len(Rcmd) + 1, intTmp)                                         '保留多餘資料
                Else
                    '多餘資料長度小於等於 0 則是接收已讀取完其餘的資料.清除緩衝區
                    Dcmd = ""                                                                       '清空
                End If
                GoTo SGIORead_Exit:                                                                 '接收完畢
            End If
        End If
        ' The delimiter test runs first, so Rnum only decides when no delimiter has arrived. Rcmd
        ' then receives all of Dcmd, which can be longer than Rnum.
        If Rnum <> 0 Then
            '有指定讀取的長度
            If Len(Dcmd) >= Rnum Then
                Rcmd = Dcmd                                                                         '資料長度足夠
                Dcmd = ""                                                                           '清空緩衝區
                GoTo SGIORead_Exit:                                                                 '接收完畢
            End If
        End If
        ' With TimeOut 0 this block is skipped, and the loop runs until a delimiter, the length,
        ' IO_Read_Stop or an error ends it.
        If TimeOut <> 0 Then
            '檢查 Timeout 設定 TimeOut = 0 表示關閉 Timeout 設定
            If Check_Timer() Then
                '檢查 Timeout 時間是否已到
                Stop_Timer()                                                                        '關閉計時器
                Timer_Check = True                                                                  '設定已超時
            End If
            If Timer_Check = True Then
                '是否已超時
                If Msg_Show Then
                    '顯示錯誤訊息
                    MessageBox.Show("Comunnication is TimeOut in SGIORead(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                ' Partial text is handed back but Dcmd is not cleared, so the same text is still
                ' buffered at the start of the next call.
                Rcmd = Dcmd                                                                         '把暫存的資料給 Rcmd
                IO_Busy = False                                                                     '設定為非忙碌
                IO_Error = -4                                                                       '設定動作逾時 (for TimeOut Control)
                SGIORead = False                                                                    'Return False
                Exit Function                                                                       '跳離 Function
            End If
        End If
        GoTo GOGOGO
SGIORead_Exit:
        IO_Busy = False                                                                             '設定為非忙碌
        Stop_Timer()                                                                                '關閉計時器
        ' IO_Read_Stop can turn True during DoEvents, so a read that found its data still reports
        ' False, although Rcmd has already been set.
        If IO_Read_Stop Then
            SGIORead = False                                                                        '讀取動作結束,但中斷 (資料不完整,視為無資料)
        Else
            SGIORead = True                                                                         '讀取動作完畢
        End If
        Exit Function
' Reached on any exception, including a failed GetStream when not connected; Dcmd keeps whatever
' was appended before the exception.
SGIORead_Error:
        Stop_Timer()                                                                                '關閉計時器
        IO_Busy = False                                                                             '設定為非忙碌
        IO_Error = -4                                                                               '設定動作失敗 (for TimeOut Control)
        If Msg_Show Then
            '顯示錯誤訊息
            MessageBox.Show("Error occured in SGIORead(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        SGIORead = False                                                                            'Return False
    End Function

    ''' <summary>
    ''' Interval is in tenths of a second and becomes milliseconds by multiplying by 100. A value of
    ''' 0 or less leaves the timer off, and since Timer_Flag is reset first, Check_Timer then
    ''' returns False.
    ''' </summary>
    Private Sub Start_Timer(ByVal Interval As Double)
        Timer_Flag = False
        If Interval <= 0 Then
            TimerTrack.Enabled = False
            Exit Sub
        End If
        TimerTrack.Interval = CInt(Interval * 100)
        Timer_Watch.Reset()
        Timer_Watch.Start()
        TimerTrack.Enabled = True
    End Sub

    Private Sub Stop_Timer()
        TimerTrack.Enabled = False
    End Sub

    ''' <summary>
    ''' True once Tick has fired, or once the stopwatch reaches the interval while the timer is
    ''' enabled. The stopwatch half works even when no messages are pumped.
    ''' </summary>
    Private Function Check_Timer() As Boolean
        Return Timer_Flag OrElse (TimerTrack.Enabled AndAlso Timer_Watch.ElapsedMilliseconds >= TimerTrack.Interval)
    End Function

    ''' <summary>
    ''' Only Start_Timer clears this flag; Stop_Timer leaves it as it is.
    ''' </summary>
    Private Sub TimerTrack_Tick(ByVal Sender As Object, ByVal e As EventArgs) Handles TimerTrack.Tick
        Timer_Flag = True
    End Sub

    ''' <summary>
    ''' 新增Telnet_Read 專屬telnet
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Telnet_Read() As Boolean
        ' Waits for any data, with no delimiter, and copies one read of up to 1025 bytes into
        ' bytReceiveData, with the count stored in LAN_bytesTotal. Returns False on timeout or
        ' error without touching IO_Error or IO_Busy.
        Dim Timer_Check As Boolean
        Dim iCount As Long
        Dim bytBuffer(1024) As Byte
        Dim Stream As NetworkStream

        On Error GoTo RdError

        Stream = TcpLan.GetStream()                                                                 '取得串流
        Timer_Check = False
        ' Uses the same timer as SGIORead. With TimeOut 0 the timer stays off and the loop waits
        ' for data with no limit.
        Start_Timer(TimeOut * 10)                                                                   '設定計時器
        While True
            If IO_Read_DoEvents Then Application.DoEvents()                                         '中斷交換權
            If Stream.DataAvailable Then                                                            '資料已到達
                Dim bytesRead As Int32 = 0
                bytesRead = Stream.Read(bytBuffer, 0, bytBuffer.Length)
                ' ReDim without Preserve makes a new array exactly as long as the read. For
                ' example, reading 37 bytes gives indices 0 to 36.
                ReDim bytReceiveData(bytesRead - 1)
                LAN_bytesTotal = bytesRead                                                          '把長度記錄起來給回傳去計算長度
                For iCount = 0 To bytesRead - 1                                                     '回傳的數值
                    bytReceiveData(iCount) = bytBuffer(iCount)                                      '記錄到全域變數
                Next iCount
                ' A single read ends the call, so data arriving in later segments is left for the
                ' next call.
                GoTo GOGOGO_Exit:                                                                   '有讀到資料了,結束讀取,到結束的地方
            End If
            If TimeOut <> 0 Then                                                                    '檢查 Timeout 設定  TimeOut = 0 表示關閉 Timeout 設定
                If Check_Timer() Then                                                               '檢查 Timeout 時間是否已到
                    Stop_Timer()                                                                    '關閉計時器
                    Timer_Check = True                                                              '設定已超時
                End If
                If Timer_Check Then                                                                 '是否已超時
                    Exit While
                End If
            End If
        End While
        If Msg_Show Then                                                                            '顯示錯誤訊息
            MessageBox.Show("Comunnication is TimeOut in Telnet_Read(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Telnet_Read = False                                                                         'Return False
        Exit Function
GOGOGO_Exit:
        Stop_Timer()                                                                                '關閉計時器
        Telnet_Read = True                                                                          'Return True
        Exit Function
RdError:
        Stop_Timer()                                                                                '關閉計時器
        If Msg_Show Then                                                                            '顯示錯誤訊息
            MessageBox.Show("Error occured in Telnet_Read(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Telnet_Read = False                                                                         'Return False
        Exit Function
    End Function

    ''' <summary>
    ''' Sends bytSendData exactly as it is, with no Delimiter and no text encoding, so the caller
    ''' must fill that array first. A failure shows the message but leaves IO_Error unchanged.
    ''' </summary>
    Public Function TelnetByteWrite() As Boolean
        Dim Stream As NetworkStream

        On Error GoTo WrtError

        '將 byte array (bytSendData) 的資料寫入 lan (tcpLan)
        Stream = TcpLan.GetStream()
        ' As in SGIOWrite, a stream that cannot be written falls through to WrtError and returns
        ' False.
        If Stream.CanWrite Then
            '檢查加入命令是否成功
            Stream.Write(bytSendData, 0, bytSendData.Length)
            TelnetByteWrite = True
            Exit Function
        End If
WrtError:
        If Msg_Show Then
            MessageBox.Show("Error occured in TelnetByteWrite(TCP/IP) !" & vbCrLf, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        TelnetByteWrite = False
    End Function
End Class
