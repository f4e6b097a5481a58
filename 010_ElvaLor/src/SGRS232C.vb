''' <summary>
''' Wraps a System.IO.Ports.SerialPort so that callers can configure a port, open it, write commands
''' and read replies, reporting failure through IO_Error codes (-1 open, -2 close, -3 write, -4 read
''' or timeout) and, while Msg_Show is True, through message boxes. Most line settings are applied
''' to the port only while it is closed, so they must be set before SGIOOpen. IO_InputMode picks the
''' data path. Mode 0 exchanges text ended by Delimiter. Any other mode exchanges raw bytes that
''' callers see as hex text, converted by TextToBinary and BinaryToText. SGIORead keeps received
''' data between calls and hands out one reply per call. Its timeout is checked both against the
''' clock and through a Windows Forms timer whose Tick sets a flag.
''' </summary>
Public Class SGRS232C

#Region "変数"

  'RS232コントロール
  Private RSPort As New System.IO.Ports.SerialPort

  'RS232コントロールプロパティ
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

  '機器依存プロパティ
  Private d_Delimiter As String       'デリミタ文字(テキスト)
  Private d_TimeOut As Integer        'タイムアウト(秒)
  Private d_BinDlm As String          'デリミタ文字(バイナリ)
  Private d_BinDlmVal As Byte         'デリミタ文字(バイナリ)のコード値
  Private IO_d_WrtAddDelimiter As Boolean    '書き込みデータ末尾にデリミタを付加するか
  Private IO_d_Read_DoEvents As Boolean      'IO_READ処理時にDoEventsを含むか
  Private IO_d_Read_Stop As Boolean          'IO_READ処理中断
  '通信状態プロパティ
  Private IO_d_Open_State As Boolean         '通信状態
  Private IO_d_Error As Integer              'エラー状態
  Private IO_d_Busy As Boolean               'IO処理実行中
  Private IO_d_InputMode As Integer          '入力モード

  'メッセージ表示
  Public Msg_Show As Boolean

  '機器依存メソッド
  Public Sub New()
    MyBase.New()

    ' COM1 is the port name until CommPort is set.
    If RSPort IsNot Nothing Then RSPort.PortName = "COM1"

    ' Assigning 5.0# to the Integer TimeOut gives a five-second read timeout. Text writes get CR
    ' LF appended by default, and read loops pump window messages by default.
    Delimiter = vbCrLf : TimeOut = 5.0# : IO_d_WrtAddDelimiter = True : IO_d_Read_DoEvents = True : IO_d_Read_Stop = False
    '通信状態プロポティは全てクリアに設定
    IO_d_Open_State = False : IO_d_Error = 0 : IO_d_Busy = False
    IO_d_InputMode = 0
    Msg_Show = True

    ' The timer stays off until a read calls Start_Timer.
    TimerTrack.Enabled = False

  End Sub

#End Region

