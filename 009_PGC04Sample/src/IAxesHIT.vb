' Drives one axis of a motion stage controller by sending text commands built by SGobj through
' SGWrite and reading each reply with SGRead. Nearly every command follows one path: take the
' per-instance guard Acc_Flg through Check_2Acc, set the shared WR_Stp flag, write the command,
' read the reply, require "OK" in it, and wait with Wait_Ready_HIT or Wait_Stop_HIT on the same
' axis. The guard is cleared again on both the success and the Err_End paths, so a second call on
' the same instance is refused only while one is in progress. The stop commands and
' GetAxisReadyBusy bend this path so they can run while another command is under way.
Option Strict Off
Option Explicit On


Friend Class IAxesHIT
    Const m_def_AxisNumber As Short = 1
    Const m_def_CurrentPosition As Short = 0
    Const m_def_Name As String = "Axes:"
    Const m_def_Unit As String = "mm"

    Dim m_AxisNumber As Short
    Dim m_CurrentPosition As Double
    Dim m_Name As String
    Dim m_Unit As String

    ''' <summary>
    ''' Per-instance busy guard; True from a successful Check_2Acc until the command that took it
    ''' finishes.
    ''' </summary>
    Dim Acc_Flg As Boolean
    Private Sub Class_Initialize_Renamed()
        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        Acc_Flg = False
    End Sub
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Property AxisNumber() As Short
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal Value As Short)
            ' Values beyond 8 in either direction become 8, so 12 and -9 both store 8, while -3
            ' and 0 are kept as given.
            If Math.Abs(Value) > 8 Then
                m_AxisNumber = 8
            Else
                m_AxisNumber = Value
            End If
        End Set
    End Property
    ReadOnly Property CurrentPosition() As Double
        Get
            ' The axis is asked afresh on each read through AxisCpos, and the cached field only
            ' keeps the last answer.
            m_CurrentPosition = AxisCpos(AxisNumber)
            CurrentPosition = m_CurrentPosition
        End Get
    End Property
    Property Name() As String
        Get
            Name = m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property
    Property Unit() As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal Value As String)
            m_Unit = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when the guard is held, on write or read failure and for a real coordinate of 0,
    ''' so callers cannot tell these apart from the value.
    ''' </summary>
    Public Function GetPosition() As Integer
        Dim Cur_p As String
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        GetPosition = 0
        ' A refused guard exits without touching Acc_Flg, because the call that holds it must be
        ' the one to clear it.
        If Check_2Acc() = False Then Exit Function
        WR_Stp = True

        If SGWrite(SGobj.StatusQ) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then
            GetPosition = 0
            Acc_Flg = False
            Exit Function
        End If

        Acc_Flg = False

        Cur_p = SGobj.Get_Coordinate_Value(tmp_rcv_dat, AxisNumber)
        ' The coordinate comes back as text and is turned into an Integer by implicit conversion,
        ' which Option Strict Off allows.
        GetPosition = Cur_p

        Exit Function
Err_End:
        Acc_Flg = False
        GetPosition = 0
    End Function

    ''' <summary>
    ''' Moves the axis by Vdata relative to where it is, then blocks until the axis reports ready
    ''' and then stopped.
    ''' </summary>
    Public Function Move(ByRef Vdata As Integer) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        ' On a refused guard the function returns its default False, the same as a failed command.
        If Check_2Acc() = False Then Exit Function
        WR_Stp = True

        If SGWrite(SGobj.MoveRelativity(AxisNumber, Vdata)) = False Then GoTo Err_End '相対座標移動（mm指定）

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        ' The reply is upper-cased first, so "ok" or "Ok" anywhere in it also counts as success.
        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ' ChangeAxisFlg is cleared only after the controller accepted the command and before the
        ' wait loops run.
        ChangeAxisFlg = False
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End
        If Wait_Stop_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        Move = True
        Exit Function

