''' <summary>
''' Drives a three-axis stage controller over a text command link, and mirrors its positions and
''' limit states into WinForms labels. Most public operations claim the single-entry Acc_Flg guard
''' through Check_2Acc, send a command string from Cmd_SHOT with SGWrite, read the reply with SGRead
''' and require "OK" in it, then poll Wait_Ready until the controller reports ready; moves finish
''' with EndProc, which refreshes the labels and can restore speeds. The wait loops pump messages
''' with DoEvents, so UI handlers can run inside them. Such handlers talk to a running loop only
''' through the shared flags WR_Stp, WR_Doing and WR_Move_Stp. Timer2 counts elapsed seconds in
''' Timer2Count, which the loops compare against their timeout limits. The CurPos and Limit label
''' arrays must be filled with three Labels before any motion call.
''' </summary>
Friend Class IAxes
    ''' <summary>
    ''' Each per-axis array has upper bound 2, so it holds three slots: index 0 is axis 1, index 1
    ''' is axis 2 and index 2 is axis 3. m_Speed is three by three.
    ''' </summary>
    Private m_Dev(2) As Boolean
    Private m_Dist(2) As Integer
    Private m_Dir(2) As Boolean
    Private m_Speed(2, 2) As Integer
    Private m_Hold(2) As Boolean
    Private m_CurPos(2) As System.Windows.Forms.Label
    Private m_Limit(2) As System.Windows.Forms.Label
    ''' <summary>
    ''' Seconds elapsed in the current wait loop. Each wait loop resets it to 0 and enables Timer2,
    ''' and Timer2_Tick adds 1 every 1000 ms while DoEvents lets ticks through.
    ''' </summary>
    Dim Timer2Count As Integer
    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on Timer2_Tick binds to it. It is only
    ''' enabled while a wait loop runs, and its Finally blocks switch it off again.
    ''' </summary>
    Private WithEvents Timer2 As New System.Windows.Forms.Timer()
    ''' <summary>
    ''' Set by StopStage or StopStageEmergency while WR_Doing is True. The running wait loop sends
    ''' the stop command itself and then clears this flag.
    ''' </summary>
    Public WR_Move_Stp As Boolean

    ' The class module is used to create a class of "IAxes".
    'The declaration part
    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_CurrentPosition As Short = 0
    Private Const m_def_Name As String = "Axes:"
    Private Const m_def_Unit As String = "mm"
    ''' <summary>
    ''' Read by CurrentPosition and GetAxisStatus; the AxisNumber setter is the only place that
    ''' changes it after construction.
    ''' </summary>
    Private m_AxisNumber As IAxisNumber
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_Unit As String
    ''' <summary>
    ''' Single-entry guard. Check_2Acc sets it, and the claiming method clears it on every exit
    ''' path. It matters because the wait loops call DoEvents: a button handler can re-enter this
    ''' object in the middle of an operation and must be refused.
    ''' </summary>
    Private Acc_Flg As Boolean

    ''' <summary>
    ''' Only the interval is set here; Timer2 stays disabled until a wait loop enables it.
    ''' </summary>
    Private Sub Class_Initialize()
        ' Setting initial values of properties
        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        Acc_Flg = False
        '// タイマー設定
        Timer2.Interval = 1000 ' 1000ms
    End Sub
    Public Sub New()
        ' // 初期化
        Class_Initialize()
    End Sub


    ''' <summary>
    ''' These array setters ignore Nothing, so the fields are never left without an array. The
    ''' getters hand out the same array instance, so a caller that edits elements changes this
    ''' object's state directly.
    ''' </summary>
    Public Property Dev As Boolean()
        Get
            Return m_Dev
        End Get
        ' 軸が動作中であること
        Set(value As Boolean())
            If Not value Is Nothing Then
                m_Dev = value
            End If
        End Set
    End Property

    Public Property Dist As Integer()
        Get
            Return m_Dist
        End Get
        ' 移動パルス数(★符号なし)まま
        Set(value As Integer())
            If Not value Is Nothing Then
                m_Dist = value
            End If
        End Set
    End Property

    Public Property Dir As Boolean()
        Get
            Return m_Dir
        End Get
        ' 移動方向
        Set(value As Boolean())
            If Not value Is Nothing Then
                m_Dir = value
            End If
        End Set
    End Property

    Public Property Speed As Integer(,)
        Get
            Return m_Speed
        End Get
        ' 移動速度(xx)
        Set(value As Integer(,))
            If Not value Is Nothing Then
                m_Speed = value
            End If
        End Set
    End Property

    Public Property Hold As Boolean()
        Get
            Return m_Hold
        End Get
        'is hold or free
        Set(value As Boolean())
            If Not value Is Nothing Then
                m_Hold = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Wait_Ready, Wait_Stop, xWait_Stop and EndProc write CurPos(0) to CurPos(2), so three Labels
    ''' must be assigned before any motion call. The default array holds Nothing entries.
    ''' </summary>
    Public Property CurPos As Windows.Forms.Label()
        Get
            Return m_CurPos
        End Get
        'This property is used to set current position of each axis
        Set(value As Windows.Forms.Label())
            If Not value Is Nothing Then
                m_CurPos = value
            End If
        End Set
    End Property

    'This enumeration variable is used to define axis of mark
    Public Enum IAxisNumber
        Axis1 = 1
        Axis2
        Axis3
    End Enum

    'This property is used to set number of axis you operate
    Public Property AxisNumber() As IAxisNumber
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal New_AxisNumber As IAxisNumber)
            ' Any value whose absolute value exceeds 3 becomes Axis3. For example, 5 and -7 both
            ' store Axis3, while 0 and -2 pass the test (absolute values 0 and 2) and are stored
            ' unchanged.
            If CShort(Math.Abs(New_AxisNumber)) > 3 Then
                m_AxisNumber = IAxisNumber.Axis3
            Else
                m_AxisNumber = New_AxisNumber
            End If
        End Set
    End Property

    'This read-only property is used to get current position of certain axis
    Public ReadOnly Property CurrentPosition() As Double
        Get
            'Setting current position of selected axis
            m_CurrentPosition = AxisCpos(CType(AxisNumber, Integer))
            CurrentPosition = m_CurrentPosition
        End Get
    End Property

    Public Property Limit As Windows.Forms.Label()
        Get
            Return m_Limit
        End Get
        Set(value As Windows.Forms.Label())
            If Not value Is Nothing Then
                m_Limit = value
            End If
        End Set
    End Property

    'This property is used to set or query name of axes control
    Public Property Name As String
        Get
            Name = m_Name
        End Get
        Set(ByVal New_Name As String)
            m_Name = New_Name
        End Set
    End Property

    'This property is used to set or query unit of axes control
    Public Property Unit As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal New_Unit As String)
            m_Unit = New_Unit
        End Set
    End Property

    ''' <summary>
    ''' Runs on the UI thread, so during a wait loop it only fires inside that loop's DoEvents
    ''' calls.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        ' // タイマ経過処理
        Timer2Count += 1
    End Sub

    ''' <summary>
    ''' Returns the position of axis 1 to 3 from StatusQ_Unit, multiplied by Coeff and rounded. An
    ''' axis outside 1 to 3 returns 0.
    ''' </summary>
    Function GetPosition(ByVal Axis As Integer) As Integer
        'ステージ情報「(位置パルス)」返すself.datas
        Dim sDatas() As String
        Dim iPos As Integer
        ' Setting WR_Stp after Check_2Acc ends any Wait_Ready or Wait_Stop loop that is pumping
        ' messages underneath this call on that loop's next pass, but only when this call is not
        ' refused, so a refused read leaves a running move waiting for the stage.
        If Not Check_2Acc() Then Return 0
        WR_Stp = True
        Try
            ' An axis outside 1 to 3 throws into the Catch, which returns 0. Finally still
            ' releases Acc_Flg.
            If Axis < 1 OrElse 3 < Axis Then Throw New Exception
            Dim st As String = Me.StatusQ_Unit(UnitStr)
            If st = "" Then Throw New Exception
            ' Trailing NULs and commas are stripped before the split. A status such as
            ' "120,-40,0,,,R" splits into six fields, and only the first three are positions.
            st = st.TrimEnd(Chr(0), ",")
            sDatas = st.Split(",")
            If sDatas Is Nothing OrElse sDatas.Length < 3 Then Throw New Exception
            ' Spaces are removed and the text is implicitly converted to Double before scaling.
            ' For example, " 12" with Coeff 2 becomes 24. CInt then rounds to the nearest integer,
            ' with halves going to the even neighbour.
            iPos = CInt(sDatas(Axis - 1).Replace(" ", "") * Coeff)
        Catch ex As Exception
            GetPosition = 0
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try
        GetPosition = iPos
    End Function


    ''' <summary>
    ''' Relative move on Axis. It sends the move command and a Go command, each of which must be
    ''' answered with "OK", then waits for ready and runs EndProc. It returns False on any failed
    ''' step or when another call holds Acc_Flg.
    ''' </summary>
    Function Move(ByVal Axis As Integer, ByRef Vdata() As Double, Optional SpdFlg As Boolean = False) As Boolean
        '************************************
        '*指定軸 指定座標へ移動
        '************************************
        Dim R_DATA As String = ""
        ' Unlike in GetPosition, WR_Stp is raised before Check_2Acc. Even a refused Move therefore
        ' ends a wait loop running beneath it on that loop's next pass, and that loop returns
        ' True.
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            Dim str As String = Cmd_SHOT._MoveRelativity(Axis, Vdata)

            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            ' InStr returns 0 when "OK" is absent. Any reply that contains "OK" anywhere, in any
            ' case, counts as success.
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            Dim st As String = Cmd_SHOT._Go()

            If Not SGWrite(st) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            ChangeAxisFlg = False

            ' Wait_Ready clears WR_Stp on entry, so the True set at the top of this method affects
            ' only a loop already running beneath this call, not this wait.
            If Not Wait_Ready(Axis) Then Throw New Exception

            System.Threading.Thread.Sleep(50)
            'End Processing
            If Not EndProc(Axis, SpdFlg) Then Throw New Exception
        Catch ex As Exception
            Move = False
            Exit Function
        Finally
            ' Finally runs on success, after the Exit Function in Catch, and after any thrown
            ' step. Because Check_2Acc sits before the Try, a refused call returns early and never
            ' clears a flag owned by another call.
            Me.Acc_Flg = False
        End Try
        Move = True
    End Function

    ''' <summary>
    ''' Same sequence as Move, but the first command comes from _MoveAbsolutely, so Vdata is used as
    ''' a target position rather than an offset.
    ''' </summary>
    Function MoveAbs(ByVal Axis As Integer, ByRef Vdata() As Double, Optional SpdFlg As Boolean = False) As Boolean
        Dim R_DATA As String = ""
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try

            Dim str As String = Cmd_SHOT._MoveAbsolutely(Axis, Vdata)
            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            Dim st As String = Cmd_SHOT._Go()

            If Not SGWrite(st) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            ChangeAxisFlg = False

            If Not Wait_Ready(Axis) Then Throw New Exception

            System.Threading.Thread.Sleep(50)
            'End Processing
            If Not EndProc(Axis, SpdFlg) Then Throw New Exception
        Catch ex As Exception
            MoveAbs = False
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try
        MoveAbs = True
    End Function

    ''' <summary>
    ''' Waits for ready both before and after the _ReturnLogicalOrigin command. No EndProc runs
    ''' afterwards, so the labels show only what the last Wait_Ready pass wrote.
    ''' </summary>
    Function ResetPosition(ByVal Axis As Integer) As Boolean
        '************************************
        '*指定軸 座標リセット
        '************************************
        Dim R_DATA As String = ""

        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            If Not Wait_Ready(Axis) Then Throw New Exception

            Dim str As String = Cmd_SHOT._ReturnLogicalOrigin(Axis)

            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            ChangeAxisFlg = False
            If Not Wait_Ready(Axis) Then Throw New Exception
        Catch ex As Exception
            ResetPosition = False
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try

        ResetPosition = True
    End Function

    ''' <summary>
    ''' Sends the command built by _ClearOrigin between two ready waits. It then pauses 100 ms and
    ''' runs EndProc without restoring speeds.
    ''' </summary>
    Function ReturnLogicalOrigin(ByVal Axis As Integer) As Boolean

        Dim R_DATA As String = ""

        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            If Not Wait_Ready(Axis) Then Throw New Exception

            Dim str As String = Cmd_SHOT._ClearOrigin(Axis)

            If Not SGWrite(str) Then Throw New Exception

            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            ChangeAxisFlg = False
            If Not Wait_Ready(Axis) Then Throw New Exception

            System.Threading.Thread.Sleep(100)
            If Not EndProc(Axis, False) Then Throw New Exception
        Catch ex As Exception
            ReturnLogicalOrigin = False
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try

        ReturnLogicalOrigin = True
    End Function

    ''' <summary>
    ''' Unlike Move, this does not clear ChangeAxisFlg. It also pauses 10 ms between sending the
    ''' command and reading its reply.
    ''' </summary>
    Function ReturnOrigin(ByVal Axis As Integer) As Boolean

        Dim R_DATA As String = ""
        Dim Str As String = ""

        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            If Not Wait_Ready(Axis) Then Throw New Exception

            Str = Cmd_SHOT._ReturnOrigin(Axis, -1)

            '要求振った（命令送信）
            If Not SGWrite(Str) Then Throw New Exception
            System.Threading.Thread.Sleep(10)
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            If Not Wait_Ready(Axis) Then Throw New Exception
            System.Threading.Thread.Sleep(100)
            If Not EndProc(Axis, False) Then Throw New Exception
        Catch ex As Exception
            ReturnOrigin = False
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try

        ReturnOrigin = True
    End Function

    ''' <summary>
    ''' Does not call Check_2Acc, so it can run from a UI handler while another operation holds
    ''' Acc_Flg. It returns True either when the stop was sent and acknowledged, or when it was only
    ''' handed to the running wait loop.
    ''' </summary>
    Function StopStage(ByVal Axis As Integer) As Boolean
        '走行に関する処理のとき、条件によって停止させるために利用（緊急停止ではない）
        Dim R_DATA As String = ""

        Try
            ' While a wait loop is polling, sending here would interleave with that loop's own
            ' exchanges. The request is therefore left in WR_Move_Stp, and Wait_Ready answers it
            ' with _StopStage, while Wait_Stop and xWait_Stop answer it with _StopStageEmergency.
            If WR_Doing Then
                ' 発行中なら、停止要求する
                WR_Move_Stp = True
                StopStage = True
                Exit Function
            End If
            Dim str As String = Cmd_SHOT._StopStage(Axis)

            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception

            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception
        Catch ex As Exception
            StopStage = False
            Exit Function
        End Try

        StopStage = True
    End Function

    ''' <summary>
    ''' Same deferral rule as StopStage, but when no wait loop is running it sends the emergency
    ''' stop for all axes, with no axis argument.
    ''' </summary>
    Function StopStageEmergency() As Boolean
        '*****************************************************
        'Purpose: 緊急停止
        'Parameter: None
        'Return: True or False
        '*****************************************************

        Dim R_DATA As String = ""

        Try
            If WR_Doing Then
                ' 発行中なら、停止要求する
                WR_Move_Stp = True
                StopStageEmergency = True
                Exit Function
            End If
            Dim str As String = Cmd_SHOT._StopStageEmergency()

            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception

            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception
        Catch ex As Exception
            StopStageEmergency = False
            Exit Function
        End Try

        StopStageEmergency = True
    End Function

    ''' <summary>
    ''' Mode is passed unchanged to the command builder. A ready wait before the command and another
    ''' after it keep the command from overlapping a move.
    ''' </summary>
    Function FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As Boolean
        '※P173 8.3.5 モータの励磁／解除
        Dim R_DATA As String = ""

        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            If Not Wait_Ready(Axis) Then Throw New Exception

            Dim str As String = Cmd_SHOT._FreeHold(Axis, Mode)

            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception

            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception
            If Not Wait_Ready(Axis) Then Throw New Exception

        Catch ex As Exception
            FreeHold = False
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try

        FreeHold = True
    End Function

    ''' <summary>
    ''' Sends the jog command, then Go, and returns only when Wait_Ready sees ready, hits the
    ''' timeout, or is ended early by WR_Stp or a WR_Move_Stp request.
    ''' </summary>
    Function JogDrive(ByVal Axis As Integer, ByVal tDir() As Boolean) As Boolean
        '*****************************************************
        '* Fuction Name: JogDrive
        '* Purpose: 指定軸 JOG運転(CW)
        '* Parameter: Axis 軸
        '*            tDir() 回転方向
        '* Return: True or False
        '*****************************************************
        Dim R_DATA As String = ""

        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try

            Dim str As String = Cmd_SHOT._Jog(Axis, tDir)
            ' //ジョグ信号送信
            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception

            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception
            ' //Go命令 
            Dim st As String = Cmd_SHOT._Go()

            If Not SGWrite(st) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception

            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

            If Not Wait_Ready(Axis) Then Throw New Exception
        Catch ex As Exception
            JogDrive = False
            Exit Function
        Finally
            Me.Acc_Flg = False
        End Try
        JogDrive = True
    End Function

    ''' <summary>
    ''' SetSpeed does not call Check_2Acc, so EndProc can call it while Move or MoveAbs still hold
    ''' Acc_Flg, which it leaves to them.
    ''' </summary>
    Function SetSpeed(ByVal Axis As Integer, ByVal Slow() As Integer, ByVal Fast() As Integer, ByVal Rate() As Integer) As Boolean
        '※P175 8.3.6 速度設定
        Dim R_DATA As String = ""

        Try
            WR_Stp = True
            If Not Wait_Ready(Axis) Then Throw New Exception

            Dim str As String = Cmd_SHOT._SetSpeed(Axis, Slow, Fast, Rate, "P")
            If Not SGWrite(str) Then Throw New Exception
            If Not SGRead(R_DATA, 0, True) Then Throw New Exception

            If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

        Catch ex As Exception
            SetSpeed = False
            Exit Function
        End Try

        SetSpeed = True
    End Function

    ''' <summary>
    ''' Test-then-set without locking. This is enough only because every caller shown runs on the UI
    ''' thread, where re-entry comes through DoEvents between statements. A caller that gets False
    ''' must not clear Acc_Flg, since another call owns it.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Me.Acc_Flg Then
            'すでにアクセス中
            Return False
        Else
            '処理中にする
            Me.Acc_Flg = True
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses GoTo instead of Try, and both of its exit paths clear Acc_Flg explicitly.
    ''' </summary>
    Function ResetAlarm(ByVal Axis As Integer) As Boolean
        Dim R_DATA As String = ""
        'Purpose:アラームのリセット

        WR_Stp = True
        If Not Check_2Acc() Then Return False
        If Not Wait_Ready(Axis) Then GoTo Err1


        Dim Str As String = Cmd_SHOT.ResetAlarm(Axis)

        If Not SGWrite(Str) Then GoTo Err1
        If Not SGRead(R_DATA, 0, True) Then GoTo Err1
        If InStr(1, UCase(R_DATA), "OK") = 0 Then GoTo Err1

        If Not Wait_Ready(Axis) Then GoTo Err1
        Acc_Flg = False
        Return True

