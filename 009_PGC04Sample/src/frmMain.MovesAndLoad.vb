' Runs the main form's motion, speed, startup, shutdown, I/O and channel-selection commands,
' sending each to either AxesCtl or AxesHit depending on Mode_Ctl. Most device commands read the
' selected axis AxesNo and take the Actflg guard through Check2Act. They then pause the I/O and
' position timers, call the device, refresh the displays, and clear Actflg. When Mode_Ctl is
' False, user distances and speeds are multiplied by 100000 before sending, and positions read
' back are divided by 100000. frmMain_Load must run first, because it fills the control arrays and
' hooks the channel handlers that the other routines index.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public WithEvents label fields with the _3 suffix, reachable from the rest of this partial
    ''' class.
    ''' </summary>
    Public WithEvents _LabelInfoLimit_3 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoBusy_3 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoReady_3 As System.Windows.Forms.Label
    Public WithEvents _LabelAlarmCode_3 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitM_3 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitP_3 As System.Windows.Forms.Label
    Public WithEvents _LabelSlaveSpeedF_3 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoAlarm_3 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoSpeed_3 As System.Windows.Forms.Label

    ''' <summary>
    ''' Moves axis AxesNo to the negated absolute position typed in its TextMove box, using speed
    ''' slot Index of AxisSpeed(AxesNo). Control arrays are indexed from zero (AxesNo - 1), while
    ''' AxesCtl, AxesHit and AxisSpeed are indexed from one (AxesNo).
    ''' </summary>
    Private Sub MoveAbsL(ByRef Index As Short)

        Dim MoveVal As Integer
        Dim temp As Double

        ' Returns before any state changes, so Actflg and the controls are left as they were.
        If std_IsTestable = False Then Exit Sub

        ' In Ctl mode the text is converted directly to Integer. Otherwise it is scaled by 100000
        ' and the Double is rounded into Integer, so "1.25" becomes 125000. Conversion runs before
        ' the guard, so non-numeric text throws without leaving Actflg set.
        If Mode_Ctl = True Then
            MoveVal = TextMove(AxesNo - 1).Text
        Else
            temp = TextMove(AxesNo - 1).Text
            temp = temp * 100000
            MoveVal = temp
        End If

        ' Check2Act sets Actflg or reports that another command holds it. Under Option Strict Off
        ' its Boolean result compares equal to 0 when False, so the move is dropped while busy.
        If Check2Act() = 0 Then Exit Sub

        ' Everything on the form is disabled, then only this axis's group box, position labels and
        ' stop button are re-enabled. The stop button gets focus so the move can still be stopped.
        TimerIOEnable((0))
        CtlEnable((0))
        MenuEnable((0))
        DispShapeReady(AxesNo, (0))
        TimerPositionEnable((0))

        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        Button_Stop(AxesNo - 1).Focus()

        WR_Move_Stp = False

        '    速度Set
        If Mode_Ctl = True Then
            ' The L variant negates MoveVal, so a typed 200 is sent as MoveAbs(-200). The trailing
            ' constants in the Ctl call are the same in every move routine here.
            std_SetSpeed((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).MoveAbs(MoveVal * -1)
            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).MoveAbs(MoveVal * -1)
            DispSpeedCondition_HIT(AxesNo)
        End If

        ' Alarm and ready/busy displays are refreshed before the ready indicator colour is tested
        ' below.
        DispAlarmCondition(AxesNo)
        DispAxisReadyBusy(AxesNo)

        ' Timers, controls and menus come back only when the ready indicator shows COLOR_READY_ON;
        ' otherwise they remain disabled when this routine returns.
        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable((1))
            CtlEnable((1))
            MenuEnable((1))
            TimerPositionEnable((1))
        End If

        ' Releases the Check2Act guard whether or not the controls were restored.
        Actflg = False

    End Sub

    ''' <summary>
    ''' Same sequence as MoveAbsL, but the typed value is sent unnegated, so 200 becomes
    ''' MoveAbs(200).
    ''' </summary>
    Private Sub MoveAbsR(ByRef Index As Short)

        Dim MoveVal As Integer
        Dim temp As Double

        If std_IsTestable = False Then Exit Sub

        If Mode_Ctl = True Then
            MoveVal = TextMove(AxesNo - 1).Text
        Else
            temp = TextMove(AxesNo - 1).Text
            temp = temp * 100000
            MoveVal = temp
        End If

        If Check2Act() = 0 Then Exit Sub

        TimerIOEnable((0))
        CtlEnable((0))
        MenuEnable((0))
        DispShapeReady(AxesNo, (0))
        TimerPositionEnable((0))

        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        Button_Stop(AxesNo - 1).Focus()

        WR_Move_Stp = False

        '    速度Set

        If Mode_Ctl = True Then
            std_SetSpeed((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).MoveAbs(MoveVal)
            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).MoveAbs(MoveVal)
            DispSpeedCondition_HIT(AxesNo)
        End If

        DispAlarmCondition(AxesNo)
        DispAxisReadyBusy(AxesNo)

        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable((1))
            CtlEnable((1))
            MenuEnable((1))
            TimerPositionEnable((1))
        End If


        Actflg = False


    End Sub

    ''' <summary>
    ''' Same sequence as MoveAbsL, but issues a relative Move of the negated amount; a typed 1.5 in
    ''' Hit mode becomes Move(-150000).
    ''' </summary>
    Private Sub MoveRelL(ByRef Index As Short)

        Dim MoveVal As Integer
        Dim temp As Double

        If std_IsTestable = False Then Exit Sub

        If Mode_Ctl = True Then
            MoveVal = TextMove(AxesNo - 1).Text
        Else
            temp = TextMove(AxesNo - 1).Text
            temp = temp * 100000
            MoveVal = temp
        End If

        If Check2Act() = 0 Then Exit Sub

        TimerIOEnable((0))
        CtlEnable((0))
        MenuEnable((0))
        DispShapeReady(AxesNo, (0))
        TimerPositionEnable((0))

        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        Button_Stop(AxesNo - 1).Focus()

        WR_Move_Stp = False

        '    速度Set
        If Mode_Ctl = True Then
            std_SetSpeed((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(MoveVal * -1)
            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).Move(MoveVal * -1)
            DispSpeedCondition_HIT(AxesNo)
        End If

        DispAlarmCondition(AxesNo)

        DispAxisReadyBusy(AxesNo)

        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable((1))
            CtlEnable((1))
            MenuEnable((1))
            TimerPositionEnable((1))
        End If

        Actflg = False

    End Sub

    ''' <summary>
    ''' Relative move by the typed amount without negation; otherwise identical to MoveRelL.
    ''' </summary>
    Private Sub MoveRelR(ByRef Index As Short)

        Dim MoveVal As Integer
        Dim temp As Double

        If std_IsTestable = False Then Exit Sub

        If Mode_Ctl = True Then
            MoveVal = TextMove(AxesNo - 1).Text
        Else
            temp = TextMove(AxesNo - 1).Text
            temp = temp * 100000
            MoveVal = temp

        End If

        If Check2Act() = 0 Then Exit Sub

        TimerIOEnable((0))
        CtlEnable((0))
        MenuEnable((0))
        DispShapeReady(AxesNo, (0))
        TimerPositionEnable((0))

        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        Button_Stop(AxesNo - 1).Focus()

        WR_Move_Stp = False

        '    速度Set
        If Mode_Ctl = True Then
            std_SetSpeed((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(MoveVal)

            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT((AxesNo), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).Move(MoveVal)

            DispSpeedCondition_HIT(AxesNo)
        End If

        DispAlarmCondition(AxesNo)

        DispAxisReadyBusy(AxesNo)

        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable((1))
            CtlEnable((1))
            MenuEnable((1))
            TimerPositionEnable((1))
        End If

        Actflg = False

    End Sub

    ''' <summary>
    ''' Validates the speed boxes and copies them into slot SpeedNo of AxisSpeed for all four axes,
    ''' so one entry sets the same speed on every axis.
    ''' </summary>
    Private Sub CommandSpeed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSpeed.Click
        Dim temp_S, temp_F As Double
        Dim ax As Short

        temp_S = TextSpeedS.Text

        temp_F = TextSpeedF.Text

        ' Compares the values as Doubles, so "50" against "100" passes while "150" against "100"
        ' is rejected. Language True selects the Japanese message, and nothing is stored on
        ' rejection.
        If temp_S > temp_F Then
            If Language = True Then
                MsgBox("速度エラー (初速度≦最大速度)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Speed error (Initial <= Fast)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            TextSpeedS.Focus()
            Exit Sub
        End If
        ' The rate box is stored as typed in both modes and is not range-checked here.
        For ax = 1 To 4
            If Mode_Ctl = True Then
                AxisSpeed(ax).SlowS(SpeedNo) = CInt(TextSpeedS.Text)
                AxisSpeed(ax).FastS(SpeedNo) = CInt(TextSpeedF.Text)
                AxisSpeed(ax).RateS(SpeedNo) = CInt(TextSpeedR.Text)
            Else
                ' Only the slow and fast speeds are scaled in Hit mode; "0.5" is stored as 50000.
                AxisSpeed(ax).SlowS(SpeedNo) = CDbl(TextSpeedS.Text) * 100000
                AxisSpeed(ax).FastS(SpeedNo) = CDbl(TextSpeedF.Text) * 100000
                AxisSpeed(ax).RateS(SpeedNo) = CInt(TextSpeedR.Text)
            End If

        Next ax

    End Sub

    ''' <summary>
    ''' Builds the form's control arrays from individually named controls, hooks the channel
    ''' buttons, and initialises displays and polling timers.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Short

        ' ReDim with an upper bound of 3 gives four elements (0 to 3), one per axis; Option_CH
        ' gets eight (0 to 7).
        ReDim OptionSpeed(3)
        ReDim Option_CH(7)
        ReDim CommandJogL(3)
        ReDim CommandJogR(3)
        ReDim CommandMoveL(3)
        ReDim CommandMoveR(3)

        OptionSpeed(0) = _OptionSpeed_0
        OptionSpeed(1) = _OptionSpeed_1
        OptionSpeed(2) = _OptionSpeed_2
        OptionSpeed(3) = _OptionSpeed_3

        Option_CH(0) = _Option_CH_0
        Option_CH(1) = _Option_CH_1
        Option_CH(2) = _Option_CH_2
        Option_CH(3) = _Option_CH_3
        Option_CH(4) = _Option_CH_4
        Option_CH(5) = _Option_CH_5
        Option_CH(6) = _Option_CH_6
        Option_CH(7) = _Option_CH_7

        CommandJogL(0) = _CommandJogL_0_0
        CommandJogL(1) = _CommandJogL_1_0
        CommandJogL(2) = _CommandJogL_2_0
        CommandJogL(3) = _CommandJogL_3_0

        CommandJogR(0) = _CommandJogR_0_0
        CommandJogR(1) = _CommandJogR_1_0
        CommandJogR(2) = _CommandJogR_2_0
        CommandJogR(3) = _CommandJogR_3_0

        CommandMoveL(0) = _CommandMoveL_0_0
        CommandMoveL(1) = _CommandMoveL_1_0
        CommandMoveL(2) = _CommandMoveL_2_0
        CommandMoveL(3) = _CommandMoveL_3_0

        CommandMoveR(0) = _CommandMoveR_0_0
        CommandMoveR(1) = _CommandMoveR_1_0
        CommandMoveR(2) = _CommandMoveR_2_0
        CommandMoveR(3) = _CommandMoveR_3_0

        ' The eight channel buttons share one handler, which identifies the sender by its
        ' TabIndex.
        For i = 0 To 7
            AddHandler Option_CH(i).CheckedChanged, AddressOf Option_CH_CheckedChanged
        Next

        SetObjTable()

        If Language = False Then Set_Language() '言語設定
        SetToolTip()

        'スイッチ設定
        DispSet()
        ChangeAxisFlg = False
        For i = 0 To 3
            ComboMove(i).SelectedIndex = 0
        Next i

        DispMode()

        ' Shows each axis's current position before the timers start, dividing by 100000 in Hit
        ' mode so 150000 displays as 1.5.
        For i = 1 To 4
            If Mode_Ctl Then
                Label_Position(i - 1).Text = AxesCtl(i).GetPosition()
            Else
                Label_Position(i - 1).Text = AxesHit(i).GetPosition() / 100000
            End If
        Next

        DispAllAxisCondition()
        CtlEnable((1))
        TimerIOEnable((1))


        ' Polls position every 500 ms over RS-232C and every 1000 ms over FIFO or LAN. Any other
        ' interface type keeps the interval already set on TimerPosition.
        Select Case Interface_Renamed
            Case SGInterfaceType.SGRS232C
                TimerPosition.Interval = 500
            Case SGInterfaceType.SGFIFO
                TimerPosition.Interval = 1000
            Case SGInterfaceType.SGLAN
                TimerPosition.Interval = 1000
        End Select

        ' Position polling starts only after its interval has been chosen.
        TimerPositionEnable((1))

        CmdEnd.Enabled = True

    End Sub

    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so closing is never blocked; the handler only
        ' stops both polling timers.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        '終了処理
        eventArgs.Cancel = Cancel
        TimerIOEnable((0))
        TimerPositionEnable((0))

    End Sub

    ''' <summary>
    ''' Turns input monitoring off by flipping both menu checks and stopping TimerIO directly.
    ''' </summary>
    Sub MnuInputOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInputOff.Click

        MnuInputOn.Checked = False
        MnuInputOff.Checked = True
        IOInputFlg = False
        TimerIO.Enabled = False
    End Sub
    ''' <summary>
    ''' Turns input monitoring on, reads the current input once, displays it, and then starts
    ''' TimerIO.
    ''' </summary>
    Sub MnuInputOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInputOn.Click

        Dim InptVal As String
        Dim sAns As Short

        ' Checks and IOInputFlg are set before the guards, so an early return leaves the menu
        ' showing On while TimerIO stays off.
        MnuInputOn.Checked = True
        MnuInputOff.Checked = False
        IOInputFlg = True


        If std_IsTestable = False Then Exit Sub
        If Check2Act() = 0 Then Exit Sub

        If Mode_Ctl = True Then
            InptVal = AxesCtl(AxesNo).IO_Input()
        Else
            InptVal = AxesHit(AxesNo).IO_Input()
        End If
        ' Actflg is released right after the device read, before the value is displayed.
        Actflg = False
        ' An empty reply is shown as 0; any other reply is converted implicitly to Short, for
        ' example "5" becomes 5.
        If InptVal = "" Then
            sAns = 0
        Else
            sAns = InptVal
        End If
        DispInputCondition(sAns)
        TimerIO.Enabled = True
    End Sub
    ''' <summary>
    ''' Prompts for a 0 to 15 value, writes it to the selected axis's output, and shows it.
    ''' </summary>
    Sub MnuOutput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOutput.Click

        Dim OutVal As String

        If Language = True Then
            OutVal = InputBox("出力値を入力してください (0～15)", "I/O出力")
        Else
            OutVal = InputBox("Input value of output. (0->15)", "I/O")
        End If

        ' An empty result, from a blank entry or the Cancel button, exits silently without an
        ' error message.
        If OutVal = "" Then Exit Sub

        If IsNumeric(OutVal) = False Then
            GoTo error_handler
        Else
            ' Fractions pass this check; CShort later rounds them to the nearest whole number with
            ' halves to even, so 2.5 is sent as 2.
            If CDbl(OutVal) < 0 Or CDbl(OutVal) > 15 Then
                GoTo error_handler
            End If
        End If
        If std_IsTestable = False Then Exit Sub
        If Check2Act() = 0 Then Exit Sub

        Dim sAns As Short
        ' Both polling timers are paused around the device write and restarted afterwards.
        TimerIOEnable((0))
        TimerPositionEnable((0))
        If Mode_Ctl = True Then

            AxesCtl(AxesNo).IO_Output(CShort(OutVal))

        Else
            AxesHit(AxesNo).IO_Output(CShort(OutVal))

        End If

        Actflg = False
        TimerIOEnable((1))
        TimerPositionEnable((1))
        sAns = OutVal
        DispOutputCondition(sAns)
        Exit Sub

' Reached only through GoTo; the normal path leaves through Exit Sub above.
error_handler: 'Input Error Handling
        If Language = True Then
            MsgBox("入力エラー (0～15)", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Input error (0->15)", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

    End Sub


    ''' <summary>
    ''' Switches AxesNo when a channel button becomes checked, then refreshes that axis's position,
    ''' alarm and ready/busy displays.
    ''' </summary>
    Private Sub Option_CH_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim Index As Short

        ' A single switch raises this event for the button being unchecked as well, so only the
        ' newly checked one is acted on.
        If CBool(eventSender.Checked) Then
            Dim Option_CH As System.Windows.Forms.RadioButton = eventSender
            ' TabIndex gives the channel, so TabIndex 0 selects axis 1; changing the tab order
            ' changes which axis a button selects.
            Index = Option_CH.TabIndex
            If AxesNo <> Index + 1 Then
                ChangeAxisFlg = True
                AxesNo = Index + 1
                DispAxisSet()
                TimerIOEnable((0))
                TimerPositionEnable((0))

                ' Writes the new axis's position into Label_Position_0 while timers are paused,
                ' scaling by 100000 in Hit mode.
                If Mode_Ctl = True Then
                    Label_Position_0.Text = AxesCtl(AxesNo).GetPosition()
                Else
                    Label_Position_0.Text = AxesHit(AxesNo).GetPosition() / 100000
                End If
                DispAlarmCondition(AxesNo)
                TimerIOEnable((1))
                TimerPositionEnable((1))
                DispAxisReadyBusy(AxesNo)


                ' Only in Hit mode, and only when no command holds Actflg, is ChangeAxisFlg
                ' cleared and the controls set from the ready indicator. In Ctl mode ChangeAxisFlg
                ' stays True after this handler.
                If Mode_Ctl = False Then
                    If Actflg = False Then
                        ChangeAxisFlg = False
                        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
                            TimerIOEnable((1))
                            CtlEnableNotCH((1))
                            MenuEnable((1))
                            TimerPositionEnable((1))
                        Else
                            TimerIOEnable((0))
                            CtlEnableNotCH((0))
                            MenuEnable((0))
                            TimerPositionEnable((0))
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Guards against overlapping device commands by acting as a test-and-set on Actflg. It returns
    ''' True and sets Actflg when idle, and returns False without changes when busy. Each caller
    ''' clears Actflg itself after its device call.
    ''' </summary>
    Private Function Check2Act() As Boolean

        If CBool(Actflg) = True Then
            Check2Act = False
        Else
            Actflg = True
            Check2Act = True
        End If
    End Function
End Class
