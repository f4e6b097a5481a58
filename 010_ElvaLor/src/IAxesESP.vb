Friend Class IAxesESP
    '構造体変数
    'EEPROM
    Private m_Dev(2) As Boolean
    ''' <summary>
    ''' These per-axis arrays and m_Hold are only stored and handed back through their properties;
    ''' no method here reads them. Each setter ignores Nothing and otherwise keeps the caller's
    ''' array object itself rather than a copy, so later changes made by the caller show through the
    ''' getter.
    ''' </summary>
    Private m_Dist(2) As Integer
    Private m_Dir(2) As Boolean
    ''' <summary>
    ''' A 3 by 3 array (indexes 0-2 in both dimensions), separate from the Speed arrays passed to
    ''' SetSpeed and from the mdlCommon.CurrentSpeed values that EndProc sends.
    ''' </summary>
    Private m_Speed(2, 2) As Integer
    'RAM
    Private m_Hold(2) As Boolean
    ''' <summary>
    ''' The wait loops and EndProc write these labels at indexes 0-2, so three labels are needed.
    ''' </summary>
    Private m_CurPos(2) As System.Windows.Forms.Label
    ''' <summary>
    ''' EndProc writes "Status：" text into indexes 0-2 for the axes selected by Axis_Flg. The array
    ''' itself is never Nothing, since it starts with three elements and the setter refuses Nothing,
    ''' so each label EndProc reaches must be assigned or its Try ends in the error message box.
    ''' </summary>
    Private m_Limit(2) As System.Windows.Forms.Label

    ''' <summary>
    ''' Defaults applied by the constructor; the setters can change AxisNumber, Name and Unit
    ''' afterwards, while CurrentPosition is re-read on every access.
    ''' </summary>
    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_CurrentPosition As Short = 0
    Private Const m_def_Name As String = "Axes:"
    Private Const m_def_Unit As String = "mm"

    'プロパティ変数:
    Private m_AxisNumber As Short
    ''' <summary>
    ''' Cache of the last value read through CurrentPosition; nothing else in this class reads it.
    ''' </summary>
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_Unit As String

    ''' <summary>
    ''' Re-entry guard owned by Check_2Acc. A method that gets True from Check_2Acc must clear it on
    ''' every exit, which the guarded methods do in Finally blocks or before each Return and Throw.
    ''' </summary>
    Private Acc_Flg As Boolean
    ''' <summary>
    ''' Counts Timer2 ticks since a wait method reset it; with the 1000 ms interval set in
    ''' Class_Initialize_Renamed that is about one count per second, compared with CmdTimOut in
    ''' Wait_Ready_ESP.
    ''' </summary>
    Private Timer2Count As Integer
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread only while messages are processed, so the
    ''' count advances during the wait loops only because they call Application.DoEvents.
    ''' </summary>
    Private WithEvents Timer2 As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Stop request raised by StopStage and StopStageEmergency while WR_Doing is True; the wait
    ''' method that sees it clears it, sends Esp_SetST to each axis selected by Axis_Flg and then
    ''' raises WR_Stp.
    ''' </summary>
    Public WR_Move_Stp As Boolean

    Public Property Dev() As Boolean()
        Get
            Return m_Dev
        End Get
        Set(ByVal value As Boolean())
            If value IsNot Nothing Then
                m_Dev = value
            End If
        End Set
    End Property

    Public Property Dist() As Integer()
        Get
            Return m_Dist
        End Get
        Set(ByVal value As Integer())
            If value IsNot Nothing Then
                m_Dist = value
            End If
        End Set
    End Property

    Public Property Dir() As Boolean()
        Get
            Return m_Dir
        End Get
        Set(ByVal value As Boolean())
            If value IsNot Nothing Then
                m_Dir = value
            End If
        End Set
    End Property

    Public Property Speed() As Integer(,)
        Get
            Return m_Speed
        End Get
        Set(ByVal value As Integer(,))
            If value IsNot Nothing Then
                m_Speed = value
            End If
        End Set
    End Property

    Public Property Hold() As Boolean()
        Get
            Return m_Hold
        End Get
        Set(ByVal value As Boolean())
            If value IsNot Nothing Then
                m_Hold = value
            End If
        End Set
    End Property

    Public Property CurPos() As System.Windows.Forms.Label()
        Get
            Return m_CurPos
        End Get
        Set(ByVal value As System.Windows.Forms.Label())
            If value IsNot Nothing Then
                m_CurPos = value
            End If
        End Set
    End Property

    Public Property Limit() As System.Windows.Forms.Label()
        Get
            Return m_Limit
        End Get
        Set(ByVal value As System.Windows.Forms.Label())
            If value IsNot Nothing Then
                m_Limit = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Called only from New, so these defaults are in place before any caller can set a property;
    ''' Timer2 stays disabled until a wait method enables it.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_AxisNumber = m_def_AxisNumber
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        Acc_Flg = False
        Timer2.Interval = 1000
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    '============================================================
    ' プロパティ:AxisNumber
    ' 機能　　　:軸番号設定。
    '============================================================
    Public Property AxisNumber() As Short
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal Value As Short)
            ' Only magnitudes above 8 are clamped, and always to 8: 12 and -12 both store 8, while
            ' -3 is stored unchanged. The stored value is what AxisCpos, In8Get_SlaveStatus_Value
            ' and In8Get_HITStage_ReadyBusy receive.
            If Math.Abs(Value) > 8 Then
                m_AxisNumber = 8
            Else
                m_AxisNumber = Value
            End If
        End Set
    End Property

    '============================================================
    ' プロパティ:CurrentPosition
    ' 機能　　　:現在位置。
    '============================================================
    Public ReadOnly Property CurrentPosition() As Double
        Get
            '現在位置読込み
            m_CurrentPosition = AxisCpos(AxisNumber)
            ' Every read queries AxisCpos afresh with the current AxisNumber; the field only keeps
            ' the last result.
            CurrentPosition = m_CurrentPosition
        End Get
    End Property

    '============================================================
    ' プロパティ:Name
    ' 機能　　　:軸名称設定。
    '============================================================
    Public Property Name() As String
        Get
            Name = m_Name
        End Get
        Set(ByVal Value As String)
            ' Stored as given, Nothing included; no method of this class reads Name or Unit.
            m_Name = Value
        End Set
    End Property

    '============================================================
    ' プロパティ:Unit
    ' 機能　　　:単位設定。
    '============================================================
    Public Property Unit() As String
        Get
            Unit = m_Unit
        End Get
        Set(ByVal Value As String)
            m_Unit = Value
        End Set
    End Property

    Private Sub Timer2_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer2.Tick
        ' Counted only while Timer2 is enabled; each wait method resets the count to 0 before
        ' enabling it and disables the timer in its Finally block.
        Timer2Count += 1
    End Sub

    ''' <summary>
    ''' Returns the position of axis 1, 2 or 3 from one StatusPosition query. Every failure,
    ''' including a busy re-entry guard, an axis outside 1-3, an empty reply or a non-numeric field,
    ''' returns 0, which cannot be told apart from a real position of 0.
    ''' </summary>
    Public Function GetPosition(ByVal Axis As Integer) As Double
        ' Raising WR_Stp makes a wait loop that checks it on its next pass end with True; most
        ' public methods here begin the same way.
        WR_Stp = True
        ' If another guarded call is in progress, return at once without touching Acc_Flg, which
        ' belongs to that call.
        If Check_2Acc() = False Then
            Return 0
        End If
        Try
            ' The axis check sits inside the Try, so an invalid axis also ends in 0 and still
            ' releases Acc_Flg in the Finally block.
            If Axis < 1 Or 3 < Axis Then
                Throw New Exception
            End If
            Dim TMP_TDdta As String
            Dim TMP_TDResult() As String
            Dim TMP_CP As Double
            TMP_TDdta = StatusPosition(UnitStr)
            If TMP_TDdta = "" Then
                Throw New Exception
            End If
            TMP_TDdta = TMP_TDdta.TrimEnd
            TMP_TDResult = TMP_TDdta.Split(",")
            If TMP_TDResult Is Nothing OrElse TMP_TDResult.Length < 3 Then
                Throw New Exception
            End If
            ' Example: a position string "1.5, -2,3" with Axis 2 picks " -2", removes the space
            ' and converts "-2" to -2.0. The implicit string-to-Double conversion throws for text
            ' that is not a number, which lands in the Catch and gives 0.
            TMP_CP = TMP_TDResult(Axis - 1).Replace(" ", "")
            GetPosition = TMP_CP
        Catch ex As Exception
            GetPosition = 0
        Finally
            ' Cleared here because Check_2Acc set it above; the early return at the guard comes
            ' before the Try, so this block does not run then.
            Acc_Flg = False
        End Try
    End Function

    ''' <summary>
    ''' Packs the reply characters into one integer with Data(0) as the lowest byte. For example,
    ''' "AB" gives 65 + 66 * 256 = &amp;H4241. Bit &amp;H400 &lt;&lt; i belongs to axis i + 1, which
    ''' is bits 2, 3 and 4 of the second character. Returns True only when every axis selected by
    ''' the zero-based code has its bit set (0-2 single, 3 = 1+2, 4 = 1+3, 5 = 2+3, 6 = all, and -1
    ''' = all, which Move, MoveAbs and JOG pass for their all-axes code 0). An empty Data or an
    ''' unknown code returns False.
    ''' </summary>
    Private Function IsFreeHold(ByVal Axis As Integer, ByVal Data As String) As Boolean
        Dim kadou As Integer = 0
        For i As Integer = 0 To Data.Length - 1
            kadou = kadou << 8
            Dim kindata As Char = Data(Data.Length - 1 - i)
            kadou += Asc(kindata)
        Next
        Dim AxisUsed As Integer() = New Integer(2) {}
        If Axis = 6 Or Axis = -1 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 1
            AxisUsed(2) = 1
        ElseIf Axis = 0 Then
            AxisUsed(0) = 1
        ElseIf Axis = 1 Then
            AxisUsed(1) = 1
        ElseIf Axis = 2 Then
            AxisUsed(2) = 1
        ElseIf Axis = 3 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 1
        ElseIf Axis = 4 Then
            AxisUsed(0) = 1
            AxisUsed(2) = 1
        ElseIf Axis = 5 Then
            AxisUsed(1) = 1
            AxisUsed(2) = 1
        End If
        For i As Integer = 0 To 2
            If AxisUsed(i) = 1 Then
                ' The And result is converted to Boolean, so any nonzero result counts as set and
                ' the loop keeps going to the next selected axis.
                If (kadou And (&H400 << i)) Then
                    IsFreeHold = True
                Else
                    IsFreeHold = False
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Relative move by Vdata(0..2) of the axes selected by Axis (1-3 single, 4 = 1+2, 5 = 1+3, 6 =
    ''' 2+3, 0 and 7 = all three). Failure is signalled only by throwing a plain Exception; this
    ''' function never returns False. After sending, it waits for the stage to stop and runs
    ''' EndProc, which restores stored speeds when SpdFlg is True.
    ''' </summary>
    Public Function Move(ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim ESPdta, tmpesp As String
        Dim AxisUsed(2) As Integer
        Try
            ESPdta = ""
            WR_Stp = True
            For i As Integer = 0 To 2
                ' All three entries are checked even when their axis is not selected, so Vdata
                ' needs at least three elements. CInt rounds halves to even and throws beyond the
                ' Integer range: 999999999.4 rounds to 999999999 and passes, 999999999.6 rounds to
                ' 1000000000 and fails. Any exception here ends in the outer Throw.
                If (System.Math.Abs(CInt(Vdata(i))) > 999999999) Then
                    Throw New Exception
                End If
            Next i
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            For i As Integer = 0 To 2
                If AxisUsed(i) = 1 Then
                    'フリーホールド状態チェック
                    ESPdta = GetFreeHold()
                    ' The free-hold state is queried again for each selected axis, and Axis - 1
                    ' turns this method's code into IsFreeHold's zero-based one: 4 (axes 1+2)
                    ' becomes 3, 0 becomes -1 and 7 becomes 6, both meaning all axes. GetFreeHold
                    ' returns "" while another guarded call holds Acc_Flg, and IsFreeHold rejects
                    ' an empty reply, so the move then throws.
                    If IsFreeHold(Axis - 1, ESPdta) = False Then
                        Throw New Exception
                    End If
                    ' The distance goes to one axis per command, axis i + 1, and its reply must
                    ' start with "0" before the next axis is sent; a failure at a later axis
                    ' leaves the commands for earlier axes already sent.
                    tmpesp = Cmd_ESP.Esp_SetPR(i + 1, Vdata(i))
                    If SGWrite(tmpesp) = False Then
                        Throw New Exception
                    End If
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    ' Chars(0) throws on an empty reply, which also ends in the Catch.
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                End If
            Next
            ' ChangeAxisFlg is cleared right before waiting so a leftover value cannot end
            ' Wait_Ready_ESP at once; WR_Stp needs no clearing here because Wait_Ready_ESP resets
            ' it on entry.
            ChangeAxisFlg = False
            ' Wait_Ready_ESP returns True both when the stage reports no motion and when a flag
            ' ends the wait early, so True here does not by itself show that the axes have
            ' stopped.
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            Threading.Thread.Sleep(100)
            ' EndProc reads Axis_Flg, not this method's Axis, to choose which axes' limits to show
            ' and which axis code to use for the speed restore.
            If EndProc(SpdFlg) = False Then
                Throw New Exception
            End If
            Move = True
        Catch ex As Exception
            ' The caught exception, such as an overflow from CInt, is replaced by a plain
            ' Exception, so callers learn only that the move failed.
            Throw New Exception
        End Try
    End Function

    ''' <summary>
    ''' Absolute move: the same range check, axis codes, free-hold test, waiting and EndProc call as
    ''' Move, but each selected axis gets Esp_SetPA with its Vdata target instead of a relative
    ''' distance. Like Move it never returns False and reports any failure only by throwing a plain
    ''' Exception; Acc_Flg is touched only inside GetFreeHold.
    ''' </summary>
    Public Function MoveAbs(ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim ESPdta, tmpesp As String
        Dim AxisUsed(2) As Integer
        Try
            ESPdta = ""
            WR_Stp = True
            For i As Integer = 0 To 2
                If (System.Math.Abs(CInt(Vdata(i))) > 999999999) Then
                    Throw New Exception
                End If
            Next i
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            For i As Integer = 0 To 2
                If AxisUsed(i) = 1 Then
                    'フリーホールド状態チェック
                    ESPdta = GetFreeHold()
                    If IsFreeHold(Axis - 1, ESPdta) = False Then
                        Throw New Exception
                    End If
                    ' Targets for unselected axes are range-checked above but never sent.
                    tmpesp = Cmd_ESP.Esp_SetPA(i + 1, Vdata(i))
                    If SGWrite(tmpesp) = False Then
                        Throw New Exception
                    End If
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                End If
            Next
            ChangeAxisFlg = False
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            Threading.Thread.Sleep(100)
            If EndProc(SpdFlg) = False Then
                Throw New Exception
            End If
            MoveAbs = True
        Catch ex As Exception
            Throw New Exception
        End Try
    End Function

    ''' <summary>
    ''' Same flow as Move, but only the sign of each Vdata entry is used: negative sends "-", zero
    ''' or positive sends "+". The magnitudes are still range-checked. EndProc is called without a
    ''' speed restore.
    ''' </summary>
    Public Function JOG(ByVal Axis As Integer, ByRef Vdata() As Double, Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim TMPESP, ESPdta As String
        Dim AxisUsed(2) As Integer
        Try
            ESPdta = ""
            WR_Stp = True
            For i As Integer = 0 To 2
                If (System.Math.Abs(CInt(Vdata(i))) > 999999999) Then
                    Throw New Exception
                End If
            Next i
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            For i As Integer = 0 To 2
                If AxisUsed(i) = 1 Then
                    'フリーホールド状態チェック
                    ESPdta = GetFreeHold()
                    If IsFreeHold(Axis - 1, ESPdta) = False Then
                        Throw New Exception
                    End If
                    Dim Sgn As String
                    If Vdata(i) < 0 Then Sgn = "-" Else Sgn = "+"
                    ' Esp_SetMV receives only the axis number and the sign, no distance;
                    ' Wait_Ready_ESP then blocks until the poll shows no motion or a flag ends the
                    ' wait.
                    TMPESP = Cmd_ESP.Esp_SetMV(i + 1, Sgn)
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                End If
            Next
            ChangeAxisFlg = False
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            Threading.Thread.Sleep(100)
            If EndProc() = False Then
                Throw New Exception
            End If
            JOG = True
        Catch ex As Exception
            Throw New Exception
        End Try
    End Function

    ''' <summary>
    ''' Sends Esp_SetDH with "0" to each axis selected by the 1-based code (0 and 7 select all),
    ''' waiting for idle both before and after. It does not run EndProc, so only the CurPos labels
    ''' refreshed by Wait_Ready_ESP change, and every failure returns False.
    ''' </summary>
    Public Function ResetPosition(ByVal Axis As Integer) As Boolean
        Dim i As Integer
        Dim ESPdta, TMPESP As String
        Dim AxisUsed(2) As Integer
        Dim msg(2) As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            ESPdta = ""
            ' Waiting comes before the axis code is checked, so an invalid code still waits for
            ' idle and only then returns False.
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            For i = 0 To 2
                If AxisUsed(i) = 1 Then
                    TMPESP = Cmd_ESP.Esp_SetDH(i + 1, "0")
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    ' A 50 ms pause sits between each write and its read here, while Move, MoveAbs
                    ' and JOG read straight after writing.
                    Threading.Thread.Sleep(50)
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                End If
            Next
            ChangeAxisFlg = False
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Absolute move to 0 on each selected axis using Esp_SetPA with "0", then waits and runs
    ''' EndProc.
    ''' </summary>
    Public Function ReturnLogicalOrigin(ByVal Axis As Integer) As Boolean
        Dim ESPdta As String
        Dim AxisUsed(2) As Integer
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            Dim i As Integer
            Dim TMPESP As String
            ESPdta = ""
            ' Waits for idle before sending, as ResetPosition does; an invalid axis code then
            ' returns False without any command.
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            For i = 0 To 2
                If AxisUsed(i) = 1 Then
                    ' Every selected axis gets the same target "0", sent in turn from axis 1 to
                    ' axis 3, each acknowledged before the next.
                    TMPESP = Cmd_ESP.Esp_SetPA(i + 1, "0")
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Threading.Thread.Sleep(50)
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                End If
            Next
            ChangeAxisFlg = False
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            Threading.Thread.Sleep(100)
            If EndProc() = False Then
                Throw New Exception
            End If
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Homes the axes selected by the 1-based code. For 0 and 7 it sends Esp_SetSH with "0" to all
    ''' three axes and then one Esp_SetOR for axis 0; for other codes each selected axis gets its
    ''' own Esp_SetSH then Esp_SetOR, with no wait for motion between axes. One Wait_Ready_ESP and
    ''' EndProc follow either path, and every failure returns False.
    ''' </summary>
    Public Function ReturnOrigin(ByVal Axis As Integer) As Boolean
        Dim TMPESP, ESPdta As String
        Dim tmpi As Integer
        Dim AxisUsed(2) As Integer
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            ESPdta = ""
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            ' === 07.01.31 ADD ===
            If Axis = 0 Or Axis = 7 Then
                ' 合成軸の時
                ' 軸S/W原点位置original位置復帰パラメータを変更
                For tmpi = 0 To 2
                    TMPESP = Cmd_ESP.Esp_SetSH(tmpi + 1, "0")
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Threading.Thread.Sleep(50)
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                Next
                ' 合成軸原点復帰
                TMPESP = Cmd_ESP.Esp_SetOR(0, 1)
                If SGWrite(TMPESP) = False Then
                    Throw New Exception
                End If
                Threading.Thread.Sleep(50)
                Dim n2 As Short = 0
                If SGRead(ESPdta, n2, True) = False Then
                    Throw New Exception
                End If
                If ESPdta.Chars(0) <> "0" Then
                    Throw New Exception
                End If
            Else
                ' Example: code 6 selects axes 2 and 3, so the sequence is SH and OR for axis 2,
                ' then SH and OR for axis 3, each write followed by a 50 ms pause and a reply that
                ' must start with "0".
                For tmpi = 0 To 2
                    If AxisUsed(tmpi) = 1 Then
                        ' 軸S/W原点位置original位置復帰パラメータを変更
                        TMPESP = Cmd_ESP.Esp_SetSH(tmpi + 1, "0")
                        If SGWrite(TMPESP) = False Then
                            Throw New Exception
                        End If
                        Threading.Thread.Sleep(50)
                        Dim n As Short = 0
                        If SGRead(ESPdta, n, True) = False Then
                            Throw New Exception
                        End If
                        If ESPdta.Chars(0) <> "0" Then
                            Throw New Exception
                        End If
                        ' 軸原点復帰
                        TMPESP = Cmd_ESP.Esp_SetOR(tmpi + 1, 1)
                        If SGWrite(TMPESP) = False Then
                            Throw New Exception
                        End If
                        Threading.Thread.Sleep(50)
                        Dim n2 As Short = 0
                        If SGRead(ESPdta, n2, True) = False Then
                            Throw New Exception
                        End If
                        If ESPdta.Chars(0) <> "0" Then
                            Throw New Exception
                        End If
                    End If
                Next tmpi
            End If
            ' ===========================

            ChangeAxisFlg = False
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            Threading.Thread.Sleep(100)
            If EndProc() = False Then
                Throw New Exception
            End If
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Stops the axes selected by the 1-based code without the Acc_Flg guard or WR_Stp, so it can
    ''' be called while another operation is waiting. Code 7 sends one Esp_SetST(0), while code 0,
    ''' which also selects all axes, sends Esp_SetST for axes 1, 2 and 3 one by one.
    ''' </summary>
    Public Function StopStage(ByVal Axis As Integer) As Boolean
        Dim ESPdta, TMPESP As String
        Dim AxisUsed(2) As Integer
        Try
            ESPdta = ""
            ' While a wait loop runs, the stop is only requested: True is returned before any
            ' command is sent, and the loop reads WR_Move_Stp and sends the stops itself for the
            ' axes in Axis_Flg, not for this Axis.
            If WR_Doing = True Then
                WR_Move_Stp = True
                Return True
            End If
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If
            If Axis = 0 Or Axis = 7 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 1 Then
                AxisUsed(0) = 1
            ElseIf Axis = 2 Then
                AxisUsed(1) = 1
            ElseIf Axis = 3 Then
                AxisUsed(2) = 1
            ElseIf Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
            ElseIf Axis = 5 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
            ElseIf Axis = 6 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            End If
            If Axis = 7 Then
                TMPESP = Cmd_ESP.Esp_SetST(0)
                If SGWrite(TMPESP) = False Then
                    Throw New Exception
                End If
                Dim n As Short = 0
                If SGRead(ESPdta, n, True) = False Then
                    Throw New Exception
                End If
                If ESPdta.Chars(0) <> "0" Then
                    Throw New Exception
                End If
            Else
                For i As Integer = 0 To 2
                    If AxisUsed(i) = 1 Then
                        TMPESP = Cmd_ESP.Esp_SetST(i + 1)
                        If SGWrite(TMPESP) = False Then
                            Throw New Exception
                        End If
                        Dim n As Short = 0
                        If SGRead(ESPdta, n, True) = False Then
                            Throw New Exception
                        End If
                        If ESPdta.Chars(0) <> "0" Then
                            Throw New Exception
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends a single Esp_SetAB(1) when no wait loop is running. While WR_Doing is True it takes
    ''' the same path as StopStage, so the running loop sends Esp_SetST per axis instead of this
    ''' command.
    ''' </summary>
    Public Function StopStageEmergency() As Boolean
        Try
            Dim ESPdta, TMPESP As String
            ESPdta = ""
            If WR_Doing = True Then
                WR_Move_Stp = True
                Return True
            End If
            TMPESP = Cmd_ESP.Esp_SetAB(1)
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            End If
            Dim n As Short = 0
            If SGRead(ESPdta, n, True) = False Then
                Throw New Exception
            End If
            If ESPdta.Chars(0) <> "0" Then
                Throw New Exception
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Mode True sends Esp_SetMO and False sends Esp_SetMF to each axis the 1-based code selects;
    ''' for example code 5 with Mode False sends Esp_SetMF to axes 1 and 3 and skips axis 2. Each
    ''' command must be acknowledged with "0" and is followed by its own Wait_Ready_ESP before the
    ''' next axis.
    ''' </summary>
    Public Function FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As Boolean
        Dim ESPdta, TMPESP As String
        ESPdta = ""
        Dim msg(2) As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            TMPESP = ""
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            ' A code outside 0-7 fills no entry; VB string comparison treats the Nothing entries
            ' as equal to "", so no command is sent and the method returns True.
            If Axis = 0 Or Axis = 7 Then
                If Mode = True Then
                    msg(0) = "1"
                    msg(1) = "1"
                    msg(2) = "1"
                Else
                    msg(0) = "0"
                    msg(1) = "0"
                    msg(2) = "0"
                End If
            ElseIf Axis = 1 Then
                If Mode = True Then
                    msg(0) = "1"
                    msg(1) = ""
                    msg(2) = ""
                Else
                    msg(0) = "0"
                    msg(1) = ""
                    msg(2) = ""
                End If
            ElseIf Axis = 2 Then
                If Mode = True Then
                    msg(1) = "1"
                    msg(0) = ""
                    msg(2) = ""
                Else
                    msg(1) = "0"
                    msg(0) = ""
                    msg(2) = ""
                End If
            ElseIf Axis = 3 Then
                If Mode = True Then
                    msg(0) = ""
                    msg(1) = ""
                    msg(2) = "1"
                Else
                    msg(0) = ""
                    msg(1) = ""
                    msg(2) = "0"
                End If
            ElseIf Axis = 4 Then
                If Mode = True Then
                    msg(0) = "1"
                    msg(1) = "1"
                    msg(2) = ""
                Else
                    msg(0) = "0"
                    msg(1) = "0"
                    msg(2) = ""
                End If
            ElseIf Axis = 5 Then
                If Mode = True Then
                    msg(0) = "1"
                    msg(2) = "1"
                    msg(1) = ""
                Else
                    msg(0) = "0"
                    msg(2) = "0"
                    msg(1) = ""
                End If
            ElseIf Axis = 6 Then
                If Mode = True Then
                    msg(1) = "1"
                    msg(2) = "1"
                    msg(0) = ""
                Else
                    msg(1) = "0"
                    msg(2) = "0"
                    msg(0) = ""
                End If
            End If
            For i As Integer = 0 To 2
                If msg(i) = "1" Then
                    TMPESP = Cmd_ESP.Esp_SetMO(i + 1)
                ElseIf msg(i) = "0" Then
                    TMPESP = Cmd_ESP.Esp_SetMF(i + 1)
                End If
                ' Entries left "" mark unselected axes and are skipped, so TMPESP from an earlier
                ' pass is never resent.
                If msg(i) <> "" Then
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                    If Wait_Ready_ESP() = False Then
                        Throw New Exception
                    End If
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
    ''' Sends one command built by Cmd_ESP.Jog from the axis code and the direction flags, checks
    ''' for a "0" reply and then blocks in Wait_Ready_ESP until motion ends or a flag ends the wait.
    ''' No EndProc follows, so the Limit labels are not refreshed.
    ''' </summary>
    Public Function JogDrive(ByVal Axis As Integer, ByVal tDir() As Boolean) As Boolean
        Dim ESPdta, TMPESP As String
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        Try
            ESPdta = ""
            TMPESP = Cmd_ESP.Jog(Axis, tDir)
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            End If
            Dim n As Short = 0
            If SGRead(ESPdta, n, True) = False Then
                Throw New Exception
            End If
            If ESPdta.Chars(0) <> "0" Then
                Throw New Exception
            End If
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
        Catch ex As Exception
            Return False
        Finally
            Acc_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends speed (Esp_SetVA) and acceleration (Esp_SetAC) to the axes selected by the 1-based
    ''' code, after waiting for idle. Speed and Acceralate are indexed by axis - 1, so both need an
    ''' entry for every selected axis; a code outside 0-7 selects nothing and returns True.
    ''' </summary>
    Public Function SetSpeed(ByVal Axis As Integer, ByVal Speed() As Double, ByVal Acceralate() As Double) As Boolean
        Dim ESPdta As String
        Try
            ESPdta = ""
            WR_Stp = True
            If Wait_Ready_ESP() = False Then
                Throw New Exception
            End If
            Dim AxisCnt As Integer
            Dim CalcAxis As Integer
            ' AxisCnt is how many axes to visit and CalcAxis the first; the loop steps CalcAxis by
            ' 1, or by 2 for code 5. So 4 gives axes 1 and 2, 5 gives 1 and 3, 6 gives 2 and 3,
            ' and 0 or 7 give 1, 2 and 3.
            If Axis = 1 Or Axis = 2 Or Axis = 3 Then
                AxisCnt = 1
                CalcAxis = Axis
            ElseIf Axis = 4 Or Axis = 5 Then
                AxisCnt = 2
                CalcAxis = 1
            ElseIf Axis = 6 Then
                AxisCnt = 2
                CalcAxis = 2
            ElseIf Axis = 0 Or Axis = 7 Then
                AxisCnt = 3
                CalcAxis = 1
            Else
                AxisCnt = 0
            End If
            Dim index As Integer
            For index = 1 To AxisCnt
                ' An axis whose speed or acceleration is 0 is skipped entirely, so this call sends
                ' nothing for it.
                If Speed(CalcAxis - 1) <> 0 And Acceralate(CalcAxis - 1) <> 0 Then
                    Dim TMPESP As String
                    ' The invariant culture always writes a period as decimal separator, so 2.5
                    ' becomes "2.5" whatever the system locale; the acceleration is handed to
                    ' Esp_SetAC as a Double.
                    TMPESP = Cmd_ESP.Esp_SetVA(CalcAxis, Speed(CalcAxis - 1).ToString(Globalization.CultureInfo.InvariantCulture))
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Dim n As Short = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                    TMPESP = Cmd_ESP.Esp_SetAC(CalcAxis, Acceralate(CalcAxis - 1))
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    n = 0
                    If SGRead(ESPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If ESPdta.Chars(0) <> "0" Then
                        Throw New Exception
                    End If
                    Threading.Thread.Sleep(10)
                End If
                If Axis = 5 Then
                    CalcAxis = CalcAxis + 2
                Else
                    CalcAxis = CalcAxis + 1
                End If
            Next index
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns False when Acc_Flg is already set, and otherwise sets it and returns True. Because
    ''' the wait loops call Application.DoEvents, UI handlers can run in the middle of a call and
    ''' reach these methods again; the flag makes such a nested guarded call return its failure
    ''' value at once.
    ''' </summary>
    Private Function Check_2Acc() As Boolean
        If Acc_Flg = True Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If
    End Function

    ''' <summary>
    ''' Sends Cmd_ESP.ResetAlarm for the given axis between two waits for idle. A failed write or
    ''' read returns False, while a failed wait or a reply not starting with "0" throws; Acc_Flg is
    ''' cleared on each of these exits.
    ''' </summary>
    Public Function ResetAlarm(ByVal Axis As Integer) As Boolean
        Dim TMPdta, ESPdta As String
        ESPdta = ""
        WR_Stp = True
        If Check_2Acc() = False Then
            Return False
        End If
        If Wait_Ready_ESP() = False Then
            Acc_Flg = False
            Throw New Exception
        End If
        TMPdta = Cmd_ESP.ResetAlarm(Axis)
        If SGWrite(TMPdta) = False Then
            Acc_Flg = False
            Return False
        Else
            Dim n As Short = 0
            If SGRead(ESPdta, n, True) = False Then
                Acc_Flg = False
                Return False
            End If
            If ESPdta.Chars(0) <> "0" Then
                Acc_Flg = False
                Throw New Exception
            End If
            If Wait_Ready_ESP() = False Then
                Acc_Flg = False
                Throw New Exception
            End If
            Acc_Flg = False
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sends Cmd_ESP._Status3 once the stage is idle and returns In8Get_SlaveStatus_Value of the
    ''' trimmed reply for AxisNumber. It returns "" when the guard is busy, the write or read fails
    ''' or the reply is shorter than two characters, but throws when the idle wait fails.
    ''' </summary>
    Public Function GetAxisStatus() As String
        Dim ESPdta, TMPdta As String
        ESPdta = ""
        WR_Stp = True
        If Check_2Acc() = False Then
            Return ""
        End If
        If Wait_Ready_ESP() = False Then
            Acc_Flg = False
            Throw New Exception
        End If
        TMPdta = Cmd_ESP._Status3()
        If SGWrite(TMPdta) = True Then
            Dim n As Short = 0
            If SGRead(ESPdta, n, True) = False Then
                Acc_Flg = False
                Return ""
            End If
            ' Acc_Flg is released before parsing, so an exception from In8Get_SlaveStatus_Value
            ' leaves the flag clear.
            Acc_Flg = False
            If Len(ESPdta) >= 2 Then
                ESPdta = ESPdta.TrimEnd
                Return In8Get_SlaveStatus_Value(ESPdta, AxisNumber)
            End If
        End If
        Acc_Flg = False
        Return ""
    End Function

    ''' <summary>
    ''' Sends Cmd_ESP.Status2 without the Acc_Flg guard and without waiting, and returns the trimmed
    ''' reply. A failed write ends in the Catch and returns "", as does a failed read;
    ''' In8Get_HITStage_ReadyBusy is called with the reply and AxisNumber, and anything it throws
    ''' also yields "".
    ''' </summary>
    Public Function GetAxisReadyBusy() As String
        Dim TMPdta, TMPESP As String
        TMPdta = ""
        Try
            TMPESP = Cmd_ESP.Status2()
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            End If
            Dim n As Short = 0
            If SGRead(TMPdta, n, True) = False Then
                Return ""
            End If
            TMPdta = TMPdta.TrimEnd()
            In8Get_HITStage_ReadyBusy(TMPdta, AxisNumber)
        Catch ex As Exception
            TMPdta = ""
        End Try
        Return TMPdta
    End Function

    ''' <summary>
    ''' Polls until the stage reports no motion, refreshing the CurPos labels on each pass. Each
    ''' pass first checks three flags: ChangeAxisFlg or WR_Stp end the wait with True at once, and
    ''' WR_Move_Stp sends Esp_SetST to the axes in Axis_Flg and then raises WR_Stp so the next pass
    ''' ends. It returns False on any failed exchange, on the command timeout, or when the I/O read
    ''' fails.
    ''' </summary>
    Public Function Wait_Ready_ESP() As Boolean
        Dim n As Short
        Dim TMPDta, TstDta, TMPdta2, MoveDta As String
        Dim TDResult() As String = Nothing
        ' Axis_Flg is read once at entry; its codes are 0-based: 0-2 single axes, 3 = 1+2, 4 =
        ' 1+3, 5 = 2+3 and 6 = all, and any other value selects no axis to stop.
        Dim CurPos_Axis As Integer = Axis_Flg
        Dim TMPCP As Double
        Try
            ' WR_Doing stays True for the whole loop so StopStage and StopStageEmergency defer to
            ' it; WR_Stp is cleared so that only a request raised during the wait ends it.
            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            TstDta = "0"
            TMPdta2 = ""
            Do
                ' DoEvents keeps the form responsive, lets Timer2 tick and lets handlers set the
                ' flags checked just below.
                Application.DoEvents()
                If ChangeAxisFlg Then
                    Wait_Ready_ESP = True
                    WR_Stp = False
                    WR_Doing = False

                    ' Exit Try runs the Finally block and then the assignment at the end of the
                    ' function, so the result is True.
                    Exit Try
                ElseIf WR_Stp = True Then
                    Wait_Ready_ESP = True
                    WR_Stp = False
                    WR_Doing = False

                    Exit Try
                ElseIf WR_Move_Stp = True Then
                    Wait_Ready_ESP = True
                    WR_Move_Stp = False
                    WR_Doing = False
                    Dim AxisUsed(2) As Integer
                    If CurPos_Axis = 6 Then
                        AxisUsed(0) = 1
                        AxisUsed(1) = 1
                        AxisUsed(2) = 1
                    ElseIf CurPos_Axis = 0 Then
                        AxisUsed(0) = 1
                    ElseIf CurPos_Axis = 1 Then
                        AxisUsed(1) = 1
                    ElseIf CurPos_Axis = 2 Then
                        AxisUsed(2) = 1
                    ElseIf CurPos_Axis = 3 Then
                        AxisUsed(0) = 1
                        AxisUsed(1) = 1
                    ElseIf CurPos_Axis = 4 Then
                        AxisUsed(0) = 1
                        AxisUsed(2) = 1
                    ElseIf CurPos_Axis = 5 Then
                        AxisUsed(1) = 1
                        AxisUsed(2) = 1
                    End If
                    For n = 0 To 2
                        If AxisUsed(n) = 1 Then
                            Dim tmpESP5 As String
                            tmpESP5 = Cmd_ESP.Esp_SetST(n + 1)
                            If SGWrite(tmpESP5) = False Then
                                Throw New Exception
                            End If
                            TMPDta = ""
                            Dim n5 As Short = 0
                            If SGRead(TMPDta, n5, True) = False Then
                                Throw New Exception
                            End If
                            If TMPDta.Chars(0) <> "0" Then
                                Throw New Exception
                            End If
                        End If
                    Next
                    ' Raising WR_Stp makes the next pass end with True; the current pass still
                    ' polls once more and may already return True if the stage is idle.
                    WR_Stp = True
                End If
                ' StatusPosition returns "" on any failure, in which case the labels keep their
                ' text and polling continues.
                TMPDta = StatusPosition(UnitStr)
                If TMPDta <> "" Then
                    TMPDta = TMPDta.TrimEnd
                    TDResult = TMPDta.Split(",")
                    For n = 0 To 2
                        ' StatusPosition returns either "" or exactly three comma-separated
                        ' fields, so indexes 0-2 exist. Empty or non-numeric fields leave the
                        ' label unchanged. A numeric field is shown as the device gives it, the unit
                        ' a move takes; for example, "12.5" shows 12.5.
                        If TDResult(n) <> "" Then
                            If IsNumeric(TDResult(n)) = True Then
                                TMPCP = Val(TDResult(n))
                                CurPos(n).Text = TMPCP.ToString
                                CurPos(n).Refresh()
                            End If
                        End If
                    Next
                    Application.DoEvents()
                End If
                '処理開始前にWR_Moveを“0”にしておく
                MoveDta = "0"
                Dim tmpESP4 As String
                RSBuf_Clear()
                ' The reply to Esp_GetTS(0, 0) decides: if the first character has any of its
                ' three lowest bits set, the stage counts as moving. Example: "0" (0x30) gives
                ' 0x30 And 7 = 0, idle; "1" (0x31) gives 1, moving. An empty reply leaves MoveDta
                ' at "0" and counts as idle.
                tmpESP4 = Cmd_ESP.Esp_GetTS(0, 0)
                If SGWrite(tmpESP4) = False Then
                    Throw New Exception
                End If
                TMPDta = ""
                Dim n4 As Short = 0
                If SGRead(TMPDta, n4, True) = False Then
                    Throw New Exception
                End If
                If TMPDta <> "" Then
                    If Asc(TMPDta.Chars(0)) And &H7 Then
                        MoveDta = "1"
                    End If
                End If
                ' TstDta is fixed at "0", so this returns True as soon as one poll shows no motion
                ' bit.
                If MoveDta = TstDta Then
                    Return True
                ElseIf mdlCommon.Comm_Timeout <> 0 Then
                    If Timer2Count >= CmdTimOut Then
                        If Language = True Then
                            MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("Command is timeout.", vbCritical, My.Application.Info.Title)
                        End If
                        Throw New Exception
                    End If
                End If
                '複数軸同時移動指令でIOを見る場合
                If IOInputFlg = True Then
                    Dim tmpESP3 As String
                    tmpESP3 = Cmd_HIT._InputIO()
                    If SGWrite(tmpESP3) = False Then
                        Throw New Exception
                    End If
                    Dim n3 As Short = 0
                    If SGRead(TMPdta2, n3, True) = False Then
                        Exit Do
                    End If
                End If
            Loop
            Throw New Exception
        Catch ex As Exception
            Return False
        Finally
            ' Timer2 and WR_Doing are reset on every exit, including the Return statements inside
            ' the loop.
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        Wait_Ready_ESP = True
    End Function

    ''' <summary>
    ''' Makes a single pass rather than a loop: flag checks as in Wait_Ready_ESP, one position
    ''' refresh, then a limit and overheat check for each axis in Axis_Flg. Any detected alarm shows
    ''' a message listing them and returns False; otherwise it returns True. With StpTimOut equal to
    ''' 0 it returns True at once without any query.
    ''' </summary>
    Public Function Wait_Stop_ESP() As Boolean
        Dim TMPDta As String
        Dim TDResult() As String = Nothing
        Dim n As Short
        Dim CurPos_Axis As Integer = Axis_Flg
        Dim AlarmExist As Boolean = False
        Dim TMPCP As Double
        Dim Kensa_ALM(2) As Integer
        Try
            If StpTimOut = 0 Then
                Wait_Stop_ESP = True
                Exit Function
            End If
            WR_Doing = True
            WR_Stp = False
            Timer2Count = 0
            Timer2.Enabled = True
            Dim AxisUsed(2) As Integer
            If CurPos_Axis = 6 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 1
            ElseIf CurPos_Axis = 0 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 0
                AxisUsed(2) = 0
            ElseIf CurPos_Axis = 1 Then
                AxisUsed(1) = 1
                AxisUsed(0) = 0
                AxisUsed(2) = 0
            ElseIf CurPos_Axis = 2 Then
                AxisUsed(2) = 1
                AxisUsed(0) = 0
                AxisUsed(1) = 0
            ElseIf CurPos_Axis = 3 Then
                AxisUsed(0) = 1
                AxisUsed(1) = 1
                AxisUsed(2) = 0
            ElseIf CurPos_Axis = 4 Then
                AxisUsed(0) = 1
                AxisUsed(2) = 1
                AxisUsed(1) = 0
            ElseIf CurPos_Axis = 5 Then
                AxisUsed(1) = 1
                AxisUsed(2) = 1
                AxisUsed(0) = 0
            End If
            Application.DoEvents()
            ' ChangeAxisFlg or WR_Stp skip the alarm checks and return True, while a stop request
            ' sends the stops and still goes on to the position refresh and alarm checks in this
            ' same pass.
            If ChangeAxisFlg Then
                Wait_Stop_ESP = True
                WR_Stp = False
                WR_Doing = False
                Exit Try
            ElseIf WR_Stp = True Then
                Wait_Stop_ESP = True
                WR_Stp = False
                WR_Doing = False
                Exit Try
            ElseIf WR_Move_Stp = True Then
                Wait_Stop_ESP = True
                WR_Move_Stp = False
                WR_Doing = False
                For n = 0 To 2
                    If AxisUsed(n) = 1 Then
                        Dim tmpESP5 As String
                        tmpESP5 = Cmd_ESP.Esp_SetST(n + 1)
                        If SGWrite(tmpESP5) = False Then
                            Throw New Exception
                        End If
                        TMPDta = ""
                        Dim n5 As Short = 0
                        If SGRead(TMPDta, n5, True) = False Then
                            Throw New Exception
                        End If
                        If TMPDta.Chars(0) <> "0" Then
                            Throw New Exception
                        End If
                    End If
                Next
                WR_Stp = True
            End If
            '機構部リミット状態取得
            TMPDta = StatusPosition(UnitStr)
            If TMPDta <> "" Then
                If TMPDta <> "" Then
                    TMPDta = TMPDta.TrimEnd
                    TDResult = TMPDta.Split(",")
                    For n = 0 To 2
                        If TDResult(n) <> "" Then
                            If IsNumeric(TDResult(n)) = True Then
                                TMPCP = Val(TDResult(n))
                                CurPos(n).Text = TMPCP.ToString
                                CurPos(n).Refresh()
                            End If
                        End If
                    Next
                    Application.DoEvents()
                End If
            End If
            Kensa_ALM(0) = 0
            Kensa_ALM(1) = 0
            Kensa_ALM(2) = 0
            Dim AlarmSTR As String = "Error : "
            AlarmExist = False
            For n = 0 To 2
                If AxisUsed(n) = 1 Then
                    'DSP.Endを出す
                    RSBuf_Clear()
                    ' The limit reply is packed with its first character in the lowest byte, as in
                    ' IsFreeHold, and only the first set bit in the order 0x100, 0x400, 0x800,
                    ' 0x1000 is reported for the axis.
                    Dim DSPData As String = DevCtl_ESP.GetLimit(n + 1)
                    If DSPData = "" Then
                        Throw New Exception
                    End If
                    DSPData.TrimEnd()
                    If DSPData = "" Then
                        Throw New Exception
                    End If
                    For i As Integer = 0 To DSPData.Length - 1
                        Kensa_ALM(n) = Kensa_ALM(n) << 8
                        Dim kindata As Char = DSPData(DSPData.Length - 1 - i)
                        Kensa_ALM(n) += Asc(kindata)
                    Next
                    If (Kensa_ALM(n) And &H100) Then
                        AlarmSTR += "Hunting(0x100) " & vbCrLf
                        AlarmExist = True
                    ElseIf (Kensa_ALM(n) And &H400) Then
                        AlarmSTR += "CW limit(0x400) " & vbCrLf
                        AlarmExist = True
                    ElseIf (Kensa_ALM(n) And &H800) Then
                        AlarmSTR += "CCW limit(0x800) " & vbCrLf
                        AlarmExist = True
                    ElseIf (Kensa_ALM(n) And &H1000) Then
                        AlarmSTR += "ORG censor(0x1000) " & vbCrLf
                        AlarmExist = True
                    End If
                    'オーバーヒート発生検査
                    RSBuf_Clear()
                    DSPData = DevCtl_ESP.GetOverHeat(n + 1)
                    If DSPData = "" Then
                        Throw New Exception
                    End If
                    DSPData.TrimEnd()
                    If DSPData = "" Then
                        Throw New Exception
                    End If
                    ' Kensa_ALM(n) still holds the limit value, so each overheat character shifts
                    ' it up 8 bits; afterwards the lowest byte is the overheat reply's first
                    ' character, which the 0x04 test reads. Example: limit "A" (0x41) then
                    ' overheat "D" (0x44) gives 0x4144, and 0x4144 And 4 = 4.
                    For i As Integer = 0 To DSPData.Length - 1
                        Kensa_ALM(n) = Kensa_ALM(n) << 8
                        Dim kindata As Char = DSPData(DSPData.Length - 1 - i)
                        Kensa_ALM(n) += Asc(kindata)
                    Next
                    If (Kensa_ALM(n) And &H4) Then
                        AlarmSTR += "Hunting(0x04) " & vbCrLf
                        AlarmExist = True
                    End If
                End If
            Next
            ' All selected axes are checked before this point, so one message lists the alarms of
            ' every axis at once.
            If AlarmExist = True Then
                If Language = True Then
                    MsgBox("アラーム発生しました。" & vbCrLf & AlarmSTR, MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Alarm occured." & vbCrLf & AlarmSTR, vbCritical, My.Application.Info.Title)
                End If
                Throw New Exception
            Else
                Wait_Stop_ESP = True
                Exit Function
            End If
        Catch ex As Exception
            Return False
        Finally
            Timer2.Enabled = False
            WR_Doing = False
        End Try
        Wait_Stop_ESP = True
    End Function

    ''' <summary>
    ''' Finishes a motion command: refreshes CurPos from one position query, optionally restores
    ''' speeds, then writes decoded limit status into the Limit labels for the axes in Axis_Flg. Any
    ''' exception shows a message box with its details and returns False.
    ''' </summary>
    Public Function EndProc(Optional ByVal SpdFlg As Boolean = False) As Boolean
        Dim TMPDta As String
        Dim TDResult() As String
        Dim n As Integer
        Dim tmpLeSp(2) As Double
        Dim tmpHiSp(2) As Double
        Dim tmpstr As String
        ' Axis_Flg + 1 converts the 0-based wait-loop code to SetSpeed's 1-based one: 3 (axes 1+2)
        ' becomes 4, 4 (1+3) becomes 5, 5 (2+3) becomes 6 and 6 (all) becomes 7, so the same axes
        ' are chosen.
        Dim Axis As Integer = Axis_Flg + 1
        Dim AxisUsed(2) As Integer

        If Axis_Flg = 6 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 1
            AxisUsed(2) = 1
        ElseIf Axis_Flg = 0 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 0
            AxisUsed(2) = 0
        ElseIf Axis_Flg = 1 Then
            AxisUsed(0) = 0
            AxisUsed(1) = 1
            AxisUsed(2) = 0
        ElseIf Axis_Flg = 2 Then
            AxisUsed(0) = 0
            AxisUsed(1) = 0
            AxisUsed(2) = 1
        ElseIf Axis_Flg = 3 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 1
            AxisUsed(2) = 0
        ElseIf Axis_Flg = 4 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 0
            AxisUsed(2) = 1
        ElseIf Axis_Flg = 5 Then
            AxisUsed(0) = 0
            AxisUsed(1) = 1
            AxisUsed(2) = 1
        End If

        Try
            '機構部リミット状態取得
            Dim TMPCP As Double
            TMPDta = StatusPosition(UnitStr)
            If TMPDta <> "" Then
                TMPDta = TMPDta.TrimEnd
                TDResult = TMPDta.Split(",")
                For n = 0 To 2
                    If TDResult(n) <> "" Then
                        If IsNumeric(TDResult(n)) = True Then
                            TMPCP = Val(TDResult(n))
                            CurPos(n).Text = TMPCP.ToString
                            CurPos(n).Refresh()
                        End If
                    End If
                Next
            End If

            ' === 07.04.17 Mod ===
            If SpdFlg Then
                For n = 0 To 2
                    ' Column 0 of mdlCommon.CurrentSpeed is sent as the speed and column 1 as the
                    ' acceleration for each axis; SetSpeed waits for idle first and skips any axis
                    ' where either value is 0.
                    tmpLeSp(n) = mdlCommon.CurrentSpeed(n, 0)
                    tmpHiSp(n) = mdlCommon.CurrentSpeed(n, 1)
                Next n
                If SetSpeed(Axis, tmpLeSp, tmpHiSp) = False Then
                    Throw New Exception
                End If
            End If
            ' ===============================

            '2007/11/29
            If Not Limit Is Nothing Then
                If AxisUsed(0) = 1 Then
                    tmpstr = DevCtl_ESP.GetLimit(1)
                    ' An empty limit reply returns True at once, so the labels of any later axes
                    ' keep their old Status text.
                    If tmpstr = "" Then
                        Return True
                    End If
                    tmpstr = tmpstr.TrimEnd()
                    TMPDta = LimitValue_ESP(tmpstr)
                    Limit(0).Text = "Status：" & TMPDta
                End If
                If AxisUsed(1) = 1 Then
                    tmpstr = DevCtl_ESP.GetLimit(2)
                    If tmpstr = "" Then
                        Return True
                    End If
                    tmpstr = tmpstr.TrimEnd()
                    TMPDta = LimitValue_ESP(tmpstr)
                    Limit(1).Text = "Status：" & TMPDta
                End If
                If AxisUsed(2) = 1 Then
                    tmpstr = DevCtl_ESP.GetLimit(3)
                    If tmpstr = "" Then
                        Return True
                    End If
                    tmpstr = tmpstr.TrimEnd()
                    TMPDta = LimitValue_ESP(tmpstr)
                    Limit(2).Text = "Status：" & TMPDta
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Endproc Error !" & ex.ToString & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        EndProc = True
    End Function

    ''' <summary>
    ''' Sends Esp_GetTS(axis, 0), pauses 50 ms and returns the reply without trailing whitespace, or
    ''' "" if the command, write or read fails or the reply is empty. It does not use Acc_Flg, so it
    ''' can run inside a guarded call.
    ''' </summary>
    Public Function GetLimit(ByVal axis As Integer) As String
        Dim TMPdta, TMPESP, ESPdta As String
        Try
            TMPESP = Cmd_ESP.Esp_GetTS(axis, 0)
            If TMPESP Is Nothing Then
                Throw New Exception
            End If
            If TMPESP = "" Then
                Throw New Exception
            End If
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            Else
                Threading.Thread.Sleep(50)
                ESPdta = ""
                Dim n As Short = 0
                If SGRead(ESPdta, n, True) = False Then
                    Throw New Exception
                End If
                If ESPdta Is Nothing Then
                    Throw New Exception
                End If
                If ESPdta = "" Then
                    Throw New Exception
                End If
                ESPdta = ESPdta.TrimEnd
                TMPdta = ESPdta
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return TMPdta
    End Function

    ''' <summary>
    ''' Same exchange as GetLimit with Esp_GetTS(axis, 1); "" marks any failure.
    ''' </summary>
    Public Function GetOverHeat(ByVal axis As Integer) As String
        Dim TMPdta, TMPESP, ESPdta As String
        Try
            TMPESP = Cmd_ESP.Esp_GetTS(axis, 1)
            If TMPESP Is Nothing Then
                Throw New Exception
            End If
            If TMPESP = "" Then
                Throw New Exception
            End If
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            Else
                Threading.Thread.Sleep(50)
                ESPdta = ""
                Dim n As Short = 0
                If SGRead(ESPdta, n, True) = False Then
                    Throw New Exception
                End If
                If ESPdta Is Nothing Then
                    Throw New Exception
                End If
                If ESPdta = "" Then
                    Throw New Exception
                End If
                ESPdta = ESPdta.TrimEnd
                TMPdta = ESPdta
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return TMPdta
    End Function

    ''' <summary>
    ''' Guarded by Acc_Flg: sends Esp_GetTX(1), pauses 50 ms and returns at most the first three
    ''' characters of the untrimmed reply, so a five-character reply keeps three and a two-character
    ''' reply is returned whole. "" means failure or a busy guard, and IsFreeHold then reports not
    ''' free.
    ''' </summary>
    Public Function GetFreeHold() As String
        Dim TMPdta, TMPESP, ESPdta As String
        If Check_2Acc() = False Then
            Return ""
        End If
        Try
            TMPESP = Cmd_ESP.Esp_GetTX(1)
            If TMPESP Is Nothing Then
                Throw New Exception
            End If
            If TMPESP = "" Then
                Throw New Exception
            End If
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            Else
                Threading.Thread.Sleep(50)
                ESPdta = ""
                Dim n As Short = 0
                If SGRead(ESPdta, n, True) = False Then
                    Throw New Exception
                End If
                If ESPdta Is Nothing Then
                    Throw New Exception
                End If
                If ESPdta = "" Then
                    Throw New Exception
                End If
                TMPdta = Mid(ESPdta, 1, 3)
            End If
        Catch ex As Exception
            Return ""
        Finally
            Acc_Flg = False
        End Try
        Return TMPdta
    End Function

    ''' <summary>
    ''' Sends the literal command "GET_AXIS:" and converts the trimmed reply with CInt, which rounds
    ''' numeric text ("2.5" gives 2) and throws for anything else. -1 marks a busy guard or any
    ''' failure.
    ''' </summary>
    Public Function GetAxisCnt() As Integer
        Dim TMPdta, TMPESP As String
        Dim TMPint As Integer
        If Check_2Acc() = False Then
            Return -1
        End If
        Try
            TMPESP = "GET_AXIS:"
            If TMPESP Is Nothing Then
                Throw New Exception
            End If
            If TMPESP = "" Then
                Throw New Exception
            End If
            If SGWrite(TMPESP) = False Then
                Throw New Exception
            Else
                Threading.Thread.Sleep(50)
                TMPdta = ""
                Dim n As Short = 0
                If SGRead(TMPdta, n, True) = False Then
                    Throw New Exception
                End If
                If TMPdta Is Nothing Then
                    Throw New Exception
                End If
                If TMPdta = "" Then
                    Throw New Exception
                End If
                TMPdta = TMPdta.TrimEnd
                TMPint = CInt(TMPdta)
            End If
        Catch ex As Exception
            Return -1
        Finally
            Acc_Flg = False
        End Try
        Return TMPint
    End Function

    ''' <summary>
    ''' Fills tSpeed(i, 0) with the trimmed Esp_GetVA reply and tSpeed(i, 1) with the trimmed
    ''' Esp_GetAC reply for each axis in Axis_Flg, leaving other rows untouched. The array must be
    ''' at least 3 by 2. A failure returns False, but rows filled before it keep their new values.
    ''' </summary>
    Public Function GetSpeed(ByVal tSpeed(,) As String) As Boolean
        Dim TMPdta, TMPESP As String
        Dim AxisUsed(2) As Integer

        If Axis_Flg = 6 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 1
            AxisUsed(2) = 1
        ElseIf Axis_Flg = 0 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 0
            AxisUsed(2) = 0
        ElseIf Axis_Flg = 1 Then
            AxisUsed(0) = 0
            AxisUsed(1) = 1
            AxisUsed(2) = 0
        ElseIf Axis_Flg = 2 Then
            AxisUsed(0) = 0
            AxisUsed(1) = 0
            AxisUsed(2) = 1
        ElseIf Axis_Flg = 3 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 1
            AxisUsed(2) = 0
        ElseIf Axis_Flg = 4 Then
            AxisUsed(0) = 1
            AxisUsed(1) = 0
            AxisUsed(2) = 1
        ElseIf Axis_Flg = 5 Then
            AxisUsed(0) = 0
            AxisUsed(1) = 1
            AxisUsed(2) = 1
        End If

        If Check_2Acc() = False Then
            Return False
        End If
        Try
            If tSpeed Is Nothing Then
                Throw New Exception
            End If
            If tSpeed.GetLength(0) < 3 Then
                Throw New Exception
            End If
            If tSpeed.GetLength(1) < 2 Then
                Throw New Exception
            End If
            Dim i As Integer
            For i = 0 To 2
                If AxisUsed(i) = 1 Then
                    'コマンド編集①現在速度
                    TMPESP = Cmd_ESP.Esp_GetVA(i + 1)
                    If TMPESP Is Nothing Then
                        Throw New Exception
                    End If
                    If TMPESP = "" Then
                        Throw New Exception
                    End If
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Threading.Thread.Sleep(50)
                    TMPdta = ""
                    Dim n As Short = 0
                    If SGRead(TMPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If TMPdta Is Nothing Then
                        Throw New Exception
                    End If
                    If TMPdta = "" Then
                        Throw New Exception
                    End If
                    TMPdta = TMPdta.TrimEnd
                    tSpeed(i, 0) = TMPdta
                    'コマンド編集②現在加速度
                    TMPESP = Cmd_ESP.Esp_GetAC(i + 1)
                    If TMPESP Is Nothing Then
                        Throw New Exception
                    End If
                    If TMPESP = "" Then
                        Throw New Exception
                    End If
                    If SGWrite(TMPESP) = False Then
                        Throw New Exception
                    End If
                    Threading.Thread.Sleep(50)
                    TMPdta = ""
                    n = 0
                    If SGRead(TMPdta, n, True) = False Then
                        Throw New Exception
                    End If
                    If TMPdta Is Nothing Then
                        Throw New Exception
                    End If
                    If TMPdta = "" Then
                        Throw New Exception
                    End If
                    TMPdta = TMPdta.TrimEnd
                    tSpeed(i, 1) = TMPdta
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
    ''' Sends Esp_GetTP(0) and returns the first three comma-separated fields of the trimmed reply
    ''' joined by commas: "1.0, 2.5,-3" with a trailing line end gives "1.0, 2.5,-3", and "1,2,3,4"
    ''' gives "1,2,3". It returns "" when an exchange fails, the reply has fewer than three fields,
    ''' or the check below throws.
    ''' </summary>
    Public Function StatusPosition(ByRef Q_Unit() As String) As String
        Dim TDResult As String
        Dim TDResult2(2) As String
        Dim n As Integer
        Dim ESPdta, TDresult1 As String
        Dim TMPCP(2) As String
        Try
            Application.DoEvents()
            ESPdta = Cmd_ESP.Esp_GetTP(0)
            RSBuf_Clear()
            If SGWrite(ESPdta) = False Then Throw New Exception
            Threading.Thread.Sleep(20)
            TDresult1 = ""
            Dim n1 As Short = 0
            If SGRead(TDresult1, n1, True) = False Then Throw New Exception
            TDresult1 = TDresult1.TrimEnd
            'コマンド編集⑩機構部リミット検出
            TDResult2 = TDresult1.Split(",")
            For n = 0 To 2
                ' A field that is exactly one character and converts to 9 triggers Esp_GetTE(2),
                ' whose reply is read as a count; when nonzero, Esp_GetTE(0) is sent and read that
                ' many times and the method then returns "". A count of 0 lets processing
                ' continue. A one-character field that is not numeric, such as "-", makes the
                ' conversion throw and also yields "".
                If TDResult2(n).Length = 1 AndAlso CType(TDResult2(n), Double) = 9 Then
                    ESPdta = Cmd_ESP.Esp_GetTE(2)
                    RSBuf_Clear()
                    If SGWrite(ESPdta) = False Then Throw New Exception
                    Threading.Thread.Sleep(20)
                    TDresult1 = ""
                    n1 = 0
                    If SGRead(TDresult1, n1, True) = False Then Throw New Exception
                    If CInt(TDresult1) <> 0 Then
                        Dim k As Integer
                        For k = 0 To (CInt(TDresult1) - 1)
                            ESPdta = Cmd_ESP.Esp_GetTE(0)
                            RSBuf_Clear()
                            If SGWrite(ESPdta) = False Then Throw New Exception
                            Threading.Thread.Sleep(20)
                            TDresult1 = ""
                            n1 = 0
                            If SGRead(TDresult1, n1, True) = False Then Throw New Exception
                        Next
                        Throw New Exception
                    End If
                End If
                If TDResult2(n) Is Nothing Then
                    TMPCP(n) = ""
                ElseIf TDResult2(n) = "" Then
                    TMPCP(n) = ""
                Else
                    TMPCP(n) = TDResult2(n)
                End If
            Next
            ' Fields are rejoined unchanged, inner spaces included; GetPosition removes spaces
            ' itself, and the wait loops test each field with IsNumeric before using Val.
            TDResult = TMPCP(0) & "," & TMPCP(1) & "," & TMPCP(2)
        Catch ex As Exception
            Return ""
        End Try
        Return TDResult
    End Function

End Class