Err1:
        Acc_Flg = False
        Return False
    End Function

    ''' <summary>
    ''' Returns the slave-status value that in4Get_SlaveStatus_Value extracts for the current
    ''' AxisNumber, or "" on any failure.
    ''' </summary>
    Function GetAxisStatus() As String
        'Purpose:ステージ情報「待機中/移動中」の確認
        GetAxisStatus = ""
        Dim R_DATA As String = ""

        ' A refused call returns "" without touching Acc_Flg or WR_Stp.
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        Dim Str As String = Cmd_SHOT._Status3()

        If Not SGWrite(Str) Then GoTo Err1
        If Not SGRead(R_DATA, 0, True) Then GoTo Err1
        ' Acc_Flg is released as soon as the reply has been read, before parsing. The Err1 path
        ' clears it again, which does no harm.
        Acc_Flg = False


        ' An empty reply has length 0, and a one-character reply is also rejected, so both yield
        ' "".
        If Len(R_DATA) < 2 Then GoTo Err1

        R_DATA = R_DATA.TrimEnd(Chr(0), Chr(13), Chr(10))
        Return in4Get_SlaveStatus_Value(R_DATA, Me.AxisNumber)

Err1:
        Acc_Flg = False
        GetAxisStatus = ""
    End Function


    ''' <summary>
    ''' Polls StatusQ_Unit until the sixth field starts with "R", writing axis positions to CurPos
    ''' on each pass. It returns True when ready or when ended early by WR_Stp. It returns False on
    ''' a timeout, after showing a message box, or on any exception, such as a reply with fewer than
    ''' six fields or a CurPos entry that is Nothing.
    ''' </summary>
    Function Wait_Ready(ByVal Axis As Integer) As Boolean
        Dim R_DATA As String
        Dim n As Short
        Dim ReadyStat As String
        Dim sWk() As String = Nothing

        Try
            ' WR_Doing tells StopStage and StopStageEmergency to defer to this loop. WR_Stp and
            ' Timer2Count start fresh, so the timeout is measured from this call.
            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            ReadyStat = "R"

            Do
                ' Lets Timer2 ticks and UI events run. A handler may set WR_Stp or WR_Move_Stp
                ' here, and both are checked right after.
                System.Windows.Forms.Application.DoEvents()
                If WR_Stp Then
                    Wait_Ready = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Try
                End If
                ' 外部から中止指示
                If WR_Move_Stp Then
                    ' The return value is set to True, but the loop goes on: after the stop
                    ' command is acknowledged, WR_Stp makes the next pass leave through Exit Try.
                    ' A failed stop exchange throws and yields False instead.
                    Wait_Ready = True
                    WR_Move_Stp = False
                    WR_Doing = False
                    'ストップ
                    Dim str As String = Cmd_SHOT._StopStage(Axis)

                    If Not SGWrite(str) Then Throw New Exception

                    R_DATA = ""
                    If Not SGRead(R_DATA, 0, True) Then Throw New Exception
                    If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

                    WR_Stp = True
                End If
                ' StatusQ_Unit returns "a,b,c,,,R" or "a,b,c,,,B". Index 5 holds the combined
                ' ready or busy letter, and an empty result just repeats the pass.
                R_DATA = StatusQ_Unit(UnitStr)
                If R_DATA <> "" Then
                    R_DATA = R_DATA.TrimEnd(Chr(0), ",")
                    sWk = R_DATA.Split(",")

                    For n = 0 To 2
                        ' Val gives 0 for an empty or non-numeric field, so a garbled reply shows
                        ' 0 instead of throwing. With Coeff = 0.5, a field "200" is shown as 400.
                        CurPos(n).Text = (Val(sWk(n)) / Coeff).ToString
                        CurPos(n).Refresh()
                    Next

                    System.Windows.Forms.Application.DoEvents()

                    ' Only the first character is compared, after upper-casing. "B" keeps the loop
                    ' running.
                    If Mid$(sWk(5), 1, 1).ToUpper() = ReadyStat Then Return True
                End If

            Loop While (Comm_Timeout = 0 OrElse Timer2Count < CmdTimOut)

            ' Reached only when Comm_Timeout is nonzero and Timer2Count has reached CmdTimOut.
            ' With CmdTimOut 5 this takes about five 1000 ms ticks. If Comm_Timeout is 0, the loop
            ' has no time limit.
            If Language Then
                MsgBox("コマンドタイムアウト", vbCritical, My.Application.Info.Title)
            Else
                MsgBox("Command is timeout.", vbCritical, My.Application.Info.Title)
            End If
            Throw New Exception

        Catch ex As Exception
            Return False
        Finally
            ' Runs on every exit, including the early Return inside the loop, so Timer2 never
            ' keeps ticking and WR_Doing never stays set.
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        ' Reached only through Exit Try, after WR_Stp ended the loop.
        Return True
    End Function

    ''' <summary>
    ''' With StpTimOut 0 it returns True without any polling. Otherwise each pass refreshes the
    ''' position labels, then sends the Cmd_HIT._Status3 query and judges the reply's fields 3 to 5.
    ''' </summary>
    Function Wait_Stop() As Boolean
        Dim R_DATA As String
        Dim EndStatus As Integer
        Dim SrqFlg As Boolean = False
        Dim n As Short
        Dim sWk() As String = Nothing

        Try
            If StpTimOut = 0 Then Return True

            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True

            Do
                System.Windows.Forms.Application.DoEvents()
                If WR_Stp Then
                    Wait_Stop = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Try
                End If
                Dim str As String
                ' 外部から中止指示
                If WR_Move_Stp Then
                    Wait_Stop = True
                    WR_Move_Stp = False
                    WR_Doing = False
                    'ストップ
                    str = Cmd_SHOT._StopStageEmergency()
                    If Not SGWrite(str) Then Throw New Exception

                    R_DATA = ""
                    If Not SGRead(R_DATA, 0, True) Then Throw New Exception
                    If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception

                    WR_Stp = True
                End If
                R_DATA = StatusQ_Unit(UnitStr)
                If R_DATA <> "" Then
                    R_DATA = R_DATA.TrimEnd(Chr(0), ",")
                    sWk = R_DATA.Split(",")

                    For n = 0 To 2
                        CurPos(n).Text = (Val(sWk(n)) / Coeff).ToString
                        CurPos(n).Refresh()
                    Next

                    System.Windows.Forms.Application.DoEvents()
                End If
                ' //アラーム
                RSBuf_Clear()
                '//ステータス要求
                str = Cmd_HIT._Status3()
                If Not SGWrite(str) Then Throw New Exception
                R_DATA = ""
                If Not SGRead(R_DATA, 0, True) Then Throw New Exception
                If R_DATA <> "" Then
                    R_DATA = R_DATA.TrimEnd(Chr(0), ",")
                    sWk = R_DATA.Split(",")
                    For n = 3 To 5
                        ' Each field is read as hexadecimal through the "&H" prefix; a non-hex
                        ' field throws and the method returns False. For example, "0" and "1"
                        ' count as normal, while "84" becomes 132 and raises the alarm.
                        EndStatus = "&H" & sWk(n)

                        ' Values 0 and 1 keep SrqFlg False. The first other value stops the scan,
                        ' so only that one field's bits are reported.
                        If (EndStatus = 0) Then
                            SrqFlg = False
                        ElseIf (EndStatus = 1) Then
                            SrqFlg = False
                        Else
                            SrqFlg = True
                            Exit For
                        End If

                    Next
                    ' Using the example value 132, the bits 0x04 and 0x80 are set, so the message
                    ' lists "Scale(0x04)" and "Limit(0x80)". The method then throws and returns
                    ' False.
                    If SrqFlg Then
                        Dim T As String = "Error : "
                        If (EndStatus And &H2) = &H2 Then T = T & ("Command(0x02) " & vbCrLf)
                        If (EndStatus And &H4) = &H4 Then T = T & ("Scale(0x04) " & vbCrLf)
                        If (EndStatus And &H8) = &H8 Then T = T & ("Disconnection(0x08) " & vbCrLf)
                        If (EndStatus And &H10) = &H10 Then T = T & ("Over flow(0x10) " & vbCrLf)
                        If (EndStatus And &H20) = &H20 Then T = T & ("Emergency stop(0x20) " & vbCrLf)
                        If (EndStatus And &H40) = &H40 Then T = T & ("Hunting(0x40) " & vbCrLf)
                        If (EndStatus And &H80) = &H80 Then T = T & ("Limit(0x80) " & vbCrLf)
                        If (EndStatus And &H100) = &H100 Then T = T & ("Counter over flow(0x100) " & vbCrLf)
                        If (EndStatus And &H200) = &H200 Then T = T & ("Autoconfig(0x200) " & vbCrLf)
                        If (EndStatus And &H400) = &H400 Then T = T & ("24V Warning-IO(0x400) " & vbCrLf)
                        If (EndStatus And &H800) = &H800 Then T = T & ("24V Warning-Terminal(0x800) " & vbCrLf)
                        If (EndStatus And &H1000) = &H1000 Then T = T & ("System(0x1000) " & vbCrLf)
                        If (EndStatus And &H2000) = &H2000 Then T = T & ("Motor driver over heat(0x2000) " & vbCrLf)
                        If (EndStatus And &H4000) = &H4000 Then T = T & ("Inposition-Ready(0x4000) " & vbCrLf)
                        If (EndStatus And &H8000) = &H8000 Then T = T & ("Inposition-Busy(0x8000) " & vbCrLf)
                        If (EndStatus And &H10000) = &H10000 Then T = T & ("Return logical origin(0x10000) " & vbCrLf)
                        If (EndStatus And &H20000) = &H20000 Then T = T & ("Return origin(0x20000) " & vbCrLf)
                        If (EndStatus And &H40000) = &H40000 Then T = T & ("CW limit(0x40000) " & vbCrLf)
                        If (EndStatus And &H80000) = &H80000 Then T = T & ("CCW limit(0x80000) " & vbCrLf)
                        If (EndStatus And &H100000) = &H100000 Then T = T & ("CW soft-limit(0x100000) " & vbCrLf)
                        If (EndStatus And &H200000) = &H200000 Then T = T & ("CCW soft-limit(0x200000) " & vbCrLf)
                        If (EndStatus And &H400000) = &H400000 Then T = T & ("Near censor(0x400000) " & vbCrLf)
                        If (EndStatus And &H800000) = &H800000 Then T = T & ("ORG censor(0x800000) " & vbCrLf)

                        If Language Then
                            MsgBox("アラーム発生しました。" & vbCrLf & T, vbCritical, My.Application.Info.Title)
                        Else
                            MsgBox("Alarm occured." & vbCrLf & T, vbCritical, My.Application.Info.Title)
                        End If
                        Throw New Exception
                    Else
                        ' The first non-empty status reply whose three fields are all 0 or 1 ends
                        ' the wait with True, whatever the position reply said on that pass.
                        Return True
                    End If
                End If

            Loop While (Timer2Count < StpTimOut)

            If Language Then
                MsgBox("停止確認タイムアウト", vbCritical, My.Application.Info.Title)
            Else
                MsgBox("Timeout by stoppage confirmation.", vbCritical, My.Application.Info.Title)
            End If
            Throw New Exception

        Catch ex As Exception
            Return False        '異常発生
        Finally
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Like Wait_Stop, but it judges the fifth field of the raw _StatusQ reply. "K" returns True.
    ''' "L", "M", "W", "1" to "9" and "A" to "E" return False without any message. Any other letter
    ''' keeps polling until StpTimOut seconds have passed.
    ''' </summary>
    Function xWait_Stop() As Boolean
        Dim R_DATA As String
        Dim StopStat As String

        Dim n As Short
        Dim sWk() As String = Nothing
        Try
            If StpTimOut = 0 Then Return True

            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True

            Do
                System.Windows.Forms.Application.DoEvents()

                If WR_Stp Then
                    xWait_Stop = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Try
                End If
                Dim st As String
                ' 外部から中止指示
                If WR_Move_Stp Then
                    xWait_Stop = True
                    WR_Move_Stp = False
                    WR_Doing = False
                    'ストップ
                    st = Cmd_SHOT._StopStageEmergency()

                    If Not SGWrite(st) Then Throw New Exception
                    R_DATA = ""
                    If Not SGRead(R_DATA, 0, True) Then Throw New Exception
                    If InStr(1, UCase(R_DATA), "OK") = 0 Then Throw New Exception
                    WR_Stp = True
                End If
                st = Cmd_SHOT._StatusQ()

                If Not SGWrite(st) Then Throw New Exception
                R_DATA = ""

                If Not SGRead(R_DATA, 0, True) Then Throw New Exception

                If R_DATA <> "" Then
                    ' The reply is split without trimming trailing NULs or commas, so only the
                    ' first five fields are used. A reply with fewer than five fields throws and
                    ' the method returns False.
                    sWk = R_DATA.Split(",")
                    For n = 0 To 2
                        CurPos(n).Text = (Val(sWk(n)) / Coeff).ToString

                        CurPos(n).Refresh()
                    Next

                    System.Windows.Forms.Application.DoEvents()

                    StopStat = sWk(4).ToUpper

                    If StopStat = "K" Then Return True

                    If StopStat = "L" Or StopStat = "M" Or StopStat = "W" Then Throw New Exception

                    If (StopStat >= "1" And StopStat <= "9") Or (StopStat >= "A" And StopStat <= "E") Then Throw New Exception

                End If

            Loop While (Timer2Count < StpTimOut)

            If Language Then
                MsgBox("停止確認タイムアウト", vbCritical, My.Application.Info.Title)
            Else
                MsgBox("Timeout by stoppage confirmation.", vbCritical, My.Application.Info.Title)
            End If
            Throw New Exception

        Catch ex As Exception
            Return False        '異常発生
        Finally
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        Return True '正常完了
    End Function


    ''' <summary>
    ''' Refreshes the position labels, restores speeds from CurrentSpeed when SpdFlg is set, then
    ''' updates the limit labels. A failed limit query makes EndProc return False, and with it Move,
    ''' MoveAbs, ReturnOrigin and ReturnLogicalOrigin, even though the motion has already finished.
    ''' </summary>
    Public Function EndProc(ByVal axis As Integer, Optional SpdFlg As Boolean = False) As Boolean
        'Purpose:終了処理
        Dim Pos() As String = Nothing
        Dim i As Integer
        Dim iSpd(2) As Integer
        Dim iFst(2) As Integer
        Dim iSlw(2) As Integer
        Dim tst As String

        Try

            ' Labels are refreshed only when the status query succeeds; an empty status skips this
            ' step without failing.
            tst = StatusQ_Unit(UnitStr)
            If tst <> "" Then
                tst = tst.TrimEnd(Chr(0), ",")
                Pos = tst.Split(",")

                For i = 0 To 2
                    CurPos(i).Text = (Val(Pos(i)) / Coeff).ToString
                    CurPos(i).Refresh()
                Next
            End If

            ' Columns 0, 1 and 2 of CurrentSpeed become the Slow, Fast and Rate arguments of
            ' SetSpeed, in that order, for all three axes at once.
            If SpdFlg Then
                'Set all axis speed at the end of process
                For i = 0 To 2
                    iSpd(i) = CurrentSpeed(i, 0)
                    iFst(i) = CurrentSpeed(i, 1)
                    iSlw(i) = CurrentSpeed(i, 2)
                Next i
                If Not SetSpeed(axis, iSpd, iFst, iSlw) Then Throw New Exception
            End If

            ' m_Limit starts as a three-element array and its setter rejects Nothing, so this
            ' block runs on every call. Three Limit labels must therefore be assigned, or the
            ' first assignment throws and EndProc returns False.
            If Not (Limit Is Nothing) Then
                tst = Me.GetLimit()
                If tst = "" Then Throw New Exception
                ' GetLimit returns three fields such as "LS,LS,E", and each one is mapped by
                ' LimitValue_SHOT before being shown.
                Pos = tst.TrimEnd(Chr(0), ",").Split(",")

                tst = LimitValue_SHOT(Pos(0))
                Me.Limit(0).Text = "Status：" & tst

                tst = LimitValue_SHOT(Pos(1))
                Me.Limit(1).Text = "Status：" & tst

                tst = LimitValue_SHOT(Pos(2))
                Me.Limit(2).Text = "Status：" & tst

            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns "" on any failure, including a reply with fewer than two fields. EndProc treats ""
    ''' as failure.
    ''' </summary>
    Function GetLimit() As String
        Dim sWk(2) As String
        Dim Pos() As String = Nothing
        Dim R_DATA As String
        Dim TempStr As String
        Try
            ' Sends "SRQ:" and turns the reply's second field into one state per axis: "LS", "K"
            ' or "E".
            R_DATA = "SRQ:"

            'リミットスイッチ状態確認
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            If Not SGWrite(R_DATA) Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            R_DATA = "" : If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            R_DATA = R_DATA.TrimEnd(Chr(0), ",")
            Pos = R_DATA.Split(",")
            Pos(1) = Pos(1).ToUpper()
            ' A single code covers the pair of axes on their limits. For example, "C" gives
            ' "LS,LS,E", "D" gives "LS,E,LS", "2" gives "E,LS,E", "K" gives "K,K,K", and any other
            ' code gives "E,E,E".
            If Pos(1) = "1" OrElse Pos(1) = "C" OrElse Pos(1) = "D" Then
                sWk(0) = "LS"
            ElseIf Pos(1) = "K" Then
                sWk(0) = "K"
            Else
                sWk(0) = "E"
            End If
            If Pos(1) = "2" OrElse Pos(1) = "C" OrElse Pos(1) = "E" Then
                sWk(1) = "LS"
            ElseIf Pos(1) = "K" Then
                sWk(1) = "K"
            Else
                sWk(1) = "E"
            End If
            If Pos(1) = "3" OrElse Pos(1) = "D" OrElse Pos(1) = "E" Then
                sWk(2) = "LS"
            ElseIf Pos(1) = "K" Then
                sWk(2) = "K"
            Else
                sWk(2) = "E"
            End If
            TempStr = sWk(0) & "," & sWk(1) & "," & sWk(2)
        Catch ex As Exception
            Return ""
        End Try
        Return TempStr
    End Function

    ''' <summary>
    ''' Returns the trimmed reply to "?:C" followed by the axis number, or "" when refused or on
    ''' failure. It claims Acc_Flg but does not touch WR_Stp.
    ''' </summary>
    Function GetFreeHold(ByVal Axis As Integer) As String
        Dim R_DATA As String
        Dim TempStr As String
        If Not Check_2Acc() Then Return ""
        Try
            R_DATA = "?:C" & Axis.ToString
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            If Not SGWrite(R_DATA) Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            R_DATA = "" : If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            R_DATA = R_DATA.TrimEnd(Chr(0), ",")
            TempStr = R_DATA
        Catch ex As Exception
            Return ""
        Finally
            Acc_Flg = False
        End Try
        Return TempStr
    End Function

    Function GetAxisCnt() As Integer
        '軸数を返す
        Dim R_DATA As String
        Dim TempStr As Integer = -1
        If Not Check_2Acc() Then Return -1
        Try
            R_DATA = Cmd_SHOT._InsideInformation("AXIS", "", "", "")
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            If Not SGWrite(R_DATA) Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            R_DATA = "" : If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            R_DATA = R_DATA.TrimEnd(Chr(0), ",")
            ' Only the first character is converted. For example, "3,…" gives 3 and "12" gives 1,
            ' while a non-digit first character throws and the method returns -1.
            TempStr = CInt(Mid(R_DATA, 1, 1))
        Catch ex As Exception
            Return -1
        Finally
            Acc_Flg = False
        End Try
        Return TempStr
    End Function

    ''' <summary>
    ''' The caller's array is filled in place, because arrays are passed by reference even ByVal. It
    ''' needs at least three slots.
    ''' </summary>
    Function GetSpeed(ByVal tSpeed() As String) As Boolean
        'Purpose:Get Speed for tSpeed()
        Dim R_DATA As String
        Dim Data_() As String
        Dim i As Integer
        If Not Check_2Acc() Then Return False
        Try
            If tSpeed Is Nothing OrElse tSpeed.Length < 3 Then Throw New Exception
            R_DATA = Cmd_SHOT._InsideInformation("D", "", "", "")
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            If Not SGWrite(R_DATA) Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            R_DATA = "" : If Not SGRead(R_DATA, 0, True) Then Throw New Exception
            If R_DATA Is Nothing OrElse R_DATA = "" Then Throw New Exception
            R_DATA = R_DATA.TrimEnd(Chr(0), ",")

            Data_ = R_DATA.Split(",")
            ' Every reply field is copied from index 0 upward. A reply with more fields than
            ' tSpeed has slots throws and returns False, but the fields already copied stay in the
            ' array.
            For i = 0 To Data_.Length - 1
                If Data_(i) Is Nothing = False Then
                    tSpeed(i) = Data_(i)
                End If
            Next

        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds "a,b,c,,,S" from one or three "Q:S" queries. S is "B" if any axis reports busy,
    ''' otherwise "R". Q_Unit holds each axis's unit letter, where Nothing, "" or "P" means a plain
    ''' "Q:S" query. Any failure, including a Nothing array, fewer than three units or a reply with
    ''' fewer than nine fields, returns "".
    ''' </summary>
    Function StatusQ_Unit(ByRef Q_Unit() As String) As String
        'ステージ情報「パルスor移動単位」
        '       a: 軸1の座標
        '       b: 軸2の座標
        '       c: 軸3の座標
        '           （単位系(PまたはN)
        '       d: 予備
        '       e: 予備
        '       f: R/Bステータス(R:レディ、B:ビジー)
        '           （単位系(PまたはN))
        '       g: 軸1の単位系(PまたはN)
        '       h: 軸2の単位系(PまたはN)
        '       i: 軸3の単位系(PまたはN)
        Dim Data As Integer
        Dim R_DATA As String = ""
        Dim Pos(2) As String
        Dim U_Unit(2) As String
        Dim sWk(2) As String
        Dim sPos() As String = Nothing
        Dim Str As String = ""
        Dim R_B(2) As String
        Dim R_B_Value As String = ""
        Try
            If Q_Unit.Length < 3 Then Throw New Exception
            ' When all three units match, one query serves every axis. For example, {"P","P","P"}
            ' sends a single "Q:S" query. {"P","N","N"} sends "Q:S", "Q:SN" and "Q:SN", taking
            ' field 0 as-is from the first reply and fields 1 and 2, minus their first character,
            ' from the next two.
            If Q_Unit(0) = Q_Unit(1) AndAlso Q_Unit(1) = Q_Unit(2) Then
                'すべて同じなので、一度Q送信
                Data = 0
            Else
                '違うのでそれぞれで取得
                Data = 2
            End If
            Dim i As Integer = 0
            While i <= Data
                ' DoEvents inside the query loop lets UI handlers run between queries, including
                ' handlers that set the wait-loop flags.
                System.Windows.Forms.Application.DoEvents()
                sWk(i) = Q_Unit(i)
                If sWk(i) Is Nothing OrElse sWk(i) = "" OrElse sWk(i) = "P" Then
                    Str = "Q:S"
                Else
                    Str = "Q:S" & sWk(i)
                End If
                'コマンド送信(と同時に応答確認し)
                If Not SGWrite(Str) Then Throw New Exception
                '要求を確実に仕事させるため、50ms空ける。
                System.Threading.Thread.Sleep(50)
                ' The pause of 50 ms before reading gives the controller time to answer; a failed
                ' read throws and the method returns "".
                Pos(i) = "" : If Not SGRead(Pos(i), 0, True) Then Throw New Exception
                sPos = Pos(i).Split(",")

                'ループ１回泣きは、すぐ抜ける。
                If Data = 0 Then Exit While

                If sWk(i) Is Nothing OrElse sWk(i) = "" OrElse sWk(i) = "P" Then
                    U_Unit(i) = sPos(i)
                Else
                    If sPos(i) <> "" Then
                        U_Unit(i) = sPos(i).Substring(1)
                    End If
                End If
                'コマンド間インターバルも例外的で50ms必要
                System.Threading.Thread.Sleep(50)
                i += 1
            End While

            ' The ready or busy letters come from fields 6 to 8 of the last reply read. The
            ' combined letter ends up in index 5 of the result, which Wait_Ready checks.
            R_B(0) = sPos(6).Trim
            R_B(1) = sPos(7).Trim
            R_B(2) = sPos(8).Trim

            R_B_Value = Set_RB(R_B)

            If Data = 0 Then
                If sWk(0) Is Nothing OrElse sWk(0) = "" OrElse sWk(0) = "P" Then
                    R_DATA = sPos(0) & "," & sPos(1) & "," & sPos(2) & ",,," & R_B_Value
                Else
                    ' Here all units are the same letter other than "P", so each position field
                    ' loses its first character. An empty field stays empty.
                    For i = 0 To 2
                        If sPos(i) Is Nothing OrElse sPos(i) = "" Then
                            U_Unit(i) = ""
                        ElseIf Q_Unit(i) Is Nothing OrElse Q_Unit(i) = "" OrElse Q_Unit(i) = "P" Then
                            U_Unit(i) = sPos(i)
                        Else
                            U_Unit(i) = sPos(i).Substring(1)
                        End If
                    Next i
                    R_DATA = U_Unit(0) & "," & U_Unit(1) & "," & U_Unit(2) & ",,," & R_B_Value
                End If
            Else
                R_DATA = U_Unit(0) & "," & U_Unit(1) & "," & U_Unit(2) & ",,," & R_B_Value
            End If

        Catch ex As Exception
            Return ""
        End Try

        Return R_DATA
    End Function

    ''' <summary>
    ''' Any "B" among the three letters gives "B", otherwise "R". For example, {"R","B","R"} gives
    ''' "B" and {"R","R","R"} gives "R". An array with fewer than three entries gives "".
    ''' </summary>
    Private Function Set_RB(ByVal st() As String) As String
        Dim R_DATA As String = ""
        Try
            If st.Length < 3 Then Throw New Exception
            If st(0) = "B" OrElse st(1) = "B" OrElse st(2) = "B" Then
                R_DATA = "B"
            Else
                R_DATA = "R"
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return R_DATA
    End Function

End Class
