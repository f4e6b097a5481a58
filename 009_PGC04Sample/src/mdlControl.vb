Module mdlControl
    ''' <summary>
    ''' Number of memory switches; MS_Data is sized from it and only indexes 1 through MSPGC are
    ''' read, written or transferred, so element 0 is never used.
    ''' </summary>
    Public Const MSPGC As Short = 99

    ''' <summary>
    ''' True while one of the Wait_* polling loops is running; each loop sets it on entry and clears
    ''' it on each exit taken after that.
    ''' </summary>
    Public WR_Doing As Boolean
    ''' <summary>
    ''' Set to end a Wait_* loop at its next pass with a True result; the loops clear it on entry
    ''' and when they act on it, and set it themselves after sending the stop for WR_Move_Stp.
    ''' </summary>
    Public WR_Stp As Boolean
    ''' <summary>
    ''' Set to make a Wait_* loop send a stop command to the stage, after which the loop sets WR_Stp
    ''' and finishes with True on its following pass.
    ''' </summary>
    Public WR_Move_Stp As Boolean
    ''' <summary>
    ''' Compared with CmdTimOut or StpTimOut by the Wait_* loops; each loop resets it to 0 just
    ''' before enabling frmMain.Timer2.
    ''' </summary>
    Public Timer2Count As Integer
    ''' <summary>
    ''' Limit for Timer2Count in Wait_Ready and Wait_Ready_HIT, checked only when Comm_Timeout is
    ''' not 0.
    ''' </summary>
    Public CmdTimOut As Integer
    ''' <summary>
    ''' Limit for Timer2Count in Wait_Stop and Wait_Stop_HIT; a value of 0 makes both return True at
    ''' once without polling the stage.
    ''' </summary>
    Public StpTimOut As Integer
    ''' <summary>
    ''' Memory-switch values indexed 1 to MSPGC, filled from the device by Set_MS_Data and sent back
    ''' in index order by SetMemorySwitch.
    ''' </summary>
    Public MS_Data(MSPGC) As Integer
    ''' <summary>
    ''' Busy flag claimed by Check_2Act so only one device exchange of the guarded kind runs at a
    ''' time while DoEvents lets other UI events in.
    ''' </summary>
    Public Act_Flg As Boolean
    Public MemorySwitchCount As Short
    ''' <summary>
    ''' Cleared when StartProgram begins and set after StopProgram gets an OK reply.
    ''' </summary>
    Public PG_Stp As Boolean
    ''' <summary>
    ''' When True, SetProgram adds a 50 ms pause and a message pump after each line sent over
    ''' RS-232C.
    ''' </summary>
    Public HighSpeedFlg As Boolean

    ''' <summary>
    ''' Checked on each StartProgram polling pass; becoming True during DoEvents ends that poll with
    ''' a True result.
    ''' </summary>
    Public StopPrgFlg As Boolean

    Public CtsHoldingChkFlg As Boolean


    '----------------------------------------------------------------
    '----------For PSC-01D    Ver1.00 2006/2/1 From Here-------------
    '----------------------------------------------------------------
    '''''''''''''''' For PGC-04 ver1.20 2005/12/05 ここから ''''''''''''''
    '***********************************************************************
    '*  Fanction    : TEST接続確認処理
    '*  Arguments   : IOobj Control    ポートコントロール
    '*              ; tNum  Integer   通信先機器番号
    '*  Return      : Boolean    If True Then 処理成功 Else 処理失敗
    '*  Create      : '05/11/09
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function std_ConnectTest(ByRef IOobj As Object, Optional ByRef tNum As Short = 1) As Boolean
        ' Asks the device for internal-information item 7 and succeeds only if the upper-cased
        ' reply contains ModelName; it drives IOobj directly instead of SGWrite/SGRead and reports
        ' progress on frmTest.ProgressBar at 3, 5, 8 and 9.
        Dim LineBuf As String
        Dim AnswerBuf As String = ""
        Dim ModelName As String
        Dim Ret As Boolean

        ' Any runtime error, including one from a late-bound call on IOobj, lands in ErrTrap,
        ' which closes an open port and returns False.
        On Error GoTo ErrTrap

        frmTest.ProgressBar.Value = 3
        IOobj.IO_Read_Stop = False
        ' AndAlso means SGIOOpen is only tried when the port is not already open; the test stops
        ' here only when the port is closed and opening it also fails.
        If IOobj.IO_Open_State = False AndAlso IOobj.SGIOOpen = False Then
            GoTo ErrTrap
        End If
        ' Sleep(50) and a message pump run before the first command so the progress bar update is
        ' shown.
        Sleep(50)
        System.Windows.Forms.Application.DoEvents()
        frmTest.ProgressBar.Value = 5

        ModelName = "PGC-04"
        'Command 書込み
        If IOobj.SGIOWrite(SGobj.InsideInformation(CShort(7))) = False Then GoTo ErrTrap
        'Answer 読込み
        If IOobj.SGIORead(AnswerBuf) = False Then
            ' A failed first read is retried once; over USB the listener for this device (ID - 1)
            ' is stopped and 10 ms allowed before the command is written again.
            If (Interface_Renamed = Comid_USB) Then
                Ret = IOobj.SG_USBStopListen(IOobj.ID - 1)
                If Ret = False Then GoTo ErrTrap
                System.Threading.Thread.Sleep(10)
            End If

            'Command 書込み
            If IOobj.SGIOWrite(SGobj.InsideInformation(CShort(7))) = False Then GoTo ErrTrap
            'Answer 読込み
            If IOobj.SGIORead(AnswerBuf) = False Then GoTo ErrTrap
        End If

        ' Over USB, listening is stopped after the successful exchange too, so a successful USB
        ' test leaves the listener stopped.
        If (Interface_Renamed = Comid_USB) Then
            Ret = IOobj.SG_USBStopListen(IOobj.ID - 1)
            If Ret = False Then GoTo ErrTrap
            System.Threading.Thread.Sleep(10)
        End If

        frmTest.ProgressBar.Value = 8
        ' Upper-casing before the binary search lets a reply with the model name in any letter
        ' case pass; InStr returns the 1-based position, which counts as True when non-zero.
        LineBuf = UCase(AnswerBuf)
        If InStr(LineBuf, ModelName, vbBinaryCompare) Then
            std_ConnectTest = True
        Else
            GoTo ErrTrap
        End If
        frmTest.ProgressBar.Value = 9

        Exit Function

