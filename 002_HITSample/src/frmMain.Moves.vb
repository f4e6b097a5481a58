' Handles the motion buttons for the selected axis AxesNo: relative and absolute moves in either
' direction, return to origin, position reset, saving speed presets, and stop. Each motion handler
' follows the same sequence. It passes the Check2Act and std_IsTestable gates, then disables
' timers, controls, menus and the ready indicator. It then sends the command through AxesCtl when
' Mode_Ctl is True, or through AxesHit otherwise, and refreshes the alarm and ready/busy displays.
' The UI comes back only if the ready indicator shows COLOR_READY_ON. The handlers share form
' state: AxesNo, Unittype, Mode_Ctl, SpeedNo, the AxisSpeed presets and the Actflg flag.
Option Strict Off
Option Explicit On

Imports sigma_usb_hit_1221
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    '=========================================================
    '移動動作(相対)-----
    Private Sub CommandMoveL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The button's place in CommandMoveL picks which speed set (SlowS/FastS/RateS) the move uses.
        Dim btn As System.Windows.Forms.Button = CType(eventSender, System.Windows.Forms.Button)
        ' Index is the zero-based position of the clicked button in CommandMoveL. It is passed on
        ' unchanged as the preset slot.
        Dim Index As Short = Array.IndexOf(CommandMoveL, btn)

        ' ComboMove index 0 selects a relative move. Any other selected index selects an absolute
        ' move.
        If (ComboMove.SelectedIndex = 0) Then
            MoveRelL(Index)
        Else
            MoveAbsL(Index)
        End If

    End Sub
    ''' <summary>
    ''' Mirrors CommandMoveL_Click for the CommandMoveR array. The R methods it calls pass the
    ''' target without negating it.
    ''' </summary>
    Private Sub CommandMoveR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim btn As System.Windows.Forms.Button = CType(eventSender, System.Windows.Forms.Button)
        Dim Index As Short = Array.IndexOf(CommandMoveR, btn)

        If (ComboMove.SelectedIndex = 0) Then
            MoveRelR(Index)
        Else
            MoveAbsR(Index)
        End If

    End Sub
    '=========================================================
    '移動動作-----
    Private Sub MoveAbsL(ByRef Index As Short)

        ' If Unittype is none of 0, 1 or 2, NewValue keeps its default of 0 and the axis is
        ' commanded with 0.
        Dim NewValue As Integer

        'TextMove.Text => NewValue Unitにより分岐
        If (Unittype = 0) Then                    'pulse
            ' In pulse units the text goes straight through CInt, which rounds half to even, so
            ' "12.5" becomes 12. Text that is not numeric throws here, before any gate runs or any
            ' UI is disabled.
            NewValue = CInt(TextMove.Text)
        ElseIf (Unittype = 1) Then            'micron
            ' One micron is 100 units, so 15 becomes 1500 and 1.5 becomes 150.
            NewValue = CInt(CDbl(TextMove.Text) * 100)
        ElseIf (Unittype = 2) Then            'degree
            ' One degree is 10000 units, so 2.5 becomes 25000. Above 214748 degrees the result
            ' overflows Integer and throws OverflowException.
            NewValue = CInt(CDbl(TextMove.Text) * 10000)
        End If

        ' When Check2Act returns False the method leaves without clearing Actflg and without
        ' touching the UI.
        If (Check2Act() = False) Then
            Exit Sub
        End If

        '対象軸のInterface LibraryがHITでないならば何もしない
        If (std_IsTestable = False) Then
            ' Actflg is cleared on this early exit because no command is sent.
            Actflg = False
            Exit Sub
        End If

        ' Everything is switched off before the command is issued, so no other control or timer
        ' can act on the axis while it is being driven.
        TimerIOEnable(False)              'Disable all timers
        CtlEnable(False)                  '制御要素入力をすべてDisable
        MenuEnable(False)
        ' Clearing the ready indicator first means the colour test below reads ready only if
        ' DispAxisReadyBusy sets it again after the command.
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)         '前回現在位置更新用Timerはすべて止める

        ''Speedの設定
        If (Mode_Ctl = True) Then
            ' The control-library call takes AxesNo itself, plus the Slow/Fast/Rate values from
            ' the button's preset slot and a fixed list of further numbers.
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            ' The left direction negates the target. Entering 1000 pulses makes the absolute
            ' target -1000.
            AxesCtl(AxesNo).MoveAbs(NewValue * -1)
            Call DispSpeedCondition(AxesNo)
        Else
            ' The HIT call takes a zero-based axis number, so AxesNo 1 is passed as 0.
            ' ObjShapeReady is indexed the same way below.
            std_SetSpeed_HIT(AxesNo - 1, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).MoveAbs(NewValue * -1)
            Call DispSpeedCondition_HIT(AxesNo)
        End If
        ' The alarm and ready/busy displays are refreshed straight after the command returns. That
        ' refresh is what sets the colour checked next.
        Call DispAlarmCondition(AxesNo)
        Call DispAxisReadyBusy(AxesNo)

        ' Check the movement status.
        If (System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON) Then
            TimerIOEnable(True)              'Set Timer Enable True for all
            CtlEnable(True)                  '制御要素入力すべてEnable
            MenuEnable(True)
            TimerPositionEnable(True)
        End If
        ' Actflg is cleared whether or not the axis reported ready.
        Actflg = False
    End Sub

    ''' <summary>
    ''' Identical to MoveAbsL except that NewValue is passed as entered, so a positive entry targets
    ''' a positive absolute position.
    ''' </summary>
    Private Sub MoveAbsR(ByRef Index As Short)

        Dim NewValue As Integer

        'TextMove.Text => NewValue Unitにより分岐
        If (Unittype = 0) Then                    'pulse
            NewValue = CInt(TextMove.Text)
        ElseIf (Unittype = 1) Then            'micron
            NewValue = CInt(CDbl(TextMove.Text) * 100)
        ElseIf (Unittype = 2) Then            'degree
            ' The conversion is the same as in MoveAbsL: degrees times 10000, so 0.25 becomes
            ' 2500.
            NewValue = CInt(CDbl(TextMove.Text) * 10000)
        End If

        If (Check2Act() = False) Then
            Exit Sub
        End If

        '対象軸のInterface LibraryがHITでないならば何もしない
        If (std_IsTestable = False) Then
            Actflg = False
            Exit Sub
        End If

        TimerIOEnable(False)              'Disable all timers
        CtlEnable(False)                  '制御要素入力をすべてDisable
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)         '前回現在位置更新用Timerはすべて止める

        ''Speedの設定
        If (Mode_Ctl = True) Then
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).MoveAbs(NewValue)
            Call DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT(AxesNo - 1, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            ' The absolute target is passed unchanged, so entering -300 pulses targets -300.
            AxesHit(AxesNo).MoveAbs(NewValue)
            Call DispSpeedCondition_HIT(AxesNo)
        End If
        Call DispAlarmCondition(AxesNo)
        Call DispAxisReadyBusy(AxesNo)

        ' Check the movement status.
        If (System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON) Then
            TimerIOEnable(True)              'Set Timer Enable True for all
            CtlEnable(True)                  '制御要素入力すべてEnable
            MenuEnable(True)
            TimerPositionEnable(True)
        End If
        Actflg = False
    End Sub

    ''' <summary>
    ''' Uses Move, a displacement from the current position, rather than MoveAbs. The left direction
    ''' is again negated.
    ''' </summary>
    Private Sub MoveRelL(ByRef Index As Short)

        Dim NewValue As Integer

        'TextMove.Text => NewValue Unitにより分岐
        If (Unittype = 0) Then                    'pulse
            NewValue = CInt(TextMove.Text)
        ElseIf (Unittype = 1) Then            'micron
            NewValue = CInt(CDbl(TextMove.Text) * 100)
        ElseIf (Unittype = 2) Then            'degree
            NewValue = CInt(CDbl(TextMove.Text) * 10000)
        End If

        If (Check2Act() = False) Then
            Exit Sub
        End If

        '対象軸のInterface LibraryがHITでないならば何もしない
        If (std_IsTestable = False) Then
            Actflg = False
            Exit Sub
        End If

        TimerIOEnable(False)              'Disable all timers
        CtlEnable(False)                  '制御要素入力をすべてDisable
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)         '前回現在位置更新用Timerはすべて止める

        ''Speedの設定
        If (Mode_Ctl = True) Then
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            ' A left relative move of 1.5 microns becomes 150 units and is sent as -150.
            AxesCtl(AxesNo).Move(NewValue * -1)
            Call DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT(AxesNo - 1, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).Move(NewValue * -1)
            Call DispSpeedCondition_HIT(AxesNo)
        End If
        Call DispAlarmCondition(AxesNo)
        Call DispAxisReadyBusy(AxesNo)

        ' Check the movement status.
        If (System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON) Then
            TimerIOEnable(True)              'Set Timer Enable True for all
            CtlEnable(True)                  '制御要素入力すべてEnable
            MenuEnable(True)
            TimerPositionEnable(True)
        End If
        Actflg = False
    End Sub

    ''' <summary>
    ''' The relative counterpart of MoveAbsR. The displacement goes out with the sign the user
    ''' typed.
    ''' </summary>
    Private Sub MoveRelR(ByRef Index As Short)

        Dim NewValue As Integer

        'TextMove.Text => NewValue Unitにより分岐
        If (Unittype = 0) Then                    'pulse
            NewValue = CInt(TextMove.Text)
        ElseIf (Unittype = 1) Then            'micron
            NewValue = CInt(CDbl(TextMove.Text) * 100)
        ElseIf (Unittype = 2) Then            'degree
            NewValue = CInt(CDbl(TextMove.Text) * 10000)
        End If

        If (Check2Act() = False) Then
            Exit Sub
        End If

        '対象軸のInterface LibraryがHITでないならば何もしない
        If (std_IsTestable = False) Then
            Actflg = False
            Exit Sub
        End If

        TimerIOEnable(False)              'Disable all timers
        CtlEnable(False)                  '制御要素入力をすべてDisable
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)         '前回現在位置更新用Timerはすべて止める

        ''Speedの設定
        If (Mode_Ctl = True) Then
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(NewValue)
            Call DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT(AxesNo - 1, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).Move(NewValue)
            Call DispSpeedCondition_HIT(AxesNo)
        End If
        Call DispAlarmCondition(AxesNo)
        Call DispAxisReadyBusy(AxesNo)

        ' Check the movement status.
        If (System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON) Then
            TimerIOEnable(True)              'Set Timer Enable True for all
            CtlEnable(True)                  '制御要素入力すべてEnable
            MenuEnable(True)
            TimerPositionEnable(True)
        End If
        Actflg = False
    End Sub

    '原点復帰
    Private Sub CommandOrigin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandOrigin.Click

        ' Return to origin does not read TextMove or any unit, so it needs no input conversion
        ' before the gates.
        If (Check2Act() = False) Then
            Exit Sub
        End If

        '対象軸のInterface LibraryがHITでないならば何もしない
        If (std_IsTestable = False) Then
            Actflg = False
            Exit Sub
        End If

        TimerIOEnable(False)              'Disable all timers
        CtlEnable(False)                  '制御要素入力をすべてDisable
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)         '前回現在位置更新用Timerはすべて止める

        'Control Library Mode or Hit Library Mode

        If (Mode_Ctl = True) Then
            'the command perform taht axis's mission to move to origin
            AxesCtl(AxesNo).ReturnOrigin()

        Else
            ' Unlike the move methods, no speed is set before ReturnOrigin and no speed display is
            ' refreshed afterwards.
            AxesHit(AxesNo).ReturnOrigin()

        End If

        ' The displays are refreshed and the ready colour is checked as in the move methods, so
        ' the UI may stay disabled here.
        Call DispAlarmCondition(AxesNo)
        Call DispAxisReadyBusy(AxesNo)

        ' check when executing the movement 
        If (System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON) Then
            TimerIOEnable(True)              'Set Timer Enable True for all
            CtlEnable(True)                  '制御要素入力すべてEnable
            MenuEnable(True)
            TimerPositionEnable(True)
        End If
        Actflg = False
    End Sub

    '現在位置設定-----
    Private Sub CommandReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandReset.Click

        ' Position reset uses the same gate, disable and re-enable sequence as the motion
        ' commands.
        If (Check2Act() = False) Then
            Exit Sub
        End If

        '対象軸のInterface LibraryがHITでないならば何もしない
        If (std_IsTestable = False) Then
            Actflg = False
            Exit Sub
        End If

        TimerIOEnable(False)              'Disable all timers
        CtlEnable(False)                  '制御要素入力をすべてDisable
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)         '前回現在位置更新用Timerはすべて止める

        ' Note! 
        ' 原点復帰と現在位置Reset関数には間に「遅れ」を入れないと正確に動作しないことに注意する
        '(4行程度のコード間に必要とする)

        '原点判断は、制御リブラリーでも、HITライブラリーでも同じである
        If (Mode_Ctl = True) Then
            ' The reset goes to the same per-axis object as the moves: AxesCtl in control-library
            ' mode, AxesHit otherwise.
            AxesCtl(AxesNo).ResetPosition()
        Else
            AxesHit(AxesNo).ResetPosition()
        End If

        Call DispAlarmCondition(AxesNo)
        Call DispAxisReadyBusy(AxesNo)


        ' Check the movement
        If (System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON) Then
            TimerIOEnable(True)              'Set Timer Enable True for all
            CtlEnable(True)                  '制御要素入力すべてEnable
            MenuEnable(True)
            TimerPositionEnable(True)
        End If
        Actflg = False
    End Sub

    '速度の設定-----
    Private Sub CommandSpeed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSpeed.Click
        ' Saves the three speed texts under SpeedNo. A move reads them back under its button's
        ' place in the button array.
        Dim SlowSpeed As Integer
        Dim FastSpeed As Integer

        ' Non-numeric speed text throws here. Nothing has been stored yet, so the existing preset
        ' is kept.
        SlowSpeed = CInt(TextSpeedS.Text)
        FastSpeed = CInt(TextSpeedF.Text)

        ' Equal speeds pass. A slow speed of 500 with a fast speed of 200 fails and saves nothing.
        If (SlowSpeed > FastSpeed) Then               'judge condition
            ' Language set to True selects the Japanese message. False selects English.
            If (Language = True) Then
                MsgBox("速度エラー (初速度≦最大速度)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Speed error (Initial <= Fast)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            ' Focus returns to the initial-speed box so the user can correct the value that failed
            ' the check.
            TextSpeedS.Focus()
            Exit Sub
        End If

        ' The texts are parsed again rather than reusing SlowSpeed and FastSpeed. RateS is stored
        ' without any range check.
        AxisSpeed(AxesNo).SlowS(SpeedNo) = CInt(TextSpeedS.Text)
        AxisSpeed(AxesNo).FastS(SpeedNo) = CInt(TextSpeedF.Text)
        AxisSpeed(AxesNo).RateS(SpeedNo) = CInt(TextSpeedR.Text)

    End Sub

    ' 動作中止
    Private Sub CommandStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandStop.Click
        ' Stop skips Check2Act and does not disable the UI, so the stop command is sent whenever
        ' std_IsTestable is True.
        If (std_IsTestable = False) Then
            Exit Sub
        End If

        '原点判断は、制御リブラリーでも、HITライブラリーでも同じである
        If (Mode_Ctl = True) Then
            ' The stop goes to the same per-axis object as the move that is running: AxesCtl in
            ' control-library mode, AxesHit otherwise.
            AxesCtl(AxesNo).StopStage()
        Else
            AxesHit(AxesNo).StopStage()
        End If

        ' Actflg is cleared right after the stop command, without refreshing the alarm or ready
        ' displays.
        Actflg = False

    End Sub

End Class
