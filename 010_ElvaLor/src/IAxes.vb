' Runs a three-axis stage controller through text commands: each operation writes a command with
' SGWrite, reads the reply with SGRead, and treats a reply without "OK" as failure. Public
' operations that move or query the stage take a one-caller guard (Acc_Flg through Check_2Acc) and
' release it on every exit. The helpers they call (SetSpeed, EndProc, GetLimit, Wait_Ready,
' StatusQ_Unit) take no guard. Wait_Ready and Wait_Stop poll status in loops that pump the message
' queue, so a stop button can set WR_Stp or WR_Move_Stp while they run, and Timer2 bounds those
' loops in roughly one-second ticks. Positions from StatusQ_Unit are divided by Coeff and shown in
' the CurPos labels, and EndProc also refreshes the Limit labels. Most failures come back as
' False, "" or 0, while Move, MoveAbs and JogDrive throw a plain Exception.
Imports System.Threading
Friend Class IAxes
    ''' <summary>
    ''' Each per-axis array has three slots, indexes 0 to 2; m_Speed is three by three.
    ''' </summary>
    Private m_Dev(2) As Boolean
    Private m_Dist(2) As Integer
    Private m_Dir(2) As Boolean
    Private m_Speed(2, 2) As Integer
    Private m_Hold(2) As Boolean
    ''' <summary>
    ''' These start as three empty slots. Wait_Ready, Wait_Stop and EndProc write text into indexes
    ''' 0 to 2, so all three labels must be assigned through CurPos first, or those writes throw and
    ''' the method returns False.
    ''' </summary>
    Private m_CurPos(2) As System.Windows.Forms.Label
    Private m_Limit(2) As System.Windows.Forms.Label
    ''' <summary>
    ''' Counts Timer2 ticks since the current wait loop began; at the 1000 ms interval each count is
    ''' about one second. A Forms timer ticks only while messages are pumped, so the DoEvents calls
    ''' inside the loops are what let this count rise.
    ''' </summary>
    Private Timer2Count As Integer
    Private WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Deferred stop request. StopStage and StopStageEmergency set it instead of writing when a
    ''' wait loop is running, and that loop clears it and sends the stop between its own status
    ''' reads.
    ''' </summary>
    Public WR_Move_Stp As Boolean
    Enum IAxisNumber
        AxisNone = 0
        Axis1 = 1
        Axis2 = 2
        Axis3 = 3
    End Enum
    Const m_def_AxisNumber As Short = 1
    Const m_def_CurrentPosition As Short = 0
    Const m_def_Name As String = "Axes:"
    Const m_def_Unit As String = "mm"
    Dim m_AxisNumber As IAxisNumber
    Dim m_CurrentPosition As Double
    Dim m_Name As String
    Dim m_Unit As String
    ''' <summary>
    ''' Owned by whichever operation got True from Check_2Acc, and cleared by that owner on each
    ''' exit path. A button handler can run during another operation's DoEvents, and this flag makes
    ''' that nested call refuse.
    ''' </summary>
    Dim Acc_Flg As Boolean

    ''' <summary>
    ''' Called from New only after Timer2 exists, because it sets Timer2.Interval.
    ''' </summary>
    Private Sub Class_Initialize()
        'Initialize all property variables.
        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        Acc_Flg = False
        Timer2.Interval = 1000
    End Sub

    Public Sub New()
        MyBase.New()
        Me.Timer2 = New System.Windows.Forms.Timer()
        Class_Initialize()
    End Sub

    ''' <summary>
    ''' Like the other array properties, the getter returns the stored array itself, so a caller's
    ''' element writes change this object. Assigning Nothing is ignored and keeps the old array.
    ''' </summary>
    Public Property Dev() As Boolean()
        Get
            Return m_Dev
        End Get
        Set(value As Boolean())
            If Not value Is Nothing Then
                m_Dev = value
            End If
        End Set
    End Property
    Public Property Dist() As Integer()
        Get
            Return m_Dist
        End Get
        Set(value As Integer())
            If Not value Is Nothing Then
                m_Dist = value
            End If
        End Set
    End Property
    Public Property Dir() As Boolean()
        Get
            Return m_Dir
        End Get
        Set(value As Boolean())
            If Not value Is Nothing Then
                m_Dir = value
            End If
        End Set
    End Property
    Public Property Speed() As Integer(,)
        Get
            Return m_Speed
        End Get
        Set(value As Integer(,))
            If Not value Is Nothing Then
                m_Speed = value
            End If
        End Set
    End Property
    Public Property Hold() As Boolean()
        Get
            Return m_Hold
        End Get
        Set(value As Boolean())
            If Not value Is Nothing Then
                m_Hold = value
            End If
        End Set
    End Property
    Public Property CurPos() As System.Windows.Forms.Label()
        Get
            Return m_CurPos
        End Get
        Set(value As System.Windows.Forms.Label())
            If Not value Is Nothing Then
                m_CurPos = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only magnitudes above 3 are clamped. For example, 7 or -5 become Axis3, while -2 is stored
    ''' as -2 because its absolute value is 2.
    ''' </summary>
    Public Property AxisNumber() As IAxisNumber
        Get
            Return m_AxisNumber
        End Get
        Set(value As IAxisNumber)
            If CShort(Math.Abs(value)) > 3 Then
                m_AxisNumber = IAxisNumber.Axis3
            Else
                m_AxisNumber = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Each read queries AxisCpos with the current AxisNumber and caches the answer in
    ''' m_CurrentPosition.
    ''' </summary>
    Public ReadOnly Property CurrentPosition() As Double
        Get
            m_CurrentPosition = AxisCpos(AxisNumber)
            Return m_CurrentPosition
        End Get
    End Property
    Public Property Limit() As Label()
        Get
            Return m_Limit
        End Get
        Set(value As Label())
            If Not value Is Nothing Then
                m_Limit = value
            End If
        End Set
    End Property
    Public Property Name() As String
        Get
            Name = m_Name
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property
    Public Property Unit() As String
        Get
            Dim r As String
            Unit = m_Unit
            r = m_Unit
            Return r
        End Get
        Set(value As String)
            m_Unit = value
        End Set
    End Property

    ''' <summary>
    ''' Only counts; Wait_Ready and Wait_Stop reset the count to 0 and compare it with their limits.
    ''' </summary>
    Private Sub Timer2_Tick(eventSender As Object, eventArgs As EventArgs) Handles Timer2.Tick
        Timer2Count += 1
    End Sub


    ''' <summary>
    ''' Reads one axis position from StatusQ_Unit's reply, holding the guard while it does. Every
    ''' failure returns 0, so a real position of 0 looks the same as a failure. For example, with
    ''' reply "12.5,-3,0,,,R" and Axis 2, the field "-3" gives -3.
    ''' </summary>
    Public Function GetPosition(ByVal Axis As Integer) As Double
        Dim sRet As String
        Dim vRet() As String
        Dim sRetSub As Double
        ' WR_Stp is set before the guard check, so even a refused call ends any Wait_Ready or
        ' Wait_Stop loop already running on its next pass, as if the stop button were pressed.
        WR_Stp = True
        If Not Check_2Acc() Then Return 0
        Try
            ' Axis selects field Axis - 1, so only 1 to 3 are accepted, and the reply must have at
            ' least three fields.
            If Axis < 1 Or Axis > 3 Then Throw New Exception
            sRet = StatusQ_Unit(UnitStr) ' Q:S ステータス取得してCurrentPositionを更新  
            If sRet = "" Then Throw New Exception
            sRet = sRet.TrimEnd()
            vRet = sRet.Split(",")
            If vRet Is Nothing Then Throw New Exception
            If vRet.Length < 3 Then Throw New Exception
            ' The field text, with spaces removed, is converted implicitly to Double; text that is
            ' not a number throws and ends in the Catch that returns 0.
            sRetSub = vRet(Axis - 1).Replace(" ", "")
        Catch ex As Exception
            Return 0
        Finally
            Acc_Flg = False
        End Try
        Return sRetSub
    End Function

    ''' <summary>
    ''' Sends the relative move, then Go. Each must be answered with a reply containing "OK"
    ''' before the code waits for the axes and runs EndProc. Any failure surfaces as a plain
    ''' Exception rather than False, so callers must catch it; the return value is always True.
    ''' </summary>
    Public Function Move(ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        WR_Stp = True
        ' The refusal throws before Try, so the Finally does not clear a flag that another caller
        ' still owns; the other guarded methods refuse before Try for the same reason.
        If Not Check_2Acc() Then Throw New Exception
        Try
            Dim sDevice As String = ""

            'コマンドセットアップ
            sCmd = Cmd_SHOT.MoveRelativity(Axis, Vdata)
            ' First exchange: send the target and require "OK", matched without regard to case
            ' through UCase. Only after that does Go start the motion.
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception

            sCmd = Cmd_SHOT.Go()
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception

            ChangeAxisFlg = False
            If Wait_Ready(Axis) = False Then Throw New Exception
            ' Wait_Ready returns True both when the stage reports ready and when a stop was
            ' requested, so EndProc runs after a stop as well.
            System.Threading.Thread.Sleep(50)
            If EndProc(Axis, SpdFlg) = False Then Throw New Exception
        Catch ex As Exception
            ' Any inner failure, including a Wait_Ready timeout, reaches the caller as a new plain
            ' Exception that carries no inner exception.
            Throw New Exception
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same sequence as Move, but the target comes from Cmd_SHOT.MoveAbsolutely. Failures throw,
    ''' and a completed call returns True.
    ''' </summary>
    Public Function MoveAbs(ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        WR_Stp = True
        If Not Check_2Acc() Then Throw New Exception
        Try
            Dim sDevice As String = ""

            'コマンドセットアップ
            sCmd = Cmd_SHOT.MoveAbsolutely(Axis, Vdata)
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception

            sCmd = Cmd_SHOT.Go()
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception

            ChangeAxisFlg = False
            If Wait_Ready(Axis) = False Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            If EndProc(Axis, SpdFlg) = False Then Throw New Exception
        Catch ex As Exception
            Throw New Exception()
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Waits for ready, sends Cmd_SHOT.ReturnLogicalOrigin, then waits again. It does not call
    ''' EndProc, so the position labels are refreshed only by the wait loop's polling.
    ''' </summary>
    Public Function ResetPosition(ByVal Axis As Integer) As Boolean
        Dim swUD As Short
        Dim swDoing As Boolean
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            Dim sDevice As String = ""
            If Wait_Ready(Axis) = False Then Throw New Exception
            If SGWrite(Cmd_SHOT.ReturnLogicalOrigin(Axis)) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
            ChangeAxisFlg = False
            If Wait_Ready(Axis) = False Then Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Waits for ready and sends Cmd_SHOT.ClearOrigin. After the next ready and a 100 ms pause, it
    ''' calls EndProc so the position and limit labels reflect the new origin.
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByVal Axis As Integer) As Boolean
        Dim swUD As Short
        Dim swDoing As Boolean
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            Dim sDevice As String = ""

            If Wait_Ready(Axis) = False Then Throw New Exception
            If SGWrite(Cmd_SHOT.ClearOrigin(Axis)) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
            ChangeAxisFlg = False
            If Wait_Ready(Axis) = False Then Throw New Exception
            System.Threading.Thread.Sleep(100)
            If EndProc(Axis) = False Then Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends Cmd_SHOT.ReturnOrigin with -1 as its second argument. It waits for ready on both sides
    ''' of the command and finishes with EndProc, returning False on any failure.
    ''' </summary>
    Public Function ReturnOrigin(ByVal Axis As Integer) As Boolean
        Dim swDoing As Boolean
        Dim sRet As String = ""
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try

            If Wait_Ready(Axis) = False Then Throw New Exception
            If SGWrite(Cmd_SHOT.ReturnOrigin(Axis, -1)) = False Then Throw New Exception
            ' This is the only command here with a 10 ms pause between the write and the read of
            ' its reply.
            System.Threading.Thread.Sleep(10)
            Dim swUD As Short = 0
            swDoing = True
            If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sRet), "OK") = 0 Then Throw New Exception
            If Wait_Ready(Axis) = False Then Throw New Exception
            System.Threading.Thread.Sleep(100)

            If EndProc(Axis) = False Then Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Takes no guard, so it can run from a button while a guarded move holds the flag.
    ''' </summary>
    Public Function StopStage(ByVal Axis As Integer) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        Try
            Dim sDevice As String = ""
            ' While a wait loop runs, this returns True after only raising the request; Wait_Ready
            ' then sends StopStage for its own axis.
            If WR_Doing = True Then
                WR_Move_Stp = True
                Return True
            End If

            sCmd = Cmd_SHOT.StopStage(Axis)
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' When deferred, the stop that is actually sent depends on the running loop: Wait_Ready sends
    ''' StopStage for its axis, while Wait_Stop sends StopStageEmergency.
    ''' </summary>
    Public Function StopStageEmergency() As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        Try
            Dim sDevice As String = ""
            If WR_Doing = True Then
                WR_Move_Stp = True
                Return True
            End If
            sCmd = Cmd_SHOT.StopStageEmergency
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Waits for ready, sends Cmd_SHOT.FreeHold with Mode, and waits for ready again before
    ''' releasing the guard.
    ''' </summary>
    Public Function FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        Try
            Dim sDevice As String = ""
            If Wait_Ready(Axis) = False Then Throw New Exception
            sCmd = Cmd_SHOT.FreeHold(Axis, Mode)
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
            If Wait_Ready(Axis) = False Then Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends the jog command, then Go, each answered with "OK", and waits for ready. Like Move, a
    ''' guard refusal or any failure throws instead of returning False.
    ''' </summary>
    Public Function JogDrive(ByVal Axis As Integer, ByVal tDir() As Boolean) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        WR_Stp = True
        If Not Check_2Acc() Then Throw New Exception
        Try
            Dim sDevice As String = ""
            'コマンドセットアップ
            sCmd = Cmd_SHOT.Jog(Axis, tDir)
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
            sCmd = Cmd_SHOT.Go()
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception
            If Wait_Ready(Axis) = False Then Throw New Exception
        Catch ex As Exception
            Throw New Exception
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Does not take the access guard, because EndProc calls it while Move or MoveAbs still
    ''' holds it; Check_2Acc would refuse there.
    ''' </summary>
    Public Function SetSpeed(ByVal Axis As Integer, ByVal Slow() As Integer, ByVal Fast() As Integer, ByVal Rate() As Integer) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        Try
            Dim sDevice As String = ""
            WR_Stp = True
            If Wait_Ready(Axis) = False Then Throw New Exception
            ' The arrays go to the command builder in slow, fast, rate order, along with the
            ' literal "P"; the reply must contain "OK".
            sCmd = Cmd_SHOT.SetSpeed(Axis, Slow, Fast, Rate, "P")
            If SGWrite(sCmd) = False Then Throw New Exception
            swUD = 0
            swDoing = True
            If SGRead(sDevice, swUD, swDoing) = False Then Throw New Exception
            If InStr(1, UCase(sDevice), "OK") = 0 Then Throw New Exception

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns False if the flag is already set; otherwise it sets the flag and returns True. The
    ''' caller that got True must clear the flag. For example, GetAxisStatus called from a handler
    ''' during Move's wait returns "".
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg = True Then Return False '２重アクセスを禁止
        Acc_Flg = True
        Return True
    End Function

    ''' <summary>
    ''' Uses GoTo instead of Try, so both the success return and the Fail label clear Acc_Flg
    ''' themselves.
    ''' </summary>
    Function ResetAlarm(ByVal Axis As Integer) As Boolean
        Dim sCmd As String
        Dim swUD As Short
        Dim swDoing As Boolean
        Dim sRet As String = ""
        WR_Stp = True
        If Not Check_2Acc() Then Return False
        If Wait_Ready(Axis) = True Then
            sCmd = Cmd_SHOT.ResetAlarm(Axis)
            If SGWrite(sCmd) = True Then
                swUD = 0
                swDoing = True
                If SGRead(sRet, swUD, swDoing) = True AndAlso InStr(1, UCase(sRet), "OK") <> 0 Then
                    ' Even after an "OK" reply, a failed follow-up wait makes the whole call
                    ' return False.
                    If Wait_Ready(Axis) = False Then GoTo Fail
                    Acc_Flg = False
                    Return True
                End If
            End If
        End If
Fail:
        Acc_Flg = False
        Return False
    End Function

    ''' <summary>
    ''' Returns the part of the Status3 reply that In4Get_SlaveStatus_Value picks for this object's
    ''' AxisNumber property. It returns "" on refusal, a read failure, or a reply shorter than two
    ''' characters.
    ''' </summary>
    Public Function GetAxisStatus() As String
        Dim ret As String = ""
        Dim sCmd As String = ""
        WR_Stp = True
        If Check_2Acc() = False Then Return ""
        If SGWrite(Cmd_SHOT.Status3) = True Then
            Dim swUD As Short = 0
            Dim swDoing As Boolean = True
            If SGRead(sCmd, swUD, swDoing) = False Then
                ret = ""
                Acc_Flg = False
                Return ret
            End If
            ' The guard is released before parsing, because the parse does no further device
            ' exchange.
            Acc_Flg = False
            If Len(sCmd) >= 2 Then
                sCmd = sCmd.TrimEnd
                ret = In4Get_SlaveStatus_Value(sCmd, AxisNumber)
                Return ret
            End If
        End If
        Acc_Flg = False
        Return ""
    End Function

    ''' <summary>
    ''' Polls StatusQ_Unit until field 5 starts with "R", and updates the position labels on each
    ''' pass. True also comes back when WR_Stp ends the loop, so True does not prove the stage is
    ''' ready. A timeout shows a message and returns False, and Finally always stops Timer2 and
    ''' clears WR_Doing.
    ''' </summary>
    Public Function Wait_Ready(ByVal Axis As Integer) As Boolean
        Dim swUD As Short
        Dim sCmd As String
        Dim sRet As String
        Dim vRet() As String = Nothing
        Dim ii As Short
        Try
            Dim sReady As String
            ' WR_Doing tells StopStage and StopStageEmergency to defer. WR_Stp is cleared so that
            ' only a request raised after this point ends the loop.
            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            sReady = "R"
            Do
                System.Windows.Forms.Application.DoEvents()

                '--- 停止ﾎﾞﾀﾝ   --- 
                If WR_Stp Then Wait_Ready = True : WR_Stp = False : WR_Doing = False : Exit Try

                ' The loop sends the stop itself and then sets WR_Stp, so the next pass leaves
                ' through the branch above with True.
                If WR_Move_Stp Then
                    Wait_Ready = True : WR_Move_Stp = False : WR_Doing = False
                    sCmd = Cmd_SHOT.StopStage(Axis)
                    If SGWrite(sCmd) = False Then Throw New Exception
                    sRet = ""
                    swUD = 0
                    Dim swDoing As Boolean = True
                    If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
                    If InStr(1, UCase(sRet), "OK") = 0 Then Throw New Exception
                    WR_Stp = True
                End If

                ' An empty reply skips this pass's parsing, and the loop simply polls again.
                sRet = StatusQ_Unit(UnitStr) ' Q:S ステータス取得してCurrentPositionを更新  
                If sRet <> "" Then
                    sRet = sRet.TrimEnd()
                    vRet = sRet.Split(",")
                    For ii = 0 To 2
                        ' Val reads the leading number and gives 0 for text it cannot parse.
                        ' With field "2500" and Coeff 0.5 (2 units a pulse), the label shows "5000".
                        CurPos(ii).Text = (Val(vRet(ii)) / Coeff).ToString
                        CurPos(ii).Refresh()
                    Next
                    System.Windows.Forms.Application.DoEvents()
                    ' StatusQ_Unit puts Set_RB's letter in field 5. For example, the reply
                    ' "1,2,3,,,R" splits into six fields with index 5 = "R", which counts as
                    ' ready.
                    If Mid(vRet(5), 1, 1).ToUpper = sReady Then
                        Return True
                    End If
                End If
            Loop While (Comm_Timeout = 0 OrElse Timer2Count < CmdTimOut)
            If Language Then
                MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' The throw routes the timeout into the Catch, which returns False.
            Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Polls positions and then reads status through Cmd_HIT._Status3 to check fields 3 to 5 for
    ''' alarms. A nonempty status reply with no alarm returns True at once; the loop repeats only
    ''' while that reply comes back empty. An alarm shows a message listing the set bits and returns
    ''' False.
    ''' </summary>
    Public Function Wait_Stop() As Boolean
        Dim ret As String
        Dim swError As Integer
        Dim ii As Short
        Dim sCmd As String
        Dim sRet As String
        Dim vRet() As String = Nothing
        Dim Rtn As Boolean = False
        Try
            ' A stop timeout of 0 turns the whole check off and reports success without any device
            ' exchange.
            If StpTimOut = 0 Then Return True

            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            Do
                System.Windows.Forms.Application.DoEvents()

                '--- 停止ﾎﾞﾀﾝ   --- 
                If WR_Stp Then Wait_Stop = True : WR_Stp = False : WR_Doing = False : Exit Try

                Dim swUD As Short
                Dim swDoing As Boolean
                If WR_Move_Stp Then
                    Wait_Stop = True : WR_Move_Stp = False : WR_Doing = False
                    ' Unlike Wait_Ready, the deferred stop sent here is the emergency stop, which
                    ' needs no axis.
                    sCmd = Cmd_SHOT.StopStageEmergency
                    If SGWrite(sCmd) = False Then Throw New Exception
                    sRet = ""
                    swUD = 0
                    swDoing = True
                    If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
                    If InStr(1, UCase(sRet), "OK") = 0 Then Throw New Exception
                    WR_Stp = True
                End If

                sRet = StatusQ_Unit(UnitStr) ' Q:S ステータス取得してCurrentPositionを更新
                If sRet <> "" Then
                    sRet = sRet.TrimEnd()
                    vRet = sRet.Split(",")
                    For ii = 0 To 2
                        CurPos(ii).Text = (Val(vRet(ii)) / Coeff).ToString
                        CurPos(ii).Refresh()
                    Next
                    System.Windows.Forms.Application.DoEvents()
                End If

                ' The receive buffer is cleared before the status command, so that leftover text
                ' is not read as its reply.
                RSBuf_Clear()
                sCmd = Cmd_HIT._Status3
                If SGWrite(sCmd) = False Then Throw New Exception
                sRet = ""
                swUD = 0
                swDoing = True
                If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
                If sRet <> "" Then
                    sRet = sRet.TrimEnd
                    vRet = sRet.Split(",")
                    For ii = 3 To 5
                        ' Each field is read as hexadecimal, so non-hex text throws and returns
                        ' False. For example, fields "0", "1", "84" give 0, 1 and 132; 132 = 128 +
                        ' 4, which lists Scale and Limit.
                        swError = CInt("&H" & vRet(ii))
                        ' A code of 0 or 1 counts as no alarm; any other value sets Rtn, and the
                        ' first alarm ends the scan, so its code is the one listed.
                        If swError = 0 Then
                            Rtn = False
                        ElseIf swError = 1 Then
                            Rtn = False
                        Else
                            Rtn = True
                            Exit For
                        End If
                    Next

                    If Rtn = True Then
                        ret = "Error : "
                        If (swError And 2) = 2 Then
                            ret += "Command(0x02) " & vbCrLf
                        End If
                        If (swError And 4) = 4 Then
                            ret += "Scale(0x04) " & vbCrLf
                        End If
                        If (swError And 8) = 8 Then
                            ret += "Disconnection(0x08) " & vbCrLf
                        End If
                        If (swError And 16) = 16 Then
                            ret += "Over flow(0x10) " & vbCrLf
                        End If
                        If (swError And 32) = 32 Then
                            ret += "Emergency stop(0x20) " & vbCrLf
                        End If
                        If (swError And 64) = 64 Then
                            ret += "Hunting(0x40) " & vbCrLf
                        End If
                        If (swError And 128) = 128 Then
                            ret += "Limit(0x80) " & vbCrLf
                        End If
                        If (swError And 256) = 256 Then
                            ret += "Counter over flow(0x100) " & vbCrLf
                        End If
                        If (swError And 512) = 512 Then
                            ret += "Autoconfig(0x200) " & vbCrLf
                        End If
                        If (swError And 1024) = 1024 Then
                            ret += "24V Warning-IO(0x400) " & vbCrLf
                        End If
                        If (swError And 2048) = 2048 Then
                            ret += "24V Warning-Terminal(0x800) " & vbCrLf
                        End If
                        If (swError And 4096) = 4096 Then
                            ret += "System(0x1000) " & vbCrLf
                        End If
                        If (swError And 8192) = 8192 Then
                            ret += "Motor driver over heat(0x2000) " & vbCrLf
                        End If
                        If (swError And 16384) = 16384 Then
                            ret += "Inposition-Ready(0x4000) " & vbCrLf
                        End If
                        If (swError And 32768) = 32768 Then
                            ret += "Inposition-Busy(0x8000) " & vbCrLf
                        End If
                        If (swError And 65536) = 65536 Then
                            ret += "Return logical origin(0x10000) " & vbCrLf
                        End If
                        If (swError And 131072) = 131072 Then
                            ret += "Return origin(0x20000) " & vbCrLf
                        End If
                        If (swError And 262144) = 262144 Then
                            ret += "CW limit(0x40000) " & vbCrLf
                        End If
                        If (swError And 524288) = 524288 Then
                            ret += "CCW limit(0x80000) " & vbCrLf
                        End If
                        If (swError And 1048576) = 1048576 Then
                            ret += "CW soft-limit(0x100000) " & vbCrLf
                        End If
                        If (swError And 2097152) = 2097152 Then
                            ret += "CCW soft-limit(0x200000) " & vbCrLf
                        End If
                        If (swError And 4194304) = 4194304 Then
                            ret += "Near censor(0x400000) " & vbCrLf
                        End If
                        If (swError And 8388608) = 8388608 Then
                            ret += "ORG censor(0x800000) " & vbCrLf
                        End If

                        If Language Then
                            MsgBox("アラーム発生しました。" & vbCrLf & ret, MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("Alarm occured." & vbCrLf & ret, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If


                        ' After the alarm message, the throw turns the result into False.
                        Throw New Exception
                    Else
                        Return True
                    End If
                End If
            Loop While Timer2Count < StpTimOut

            If Language Then
                MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            Timer2.Enabled = False
            WR_Doing = False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Refreshes the position labels from StatusQ_Unit, re-sends the CurrentSpeed settings when
    ''' SpdFlg is True, and fills the three Limit labels from GetLimit. Any failure returns False.
    ''' It takes no guard, because Move, MoveAbs, ReturnLogicalOrigin and ReturnOrigin call it while
    ''' holding one.
    ''' </summary>
    Public Function EndProc(ByVal axis As Integer, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim sRet As String
        Dim vRet() As String
        Dim ii As Integer
        Dim sslow(2) As Integer, sfast(2) As Integer, srate(2) As Integer
        Try
            sRet = StatusQ_Unit(UnitStr) ' Q:S ステータス取得してCurrentPositionを更新
            If sRet <> "" Then
                sRet = sRet.TrimEnd
                vRet = sRet.Split(",")
                For ii = 0 To 2
                    CurPos(ii).Text = (Val(vRet(ii)) / Coeff).ToString
                    CurPos(ii).Refresh()
                Next
            End If

            ' Columns 0, 1 and 2 of CurrentSpeed become the slow, fast and rate arrays for the
            ' three indexes. SetSpeed then waits for ready before sending them.
            If SpdFlg = True Then
                For ii = 0 To 2
                    sslow(ii) = CurrentSpeed(ii, 0)
                    sfast(ii) = CurrentSpeed(ii, 1)
                    srate(ii) = CurrentSpeed(ii, 2)
                Next

                If SetSpeed(axis, sslow, sfast, srate) = False Then Throw New Exception
            End If

            ' m_Limit starts with three empty slots and its setter ignores Nothing, so this
            ' test always passes. All three labels must be assigned, or the Text writes throw
            ' and EndProc returns False.
            If Not Limit Is Nothing Then
                sRet = GetLimit()
                If sRet = "" Then Throw New Exception
                vRet = sRet.TrimEnd.Split(",")
                ' Each of GetLimit's three codes goes through LimitValue_SHOT before it is shown.
                sRet = LimitValue_SHOT(vRet(0))
                Limit(0).Text = "Status：" & sRet
                sRet = LimitValue_SHOT(vRet(1))
                Limit(1).Text = "Status：" & sRet
                sRet = LimitValue_SHOT(vRet(2))
                Limit(2).Text = "Status：" & sRet
            End If
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Takes no access guard because EndProc calls it inside a held one.
    ''' </summary>
    Public Function GetLimit() As String
        Dim sRet As String
        Dim vRet() As String
        Dim tmp As String
        Dim outV(2) As String
        Try

            sRet = "SRQ:"
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            If SGWrite(sRet) = False Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            sRet = ""
            Dim swUD As Short = 0
            Dim swDoing As Boolean = True
            If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception

            sRet = sRet.TrimEnd()
            vRet = sRet.Split(",")
            vRet(1) = vRet(1).ToUpper


            ' "1", "2" and "3" each mark one slot "LS". "C" marks slots 0 and 1, "D" slots 0 and
            ' 2, and "E" slots 1 and 2. "K" puts "K" in all three, and any other value leaves "E"
            ' in each unmarked slot. For example, "D" gives "LS,E,LS".
            If vRet(1) = "1" OrElse vRet(1) = "C" OrElse vRet(1) = "D" Then
                outV(0) = "LS"
            ElseIf vRet(1) = "K" Then
                outV(0) = "K"
            Else
                outV(0) = "E"
            End If
            If vRet(1) = "2" OrElse vRet(1) = "C" OrElse vRet(1) = "E" Then
                outV(1) = "LS"
            ElseIf vRet(1) = "K" Then
                outV(1) = "K"
            Else
                outV(1) = "E"
            End If

            If vRet(1) = "3" OrElse vRet(1) = "D" OrElse vRet(1) = "E" Then
                outV(2) = "LS"
            ElseIf vRet(1) = "K" Then
                outV(2) = "K"
            Else
                outV(2) = "E"
            End If
            tmp = outV(0) & "," & outV(1) & "," & outV(2)
        Catch ex As Exception
            Return ""
        End Try

        Return tmp
    End Function

    ''' <summary>
    ''' Axis indexes the ch array, so 0 to 7 are valid; for example, Axis 2 sends "?:C2". An index
    ''' outside that range throws inside Try and returns "". A successful call returns the trimmed
    ''' reply unchanged.
    ''' </summary>
    Public Function GetFreeHold(ByVal Axis As Integer) As String
        Dim ch As String() = {"W", "1", "2", "3", "A", "B", "C", "D"}
        Dim sRet As String
        Dim tmp As String
        If Check_2Acc() = False Then Return ""
        Try
            sRet = "?:C" & ch(Axis)
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            If SGWrite(sRet) = False Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            sRet = ""
            Dim swUD As Short = 0
            Dim swDoing As Boolean = True
            If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            sRet = sRet.TrimEnd()
            tmp = sRet
        Catch ex As Exception
            Return ""
        Finally
            Acc_Flg = False
        End Try
        Return tmp
    End Function

    ''' <summary>
    ''' Returns the first character of the reply to Cmd_SHOT.InsideInformation("AXIS", ...) as an
    ''' integer; for example, a reply beginning "3" gives 3. A refusal, an empty reply or a first
    ''' character that is not a digit gives -1.
    ''' </summary>
    Public Function GetAxisCnt() As Integer
        Dim sRet As String
        Dim tmp As Integer
        If Check_2Acc() = False Then Return -1
        Try
            sRet = Cmd_SHOT.InsideInformation("AXIS", "", "", "")
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            If Not SGWrite(sRet) Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            sRet = ""
            Dim swUD As Short = 0
            Dim swDoing As Boolean = True
            If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            sRet = sRet.TrimEnd
            tmp = CInt(Mid(sRet, 1, 1))
        Catch ex As Exception
            Return -1
        Finally
            Acc_Flg = False
        End Try
        Return tmp
    End Function

    ''' <summary>
    ''' Writes each comma-separated field of the reply into tSpeed in place, starting at index 0.
    ''' tSpeed needs at least three slots and at least as many as the reply has fields; otherwise
    ''' the call returns False, possibly after filling earlier slots.
    ''' </summary>
    Public Function GetSpeed(ByVal tSpeed() As String) As Boolean
        Dim sRet As String
        Dim vRet() As String
        Dim ii As Integer
        If Check_2Acc() = False Then Return False
        Try
            If tSpeed Is Nothing OrElse tSpeed.Length < 3 Then Throw New Exception
            sRet = Cmd_SHOT.InsideInformation("D", "", "", "")
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            If SGWrite(sRet) = False Then Throw New Exception
            System.Threading.Thread.Sleep(50)
            sRet = ""
            Dim swUD As Short = 0
            Dim swDoing As Boolean = True
            If SGRead(sRet, swUD, swDoing) = False Then Throw New Exception
            If sRet Is Nothing OrElse sRet = "" Then Throw New Exception
            sRet = sRet.TrimEnd()
            vRet = sRet.Split(",")
            For ii = 0 To vRet.Length - 1
                If vRet(ii) IsNot Nothing Then tSpeed(ii) = vRet(ii)
            Next
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Case-sensitive, and it checks the whole string for any of the twelve letters, while callers
    ''' strip only the first character. For example, "U12.5" gives True and becomes "12.5".
    ''' </summary>
    Public Function IsUnitChar(ByVal ch As String) As Boolean
        Dim tRtn As Boolean = False

        If ch.Contains("P") OrElse ch.Contains("N") OrElse ch.Contains("U") OrElse ch.Contains("M") OrElse _
            ch.Contains("D") OrElse ch.Contains("I") OrElse ch.Contains("J") OrElse ch.Contains("K") OrElse _
            ch.Contains("G") OrElse ch.Contains("R") OrElse ch.Contains("T") OrElse ch.Contains("V") Then tRtn = True

        Return tRtn
    End Function

    ''' <summary>
    ''' Builds "p0,p1,p2,,,X", where X is Set_RB's letter from fields 6 to 8. Any failure, including
    ''' a reply with fewer than nine fields, returns "".
    ''' </summary>
    Public Function StatusQ_Unit(ByRef Q_Unit() As String) As String
        Dim st1(2) As String
        Dim st2(2) As String
        Dim out(2) As String
        Dim stRet As String
        Dim vRet() As String = Nothing
        Dim Cmd As String = ""
        Dim st3(2) As String
        Dim MAX As Integer
        Dim ii As Integer

        Try
            If Q_Unit.Length < 3 Then Throw New Exception
            ' If all three units are equal, one query serves every axis (MAX = 0). Otherwise one
            ' query per unit is sent (MAX = 2), and field ii of the ii-th reply gives axis ii.
            If Q_Unit(0) = Q_Unit(1) AndAlso Q_Unit(1) = Q_Unit(2) Then
                MAX = 0
            Else
                MAX = 2
            End If

            For ii = 0 To 2
                st2(ii) = Q_Unit(ii)
            Next

            For ii = 0 To MAX
                System.Windows.Forms.Application.DoEvents()
                ' A missing or empty unit sends the bare "Q:S" query.
                If (st2(ii) Is Nothing OrElse st2(ii) = "") Then
                    Cmd = "Q:S"
                Else
                    Cmd = "Q:S" & st2(ii)
                End If

                If SGWrite(Cmd) = False Then Throw New Exception
                ' The 20 ms pause separates each write from its read, and the 10 ms pause
                ' separates consecutive queries.
                System.Threading.Thread.Sleep(20)
                st1(ii) = ""
                If SGRead(st1(ii), 0, True) = False Then Throw New Exception

                vRet = st1(ii).Split(",")

                ' In the single-query case, field parsing is left to the block after the loop.
                If MAX = 0 Then Exit For
                If IsUnitChar(vRet(ii)) Then
                    If vRet(ii) <> "" Then
                        out(ii) = vRet(ii).Substring(1)
                    End If
                Else
                    out(ii) = vRet(ii)
                End If
                System.Threading.Thread.Sleep(10)
            Next
            ' The R/B letters come from fields 6 to 8 of the last reply read.
            st3(0) = vRet(6).Trim
            st3(1) = vRet(7).Trim
            st3(2) = vRet(8).Trim

            Dim masp As String = Set_RB(st3)

            ' For example, with units all "U" and a reply of "U100,U200,U300,a,b,c,R,R,B", the
            ' result is "100,200,300,,,B".
            If MAX = 0 Then
                For ii = 0 To 2
                    If vRet(ii) Is Nothing OrElse vRet(ii) = "" Then
                        out(ii) = ""
                    ElseIf IsUnitChar(vRet(ii)) Then
                        out(ii) = vRet(ii).Substring(1)
                    Else
                        out(ii) = vRet(ii)
                    End If
                Next
                stRet = out(0) & "," & out(1) & "," & out(2) & ",,," & masp
            Else
                stRet = out(0) & "," & out(1) & "," & out(2) & ",,," & masp
            End If

        Catch ex As Exception
            Return ""
        End Try
        Return stRet
    End Function

    ''' <summary>
    ''' Returns "B" if any of the three entries is exactly "B"; otherwise it returns "R", which
    ''' Wait_Ready treats as ready. For example, {"R","B","R"} gives "B". Fewer than three entries
    ''' return "".
    ''' </summary>
    Private Function Set_RB(ByVal st() As String) As String
        Dim retStr As String
        Try
            If st.Length < 3 Then Throw New Exception
            If st(0) = "B" OrElse st(1) = "B" OrElse st(2) = "B" Then
                retStr = "B"
            Else
                retStr = "R"
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return retStr
    End Function
End Class