' Shared failure exit for a closed port, a failed exchange, a reply without the model name or a
' runtime error; IO_Read_DoEvents is set True on every failure.
ErrTrap:

        'add start '05/09/27
        If IOobj.IO_Open_State = True Then
            IOobj.SGIOClose()
        End If
        'add end '05/09/27
        IOobj.IO_Read_DoEvents = True

        std_ConnectTest = False
        Exit Function
    End Function
    '''''''''''''' For PGC-04 ver1.20 2005/12/05 ここまで ''''''''''''''


    '***********************************************************************
    '*  Fanction    : 
    '*  Arguments   : 
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Check_StageType(ByRef st As Short) As Boolean
        ' Returns True for any st without sending anything to the device.
        Return True
    End Function

    '***********************************************************************
    '*  Fanction    : 
    '*  Arguments   : 
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・   
    '***********************************************************************
    Public Function std_SetSpeed(ByVal Axis As AxisNumber4W, ByVal S1 As Integer, _
                                        ByVal F1 As Integer, ByVal R1 As Integer, _
                                        Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, _
                                        Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, _
                                        Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, _
                                        Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, _
                                        Optional ByVal R4 As Integer = 200) As Boolean
        ' Sends one speed command carrying four S/F/R sets, only the first required and the rest
        ' defaulting to 500/5000/200, 750/7500/200 and 1000/10000/200, and succeeds when the reply
        ' contains OK.
        Dim LineBuf As String

        ' Axis values outside 0 to 4 are rejected before anything is sent.
        If (CShort(Axis) < 0) Or (CShort(Axis) > 4) Then
            GoTo ErrTrap
        End If

        If SGWrite(SGobj.SetSpeed(Axis, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4)) = False Then GoTo ErrTrap

        LineBuf = ""
        ' Upper-casing the reply before the search lets "ok" or "Ok" pass as well.
        If SGRead(LineBuf, 0, False) = False Then GoTo ErrTrap
        LineBuf = UCase(LineBuf)
        If (InStr(1, LineBuf, "OK") = 0) Then GoTo ErrTrap

        ' Act_Flg is cleared on both exits even though this method does not claim it through
        ' Check_2Act.
        Act_Flg = False

        std_SetSpeed = True
        Exit Function