#Region "RSコントロールプロパティまたは同等メソッド"
  'RS232
  Public Property RSobj As Object
    Get
      ' Exposes the port object itself. Assigning a new one redirects every other property and
      ' method to it.
      RSobj = RSPort
    End Get
    Set(value As Object)
      RSPort = value
    End Set
  End Property

  ''' <summary>
  ''' Reads the digits after the first three characters of the port name. For example, "COM12" gives
  ''' Mid from position 4 with length 2, so "12" becomes 12. A name without "COM", or of three
  ''' characters or fewer, gives 0. The setter ignores 0, negative values, and any change while the
  ''' port is open.
  ''' </summary>
  Public Property CommPort() As Integer
    '通信ポート番号(１～)
    Get
      Dim nLen As Integer
      nLen = Len(RSPort.PortName)
      If InStr(UCase(RSPort.PortName), "COM") <> 0 And nLen > 3 Then
        CommPort = Mid(RSPort.PortName, 4, nLen - 3)
      Else
        CommPort = 0
      End If
    End Get
    Set(vPort As Integer)
      If vPort > 0 And Not RSPort.IsOpen Then
        RSPort.PortName = "COM" & vPort
      End If
    End Set
  End Property

  Public Property DTREnable() As Boolean
    Get
      DTREnable = RSPort.DtrEnable
    End Get
    Set(bDtr As Boolean)
      If Not RSPort.IsOpen Then
        RSPort.DtrEnable = (bDtr)
      End If
    End Set
  End Property

  Public Property EOFEnable() As Boolean
    Get
      EOFEnable = False
    End Get
    Set(bEof As Boolean)
      If RSPort.IsOpen Then Exit Property
    End Set
  End Property

  Public Property Handshaking() As System.IO.Ports.Handshake
    'フロー制御
    Get
      Handshaking = RSPort.Handshake
    End Get
    Set(vHs As System.IO.Ports.Handshake)
      If RSPort.IsOpen Then Exit Property
      RSPort.Handshake = vHs
    End Set
  End Property

  Public Property InBufferSize() As Integer
    '受信バッファサイズ(バイト)
    Get
      InBufferSize = RSPort.ReadBufferSize
    End Get
    Set(nSize As Integer)
      If nSize >= 0 And Not RSPort.IsOpen Then
        RSPort.ReadBufferSize = (nSize)
      End If
    End Set
  End Property

  Public Property NullDiscard() As Boolean
    Get
      NullDiscard = RSPort.DiscardNull
    End Get
    Set(bDis As Boolean)
      If RSPort.IsOpen Then Exit Property
      RSPort.DiscardNull = (bDis)
    End Set
  End Property

  Public Property OutBufferSize() As Integer
    '送信バッファサイズ(バイト)
    Get
      OutBufferSize = RSPort.WriteBufferSize
    End Get
    Set(nSize As Integer)
      If nSize >= 0 And Not RSPort.IsOpen Then
        RSPort.WriteBufferSize = (nSize)
      End If
    End Set
  End Property

  ''' <summary>
  ''' The port stores this value as a byte, so it passes as its decimal text (for example "63"), not
  ''' as a character.
  ''' </summary>
  Public Property ParityReplace() As String
    Get
      ParityReplace = RSPort.ParityReplace
    End Get
    Set(vPr As String)
      If RSPort.IsOpen Then Exit Property
      RSPort.ParityReplace = (vPr)
    End Set
  End Property

  Public Property RThreshold() As Integer
    '受信バッファに入っているバイト数がこの値を超えた場合にOnComm関数が実行される
    Get
      RThreshold = RSPort.ReceivedBytesThreshold
    End Get
    Set(nThre As Integer)
      ' A new threshold above 0 is applied whether or not the port is open.
      If nThre > 0 Then
        RSPort.ReceivedBytesThreshold = (nThre)
      End If
    End Set
  End Property

  Public Property RTSEnable() As Boolean
    Get
      RTSEnable = RSPort.RtsEnable
    End Get
    Set(bRts As Boolean)
      If Not RSPort.IsOpen Then
        RSPort.RtsEnable = (bRts)
      End If
    End Set
  End Property

  ''' <summary>
  ''' The port takes an Integer, so a fractional rate is rounded when it is stored.
  ''' </summary>
  Public Property Baudrate() As Double
    'ボーレート
    Get
      Baudrate = RSPort.BaudRate
    End Get
    Set(nRate As Double)
      If Not RSPort.IsOpen Then
        RSPort.BaudRate = (nRate)
      End If
    End Set
  End Property

  Public Property Parity() As System.IO.Ports.Parity
    'パリティ(チェック方法)0~4
    Get
      Parity = RSPort.Parity
    End Get
    Set(vPari As System.IO.Ports.Parity)
      If Not RSPort.IsOpen Then
        RSPort.Parity = (vPari)
      End If
    End Set
  End Property

  Public Property DataBit() As Integer
    'データビット長(データサイズ)1~8
    Get
      DataBit = RSPort.DataBits
    End Get
    Set(nBit As Integer)
      If Not RSPort.IsOpen Then
        RSPort.DataBits = (nBit)
      End If
    End Set
  End Property

  Public Property StopBit() As System.IO.Ports.StopBits
    'ストップビット0~2
    Get
      StopBit = RSPort.StopBits
    End Get
    Set(nStop As System.IO.Ports.StopBits)
      If Not RSPort.IsOpen Then
        RSPort.StopBits = (nStop)
      End If
    End Set
  End Property

#End Region

#Region "機器依存プロパティまたは同等メソッド"

  Public Property Delimiter() As String
    '受信要求時に入力が終了したことを示すデリミタ文字(テキスト)
    Get
      Delimiter = d_Delimiter
    End Get
    Set(Ss As String)
      d_Delimiter = Ss
    End Set
  End Property

  ''' <summary>
  ''' Values outside 0 to 600 are dropped and the previous timeout is kept. In SGIORead, 0 means
  ''' wait without limit.
  ''' </summary>
  Public Property TimeOut() As Integer
    'IO_READ時に回答がない場合のタイムアウト秒(0~600)
    Get
      TimeOut = d_TimeOut
    End Get
    Set(Ss As Integer)
      If Ss >= 0 And Ss <= 600 Then d_TimeOut = Ss
    End Set
  End Property

  ''' <summary>
  ''' SGIORead only tests this for being non-empty. The byte it actually matches is BinDlmVal.
  ''' </summary>
  Public Property BinDlm() As String
    '受信要求時の入力終了を示す最終キャラクタのコード値
    Get
      BinDlm = d_BinDlm
    End Get
    Set(Ss As String)
      d_BinDlm = Ss
    End Set
  End Property

  Public Property BinDlmVal() As Byte
    '受信要求時の入力終了を示す最終キャラクタのコード値
    Get
      BinDlmVal = d_BinDlmVal
    End Get
    Set(Ss As Byte)
      d_BinDlmVal = Ss
    End Set
  End Property

  Public ReadOnly Property PortOpen() As Boolean
    Get
      PortOpen = RSPort.IsOpen
    End Get
  End Property

  ''' <summary>
  ''' Returns everything the driver has buffered, without waiting for a delimiter. Returns Nothing
  ''' while the port is closed.
  ''' </summary>
  Public ReadOnly Property Input() As String
    '入力バッファから全てのデータをテキスト読込み
    Get
      If RSPort.IsOpen Then
        Input = RSPort.ReadExisting
      Else
        Input = Nothing
      End If
    End Get
  End Property

  ''' <summary>
  ''' Sends the text as given, with no delimiter added. The write is silently dropped while the port
  ''' is closed.
  ''' </summary>
  Public WriteOnly Property Output() As String
    '出力バッファへテキスト書込み
    Set(buf As String)
      If RSPort.IsOpen Then
        RSPort.Write(buf)
      End If
    End Set
  End Property

  Public Property IO_WrtAddDelimiter() As Boolean
    '書き込みデータ末尾にデリミタを付加するか
    Get
      IO_WrtAddDelimiter = IO_d_WrtAddDelimiter
    End Get
    Set(Ss As Boolean)
      IO_d_WrtAddDelimiter = Ss
    End Set
  End Property

  Public Property IO_Read_DoEvents() As Boolean
    'IO_READ処理時にDoEventsを含むか
    'IO_READ時に処理中断があり、DoEventsを含まない場合に使用するフラグで
    '中断条件を生成する。指令により処理中断がある場合はDoEventsを含む事は
    '処理開始できないので指令が失敗したことになる。DoEventsを含まなければ
    '指令を送り続ける事になり、回答を無視する制御プログラムは対応出来る。
    Get
      IO_Read_DoEvents = IO_d_Read_DoEvents
    End Get
    Set(Ss As Boolean)
      IO_d_Read_DoEvents = Ss
    End Set
  End Property

  ''' <summary>
  ''' SGIORead and SGIORead2 return False while this is True, even after a complete reply has been
  ''' stored in Rcmd. Nothing in this class clears it, so the caller must reset it.
  ''' </summary>
  Public Property IO_Read_Stop() As Boolean
    'IO_READ処理中断
    Get
      IO_Read_Stop = IO_d_Read_Stop
    End Get
    Set(Ss As Boolean)
      IO_d_Read_Stop = Ss
    End Set
  End Property

  ''' <summary>
  ''' Changed only by a successful SGIOOpen or SGIOClose, or by a caller. It can therefore disagree
  ''' with PortOpen.
  ''' </summary>
  Public Property IO_Open_State() As Boolean
    '通信状態
    Get
      IO_Open_State = IO_d_Open_State
    End Get
    Set(Ss As Boolean)
      IO_d_Open_State = Ss
    End Set
  End Property

  Public Property IO_Error() As Integer
    'エラー状態
    Get
      IO_Error = IO_d_Error
    End Get
    Set(Ss As Integer)
      IO_d_Error = Ss
    End Set
  End Property

  Public Property IO_Busy() As Boolean
    'IO処理中
    Get
      IO_Busy = IO_d_Busy
    End Get
    Set(Ss As Boolean)
      IO_d_Busy = Ss
    End Set
  End Property

  ''' <summary>
  ''' 0 selects the text path in SGIOWrite and SGIORead. Every other value selects the binary/hex
  ''' path.
  ''' </summary>
  Public Property IO_InputMode() As Integer
    'Res_ReadCharacters関数(SGMONシリーズ)での入力モード(0/1)
    Get
      IO_InputMode = IO_d_InputMode
    End Get
    Set(Ss As Integer)
      IO_d_InputMode = Ss
    End Set
  End Property

  ''' <summary>
  ''' Empties only the driver's receive buffer. Replies that SGIORead has already pulled into its
  ''' own static buffers remain.
  ''' </summary>
  Public Function InBufClear() As Boolean
    InBufClear = True
    '入力バッファクリア
    RSPort.DiscardInBuffer()
  End Function

  ''' <summary>
  ''' Any exception from Open, such as a port already in use, lands at RaiseError with IO_Error -1
  ''' and leaves IO_Open_State unchanged.
  ''' </summary>
  Public Function SGIOOpen() As Boolean
    On Error GoTo RaiseError
    IO_Error = 0
    RSPort.Open()
    IO_Open_State = True
    SGIOOpen = True
    Exit Function

