' Drives one stage axis through text commands. Each command's text comes from SGobj, is sent with
' SGWrite, and the reply is read back with SGRead. Every public operation except the two stop
' commands first takes a per-instance busy flag through Check_2Acc. If the flag is already held,
' the operation returns its default (False, 0 or "") at once. Otherwise it clears the flag on each
' exit path, so later calls are not refused. Motion commands go in two steps, a set-up command and
' then SGobj.Go, and each step counts only when its reply contains "OK" in any letter case.
Imports EvriVio.Mark204
Friend Class IAxes
    Enum IAxisNumber
        Axis1 = 1
        Axis2 = 2
        Axis3 = 3
        Axis4 = 4
    End Enum

    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_CurrentPosition As Short = 0
    Private Const m_def_Name = "Axes:"
    Private Const m_def_Unit = "mm"

    'Property Variables:
    Private m_AxisNumber As IAxisNumber
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_Unit As String

    ''' <summary>
    ''' Busy flag behind Check_2Acc. It is True from a successful Check_2Acc until the owning call
    ''' clears it, so a second operation on this instance in that window is refused.
    ''' </summary>
    Private Acc_Flg As Boolean
    'Warning!!! DO NOT MODIFY THIS FUNCTION!!!

    Private Sub Class_Initialize_Renamed()
        ' Starts on axis 1 with the flag clear, so the first operation can take it.
        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = 0
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        Acc_Flg = False
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Property AxisNumber() As IAxisNumber
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal value As IAxisNumber)
            ' A magnitude above 4 clamps to Axis4, so 9 is stored as 4, while 1 to 4 are stored
            ' unchanged.
            Dim AbsNumber As Short = CShort(Math.Abs(value))
            If AbsNumber > 4 Then
                m_AxisNumber = 4
            Else
                m_AxisNumber = value
            End If
        End Set
    End Property

    Public ReadOnly Property CurrentPosition() As Double
        Get
            ' Each Get reads AxisCpos again for the current axis and caches the result, so a Get
            ' is never a stale read. This property does not take the busy flag.
            m_CurrentPosition = AxisCpos(AxisNumber)
            CurrentPosition = m_CurrentPosition
        End Get
    End Property

    Public Property Name() As String
        Get
            Name = m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property Unit() As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal value As String)
            m_Unit = value
        End Set
    End Property

    Public Function GetPosition() As Integer

        Dim Rdata As String
        Dim Rset As String = ""
        ' When the guard is held, the function returns 0 without touching the flag, because the
        ' flag belongs to the other caller.
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True
        If Not SGWrite(SGobj.StatusQ) Then GoTo Step_LL
        If SGRead(Rset, 0, True) Then
            ' The flag is cleared before parsing, so an exception from Integer.Parse does not
            ' leave this instance locked.
            Acc_Flg = False
            Rdata = SGobj.Get_Coordinate_Value(Rset, AxisNumber)
            ' Spaces are stripped before parsing, so a field of "  -1500" parses to -1500.
            Rdata = Rdata.Replace(" ", "")
            GetPosition = Integer.Parse(Rdata)
        Else
            Acc_Flg = False
            GetPosition = 0
        End If
        Exit Function
Step_LL:
        Acc_Flg = False
        GetPosition = 0
    End Function

    Public Function Move(ByRef Vdata As Integer) As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        ' Relative move: the step count in Vdata is sent for the current axis, then SGobj.Go
        ' starts it. Unlike ResetPosition and the origin commands, no Wait_Ready precedes the
        ' send.
        If Not SGWrite(SGobj.MoveRelativity(AxisNumber, Vdata)) Then GoTo Step_LL
        If SGRead(Rset) Then
            ' UCase plus InStr accepts "OK" anywhere in the reply, in any case. A reply without it
            ' takes the failure path, which releases the flag.
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not SGWrite(SGobj.Go) Then GoTo Step_LL
            If SGRead(Rset) Then
                If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
                ChangeAxisFlg = False
                ' Success needs both waits to return True, first Wait_Ready and then Wait_Stop. A
                ' failure in either reports False.
                If Not Wait_Ready() Then GoTo Step_LL
                If Not Wait_Stop() Then GoTo Step_LL
                Acc_Flg = False
                Move = True
                Exit Function
            End If
        End If
