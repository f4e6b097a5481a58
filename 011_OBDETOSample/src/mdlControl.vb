' Drives a motion controller over a serial or LAN link through the SGWrite/SGRead pair: it tests
' the connection, fetches and stores memory-switch settings, uploads and downloads motion
' programs, and starts, monitors and stops them. Most command routines first claim the shared
' Act_Flg through Check_2Act, send one command, sleep briefly, read one reply and check it, then
' clear Act_Flg in a Finally block or at an error label so the next command can run. Memory
' switches live in two module-level stores: the flat MS_Data, filled from one bulk transfer, and
' the item/number grid MS_Data2, filled one value per MS:GET request. Bulk transfers rewrite the
' active interface delimiter (Comm_Delimiter or LAN_Delimiter, plus the RSobj or LANobj property)
' so that Chr(26) marks the end of the data, then write the saved delimiter back on their normal
' path. Mode_Ctl selects between the Cmd_SHOT and Cmd_HIT command builders throughout.
Option Explicit On

Imports Mark204
Module mdlControl

    ''' <summary>
    ''' Upper index of MS_Data. The read and write helpers accept only indices 1..MSHSC, so 158
    ''' values are stored and index 0 is never used by them.
    ''' </summary>
    Public Const MSHSC As Short = 158 '=====[メモリスイッチデータ最大数]===============================================


    Public WR_Doing As Boolean '=====[コマンド二重発信防止フラグ]=====================================================
    Public WR_Stp As Boolean '=====[データ出力ストップフラグ]==========================================================
    Public WR_Move_Stp As Boolean
    Public Timer2Count As Integer
    Public CmdTimOut As Integer
    Public StpTimOut As Integer
    ''' <summary>
    ''' Busy flag for the link. Check_2Act sets it and refuses to set it again while it is True, and
    ''' the command routines below clear it when they finish. A path that left it True would make
    ''' every later Check_2Act call return False.
    ''' </summary>
    Public Act_Flg As Boolean '=====[コマンド二重送信防止フラグ]=====================================================
    Public MemorySwitchCount As Short '=====[メモリスイッチデータ取得時、データ桁が少ない場合の保険]=================
    ''' <summary>
    ''' Set to False when a start routine begins and to True once a stop command gets an OK reply.
    ''' </summary>
    Public PG_Stp As Boolean '=====[プログラム実行用ストップトリガーフラグ]==========================================
    Public HighSpeedFlg As Boolean

    ''' <summary>
    ''' Reset to False just before each start routine's monitoring loop and checked once per poll.
    ''' When it is True the loop exits and the start routine returns True.
    ''' </summary>
    Public StopPrgFlg As Boolean


    ''' <summary>
    ''' One item's row of switch values, indexed from 0 by switch number.
    ''' </summary>
    Public Structure MS_Value '=====[メモリスイッチの値]=====================================================
        Dim Value() As Long
    End Structure

    ''' <summary>
    ''' Outer array of rows, indexed by item number 0..MS_Item.
    ''' </summary>
    Public Structure MS_Structure '=====[メモリスイッチの配列数の定義]============================================
        Dim Data() As MS_Value
    End Structure

    Public DevCtl_SHOT As New IAxes
    Public DevCtl_HIT As New IAxesHIT
    ''' <summary>
    ''' Accessed as MS_Data2.Data(item).Value(number). These arrays are declared without bounds, so
    ''' they must be sized before GetMemorySwitch2 or SetMemorySwitch2 runs; otherwise the first
    ''' access throws and those routines return False.
    ''' </summary>
    Public MS_Data2 As MS_Structure '=====[メモリスイッチ格納用二次元配列]===========================================
    ''' <summary>
    ''' Flat switch table. Set_MS_Data fills it in reply order from index 1, and SetMemorySwitch
    ''' sends it back in the same order.
    ''' </summary>
    Public MS_Data(MSHSC) As Integer '=====[メモリースイッチ格納用変数]==============================================
    ''' <summary>
    ''' Highest item number. The per-item loops run 0 To MS_Item, which covers nine items.
    ''' </summary>
    Public Const MS_Item As Integer = 8    'Memory switch Item数
    ''' <summary>
    ''' Per-item switch counts. GetMemorySwitch2 and SetMemorySwitch2 use the same numbers as
    ''' literals and loop 0 To the count, so each item gets count+1 requests; for example, General
    ''' issues MS:GET for numbers 0..8, which is nine requests.
    ''' </summary>
    Public Const MS_General As Integer = 8  'Memory switch 機械共通数
    Public Const MS_Interface As Integer = 9 'Memory switch Interface数
    Public Const MS_Sensor As Integer = 8  'Memory switch センサモニタ数
    Public Const MS_Axis As Integer = 33   'Memory switch 軸情報数
    Public Const MS_MotorDriver As Integer = 8 'Memory switch モータドライバ数
    Public Const MS_Speed As Integer = 39  'Memory switch スピード数
    Public Const MS_Org As Integer = 17 'Memory switch 原点復帰数
    Public Const MS_FeedBack As Integer = 20   'Memory switch フィードバック数
    Public Const MS_SoftLimit As Integer = 8   'Memory switch ソフトリミット数

    ''' <summary>
    ''' Checks that the link is usable, sends the identification query from the active command
    ''' builder, and succeeds only if the reply has at least three comma fields and field 1 contains
    ''' CheckSender. Any failure closes an open port and returns False. The progress bar moves
    ''' through 3, 5, 7 and 9 as each stage passes, and Finally always sets it to 10.
    ''' </summary>
    Public Function std_ConnectTest(ByRef IOobj As Object) As Boolean '=====[通信テスト]==============================================================================
        Dim Str As String = ""
        Dim IDN As String = ""

        Try
            frmTest.ProgressBar.Value = 3
            ' Interface:Async_Manual 対策 通信タイムアウトが発生するとRSobj.IO_Open_Stateは閉じてしまう
            IOobj.IO_Read_Stop = False
            ' Throws only when IO_Open_State is False and SGIOOpen also returns False. AndAlso
            ' skips the SGIOOpen call when the port already reports open.
            If (IOobj.IO_Open_State = False) AndAlso (IOobj.SGIOOpen = False) Then Throw New Exception()
            Threading.Thread.Sleep(50)
            Application.DoEvents()
            frmTest.ProgressBar.Value = 5

            Dim CheckSender As String = "OBDETO-203"
            '機種名取得
            If Mode_Ctl = True Then
                IDN = Cmd_SHOT._IDN
            Else
                IDN = Cmd_HIT._IDN
            End If
            ' An empty query string from the builder is treated as failure before anything is
            ' written.
            If (IDN = "") Then Throw New Exception()
            If (IOobj.SGIOWrite(IDN) = False) Then Throw New Exception()
            Threading.Thread.Sleep(50)

            '通信
            If (IOobj.SGIORead(Str) = False) Then Throw New Exception()
            frmTest.ProgressBar.Value = 7

            ' The reply is upper-cased before splitting, so its case does not matter. For example,
            ' "x,obdeto-203,y" splits into three fields, and field 1 becomes "OBDETO-203", which
            ' matches.
            Dim CmdERR As String() = UCase(Str).Split(CChar(","))

            If CmdERR Is Nothing OrElse CmdERR.Length < 3 Then Throw New Exception()
            frmTest.ProgressBar.Value = 9
            If InStr(CmdERR(1), CheckSender) <> 0 Then
                std_ConnectTest = True
            Else
                Throw New Exception()
            End If

        Catch ex As Exception
            ' The port is closed only if it reports open. A later test then has to go through the
            ' SGIOOpen branch again.
            If IOobj.IO_Open_State = True Then IOobj.SGIOClose()
            IOobj.IO_Read_DoEvents = True
            std_ConnectTest = False
            Exit Function
        Finally
            frmTest.ProgressBar.Value = 10
        End Try

        ' Reached only on success, because the Catch block exits early with False.
        Return True
    End Function

    ''' <summary>
    ''' Always returns True; st is not examined.
    ''' </summary>
    Public Function Check_StageType(ByRef st As Short) As Boolean
        Dim ResultFLAG As Boolean = True
        Check_StageType = ResultFLAG
    End Function

    ''' <summary>
    ''' Returns "NG" when the busy flag is already held or when the send or read fails. On success
    ''' it returns the reply up to, but not including, the first occurrence of the active interface
    ''' delimiter, or the whole reply if the delimiter is not found.
    ''' </summary>
    Function std_InsideInformation(ByVal Func As Mark204.xInsideInformation, _
                                   Optional ByVal Axis As Mark204.AxisNumber4W = Mark204.AxisNumber4W.AxisC1, _
                                   Optional ByRef MemNumber As Short = 1) As String
        '<内部情報取得Function>
        '<<引数説明>>
        '・Func：内部情報取得機能
        '・Axis ：軸識別子
        '・MemNumber ：内部設定内容選択時のNo.
        '<<戻り値(string)>>
        '・NG  :失敗時
        '・内部情報(可変)：成功時
        Dim strDelimiter As String = ""
        Dim strBuf As String
        Dim strStr As String
        Dim DelimiterIDX As Short

        If InterfaceType = IF_RS232C Then
            strDelimiter = Comm_Delimiter
        ElseIf InterfaceType = IF_LAN Then
            strDelimiter = LAN_Delimiter
        End If

        ' Preset so that every early fall-through returns "NG".
        std_InsideInformation = "NG"
        If Check_2Act = True Then
            Dim ComSend As String
            '内部情報取得コマンドの発信
            If Mode_Ctl = True Then
                ComSend = Cmd_SHOT._InsideInformation(Func, CShort(Axis), "", "")
            Else
                ComSend = Cmd_HIT._InsideInformation(Func, CShort(Axis), "", "")
            End If
            If SGWrite(ComSend) = True Then
                '内部情報の読込
                strBuf = ""
                If SGRead(strBuf, 0, False) = True Then
                    ' Example: for a reply of "12,34" followed by the delimiter, DelimiterIDX is 6
                    ' and strStr becomes "12,34".
                    DelimiterIDX = InStr(strBuf, strDelimiter)
                    If DelimiterIDX = 0 Then
                        strStr = strBuf
                    Else
                        strStr = Mid(strBuf, 1, DelimiterIDX - 1)
                    End If
                    Act_Flg = False
                    std_InsideInformation = strStr
                    Exit Function
                End If
            End If
            Act_Flg = False
            std_InsideInformation = "NG"
        End If
    End Function

    ''' <summary>
    ''' Test-and-set on Act_Flg. When the flag is clear, it sets it and returns True, and the caller
    ''' then owns the link until the flag is cleared. When the flag is already set, it returns False
    ''' and leaves the flag as it is. It also blocks re-entry through Application.DoEvents while a
    ''' long loop holds the flag.
    ''' </summary>
    Public Function Check_2Act() As Boolean '=====[コマンド二重実行防止フラグ確認]===========================================
        If Act_Flg = True Then
            Check_2Act = False
        Else
            Act_Flg = True
            Check_2Act = True
        End If
    End Function


    ''' <summary>
    ''' Sends MS:ON and succeeds only if the reply starts with OK in any case. The Finally block
    ''' clears Act_Flg on every path.
    ''' </summary>
    Public Function InMemorySwitchm() As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "MS:ON"
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            InMemorySwitchm = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        InMemorySwitchm = True
    End Function

    ''' <summary>
    ''' Same single exchange as InMemorySwitchm, but with the MS:OFF command.
    ''' </summary>
    Public Function OutMemorySwitchm() As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "MS:OFF"
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            OutMemorySwitchm = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        OutMemorySwitchm = True
    End Function

    ''' <summary>
    ''' An out-of-range index returns 0, so a stored 0 and a bad index look the same to the caller.
    ''' </summary>
    Public Function ReadMemorySwitch(ByVal Index As Short) As Integer
        '=====[メモリスイッチの値を読み込む]==================================================================
        If Index < 1 Or Index > MSHSC Then
            ReadMemorySwitch = 0
        Else
            ReadMemorySwitch = MS_Data(Index)
        End If
    End Function

    ''' <summary>
    ''' Every failure returns 0, including a negative index, an item above MS_Item, a Num past the
    ''' end of the row, or an unsized array, because each of these throws and is caught.
    ''' </summary>
    Public Function ReadmemorySwitch2(ByVal Index As Integer, ByVal Num As Integer) As Long
        '=====[メモリスイッチの値を読み込む]==================================================================
        Dim ret As Long
        Try
            If Index < 0 OrElse MS_Item < Index OrElse Num < 0 Then Throw New Exception()
            ret = MS_Data2.Data(Index).Value(Num)
        Catch ex As Exception
            ReadmemorySwitch2 = 0
            Exit Function
        End Try
        ReadmemorySwitch2 = ret
    End Function

    ''' <summary>
    ''' Writes outside 1..MSHSC are dropped without any signal to the caller.
    ''' </summary>
    Public Sub WriteMemorySwitch(ByVal Index As Short, ByVal vNewValue As Integer)
        '=====[メモリスイッチの値を書き込む]==================================================================
        If Index < 1 Or Index > MSHSC Then Exit Sub
        MS_Data(Index) = vNewValue
    End Sub

    ''' <summary>
    ''' Bad indices and unsized arrays are swallowed by the Catch block, so the write is simply
    ''' skipped.
    ''' </summary>
    Public Sub WriteMemorySwitch2(ByVal Index As Integer, ByVal Num As Integer, ByVal NewValue As Long)
        '=====[メモリスイッチの値を書き込む]==================================================================
        Try
            If Index < 0 OrElse MS_Item < Index OrElse Num < 0 Then Throw New Exception()
            MS_Data2.Data(Index).Value(Num) = NewValue
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Requests the whole switch table with one F command and reads it back as a single reply.
    ''' Non-printable characters are stripped, and the comma list is parsed into MS_Data. Returns
    ''' False if the link is busy, the write or read fails, or parsing throws.
    ''' </summary>
    Public Function GetMemorySwitch() As Boolean '=====[メモリスイッチデータの取得]============================================
        Dim strDelimiter As String
        Dim ComSend As String
        Dim strBuf As String
        Dim strREC As String
        Dim ReadResult As Boolean

        'Memory switch data取得（RS and LAN 共通）
        '最後のデータの後に[EOT](ASCII:26)が付加されて返る

        GetMemorySwitch = False
        Try
            strREC = ""
            strDelimiter = ""


            If Check_2Act() = False Then Throw New Exception()
            'メモリスイッチ取得コマンドの発信【Fコマンド】
            If Mode_Ctl = True Then
                ComSend = Cmd_SHOT._Fcommand(1, False, 1)
            Else
                ComSend = Cmd_HIT._Fcommand(1, False, 1)
            End If

            If SGWrite(ComSend) = False Then
                Throw New Exception()
            End If

            If InterfaceType = IF_RS232C Then
                strDelimiter = Comm_Delimiter 'デリミタの保存
                ' The device ends the table with Chr(26) after the last value. The expected
                ' terminator therefore becomes Chr(26) followed by the normal delimiter, but only
                ' for this one read.
                Comm_Delimiter = Chr(26) & Comm_Delimiter  '[EOT]追加
                RSobj.Delimiter = Comm_Delimiter  ' delimiterの再定義（クラスのプロパティ）
            ElseIf InterfaceType = IF_LAN Then
                strDelimiter = LAN_Delimiter
                LAN_Delimiter = Chr(26) & LAN_Delimiter  ' Chr(26)追加
                LANobj.Delimiter = LAN_Delimiter
            End If
            Threading.Thread.Sleep(10)

            'Memory Switchの読込
            ReadResult = SGRead(strREC, 0, False)
            ' The delimiter is restored before ReadResult is checked, so a failed read does not
            ' leave the altered terminator in place for later commands.
            If InterfaceType = IF_RS232C Then
                Comm_Delimiter = strDelimiter 'ASCII(26)をCommunicationDelimiterから除去
                RSobj.Delimiter = Comm_Delimiter ' delimiterの再定義（クラスのプロパティ）
            ElseIf InterfaceType = IF_LAN Then
                LAN_Delimiter = strDelimiter
                LANobj.Delimiter = LAN_Delimiter
            End If
            If ReadResult = False Then
                Throw New Exception()
            End If
            strBuf = ""
            ' DelGarbageMemory keeps Chr(26) because Set_MS_Data uses it as the separator that
            ' closes the last value.
            strBuf = DelGarbageMemory(strREC)
            If Set_MS_Data(strBuf) = False Then
                Throw New Exception()
            End If
        Catch
            GetMemorySwitch = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        GetMemorySwitch = True
    End Function

    ''' <summary>
    ''' Fetches each switch individually with MS:GET,item,number for items 0..8 and stores the
    ''' trimmed reply in MS_Data2. Any failed exchange ends the whole pass with False, and entries
    ''' already fetched stay updated.
    ''' </summary>
    Public Function GetMemorySwitch2() As Boolean
        'ブロックデータ取得コマンド処理
        '[MS:GET,Item No.,Memory switch No.]
        '   0:機械共通 　　　　:8
        '   1:インターフェース :9
        '   2:センサモニタ 　　:8
        '   3:軸情報 　　　　　:33
        '   4:モータドライバ　 :8
        '   5:スピード 　　　　:39
        '   6:原点復帰 　　　　:17
        '   7:フィードバック　 :20
        '   8:ソフトリミット 　:8


        Dim strStr As String
        Dim strBuf As String

        Try
            If Check_2Act() = False Then Throw New Exception()
            Dim LoopVal As Integer
            Dim LoopMax As Integer
            Dim i As Integer
            ' Total requests: 8+9+8+33+8+39+17+20+8 = 150, plus one extra per item because of the
            ' inclusive bound, giving 159. Each request also costs two 10 ms sleeps.
            For LoopVal = 0 To MS_Item       ' Item 0～8

                If LoopVal = 0 Then
                    LoopMax = 8 'MS_item:General
                ElseIf LoopVal = 1 Then
                    LoopMax = 9 'MS_item:Interface
                ElseIf LoopVal = 2 Then
                    LoopMax = 8 'MS_item:Sensor
                ElseIf LoopVal = 3 Then
                    LoopMax = 33 'MS_item:Axis
                ElseIf LoopVal = 4 Then
                    LoopMax = 8 'MS_item:Motor Driver
                ElseIf LoopVal = 5 Then
                    LoopMax = 39 'MS_item:Speed
                ElseIf LoopVal = 6 Then
                    LoopMax = 17 'MS_item:Origin
                ElseIf LoopVal = 7 Then
                    LoopMax = 20 'MS_item:FeedBack
                ElseIf LoopVal = 8 Then
                    LoopMax = 8 'MS_item:Soft Limit
                Else
                    LoopMax = 0
                End If

                For i = 0 To LoopMax

                    ' DoEvents keeps the form responsive during this long loop. Act_Flg stays set
                    ' meanwhile, so commands started from the UI are refused by Check_2Act.
                    Application.DoEvents()

                    strStr = "MS:GET"
                    strBuf = strStr & "," & LoopVal.ToString & "," & i.ToString

                    If SGWrite(strBuf) = False Then Throw New Exception()
                    Threading.Thread.Sleep(10)
                    strStr = ""
                    If SGRead(strStr, 0, False) = False Then Throw New Exception()
                    strStr = strStr.TrimEnd()
                    ' The reply string is converted to Long implicitly. A non-numeric reply throws
                    ' and ends the fetch with False.
                    MS_Data2.Data(LoopVal).Value(i) = strStr
                    '通信負荷軽減の為
                    Threading.Thread.Sleep(10)

                Next i
            Next LoopVal

        Catch Ex As Exception
            GetMemorySwitch2 = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        GetMemorySwitch2 = True
    End Function

    ''' <summary>
    ''' Announces a download with the F command, then waits for a reply that contains Question. It
    ''' then sends MS_Data(1..MSHSC) as comma-separated chunks ending with Chr(26), busy-waits one
    ''' second, and looks for Ans in the next reply.
    ''' </summary>
    Public Function SetMemorySwitch() As Boolean '=====[メモリスイッチデータの転送]============================
        Dim strDelimiter As String = ""
        Dim strBuf As String = ""
        Dim ComSend As String
        Dim i As Short
        Dim StartTime As Object
        Dim SndDummy As String
        Dim Question As String = "Download Memory Switch Data"
        Dim Ans As String = "Memory Switch Data have been stored completely"

        'MEMORY SWITCHの転送

        If InterfaceType = IF_RS232C Then
            strDelimiter = Comm_Delimiter 'デリミタの保存
        ElseIf InterfaceType = IF_LAN Then
            strDelimiter = LAN_Delimiter
        End If

        If Check_2Act() = False Then
            SetMemorySwitch = False
            Exit Function
        End If

        'メモリスイッチデータの発信【Wコマンド】
        If Mode_Ctl = True Then
            ComSend = Cmd_SHOT._Fcommand(1, True, 1)
        Else
            ComSend = Cmd_HIT._Fcommand(1, True, 1)

        End If
        If SGWrite(ComSend) = False Then GoTo ERRORMsg
        Threading.Thread.Sleep(10)
        '通信
        If SGRead(strBuf, 0, False) = True Then
            ' The InStr position is used as a Boolean, so any nonzero position counts as the
            ' prompt being found.
            If InStr(1, strBuf, Question) Then
            Else
                GoTo ERRORMsg
            End If
        Else
            GoTo ERRORMsg
        End If
        i = 1
        ' Each chunk keeps growing while it is at most 80 characters long, so one chunk can
        ' overshoot by one value. For example, with 5-character entries such as "1000,", 16
        ' entries reach exactly 80, so a 17th is added, giving 85. Every value except the last
        ' gets a trailing comma, so the chunks join into one list.
        Do While i <= MSHSC
            '通信
            strBuf = ""
            Do
                strBuf = strBuf & MS_Data(i)
                If i <> MSHSC Then
                    strBuf = strBuf & ","
                End If
                i = i + 1
            Loop While i <= MSHSC AndAlso Len(strBuf) <= 80
            ' For the final chunk the delimiter is cleared, so only the Chr(26) marker follows the
            ' data.
            If i > MSHSC Then
                strBuf = strBuf & Chr(26)  '転送の最後に[EOT]を付加する
                If InterfaceType = IF_RS232C Then
                    Comm_Delimiter = ""
                    RSobj.Delimiter = Comm_Delimiter  ' delimiterの再定義（クラスのプロパティ）
                ElseIf InterfaceType = IF_LAN Then
                    LAN_Delimiter = ""
                    LANobj.Delimiter = LAN_Delimiter
                End If
            End If
            If SGWrite(strBuf) = False Then GoTo ERRORMsg
        Loop
        If InterfaceType = IF_RS232C Then
            Comm_Delimiter = strDelimiter 'デリミタを元に戻す
            RSobj.Delimiter = Comm_Delimiter ' delimiterの再定義（クラスのプロパティ）
        ElseIf InterfaceType = IF_LAN Then
            LAN_Delimiter = strDelimiter
            LANobj.Delimiter = LAN_Delimiter
        End If

        ' Interface:Async_Manual 対策 1秒後に結果チェック
        StartTime = DateAndTime.Timer
        Do
        Loop While DateAndTime.Timer < StartTime + 1
        Application.DoEvents()
        If SGRead(strBuf, 0, False) = True Then
            ' If the confirmation is missing, one more reply is read and discarded, and control
            ' falls through to the failure exit.
            If InStr(1, strBuf, Ans) = 0 Then
                SndDummy = ""
                If SGRead(SndDummy, 0, False) = False Then
                End If
            Else

                Act_Flg = False
                SetMemorySwitch = True
                Exit Function
            End If
        End If
' Shared failure exit: clears Act_Flg and returns False.
ERRORMsg:


        Act_Flg = False
        SetMemorySwitch = False
    End Function

    ''' <summary>
    ''' Mirror of GetMemorySwitch2. It sends MS:SET,item,number,value for every entry in the same
    ''' order and requires an OK reply to each, stopping at the first failure.
    ''' </summary>
    Public Function SetMemorySwitch2() As Boolean

        'ブロックデータ設定コマンド処理
        '[MS:SET,Item No.,Memory switch No.,値]

        Dim strStr As String
        Dim strBuf As String
        Dim LoopVal As Short
        Dim LoopMax As Short
        Dim i As Short

        Try
            If Check_2Act() = False Then
                SetMemorySwitch2 = False
                Exit Function
            End If

            For LoopVal = 0 To MS_Item       ' Item 0～8
                If LoopVal = 0 Then
                    LoopMax = 8 'MS_item:General
                ElseIf LoopVal = 1 Then
                    LoopMax = 9 'MS_item:Interface
                ElseIf LoopVal = 2 Then
                    LoopMax = 8 'MS_item:Sensor
                ElseIf LoopVal = 3 Then
                    LoopMax = 33 'MS_item:Axis
                ElseIf LoopVal = 4 Then
                    LoopMax = 8 'MS_item:Motor Driver
                ElseIf LoopVal = 5 Then
                    LoopMax = 39 'MS_item:Speed
                ElseIf LoopVal = 6 Then
                    LoopMax = 17 'MS_item:Origin
                ElseIf LoopVal = 7 Then
                    LoopMax = 20 'MS_item:FeedBack
                ElseIf LoopVal = 8 Then
                    LoopMax = 8 'MS_item:Soft Limit
                Else
                    LoopMax = 0
                End If

                For i = 0 To LoopMax
                    Application.DoEvents()
                    strStr = "MS:SET"
                    strBuf = strStr & "," & LoopVal.ToString & "," & i.ToString & "," & MS_Data2.Data(LoopVal).Value(i).ToString
                    If SGWrite(strBuf) = False Then Throw New Exception()
                    Threading.Thread.Sleep(10)
                    strStr = ""
                    If SGRead(strStr, 0, False) = False Then Throw New Exception()
                    If Mid(strStr, 1, 2).ToUpper <> "OK" Then Throw New Exception()
                    '通信負荷軽減の為
                    Threading.Thread.Sleep(10)
                Next i

            Next LoopVal


        Catch ex As Exception
            SetMemorySwitch2 = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        SetMemorySwitch2 = True
    End Function


    ''' <summary>
    ''' Selects a program with P:P followed by Pnum. The number is not range-checked here, and
    ''' success requires an OK reply.
    ''' </summary>
    Public Function ProgramNumber(ByVal Pnum As Integer) As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "P:P" & Pnum.ToString
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            ProgramNumber = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        ProgramNumber = True
    End Function

    ''' <summary>
    ''' Same OK-checked single exchange as ProgramNumber, using the P:R command.
    ''' </summary>
    Public Function InProgram() As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "P:R"
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            InProgram = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        InProgram = True
    End Function

    ''' <summary>
    ''' Same OK-checked single exchange as ProgramNumber, using the P:H command.
    ''' </summary>
    Public Function OutProgram() As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "P:H"
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            OutProgram = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        OutProgram = True
    End Function

    ''' <summary>
    ''' Same OK-checked single exchange as ProgramNumber, using the P:ON command.
    ''' </summary>
    Public Function InEditProgram() As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "P:ON"
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            InEditProgram = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        InEditProgram = True
    End Function

    ''' <summary>
    ''' Same OK-checked single exchange as ProgramNumber, using the P:OFF command.
    ''' </summary>
    Public Function OutEditProgram() As Boolean
        Dim strBuf As String
        Try
            If Check_2Act() = False Then Throw New Exception()
            strBuf = "P:OFF"
            If SGWrite(strBuf) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, True) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()
        Catch ex As Exception
            OutEditProgram = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        OutEditProgram = True
    End Function

    ''' <summary>
    ''' Reads a whole program in one F-command transfer that ends with Chr(26). It keeps printable
    ''' ASCII plus CR, LF and Chr(26), then returns the text before the last Chr(26). Returns "" on
    ''' any failure.
    ''' </summary>
    Public Function GetProgram(ByRef ProgramNumber As Short) As String

        Dim ComSend As String = ""
        Dim strBuf As String
        Dim strDelimiter As String
        Dim DelimiterIDX As Short
        Dim ReadResult As Boolean

        Try
            strDelimiter = "" : GetProgram = ""
            If Check_2Act() = False Then Exit Function

            'Programの発信【Fコマンド】
            If Mode_Ctl = True Then
                ComSend = Cmd_SHOT._Fcommand(0, False, ProgramNumber)
            Else
                ComSend = Cmd_HIT._Fcommand(0, False, ProgramNumber)

            End If
            If SGWrite(ComSend) = False Then
                Throw New Exception()
            End If
            Threading.Thread.Sleep(10)
            strBuf = ""
            'デリミタの保存
            If InterfaceType = IF_RS232C Then
                strDelimiter = Comm_Delimiter
                ' Same temporary terminator change as in GetMemorySwitch, so the read ends at the
                ' device's Chr(26) marker.
                Comm_Delimiter = Chr(26) & Comm_Delimiter
                RSobj.Delimiter = Comm_Delimiter ' delimiterの再定義（クラスのプロパティ）
            ElseIf InterfaceType = IF_LAN Then
                strDelimiter = LAN_Delimiter
                LAN_Delimiter = Chr(26) & LAN_Delimiter ' Chr(26)追加
                LANobj.Delimiter = LAN_Delimiter
            End If

            '通信
            ReadResult = SGRead(strBuf, 0, True)
            'ASCII(26)をCommunicationDelimiterから除去
            If InterfaceType = IF_RS232C Then
                Comm_Delimiter = strDelimiter
                RSobj.Delimiter = Comm_Delimiter ' delimiterの再定義（クラスのプロパティ）
            ElseIf InterfaceType = IF_LAN Then
                LAN_Delimiter = strDelimiter
                LANobj.Delimiter = LAN_Delimiter
            End If
            If ReadResult = False Then
                Throw New Exception()
            End If
            Dim DelGarbageBuffer As String = DelGarbageProgram(strBuf)

            ' InStrRev picks the last marker. For example, a cleaned reply of "A", CR, LF, "B",
            ' CR, LF, Chr(26) has the marker at position 7, so the result is the first 6
            ' characters.
            DelimiterIDX = InStrRev(DelGarbageBuffer, Chr(26)) 'ASCII[26]=ctrl+z


            ' A reply without any Chr(26) counts as incomplete and returns "".
            If DelimiterIDX = 0 Then

                Throw New Exception()
            Else
                strBuf = Mid(DelGarbageBuffer, 1, DelimiterIDX - 1)

            End If
        Catch
            GetProgram = ""
            Exit Function
        Finally
            Act_Flg = False
        End Try

        GetProgram = strBuf
    End Function

    '--------------------------------------------------------
    '機能概要: プログラムデータを取得する
    '引数  : [in] ProgramNumber プログラム番号(1～8)
    '      : [out] PgBuf プログラムデータ
    '戻り値: ok：取得行数 / ng:-1
    '--------------------------------------------------------
    Public Function GetProgram2(ProgramNumber As Short, ByRef PgBuf As String) As Integer
        '=====[プログラムデータの取得]=======================================================================
        ' ブロックデータ取得コマンド処理
        '    [P:GET,行No.]  [END]を受信した時点で終了(最大4000行)

        Dim buffer As String = ""
        Dim rdBuffer As String
        Dim ReadCount As Integer
        Dim line As Integer


        ' Reads a program one line at a time with P:GET,n for n from 1 up to 4000, concatenating
        ' the raw replies. Returns the number of replies read, or -1 on failure.
        Try
            'パラメータチェック
            If ProgramNumber < 1 OrElse 8 < ProgramNumber Then Throw New Exception()
            ' PgBuf must not be Nothing on entry, even though its content is replaced.
            If PgBuf Is Nothing Then Throw New Exception()
            If Check_2Act() = False Then Throw New Exception()

            'プログラム取得
            ReadCount = 0
            ' The END reply is appended and counted before the loop exits. ReadCount is therefore
            ' the number of program lines plus one; for example, a two-line program returns 3.
            For line = 0 To 3999
                rdBuffer = "P:GET," & (line + 1).ToString
                If SGWrite(rdBuffer) = False Then Throw New Exception()
                Threading.Thread.Sleep(10)
                rdBuffer = ""
                If SGRead(rdBuffer, 0, True) = False Then Throw New Exception()
                buffer = buffer & rdBuffer
                ReadCount = ReadCount + 1
                If Mid(rdBuffer, 1, 3).ToUpper = "END" Then Exit For
                Threading.Thread.Sleep(10)
            Next

        Catch Ex As Exception
            GetProgram2 = -1
            Exit Function
        Finally
            Act_Flg = False
        End Try

        ' PgBuf is written only on success, so a failure leaves the caller's value unchanged.
        PgBuf = buffer
        GetProgram2 = ReadCount
    End Function

    ''' <summary>
    ''' Uploads ProgramString after the Question prompt by writing each CRLF-terminated line
    ''' separately. A single Chr(26) is then written with the delimiter cleared, followed by a
    ''' one-second busy wait before checking for Ans.
    ''' </summary>
    Public Function SetProgram(ByRef ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        Dim StartTime As Object
        Dim Ln2Code, ProgramLen As Short
        Dim ComSend As String
        Dim strBuf As String
        Dim strREC As String
        Dim j As Short
        Dim CodeCRLF As String
        Dim Question As String
        Dim Ans As String
        Dim strDelimiter As String
        Dim BufLen As Short

        Try
            CodeCRLF = vbCrLf
            Ln2Code = Len(CodeCRLF)
            strBuf = "" : strREC = ""
            strDelimiter = ""
            Question = "Download Program Data"
            Ans = "Program Data have been stored completely"
            ProgramLen = Len(ProgramString)

            If Check_2Act() = False Then Throw New Exception()
            'Programの転送【Wコマンド】
            If Mode_Ctl = True Then
                ComSend = Cmd_SHOT._Fcommand(0, True, ProgramNumber)
            Else
                ComSend = Cmd_HIT._Fcommand(0, True, ProgramNumber)
            End If
            If SGWrite(ComSend) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)

            '通信
            If SGRead(strREC, 0, False) = False Then Throw New Exception()
            If InStr(1, strREC, Question) Then
            Else
                Throw New Exception()
            End If

            ' Example: for "A1", CRLF, "B2", CRLF (length 8), j=1 finds CRLF at 3 and sends "A1",
            ' then j=5 finds CRLF at 7 and sends "B2", then j=9 ends the loop. Text after the last
            ' CRLF makes InStr return 0, which aborts the upload.
            j = 1
            Do While j <= ProgramLen
                BufLen = InStr(j, ProgramString, CodeCRLF)
                If BufLen = 0 Then Throw New Exception()
                strBuf = Mid(ProgramString, j, BufLen - j)
                j = BufLen + Ln2Code
                If SGWrite(strBuf) = False Then Throw New Exception()
                ' Only when using RS232C with HighSpeedFlg set is there a 50 ms pause after each
                ' line; otherwise lines are written back to back.
                If InterfaceType = IF_RS232C AndAlso HighSpeedFlg = True Then
                    Threading.Thread.Sleep(50)
                    Application.DoEvents()
                End If
            Loop

            'Chr(26)
            If InterfaceType = IF_RS232C Then
                strDelimiter = Comm_Delimiter
                Comm_Delimiter = ""
                RSobj.Delimiter = Comm_Delimiter ' delimiterの再定義（クラスのプロパティ）
            ElseIf InterfaceType = IF_LAN Then
                strDelimiter = LAN_Delimiter
                LAN_Delimiter = ""
                LANobj.Delimiter = LAN_Delimiter
            End If
            ' The end marker is written with an empty delimiter so that nothing follows Chr(26).
            ' The saved delimiter is restored right after.
            strBuf = Chr(26)
            If SGWrite(strBuf) = False Then Throw New Exception()
            If InterfaceType = IF_RS232C Then
                Comm_Delimiter = strDelimiter
                RSobj.Delimiter = Comm_Delimiter
            ElseIf InterfaceType = IF_LAN Then
                LAN_Delimiter = strDelimiter
                LANobj.Delimiter = LAN_Delimiter
            End If

            ' Interface:Async_Manual 対策 1秒後に結果チェック
            StartTime = DateAndTime.Timer
            Do
            Loop While DateAndTime.Timer < StartTime + 1

            Application.DoEvents()
            '通信
            strREC = ""
            If SGRead(strREC, 0, False) = False Then Throw New Exception()
            ' If the confirmation is missing, one more reply is read, the first reply is shown in
            ' a critical message box, and False is returned.
            If InStr(1, strREC, Ans) = 0 Then
                strBuf = ""
                If SGRead(strBuf, 0, False) = False Then Throw New Exception()
                MsgBox(strREC, MsgBoxStyle.Critical, My.Application.Info.Title)
                Throw New Exception()
            End If
        Catch
            SetProgram = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        SetProgram = True
    End Function

    '--------------------------------------------------------
    '機能概要: プログラムデータを書込む
    '引数  : [in] ProgramNumber プログラム番号(1～8)
    '      : [in] ProgramString プログラムデータ
    '戻り値: OK:True / NG:False
    '--------------------------------------------------------
    Public Function SetProgram2(ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        '    [P:SET,Row No,行]
        '[END]を含む行、空行、または4000行を超えた時点で転送を終了する

        Dim buffer As String
        Dim wBuffer() As String = Nothing
        Dim rdBuffer As String
        Dim Line As Integer

        Try
            If Check_2Act() = False Then Throw New Exception()

            wBuffer = ProgramString.Split(Chr(13))
            If wBuffer Is Nothing Then Throw New Exception()

            Dim lineCount As Integer = wBuffer.Length
            If lineCount < 1 Then Throw New Exception()


            For Line = 1 To lineCount
                wBuffer(Line - 1) = wBuffer(Line - 1).TrimStart(Chr(10))
                Application.DoEvents()
                If InStr(wBuffer(Line - 1).ToUpper, "END") > 0 OrElse wBuffer(Line - 1) = "" OrElse 4000 < Line Then Exit For

                buffer = "P:SET," & Line.ToString & "," & wBuffer(Line - 1)
                If SGWrite(buffer) = False Then Throw New Exception()
                Threading.Thread.Sleep(10)
                rdBuffer = ""
                If SGRead(rdBuffer, 0, False) = False Then Throw New Exception()
                If Mid(rdBuffer, 1, 2).ToUpper <> "OK" Then Throw New Exception()
                Threading.Thread.Sleep(10)
            Next
        Catch
            SetProgram2 = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        SetProgram2 = True
    End Function

    ''' <summary>
    ''' Selects the program with the P remote command and starts it with S, requiring OK for each.
    ''' It then polls inside-information item 9 until field 1 is "0" or StopPrgFlg is set, showing
    ''' the program number, line and remaining loop count in Japanese or English depending on
    ''' Language.
    ''' </summary>
    Public Function StartProgram(ByVal ProgramNumber As Short) As Boolean

        PG_Stp = False

        Dim PrgNo As Mark204.ProgramNo = ProgramNumber
        Dim ComSend As String
        Dim strBuf As String
        Dim stfBuf() As String
        ' Accepts numbers 0..9 here, while StartProgram2 checks 1..8.
        If (ProgramNumber < 0 Or ProgramNumber > 9) Then GoTo ERRORMsg
        If Check_2Act() = False Then
            StartProgram = False
            Exit Function
        End If

        'プログラムNoの選択【Pコマンド】
        If Mode_Ctl = True Then
            ComSend = Cmd_SHOT._RemoteControl("P", PrgNo)

        Else
            ComSend = Cmd_HIT._RemoteControl("P", PrgNo)
        End If
        If SGWrite(ComSend) = False Then Throw New Exception()
        Threading.Thread.Sleep(10)
        strBuf = ""
        If SGRead(strBuf, 0, False) = True Then
            If InStr(1, UCase(strBuf), "OK") Then
            Else
                GoTo ERRORMsg
            End If
        Else
            GoTo ERRORMsg
        End If
        'プログラム実行コマンドの発信【Sコマンド】
        If Mode_Ctl = True Then
            ComSend = Cmd_SHOT._RemoteControl("S", 1)
        Else
            ComSend = Cmd_HIT._RemoteControl("S", 1)
        End If
        If SGWrite(ComSend) = False Then Throw New Exception()
        Threading.Thread.Sleep(10)
        strBuf = ""
        If SGRead(strBuf, 0, False) = True Then
            If InStr(1, UCase(strBuf), "OK") Then
            Else
                GoTo ERRORMsg
            End If
        Else
            GoTo ERRORMsg
        End If
        ' Cleared only after both commands succeed, so a stop request raised earlier is discarded.
        StopPrgFlg = False
        '通信
        Do
            Application.DoEvents()

            If Mode_Ctl = True Then
                ComSend = Cmd_SHOT._InsideInformation(9, "", "", "")
            Else
                ComSend = Cmd_HIT._InsideInformation(9, "", "", "")
            End If
            If SGWrite(ComSend) = False Then Throw New Exception Else Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, False) = True Then
                stfBuf = Split(strBuf, ",")
                ' The poll reply must split into exactly four comma fields. Fields 0, 2 and 3 go
                ' to the labels, and a field 1 value of "0" ends the loop with True.
                If UBound(stfBuf) <> 3 Then GoTo ERRORMsg
                If stfBuf(1) = "0" Then
                    Exit Do
                Else
                    If Language Then
                        frmProgram.LblPrgNo.Text = "プログラムNo." & stfBuf(0)
                        frmProgram.LblPrgLine.Text = "行番号： " & stfBuf(2) & vbCrLf & "ループ残回数： " & stfBuf(3)
                    Else
                        frmProgram.LblPrgNo.Text = "Program No." & stfBuf(0)
                        frmProgram.LblPrgLine.Text = "Line : " & stfBuf(2) & vbCrLf & "Loop remaining times: " & stfBuf(3)
                    End If
                End If
            Else
                GoTo ERRORMsg
            End If
            If StopPrgFlg = True Then
                Exit Do
            End If
        Loop While 1
        Act_Flg = False
        StartProgram = True

        Exit Function
ERRORMsg:
        Act_Flg = False
        StartProgram = False
    End Function

    ''' <summary>
    ''' Same flow as StartProgram, using the text commands P:Pn and P:S and polling with ?:L. Any
    ''' failed exchange returns False, and the Finally block always clears Act_Flg.
    ''' </summary>
    Public Function StartProgram2(ProgramNumber As Short) As Boolean
        Try
            PG_Stp = False

            If (ProgramNumber < 1 Or ProgramNumber > 8) Then Throw New Exception()

            If Check_2Act() = False Then
                StartProgram2 = False
                Exit Function
            End If

            Dim buffer As String

            'プログラムNoの選択
            '[P:Pn]  n=1~8
            buffer = "P:P" & ProgramNumber.ToString
            If SGWrite(buffer) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            buffer = ""
            If SGRead(buffer, 0, False) = False Then Throw New Exception()
            If Mid(buffer, 1, 2).ToUpper <> "OK" Then Throw New Exception()
            Threading.Thread.Sleep(10)
            '[P:S]  プログラム実行
            buffer = "P:S"
            If SGWrite(buffer) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            buffer = ""
            If SGRead(buffer, 0, False) = False Then Throw New Exception()
            If Mid(buffer, 1, 2).ToUpper <> "OK" Then Throw New Exception()


            Dim Data() As String
            StopPrgFlg = False

            Do
                Application.DoEvents()
                '[?:L]  Request and response of Working Circumstance
                buffer = "?:L"
                If SGWrite(buffer) = False Then Throw New Exception()
                Threading.Thread.Sleep(10)
                buffer = ""
                If SGRead(buffer, 0, False) = False Then Throw New Exception()
                Data = Split(buffer, ",")
                ' The ?:L reply must have exactly twelve fields, although only fields 0 to 3 are
                ' used.
                If UBound(Data) <> 11 Then Throw New Exception()

                If Data(1) = "0" Then Exit Do

                If Language Then
                    frmProgram.LblPrgNo.Text = "プログラムNo." & Data(0)
                    frmProgram.LblPrgLine.Text = "行番号： " & Data(2) & vbCrLf & "ループ残回数： " & Data(3)
                Else
                    frmProgram.LblPrgNo.Text = "Program No." & Data(0)
                    frmProgram.LblPrgLine.Text = "Line : " & Data(2) & vbCrLf & "Loop remaining times: " & Data(3)
                End If


                If StopPrgFlg = True Then Exit Do
                Threading.Thread.Sleep(10)
            Loop While 1


        Catch Ex As Exception
            StartProgram2 = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        StartProgram2 = True
    End Function

    ''' <summary>
    ''' Sends the E remote command without calling Check_2Act, so it is not refused while a start
    ''' loop holds Act_Flg. On an OK reply it sets PG_Stp, and the Finally block clears Act_Flg in
    ''' every case.
    ''' </summary>
    Public Function StopProgram() As Boolean
        Dim strBuf As String
        Dim ComSend As String = ""
        Try
            If Mode_Ctl = True Then
                ComSend = Cmd_SHOT._RemoteControl("E")
            Else
                ComSend = Cmd_HIT._RemoteControl("E")
            End If
            ' An empty command from the builder is treated as failure before anything is written.
            If ComSend = "" Then Throw New Exception()
            If SGWrite(ComSend) = False Then Throw New Exception()
            strBuf = ""
            If SGRead(strBuf, 0, False) = False Then Throw New Exception()
            If InStr(1, UCase(strBuf), "OK") = 0 Then Throw New Exception()
            Act_Flg = False
            PG_Stp = True     ' Interface:Async_Manual 対策
        Catch
            StopProgram = False
            Exit Function
        Finally
            Act_Flg = False
        End Try
        StopProgram = True

    End Function

    ''' <summary>
    ''' Writes ComSend, requires a reply starting with OK, and sets PG_Stp. Like StopProgram, it
    ''' does not call Check_2Act.
    ''' </summary>
    Public Function StopProgram2() As Boolean
        Dim strBuf As String
        Dim ComSend As String = ""

        Try
            If ComSend = "P:E" Then Throw New Exception()
            If SGWrite(ComSend) = False Then Throw New Exception()
            Threading.Thread.Sleep(10)
            strBuf = ""
            If SGRead(strBuf, 0, False) = False Then Throw New Exception()
            If Mid(strBuf, 1, 2).ToUpper <> "OK" Then Throw New Exception()

            PG_Stp = True

        Catch
            StopProgram2 = False

            Exit Function

        Finally

            Act_Flg = False
        End Try

        StopProgram2 = True
    End Function

    ''' <summary>
    ''' Scans MSd one character at a time. At each comma or Chr(26) it stores the text since the
    ''' previous separator into MS_Data(1), MS_Data(2) and so on. Text after the last separator is
    ''' dropped, and parsing stops once MSHSC values are stored. Example: "10,20" followed by
    ''' Chr(26) stores 10 at index 1 and 20 at index 2.
    ''' </summary>
    Public Function Set_MS_Data(ByRef MSd As String) As Boolean '=====[メモリスイッチデータの収納]============================================
        Dim len_MSd As Short
        len_MSd = Len(MSd)
        If len_MSd < 0 Then
            Set_MS_Data = False
            Exit Function
        End If

        Dim Ay0 As Short : Ay0 = 1 'Ay0は切り出しの初め位置
        Dim cLen As Short
        Dim MS_nop As Short
        Dim j As Short

        MS_nop = 1
        ' A reply with fewer separators than MSHSC leaves the remaining MS_Data entries at their
        ' previous values.
        For j = 1 To len_MSd
            If MS_nop > MSHSC Then Exit For
            If Mid(MSd, j, 1) = "," Or Mid(MSd, j, 1) = Chr(26) Then
                Dim Ay1 As Short
                Ay1 = j
                cLen = Ay1 - Ay0
                ' The text is converted to Integer implicitly. Non-numeric text throws here, and
                ' GetMemorySwitch's Catch turns that into False.
                MS_Data(MS_nop) = Mid(MSd, Ay0, cLen)
                MS_nop = MS_nop + 1
                Ay0 = Ay1 + 1
            End If
        Next
        Set_MS_Data = True

    End Function
    ''' <summary>
    ''' Keeps Chr(26) and printable ASCII 32..126 and drops CR, LF and other control codes.
    ''' Set_MS_Data therefore sees only values, commas and the end marker.
    ''' </summary>
    Private Function DelGarbageMemory(ByVal Buf As String) As String
        Dim bufLen As Integer = Len(Buf)
        Dim idx As Integer
        Dim sChar As String
        Dim sASCII As Integer

        DelGarbageMemory = "" '返り値初期化

        For idx = 1 To bufLen
            sChar = Mid(Buf, idx, 1)
            sASCII = Asc(sChar) 'ASCIIコード値返し
            If (sASCII = 26) Then 'ASCIIコード値[26]は追加
                DelGarbageMemory = DelGarbageMemory & sChar
            ElseIf 32 <= sASCII And sASCII <= 126 Then 'ASCIIコード値[32]～[126]
                DelGarbageMemory = DelGarbageMemory & sChar
            End If
        Next
    End Function

    ''' <summary>
    ''' Same filter as DelGarbageMemory but also keeps CR and LF, so GetProgram returns program text
    ''' with its line breaks intact.
    ''' </summary>
    Private Function DelGarbageProgram(ByVal Buf As String) As String
        Dim bufLen As Integer = Len(Buf)
        Dim idx As Integer
        Dim sChar As String
        Dim sASCII As Integer

        DelGarbageProgram = "" '返り値初期化

        For idx = 1 To bufLen
            sChar = Mid(Buf, idx, 1)
            sASCII = Asc(sChar) 'ASCIIコード値返し
            If (sASCII = 26) Then 'ASCIIコード値[26]は追加
                DelGarbageProgram = DelGarbageProgram & sChar
            ElseIf (sASCII = 13) Then 'ASCIIコード値[13]は追加
                DelGarbageProgram = DelGarbageProgram & sChar
            ElseIf (sASCII = 10) Then 'ASCIIコード値[10]は追加
                DelGarbageProgram = DelGarbageProgram & sChar
            ElseIf 32 <= sASCII And sASCII <= 126 Then 'ASCIIコード値[32]～[126]
                DelGarbageProgram = DelGarbageProgram & sChar
            End If
        Next
    End Function

End Module