ErrTrap:
        Act_Flg = False

        std_SetSpeed = False
        Exit Function
    End Function

    ''' <summary>
    ''' Single-set variant for axis numbers 0 to 7 taking one S/F/R triple; it follows the same
    ''' send, read and look-for-OK sequence as std_SetSpeed and likewise clears Act_Flg on both
    ''' exits.
    ''' </summary>
    Public Function std_SetSpeed_HIT(ByVal Axis As Short, ByVal S1 As Integer, _
                                        ByVal F1 As Integer, ByVal R1 As Integer) As Boolean
        Dim LineBuf As String

        If (Axis < 0) Or (Axis > 7) Then
            GoTo ErrTrap
        End If

        If SGWrite(SGobj.SetSpeed(Axis, S1, F1, R1)) = False Then GoTo ErrTrap

        LineBuf = ""
        If SGRead(LineBuf, 0, False) = False Then GoTo ErrTrap
        LineBuf = UCase(LineBuf)
        If (InStr(1, LineBuf, "OK") = 0) Then GoTo ErrTrap

        Act_Flg = False

        std_SetSpeed_HIT = True
        Exit Function

ErrTrap:
        Act_Flg = False

        std_SetSpeed_HIT = False
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : STAGE READY-BUSY信号の確認を行う
    '*  Arguments   : なし
    '*  Return      : 確認結果
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Wait_Ready() As Boolean
        ' Polls the status reply until field 3 reads R, refreshing AxisCpos(1..4) and the position
        ' display on every pass; it returns True when ready or when stopped through WR_Stp or
        ' WR_Move_Stp, and False on a failed exchange, runtime error or command timeout.
        Dim AnswerBuf As String
        Dim ReadySts As String
        Dim Axis As Short
        Dim CmdBuff As String
        Dim Ret As Object

        On Error GoTo ErrTrap

        ' Entry state: mark the loop as running, drop any stale stop request and start the timeout
        ' count from zero before Timer2 runs.
        WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True


        CmdBuff = "R"
        ' Each pass pumps messages first, so UI events can set WR_Stp or WR_Move_Stp before the
        ' next status query.
        Do While (True)
            System.Windows.Forms.Application.DoEvents()

            If (WR_Stp = True) Then
                Wait_Ready = True

                WR_Stp = False
                WR_Doing = False

                Exit Do
            End If

            ' A move-stop request sends the emergency stop and needs an OK reply, and a failed
            ' exchange turns the result to False; setting WR_Stp afterwards makes the next pass
            ' exit, after this pass has still polled the status once more.
            If (WR_Move_Stp = True) Then
                Wait_Ready = True

                WR_Move_Stp = False
                WR_Doing = False


                ''''''''''''''''''''For PGC-04に伴いHS-43のSTOP仕様に変更 2005/12/05 ここから '''''''''''''''''''
                'StopProgramのコマンドを送信applyとHaltのコマンドを送信するため
                If SGWrite(SGobj.StopStageEmergency) = False Then GoTo ErrTrap
                AnswerBuf = ""
                If SGRead(AnswerBuf, 0, True) = False Then GoTo ErrTrap
                AnswerBuf = UCase(AnswerBuf)
                If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

                'Add
                WR_Stp = True
                ''''''''''''''''''''For PGC-04に伴いHS-43のSTOP仕様に変更 2005/12/05 ここまで '''''''''''''''''''

            End If

            ''''''''''For PGC-04 ver1.20 2005/12/05 ここから ''''''''''''''
            'STATUSコマンドの返値からBUSY信号の確認を行う
            'Command write
            If (SGWrite(SGobj.StatusQ) = False) Then GoTo ErrTrap
            'Answer read
            AnswerBuf = ""
            If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
            ' An empty reply skips parsing and falls through to the timeout check, so the loop
            ' keeps polling.
            If (AnswerBuf <> "") Then
                ' All four axes are parsed from the same reply, so the display follows every axis
                ' while waiting for readiness.
                For Axis = 1 To 4
                    '軸の値を格納 Separate the coordinates. 
                    AxisCpos(Axis) = SGobj.Get_Coordinate_Value(AnswerBuf, Axis)
                Next Axis
                frmMain.Disp_Cpos()

                ReadySts = UCase(SGobj.Get_Stage_Status(AnswerBuf, 3))
                ' CmdBuff holds "R"; a matching field 3 is the only way this loop ends
                ' successfully without a stop flag.
                If (ReadySts = CmdBuff) Then
                    frmMain.Timer2.Enabled = False
                    Wait_Ready = True

                    WR_Doing = False
                    Exit Function
                End If
            End If
            ' With Comm_Timeout at 0 this loop has no time limit; otherwise it fails once
            ' Timer2Count reaches CmdTimOut, after a message in the language chosen by Language.
            If (Comm_Timeout <> 0) Then
                If (Timer2Count >= CmdTimOut) Then
                    '*****  音声通知  *****
                    If Language Then
                        MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical + _
                                                            MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Else
                        MsgBox("Command is timeout.", MsgBoxStyle.Critical + _
                                                            MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    End If
                    GoTo ErrTrap
                End If
            End If
            ''''''''''For PGC-04 ver1.20 2005/12/05 ここまで ''''''''''''''
        Loop
        Exit Function

' Failure exit: stops Timer2 and clears WR_Doing so a later wait starts from a clean state.
ErrTrap:

        ''''''''''For PGC-04 ver1.20 2005/12/05 ここから ''''''''''''''
        frmMain.Timer2.Enabled = False
        Wait_Ready = False
        WR_Doing = False
        Exit Function
        ''''''''''For PGC-04 ver1.20 2005/12/05 ここまで ''''''''''''''
    End Function

    '***********************************************************************
    '*  Fanction    : STAGE停止確認処理
    '*  Arguments   : なし
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Wait_Stop() As Boolean

        ' Polls status field 2 until it reads K, updating all four axis positions each pass; stop
        ' flags end it with True as in Wait_Ready, and an unexpected status, failed exchange,
        ' runtime error or StpTimOut expiry ends it with False.
        Dim Axis As Short
        Dim CmdBuff As String
        Dim StatusBuf As String
        Dim AnswerBuf As String
        Dim Ret As Object

        On Error GoTo ErrTrap

        ' StpTimOut of 0 turns stop confirmation off: True is returned without touching Timer2 or
        ' the device.
        If (StpTimOut = 0) Then
            Wait_Stop = True
            Exit Function
        End If

        WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        Do While (True)
            System.Windows.Forms.Application.DoEvents()

            If (WR_Stp = True) Then
                Wait_Stop = True

                WR_Stp = False
                WR_Doing = False

                Exit Do
            End If

            If (WR_Move_Stp = True) Then
                Wait_Stop = True

                WR_Move_Stp = False
                WR_Doing = False

                ''''''''''''HS-43に伴い、PGC-04のSTOP仕様に変更'''''''''''
                'StopProgramのコマンドを送信applyとHaltのコマンドを送信するため
                If SGWrite(SGobj.StopStageEmergency) = False Then GoTo ErrTrap
                AnswerBuf = ""
                If SGRead(AnswerBuf, 0, True) = False Then GoTo ErrTrap
                AnswerBuf = UCase(AnswerBuf)
                If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

                'Add
                WR_Stp = True
                ''''''''''HS-43に伴い、PGC-04のSTOP仕様に変更'''''''''''

            End If


            ''''''''''For PGC-04 ver1.20 2005/12/05 ここから ''''''''''''
            'Get Coordinate
            If (SGWrite(SGobj.StatusQ) = False) Then GoTo ErrTrap
            AnswerBuf = ""
            If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
            If (AnswerBuf <> "") Then
                For Axis = 1 To 4
                    '軸の値を格納 Separate the coordinates. 
                    AxisCpos(Axis) = SGobj.Get_Coordinate_Value(AnswerBuf, Axis)
                Next Axis
                frmMain.Disp_Cpos()

                ' Field 2 is classified as follows: K means stopped and ends the wait; L, M, W,
                ' digits 1 to 9 and letters A to E mean keep polling.
                StatusBuf = UCase(SGobj.Get_Stage_Status(AnswerBuf, 2))

                If (StatusBuf = "K") Then
                    frmMain.Timer2.Enabled = False
                    Wait_Stop = True

                    WR_Doing = False
                    Exit Function
                ElseIf (StatusBuf = "L") Or (StatusBuf = "M") Or _
                        (StatusBuf = "W") Then
                    'Do not do anything
                ElseIf (StatusBuf >= "1") And (StatusBuf <= "9") Or _
                        (StatusBuf >= "A") And (StatusBuf <= "E") Then
                Else
                    ' Anything else, including a blank field, ends the wait as a failure; the
                    ' range tests are string comparisons, so a field such as "10" also falls
                    ' within "1" to "9".
                    GoTo ErrTrap
                End If
            End If

            ' Unlike Wait_Ready, this timeout is checked regardless of Comm_Timeout, since
            ' StpTimOut is already known to be non-zero here.
            If (Timer2Count >= StpTimOut) Then
                '*****  音声通知  *****
                If Language Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical + _
                                                        MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical + _
                                                        MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
                GoTo ErrTrap
            End If
        Loop

        Exit Function

ErrTrap:

        ''''''''''For PGC-04 ver1.20 2005/12/05 ここから ''''''''''''
        frmMain.Timer2.Enabled = False
        Wait_Stop = False
        WR_Doing = False
        Exit Function
        ''''''''''For PGC-04 ver1.20 2005/12/05 ここまで ''''''''''''

    End Function

    '***********************************************************************
    '*  Fanction    : HIT-43専用処理
    '*  Arguments   : Axes    Short   移動軸
    '*  Return      : 確認結果
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Wait_Ready_HIT(ByRef Axes As Short) As Boolean
        ' Per-axis wait for the axis in Axes: each pass reads that axis position from the StatusQ
        ' reply and its ready/busy field from the Status2 reply, ending with True when the field
        ' reads "0".
        Dim AnswerBuf As String
        Dim ReadySts As String
        Dim InputBuf As String
        Dim RdyBuf As String
        Dim CmdBuff As String
        Dim Ret As Object

        On Error GoTo ErrTrap

        WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        ' "0" is the ready value compared with the upper-cased result of Get_Stage_ReadyBusy.
        RdyBuf = "0"

        InputBuf = ""

        Do While (True)
            System.Windows.Forms.Application.DoEvents()

            ' Added Start '05/09/29
            If (ChangeAxisFlg = True) Then
                ' ChangeAxisFlg is checked before the stop flags and ends the wait with True
                ' without sending a stop; this loop does not clear it.
                Wait_Ready_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If ' Added Start '05/09/29

            If (WR_Stp = True) Then
                Wait_Ready_HIT = True

                WR_Stp = False
                WR_Doing = False

                Exit Do
            End If

            ' The move-stop path stops only the axis in Axes through StopStage, then sets WR_Stp
            ' so the next pass exits.
            If (WR_Move_Stp = True) Then
                Wait_Ready_HIT = True

                WR_Move_Stp = False
                WR_Doing = False

                'Command write
                If (SGWrite(SGobj.StopStage(Axes)) = False) Then GoTo ErrTrap
                AnswerBuf = ""
                If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
                AnswerBuf = UCase(AnswerBuf)
                If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

                'Add
                WR_Stp = True

            End If

            'Cpos Command write
            If (SGWrite(SGobj.StatusQ) = False) Then GoTo ErrTrap

            'Cpos Answer read
            AnswerBuf = ""
            If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
            If (AnswerBuf <> "") Then
                ' Only the coordinate for Axes is refreshed; the other AxisCpos entries keep their
                ' last values.
                AxisCpos(Axes) = SGobj.Get_Coordinate_Value(AnswerBuf, Axes)
                frmMain.Disp_Cpos()
            End If

            'Command write
            If (SGWrite(SGobj.Status2) = False) Then GoTo ErrTrap

            'Answer read
            AnswerBuf = ""
            If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
            If (AnswerBuf <> "") Then

                ReadySts = UCase(SGobj.Get_Stage_ReadyBusy(AnswerBuf, Axes))

                If (ReadySts = RdyBuf) Then

                    frmMain.Timer2.Enabled = False

                    Wait_Ready_HIT = True
                    WR_Doing = False

                    Exit Function

                End If
            End If

            ' Same command timeout as Wait_Ready, active only when Comm_Timeout is non-zero.
            If (Comm_Timeout <> 0) Then
                If (Timer2Count >= CmdTimOut) Then
                    '*****  音声通知  *****
                    If Language Then
                        MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical + _
                                                            MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Else
                        MsgBox("Command is timeout.", MsgBoxStyle.Critical + _
                                                            MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    End If
                    GoTo ErrTrap
                End If
            End If

            ' When IOInputFlg is set, each pass also reads the input port and shows it; the reply
            ' must convert with CShort, otherwise the runtime error goes to ErrTrap and the wait
            ' fails.
            If (IOInputFlg = True) Then
                'IOInput
                '16BIT
                If (SGWrite(SGobj.InputIO) = False) Then GoTo ErrTrap
                If (SGRead(InputBuf, 0, True) = False) Then GoTo ErrTrap
                frmMain.DispInputCondition(CShort(InputBuf))
            End If
        Loop

        Exit Function

ErrTrap:
        frmMain.Timer2.Enabled = False
        Wait_Ready_HIT = False
        WR_Doing = False
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : HIT-43専用処理
    '*  Arguments   : 
    '*  Return      : 
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Wait_Stop_HIT(ByRef Axes As Short) As Boolean
        ' Stop confirmation for one axis: reads its position from StatusQ, then decodes its
        ' Status3 field as a hexadecimal byte and decides on the first non-empty reply, failing if
        ' any alarm bit is set and succeeding otherwise.
        Dim AnswerBuf As String
        Dim Ret As Object

        Dim CmdBuff As String

        Dim bCondition As Short
        Dim CondBuf As String

        Dim TempFlg As Boolean

        On Error GoTo ErrTrap

        ' StpTimOut of 0 returns True immediately, as in Wait_Stop.
        If (StpTimOut = 0) Then
            Wait_Stop_HIT = True
            Exit Function
        End If

        WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        TempFlg = False


        Do While (True)
            System.Windows.Forms.Application.DoEvents()

            ' Added Start '05/09/29
            If (ChangeAxisFlg = True) Then
                Wait_Stop_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If ' Added Start '05/09/29
            If (WR_Stp = True) Then
                Wait_Stop_HIT = True

                WR_Stp = False
                WR_Doing = False

                Exit Do
            End If

            If (WR_Move_Stp = True) Then
                Wait_Stop_HIT = True

                WR_Move_Stp = False
                WR_Doing = False

                'Command write
                If (SGWrite(SGobj.StopStage(Axes)) = False) Then GoTo ErrTrap
                AnswerBuf = ""
                If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
                AnswerBuf = UCase(AnswerBuf)
                If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

                'Add
                WR_Stp = True

            End If


            'Get Coordinate
            If (SGWrite(SGobj.StatusQ) = False) Then GoTo ErrTrap
            AnswerBuf = ""
            If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
            If (AnswerBuf <> "") Then
                AxisCpos(Axes) = SGobj.Get_Coordinate_Value(AnswerBuf, Axes)
                frmMain.Disp_Cpos()
            End If

            If (SGWrite(SGobj.Status3) = False) Then GoTo ErrTrap
            AnswerBuf = ""
            If (SGRead(AnswerBuf, 0, True) = False) Then GoTo ErrTrap
            If (AnswerBuf <> "") Then
                CmdBuff = UCase(SGobj.Get_Stage_Status(AnswerBuf, Axes))

                ' The field is read as hex: "C0" gives &HC0 = 192, and 192 And &H40 = &H40, so it
                ' is an alarm; "01" gives 1, which has none of &H40, &H20 or &H80 set and ends the
                ' wait as stopped. A blank or non-hex field makes CShort raise an error, which
                ' goes to ErrTrap.
                bCondition = CShort("&H" & CmdBuff)
                If (bCondition And &H40) = &H40 Then
                    TempFlg = True
                ElseIf (bCondition And &H20) = &H20 Then
                    TempFlg = True
                ElseIf (bCondition And &H80) = &H80 Then
                    TempFlg = True
                Else
                    TempFlg = False
                End If

                ' An alarm shows a message and fails; otherwise Timer2 stops and True is returned
                ' on this same pass, so no later pass checks the axis again.
                If (TempFlg = True) Then
                    If Language Then
                        MsgBox("アラーム発生しました。", MsgBoxStyle.Critical + _
                                                            MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    Else
                        MsgBox("Alarm occured.", MsgBoxStyle.Critical + _
                                                            MsgBoxStyle.OkOnly, My.Application.Info.Title)
                    End If

                    GoTo ErrTrap
                Else
                    frmMain.Timer2.Enabled = False

                    Wait_Stop_HIT = True
                    WR_Doing = False

                    Exit Function
                End If

            End If

            ' Reached only when the Status3 reply was empty, because a non-empty one always leaves
            ' the loop above.
            If (Timer2Count >= StpTimOut) Then
                '*****  音声通知  *****
                If Language Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical + _
                                                        MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical + _
                                                        MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
                GoTo ErrTrap
            End If
        Loop

        Exit Function

ErrTrap:
        frmMain.Timer2.Enabled = False
        Wait_Stop_HIT = False
        WR_Doing = False
        Exit Function
        ''''''''''For PGC-04 ver1.20 2005/12/05 ここまで ''''''''''''

    End Function

    '***********************************************************************
    '*  Fanction    : 内部情報の読込処理
    '*  Arguments   : Func    InsideInfomation コマンド内容指定
    '*              ; MemNumber Short(ToJumpOrStop命令の場合) メモリーSW/ジャンプ・ロジック番号
    '*  Return      : 読込み値
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function std_InsideInformation(ByVal Func As xInsideInformation, _
                           Optional ByVal Axis As AxisNumber4W = AxisNumber4W.AxisC1, _
                           Optional ByRef MemNumber As Short = 1) As String

        ' Returns the reply to one internal-information request for Axis, cut at the first
        ' interface delimiter, or "NG" when busy or on failure.
        Dim AnswerBuf As String
        Dim num As Short
        Dim Ret As String
        Dim DcmtCode As String = ""

        ' The delimiter used to cut the reply is chosen by Interface_Renamed from the RS-232C, USB
        ' or LAN setting.
        If (Interface_Renamed = Comid_RS232C) Then
            DcmtCode = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_USB) Then
            DcmtCode = USB_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            DcmtCode = LAN_Delimiter
        End If


        ' "NG" is set first, so the early exit for a held Act_Flg returns it without clearing a
        ' flag that belongs to the running operation.
        std_InsideInformation = "NG"

        If Check_2Act() = False Then Exit Function

        If SGWrite(SGobj.InsideInformation(Func, CShort(Axis))) = False Then GoTo ErrTrap
        AnswerBuf = ""
        If SGRead(AnswerBuf, 0, False) = False Then GoTo ErrTrap

        ' Example: a reply of "123" followed by the delimiter and more text gives num = 4 and
        ' returns "123"; when no delimiter is found the whole reply is returned.
        num = InStr(AnswerBuf, DcmtCode)
        If (num = 0) Then
            Ret = AnswerBuf
        Else
            Ret = Mid(AnswerBuf, 1, num - 1)
        End If

        Act_Flg = False

        std_InsideInformation = Ret
        Exit Function

ErrTrap:
        Act_Flg = False

        std_InsideInformation = "NG"
        Exit Function

    End Function

    '***********************************************************************
    '*  Fanction    : 
    '*  Arguments   : 
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Check_2Act() As Boolean
        ' Test-and-set busy guard: returns False while Act_Flg is held; otherwise claims it and
        ' returns True, leaving the caller to clear it. Callers that get False exit without
        ' touching the flag.
        If (Act_Flg = True) Then
            Return False
        Else
            Act_Flg = True
            Return True
        End If
    End Function

    '@UΪ Gets a value of an arbitrary memory switch.
    Public Function ReadMemorySwitch(ByVal Index As Short) As Integer
        ' Reads the cached MS_Data value without talking to the device; an Index outside 1 to
        ' MSPGC returns Nothing, which for Integer is 0, so it cannot be told apart from a stored
        ' 0.
        Dim vNewValue As Integer

        If (Index < 1) Or (Index > MSPGC) Then
            Return Nothing
        Else
            vNewValue = MS_Data(Index)
            Return vNewValue
        End If
    End Function

    '@UΪ Sets a value of an arbitrary memory switch.
    Public Sub WriteMemorySwitch(ByVal Index As Short, ByVal vNewValue As Integer)
        ' Changes only the cached value and ignores out-of-range indexes silently; the device sees
        ' the change only after SetMemorySwitch sends MS_Data.
        If (Index < 1) Or (Index > MSPGC) Then
            Exit Sub
        Else
            MS_Data(Index) = vNewValue
        End If
    End Sub

    '***********************************************************************
    '*  Fanction    : MEMORY-SWの読込み
    '*  Arguments   : 
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function GetMemorySwitch() As Boolean
        ' Downloads the memory-switch table: sends the upload request, reads the whole reply in
        ' one read, strips unprintable characters and fills MS_Data through Set_MS_Data; it
        ' returns False when busy, on a failed exchange or when parsing reports failure.
        Dim str As String
        Dim DcmtCode As String
        Dim AnswerBuf As String

        Dim num As Short
        Dim Buf As String
        Dim DelGarbageBuf As String

        Dim Ret As Boolean

        '####### System parameter is get.
        AnswerBuf = ""
        DcmtCode = ""

        If (Check_2Act() = False) Then Exit Function
        ' The request is written before the delimiter is changed, so the command itself goes out
        ' with the normal delimiter.
        If (SGWrite(SGobj.Fcommand(2, 0, 1)) = False) Then GoTo ErrTrap

        AnswerBuf = ""
        ' For RS-232C and LAN the read delimiter becomes character 26 followed by the normal
        ' delimiter, so the reply is read up to the end-of-data marker rather than the first
        ' normal delimiter; USB keeps its delimiter.
        If (Interface_Renamed = Comid_RS232C) Then
            DcmtCode = Comm_Delimiter
            Comm_Delimiter = Chr(26) & Comm_Delimiter
            RSobj.Delimiter = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            DcmtCode = LAN_Delimiter
            LAN_Delimiter = Chr(26) & LAN_Delimiter
            LANobj.Delimiter = LAN_Delimiter
        End If
        ' The original delimiter is restored on both the failure and success branches, so no later
        ' command sees the widened one.
        If SGRead(AnswerBuf, 0, False) = False Then
            If (Interface_Renamed = Comid_RS232C) Then
                Comm_Delimiter = DcmtCode
                RSobj.Delimiter = Comm_Delimiter
            ElseIf (Interface_Renamed = Comid_LAN) Then
                LAN_Delimiter = DcmtCode
                LANobj.Delimiter = LAN_Delimiter
            End If

            GoTo ErrTrap
        Else
            If (Interface_Renamed = Comid_RS232C) Then
                Comm_Delimiter = DcmtCode
                RSobj.Delimiter = Comm_Delimiter
            ElseIf (Interface_Renamed = Comid_LAN) Then
                LAN_Delimiter = DcmtCode
                LANobj.Delimiter = LAN_Delimiter
            End If
        End If

        '##########SYSTEM PARATMETER is explained.
        str = ""
        ' Line breaks are dropped here, so lines sent as "1,2," and "3" rejoin as "1,2,3";
        ' character 26 is kept because Set_MS_Data uses it to close the last value.
        str = DelGarbageMemory(AnswerBuf)

        If Set_MS_Data(str) = False Then GoTo ErrTrap
        GetMemorySwitch = True

        Act_Flg = False

        Exit Function
ErrTrap:
        Act_Flg = False

        GetMemorySwitch = False
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : MEMORY-SWの設定
    '*  Arguments   : 
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      '07/02/22
    '*      ・
    '***********************************************************************
    Public Function SetMemorySwitch() As Boolean
        ' Uploads MS_Data to the device: sends the download request, expects FlgStr1 in the reply,
        ' streams the values as comma-separated lines, ends with character 26, waits one second
        ' and then expects FlgStr2.
        Dim DcmtCode As String = ""
        Dim AnswerBuf As String = ""
        Dim num As Short
        Dim Buf As String

        Dim FlgStr1 As String = "Download Memory Switch Data"
        Dim FlgStr2 As String = "Memory Switch Data have been stored completely"

        Dim Time1 As Object

        If (Interface_Renamed = Comid_RS232C) Then
            DcmtCode = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_USB) Then
            DcmtCode = USB_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            DcmtCode = LAN_Delimiter
        End If

        If (Check_2Act() = False) Then Exit Function
        If (SGWrite(SGobj.Fcommand(2, 1, 1)) = False) Then GoTo ErrTrap
        If SGRead(AnswerBuf, 0, False) = False Then GoTo ErrTrap
        If (InStr(1, AnswerBuf, FlgStr1) = 0) Then GoTo ErrTrap

        num = 1
        ' Values are packed into lines that keep growing while at most 80 characters long; with
        ' six-character entries such as "12345," a line reaches 78 after 13 values and ends at 84
        ' after the 14th. Every value except number MSPGC is followed by a comma, so the lines
        ' form one continuous comma list.
        Do While (num <= MSPGC)
            AnswerBuf = ""
            Do
                AnswerBuf = AnswerBuf & CStr(MS_Data(num))
                If (num <> MSPGC) Then AnswerBuf = AnswerBuf & ","
                num = num + 1
                If (num > MSPGC) Then Exit Do
            Loop While (Len(AnswerBuf) <= 80)

            ' For the last line character 26 is appended and the RS-232C or LAN delimiter cleared,
            ' so that line ends with only the marker; the normal delimiter is restored after the
            ' loop.
            If (num > MSPGC) Then
                AnswerBuf = AnswerBuf & Chr(26)
                If (Interface_Renamed = Comid_RS232C) Then
                    Comm_Delimiter = ""
                    RSobj.Delimiter = Comm_Delimiter
                ElseIf (Interface_Renamed = Comid_LAN) Then
                    LAN_Delimiter = ""
                    LANobj.Delimiter = LAN_Delimiter
                End If
            End If

            If (SGWrite(AnswerBuf) = False) Then GoTo ErrTrap


        Loop

        If (Interface_Renamed = Comid_RS232C) Then
            Comm_Delimiter = DcmtCode
            RSobj.Delimiter = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            LAN_Delimiter = DcmtCode
            LANobj.Delimiter = LAN_Delimiter
        End If
        ' Busy-waits one second on VB.Timer, without pumping messages, before reading the
        ' completion reply.
        Time1 = VB.Timer

        Do While (VB.Timer < Time1 + 1)
        Loop

        System.Windows.Forms.Application.DoEvents()
        If (SGRead(AnswerBuf, 0, False) = False) Then GoTo ErrTrap
        ' A reply without FlgStr2 leads to one more read into Buf and then falls into ErrTrap, so
        ' that path returns False either way.
        If (InStr(1, AnswerBuf, FlgStr2) = 0) Then
            Buf = ""
            If (SGRead(Buf, 0, False) = False) Then GoTo ErrTrap
        Else
            Act_Flg = False

            SetMemorySwitch = True
            Exit Function
        End If
ErrTrap:
        Act_Flg = False

        SetMemorySwitch = False
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : 指定番号のﾌﾟﾛｸﾞﾗﾑの読込
    '*  Arguments   : 
    '*  Return      : 最終行番号
    '*  Create      : 
    '*  Update      '07/02/22
    '*      ・
    '***********************************************************************
    Public Function GetProgram(ByRef ProgramNumber As Short) As String
        ' Reads stored program ProgramNumber as text: requests it, reads up to the character 26
        ' marker, keeps printable characters plus CR and LF, and returns the text before the last
        ' character 26; "" means busy or failure.
        Dim DcmtCode As String = ""
        Dim AnswerBuf As String = ""
        Dim Ret As Boolean

        Dim num As Short
        Dim Buf As String
        Dim DelGarbageBuf As String

        GetProgram = ""

        '####### System parameter is get(Request of data transmission).
        If (Check_2Act() = False) Then Exit Function

        If (SGWrite(SGobj.Fcommand(1, 0, ProgramNumber)) = False) Then GoTo ErrTrap

        AnswerBuf = ""
        If (Interface_Renamed = Comid_RS232C) Then
            DcmtCode = Comm_Delimiter
            Comm_Delimiter = Chr(26) & Comm_Delimiter
            RSobj.Delimiter = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            DcmtCode = LAN_Delimiter
            LAN_Delimiter = Chr(26) & LAN_Delimiter
            LANobj.Delimiter = LAN_Delimiter
        End If
        ' The read result is kept in Ret so the delimiter is restored before the failure branch is
        ' taken.
        Ret = SGRead(AnswerBuf, 0, True)
        If (Interface_Renamed = Comid_RS232C) Then
            Comm_Delimiter = DcmtCode
            RSobj.Delimiter = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            LAN_Delimiter = DcmtCode
            LANobj.Delimiter = LAN_Delimiter
        End If
        If Ret = False Then GoTo ErrTrap

        '##########SYSTEM PARATMETER is explained.
        Buf = ""
        DelGarbageBuf = DelGarbageProgram(AnswerBuf)
        ' Example: "L1" & vbCrLf & "L2" & vbCrLf & Chr(26) gives num = 9 and returns the first 8
        ' characters, both lines with their breaks; a reply without character 26 is a failure.
        num = InStrRev(DelGarbageBuf, CStr(Chr(26)))
        If (num = 0) Then GoTo ErrTrap
        GetProgram = Mid(DelGarbageBuf, 1, num - 1)

        Act_Flg = False
        Exit Function

ErrTrap:
        Act_Flg = False

        GetProgram = ""
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : 指定番号のﾌﾟﾛｸﾞﾗﾑを設定
    '*  Arguments   : 
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      '07/02/22
    '*      ・
    '***********************************************************************
    Public Function SetProgram(ByRef ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        ' Writes ProgramString as stored program ProgramNumber: once the download request is
        ' answered with FlgStr1, each vbCrLf-terminated line is sent as one write, then a lone
        ' character 26 marks the end and FlgStr2 is expected about one second later.
        Dim DcmtCode As String = ""
        Dim AnswerBuf As String = ""
        Dim FlgStr1 As String = "Download Program Data"
        Dim FlgStr2 As String = "Program Data have been stored completely"

        Dim num As Short
        Dim num1 As Short
        Dim dmy As Short
        Dim Ddmy As Short
        Dim StrBuf As String
        Dim Buf As String

        Dim Ret As Boolean
        Dim ttt As String
        Dim ctrlDelimiter As String = vbCrLf
        Dim Time1 As Object
        Dim Ns As Short
        Dim CommDelimitBuf As String = ""

        ' Ddmy is the delimiter length, 2, used to step past each vbCrLf.
        Ddmy = Len(ctrlDelimiter)

        StrBuf = ""
        Buf = ""

        'Command SEND
        If (Check_2Act() = False) Then Exit Function

        If (SGWrite(SGobj.Fcommand(1, 1, ProgramNumber)) = False) Then GoTo ErrTrap

        AnswerBuf = ""
        If (SGRead(AnswerBuf, 0, False) = False) Then GoTo ErrTrap
        If (InStr(1, AnswerBuf, FlgStr1) = 0) Then GoTo ErrTrap

        Ns = Len(ProgramString)
        dmy = 1
        ' Every line must end with vbCrLf: "A" & vbCrLf & "B" & vbCrLf (Ns = 6) sends "A" then "B"
        ' and stops at dmy = 7, but for "A" & vbCrLf & "B" the second search returns 0 and the
        ' transfer fails after "A" was sent. An empty string sends no lines; dmy and num1 are
        ' Short, so strings over 32767 characters overflow.
        Do While (dmy <= Ns)
            num1 = InStr(CInt(dmy), ProgramString, ctrlDelimiter)
            If (num1 = 0) Then
                GoTo ErrTrap
            Else
                StrBuf = Mid(ProgramString, CInt(dmy), CInt(num1 - dmy))
                dmy = num1 + Ddmy
            End If
            If (SGWrite(StrBuf) = False) Then GoTo ErrTrap
            If (Interface_Renamed = Comid_RS232C) Then
                If HighSpeedFlg = True Then
                    Sleep(50)
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
            ' A 5 ms pause follows every line on every interface.
            System.Threading.Thread.Sleep(5) ' sleep 5 msec 2006/05/11
        Loop

        ' The delimiter is cleared so the end marker goes out with nothing after it, and restored
        ' before Ret is tested so a failed write still leaves the normal delimiter in place.
        If (Interface_Renamed = Comid_RS232C) Then
            CommDelimitBuf = Comm_Delimiter
            Comm_Delimiter = ""
            RSobj.Delimiter = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            CommDelimitBuf = LAN_Delimiter
            LAN_Delimiter = ""
            LANobj.Delimiter = LAN_Delimiter
        End If

        StrBuf = ""
        StrBuf = Chr(26)
        Ret = SGWrite(StrBuf)
        If (Interface_Renamed = Comid_RS232C) Then
            Comm_Delimiter = CommDelimitBuf
            RSobj.Delimiter = Comm_Delimiter
        ElseIf (Interface_Renamed = Comid_LAN) Then
            LAN_Delimiter = CommDelimitBuf
            LANobj.Delimiter = LAN_Delimiter
        End If
        If (Ret = False) Then GoTo ErrTrap

        Time1 = VB.Timer
        ' Same one-second busy-wait as SetMemorySwitch before the completion reply is read.
        Do While (VB.Timer < Time1 + 1)
        Loop

        System.Windows.Forms.Application.DoEvents()
        StrBuf = ""
        AnswerBuf = ""

        If (SGRead(AnswerBuf, 0, False) = False) Then GoTo ErrTrap
        ' Without FlgStr2 one more reply is read into Buf, the first reply is shown in a message
        ' box, and execution falls into ErrTrap to return False.
        If (InStr(1, AnswerBuf, FlgStr2) = 0) Then
            Buf = ""
            If (SGRead(Buf, 0, False) = False) Then GoTo ErrTrap
            MsgBox(AnswerBuf, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                                                            My.Application.Info.Title)
        Else
            Act_Flg = False

            SetProgram = True
            Exit Function
        End If


ErrTrap:
        Act_Flg = False

        SetProgram = False
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : プログラムを起動する[REMOTE CONTROL STARTコマンドを送信]
    '*  Arguments   : ProgramNumber ﾌﾟﾛｸﾞﾗﾑ番号(0～9)
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function StartProgram(ByVal ProgramNumber As Short) As Boolean
        ' Starts stored program 0 to 9 and stays in a polling loop until it ends: remote-control
        ' command 3 with the program number, then command 4, must each answer OK, after which
        ' internal-information item 9 is read repeatedly and shown on frmProgram.
        Dim PrgNo As Mark204.ProgramNo
        Dim dmy() As String
        Dim AnswerBuf As String
        Dim vPrgnotry As Object
        Dim vPrgEndBlock As Object

        PG_Stp = False

        PrgNo = CType(ProgramNumber, Mark204.ProgramNo)

        ' The range check runs after the cast but before anything is sent or Act_Flg is claimed.
        If (ProgramNumber < 0) Or (ProgramNumber > 9) Then
            GoTo ErrTrap
        End If

        ' Act_Flg is held for the whole run, so the other Check_2Act methods refuse to start until
        ' the loop ends; StopProgram does not use Check_2Act and can still be sent from an event
        ' handled during DoEvents.
        If Check_2Act() = False Then Exit Function

        '************************************ PROGRAMスタート
        'Send 'REMOTE CONTROL START'
        If SGWrite(SGobj.RemoteControl(3, PrgNo)) = False Then GoTo ErrTrap
        AnswerBuf = ""
        If SGRead(AnswerBuf, 0, False) = False Then GoTo ErrTrap

        AnswerBuf = UCase(AnswerBuf)
        If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

        ''''''''For PGC-04 ver1.20 2005/12/05 ここから ''''''''
        If SGWrite(SGobj.RemoteControl(4)) = False Then GoTo ErrTrap
        AnswerBuf = ""
        If SGRead(AnswerBuf, 0, False) = False Then GoTo ErrTrap
        AnswerBuf = UCase(AnswerBuf)
        If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

        StopPrgFlg = False
        Do
            System.Windows.Forms.Application.DoEvents()
            'Get information 
            If SGWrite(SGobj.InsideInformation(CShort(9))) = False Then GoTo ErrTrap
            'Answer read
            AnswerBuf = ""
            If SGRead(AnswerBuf, 0, False) = False Then GoTo ErrTrap
            dmy = Split(AnswerBuf, ",")

            If (UBound(dmy) = 3) Then
                If (dmy(1) = "0") Then Exit Do
                If (Language = True) Then
                    frmProgram.LblPrgNo.Text = "プログラムNo." & dmy(0)
                    frmProgram.LblPrgLine.Text = "行番号： " & dmy(2) & vbCrLf & _
                                                "ループ残回数： " & dmy(3)
                Else
                    frmProgram.LblPrgNo.Text = "Program No." & dmy(0)
                    frmProgram.LblPrgLine.Text = "Line : " & dmy(2) & vbCrLf & _
                                                "Loop remaining times: " & dmy(3)
                End If
                ' StopPrgFlg set during DoEvents ends the loop with True, but only after a valid
                ' four-field reply whose second field was not "0".
                If (StopPrgFlg = True) Then Exit Do
            Else
                GoTo ErrTrap
            End If
        Loop

        Act_Flg = False

        StartProgram = True
        Exit Function

ErrTrap:
        ''''''''For PGC-04 ver1.20 2005/12/05 ここまで ''''''''

        Act_Flg = False

        StartProgram = False
        Exit Function

    End Function

    '***********************************************************************
    '*  Fanction    : プログラムを停止する[REMOTE CONTROL STOPコマンドを送信]
    '*  Arguments   : なし
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function StopProgram() As Boolean
        ' Sends remote-control command 5 and needs OK in the reply; on success it sets PG_Stp. It
        ' clears Act_Flg on both exits without claiming it through Check_2Act.
        Dim AnswerBuf As String
        Dim vPrgnotry As Object
        Dim vPrgEndBlock As Object


        'Send 'REMOTE CONTROL STOP'
        If SGWrite(SGobj.RemoteControl(5)) = False Then GoTo ErrTrap
        AnswerBuf = ""
        If SGRead(AnswerBuf, 0, False) = False Then GoTo ErrTrap
        AnswerBuf = UCase(AnswerBuf)
        If (InStr(1, AnswerBuf, "OK") = 0) Then GoTo ErrTrap

        Act_Flg = False
        PG_Stp = True

        StopProgram = True
        Exit Function

ErrTrap:
        Act_Flg = False

        StopProgram = False
        Exit Function
    End Function

    '***********************************************************************
    '*  Fanction    : Memory-SW値を格納する
    '*  Arguments   : なし
    '*  Return      : 処理状況
    '*  Create      : 
    '*  Update      :
    '*      ・
    '***********************************************************************
    Public Function Set_MS_Data(ByRef MSd As String) As Boolean
        ' Splits MSd on commas and character 26 into MS_Data(1) upward, stopping after MSPGC
        ' values; each piece is converted implicitly to Integer, so a non-numeric piece raises a
        ' runtime error.
        Dim NumberOfCommaDlmt As Short
        Dim CommaDlmtPosition As Short
        Dim SplitData As Short
        Dim LineBuf As String
        Dim MS_DataNumber As Short
        Dim cnt As Short
        Dim dmy As Short

        NumberOfCommaDlmt = Len(MSd)
        If (NumberOfCommaDlmt < 0) Then Return False

        dmy = 1
        MS_DataNumber = 1
        ' Example: "10,20,30" & Chr(26) stores 10, 20 and 30 in MS_Data(1) to (3), as the
        ' delimiters at positions 3, 6 and 9 each close the piece starting at dmy. Text after the
        ' last delimiter is not stored, and entries beyond the last piece keep their previous
        ' values.
        For cnt = 1 To NumberOfCommaDlmt
            If (MS_DataNumber > MSPGC) Then Exit For

            If (Mid(MSd, cnt, 1) = ",") Or (Mid(MSd, cnt, 1) = Chr(26)) Then
                CommaDlmtPosition = cnt
                SplitData = CommaDlmtPosition - dmy
                MS_Data(MS_DataNumber) = Mid(MSd, dmy, SplitData)
                MS_DataNumber = MS_DataNumber + 1
                dmy = CommaDlmtPosition + 1
            End If
        Next cnt

        Return True
    End Function


    '//////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////
    '               Δ俏ȂΪ  Deletes the sign except character/figure.
    Private Function DelGarbageMemory(ByVal Buf As String) As String
        ' Keeps character 26 and printable ASCII 32 to 126 and drops everything else, including CR
        ' and LF; for example "1,2," & vbCrLf & "3" & Chr(26) becomes "1,2,3" & Chr(26).
        Dim StrKeta As Integer
        Dim StrNum As Integer
        Dim SingleStr As String
        Dim SingleAsc As Integer
        Dim n As Integer

        StrKeta = Len(Buf)

        n = 0
        DelGarbageMemory = ""
        For StrNum = 1 To StrKeta
            SingleStr = Mid(Buf, StrNum, 1)
            SingleAsc = Asc(SingleStr)

            If (SingleAsc = 26) Then
                DelGarbageMemory = DelGarbageMemory & SingleStr
            ElseIf (SingleAsc >= 32) And (SingleAsc <= 126) Then
                DelGarbageMemory = DelGarbageMemory & SingleStr
            End If
        Next StrNum

    End Function

    '//////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////
    '               Δ俏ȂΪ   Deletes the sign except character/figure.
    Private Function DelGarbageProgram(ByVal Buf As String) As String
        ' Same filter as DelGarbageMemory but also keeps CR (13) and LF (10), so program lines
        ' keep their breaks in the text GetProgram returns.
        Dim StrKeta As Integer
        Dim StrNum As Integer
        Dim SingleStr As String
        Dim SingleAsc As Integer
        Dim NumberKeta As Integer

        StrKeta = Len(Buf)

        NumberKeta = 0
        DelGarbageProgram = ""
        For StrNum = 1 To StrKeta
            SingleStr = Mid(Buf, StrNum, 1)
            SingleAsc = Asc(SingleStr)

            If (SingleAsc = 26) Then
                DelGarbageProgram = DelGarbageProgram & SingleStr
            ElseIf (SingleAsc = 13) Then
                DelGarbageProgram = DelGarbageProgram & SingleStr
            ElseIf (SingleAsc = 10) Then
                DelGarbageProgram = DelGarbageProgram & SingleStr
            ElseIf (SingleAsc >= 32) And (SingleAsc <= 126) Then
                DelGarbageProgram = DelGarbageProgram & SingleStr
            End If
        Next StrNum

    End Function

End Module
