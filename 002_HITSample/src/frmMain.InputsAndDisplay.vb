' Runs the main form's per-axis inputs and status lamps for a controller that works in one of two
' modes, chosen by Mode_Ctl and shown as SHOT or HIT, and sends axis queries to AxesCtl or AxesHit
' to match. Choosing an axis or speed radio button reloads the speed fields and divide combo from
' AxisSpeed and AxisDivide, rereads position and alarm status, and turns the polling timers back
' on. Status strings from std_InsideInformation and GetAxisStatus are parsed into label text and
' lamp colours, and later code reads those colours back to decide enabling, so lamp updates must
' run before the checks that read them. Actflg is a busy flag shared by Check2Act, TimerIO_Tick
' and the axis-change handler. The terminal box sends its last typed line through MultiSend and
' appends the reply through MultiReceive, with the position timer paused in between.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' The handler fires for the button being cleared as well as the one being set, so only the
	''' newly checked button goes on to refresh the form.
	''' </summary>
	Private Sub Option_CH_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If eventSender.Checked Then
			Dim Btn As System.Windows.Forms.RadioButton = CType(eventSender, System.Windows.Forms.RadioButton)
			' The button's place in Option_CH gives the axis: place 0 is axis 1.
			Dim Index As Short = Array.IndexOf(Option_CH, Btn)
			' Returns without any refresh when the chosen button already matches AxesNo, for
			' example when DispSet re-checks the current axis button.
			If AxesNo = Index + 1 Then Exit Sub
			' ChangeAxisFlg stays True after this handler unless the HIT-mode branch below runs
			' with Actflg False and clears it.
			ChangeAxisFlg = True
            ' AxesNo must be updated before DispAxisSet and the status reads, because they all
            ' index by AxesNo.
            AxesNo = Index + 1
            Call DispAxisSet()
            ' Polling is switched off while the new axis is read and switched back on afterwards.
            ' The enable helpers keep the timers off whenever MonitorFlg is False.
            TimerIOEnable(False)
            TimerPositionEnable(False)

            If Mode_Ctl Then
                ' The position is read directly from the mode's axis object for the new axis,
                ' rather than waiting for a timer tick.
                LabelCurpos.Text = AxesCtl(AxesNo).GetPosition
            Else
                LabelCurpos.Text = AxesHit(AxesNo).GetPosition
            End If

            ' Refreshes the alarm and limit lamps and the alarm code label for the new axis.
            DispAlarmCondition(AxesNo)
			ChangeComboDivideListIndex()
            TimerIOEnable(True)
            TimerPositionEnable(True)

            ' DispAxisReadyBusy sets the Ready lamp whose colour the check below reads back.
            Call DispAxisReadyBusy(AxesNo)
            If Mode_Ctl = False Then
                ' The enable state is recomputed only when no timer read holds Actflg. Otherwise
                ' both timers stay on from the calls above and the controls keep their previous
                ' state.
                If Actflg = False Then
                    ChangeAxisFlg = False
                    ' Readiness is read back from the lamp colour set by DispAxisReadyBusy.
                    ' Controls and polling stay enabled only while that lamp shows COLOR_READY_ON.
                    If System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
                        ' Axis ready: timers, non-axis controls and menus are all enabled
                        ' together.
                        TimerIOEnable(True)
                        CtlEnableNotCH(True)
                        MenuEnable(True)
                        TimerPositionEnable(True)
                    Else
                        ' Axis not ready: everything except the axis buttons is disabled, and
                        ' polling stops until another axis is chosen.
                        TimerIOEnable(False)
                        CtlEnableNotCH(False)
                        MenuEnable(False)
                        TimerPositionEnable(False)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A test-and-set guard. If Actflg is already set it returns False and changes nothing;
    ''' otherwise it sets Actflg and returns True. The caller must clear Actflg once its read is
    ''' done, as TimerIO_Tick does.
    ''' </summary>
    Private Function Check2Act() As Boolean
        If Actflg = True Then
            Check2Act = False
        Else
            Actflg = True
            Check2Act = True
        End If
    End Function

    ''' <summary>
    ''' The button's zero-based place in OptionSpeed is the speed slot itself, unlike the axis
    ''' buttons, which are offset by one.
    ''' </summary>
    Private Sub OptionSpeed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
            Dim Btn As System.Windows.Forms.RadioButton = CType(eventSender, System.Windows.Forms.RadioButton)
            Dim Index As Short = Array.IndexOf(OptionSpeed, Btn)
            SpeedNo = Index
            ' Reloads the three speed boxes from the stored slot for the current axis, so the
            ' displayed values follow both AxesNo and SpeedNo.
            TextSpeedS.Text = AxisSpeed(AxesNo).SlowS(SpeedNo)
            TextSpeedF.Text = AxisSpeed(AxesNo).FastS(SpeedNo)
            TextSpeedR.Text = AxisSpeed(AxesNo).RateS(SpeedNo)
        End If
    End Sub
    '===============
    '移動
    '===============
    Private Sub TextMove_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextMove.Validating
        ' Setting eventArgs.Cancel keeps focus in the box, so a rejected value cannot be left
        ' until it is corrected.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NumVal As Double
        Dim MaxVal As Integer
        ' The upper bound depends on the mode, and the lower bound is 0 in both. For example, -5
        ' is rejected and 1000 passes in either mode.
        If Mode_Ctl Then
            MaxVal = 134217727
        Else
            MaxVal = 999999999
        End If

        ' IsNumeric is False for empty text, so a blank box also brings up the error.
        If Not IsNumeric(TextMove.Text) Then GoTo InputError

        ' The value is parsed as a Double, so a fraction such as 12.5 passes this range check.
        NumVal = CDbl(TextMove.Text)
        If (NumVal < 0) Or (NumVal > MaxVal) Then GoTo InputError
        GoTo EventExitSub
' Both failure paths share this message, which shows the range for the current mode.
InputError:
        If Language Then
            MsgBox("入力エラー (0～" & MaxVal & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Input error (0->" & MaxVal & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        Cancel = True
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    '=================
    '初速度
    '=================
    Private Sub TextSpeedS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedS.Validating
        ' The initial speed must be from 1 up to the mode's limit, so 0 is rejected. The message
        ' is built first because both failure checks use it.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NumVal As Double
        Dim MessageStr As String
        Dim MaxVal As Integer

        If Mode_Ctl Then
            MaxVal = 500000
        Else
            MaxVal = 999999999
        End If

        If Language Then
            MessageStr = "初速度エラー (1～" & MaxVal & ")"
        Else
            MessageStr = "Initial speed error (1->" & MaxVal & ")"
        End If

        If Not IsNumeric(TextSpeedS.Text) Then
            MsgBox(MessageStr, MsgBoxStyle.Critical, My.Application.Info.Title)
            Cancel = True
            GoTo EventExitSub
        End If
        NumVal = CDbl(TextSpeedS.Text)
        If (NumVal < 1) Or (NumVal > MaxVal) Then
            MsgBox(MessageStr, MsgBoxStyle.Critical, My.Application.Info.Title)
            Cancel = True
            GoTo EventExitSub
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    '==========
    '最大速度
    '==========
    Private Sub TextSpeedF_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedF.Validating
        ' Same checks as the initial speed, with the same limits for each mode. The entered value
        ' is not compared with the initial speed here.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NumVal As Double
        Dim MessageStr As String
        Dim MAXVal As Integer

        If Mode_Ctl Then
            MAXVal = 500000
        Else
            MAXVal = 999999999
        End If

        If Language Then
            MessageStr = "最大速度エラー (1～" & MAXVal & ")"
        Else
            MessageStr = "Fast speed error (1->" & MAXVal & ")"
        End If

        If Not IsNumeric(TextSpeedF.Text) Then
            MsgBox(MessageStr, MsgBoxStyle.Critical, My.Application.Info.Title)
            Cancel = True
            GoTo EventExitSub
        End If
        NumVal = CDbl(TextSpeedF.Text)
        If (NumVal < 1) Or (NumVal > MAXVal) Then
            MsgBox(MessageStr, MsgBoxStyle.Critical, My.Application.Info.Title)
            Cancel = True
            GoTo EventExitSub
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    '=============
    '加減速時間
    '=============
    Private Sub TextSpeedR_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedR.Validating
        ' The rate time has a fixed range of 0 to 1000 in both modes, and 0 is allowed.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim NumVal As Double
        Dim MessageStr As String
        Dim MAXVal As Integer = 1000

        If Language Then
            MessageStr = "加減速時間エラー (0～" & MAXVal & ")"
        Else
            MessageStr = "Rate time error (0->" & MAXVal & ")"
        End If

        If Not IsNumeric(TextSpeedR.Text) Then
            MsgBox(MessageStr, MsgBoxStyle.Critical, My.Application.Info.Title)
            Cancel = True
            GoTo EventExitSub
        End If
        NumVal = CDbl(TextSpeedR.Text)
        If (NumVal < 0) Or (NumVal > MAXVal) Then
            MsgBox(MessageStr, MsgBoxStyle.Critical, My.Application.Info.Title)
            Cancel = True
            GoTo EventExitSub
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    '================
    'Terminal
    '================
    Private Sub TextTerminal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextTerminal.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Point As Short
        Dim SendStr As String
        Dim Enable As Boolean
        Const CarriageReturn As String = vbCrLf

        ' Only the Return key sends. Every other key just edits the box.
        If KeyCode = System.Windows.Forms.Keys.Return Then
            ' Finds the last line break, so only the text typed after it, the current line, is
            ' sent.
            Point = InStrRev(TextTerminal.Text, CarriageReturn)
            ' With no line break in the box, the whole text is the command.
            If Point = 0 Then
                SendStr = TextTerminal.Text
            Else
                ' Example: for the text "A", line break, "B" (length 4), Point is 2, so Mid starts
                ' at 4 with length 4 - 3 = 1 and gives "B".
                SendStr = Mid(TextTerminal.Text, Point + 2, Len(TextTerminal.Text) - (Point + 1))
            End If

            ' An empty line sends nothing, but the cursor, focus and position timer are still
            ' restored below.
            If SendStr <> "" Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Enable = False
                TimerPositionEnable(Enable)
                ' A reply is read only after a successful send. MultiSend has already replaced the
                ' box text with the command and a line break, so the reply lands under it.
                If MultiSend(SendStr) = True Then
                    MultiReceive()
                End If
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' Lets pending window messages run before the caret and focus are reset.
            System.Windows.Forms.Application.DoEvents()

            ' Moves the caret to the end so the next typed command starts after the reply.
            TextTerminal.SelectionStart = Len(TextTerminal.Text)
            TextTerminal.Focus()
            Enable = True
            ' Restarts position polling, subject to MonitorFlg in TimerPositionEnable.
            TimerPositionEnable(Enable)
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        ' Only counts ticks. Any timing that uses Timer2Count reads and resets it elsewhere.
        Timer2Count = Timer2Count + 1
    End Sub
    Public Sub Disp_Cpos()
        ' Shows the stored AxisCpos value for the current axis.
        LabelCurpos.Text = AxisCpos(AxesNo)
    End Sub
    Private Sub DispSet()
        Dim cnt As Short

        ' SHOT mode uses only the first four axes, so the controls and info labels for places 4 to
        ' 7 (axes 5 to 8) are disabled.
        If Mode_Ctl Then
            For cnt = 4 To 7
                Option_CH(cnt).Enabled = False
            Next cnt
            FrameInfo(1).Enabled = False
            For cnt = 4 To 7
                LabelInfoAxis(cnt).Enabled = False
                LabelInfoSpeed(cnt).Enabled = False
                LabelInfoDivide(cnt).Enabled = False
                LabelInfoAlarm(cnt).Enabled = False
            Next cnt
            _LabelSlaveSpeedF_4.Enabled = False
            _LabelSlaveSpeedF_5.Enabled = False
            _LabelSlaveSpeedF_6.Enabled = False
            _LabelSlaveSpeedF_7.Enabled = False
            _LabelSlaveDivide_4.Enabled = False
            _LabelSlaveDivide_5.Enabled = False
            _LabelSlaveDivide_6.Enabled = False
            _LabelSlaveDivide_7.Enabled = False
        Else
            ' In HIT mode, the buttons for axes 5 to 8 are enabled only when std_IsTestable is
            ' True, but their info labels are enabled either way.
            If std_IsTestable = True Then
                For cnt = 4 To 7
                    Option_CH(cnt).Enabled = True
                Next cnt
            End If
            FrameInfo(1).Enabled = True
            For cnt = 4 To 7
                LabelInfoAxis(cnt).Enabled = True
                LabelInfoSpeed(cnt).Enabled = True
                LabelInfoDivide(cnt).Enabled = True
                LabelInfoAlarm(cnt).Enabled = True
            Next cnt
            _LabelSlaveSpeedF_4.Enabled = True
            _LabelSlaveSpeedF_5.Enabled = True
            _LabelSlaveSpeedF_6.Enabled = True
            _LabelSlaveSpeedF_7.Enabled = True
            _LabelSlaveDivide_4.Enabled = True
            _LabelSlaveDivide_5.Enabled = True
            _LabelSlaveDivide_6.Enabled = True
            _LabelSlaveDivide_7.Enabled = True
        End If
        ' Checking the current axis button may raise Option_CH_CheckedChanged. With AxesNo
        ' unchanged, that handler returns early.
        Option_CH(AxesNo - 1).Checked = True
        OptionSpeed(SpeedNo).Checked = True
        ' The input-monitor menu pair reflects IOInputFlg. Checking one item does not clear the
        ' other here.
        If IOInputFlg = True Then
            MnuInputOn.Checked = True
        Else
            MnuInputOff.Checked = True
        End If
    End Sub
    Private Sub DispAxisSet()
        TextSpeedS.Text = AxisSpeed(AxesNo).SlowS(SpeedNo)
        TextSpeedF.Text = AxisSpeed(AxesNo).FastS(SpeedNo)
        TextSpeedR.Text = AxisSpeed(AxesNo).RateS(SpeedNo)
        ' Maps the divide value to its combo position in the list order 1, 2, 4, 5, 8, 10, 20, 25,
        ' 40, 50, 80, 100, 125, 200, 250 (positions 0 to 14). For example, 25 selects position 7.
        ' Any other value leaves the selection unchanged.
        Select Case AxisDivide(AxesNo)
            Case 1
                ComboDivide.SelectedIndex = 0
            Case 2
                ComboDivide.SelectedIndex = 1
            Case 4
                ComboDivide.SelectedIndex = 2
            Case 5
                ComboDivide.SelectedIndex = 3
            Case 8
                ComboDivide.SelectedIndex = 4
            Case 10
                ComboDivide.SelectedIndex = 5
            Case 20
                ComboDivide.SelectedIndex = 6
            Case 25
                ComboDivide.SelectedIndex = 7
            Case 40
                ComboDivide.SelectedIndex = 8
            Case 50
                ComboDivide.SelectedIndex = 9
            Case 80
                ComboDivide.SelectedIndex = 10
            Case 100
                ComboDivide.SelectedIndex = 11
            Case 125
                ComboDivide.SelectedIndex = 12
            Case 200
                ComboDivide.SelectedIndex = 13
            Case 250
                ComboDivide.SelectedIndex = 14
        End Select
    End Sub
    Private Sub DispAllAxisCondition()
        Dim Ano As Short
        ' Does nothing when std_IsTestable is False, so lamps and labels keep their earlier state.
        If std_IsTestable = False Then Exit Sub
        If Mode_Ctl Then
            ' SHOT mode refreshes axes 1 to 4 with the SHOT parsers. The HIT branch below covers 1
            ' to 8 with the _HIT parsers.
            For Ano = 1 To 4
                DispSpeedCondition(Ano)
                DispDivideCondition(Ano)
                DispAlarmCondition(Ano)
                ' An axis whose status read came back empty was given COLOR_ALARM_NONE by
                ' DispAlarmCondition, and its axis button is disabled.
                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(Ano - 1).BackColor) = COLOR_ALARM_NONE Then
                    Option_CH(Ano - 1).Enabled = False
                Else
                    Option_CH(Ano - 1).Enabled = True
                End If

                ' Ready is lit only when the alarm lamp is COLOR_ALARM_OFF, meaning no alarm bits
                ' and not both limits. Busy is always reset here.
                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(Ano - 1).BackColor) = COLOR_ALARM_OFF Then
                    ObjShapeBusy(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
                Else
                    ObjShapeBusy(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                End If

            Next Ano
        Else
            For Ano = 1 To 8
                DispSpeedCondition_HIT(Ano)
                DispDivideCondition_HIT(Ano)
                DispAlarmCondition(Ano)
                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(Ano - 1).BackColor) = COLOR_ALARM_NONE Then
                    Option_CH(Ano - 1).Enabled = False
                Else
                    Option_CH(Ano - 1).Enabled = True
                End If

                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(Ano - 1).BackColor) = COLOR_ALARM_OFF Then
                    ObjShapeBusy(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
                Else
                    ObjShapeBusy(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                End If

            Next Ano
        End If
    End Sub
    ''' <summary>
    ''' Takes the text between the first "F" and the first "R" in the reply. Example: "S100F2000R50"
    ''' gives PointF 5 and PointR 10, so Mid(6, 4) yields "2000". A missing letter shows "?".
    ''' </summary>
    Private Sub DispSpeedCondition(ByRef Ano As Short)
        Dim Speed As String
        Dim InsideInfo As Short
        Dim PointF As Short
        Dim PointR As Short
        Dim RetStr As String
        ' The SHOT query passes the axis number as is, while the HIT variant passes Ano - 1.
        Speed = std_InsideInformation(5, Ano, 1)
        InsideInfo = InStr(Speed, "F")
        If InsideInfo = 0 Then
            RetStr = "?"
        Else
            PointF = InsideInfo
            InsideInfo = InStr(Speed, "R")
            If InsideInfo = 0 Then
                RetStr = "?"
            Else
                PointR = InsideInfo
                RetStr = Mid(Speed, PointF + 1, PointR - PointF - 1)
            End If
        End If
        ObjLabelSlaveSpeedF(Ano - 1).Text = RetStr
    End Sub
    ''' <summary>
    ''' The HIT reply is comma-separated and must have exactly three fields. The middle one is shown
    ''' with any leading space kept, so "100, 100,  10" shows " 100".
    ''' </summary>
    Private Sub DispSpeedCondition_HIT(ByRef Ano As Short)
        Dim Speed As String
        Dim RetStr As String
        Dim Param() As String
        Speed = std_InsideInformation(5, Ano - 1, 1)
        'SPEED: 100, 100,  10
        If Speed = "" Then
            RetStr = "?"
        Else
            Param = Split(Speed, ",")
            If UBound(Param) <> 2 Then
                RetStr = "?"
            Else
                RetStr = Param(1)
            End If
        End If
        ObjLabelSlaveSpeedF(Ano - 1).Text = RetStr
    End Sub
    ''' <summary>
    ''' A reply of "NG" shows "?" and leaves AxisDivide unchanged. Any other reply is shown and
    ''' stored with CShort, which raises an error if the text is not a number.
    ''' </summary>
    Private Sub DispDivideCondition(ByRef Ano As Short)
        Dim Divides As String
        Divides = std_InsideInformation(4, Ano, 1)
        If Divides <> "NG" Then
            ObjLabelSlaveDivide(Ano - 1).Text = Divides
            ' The stored value is what DispAxisSet maps to a combo position when this axis is
            ' selected.
            AxisDivide(Ano) = CShort(Divides)
        Else
            ObjLabelSlaveDivide(Ano - 1).Text = "?"
        End If
    End Sub
    ''' <summary>
    ''' In HIT mode, one query with fixed arguments returns all eight divides, comma-separated. This
    ''' method is called once per axis, so the query repeats for each axis and picks field Ano - 1.
    ''' </summary>
    Private Sub DispDivideCondition_HIT(ByRef Ano As Short)
        Dim Divides As String
        Dim Param() As String
        Dim Tmp As String
        Divides = std_InsideInformation(4, 1, 1)
        If Divides <> "NG" Then
            Param = Split(Divides, ",")
            ' Anything other than exactly eight fields shows "?" for this axis and leaves
            ' AxisDivide untouched.
            If UBound(Param) <> 7 Then
                Tmp = "?"
            Else
                Tmp = Param(Ano - 1)
            End If
            ObjLabelSlaveDivide(Ano - 1).Text = Tmp
            If Tmp <> "?" Then AxisDivide(Ano) = CShort(Tmp)
        Else
            ObjLabelSlaveDivide(Ano - 1).Text = "?"
        End If
    End Sub
    ''' <summary>
    ''' Sets the alarm lamp, alarm code and limit lamps for one axis from its status string, read
    ''' through the object that matches the current mode.
    ''' </summary>
    Private Sub DispAlarmCondition(ByRef Ano As Short)
        Dim ioval As Short
        Dim SensorIn As String

        If Mode_Ctl Then
            SensorIn = AxesCtl(Ano).GetAxisStatus
        Else
            SensorIn = AxesHit(Ano).GetAxisStatus
        End If

        If SensorIn = "" Then
            ' An empty status marks the axis as absent. DispAllAxisCondition reads this colour to
            ' disable the axis button.
            ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE)
            ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            LabelAlarmCode(Ano - 1).Text = ""
        Else
            ' The "&H" prefix makes CShort read the status as hexadecimal, so "43" becomes 0x43.
            ioval = CShort("&H" & SensorIn)

            ' The lamp starts as no alarm. Bit 0x40 takes priority over 0x20 when both are set.
            ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_OFF)
            LabelAlarmCode(Ano - 1).Text = ""
            If (ioval And &H40S) = &H40S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
                LabelAlarmCode(Ano - 1).Text = NO_ALARM_DRV
            ElseIf (ioval And &H20S) = &H20S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
                LabelAlarmCode(Ano - 1).Text = NO_ALARM_SCALE
            End If

            ' Both low bits set overrides any alarm above. Example: 0x43 first sets NO_ALARM_DRV,
            ' then ends as COLOR_NOT_CONNECT with NO_ALARM_NOTCONNECT, and the limit lamps keep
            ' their previous colours.
            If (ioval And &H3S) = &H3S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_NOT_CONNECT)
                LabelAlarmCode(Ano - 1).Text = NO_ALARM_NOTCONNECT
            Else
                ' Otherwise bit 0x1 drives the minus limit lamp and bit 0x2 drives the plus limit
                ' lamp, each independently.
                If (ioval And &H1S) = &H1S Then
                    ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_ON)
                Else
                    ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
                End If
                If (ioval And &H2S) = &H2S Then
                    ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_ON)
                Else
                    ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
                End If
            End If

        End If
    End Sub
    Private Sub DispMode()
        'SYSTEM=,  0    :0 SHOT   1 HIT
        Dim SystemMode As String = std_InsideInformation(8, 1, 1)
        ' Only "0" selects SHOT. "1" and any unexpected reply, including an empty one, select HIT.
        If SystemMode = "0" Then
            Mode_Ctl = True
        ElseIf SystemMode = "1" Then
            Mode_Ctl = False
        Else
            Mode_Ctl = False
        End If

        If Mode_Ctl Then
            LabelMode.Text = "SHOT"
        Else
            LabelMode.Text = "HIT"
        End If

        ' Mode_Ctl must be set before the mode init and DispSet, since both branch on it.
        If Mode_Ctl Then
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        Call DispSet()
    End Sub
    '============================================================
    '入力ステータス表示関数
    Public Sub DispInputCondition(ByRef InVal As Short)
        ' Values outside 0 to 15 turn all four lamps off. Otherwise bit n lights lamp n. For
        ' example, 5 (binary 0101) lights lamps 0 and 2.
        If (InVal < 0) Or (InVal > 15) Then
            ObjShapeIN(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeIN(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeIN(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeIN(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
        Else
            If (InVal And &H1S) = &H1S Then
                ObjShapeIN(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (InVal And &H2S) = &H2S Then
                ObjShapeIN(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (InVal And &H4S) = &H4S Then
                ObjShapeIN(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (InVal And &H8S) = &H8S Then
                ObjShapeIN(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
        End If

    End Sub
    '================================================
    '出力ステータス表示関数
    Private Sub DispOutputCondition(ByRef OutVal As Short)
        ' Same rule as the input lamps, lit in COLOR_IO_OUT.
        If (OutVal < 0) Or (OutVal > 15) Then
            ObjShapeOUT(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeOUT(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeOUT(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeOUT(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
        Else
            If (OutVal And &H1S) = &H1S Then
                ObjShapeOUT(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (OutVal And &H2S) = &H2S Then
                ObjShapeOUT(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (OutVal And &H4S) = &H4S Then
                ObjShapeOUT(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (OutVal And &H8S) = &H8S Then
                ObjShapeOUT(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Skips the tick when not testable, or when Check2Act finds another read in progress.
    ''' </summary>
    Private Sub TimerIO_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerIO.Tick
        Dim ioval As Short
        Dim SensorIn As String

        If std_IsTestable = False Then Exit Sub
        If Check2Act() = False Then Exit Sub

        If Mode_Ctl Then
            SensorIn = AxesCtl(AxesNo).IO_Input
        Else
            SensorIn = AxesHit(AxesNo).IO_Input
        End If

        ' Actflg is cleared right after the read and before the display, so the axis-change
        ' handler can take over as soon as the device call returns.
        Actflg = False
        ' An empty reply is shown as 0, which turns all input lamps off.
        If SensorIn = "" Then 'エラー処理
            ioval = 0
        Else
            ' Unlike the alarm status, the input reply is parsed as a decimal number.
            ioval = CShort(SensorIn)
        End If
        DispInputCondition(ioval)
    End Sub
    ''' <summary>
    ''' When MonitorFlg is False, TimerIO is forced off whatever Mode is. When IOInputFlg is False,
    ''' the call leaves TimerIO as it was.
    ''' </summary>
    Private Sub TimerIOEnable(ByRef Mode As Boolean)
        If MonitorFlg = False Then
            TimerIO.Enabled = False
            Exit Sub
        End If
        If IOInputFlg = True Then
            TimerIO.Enabled = Mode
        End If
    End Sub

    ''' <summary>
    ''' Same MonitorFlg rule as TimerIOEnable, but it does not depend on IOInputFlg.
    ''' </summary>
    Private Sub TimerPositionEnable(ByRef Mode As Boolean)
        If MonitorFlg = False Then
            TimerPosition.Enabled = False
            Exit Sub
        End If
        TimerPosition.Enabled = Mode
    End Sub

    ''' <summary>
    ''' Replaces the whole terminal text with the command and a line break before writing, then
    ''' returns the result of SGWrite. A raised error shows a message and returns False.
    ''' </summary>
    Public Function MultiSend(ByRef SendStr As String) As Boolean
        On Error GoTo ErrorSub
        TextTerminal.Text = SendStr & vbCrLf

        MultiSend = mdlRS232C.SGWrite(SendStr)

        Exit Function
ErrorSub:
        If Language Then
            MsgBox("送信エラー (ターミナル)", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Transmission error. (Terminal)", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        MultiSend = False
    End Function
    '　　　　　 Function Name          :  MultiReceive Function
    '【機能】　　　　              :　　非定型コマンド受信関数
    '【戻り値】 True  　　　　     :  正常
    '　　       False             :  異常
    '【機能説明及び備考】　        :　　戻り値を受信する

    Public Function MultiReceive() As Boolean
        ' Uses the delimiter of the active interface object (1, 2 or 3). Any other
        ' Interface_Renamed value leaves it empty.
        On Error GoTo ErrorSub
        Dim DelimitStr As String
        Dim Point As Short
        Dim Response As String

        MultiReceive = True

        DelimitStr = ""
        If Interface_Renamed = 1 Then
            DelimitStr = RSobj.Delimiter
        ElseIf Interface_Renamed = 2 Then
            DelimitStr = USBobj.Delimiter
        ElseIf Interface_Renamed = 3 Then
            DelimitStr = LANobj.Delimiter
        End If

        Response = ""
        ' When SGRead returns False, the box is left unchanged and the function still returns
        ' True. Only a raised error returns False.
        If mdlRS232C.SGRead(Response) = True Then
            If Response <> "" Then
                ' The reply is cut at the first delimiter. For example, "OK" followed by the
                ' delimiter appends just "OK" and a line break.
                Point = InStr(Response, DelimitStr)
                If Point = 0 Then
                    TextTerminal.Text = TextTerminal.Text & Response & vbCrLf
                Else
                    TextTerminal.Text = TextTerminal.Text & Mid(Response, 1, Point - 1) & vbCrLf
                End If
            End If
        End If

        Exit Function
ErrorSub:
        If Language Then
            MsgBox("受信エラー (ターミナル)", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Receiving error. (Terminal)", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        MultiReceive = False
    End Function
End Class
