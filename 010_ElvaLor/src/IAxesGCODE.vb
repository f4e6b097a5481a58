' Drives a three-axis stage over a text command link. Each operation sends commands built by
' Cmd_GCODE with SGWrite, reads the reply with SGRead and expects it to begin with OK, then polls
' the device in Wait_Ready_GCODE until its motion fields show no busy axis. Check_2Acc sets
' Acc_Flg so that a second guarded operation cannot start while one is running, including one
' entered through the wait loop's DoEvents. Each guarded caller clears Acc_Flg in its exit paths.
' Other calls end or redirect a running wait through WR_Stp, WR_Move_Stp, WR_Doing and
' ChangeAxisFlg. StatusQ_Unit parses the Q: status reply into nine comma fields: three positions,
' then fields 3 to 5 shown in the Limit labels and fields 6 to 8 tested for motion.
Option Strict Off
Option Explicit On

Class IAxesGCODE

#Region "Constants definitions for default property values"
    ''' <summary>
    ''' Defaults copied into the backing fields by Class_Initialize_Renamed when an instance is
    ''' built.
    ''' </summary>
    Const m_def_AxisNumber As Short = 1
    Const m_def_CurrentPosition As Short = 0
    Const m_def_Name As String = "Axes:"
    Const m_def_Unit As String = "mm"