Err_End:
        Acc_Flg = False
        Move = False
    End Function

    Public Function ResetPosition() As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True
        ' Waiting for ready before the write keeps the origin command from being sent while the
        ' axis is still busy.
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        If SGWrite(SGobj.ReturnLogicalOrigin(AxisNumber)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ChangeAxisFlg = False
        ' Only readiness is awaited afterwards, not a full stop as in the move commands.
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        ResetPosition = True
        Exit Function

Err_End:
        Acc_Flg = False
        ResetPosition = False
    End Function

    Public Function ReturnLogicalOrigin(Optional ByRef cPos As Integer = 0) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        ' Goes to logical zero as an absolute move to 0, so it shares MoveAbs's command and waits.
        If SGWrite(SGobj.MoveAbsolutely(AxisNumber, 0)) = False Then GoTo Err_End '移動動作

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ChangeAxisFlg = False
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End
        If Wait_Stop_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        ReturnLogicalOrigin = True
        Exit Function

Err_End:
        Acc_Flg = False
        ReturnLogicalOrigin = False
    End Function

    Public Function ReturnOrigin() As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        If SGWrite(SGobj.ReturnOrigin(AxisNumber)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ChangeAxisFlg = False
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End
        If Wait_Stop_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        ReturnOrigin = True
        Exit Function

Err_End:
        Acc_Flg = False
        ReturnOrigin = False
    End Function

    ''' <summary>
    ''' Is not refused while another command holds the guard, and clears it only when it took it.
    ''' </summary>
    Public Function StopStage() As Boolean
        Dim tmp_rcv_dat As String = ""

        ' While another command is in progress, the stop is handed over by raising WR_Move_Stp,
        ' and the call reports True without sending anything.
        If WR_Doing = True Then
            WR_Move_Stp = True
            StopStage = True
            Exit Function
        End If

        Dim Owned As Boolean = Check_2Acc()
        ' The stop command is sent even when Owned is False, so a stop is never blocked by the
        ' guard.
        If SGWrite(SGobj.StopStage(AxisNumber)) = False Then GoTo Err_End

        ' Unlike the other commands, the read is called without a position argument.
        If SGRead(tmp_rcv_dat) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        If Owned Then Acc_Flg = False
        StopStage = True
        Exit Function

Err_End:
        If Owned Then Acc_Flg = False
        StopStage = False
    End Function

    Public Function StopStageEmergency() As Boolean
        Dim tmp_rcv_dat As String = ""

        If WR_Doing = True Then
            WR_Move_Stp = True
            StopStageEmergency = True
            Exit Function
        End If

        Dim Owned As Boolean = Check_2Acc()
        ' The emergency stop command takes no axis number.
        If SGWrite(SGobj.StopStageEmergency) = False Then GoTo Err_End

        If SGRead(tmp_rcv_dat) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        If Owned Then Acc_Flg = False
        StopStageEmergency = True
        Exit Function

Err_End:
        If Owned Then Acc_Flg = False
        StopStageEmergency = False
    End Function

    Public Function FreeHold(ByRef Mode As Boolean) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        ' Mode is passed on unchanged to the command builder.
        If SGWrite(SGobj.FreeHold(AxisNumber, Mode)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ' Success waits only for ready, not for a stop.
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        FreeHold = True
        Exit Function

Err_End:
        Acc_Flg = False
        FreeHold = False
    End Function

    ''' <summary>
    ''' Like Move but with Vdata as a target coordinate instead of an offset.
    ''' </summary>
    Public Function MoveAbs(ByRef Vdata As Integer) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True

        If SGWrite(SGobj.MoveAbsolutely(AxisNumber, Vdata)) = False Then GoTo Err_End '移動動作

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ChangeAxisFlg = False
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End
        If Wait_Stop_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        MoveAbs = True
        Exit Function

Err_End:
        Acc_Flg = False
        MoveAbs = False
    End Function

    Public Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True

        ' The Boolean picks the jog direction and is handed to the command builder.
        If SGWrite(SGobj.Jog(AxisNumber, Dir_Renamed)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ' The jog returns once the axis is ready and does not wait for it to stop.
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        JogDrive = True
        Exit Function

Err_End:
        Acc_Flg = False
        JogDrive = False
    End Function

    Public Function ResetAlarm() As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        ' The reset is sent only after the axis reports ready.
        If SGWrite(SGobj.ResetAlarm(AxisNumber)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        ResetAlarm = True
        Exit Function

Err_End:
        Acc_Flg = False
        ResetAlarm = False
    End Function

    Public Function SetStepDivision(ByVal Step_Renamed As Short) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        ' Values below 0 or above 250 return False before the guard is taken, so Acc_Flg stays
        ' untouched; 0 and 250 themselves are accepted.
        If Step_Renamed < 0 Or Step_Renamed > 250 Then Exit Function

        If Check_2Acc() = False Then Exit Function
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        If SGWrite(SGobj.DivisionCount(AxisNumber, Step_Renamed)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        ChangeAxisFlg = False
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        SetStepDivision = True
        Exit Function

Err_End:
        Acc_Flg = False
        SetStepDivision = False
    End Function

    ''' <summary>
    ''' Test-and-set on Acc_Flg: returns True and marks the instance busy when it was free,
    ''' otherwise returns False and leaves the flag set.
    ''' </summary>
    Private Function Check_2Acc() As Boolean

        If Acc_Flg = True Then
            Check_2Acc = False
            Exit Function
        End If

        Acc_Flg = True
        Check_2Acc = True

    End Function

    Public Function GetAxisStatus() As String
        Dim rslt As String
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        GetAxisStatus = ""
        If Check_2Acc() = False Then Exit Function
        WR_Stp = True
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        If SGWrite(SGobj.Status3) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then
            GetAxisStatus = ""
            Acc_Flg = False
            Exit Function
        End If

        ' The guard is released as soon as the reply is in, because the checks below only inspect
        ' the reply and need no further access.
        Acc_Flg = False

        ' A reply shorter than two characters is rejected before Left is applied, so "0" alone
        ' fails.
        If Len(tmp_rcv_dat) < 2 Then GoTo Err_End
        ' Only replies that start with "00" are parsed; anything else yields "".
        If Left(tmp_rcv_dat, 2) <> "00" Then GoTo Err_End

        rslt = in8Get_SlaveStatus_Value(tmp_rcv_dat, _
                                        AxisNumber)
        GetAxisStatus = rslt

        Exit Function

Err_End:
        Acc_Flg = False
        GetAxisStatus = ""

    End Function

    ''' <summary>
    ''' Takes no guard and does not set WR_Stp, so it can poll ready/busy while another command
    ''' holds Acc_Flg.
    ''' </summary>
    Public Function GetAxisReadyBusy() As String
        Dim rslt As String
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If SGWrite(SGobj.Status2) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then
            GetAxisReadyBusy = ""
            Exit Function
        End If

        ' The ready/busy text for this axis is picked out of the Status2 reply.
        rslt = in8Get_HITStage_ReadyBusy(tmp_rcv_dat, _
                                            AxisNumber)

        GetAxisReadyBusy = rslt
        Exit Function

Err_End:
        GetAxisReadyBusy = ""

    End Function

    ''' <summary>
    ''' Returns the raw reply text, with no "OK" check, and "" on any failure or a refused guard.
    ''' </summary>
    Public Function IO_Input() As String
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        IO_Input = ""
        If Check_2Acc() = False Then Exit Function
        WR_Stp = True

        If SGWrite(SGobj.InputIO) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        ' The reply is returned only after the axis reports ready; a failed wait discards it.
        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        IO_Input = tmp_rcv_dat
        Exit Function

Err_End:
        Acc_Flg = False
        IO_Input = ""

    End Function

    ''' <summary>
    ''' Unlike IO_Input, this one requires "OK" in the reply before waiting for ready.
    ''' </summary>
    Public Function IO_Output(ByRef Vdata As Short) As Boolean
        Dim tmp_get_cp As Integer
        Dim tmp_rcv_dat As String = ""

        If Check_2Acc() = False Then Exit Function
        WR_Stp = True

        ' The output value goes to the command builder without any range check here.
        If SGWrite(SGobj.OutputIO(Vdata)) = False Then GoTo Err_End

        tmp_get_cp = 0
        If SGRead(tmp_rcv_dat, tmp_get_cp) = False Then GoTo Err_End

        If InStr(1, UCase(tmp_rcv_dat), "OK") = 0 Then GoTo Err_End

        If Wait_Ready_HIT(AxisNumber) = False Then GoTo Err_End

        Acc_Flg = False
        IO_Output = True
        Exit Function

Err_End:
        Acc_Flg = False
        IO_Output = False
    End Function

End Class