RaiseError:
    IO_Error = -1
    If Msg_Show Then MessageBox.Show("Error occured in SGIOOpen(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
    SGIOOpen = False
  End Function

  ''' <summary>
  ''' On failure IO_Error becomes -2 and IO_Open_State keeps its previous value.
  ''' </summary>
  Public Function SGIOClose() As Boolean
    On Error GoTo RaiseError
    IO_Error = 0
    RSPort.Close()
    IO_Open_State = False
    SGIOClose = True
    Exit Function

RaiseError:
    IO_Error = -2
    If Msg_Show Then MessageBox.Show("Error occured in SGIOClose(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
    SGIOClose = False
  End Function

  Public Function SGIOWrite(ByVal Wcmd As Object) As Boolean
    '出力処理
    'Wcmd:送信データ。入力モードがテキスト(0)の場合はデリミタを含むデータ
    '     入力モードがバイナリ(1)の場合は送信バッファ転記用バイナリテーブル。
    '※注意：動作する内容はモードがバイナリの場合で、バイナリテーブルの内容を
    '      出力バッファへ転記するものだが、使用するデータ型はバリアント型で
    '      ある必要がある。その為、バイナリテーブルを渡す場合は次ぎのように
    '      する必要がある.WriteByteBuf = Bin2Var(WriteByteBuf1)とする。
    'function comment ----------------------------------------
    'IO_Open_State      I/P GPIBアドレスのI/Oオープン状態ON/OFF
    'IO_WrtAddDelimiter I/P 書込みデータへのデリミタ付加ON/OFF
    '部分制御ステータス I/P GPIBアドレス1~30/模擬機
    '                  IO_Error,MsgShow
    'エラーコード O/P -3 JG.FI_WR参照
    'param No.1 FIELD=2 Wcmd I/P 書込み文字列
    'over comment --------------------------------------
    'IO未実行→完了勝ち状態で戻る

    On Error GoTo RaiseError

    'エラー変数を初期化
    IO_Error = 0

    Dim dlm As String
    Dim ss As Object

    ' In text mode Wcmd is sent as text. For example, "MEAS?" goes out as "MEAS?" followed by CR
    ' LF when delimiter adding is on.
    If IO_InputMode = 0 Then
      dlm = Delimiter
      If IO_WrtAddDelimiter() Then
        ss = Wcmd + dlm
      Else
        ss = Wcmd
      End If
      '出力処理実行
      RSPort.Write(ss)
    Else
      ' In binary mode Wcmd is hex text. For example, "0A1B" is sent as the two bytes &H0A and
      ' &H1B. An empty string sends one zero byte, because ReDim OutData(0) makes a one-element
      ' array.
      Dim OutData As Byte() = Nothing
      If Wcmd = "" Then
        ReDim OutData(0)
      Else
        OutData = TextToBinary(Wcmd)
      End If
      RSPort.Write(OutData, 0, OutData.Length)
    End If

    SGIOWrite = True
    Exit Function

RaiseError:
    ' Any failure, including writing to a closed port, gives -3 and also clears std_IsTestable.
    IO_Error = -3
    If Msg_Show Then MessageBox.Show("Error occured in SGIOWrite(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
    std_IsTestable = False
    SGIOWrite = False
  End Function

  ''' <summary>
  ''' WriteLine appends the port's NewLine, not Delimiter. The two match only after SGIORead2 has
  ''' copied Delimiter into NewLine. IO_WrtAddDelimiter and IO_InputMode are not consulted here.
  ''' </summary>
  Public Function SGIOWrite2(ByVal Wcmd As String) As Boolean
    '出力処理
    'Wcmd:送信データ
    'function comment ----------------------------------------
    'IO_Open_State      I/P GPIBアドレスのI/Oオープン状態ON/OFF
    'IO_WrtAddDelimiter I/P 書込みデータへのデリミタ付加ON/OFF
    '部分制御ステータス I/P GPIBアドレス1~30/模擬機
    '                  IO_Error,MsgShow
    'エラーコード O/P -3 JG.FI_WR参照
    'param No.1 FIELD=2 Wcmd I/P 書込み文字列
    'over comment --------------------------------------
    'IO未実行→完了勝ち状態で戻る

    Dim dlm As String
    Try
      'エラー変数を初期化
      IO_Error = 0
      dlm = Delimiter
      RSPort.WriteLine(Wcmd)

    Catch ex As Exception
      IO_Error = -3
      If Msg_Show Then MessageBox.Show("Error occured in SGIOWrite(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    End Try
    Return True
  End Function

  Public Function SGIORead(ByRef Rcmd As Object, Optional ByVal Rnum As Integer = 0) As Boolean

    ' These Static locals persist between calls on the same instance. Data received after one
    ' reply's delimiter is therefore kept and returned by the next call.
    Static RxData As Object
    Static RxByteBuf() As Byte = New Byte(-1) {}
    Static RXBufPtr As Short

    Dim i_inpt As Object
    Dim dlm As String
    Dim inst As Long
    Dim et As Integer
    Dim tmpBuf() As Byte
    Dim rx_data() As Byte
    Dim RxByte0 As Short
    Dim Rxbyte1 As Short
    Dim ip As Short
    Dim ii As Short
    Dim rr As Short
    Dim sStartTime As Date
    Dim IOEndFlag As Boolean = False

    sStartTime = Date.Now

    On Error GoTo RaiseError

    IO_Busy = True

    'エラー変数を初期化
    IO_Error = 0
    IOEndFlag = False
    If IO_InputMode = 0 Then
      dlm = Delimiter
      ' Start_Timer multiplies by 100 ms, so TimeOut 5 gives a 5000 ms timer. TimeOut 0 leaves the
      ' timer off.
      Start_Timer(TimeOut * 10)  'タイムアウト10 * 100msec
      '回答を待つ
      If Len(RxData) = 0 Then
READ_LOOP:
        '回答を読み込む
        If IO_Read_DoEvents Then System.Windows.Forms.Application.DoEvents()
        i_inpt = ""
        If RSPort.BytesToRead > 0 Then i_inpt = RSPort.ReadExisting() ' Mono's ReadExisting waits for data when none is there
        If i_inpt <> "" Then
          RxData = RxData + i_inpt
          i_inpt = ""
        ElseIf IO_Read_Stop Then
          IO_Busy = False
          Stop_Timer()
          Return False
        End If
      End If
      If dlm <> "" Then
        ' Example: with RxData "OK" CR LF "NEXT" and delimiter CR LF, inst is 3. Rcmd becomes the
        ' first 3-1+2 = 4 characters, so the reply includes its delimiter. et is 8-4 = 4, so
        ' "NEXT" stays buffered for the next call.
        inst = InStr(1, RxData, dlm, CompareMethod.Binary)     'デリミタ位置を検索
        If inst <> 0 Then          'デリミタ有り
          Rcmd = Mid(RxData, 1, inst - 1 + Len(dlm))
          '受信回答バッファの残りを編集
          et = Len(RxData) - Len(Rcmd)
          If et >= 1 Then RxData = Mid(RxData, Len(Rcmd) + 1, et) Else RxData = ""      'デリミタまでが最終データ
          GoTo READ_EXIT
        End If
      End If
      ' If no delimiter is found, a nonzero Rnum ends the read once at least Rnum characters are
      ' buffered. The whole buffer is returned, which may be longer than Rnum.
      If Rnum <> 0 Then   'デリミタが""ならばデータバイト数でチェックする
        If Len(RxData) >= Rnum Then Rcmd = RxData : RxData = "" : GoTo READ_EXIT
      End If
      '     タイムアウト秒に０は時間無制限
      If TimeOut = 0 Then GoTo READ_LOOP

      ' The timer's Tick is raised only while messages are pumped. With IO_Read_DoEvents off, this
      ' clock comparison is what ends the wait.
      If (Date.Now - sStartTime).TotalSeconds > TimeOut Then
        Stop_Timer()
        IOEndFlag = True
      End If
      If Check_Timer() Then
        Stop_Timer()
        IOEndFlag = True
      End If

      If Not (IOEndFlag) Then GoTo READ_LOOP    'タイムアウトまで繰り返し

      'タイムアウトエラー
      If Msg_Show Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' On timeout the partial data is handed back in Rcmd and the buffer is emptied.
      Rcmd = RxData
      RxData = ""
      IO_Busy = False
      IO_Error = -4
      Return False
    Else    'モード 1
      Start_Timer(TimeOut * 10)  'タイムアウト10 * 100msec
      '回答を待つ
      If RXBufPtr = 0 Then
READ_LOOPB:
        '回答を読み込む
        If IO_Read_DoEvents Then System.Windows.Forms.Application.DoEvents()
        ' With nothing waiting this makes a zero-length array, so Read copies no bytes and the
        ' Else branch runs.
        ReDim rx_data(RSPort.BytesToRead() - 1)
        RSPort.Read(rx_data, 0, rx_data.GetLength(0))
        If rx_data.GetLength(0) <> 0 Then      'データ受信あり
          RxByte0 = rx_data.GetLength(0)
          ' New bytes are appended after RXBufPtr. RXBufPtr and Rxbyte1 are Shorts, so more than
          ' 32767 buffered bytes overflows into RaiseError.
          Rxbyte1 = RXBufPtr + RxByte0
          ReDim Preserve RxByteBuf(Rxbyte1 - 1)
          rr = 0
          For ii = RXBufPtr To Rxbyte1 - 1
            RxByteBuf(ii) = rx_data(rr)
            rr = rr + 1
          Next ii
          RXBufPtr = Rxbyte1
          ReDim rx_data(0)
        ElseIf IO_Read_Stop Then
          IO_Busy = False
          Stop_Timer()
          Return False
        End If
      End If
      '受信継続中または回答あり
      'モード１
      If RXBufPtr <> 0 Then
        If BinDlm <> "" Then       '終端キャラクタ指定有り
          ' Example: buffer {&H41, &H0D, &H42} with BinDlmVal &H0D gives inst 1 and Rcmd "410D".
          ' et is 2-1 = 1, so {&H42} stays buffered and RXBufPtr becomes 1.
          For inst = 0 To UBound(RxByteBuf)     '終端キャラクタ検索(RxByteBufは0スタート)
            If RxByteBuf(inst) = BinDlmVal Then   '終端キャラクタ発見
              ReDim tmpBuf(inst)
              For ip = 0 To inst
                tmpBuf(ip) = RxByteBuf(ip)
              Next ip
              '受信コマンドをテキストに変換
              Rcmd = BinaryToText(tmpBuf)
              et = UBound(RxByteBuf) - inst
              If et >= 1 Then
                ReDim rx_data(et - 1)
                rr = 0
                For ii = inst + 1 To UBound(RxByteBuf)
                  rx_data(rr) = RxByteBuf(ii)
                  rr = rr + 1
                Next ii
                RxByteBuf = rx_data                'bufferの残りコマンド
                RXBufPtr = RxByteBuf.GetLength(0)         'bufferの残りコマンドbyte数
              Else
                ' This leaves a single zero byte in the array. RXBufPtr 0 marks it as empty, and
                ' the next append overwrites it from index 0.
                ReDim RxByteBuf(0)
                RXBufPtr = 0
              End If
              GoTo READ_EXIT
            End If
          Next inst
        End If
      End If
      If TimeOut = 0 Then GoTo READ_LOOPB
      'モード１タイムアウト発見”TimeOutの場合で終端キャラクタ指定有りのみ
      'タイムアウトの場合	受信したデータを返す。
      'バイナリ受信
      ' なにか文字列が受信された場合、まだ何もない場合
      If (Date.Now - sStartTime).TotalSeconds > TimeOut Then
        Stop_Timer()
        IOEndFlag = True
      End If
      If Check_Timer() Then
        Stop_Timer()
        IOEndFlag = True
      End If

      If Not (IOEndFlag) Then GoTo READ_LOOPB    'タイムアウトまで繰り返し

      ' With a terminator set, a timeout is an error and returns the partial hex text. Without
      ' one, a timeout is the normal end of a binary read: everything received is returned and the
      ' method reports success.
      If BinDlm <> "" Then       '終端キャラクタ指定有り
        If Msg_Show Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
        If RXBufPtr Then
          Rcmd = BinaryToText(RxByteBuf)
        Else
          Rcmd = ""
        End If
        ReDim RxByteBuf(0)
        RXBufPtr = 0
        IO_Busy = False
        IO_Error = -4
        Return False
      Else        '終端キャラク指定なし
        If RXBufPtr Then
          Rcmd = BinaryToText(RxByteBuf)
        Else
          Rcmd = ""
        End If
        ReDim RxByteBuf(0)
        RXBufPtr = 0
      End If
    End If
READ_EXIT:
    IO_Busy = False
    Stop_Timer()
    If IO_Read_Stop Then Return False
    Return True

' The static buffers are not cleared here, so data received before the error is still offered to
' the next call.
RaiseError:
    Stop_Timer()
    IO_Busy = False
    IO_Error = -4
    If Msg_Show Then MessageBox.Show("Error occured in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
    Return False
  End Function

  ''' <summary>
  ''' Uses the port's own ReadLine and its ReadTimeout instead of the TimeOut loop. Unlike SGIORead,
  ''' the returned line excludes the delimiter.
  ''' </summary>
  Public Function SGIORead2(ByRef Rcmd As String, Optional ByVal Term As Boolean = False) As Boolean

    Dim Buffer As String = ""
    Dim dlm As String = Delimiter
    Dim RTO As Integer = RSPort.ReadTimeout

    Try
      IO_Busy = True
      'エラー変数を初期化
      IO_Error = 0
      RSPort.NewLine = Delimiter
      ' With Term, ReadLine returns at once if a full line is already buffered. Otherwise it
      ' raises a timeout, and the port's original ReadTimeout is restored in Finally.
      If Term Then RSPort.ReadTimeout = 0
      Buffer = ""
      Buffer = RSPort.ReadLine
      If Buffer <> "" Then
        Rcmd = Buffer
      Else
        ' An empty line is treated as a read error, so it is reported with IO_Error -4 instead of
        ' being returned.
        Throw New Exception
      End If

    Catch ex As TimeoutException
      ' When TimeOut is 0, a port timeout is not reported. Control continues past Finally and
      ' returns True (or False if stopped), with Rcmd unchanged.
      If TimeOut Then
        If Msg_Show Then MessageBox.Show("Comunnication is TimeOut in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Rcmd = Buffer
        IO_Busy = False
        IO_Error = -4
        Return False
      End If
    Catch ex As Exception
      IO_Error = -4
      If Msg_Show Then MessageBox.Show("Error occured in SGIORead(RS232C) !", "RS232C", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return False
    Finally
      IO_Busy = False
      Delimiter = dlm
      If Term Then RSPort.ReadTimeout = RTO

    End Try

    If IO_Read_Stop Then
      Return False
    Else
      Return True
    End If

  End Function

#End Region

#Region "タイマー制御"
  ''' <summary>
  ''' The flag is cleared first so that a Tick left over from an earlier read cannot end this one at
  ''' once. Interval is in tenths of a second.
  ''' </summary>
  Private Sub Start_Timer(Interval As Double)
    'タイマーオープン
    Timer_Flag = False
    If Interval <= 0 Then Exit Sub
    TimerTrack.Interval = Interval * 100
    TimerTrack.Enabled = True

  End Sub

  Private Sub Stop_Timer()
    'タイマークローズ
    TimerTrack.Enabled = False
  End Sub

  ''' <summary>
  ''' Once the timer has ticked the flag stays True until the next Start_Timer, because repeated
  ''' ticks only set it again.
  ''' </summary>
  Private Function Check_Timer() As Boolean
    Return Timer_Flag
  End Function

  Private WithEvents TimerTrack As Windows.Forms.Timer = New Windows.Forms.Timer
  Private Timer_Flag As Boolean

  ''' <summary>
  ''' A Windows Forms timer ticks on the message loop, so this runs only while the reading thread
  ''' pumps messages, for example through DoEvents.
  ''' </summary>
  Private Sub TimerTrack_Tick(Sender As Object, e As EventArgs) Handles TimerTrack.Tick
    Timer_Flag = True
  End Sub

#End Region

#Region "バイナリ－テキスト相互変換"

  Private Function TextToBinary(ByRef Txt As Object) As Byte()

    Dim ii As Short

    'データー部分のバイトサイズを計算
    If Len(Txt) Mod 2 Then Txt = Txt & "0"   '奇数バイトを偶数にする
    Dim TLen As Short = 1     '進行ポインタ
    Dim BinPtr As Short = 0
    Dim BLen As Short = Len(Txt) / 2     '短縮ポインタ
    Dim RData As String
    Dim DtPtr As Short
    Dim BinTbl(BLen - 1) As Byte

    For ii = 1 To BLen
      RData = Mid(Txt, TLen, 2) '＝テキスト変換１バイト
      ' Each two-character pair is read as a hexadecimal number. For example, "1F" gives 31.
      DtPtr = CShort(Val("&H" & RData))
      BinTbl(BinPtr) = CByte(DtPtr)
      TLen = TLen + 2
      BinPtr = BinPtr + 1
    Next ii
    TextToBinary = BinTbl

  End Function

  Private Function BinaryToText(ByRef BinTbl() As Byte) As Object

    Dim li As Short : Dim l_bin As String : Dim l_h As String
    Dim l_txt As String = ""

    ' Each byte becomes two upper-case hex digits. For example, {&H0A, &HFF} gives "0AFF". An
    ' empty array gives "".
    For li = 0 To UBound(BinTbl)
      l_bin = Hex(BinTbl(li))
      If Len(l_bin) = 1 Then '１桁なら前に０を付加
        l_h = "0" & UCase(l_bin)
      Else
        l_h = UCase(l_bin)
      End If
      l_txt = l_txt & l_h '＝１バイトをテキストに変換
    Next li
    BinaryToText = l_txt

  End Function

#End Region

End Class