Step_LL:
        Acc_Flg = False
        Move = False

    End Function

    Public Function ResetPosition() As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        ' The axis must report ready before the command is sent, otherwise nothing is written.
        If Not Wait_Ready() Then GoTo Step_LL

        If Not SGWrite(SGobj.ReturnLogicalOrigin(AxisNumber)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            ChangeAxisFlg = False
            If Not Wait_Ready() Then GoTo Step_LL
            Acc_Flg = False
            ResetPosition = True
            Exit Function
        End If
Step_LL:
        Acc_Flg = False
        ResetPosition = False

    End Function

    Public Function ReturnLogicalOrigin(Optional ByRef cPos As Integer = 0) As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not Wait_Ready() Then GoTo Step_LL

        ' Goes back to the logical origin by an absolute move to 0, so it takes the same set-up,
        ' Go and wait path as MoveAbs with Vdata = 0.
        If Not SGWrite(SGobj.MoveAbsolutely(AxisNumber, 0)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not SGWrite(SGobj.Go) Then GoTo Step_LL
            If SGRead(Rset) Then
                If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
                ChangeAxisFlg = False
                If Not Wait_Ready() Then GoTo Step_LL
                If Not Wait_Stop() Then GoTo Step_LL
                Acc_Flg = False
                ReturnLogicalOrigin = True
                Exit Function
            End If
        End If
Step_LL:
        Acc_Flg = False
        ReturnLogicalOrigin = False
    End Function

    Public Function ReturnOrigin() As Boolean
        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not Wait_Ready() Then GoTo Step_LL

        ' A single command with no Go step. Success still waits for Wait_Ready and then Wait_Stop.
        If Not SGWrite(SGobj.ReturnOrigin(AxisNumber)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            ChangeAxisFlg = False
            If Not Wait_Ready() Then GoTo Step_LL
            If Not Wait_Stop() Then GoTo Step_LL
            Acc_Flg = False
            ReturnOrigin = True
            Exit Function
        End If
Step_LL:
        Acc_Flg = False
        ReturnOrigin = False
    End Function

    ''' <summary>
    ''' Is not refused by the busy guard, so it can be issued while another operation runs; it
    ''' releases the guard only when it took it. While WR_Doing is set, it only raises WR_Move_Stp
    ''' and reports True without sending anything.
    ''' </summary>
    Public Function StopStage() As Boolean
        Dim Rset As String = ""
        If WR_Doing Then
            WR_Move_Stp = True
            Return True
        End If
        ' Owned records whether this call took the flag, so it releases the flag only then and
        ' never frees a guard another call holds.
        Dim Owned As Boolean = Check_2Acc()
        If Not SGWrite(SGobj.StopStage(AxisNumber)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Owned Then Acc_Flg = False
            Return True
        End If
Step_LL:
        If Owned Then Acc_Flg = False
        Return False
    End Function

    Public Function StopStageEmergency() As Boolean
        Dim Rset As String = ""
        If WR_Doing Then
            WR_Move_Stp = True
            Return True
        End If
        Dim Owned As Boolean = Check_2Acc()
        ' Follows the StopStage pattern, but the command carries no axis number.
        If Not SGWrite(SGobj.StopStageEmergency()) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Owned Then Acc_Flg = False
            Return True
        End If
Step_LL:
        If Owned Then Acc_Flg = False
        Return False
    End Function

    Public Function FreeHold(ByRef Mode As Boolean) As Boolean
        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not Wait_Ready() Then GoTo Step_LL

        ' Mode is passed through unchanged to SGobj.FreeHold for the current axis. Success then
        ' needs one more Wait_Ready.
        If Not SGWrite(SGobj.FreeHold(AxisNumber, Mode)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not Wait_Ready() Then GoTo Step_LL
            Acc_Flg = False
            FreeHold = True
            Exit Function
        End If
Step_LL:
        Acc_Flg = False
        FreeHold = False
    End Function

    Public Function MoveAbs(ByRef Vdata As Integer) As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not SGWrite(SGobj.MoveAbsolutely(AxisNumber, Vdata)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not SGWrite(SGobj.Go) Then GoTo Step_LL
            If SGRead(Rset) Then
                If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
                ChangeAxisFlg = False
                If Not Wait_Ready() Then GoTo Step_LL
                If Not Wait_Stop() Then GoTo Step_LL
                Acc_Flg = False
                MoveAbs = True
                Exit Function
            End If
        End If
Step_LL:
        Acc_Flg = False
        MoveAbs = False

    End Function

    Public Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        ' Dir_Renamed picks the jog direction. After Go, only Wait_Ready is awaited, not
        ' Wait_Stop.
        If Not SGWrite(SGobj.Jog(AxisNumber, Dir_Renamed)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not SGWrite(SGobj.Go) Then GoTo Step_LL
            If SGRead(Rset) Then
                If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
                If Not Wait_Ready() Then GoTo Step_LL
                Acc_Flg = False
                JogDrive = True
                Exit Function
            End If
        End If
Step_LL:
        Acc_Flg = False
        JogDrive = False

    End Function

    Public Function ResetAlarm() As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not Wait_Ready() Then GoTo Step_LL

        If Not SGWrite(SGobj.ResetAlarm(AxisNumber)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not Wait_Ready() Then GoTo Step_LL
            Acc_Flg = False
            ResetAlarm = True
            Exit Function
        End If
Step_LL:
        Acc_Flg = False
        ResetAlarm = False

    End Function

    Public Function SetStepDivision(ByVal Step_Renamed As Division) As Boolean
        Dim Rset As String = ""
        ' Values outside 0 to 250 return False before the guard is touched, so 300 sends nothing
        ' and leaves the flag as it was.
        If CInt(Step_Renamed) < 0 Or CInt(Step_Renamed) > 250 Then Exit Function
        ' A refused guard jumps past the failure block, so the flag held by the other caller is
        ' not cleared.
        If Not Check_2Acc() Then GoTo Step_LL1
        If Not Wait_Ready() Then GoTo Step_LL
        If Not SGWrite(SGobj.DivisionCount(AxisNumber, Step_Renamed)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            ChangeAxisFlg = False
            If Not Wait_Ready() Then GoTo Step_LL
            Acc_Flg = False
            SetStepDivision = True
            GoTo Step_LL1
        End If
Step_LL:
        Acc_Flg = False
        SetStepDivision = False
Step_LL1:
    End Function

    ''' <summary>
    ''' Test-and-set on Acc_Flg: returns True and sets the flag when it was clear, and returns False
    ''' when it was already set. The check is not atomic across threads.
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

        GetAxisStatus = ""
        Dim Rset As String = ""
        Dim Rdata As String
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not Wait_Ready() Then GoTo Step_LL

        If Not SGWrite(SGobj.Status3()) Then GoTo Step_LL
        ' The flag is released right after the read, so the reply checks below run without holding
        ' it.
        If Not SGRead(Rset, 0, True) Then
            GetAxisStatus = ""
            Acc_Flg = False
            Exit Function
        Else
            Acc_Flg = False
        End If
        If Len(Rset) < 2 Then GoTo Step_LL
        ' Only a reply of at least two characters that starts with "00" is parsed. For example,
        ' "01..." returns "".
        If Not Left(Rset, 2) = "00" Then GoTo Step_LL
        ' The slave status field for the current axis is cut from the full Status3 reply.
        Rdata = in4Get_SlaveStatus_Value(Rset, AxisNumber)
        GetAxisStatus = Rdata
        Exit Function
Step_LL:

        Acc_Flg = False
        GetAxisStatus = ""

    End Function


    Public Function IO_Input() As String

        IO_Input = ""
        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        If Not SGWrite(SGobj.InputIO) Then GoTo Step_LL
        ' The raw reply is returned as it is, with no "OK" check. Any failed step returns "".
        If Not SGRead(Rset) Then GoTo Step_LL
        If Not Wait_Ready() Then GoTo Step_LL
        Acc_Flg = False
        IO_Input = Rset
        Exit Function
Step_LL:
        Acc_Flg = False
        IO_Input = ""

    End Function

    Public Function IO_Output(ByRef Vdata As Short) As Boolean

        Dim Rset As String = ""
        If Not Check_2Acc() Then Exit Function
        WR_Stp = True

        ' Vdata is passed to SGobj.OutputIO as is. The reply must contain "OK", and Wait_Ready
        ' must succeed, before True is returned.
        If Not SGWrite(SGobj.OutputIO(Vdata)) Then GoTo Step_LL
        If SGRead(Rset) Then
            If InStr(1, UCase(Rset), "OK") = 0 Then GoTo Step_LL
            If Not Wait_Ready() Then GoTo Step_LL
            Acc_Flg = False
            IO_Output = True
            Exit Function
        End If
Step_LL:
        Acc_Flg = False
        IO_Output = False

    End Function

End Class
