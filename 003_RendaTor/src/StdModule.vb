' Wraps a serial link to a chain of motion-control units behind one shared port object (IOobj), a
' command builder (Command) and module-wide state. std_ConnectTest2 opens the port, asks how many
' units answer and stores that count in Dev_Num. The other public std_ functions each build one
' command string, send it and check the reply, most of them through std_Check_OKNG. All of them
' take the Acc_Flg re-entry guard first and clear it in Finally, because their waits pump UI
' messages. Save_Settings and Load_Settings store and restore the port and timing settings in the
' per-user VB settings store.
Option Strict Off
Option Explicit On

Imports System.Threading

Module StdModule

#Region "関数"

    ' 作業用
    ' 汎用

    '-------------------------------------------------------------------------------
    ' 機能      : 重複アクセスのチェック
    ' 返り値    : アクセスできる場合はTrue,できない場合はFalse
    ' 機能説明  : 
    ' 備考      : 
    '-------------------------------------------------------------------------------
    Private Acc_Flg As Boolean
    ''' <summary>
    ''' Guards against re-entry. Application.DoEvents runs during the waits in std_ConnectTest2 and
    ''' std_Check_OKNG, so a UI event can call another std_ function while one is still talking to
    ''' the port. That second call gets False and fails instead of mixing its traffic into the open
    ''' exchange. A refused caller returns before its Try, so only the call holding the flag clears it
    ''' in its Finally block.
    ''' </summary>
    Private Function std_Check_2Acc() As Boolean

        If Acc_Flg Then Return False
        Acc_Flg = True                  ' 解除は他でしているよ

        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 装置へのリンクのテスト
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  : 指定された番号の装置に対して接続コマンドを発行する
    ' 備考      : 
    '-------------------------------------------------------------------------------
    Public Function std_ConnectTest2(ByRef IOobj As SGRS232C, _
                                     Optional ByRef tProgBer As System.Windows.Forms.ProgressBar = Nothing) As Boolean

        Dim Recv_Data As String = ""
        Dim Send_Data As String = ""
        Dim stArray() As String

        ' A refused re-entry returns here, before the Try, so it changes neither Dev_Num nor
        ' std_IsTestable and does not clear the flag held by the running call.
        If std_Check_2Acc() = False Then Return False
        Try

            ' The bar steps through 1, 3, 5, 7 and 9 as the exchange advances, and reaches 10 only
            ' after the Try block succeeds.
            If (tProgBer IsNot Nothing) Then tProgBer.Value = 1

            ' 通信オープン
            IOobj.IO_Read_Stop = False              ' リードストップフラグOFF
            ' The port is opened only when it is closed, so repeating the test on an open link
            ' reuses it and skips SGIOOpen.
            If IOobj.IO_Open_State = False Then
                If IOobj.SGIOOpen() = False Then Throw New Exception
            End If

            System.Threading.Thread.Sleep(50)

            If (tProgBer IsNot Nothing) Then tProgBer.Value = 3
            ' Pumps UI messages while the port settles; the Acc_Flg guard already taken keeps a
            ' handler from starting a second exchange here.
            Application.DoEvents()

            ' 接続先バッファクリア
            IOobj.DiscardOutBuffer()
            ' Both buffers are emptied before sending, so leftover bytes from an earlier exchange
            ' are not read as the reply to the connect command.
            IOobj.DiscardInBuffer()

            ' 装置数取得
            Send_Data = Command.Connect
            ' An empty or missing command string is treated like a send failure and goes through
            ' the same cleanup in Catch.
            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            If (tProgBer IsNot Nothing) Then tProgBer.Value = 5

            ' 応答待ち
            System.Threading.Thread.Sleep(50)

            ' 受信処理
            If IOobj.SGIORead2(Recv_Data, False) = False Then Throw New Exception

            If (tProgBer IsNot Nothing) Then tProgBer.Value = 7

            ' 受信した内容をチェック
            If (Recv_Data Is Nothing) OrElse (Recv_Data = "") OrElse (Recv_Data.Length < 4) Then Throw New Exception

            ' The reply is split on commas. For example "OK,3" passes the length check with
            ' exactly 4 characters, its first field matches "OK" in any letter case, and Dev_Num
            ' becomes 3.
            stArray = Recv_Data.Split(",")
            If UCase(stArray(0)) <> "OK" Then Throw New Exception

            If (tProgBer IsNot Nothing) Then tProgBer.Value = 9

            ' A reply with no second field makes stArray(1) throw, and a non-numeric second field
            ' makes CInt throw. Both land in Catch, so Dev_Num is set only from a well-formed
            ' reply.
            Dev_Num = CInt(stArray(1))

        Catch ex As Exception

            ' 通信クローズ
            If IOobj.IO_Open_State = True Then
                ' Any failure leaves the port closed, so the next std_ConnectTest2 reopens it
                ' through SGIOOpen.
                IOobj.SGIOClose()                       ' 通信ポートクローズ
            End If
            IOobj.IO_Read_DoEvents = True           ' DoEventsフラグON
            ' Clearing the count makes later block-0 or unit-0 commands fail in std_Check_OKNG,
            ' whose range check rejects a count below 1.
            Dev_Num = 0                             ' 装置数クリア
            std_IsTestable = False
            Return False

        Finally

            ' Finally also runs when Catch returns, so the flag is released on success, on failure
            ' and on every exception path.
            Acc_Flg = False                         ' 関数再入可能

        End Try

        ' This point is reached only when the Try block completes; a failure has already returned
        ' from Catch.
        If (tProgBer IsNot Nothing) Then tProgBer.Value = 10

        ' 処理正常終了
        std_IsTestable = True
        Return True

    End Function

    ''' <summary>
    ''' Persisted by Save_Settings and Load_Settings, with 1 as the load default; CtlBlock is not
    ''' persisted.
    ''' </summary>
    Public CtlType As Integer = 1
    Public CtlBlock As Integer = 1

    ''' <summary>
    ''' Declared with upper bound 7, so it holds eight elements, indexes 0 to 7.
    ''' </summary>
    Public CtlNum(7) As Integer

    ''' <summary>
    ''' Three elements, saved and loaded as TORVOVIA_tSpeed(0) to TORVOVIA_tSpeed(2).
    ''' </summary>
    Public tSpeed(0 To 2) As Integer

    ' 変数
    Public DevInfo As DevInfoClass = New DevInfoClass()
    ''' <summary>
    ''' Upper bound on the reply count accepted by std_Check_OKNG and by IAxis's reply checks.
    ''' </summary>
    Public Const Dev_Max As Integer = 99
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until some other code allocates it.
    ''' </summary>
    Public DevCtl() As IAxis
    Public DB_Tbl As DevBlockClass = New DevBlockClass()
    ''' <summary>
    ''' Set by std_ConnectTest2 and reset to 0 when it fails (not when it is refused as a re-entry).
    ''' Commands addressed to unit or block 0 wait for this many replies.
    ''' </summary>
    Public Dev_Num As Integer
    ''' <summary>
    ''' Builds the command strings the std_ functions send; every caller treats a Nothing or empty
    ''' result as failure.
    ''' </summary>
    Public Command As TORVOVIA = New TORVOVIA()

    ''' <summary>
    ''' The single port shared by every std_ function and by Save_Settings and Load_Settings; the
    ''' Acc_Flg guard keeps exchanges on it from overlapping.
    ''' </summary>
    Public IOobj As SGRS232C = New SGRS232C()

    ' 共有制御

    '-------------------------------------------------------------------------------
    ' 機能      : コマンド用文字列作成中チェック
    ' 返り値    : 全てOKの場合は 1, NGの場合は 0, エラーの場合は -1
    ' 機能説明  : 用途としてはコマンドの LOAD or RUN で使用します
    ' 備考      :
    '-------------------------------------------------------------------------------
    Private Function std_Check_OKNG(ByVal Num As Integer, _
                             Optional ByRef Value As String = Nothing) As Integer

        Dim Check As Integer = 0
        Dim Counter As Integer = 0
        Dim Index As Integer = 0
        Dim tData As String = ""
        Dim Recv As String
        Dim stAry() As String


        ' The range check, any read failure, a short reply or an empty line all go to Catch and
        ' give -1, before Value is written, so the caller's Value keeps whatever it held.
        Try
            ' チェック
            If (Num < 1) OrElse (Num > Dev_Max) Then Throw New Exception

            ' One read per expected reply. After the loop ends normally, Index is Num + 1, which
            ' the final comparison relies on.
            For Index = 1 To Num

                Recv = ""
                If IOobj.SGIORead2(Recv, False) = False Then Throw New Exception

                If Recv <> "" Then
                    stAry = Recv.Split(",")
                    ' Fewer than three fields means the result field is missing; this counts as an
                    ' error (-1), not as an NG.
                    If stAry.Length < 3 Then Throw New Exception

                    ' Only "OK", in any letter case, is counted. Any other text is still appended
                    ' to tData, so an NG reply shows up in Value.
                    If UCase(stAry(2)) = "OK" Then Counter += 1
                    tData &= stAry(2)
                    ' Adds a comma after every reply but the last. For Num = 3 and replies ending
                    ' in OK, NG and OK, tData becomes "OK,NG,OK".
                    If (Num <> 1) AndAlso (Index <> Num) Then tData &= ","
                Else
                    ' ERR, TO 以外は想定していない
                    Throw New Exception
                End If

                Thread.Sleep(50)
                ' Keeps the UI responsive between replies. This is one of the waits during which
                ' the Acc_Flg guard refuses other std_ calls.
                Application.DoEvents()

            Next

        Catch ex As Exception
            Return -1
        End Try

        ' データコピー
        If Value IsNot Nothing Then Value = tData

        ' 終了
        If ((Index - 1) = Counter) Then
            Check = 1           ' OK
        Else
            Check = 0           ' NG
        End If

        Return Check
    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 内部情報の取得
    ' 返り値    : 
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_InsideInformation(ByVal PrmStr As String, ByVal DevNo As Integer) As String

        Dim Send_Data As String = ""

        If std_Check_2Acc() = False Then Return ""
        Try

            ' コマンド作成
            Send_Data = Command.InsideInformation(DevNo, PrmStr, 0)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            ' Send_Data is reused as the receive buffer, so on success it holds the reply and not
            ' the sent command.
            If IOobj.SGIORead2(Send_Data, False) = False Then Throw New Exception
            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

        Catch ex As Exception

            Return ""

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return Send_Data

    End Function


    '-------------------------------------------------------------------------------
    ' 機能      : ブロック連結
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_BS(ByVal Block As Integer, ByVal BlockDevice As Integer, ByVal Num As Integer) As Boolean

        Dim Send_Data As String = ""

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.BS(2, Block, BlockDevice, Num)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            ' The result text copied back into Send_Data is not used; only the 1 (all OK) return
            ' matters.
            If std_Check_OKNG(1, Send_Data) <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : プロック解除
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_BC(ByVal Block As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer
        Dim Num As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.BC(Block)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            ' Block 0 waits for one reply per connected unit. If Dev_Num is 0, because
            ' std_ConnectTest2 never ran or failed, std_Check_OKNG rejects the count and the call
            ' fails.
            If Block = 0 Then
                Num = Dev_Num
            Else
                Num = 1
            End If

            Send_Data = ""
            Rtn = std_Check_OKNG(Num, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function


    '-------------------------------------------------------------------------------
    ' 機能      : ロストレース復帰・逸速度・速度比賦
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_CR(ByVal Block As Integer, ByVal Value As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer
        Dim Num As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.CR(Block, Value)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            ' As in std_BC, Block 0 waits for Dev_Num replies and any other block for one, so
            ' Block 0 fails while Dev_Num is 0.
            If Block = 0 Then
                Num = Dev_Num
            Else
                Num = 1
            End If

            Send_Data = ""
            Rtn = std_Check_OKNG(Num, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 電流制御・励磁指示
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_MS(ByVal Dev As Integer, ByVal Mode As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer
        Dim Num As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.MS(Dev, Mode)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            ' While Dev_Num is 0, a Dev 0 call fails in std_Check_OKNG's range check.
            If Dev = 0 Then
                Num = Dev_Num
            Else
                Num = 1
            End If

            Send_Data = ""
            Rtn = std_Check_OKNG(Num, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : ローカルハロールホーム復帰禁止・任意域設定
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_RD(ByVal Dev As Integer, ByVal Mode As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.RD(Dev, Mode)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            ' The call succeeds only when that one reply's third field is "OK".
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : ステータス読み取りマスク
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_LD(ByVal Dev As Integer, ByVal Mode As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.LD(Dev, Mode)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 自己保持・動作指令
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_DM(ByVal Dev As Integer, _
                            ByVal Slow As Integer, ByVal Fast As Integer, ByVal Rate As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer
        Dim pData(2) As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            pData(0) = Slow
            pData(1) = Fast
            pData(2) = Rate
            Send_Data = Command.DM(Dev, pData)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 任意駆動・動作指令
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_OM(ByVal Dev As Integer, _
                            ByVal Slow As Integer, ByVal Fast As Integer, ByVal Rate As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer
        Dim pData(2) As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            pData(0) = Slow
            pData(1) = Fast
            pData(2) = Rate
            Send_Data = Command.OM(Dev, pData)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 微調テーブル・動作指令
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_SM(ByVal Dev As Integer, ByVal Value As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.SM(Dev, Value)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 原点復帰・動作指令
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_ORGM(ByVal Dev As Integer, ByVal Value As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.ORGM(Dev, Value)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 内部位置この位置を任意域原点とする
    ' 返り値    : 成功した場合はTrue,失敗した場合はFalse
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_OPM(ByVal Dev As Integer, ByVal Value As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.OPM(Dev, Value)

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    '-------------------------------------------------------------------------------
    ' 機能      : 前処理用
    ' 返り値    : 
    ' 機能説明  :　
    ' 備考      :
    '-------------------------------------------------------------------------------
    Public Function std_EB(ByVal Mode As Integer) As Boolean

        Dim Send_Data As String = ""
        Dim Rtn As Integer

        If std_Check_2Acc() = False Then Return False
        Try

            ' コマンド作成
            Send_Data = Command.EB(CBool(Mode))

            If (Send_Data Is Nothing) OrElse (Send_Data = "") Then Throw New Exception

            ' 送信
            If IOobj.SGIOWrite2(Send_Data) = False Then Throw New Exception

            ' 応答待ち
            Thread.Sleep(50)

            Send_Data = ""
            Rtn = std_Check_OKNG(1, Send_Data)
            If Rtn <> 1 Then Throw New Exception

        Catch ex As Exception

            Return False

        Finally

            Acc_Flg = False     ' 関数再入可能

        End Try


        ' 処理正常終了
        Return True

    End Function

    ''' <summary>
    ''' Returns False on the first failing write. Entries written before that point stay in the
    ''' store, so a partial save is possible. Language, BelmeZoMode, MSMaker and CtlBlock are not
    ''' saved.
    ''' </summary>
    Public Function Save_Settings() As Boolean
        Try
            ' Values go to the per-user VB program settings under BelmeZo\IniData. Enum fields
            ' are stored as their integer values so Load_Settings can convert them back with
            ' CType.
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Port", CStr(IOobj.CommPort))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Baudrate", CStr(IOobj.Baudrate))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_DataBit", CStr(IOobj.DataBit))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_StopBit", CStr(CInt(IOobj.StopBit)))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Parity", CStr(CInt(IOobj.Parity)))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Handshaking", CStr(CInt(IOobj.Handshaking)))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Delimiter", IOobj.Delimiter)
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Timeout", CStr(IOobj.TimeOut))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_CmdTimOut", CStr(CmdTimOut))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_StpTimOut", CStr(StpTimOut))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_CtlType", CStr(CtlType))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(0)", CStr(tSpeed(0)))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(1)", CStr(tSpeed(1)))
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(2)", CStr(tSpeed(2)))
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Each GetSetting returns its default when the key is absent. A stored value that CInt, CDbl
    ''' or CType cannot convert throws and returns False. Fields assigned before that key keep their
    ''' new values, and the later ones are left unchanged.
    ''' </summary>
    Public Function Load_Settings() As Boolean
        Try
            IOobj.CommPort = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Port", "1"))
            ' Read with CDbl, unlike the other numeric keys; a missing key gives 38400.
            IOobj.Baudrate = CDbl(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Baudrate", "38400"))
            IOobj.DataBit = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_DataBit", "8"))
            ' The default "1" is converted to the StopBits enum value 1, which is StopBits.One.
            IOobj.StopBit = CType(CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_StopBit", "1")), System.IO.Ports.StopBits)
            ' The Parity and Handshake defaults are built from the enums' own None values, so a
            ' missing key gives no parity and no handshaking.
            IOobj.Parity = CType(CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Parity", CStr(CInt(System.IO.Ports.Parity.None)))), System.IO.Ports.Parity)
            IOobj.Handshaking = CType(CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Handshaking", CStr(CInt(System.IO.Ports.Handshake.None)))), System.IO.Ports.Handshake)
            ' Read as text with no conversion; vbCrLf is the default.
            IOobj.Delimiter = GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Delimiter", vbCrLf)
            ' A settings store that drops a CR/LF-only value hands back an empty text.
            If IOobj.Delimiter = "" Then IOobj.Delimiter = vbCrLf
            IOobj.TimeOut = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Timeout", CStr(30)))
            CmdTimOut = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_CmdTimOut", CStr(30)))
            ' A missing key gives 60 for StpTimOut and 30 for CmdTimOut, the same default as the
            ' port timeout.
            StpTimOut = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_StpTimOut", CStr(60)))
            CtlType = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_CtlType", "1"))
            ' The defaults are 2000, 20000 and 200 for tSpeed(0..2).
            tSpeed(0) = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(0)", "2000"))
            tSpeed(1) = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(1)", "20000"))
            tSpeed(2) = CInt(GetSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(2)", "200"))
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Language As Boolean  ' true Japanese, false English
    Public BelmeZoMode As Boolean    ' true StandardMode/ false SigmaMode

    Public MSMaker As Boolean   ' true SigmaMode/ false WELBETOR

    Public CmdTimOut As Integer ' In Milliseconds

    Public StpTimOut As Integer ' for 1 Phase

    ''' <summary>
    ''' std_ConnectTest2 sets this True on success and False on failure; a call refused by the
    ''' re-entry guard leaves it unchanged.
    ''' </summary>
    Public std_IsTestable As Boolean    ' true is Enable

#End Region

End Module
