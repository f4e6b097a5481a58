''' <summary>
''' Controls a three-axis stage controller through a write/read command channel (SGWrite and
''' SGRead), sending strings built mostly by Cmd_HIT and treating a reply without "OK" as a failure.
''' Most commands first claim the Acc_Flg busy flag through Check_2Acc and release it when they
''' finish. They then use Wait_Ready_HIT, which polls position and ready status while pumping UI
''' events and updating the CurPos labels. Move and homing commands finish with EndProc, which
''' refreshes positions, can resend speeds through SetSpeed and fills the Limit labels from
''' GetLimit. Stop requests reach a running wait through the shared WR_Doing, WR_Move_Stp and WR_Stp
''' flags, and the wait loops time out by counting ticks of a one-second timer.
''' </summary>
Class IAxesHIT
#Region "Private変数"
    ''' <summary>
    ''' Defaults copied into the matching backing fields by Class_Initialize_Renamed during
    ''' construction.
    ''' </summary>
    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_CurrentPosition As Short = 0
    Private Const m_def_Name As String = "Axes:"
    Private Const m_def_Unit As String = "mm"

    ''' <summary>
    ''' Backing fields for AxisNumber, CurrentPosition, Name and Unit; the CurrentPosition field is
    ''' overwritten on every read of that property.
    ''' </summary>
    Dim m_AxisNumber As Short
    Dim m_CurrentPosition As Double
    Dim m_Name As String
    Dim m_Unit As String
    ''' <summary>
    ''' Per-axis arrays sized for three axes, index 0 being axis 1; the properties below hand out
    ''' these same array objects, so element writes made by callers change the data held here.
    ''' </summary>
    Private m_Dev() As Boolean = New Boolean(2) {}
    Private m_Dist() As Integer = New Integer(2) {}
    Private m_Dir() As Boolean = New Boolean(2) {}
    Private m_Speed(,) As Integer = New Integer(2, 2) {}
    Private m_Hold() As Boolean = New Boolean(2) {}
    ''' <summary>
    ''' Position labels written by both wait loops and EndProc; entries 0 to 2 must be real Label
    ''' objects whenever those run, since each is used without a null check.
    ''' </summary>
    Private m_CurPos() As Label = New Label(2) {}
    ''' <summary>
    ''' Status labels that EndProc fills from GetLimit, one per axis.
    ''' </summary>
    Private m_Limit() As Label = New Label(2) {}

    ''' <summary>
    ''' Busy flag: Check_2Acc sets it and each guarded command clears it when done, either in a
    ''' Finally or right before returning. While it is set, another guarded command is refused,
    ''' which matters because the wait loops pump UI events and a button handler may start a new
    ''' command mid-wait.
    ''' </summary>
    Private Acc_Flg As Boolean
    ''' <summary>
    ''' Seconds elapsed in the current wait: zeroed at the start of each wait loop, raised once per
    ''' Timer2 tick, then compared with CmdTimOut or StpTimOut.
    ''' </summary>
    Private Timer2Count As Integer
    Private WithEvents Timer2 As New Timer

    ''' <summary>
    ''' Stop request posted by StopStage or StopStageEmergency while a wait loop runs (WR_Doing
    ''' set); the loop sends the stop itself and clears this flag.
    ''' </summary>
    Public WR_Move_Stp As Boolean
#End Region


#Region "プロパティ"
    ''' <summary>
    ''' Each array setter ignores Nothing, so the field keeps its previous array and never becomes
    ''' null through a setter; getters return the stored array itself.
    ''' </summary>
    Public Property Dev As Boolean()
        Get
            Return m_Dev
        End Get
        Set(value As Boolean())
            If value Is Nothing Then Exit Property
            Me.m_Dev = value
        End Set
    End Property

    Public Property Dist As Integer()
        Get
            Return m_Dist
        End Get

        Set(value As Integer())
            If value Is Nothing Then Exit Property
            Me.m_Dist = value
        End Set
    End Property

    Public Property Dir As Boolean()
        Get
            Return m_Dir
        End Get
        Set(value As Boolean())
            If value Is Nothing Then Exit Property
            Me.m_Dir = value
        End Set
    End Property

    Public Property Speed As Integer(,)
        Get
            Return m_Speed
        End Get
        Set(value As Integer(,))
            If value Is Nothing Then Exit Property
            Me.m_Speed = value
        End Set
    End Property

    Public Property Hold As Boolean()
        Get
            Return m_Hold
        End Get
        Set(value As Boolean())
            If value Is Nothing Then Exit Property
            Me.m_Hold = value
        End Set
    End Property

    Public Property CurPos As Label()
        Get
            Return m_CurPos
        End Get
        Set(value As Label())
            If value Is Nothing Then Exit Property
            Me.m_CurPos = value
        End Set
    End Property

    Public Property Limit As Label()
        Get
            Return m_Limit
        End Get
        Set(value As Label())
            If value Is Nothing Then Exit Property
            Me.m_Limit = value
        End Set
    End Property


#End Region

#Region "メソッド"
    ''' <summary>
    ''' Sets the defaults and a 1000 ms timer interval, so one Tick is one second of wait time.
    ''' Acc_Flg starts False so the first guarded command can claim it.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit

        Acc_Flg = False
        Timer2.Interval = 1000

    End Sub

    ''' <summary>
    ''' Builds the instance in its idle state; no command is sent to the controller here.
    ''' </summary>
    Public Sub New()

        Me.Class_Initialize_Renamed()

    End Sub
#End Region

#Region "プロパティ"
    Public Property AxisNumber As Short
        Get
            AxisNumber = m_AxisNumber
        End Get

        Set(value As Short)
            ' Values whose magnitude exceeds 8 are stored as 8, whatever their sign: 9 and -9 both
            ' become 8, while -3, 0 and 8 are kept as given.
            If Math.Abs(value) > 8 Then
                m_AxisNumber = 8
            Else
                m_AxisNumber = value
            End If
        End Set
    End Property

    Public ReadOnly Property CurrentPosition As Double
        Get
            ' Each read asks AxisCpos for the current AxisNumber and caches the answer, so the
            ' value is fresh on every read rather than the last one stored.
            m_CurrentPosition = AxisCpos(AxisNumber)
            CurrentPosition = m_CurrentPosition
        End Get
    End Property

    Public Property Name As String
        Get
            Name = m_Name
        End Get

        Set(value As String)
            m_Name = value
        End Set
    End Property

    Public Property Unit As String
        Get
            Unit = m_Unit
        End Get
        Set(value As String)
            m_Unit = value
        End Set
    End Property
#End Region

#Region "メソッド"
    ''' <summary>
    ''' Runs on the UI thread; during a wait it fires only because the loop calls
    ''' Application.DoEvents, which lets the tick message through.
    ''' </summary>
    Private Sub Timer2_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles Timer2.Tick
        Timer2Count += 1
    End Sub

    ''' <summary>
    ''' Reads one axis position (Axis 1 to 3) from the StatusQ_Unit reply, taking field Axis - 1
    ''' with spaces removed. For example, reply "12.5, -3,0" with Axis 2 gives " -3", then -3. A
    ''' held busy flag, an out-of-range axis, an empty or short reply, or a non-numeric field all
    ''' give 0.
    ''' </summary>
    Public Function GetPosition(ByVal Axis As Integer) As Double
        Dim Result As Double
        Dim Pos_Array() As String

        ' Setting WR_Stp makes a wait loop that is already running return at its next pass; the
        ' same line opens most of the commands below.
        WR_Stp = True
        If Not Check_2Acc() Then GetPosition = 0 : Exit Function
        Try
            If Axis < 1 OrElse Axis > 3 Then Throw New Exception

            Dim FreePos As String
            FreePos = StatusQ_Unit(UnitStr)


            If FreePos = "" Then Throw New Exception

            ' TrimEnd drops trailing white space, such as a line ending, so the last field
            ' converts.
            Pos_Array = FreePos.TrimEnd.Split(",")

            If Pos_Array Is Nothing OrElse Pos_Array.Length < 3 Then Throw New Exception

            Result = CDbl(Pos_Array(Axis - 1).Replace(" ", ""))

        Catch ex As Exception
            Result = 0
        Finally
            ' Released in the Finally so both the success path and the 0 path free the flag; the
            ' early return above never claimed it.
            Acc_Flg = False
        End Try
        GetPosition = Result
    End Function

    ''' <summary>
    ''' Unlike most other commands here, this one does not return False on failure. It throws
    ''' instead, so callers must catch. True is returned only after the controller is ready and
    ''' EndProc has succeeded.
    ''' </summary>
    Public Function Move(Axis As Integer, ByRef Vdata() As Double, Optional SpdFlg As Boolean = False) As Boolean
        Dim Value As String
        WR_Stp = True
        ' The busy check throws outside the Try, so the Finally does not clear a flag that another
        ' command still holds.
        If Not Check_2Acc Then Throw New Exception
        Try
            Value = ""
            Dim SendCmd As String
            ' Relative move built from Vdata for the given Axis; the reply must contain "OK", in
            ' any letter case.
            SendCmd = Cmd_HIT._MoveRelativity(Axis, Vdata)
            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception
            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            ' Cleared before waiting because Wait_Ready_HIT returns True at once while
            ' ChangeAxisFlg is set.
            ChangeAxisFlg = False
            If Not Wait_Ready_HIT() Then Throw New Exception
            ' After ready, a 100 ms pause, then EndProc refreshes positions and limits and, with
            ' SpdFlg, resends the speed table.
            System.Threading.Thread.Sleep(100)
            If Not EndProc(SpdFlg) Then Throw New Exception
        Catch ex As Exception
            ' Any failure, including a False from EndProc, reaches the caller as a new plain
            ' Exception; the Finally still frees Acc_Flg on the way out.
            Throw New Exception
        Finally
            Acc_Flg = False
        End Try
        Move = True
    End Function

    Public Function MoveAbs(Axis As Integer, ByRef Vdata() As Double, Optional SpdFlg As Boolean = False) As Boolean
        Dim Value As String
        WR_Stp = True
        If Not Check_2Acc Then Throw New Exception
        Try
            Value = ""


            Dim SendCmd As String
            ' Same sequence as Move, with an absolute target built from Vdata; it also throws
            ' instead of returning False.
            SendCmd = Cmd_HIT._MoveAbsolutely(Axis, Vdata)

            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception
            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            ChangeAxisFlg = False
            If Not Wait_Ready_HIT() Then Throw New Exception
            System.Threading.Thread.Sleep(100)
            If Not EndProc(SpdFlg) Then Throw New Exception
        Catch ex As Exception
            Throw New Exception
        Finally
            Acc_Flg = False
        End Try
        MoveAbs = True
    End Function

    ''' <summary>
    ''' Resets the logical origin of Axis. It waits for ready both before sending and after the OK,
    ''' and unlike Move calls no EndProc, so labels are not refreshed. Returns False when busy or on
    ''' any failure.
    ''' </summary>
    Public Function ResetPosition(Axis As Integer) As Boolean
        Dim Value As String

        WR_Stp = True
        If Not Check_2Acc Then ResetPosition = False : Exit Function
        Try
            Value = ""
            If Not Wait_Ready_HIT() Then Throw New Exception

            Dim SendCmd As String
            SendCmd = Cmd_HIT._ResetLogicalOrigin(Axis)

            If Not SGWrite(SendCmd) Then Throw New Exception

            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            ' Trailing white space is removed before the OK check, which only looks for the
            ' substring, case-insensitively.
            Value = Value.TrimEnd()
            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            ChangeAxisFlg = False
            If Not Wait_Ready_HIT() Then Throw New Exception
        Catch ex As Exception
            ResetPosition = False
            Exit Function
        Finally
            Acc_Flg = False
        End Try

        ResetPosition = True

    End Function

    ''' <summary>
    ''' Sends the return-to-logical-origin command after a ready wait, waits again, then runs
    ''' EndProc without resending speeds. Returns False when busy or when any step fails.
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByVal Axis As Integer) As Boolean
        Dim Value As String

        WR_Stp = True
        If Not Check_2Acc Then ReturnLogicalOrigin = False : Exit Function
        Try
            Value = ""
            If Not Wait_Ready_HIT() Then Throw New Exception
            Dim SendCmd As String
            SendCmd = Cmd_HIT._ReturnLogicalOrigin(Axis)

            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            ChangeAxisFlg = False
            If Not Wait_Ready_HIT() Then Throw New Exception
            System.Threading.Thread.Sleep(100)
            If Not EndProc() Then Throw New Exception
        Catch ex As Exception
            ReturnLogicalOrigin = False
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        ReturnLogicalOrigin = True

    End Function

    ''' <summary>
    ''' Homing: the command is built with -1 as its second argument, and unlike ReturnLogicalOrigin
    ''' there is no wait before sending. Then come the OK check, a ready wait, a 100 ms pause and
    ''' EndProc.
    ''' </summary>
    Public Function ReturnOrigin(Axis As Integer) As Boolean

        Dim SendCmd As String
        Dim Value As String

        Value = ""
        WR_Stp = True
        If Not Check_2Acc Then ReturnOrigin = False : Exit Function
        Try
            SendCmd = Cmd_HIT._ReturnOrigin(Axis, -1)

            If Not SGWrite(SendCmd) Then Throw New Exception
            ' Gives the controller 50 ms before the reply is read.
            System.Threading.Thread.Sleep(50)
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            ChangeAxisFlg = False
            If Not Wait_Ready_HIT() Then Throw New Exception
            System.Threading.Thread.Sleep(100)
            If Not EndProc() Then Throw New Exception
        Catch ex As Exception
            ReturnOrigin = False
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        ReturnOrigin = True
    End Function

    ''' <summary>
    ''' Takes no Acc_Flg and leaves WR_Stp alone, so it works while another command holds the flag.
    ''' </summary>
    Public Function StopStage(ByVal Axis As Integer) As Boolean
        Dim Value As String


        Try
            Value = ""

            ' During a wait the stop is only posted: the wait loop sends it with the axis it
            ' captured from Axis_Flg, not this Axis, and this call reports True before the stop is
            ' confirmed.
            If WR_Doing = True Then
                WR_Move_Stp = True
                StopStage = True
                Exit Function
            End If

            Dim SendCmd As String
            ' The axis is passed zero-based here, so Axis 1 becomes 0.
            SendCmd = Cmd_HIT._StopStage(Axis - 1)

            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception


        Catch ex As Exception
            StopStage = False
            Exit Function
        End Try
        StopStage = True

    End Function

    ''' <summary>
    ''' Same pattern as StopStage, with a command that takes no axis. When a wait is running it
    ''' posts WR_Move_Stp, so the loop sends its ordinary axis stop, not this command.
    ''' </summary>
    Public Function StopStageEmergency() As Boolean

        Dim Value As String

        Try
            Value = ""

            If WR_Doing = True Then
                WR_Move_Stp = True
                StopStageEmergency = True
                Exit Function
            End If

            Dim SendCmd As String

            SendCmd = Cmd_HIT._StopStageEmergency()

            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception


        Catch ex As Exception
            StopStageEmergency = False
            Exit Function
        End Try
        StopStageEmergency = True

    End Function

    ''' <summary>
    ''' Sets free or hold for Axis according to Mode, waiting for ready before and after the
    ''' command. Returns False when busy, on a missing OK or on a failed wait.
    ''' </summary>
    Public Function FreeHold(Axis As Integer, Mode As Boolean) As Boolean

        Dim SendCmd As String
        Dim Value As String

        Value = ""

        WR_Stp = True
        If Not Check_2Acc Then FreeHold = False : Exit Function
        Try
            If Not Wait_Ready_HIT() Then Throw New Exception

            SendCmd = Cmd_HIT._FreeHold(Axis, Mode)

            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            If Not Wait_Ready_HIT() Then Throw New Exception
        Catch ex As Exception
            FreeHold = False
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        FreeHold = True

    End Function

    ''' <summary>
    ''' Starts a jog on Axis with the directions in tDir; there is no wait before sending, only one
    ''' after the OK.
    ''' </summary>
    Public Function JogDrive(Axis As Integer, tDir() As Boolean) As Boolean


        Dim SendCmd As String, Value As String

        Value = ""
        WR_Stp = True
        If Not Check_2Acc Then JogDrive = False : Exit Function
        Try

            SendCmd = Cmd_HIT._Jog(Axis, tDir)

            If Not SGWrite(SendCmd) Then Throw New Exception
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception

            If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
            If Not Wait_Ready_HIT() Then Throw New Exception
        Catch ex As Exception
            JogDrive = False
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        JogDrive = True

    End Function

    ''' <summary>
    ''' The Axis code selects the axes to send. Codes 1 to 3 send one axis. Code 4 sends axes 1 and
    ''' 2, code 5 sends axes 1 and 3, and code 6 sends axes 2 and 3. Codes 0 and 7 send all three.
    ''' Any other code sends nothing and returns True. Check_2Acc is not called, so EndProc can call
    ''' this while its caller holds Acc_Flg.
    ''' </summary>
    Public Function SetSpeed(Axis As Integer, Slow() As Integer, Fast() As Integer, Rate() As Integer) As Boolean

        Dim tAxisNuber As Integer

        Dim tMax As Integer
        Dim i As Integer
        Dim SendCmd As String
        Dim Value As String

        Value = ""
        Try
            WR_Stp = True
            ' A ready wait runs first; if it fails, False is returned before any speed is sent.
            If Not Wait_Ready_HIT() Then Throw New Exception


            ' For example, code 5 gives two passes starting at axis 1 with a step of 2, so axes 1
            ' and 3 are sent; code 6 starts at 2 with a step of 1, giving axes 2 and 3.
            If Axis = 1 OrElse Axis = 2 OrElse Axis = 3 Then
                tMax = 1
                tAxisNuber = Axis
            ElseIf Axis = 4 OrElse Axis = 5 Then
                tMax = 2
                tAxisNuber = 1
            ElseIf Axis = 6 Then
                tMax = 2
                tAxisNuber = 2
            ElseIf Axis = 0 OrElse Axis = 7 Then
                tMax = 3
                tAxisNuber = 1
            Else
                ' With no passes the loop is skipped and the call still returns True.
                tMax = 0
            End If

            For i = 1 To tMax
                ' An axis is sent only when its slow, fast and rate entries are all nonzero, and the
                ' axis counter advances for each axis of the group, sent or not.
                If Not Slow(tAxisNuber - 1) = 0 AndAlso
                   Not Fast(tAxisNuber - 1) = 0 AndAlso
                   Not Rate(tAxisNuber - 1) = 0 Then

                    ' The arrays are read at index tAxisNuber - 1, so any code that reaches axis 3
                    ' needs three entries in Slow, Fast and Rate; a shorter array throws and the
                    ' call returns False.
                    SendCmd = Cmd_HIT._SetSpeed2(tAxisNuber, Slow(tAxisNuber - 1), Fast(tAxisNuber - 1), Rate(tAxisNuber - 1), "")

                    If Not SGWrite(SendCmd) Then Throw New Exception
                    Dim CM As Short = 0
                    Dim Flg As Boolean = True
                    If Not SGRead(Value, CM, Flg) Then Throw New Exception

                    If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception

                    ' 10 ms between axes before the next write.
                    System.Threading.Thread.Sleep(10)

                End If
                If Axis = 5 Then
                    tAxisNuber += 2
                Else
                    tAxisNuber += 1
                End If
            Next i


        Catch ex As Exception
            SetSpeed = False
            Exit Function
        End Try
        SetSpeed = True

    End Function

    ''' <summary>
    ''' Test-and-set of Acc_Flg: returns True and claims the flag when free, False when it is held.
    ''' A caller that got True must clear the flag on each of its exit paths.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If
    End Function

    ''' <summary>
    ''' Unlike most commands, a failed ready wait here throws instead of returning False; Acc_Flg is
    ''' cleared before each throw. A failed write, a failed read or a missing OK returns False.
    ''' </summary>
    Public Function ResetAlarm(ByVal Axis As Integer) As Boolean

        Dim SendCmd As String
        Dim Value As String

        Value = ""
        WR_Stp = True

        If Not Check_2Acc Then ResetAlarm = False : Exit Function
        If Not Wait_Ready_HIT() Then Acc_Flg = False : Throw New Exception

        SendCmd = Cmd_HIT.ResetAlarm(Axis)

        If SGWrite(SendCmd) Then
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If SGRead(Value, CM, Flg) Then
                ' InStr returns a position, so any nonzero position counts as found.
                If InStr(1, UCase(Value), "OK") Then
                    If Not Wait_Ready_HIT() Then Acc_Flg = False : Throw New Exception
                    Acc_Flg = False
                    ResetAlarm = True
                    Exit Function
                End If
            End If
        End If
        Acc_Flg = False
        ResetAlarm = False
    End Function

    ''' <summary>
    ''' Queries status through _Status3 and passes the trimmed reply with AxisNumber to
    ''' In8Get_SlaveStatus_Value. Returns "" when busy, on a failed write or read, or for a reply
    ''' shorter than two characters; a failed ready wait throws.
    ''' </summary>
    Public Function GetAxisStatus() As String

        Dim SendCmd As String
        Dim Value As String

        Value = ""
        WR_Stp = True
        If Not Check_2Acc Then GetAxisStatus = "" : Exit Function
        If Not Wait_Ready_HIT() Then Acc_Flg = False : Throw New Exception
        SendCmd = Cmd_HIT._Status3()

        If SGWrite(SendCmd) Then
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then GetAxisStatus = "" : Acc_Flg = False : Exit Function
            ' The flag is released before parsing, since no more I/O follows.
            Acc_Flg = False
            If Len(Value) >= 2 Then
                Value = Value.TrimEnd
                GetAxisStatus = In8Get_SlaveStatus_Value(Value, AxisNumber)
                Exit Function
            End If
        End If
        Acc_Flg = False
        GetAxisStatus = ""
    End Function

    ''' <summary>
    ''' Runs without Acc_Flg or a ready wait, so it may be called while another command is active;
    ''' returns "" on a failed write or read.
    ''' </summary>
    Public Function GetAxisReadyBusy() As String

        Dim SendCmd As String
        Dim Value As String

        Value = ""

        SendCmd = Cmd_HIT.Status2()

        If SGWrite(SendCmd) Then
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then GetAxisReadyBusy = "" : Exit Function
            Value = Value.TrimEnd
            GetAxisReadyBusy = In8Get_HITStage_ReadyBusy(Value, AxisNumber)
            Exit Function
        End If
        GetAxisReadyBusy = ""
    End Function

    ''' <summary>
    ''' Returns the raw input reply, with no OK check and no trimming, after a ready wait. Gives ""
    ''' when busy or on a failed write or read; a failed wait throws.
    ''' </summary>
    Public Function IO_Input() As String

        Dim SendCmd As String
        Dim Value As String

        Value = ""

        WR_Stp = True
        If Not Check_2Acc Then IO_Input = "" : Exit Function

        SendCmd = Cmd_HIT.InputIO
        If SGWrite(SendCmd) Then
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If SGRead(Value, CM, Flg) Then
                If Not Wait_Ready_HIT() Then Acc_Flg = False : Throw New Exception
                Acc_Flg = False
                IO_Input = Value
                Exit Function
            End If
        End If
        Acc_Flg = False
        IO_Input = ""

    End Function

    ''' <summary>
    ''' Sends the output value Vdata; True only for an OK reply followed by a successful ready wait.
    ''' </summary>
    Public Function IO_Output(ByRef Vdata As Short) As Boolean

        Dim SendCmd As String
        Dim Value As String

        Value = ""

        WR_Stp = True
        If Not Check_2Acc Then IO_Output = False : Exit Function

        SendCmd = Cmd_HIT.OutputIO(Vdata)

        If SGWrite(SendCmd) Then
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If SGRead(Value, CM, Flg) Then
                If InStr(1, UCase(Value), "OK") Then
                    If Not Wait_Ready_HIT() Then Acc_Flg = False : Throw New Exception
                    Acc_Flg = False
                    IO_Output = True
                    Exit Function
                End If
            End If
        End If
        Acc_Flg = False
        IO_Output = False

    End Function

    ''' <summary>
    ''' Polls until the controller reports ready. Each pass pumps UI events, handles the early-exit
    ''' flags, refreshes the CurPos labels from StatusQ_Unit and sends the _Status2 query. Returns
    ''' True on ready or on an early exit, and False on timeout or on any I/O failure.
    ''' </summary>
    Public Function Wait_Ready_HIT() As Boolean
        Dim Value As String
        Dim CM As Short
        Dim Change_Axis As String
        Dim readValue As String
        Dim Io_readValue As String
        Dim Flg As Boolean
        Dim Unit_Array() As String = Nothing
        Dim a_Flg As Integer

        ' The axis is captured at entry, so a stop posted during the wait targets the axis that
        ' was selected when the wait began.
        a_Flg = Axis_Flg

        Try
            ' WR_Doing tells StopStage to post WR_Move_Stp instead of writing to the channel while
            ' this loop uses it; WR_Stp is cleared so only a later request ends the loop.
            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            ' Ready is reached when the computed status flag equals this "0".
            readValue = "0"
            Io_readValue = ""
            Do
                ' Lets queued UI messages run, including Timer2 ticks and handlers that set the
                ' flags tested below.
                Application.DoEvents()
                If ChangeAxisFlg Then
                    Wait_Ready_HIT = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Function
                End If
                ' Set by a command started during this wait, since most commands set WR_Stp first.
                ' The wait then returns True without having seen a ready status.
                If WR_Stp Then
                    Wait_Ready_HIT = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Function
                End If

                ' Stop request: sends the axis stop, requires OK, then sets WR_Stp so the next
                ' pass returns True. WR_Doing is cleared at once.
                If WR_Move_Stp = True Then
                    Wait_Ready_HIT = True
                    WR_Move_Stp = False
                    WR_Doing = False

                    Cmd_HIT._StopStage(a_Flg)

                    Change_Axis = Cmd_HIT._StopStage(a_Flg)
                    If Not SGWrite(Change_Axis) Then Throw New Exception
                    Value = ""
                    CM = 0
                    Flg = True
                    If Not SGRead(Value, CM, Flg) Then Throw New Exception
                    If InStr(1, UCase(Value), "OK") = 0 Then Throw New Exception
                    WR_Stp = True

                End If


                ' Positions are refreshed on each pass; fields that are empty or not numeric leave
                ' their label unchanged.
                Value = StatusQ_Unit(UnitStr)
                If Value <> "" Then
                    Value = Value.TrimEnd
                    Unit_Array = Value.Split(",")

                    For cnt As Short = 0 To 2
                        If Not Unit_Array(cnt) = "" AndAlso IsNumeric(Unit_Array(cnt)) Then
                            ' A raw field divided by Coeff gives the shown value. For example,
                            ' 2500 with Coeff 0.5 (2 units a pulse) shows 5000.
                            CurPos(cnt).Text = (Val(Unit_Array(cnt)) / Coeff).ToString
                            CurPos(cnt).Refresh()
                        End If
                    Next

                    Application.DoEvents()

                End If

                RSBuf_Clear()

                Value = Cmd_HIT._Status2()
                If Not SGWrite(Value) Then Throw New Exception
                Value = ""
                CM = 0
                Flg = True
                If Not SGRead(Value, CM, Flg) Then Throw New Exception

                ' Change_Axis becomes "1" as soon as one of the first three fields is numeric and
                ' not "0". For example, "0,0,0" keeps "0", matches readValue, and the wait returns
                ' True; "0,4,0" gives "1" and polling goes on. An empty reply just continues.
                If Not Value = "" Then
                    Change_Axis = "0"
                    Value = Value.TrimEnd
                    Unit_Array = Value.Split(",")
                    For cnt As Short = 0 To 2
                        If Not Unit_Array(cnt) = "" AndAlso
                           IsNumeric(Unit_Array(cnt)) AndAlso
                           Not (Unit_Array(cnt)).Trim() = "0" Then
                            Change_Axis = "1"
                            Exit For
                        End If
                    Next
                    If Change_Axis = readValue Then
                        Wait_Ready_HIT = True
                        Exit Function
                    End If
                End If

                ' The timeout applies only when Comm_Timeout is nonzero; with CmdTimOut at 5, the
                ' message appears on the first pass after five ticks, about five seconds.
                If Not Comm_Timeout = 0 Then
                    If Timer2Count >= CmdTimOut Then
                        If Language Then
                            MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        Throw New Exception
                    End If
                End If

                ' With IOInputFlg set, each pass also reads the inputs into Io_readValue; a failed
                ' read leaves the loop and the wait fails.
                If IOInputFlg = True Then
                    Value = Cmd_HIT._InputIO()
                    If Not SGWrite(Value) Then Throw New Exception
                    CM = 0
                    Flg = True
                    If Not SGRead(Io_readValue, CM, Flg) Then Exit Do
                End If
            Loop

            ' Reached only through Exit Do, so that path returns False.
            Throw New Exception

        Catch ex As Exception
            Wait_Ready_HIT = False
            Exit Function
        Finally
            ' Runs on every exit path, including the early Exit Function returns, so the timer
            ' stops and WR_Doing is cleared.
            Timer2.Enabled = False
            WR_Doing = False
        End Try

        Wait_Ready_HIT = True

    End Function

    ''' <summary>
    ''' Waits for the stop status after a move and shows any alarm. The loop repeats only while the
    ''' "SRQ:" status query returns "". The first non-empty reply ends it, either with True or with
    ''' an alarm.
    ''' </summary>
    Public Function Wait_Stop_HIT() As Boolean

        Dim Change_Axis As String
        Dim CM As Short
        Dim Flg As Boolean
        Dim i_UnitArray As Short
        Dim ChangeAxisNo As Short
        Dim StopFlg As Boolean
        Dim ChangeAxisValue As String
        Dim Value As String
        Dim Unit_Array() As String = Nothing
        Dim ResetFlg As Integer
        Dim a_Flg As Integer
        a_Flg = Axis_Flg

        Try
            ' A StpTimOut of 0 skips stop confirmation and reports success.
            If StpTimOut = 0 Then
                Wait_Stop_HIT = True
                Exit Function
            End If

            StopFlg = False
            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            Do
                Application.DoEvents()
                If ChangeAxisFlg Then
                    Wait_Stop_HIT = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Function
                End If
                If WR_Stp Then
                    Wait_Stop_HIT = True
                    WR_Stp = False
                    WR_Doing = False
                    Exit Function
                End If

                ' Handled as in Wait_Ready_HIT: the stop is sent, OK is required, then WR_Stp is
                ' set so the next pass returns True.
                If WR_Move_Stp = True Then
                    Wait_Stop_HIT = True
                    WR_Move_Stp = False
                    WR_Doing = False

                    ChangeAxisValue = Cmd_HIT._StopStage(a_Flg)
                    If Not SGWrite(ChangeAxisValue) Then Throw New Exception
                    Change_Axis = ""
                    CM = 0
                    Flg = True
                    If Not SGRead(Change_Axis, CM, Flg) Then Throw New Exception
                    If InStr(1, UCase(Change_Axis), "OK") = 0 Then Throw New Exception
                    WR_Stp = True

                End If

                Value = StatusQ_Unit(UnitStr)
                If Not Value = "" Then
                    If Not Value = "" Then

                        Value = Value.TrimEnd
                        Unit_Array = Value.Split(",")

                        For i_UnitArray = 0 To 2
                            If Not Unit_Array(i_UnitArray) = "" AndAlso IsNumeric(Unit_Array(i_UnitArray)) Then
                                CurPos(i_UnitArray).Text = (Val(Unit_Array(i_UnitArray)) / Coeff).ToString
                                CurPos(i_UnitArray).Refresh()
                            End If
                        Next

                        Application.DoEvents()
                    End If
                End If

                ' The position reply holds three fields only; the alarm words come from "SRQ:".
                RSBuf_Clear()
                If Not SGWrite("SRQ:") Then Throw New Exception
                Value = ""
                CM = 0
                Flg = True
                If Not SGRead(Value, CM, Flg) Then Throw New Exception

                If Not Value = "" Then
                    Value = Value.TrimEnd
                    Unit_Array = Value.Split(",")


                    ' Fields 3 to 5 are read as hexadecimal. The values 0 and 1 count as no alarm,
                    ' and anything else counts as an alarm; the first alarm ends the scan, and its
                    ' word is listed. A reply that ends before an alarm or a sixth field throws
                    ' here, and the wait returns False.
                    For ChangeAxisNo = 3 To 5
                        ' For example, field "A0" gives 160, an alarm whose bits 0x80 and 0x20
                        ' list Limit and Emergency stop; field "3" gives 3, also an alarm, listing
                        ' Command. A field that is not hexadecimal throws, and the wait returns
                        ' False.
                        ResetFlg = CInt("&H" & Unit_Array(ChangeAxisNo))
                        If ResetFlg = 0 Then
                            StopFlg = False
                        ElseIf ResetFlg = 1 Then
                            StopFlg = False
                        Else
                            StopFlg = True
                            Exit For
                        End If
                    Next

                    If StopFlg = True Then

                        Dim resetString As String = "Error : "
                        ' Each set bit from 0x02 up to 0x800000 adds one line; bit 0x01 is never
                        ' listed.
                        If (ResetFlg And 2) = 2 Then resetString += "Command(0x02) " & vbCrLf
                        If (ResetFlg And 4) = 4 Then resetString += "Scale(0x04) " & vbCrLf
                        If (ResetFlg And 8) = 8 Then resetString += "Disconnection(0x08) " & vbCrLf
                        If (ResetFlg And 16) = 16 Then resetString += "Over flow(0x10) " & vbCrLf
                        If (ResetFlg And 32) = 32 Then resetString += "Emergency stop(0x20) " & vbCrLf
                        If (ResetFlg And 64) = 64 Then resetString += "Hunting(0x40) " & vbCrLf
                        If (ResetFlg And 128) = 128 Then resetString += "Limit(0x80) " & vbCrLf
                        If (ResetFlg And 256) = 256 Then resetString += "Counter over flow(0x100) " & vbCrLf
                        If (ResetFlg And 512) = 512 Then resetString += "Autoconfig(0x200) " & vbCrLf
                        If (ResetFlg And 1024) = 1024 Then resetString += "24V Warning-IO(0x400) " & vbCrLf
                        If (ResetFlg And 2048) = 2048 Then resetString += "24V Warning-Terminal(0x800) " & vbCrLf
                        If (ResetFlg And 4096) = 4096 Then resetString += "System(0x1000) " & vbCrLf
                        If (ResetFlg And 8192) = 8192 Then resetString += "Motor driver over heat(0x2000) " & vbCrLf
                        If (ResetFlg And 16384) = 16384 Then resetString += "Inposition-Ready(0x4000) " & vbCrLf
                        If (ResetFlg And 32768) = 32768 Then resetString += "Inposition-Busy(0x8000) " & vbCrLf
                        If (ResetFlg And 65536) = 65536 Then resetString += "Return logical origin(0x10000) " & vbCrLf
                        If (ResetFlg And 131072) = 131072 Then resetString += "Return origin(0x20000) " & vbCrLf
                        If (ResetFlg And 262144) = 262144 Then resetString += "CW limit(0x40000) " & vbCrLf
                        If (ResetFlg And 524288) = 524288 Then resetString += "CCW limit(0x80000) " & vbCrLf
                        If (ResetFlg And 1048576) = 1048576 Then resetString += "CW soft-limit(0x100000) " & vbCrLf
                        If (ResetFlg And 2097152) = 2097152 Then resetString += "CCW soft-limit(0x200000) " & vbCrLf
                        If (ResetFlg And 4194304) = 4194304 Then resetString += "Near censor(0x400000) " & vbCrLf
                        If (ResetFlg And 8388608) = 8388608 Then resetString += "ORG censor(0x800000) " & vbCrLf

                        ' After the message, the throw makes the wait return False.
                        If Language Then
                            MsgBox("アラーム発生しました。" & vbCrLf & resetString, MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("Alarm occured." & vbCrLf & resetString, MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If

                        Throw New Exception
                    Else
                        Wait_Stop_HIT = True
                        Exit Function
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
            Wait_Stop_HIT = False
            Exit Function
        Finally
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        Wait_Stop_HIT = True

    End Function

    ''' <summary>
    ''' Post-move step: refreshes the position labels, can resend the speed table and updates the
    ''' Limit labels. It takes no Acc_Flg because it runs while Move or a homing call still holds
    ''' the flag; any failure shows a message box and returns False.
    ''' </summary>
    Public Function EndProc(Optional ByVal SpdFlg As Boolean = False) As Boolean

        Dim sMsg As String
        Dim Pos() As String
        Dim CmdMax As Integer
        Dim Slow(2) As Integer
        Dim Fast(2) As Integer
        Dim Rate(2) As Integer
        Dim Limitdata As String
        Dim FreePos As String
        Dim a_Flg As Integer
        ' SetSpeed takes a 1-based axis code, so Axis_Flg 0 becomes code 1 (axis 1 only) and
        ' Axis_Flg 6 becomes code 7 (all three axes).
        a_Flg = Axis_Flg + 1

        Try

            FreePos = StatusQ_Unit(UnitStr)
            If Not FreePos = "" Then
                FreePos = FreePos.TrimEnd
                Pos = FreePos.Split(",")
                For CmdMax = 0 To 2
                    If Not Pos(CmdMax) = "" AndAlso IsNumeric(Pos(CmdMax)) Then
                        CurPos(CmdMax).Text = (Val(Pos(CmdMax)) / Coeff).ToString
                        CurPos(CmdMax).Refresh()
                    End If
                Next
            End If


            If SpdFlg Then

                For CmdMax = 0 To 2
                    ' Row CmdMax of CurrentSpeed gives that axis's three values, converted with
                    ' CInt; SetSpeed skips an axis with any zero value.
                    Slow(CmdMax) = CInt(CurrentSpeed(CmdMax, 0))
                    Fast(CmdMax) = CInt(CurrentSpeed(CmdMax, 1))
                    Rate(CmdMax) = CInt(CurrentSpeed(CmdMax, 2))

                Next

                If Not SetSpeed(a_Flg, Slow, Fast, Rate) Then Throw New Exception

            End If


            If Not Limit Is Nothing Then
                Limitdata = GetLimit()
                ' An empty limit reply ends here with True, leaving the Limit labels as they were.
                If Limitdata = "" Then EndProc = True : Exit Function
                Limitdata = Limitdata.TrimEnd
                Pos = Limitdata.Split(",")
                ' GetLimit joins exactly three fields, so Pos has entries 0 to 2, and field i goes
                ' to Limit(i).
                sMsg = LimitValue_HIT(Pos(0))
                Limit(0).Text = "Status: " & sMsg

                sMsg = LimitValue_HIT(Pos(1))
                Limit(1).Text = "Status: " & sMsg
                sMsg = LimitValue_HIT(Pos(2))
                Limit(2).Text = "Status: " & sMsg
            End If

        Catch ex As Exception
            ' The exception text goes to a message box; callers see only False, and Move and
            ' MoveAbs turn that into an exception.
            MessageBox.Show("Endproc Error !" + ex.ToString + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            EndProc = False
            Exit Function
        End Try

        EndProc = True

    End Function

    ''' <summary>
    ''' Like GetLimit, but it claims Acc_Flg and returns fields 3 to 5 of the "SRQ:" reply,
    ''' untrimmed; a reply with fewer than six fields gives "".
    ''' </summary>
    Public Function xGetLimit() As String

        Dim CmdLimit() As String
        Dim SendCmd As String
        Dim sLimit As String

        If Not Check_2Acc Then xGetLimit = "" : Exit Function
        Try
            SendCmd = "SRQ:"
            If SendCmd Is Nothing OrElse SendCmd = "" Then Throw New Exception
            If Not SGWrite(SendCmd) Then Throw New Exception

            System.Threading.Thread.Sleep(50)

            SendCmd = ""
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(SendCmd, CM, Flg) Then Throw New Exception
            If SendCmd Is Nothing OrElse SendCmd = "" Then Throw New Exception

            CmdLimit = SendCmd.Split(",")
            sLimit = CmdLimit(3) + "," + CmdLimit(4) + "," + CmdLimit(5)
        Catch ex As Exception
            xGetLimit = ""
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        xGetLimit = sLimit

    End Function

    ''' <summary>
    ''' Reads the first three fields of the "Q:S" reply. It does not take Acc_Flg, because it is
    ''' called from EndProc while a move or homing call still holds the flag, and Check_2Acc would
    ''' refuse it there. It returns "" on any failure.
    ''' </summary>
    Public Function GetLimit() As String
        Dim CmdLimit() As String
        Dim SendCmd As String
        Dim sLimit As String

        Try
            SendCmd = "Q:S"
            If SendCmd Is Nothing OrElse SendCmd = "" Then Throw New Exception
            If Not SGWrite(SendCmd) Then Throw New Exception

            System.Threading.Thread.Sleep(50)

            SendCmd = ""
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(SendCmd, CM, Flg) Then Throw New Exception
            If SendCmd Is Nothing OrElse SendCmd = "" Then Throw New Exception

            SendCmd = SendCmd.TrimEnd
            CmdLimit = SendCmd.Split(",")
            sLimit = CmdLimit(0) + "," + CmdLimit(1) + "," + CmdLimit(2)

        Catch ex As Exception
            GetLimit = ""
            Exit Function
        End Try

        GetLimit = sLimit

    End Function

    ''' <summary>
    ''' Returns the trimmed "?:C" reply as is, or "" when busy or on any failure.
    ''' </summary>
    Public Function GetFreeHold(Axis As Integer) As String

        Dim SendCmd As String
        Dim sResult As String

        If Not Check_2Acc Then GetFreeHold = "" : Exit Function
        Try
            SendCmd = "?:C"
            If SendCmd Is Nothing OrElse SendCmd = "" Then Throw New Exception
            If Not SGWrite(SendCmd) Then Throw New Exception

            System.Threading.Thread.Sleep(50)

            SendCmd = ""
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(SendCmd, CM, Flg) Then Throw New Exception
            If SendCmd Is Nothing OrElse SendCmd = "" Then Throw New Exception

            sResult = SendCmd.TrimEnd
        Catch ex As Exception
            GetFreeHold = ""
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        GetFreeHold = sResult

    End Function

    ''' <summary>
    ''' Reads the axis count from the first character of the reply to Cmd_SHOT's AXIS query, so a
    ''' reply starting with 3 gives 3; gives -1 when busy, on an I/O failure or when that character
    ''' is not a digit.
    ''' </summary>
    Public Function GetAxisCnt() As Integer
        Dim Values As String
        Dim AxisCnt As Integer
        If Not Check_2Acc Then GetAxisCnt = -1 : Exit Function
        Try
            Values = Cmd_SHOT.InsideInformation("AXIS", "", "", "")
            If Values Is Nothing OrElse Values = "" Then Throw New Exception

            If Not SGWrite(Values) Then Throw New Exception
            System.Threading.Thread.Sleep(50)

            Values = ""
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Values, CM, Flg) Then Throw New Exception
            If Values Is Nothing OrElse Values = "" Then Throw New Exception
            Values = Values.TrimEnd
            AxisCnt = CInt(Mid(Values, 1, 1))

        Catch ex As Exception
            GetAxisCnt = -1
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        GetAxisCnt = AxisCnt
    End Function

    ''' <summary>
    ''' Fills tSpeed, which must be at least 3 by 3, from the comma-separated reply to the "D"
    ''' query, row by row: field Axis * 3 + i goes to tSpeed(Axis, i), so field 4 lands in tSpeed(1,
    ''' 1). A reply with fewer than nine fields throws while filling, and the call returns False.
    ''' </summary>
    Public Function GetSpeed(tSpeed(,) As String) As Boolean

        Dim Voices() As String
        Dim Value As String
        Dim Axis As Integer
        Dim DataCnt As Integer
        Dim i As Integer


        If Not Check_2Acc Then GetSpeed = False : Exit Function
        Try
            If tSpeed Is Nothing OrElse tSpeed.GetLength(0) < 3 OrElse tSpeed.GetLength(1) < 3 Then Throw New Exception
            Value = Cmd_HIT._InsideInformation("D", "", "", "")
            If Value Is Nothing OrElse Value = "" Then Throw New Exception

            If Not SGWrite(Value) Then Throw New Exception
            System.Threading.Thread.Sleep(50)

            Value = ""
            Dim CM As Short = 0
            Dim Flg As Boolean = True
            If Not SGRead(Value, CM, Flg) Then Throw New Exception
            If Value Is Nothing OrElse Value = "" Then Throw New Exception

            Value = Value.TrimEnd
            Voices = Value.Split(",")
            If Voices Is Nothing OrElse Voices.Length < 3 Then Throw New Exception
            DataCnt = 0
            For Axis = 0 To 2
                For i = 0 To 2
                    tSpeed(Axis, i) = (Voices(DataCnt))
                    tSpeed(Axis, i) = (Voices(DataCnt))
                    tSpeed(Axis, i) = (Voices(DataCnt))
                    DataCnt += 1
                Next
            Next


        Catch ex As Exception
            GetSpeed = False
            Exit Function
        Finally
            Acc_Flg = False
        End Try
        GetSpeed = True

    End Function

    ''' <summary>
    ''' Reads positions through the "Q:" query, with Q_Unit giving one unit entry per axis. When all
    ''' three entries match, one query serves all axes; otherwise there is one query per axis, and
    ''' each reply gives only that axis's field. Returns three comma-joined fields, or "" on any
    ''' failure, including a Q_Unit that is Nothing or shorter than three, or a reply with too few
    ''' fields.
    ''' </summary>
    Public Function StatusQ_Unit(ByRef Q_Unit() As String) As String


        Dim cnt As Integer
        Dim CmdMax As Integer
        Dim SendCmd As String = ""
        Dim Acc_Axis() As String = New String(2) {}
        Dim Chg_Axis() As String = New String(2) {}
        Dim Unit_Axis() As String = New String(2) {}
        Dim Newvalue() As String = Nothing

        Try
            If Q_Unit.Length < 3 Then Throw New Exception
            If Q_Unit(0) = Q_Unit(1) AndAlso
                Q_Unit(1) = Q_Unit(2) Then
                CmdMax = 0
            Else
                CmdMax = 2
            End If
            For cnt = 0 To 2
                Chg_Axis(cnt) = Q_Unit(cnt)

            Next cnt

            For cnt = 0 To CmdMax
                Application.DoEvents()
                ' Nothing, "" and "P" all select the plain "Q:" query; any other entry is
                ' appended, so "U" sends "Q:U".
                If Chg_Axis(cnt) Is Nothing OrElse Chg_Axis(cnt) = "" OrElse Chg_Axis(cnt) = "P" Then
                    SendCmd = "Q:"
                Else
                    SendCmd = "Q:" + Chg_Axis(cnt)
                End If
                RSBuf_Clear()
                If Not SGWrite(SendCmd) Then Throw New Exception
                ' 20 ms between each query and its read.
                System.Threading.Thread.Sleep(20)

                Acc_Axis(cnt) = ""

                Dim CM As Short = 0
                Dim Flg As Boolean = True
                If Not SGRead(Acc_Axis(cnt), CM, Flg) Then Throw New Exception

                Newvalue = Acc_Axis(cnt).Split(",")
                ' In the single-query case the first reply serves all axes, so the loop stops
                ' after it.
                If CmdMax = 0 Then
                    Exit For
                End If

                If Chg_Axis(cnt) Is Nothing OrElse Chg_Axis(cnt) = "" OrElse Chg_Axis(cnt) = "P" Then
                    Unit_Axis(cnt) = Newvalue(cnt)
                Else
                    ' With a unit appended, the first character of the field is dropped, so "u125"
                    ' becomes "125"; an empty field leaves the entry as Nothing, which joins as an
                    ' empty field.
                    If Not Newvalue(cnt) = "" Then Unit_Axis(cnt) = Newvalue(cnt).Substring(1)
                End If

                System.Threading.Thread.Sleep(10)
            Next cnt
            ' Single query: with no unit the three fields are joined unchanged, and with a shared
            ' unit each non-empty field loses its first character. Fields are not trimmed, so the
            ' last one may carry the reply's trailing characters, which callers remove with
            ' TrimEnd.
            If CmdMax = 0 Then
                If Chg_Axis(0) Is Nothing OrElse Chg_Axis(0) = "" Then
                    StatusQ_Unit = Newvalue(0) + "," + Newvalue(1) + "," + Newvalue(2)
                Else
                    For cnt = 0 To 2
                        If Newvalue(cnt) Is Nothing OrElse Newvalue(cnt) = "" Then
                            Unit_Axis(cnt) = ""
                        Else
                            If Chg_Axis(cnt) Is Nothing OrElse Chg_Axis(cnt) = "" OrElse Chg_Axis(cnt) = "P" Then
                                Unit_Axis(cnt) = Newvalue(cnt)
                            Else
                                Unit_Axis(cnt) = Newvalue(cnt).Substring(1)
                            End If
                        End If
                    Next cnt
                    StatusQ_Unit = Unit_Axis(0) + "," + Unit_Axis(1) + "," + Unit_Axis(2)
                End If
            Else
                StatusQ_Unit = Unit_Axis(0) + "," + Unit_Axis(1) + "," + Unit_Axis(2)
            End If

        Catch ex As Exception
            StatusQ_Unit = ""
            Exit Function
        End Try

    End Function

#End Region
End Class