#End Region

    ''' <summary>
    ''' Per-axis arrays indexed 0 to 2; the public properties below hand out and replace these same
    ''' array objects.
    ''' </summary>
    Private m_Dev(2) As Boolean
    Private m_Dist(2) As Integer
    Private m_Dir(2) As Boolean
    Private m_Speed(2, 2) As Integer
    Private m_Hold(2) As Boolean
    ''' <summary>
    ''' These hold Nothing until a caller assigns labels; Wait_Ready_GCODE and EndProc write into
    ''' CurPos(0 to 2), and EndProc writes into Limit(0 to 2).
    ''' </summary>
    Private m_CurPos(2) As Label
    Private m_Limit(2) As Label

    Private m_AxisNumber As Short
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_Unit As String

    Public Property [Dev]() As Boolean()
        Get
            Return Me.m_Dev
        End Get
        Set(ByVal value() As Boolean)
            ' A Nothing value is ignored, so the field keeps its current array. Any other array is
            ' stored by reference, so later edits by the caller are seen here.
            If value IsNot Nothing Then
                Me.m_Dev = value
            End If
        End Set
    End Property
    Public Property [Dist]() As Integer()
        Get
            Return Me.m_Dist
        End Get
        Set(ByVal value() As Integer)
            If value IsNot Nothing Then
                Me.m_Dist = value
            End If
        End Set
    End Property
    Public Property [Dir]() As Boolean()
        Get
            Return Me.m_Dir
        End Get
        Set(ByVal value() As Boolean)
            If value IsNot Nothing Then
                Me.m_Dir = value
            End If
        End Set
    End Property
    Public Property [Speed]() As Integer(,)
        Get
            Return Me.m_Speed
        End Get
        Set(ByVal value(,) As Integer)
            If value IsNot Nothing Then
                Me.m_Speed = value
            End If
        End Set
    End Property
    Public Property [Hold]() As Boolean()
        Get
            Return Me.m_Hold
        End Get
        Set(ByVal value() As Boolean)
            If value IsNot Nothing Then
                Me.m_Hold = value
            End If
        End Set
    End Property

    Public Property [CurPos]() As Label()
        Get
            Return Me.m_CurPos
        End Get
        Set(ByVal value() As Label)
            If value IsNot Nothing Then
                Me.m_CurPos = value
            End If
        End Set
    End Property

    Public Property [Limit]() As Label()
        Get
            Return Me.m_Limit
        End Get
        Set(ByVal value() As Label)
            If value IsNot Nothing Then
                Me.m_Limit = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Called from New; the 1000 ms interval makes each Timer2 tick one second, the unit that
    ''' Timer2Count is compared in against CmdTimOut.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        ' Starts with no guarded operation running, so the first Check_2Acc call succeeds.
        Acc_Flg = False

        Timer2.Interval = 1000

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Field initializers run right after MyBase.New, so Timer2 already exists when
    ''' Class_Initialize_Renamed sets its interval. Tick events arrive only while window messages
    ''' are pumped, which Wait_Ready_GCODE does with DoEvents.
    ''' </summary>
    Private WithEvents Timer2 As Timer = New Timer
    Private Acc_Flg As Boolean
    ''' <summary>
    ''' Set by StopStage or StopStageEmergency when they are called during a wait; the wait loop
    ''' then sends the stop commands itself and clears this flag.
    ''' </summary>
    Public WR_Move_Stp As Boolean

    Public Property [AxisNumber]() As Short
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal value As Short)
            ' Values whose magnitude exceeds 8 become 8 whatever their sign, so 12 and -10 both
            ' store 8. Values from -8 to 8, including 0, are stored unchanged.
            If Math.Abs(value) > 8 Then
                m_AxisNumber = 8
                Exit Property
            End If
            m_AxisNumber = value
        End Set
    End Property

    Private Timer2Count As Integer
    Public ReadOnly Property [CurrentPosition]() As Double
        Get
            ' Asks AxisCpos on every read rather than returning a stored value; the result is also
            ' cached in m_CurrentPosition.
            m_CurrentPosition = AxisCpos(AxisNumber)
            CurrentPosition = m_CurrentPosition
        End Get
    End Property

    Public Property [Name]() As String
        Get
            Name = m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property [Unit]() As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal value As String)
            m_Unit = value
        End Set
    End Property

    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        ' Counts elapsed seconds for the timeout in Wait_Ready_GCODE, which resets this count and
        ' enables the timer.
        Timer2Count += 1
    End Sub

    Public Function [GetPosition](ByVal Axis As Integer) As Double
        Dim RdStr As String
        Dim StatArr() As String
        Dim RVal As Double
        ' Setting WR_Stp ends any wait loop already running, such as one this call interrupted
        ' through DoEvents. Wait_Ready_GCODE clears the flag on entry, so it does not end this
        ' call's own waits.
        WR_Stp = True
        ' When another operation holds the guard, this returns 0 without touching Acc_Flg, so the
        ' holder keeps it.
        If Check_2Acc() = False Then
            Return 0
        End If
        Try

            If Axis < 1 OrElse Axis > 3 Then
                Throw New Exception
            End If
            ' StatusQ_Unit sends its own query and strips unit letters; an empty result means the
            ' query or the parse failed.
            RdStr = StatusQ_Unit(UnitStr)
            If RdStr = "" Then
                Throw New Exception
            End If

            StatArr = RdStr.TrimEnd().Split(",")


            If StatArr Is Nothing OrElse StatArr.Length < 9 Then
                Throw New Exception
            End If

            ' Axis 1 to 3 maps to field 0 to 2, so "1.5,2.25,0,..." with Axis 2 gives 2.25. Every
            ' failure, including a bad axis, returns 0, the same value as a real zero position.
            RVal = CDbl(StatArr(Axis - 1).Replace(" ", ""))

        Catch ex As Exception
            GetPosition = 0
            Exit Function
        Finally
            ' Runs on every exit from the Try, including the early Exit Function, and releases the
            ' guard taken by Check_2Acc.
            Acc_Flg = False
        End Try
        GetPosition = RVal
    End Function
    Public Function [Move](ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim WStr As String
        Dim RdStr As String

        WR_Stp = True
        ' Here a busy guard raises an exception instead of returning a value, so callers must
        ' catch it.
        If Check_2Acc() = False Then
            Throw New Exception
        End If
        Try
            RdStr = ""
            ' The builder may return several commands separated by semicolons. Each one is sent,
            ' acknowledged and waited on before the next, and empty segments are skipped.
            Dim CMDArr() As String = Cmd_GCODE._MoveRelativity(Axis, Vdata).Split(";")
            For j As Integer = 0 To CMDArr.Length - 1
                If CMDArr(j).Length = 0 Then Continue For

                If SGWrite(CMDArr(j)) = False Then Throw New Exception
                RdStr = ""
                If SGRead(RdStr, 0, False) = False Then Throw New Exception
                ' A reply is accepted only if its first two characters are OK in any letter case.
                If Mid(RdStr, 1, 2).ToUpper <> "OK" Then
                    Throw New Exception
                End If
                ' Cleared before waiting, so only a change signalled during this wait ends it
                ' early.
                ChangeAxisFlg = False
                If Wait_Ready_GCODE() = False Then Throw New Exception
            Next j
            ' Short pause before EndProc reads the final position and limits.
            Threading.Thread.Sleep(100)

            ' EndProc refreshes the position and limit labels and, when SpdFlg is True, restores
            ' the stored speeds.
            If EndProc(SpdFlg) = False Then Throw New Exception

        Catch ex As Exception
            ' Every failure, including a failed EndProc, surfaces as a new plain Exception without
            ' the original message; Finally still releases Acc_Flg.
            Throw New Exception
        Finally
            Acc_Flg = False
        End Try

        Return True
    End Function
    Public Function [MoveAbs](ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim WStr As String
        Dim RdStr As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Throw New Exception
        End If
        Try
            RdStr = ""

            ' Same sequence as Move, with the commands built by _MoveAbsolutely instead.
            Dim CMDArr() As String = Cmd_GCODE._MoveAbsolutely(Axis, Vdata).Split(";")
            For j As Integer = 0 To CMDArr.Length - 1
                If CMDArr(j).Length = 0 Then Continue For

                If SGWrite(CMDArr(j)) = False Then Throw New Exception
                RdStr = ""
                If SGRead(RdStr, 0, False) = False Then Throw New Exception
                If Mid(RdStr, 1, 2).ToUpper <> "OK" Then
                    Throw New Exception
                End If
                ChangeAxisFlg = False
                If Wait_Ready_GCODE() = False Then Throw New Exception
            Next j
            Threading.Thread.Sleep(100)
            If EndProc(SpdFlg) = False Then Throw New Exception
        Catch ex As Exception
            Throw New Exception
        Finally
            Acc_Flg = False
        End Try

        Return True
    End Function

    Public Function [ResetPosition](ByVal Axis As Integer) As Boolean
        Dim WStr As String
        Dim RdStr As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            RdStr = ""

            ' The stage must report idle before the first command is sent; a timeout returns
            ' False.
            If Wait_Ready_GCODE() = False Then Throw New Exception

            ' No EndProc follows this loop, so the labels are not refreshed by a reset.
            Dim CMDArr() As String = Cmd_GCODE._ResetLogicalOrigin(Axis).Split(";")

            For j As Integer = 0 To CMDArr.Length - 1

                If SGWrite(CMDArr(j)) = False Then Throw New Exception

                RdStr = ""
                If SGRead(RdStr, 0, False) = False Then Throw New Exception
                If Mid(RdStr, 1, 2).ToUpper <> "OK" Then
                    Throw New Exception
                End If
                ChangeAxisFlg = False
                If Wait_Ready_GCODE() = False Then Throw New Exception

            Next j

        Catch ex As Exception
            ' Failures here return False rather than throwing, unlike Move and MoveAbs.
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function
    Public Function [ReturnLogicalOrigin](ByVal Axis As Integer) As Boolean
        Dim WStr As String
        Dim RdStr As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            RdStr = ""

            If Wait_Ready_GCODE() = False Then Throw New Exception
            Dim CMDArr() As String = Cmd_GCODE._ReturnLogicalOrigin(Axis).Split(";")

            For j As Integer = 0 To CMDArr.Length - 1

                If SGWrite(CMDArr(j)) = False Then Throw New Exception

                RdStr = ""
                If SGRead(RdStr, 0, False) = False Then Throw New Exception
                If Mid(RdStr, 1, 2).ToUpper <> "OK" Then
                    Throw New Exception
                End If
                ChangeAxisFlg = False
                If Wait_Ready_GCODE() = False Then Throw New Exception

            Next j
            Threading.Thread.Sleep(100)
            ' EndProc runs with SpdFlg False, so only positions and limits are refreshed.
            If EndProc() = False Then Throw New Exception

        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try

        Return True
    End Function
    Public Function [ReturnOrigin](ByVal Axis As Integer) As Boolean
        Dim WStr As String
        Dim RdStr As String = ""

        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try

            Dim WStr1 As String = Cmd_GCODE._ReturnOrigin(Axis, -1)
            ' Only one command is sent, so there is no semicolon split; the 50 ms pause comes
            ' before the acknowledgment is read.
            If SGWrite(WStr1) = False Then Throw New Exception
            Threading.Thread.Sleep(50)
            RdStr = ""
            If SGRead(RdStr, 0, False) = False Then Throw New Exception
            If Mid(RdStr, 1, 2).ToUpper <> "OK" Then
                Throw New Exception
            End If
            ChangeAxisFlg = False
            If Wait_Ready_GCODE() = False Then Throw New Exception

            Threading.Thread.Sleep(100)
            If EndProc() = False Then Throw New Exception

        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Takes no Acc_Flg guard, so it can run while a move holds the guard, for example from a
    ''' handler reached through the wait loop's DoEvents.
    ''' </summary>
    Public Function [StopStage](ByVal Axis As Integer) As Boolean
        Dim i As Short
        Dim WStr As String
        Dim RdStr As String

        Try
            RdStr = ""
            ' When a wait loop is running, the stop is handed to it through WR_Move_Stp and True
            ' is returned at once, before any stop command is sent.
            If WR_Doing = True Then
                WR_Move_Stp = True
                Return True
            End If
            ' The 1-based Axis is converted to the index form that _StopStage takes, the same form
            ' the wait loop passes from Axis_Flg.
            Dim CMDArr() As String = Cmd_GCODE._StopStage(Axis - 1).Split(";")

            For j As Integer = 0 To CMDArr.Length - 1
                If SGWrite(CMDArr(j)) = False Then Throw New Exception
                Threading.Thread.Sleep(50)
                RdStr = ""
                If SGRead(RdStr, 0, False) = False Then Throw New Exception
                If Mid(RdStr, 1, 2).ToUpper <> "OK" Then
                    Throw New Exception
                End If
            Next j

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
    Public Function [StopStageEmergency]() As Boolean
        Dim i As Short
        Dim WStr As String
        Dim RdStr As String

        Try
            RdStr = ""
            If WR_Doing = True Then
                WR_Move_Stp = True
                Return True
            End If

            WStr = Cmd_GCODE._StopStageEmergency()

            If SGWrite(WStr) = False Then Throw New Exception
            If SGRead(RdStr, 0, True) = False Then Throw New Exception
            ' The reply is accepted if OK appears anywhere in it, not only at the start as with
            ' the other commands.
            If InStr(1, UCase(RdStr), "OK") = 0 Then
                Throw New Exception
            End If

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Only stores the values in Cmd_GCODE.Speed; nothing is sent to the device. Speed and
    ''' Accelarate need at least three elements, or the index error is caught and False is returned.
    ''' </summary>
    Public Function [SetSpeed](ByVal Axis As Integer, ByVal Speed() As Double, ByVal Accelarate() As Double) As Boolean
        Dim i As Integer
        Dim Vspd(2, 2) As Double
        Try
            WR_Stp = True
            ' Waits for idle first; a timeout returns False and leaves Cmd_GCODE.Speed unchanged.
            If Wait_Ready_GCODE() = False Then Throw New Exception

            ' Row i is axis i: column 0 takes the speed, column 1 the acceleration, and column 2
            ' stays 0.
            For i = 0 To 2
                Vspd(i, 0) = Speed(i)
                Vspd(i, 1) = Accelarate(i)
            Next i

            Cmd_GCODE.Speed = Vspd

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Test-and-set guard: the first caller gets True and owns Acc_Flg until it clears it, and any
    ''' later caller gets False until then.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg = True Then
            Return False
        Else
            Acc_Flg = True
        End If
        Return True
    End Function
    Public Function GetAxisStatus() As String
        Dim RdStr As String = ""
        Dim StatArr() As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Return ""
        End If

        ' The guard is released before throwing, so a timeout does not leave later calls blocked.
        If Wait_Ready_GCODE() = False Then Acc_Flg = False : Throw New Exception
        If SGWrite(Cmd_GCODE.Status3) = True Then
            If SGRead(RdStr, 0, True) = False Then
                Acc_Flg = False
                Return ""
            End If
            ' The guard is released once the reply is read, before the reply is parsed.
            Acc_Flg = False

            ' The reply must have at least nine comma fields; fields 6 to 8 and AxisNumber go to
            ' In8Get_SlaveStatus_Value.
            If Len(RdStr) >= 2 Then
                RdStr = RdStr.TrimEnd()
                StatArr = RdStr.Split(",")
                Return In8Get_SlaveStatus_Value(StatArr(6) & "," & StatArr(7) & "," & StatArr(8), AxisNumber)
            End If
        End If
        Acc_Flg = False
        Return ""
    End Function

    Public Function GetAxisReadyBusy() As String
        Dim RdStr As String = ""
        Dim StatArr() As String

        ' Neither guarded by Acc_Flg nor waiting for idle; it sends Status2 directly.
        If SGWrite(Cmd_GCODE.Status2) = True Then
            If SGRead(RdStr, 0, True) = False Then
                Return ""
            End If

            RdStr = RdStr.TrimEnd()
            StatArr = RdStr.Split(",")

            ' Only a reply of exactly nine fields is used, and its fields 3 to 5 are passed on
            ' with a trailing comma; any other reply gives "".
            If StatArr.Length = 9 Then
                Return In8Get_GCODEStage_ReadyBusy(StatArr(3) & "," & StatArr(4) & "," & StatArr(5) & ",", AxisNumber)
            End If

        End If

        Return ""
    End Function

    Public Function [Wait_Ready_GCODE]() As Boolean
        Dim RdStr As String
        Dim i As Short
        Dim Stat() As String = Nothing
        Dim FlgChk As String
        ' Captured at entry, so a stop requested during the wait targets the axis index that
        ' Axis_Flg held when the wait started.
        Dim AxisFlgCnt As Integer = Axis_Flg
        Dim StpFlg As String

        Try
            ' WR_Doing tells StopStage and StopStageEmergency to hand their stop to this loop;
            ' WR_Stp is cleared so only a later setter ends the wait.
            WR_Doing = True
            WR_Stp = False

            Timer2Count = 0
            Timer2.Enabled = True
            StpFlg = "0"
            Do
                ' Pumping messages lets Timer2 ticks and reentrant calls change the flags tested
                ' next.
                System.Windows.Forms.Application.DoEvents()
                ' A change of axis or a new operation ends the wait with True without checking
                ' that motion has finished.
                If ChangeAxisFlg = True Then Wait_Ready_GCODE = True : WR_Stp = False : WR_Doing = False : Exit Function
                If WR_Stp = True Then Wait_Ready_GCODE = True : WR_Stp = False : WR_Doing = False : Exit Function
                ' For a stop requested during the wait, the stop commands are sent without reading
                ' replies, and WR_Stp is set so the next pass returns True.
                If WR_Move_Stp = True Then
                    Wait_Ready_GCODE = True
                    WR_Move_Stp = False
                    WR_Doing = False
                    Dim cmd() As String = Cmd_GCODE._StopStage(AxisFlgCnt).Split(";")
                    For i = 0 To cmd.Length - 1
                        If SGWrite(cmd(i)) = False Then Throw New Exception
                    Next i
                    WR_Stp = True
                End If

                ' The StatusQ reply read below is replaced by the result of StatusQ_Unit, which
                ' sends its own Q: query.
                RSBuf_Clear()
                If SGWrite(Cmd_GCODE.StatusQ) = False Then Throw New Exception
                RdStr = ""
                If SGRead(RdStr, 0, True) = False Then Throw New Exception

                RdStr = StatusQ_Unit(UnitStr)
                ' A failed status read skips to the loop test, so it only uses up time against the
                ' timeout.
                If RdStr = "" Then GoTo WAIT_GOTO
                RdStr = RdStr.TrimEnd()
                Stat = RdStr.Split(",")

                For i = 0 To 2
                    If Stat(i) <> "" AndAlso IsNumeric(Stat(i)) Then
                        ' Positions are shown as the device gives them, with six decimals, e.g.
                        ' 1.5 shows "1.500000".
                        CurPos(i).Text = Val(Stat(i)).ToString("F6")
                        CurPos(i).Refresh()
                    End If
                Next i


                FlgChk = "0"
                ' A field counts as idle if it is empty, R, D or 0 after trimming. For example
                ' R,0,D leaves FlgChk at 0 and the wait ends, while R,B,0 sets it to 1 and polling
                ' continues.
                For i = 6 To 8
                    If Stat(i) <> "" AndAlso Stat(i) <> "R" AndAlso Stat(i) <> "D" AndAlso Stat(i).Trim <> "0" Then
                        FlgChk = "1"
                        Exit For
                    End If
                Next i
                ' StpFlg is fixed at 0, so the loop returns True once no field counts as busy;
                ' Finally still disables the timer.
                If FlgChk = StpFlg Then Return True

                System.Windows.Forms.Application.DoEvents()
WAIT_GOTO:

            Loop While Comm_Timeout = 0 OrElse Timer2Count < CmdTimOut

            ' Reached only when Comm_Timeout is nonzero and Timer2Count has reached CmdTimOut
            ' seconds; with Comm_Timeout at 0 the loop has no time limit.
            If Language = True Then
                MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            ' Runs on every exit, including the Return True inside the loop, so the timer stops
            ' counting and WR_Doing is cleared.
            Timer2.Enabled = False
            WR_Doing = False
        End Try

        Return True
    End Function

    Public Function [EndProc](Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim RdStr As String
        Dim Stat() As String
        Dim i As Integer
        Dim SVspd(2) As Double
        Dim SAccel(2) As Double
        Dim CmdSpd(2) As Integer
        Dim AxisFlg As Integer = CInt(Axis_Flg) + 1
        Dim LimRead As String
        Try
            RdStr = StatusQ_Unit(UnitStr)
            ' If the status read fails, the position labels keep their text and the speed and
            ' limit steps still run.
            If RdStr = "" Then GoTo GoTO_SPDFLG
            RdStr = RdStr.TrimEnd()
            Stat = RdStr.Split(",")

            For i = 0 To 2
                If Stat(i) <> "" AndAlso IsNumeric(Stat(i)) Then
                    ' Positions use default formatting here, so 1.5 shows as 1.5, not 1.500000 as
                    ' in the wait loop.
                    CurPos(i).Text = Val(Stat(i)).ToString
                    CurPos(i).Refresh()
                End If
            Next i

GoTO_SPDFLG:
            ' With SpdFlg True, columns 0 and 1 of CurrentSpeed are put back into Cmd_GCODE.Speed
            ' through SetSpeed.
            If SpdFlg = True Then
                For i = 0 To 2
                    SVspd(i) = CurrentSpeed(i, 0)
                    SAccel(i) = CurrentSpeed(i, 1)
                    CmdSpd(i) = CurrentSpeed(i, 2)
                Next i
                If SetSpeed(AxisFlg, SVspd, SAccel) = False Then Throw New Exception
            End If

            If Not Limit Is Nothing Then
                LimRead = GetLimit()
                ' A missing limit reply counts as success, and the limit labels keep their old
                ' text.
                If LimRead = "" Then Return True
                LimRead = LimRead.TrimEnd()
                Stat = LimRead.Split(",")

                RdStr = LimitValue_GCODE(Stat(0))
                Limit(0).Text = "Status: " & RdStr

                RdStr = LimitValue_GCODE(Stat(1))
                Limit(1).Text = "Status: " & RdStr

                RdStr = LimitValue_GCODE(Stat(2))
                Limit(2).Text = "Status: " & RdStr

            End If

        Catch ex As Exception
            ' Any error shows a message box with the exception and returns False, which Move and
            ' MoveAbs turn into an exception.
            MessageBox.Show("Endproc Error !" & ex.ToString & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function
    'Returns - Get Limit Status 
    Public Function [GetLimit]() As String
        Dim WStr As String
        Dim RdStr As String
        Dim StatArr() As String
        Dim OutChar As String

        Try
            ' Sends the same Q: query as StatusQ_Unit but keeps only fields 3 to 5, so
            ' a,b,c,d,e,f,... returns d,e,f. Any failure, including fewer than six fields, returns
            ' "".
            WStr = "Q:"
            If WStr Is Nothing OrElse WStr = "" Then Throw New Exception
            If SGWrite(WStr) = False Then Throw New Exception
            Threading.Thread.Sleep(50)
            RdStr = ""
            If SGRead(RdStr, 0, True) = False Then Throw New Exception
            If RdStr Is Nothing OrElse RdStr = "" Then Throw New Exception
            RdStr = RdStr.TrimEnd()
            StatArr = RdStr.Split(",")
            OutChar = StatArr(3) & "," & StatArr(4) & "," & StatArr(5)

        Catch ex As Exception
            Return ""
        End Try

        Return OutChar
    End Function

    Public Function [GetAxisCnt]() As Integer
        Dim WStr As String
        Dim RdStr As String
        Dim ret As Integer
        ' Returns -1 both when another operation holds the guard and on any failure.
        If Check_2Acc() = False Then
            Return -1
        End If
        Try
            WStr = "GET_AXIS:"
            If WStr Is Nothing OrElse WStr = "" Then Throw New Exception
            If SGWrite(WStr) = False Then Throw New Exception
            Threading.Thread.Sleep(50)
            RdStr = ""
            If SGRead(RdStr, 0, True) = False Then Throw New Exception
            If RdStr Is Nothing OrElse RdStr = "" Then Throw New Exception
            RdStr = RdStr.TrimEnd()
            ' With Option Strict Off the trimmed reply converts implicitly to Integer; a
            ' non-numeric reply throws and gives -1.
            ret = RdStr

        Catch ex As Exception
            Return -1
        Finally
            Acc_Flg = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Q_Unit must have at least three elements; it receives each position's leading unit letter,
    ''' or "" when there is none.
    ''' </summary>
    Public Function StatusQ_Unit(ByRef Q_Unit() As String) As String
        Dim Buf(2) As String
        Dim CmpBuf(2) As String
        Dim OutBuf(2) As String
        Dim ASCIIBuf() As Byte
        Dim i As Integer
        Dim SpBuf() As String
        Dim RdStr As String
        Dim WStr As String

        Try
            Application.DoEvents()
            WStr = "Q:"
            RSBuf_Clear()
            If SGWrite(WStr) = False Then Throw New Exception
            System.Threading.Thread.Sleep(20)

            ' i is still 0 here, so the reply lands in Buf(0).
            Buf(i) = ""
            If SGRead(Buf(i), 0, True) = False Then Throw New Exception
            SpBuf = Buf(i).Split(",")

            For i = 0 To 2
                If SpBuf(i) Is Nothing OrElse SpBuf(i) = "" Then
                    OutBuf(i) = ""
                    Continue For
                End If

                ' A leading N, U, M, D or P is split off as the unit letter. For example
                ' N1.5,U2,0,a,b,c,d,e,f sets Q_Unit to N, U and "" and returns
                ' 1.5,2,0,a,b,c,d,e,f.
                If SpBuf(i)(0) = "N" Or SpBuf(i)(0) = "U" Or SpBuf(i)(0) = "M" Or SpBuf(i)(0) = "D" Or SpBuf(i)(0) = "P" Then
                    'Ans 150220
                    Q_Unit(i) = SpBuf(i)(0)
                    OutBuf(i) = SpBuf(i).Substring(1)
                Else
                    'Ans 010
                    Q_Unit(i) = ""
                    OutBuf(i) = SpBuf(i)
                End If
            Next i
            ' Fields 3 to 8 pass through unchanged, so a result always has nine fields; a reply
            ' with fewer makes the indexing fail and "" is returned.
            RdStr = OutBuf(0) + "," + OutBuf(1) + "," + OutBuf(2) + "," + _
            SpBuf(3) + "," + SpBuf(4) + "," + SpBuf(5) + "," + SpBuf(6) + "," + SpBuf(7) + "," + SpBuf(8)
        Catch ex As Exception
            Return ""
        End Try
        Return RdStr
    End Function

End Class
