' Handles the per-axis jog buttons, the move and step entry boxes, the step and voltage buttons,
' and the tooltips of the axis control form. Every handler first finds the control's position in
' its control array and stores position + 1 in the shared AxesNo, and the command handlers do
' nothing more when std_IsTestable is False. A mouse-down on a jog button clears WR_Move_Stp and
' issues one large Move chosen by the Controller code. The matching mouse-up either calls
' StopStageEmergency or sets WR_Move_Stp, so each down needs its up. The slow jogs halve the axis
' speeds, move, call Wait_Ready and then send the stored speeds again, while the validators turn
' typed text into pulses or step counts and put back the last accepted value on bad input.
Imports System.ComponentModel
Imports System.DBNull
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form

	'Windows フォーム デザイナで必要です。
    '-----------------------------------------------------------------------------
    Private Sub Button_LeftFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer

        ' Control arrays are zero-based and axis numbers start at 1, so the button at index 0
        ' drives axis 1. If sender matches no element, AxesNo keeps whatever value it held before.
        For XPlus = 0 To Button_LeftFF.Length - 1
            If Button_LeftFF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        ' With std_IsTestable False only AxesNo is updated and no command reaches the stage.
        If std_IsTestable = False Then Exit Sub
        ' Check2Act gates the command, and Actflg is reset once the move has been issued.
        If Not Check2Act() Then Return
        ' Clearing WR_Move_Stp here pairs with the mouse-up handler, which sets it to True for
        ' controllers not stopped through StopStageEmergency.
        WR_Move_Stp = False
        ' The jog is one Move with a large negative amount picked by Controller: -999999 for code
        ' 10 and for every unlisted code, and -23000 for codes 5 to 7.
        If Controller = 10 Then
            AxesCtl(AxesNo).Move(-999999)
        ElseIf Controller = 5 Or Controller = 7 Or Controller = 6 Then
            AxesCtl(AxesNo).Move(-23000)
        ElseIf Controller = 17 Or Controller = 16 Or Controller = 15 Or Controller = 14 Then
            Dim mov As Integer
            ' For codes 14 to 17 the amount is 32767 minus the size of a zero or negative
            ' position, e.g. AxisCpos -1000 gives Move(-31767). Any positive position sends the
            ' full -32767.
            If AxisCpos(AxesNo) <= 0 Then
                mov = 32767 - Math.Abs(AxisCpos(AxesNo))
            Else
                mov = 32767
            End If
            AxesCtl(AxesNo).Move(mov * -1)
        Else
            AxesCtl(AxesNo).Move(-999999)
        End If
        Actflg = False

    End Sub
    '-----------------------------------------------------------------------------

    Private Sub Button_LeftFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer

        For XPlus = 0 To Button_LeftFF.Length - 1
            If Button_LeftFF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub
        ' When Check_OPT_Dev returns True the axis is stopped at once with StopStageEmergency. For
        ' every other controller the only action here is setting WR_Move_Stp.
        If Check_OPT_Dev(Controller) Then
            AxesCtl(AxesNo).StopStageEmergency()
        Else
            WR_Move_Stp = True
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub Button_LeftF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer
        Dim tsSpd(4) As Integer
        Dim tfSpd(4) As Integer
        Dim tRate(4) As Integer
        Dim tRange As Integer
        Dim wkRange As Short

        For XPlus = 0 To Button_LeftF.Length - 1
            If Button_LeftF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub
        If Not Check2Act() Then Return
        ' Slots 0 to 4 of SlowS, FastS and RateS are copied so that only the copies are changed.
        ' The stored tables stay as they were and are sent again after the move.
        For xPlus = 0 To 4
            tsSpd(xPlus) = SlowS(xPlus)
            tfSpd(xPlus) = FastS(xPlus)
            tRate(xPlus) = RateS(xPlus)
        Next
        tRange = RangeS
        ' The selected axis jogs at half its stored speeds. The / result is rounded when it is
        ' assigned to Integer, so FastS 5000 gives 2500, and SlowS 301 gives 150 because 150.5
        ' rounds to the even value.
        tfSpd(AxesNo) = FastS(AxesNo) / 2
        tsSpd(AxesNo) = SlowS(AxesNo) / 2
        ' Code 18 keeps the halved slow speed at 100 or more.
        If Controller = 18 Then
            If tsSpd(AxesNo) < 100 Then tsSpd(AxesNo) = 100
        End If
        ' For code 9 the range comes from the halved fast speed: 200 or less selects range 1, and
        ' anything above selects range 2 with a slow-speed floor of 50. E.g. FastS 600 halves to
        ' 300, which gives range 2.
        If Controller = 9 Then
            If tfSpd(AxesNo) <= 200 Then
                tRange = 1
            Else
                tRange = 2
                If tsSpd(AxesNo) < 50 Then tsSpd(AxesNo) = 50
            End If
            ' Under code 9, axes 1 and 2 get the same halved speeds, because the call below sends
            ' both slots together with a single range.
            If AxesNo = 1 Then
                tfSpd(2) = tfSpd(AxesNo)
                tsSpd(2) = tsSpd(AxesNo)
            ElseIf AxesNo = 2 Then
                tfSpd(1) = tfSpd(AxesNo)
                tsSpd(1) = tsSpd(AxesNo)
            End If
        End If
        ' The form of the speed call depends on Controller. Codes 1 to 7 and 23 to 25 send all
        ' four axes' triples, and 28 and 41 send nothing. The rest send a range or axis number
        ' with one or two triples from the tables and fixed values in the remaining slots.
        If (Controller >= 1) And (Controller <= 7) Then
            std_SetSpeed(AxesNo, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), tsSpd(3), tfSpd(3), tRate(3), tsSpd(4), tfSpd(4), tRate(4))
        ElseIf Controller >= 23 And Controller <= 25 Then
            std_SetSpeed(AxesNo, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), tsSpd(3), tfSpd(3), tRate(3), tsSpd(4), tfSpd(4), tRate(4))
        ElseIf Controller = 28 Or Controller = 41 Then
            'nop
        Else
            ' The range is narrowed to Short for the calls that take a range as their first
            ' argument.
            wkRange = tRange
            If Controller = 10 Then
                ' Code 10 passes zero for slow speed and rate and sends only the fast speeds of
                ' axes 1 and 2.
                std_SetSpeed(wkRange, 0, tfSpd(1), 0, 0, tfSpd(2), 0, 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 9 Then
                std_SetSpeed(wkRange, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 8 Then
                ' Under code 8, Mode_102 chooses the per-axis form over the range form.
                If Mode_102 Then
                    std_SetSpeed(AxesNo, tsSpd(AxesNo), tfSpd(AxesNo), tRate(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
                Else
                    std_SetSpeed(wkRange, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), 750, 7500, 200, 1000, 10000, 200)
                End If
            Else
                std_SetSpeed(AxesNo, tsSpd(AxesNo), tfSpd(AxesNo), tRate(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            End If
        End If
        WR_Move_Stp = False
        If Controller = 10 Then
            AxesCtl(AxesNo).Move(-999999)
        ElseIf Controller = 5 Or Controller = 7 Or Controller = 6 Then
            AxesCtl(AxesNo).Move(-23000)
        ElseIf Controller = 17 Or Controller = 16 Or Controller = 15 Or Controller = 14 Then
            Dim mov As Integer
            If AxisCpos(AxesNo) <= 0 Then
                mov = 32767 - Math.Abs(AxisCpos(AxesNo))
            Else
                mov = 32767
            End If
            AxesCtl(AxesNo).Move(mov * -1)
        Else
            AxesCtl(AxesNo).Move(-999999)
        End If
		' Wait_Ready is called with flag 1 between the move and the restore, so the stored speeds
		' are sent again only after it returns.
		Dim wflg As Short = 1
		Wait_Ready(wflg)
        ' This restore repeats the branching above but uses SlowS, FastS, RateS and RangeS
        ' directly. A change to one block needs the same change in the other.
        If (Controller >= 1) And (Controller <= 7) Then
            std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
        ElseIf Controller >= 23 And Controller <= 25 Then
            std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
        ElseIf Controller = 28 Or Controller = 41 Then
            'NOP
        Else
            wkRange = RangeS
            If Controller = 10 Then
                std_SetSpeed(wkRange, 0, FastS(1), 0, 0, FastS(2), 0, 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 9 Then
                std_SetSpeed(wkRange, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 8 Then
                If Mode_102 Then
                    std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
                Else
                    std_SetSpeed(wkRange, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
                End If
            Else
                std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            End If
        End If
        ' Actflg is reset only after the restoring speed call.
        Actflg = False
    End Sub
    Private Sub Button_LeftF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer

        For XPlus = 0 To Button_LeftF.Length - 1
            If Button_LeftF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub

        ' Same stop rule as the other jog releases: StopStageEmergency for Check_OPT_Dev
        ' controllers, otherwise set WR_Move_Stp.
        If Check_OPT_Dev(Controller) Then
            AxesCtl(AxesNo).StopStageEmergency()
        Else
            WR_Move_Stp = True
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub Button_RightFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer

        For XPlus = 0 To Button_RightFF.Length - 1
            If Button_RightFF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub
        If Not Check2Act() Then Return
        WR_Move_Stp = False
        ' Mirror of the fast negative jog with positive amounts: 999999 for code 10 and unlisted
        ' codes, and 23000 for codes 5 to 7.
        If Controller = 10 Then
            AxesCtl(AxesNo).Move(999999)
        ElseIf Controller = 5 Or Controller = 7 Or Controller = 6 Then
            AxesCtl(AxesNo).Move(23000)
        ElseIf Controller = 17 Or Controller = 16 Or Controller = 15 Or Controller = 14 Then
            Dim mov As Integer
            ' For codes 14 to 17 the amount is 32767 minus a zero or positive position, e.g.
            ' AxisCpos 1000 gives Move(31767). A negative position sends the full 32767.
            If AxisCpos(AxesNo) >= 0 Then
                mov = 32767 - AxisCpos(AxesNo)
            Else
                mov = 32767
            End If
            AxesCtl(AxesNo).Move(mov)
        Else
            AxesCtl(AxesNo).Move(999999)
        End If
        Actflg = False
    End Sub
    '-----------------------------------------------------------------------------
    'detect button up event(high speed)
    Private Sub Button_RightFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer

        For XPlus = 0 To Button_RightFF.Length - 1
            If Button_RightFF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub

        ' As in the other releases, this either stops the axis at once or sets the WR_Move_Stp
        ' flag, depending on Check_OPT_Dev.
        If Check_OPT_Dev(Controller) Then
            AxesCtl(AxesNo).StopStageEmergency()
        Else
            WR_Move_Stp = True
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub Button_RightF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer
        Dim tsSpd(4) As Integer
        Dim tfSpd(4) As Integer
        Dim tRate(4) As Integer
        Dim tRange As Integer
        Dim wkRange As Short

        For XPlus = 0 To Button_RightF.Length - 1
            If Button_RightF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub
        If Not Check2Act() Then Return
        For xPlus = 0 To 4
            tsSpd(xPlus) = SlowS(xPlus)
            tfSpd(xPlus) = FastS(xPlus)
            tRate(xPlus) = RateS(xPlus)
        Next
        tRange = RangeS
        ' The halving, the floors and the code 9 range rule match the negative slow jog. The two
        ' handlers need to change in step.
        tfSpd(AxesNo) = FastS(AxesNo) / 2
        tsSpd(AxesNo) = SlowS(AxesNo) / 2
        If Controller = 18 Then
            If tsSpd(AxesNo) < 100 Then tsSpd(AxesNo) = 100
        End If
        If Controller = 9 Then
            If tfSpd(AxesNo) <= 200 Then
                tRange = 1
            Else
                tRange = 2
                If tsSpd(AxesNo) < 50 Then tsSpd(AxesNo) = 50
            End If
            If AxesNo = 1 Then
                tfSpd(2) = tfSpd(AxesNo)
                tsSpd(2) = tsSpd(AxesNo)
            ElseIf AxesNo = 2 Then
                tfSpd(1) = tfSpd(AxesNo)
                tsSpd(1) = tsSpd(AxesNo)
            End If
        End If
        If (Controller >= 1) And (Controller <= 7) Then
            std_SetSpeed(AxesNo, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), tsSpd(3), tfSpd(3), tRate(3), tsSpd(4), tfSpd(4), tRate(4))
        ElseIf Controller >= 23 And Controller <= 25 Then
            std_SetSpeed(AxesNo, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), tsSpd(3), tfSpd(3), tRate(3), tsSpd(4), tfSpd(4), tRate(4))
        ElseIf Controller = 28 Or Controller = 41 Then
            'nop
        Else
            wkRange = tRange
            If Controller = 10 Then
                std_SetSpeed(wkRange, 0, tfSpd(1), 0, 0, tfSpd(2), 0, 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 9 Then
                std_SetSpeed(wkRange, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 8 Then
                If Mode_102 Then
                    std_SetSpeed(AxesNo, tsSpd(AxesNo), tfSpd(AxesNo), tRate(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
                Else
                    std_SetSpeed(wkRange, tsSpd(1), tfSpd(1), tRate(1), tsSpd(2), tfSpd(2), tRate(2), 750, 7500, 200, 1000, 10000, 200)
                End If
            Else
                std_SetSpeed(AxesNo, tsSpd(AxesNo), tfSpd(AxesNo), tRate(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            End If
        End If
        WR_Move_Stp = False
        If Controller = 10 Then
            ' Same positive amounts as the fast positive jog, sent with the halved speeds set
            ' above.
            AxesCtl(AxesNo).Move(999999)
        ElseIf Controller = 5 Or Controller = 7 Or Controller = 6 Then
            AxesCtl(AxesNo).Move(23000)
        ElseIf Controller = 17 Or Controller = 16 Or Controller = 15 Or Controller = 14 Then
            Dim mov As Integer
            If AxisCpos(AxesNo) >= 0 Then
                mov = 32767 - AxisCpos(AxesNo)
            Else
                mov = 32767
            End If
            AxesCtl(AxesNo).Move(mov)
        Else
            AxesCtl(AxesNo).Move(999999)
        End If
        ' As in the negative slow jog, the stored speeds are sent only after Wait_Ready returns.
        Dim wflg As Short = 1
		Wait_Ready(wflg)
        If (Controller >= 1) And (Controller <= 7) Then
            std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
        ElseIf Controller >= 23 And Controller <= 25 Then
            std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
        ElseIf Controller = 28 Or Controller = 41 Then
            'NOP
        Else
            wkRange = RangeS
            If Controller = 10 Then
                std_SetSpeed(wkRange, 0, FastS(1), 0, 0, FastS(2), 0, 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 9 Then
                std_SetSpeed(wkRange, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
            ElseIf Controller = 8 Then
                If Mode_102 Then
                    std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
                Else
                    std_SetSpeed(wkRange, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
                End If
            Else
                std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            End If
        End If
        Actflg = False
    End Sub
    Private Sub Button_RightF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Dim XPlus As Integer

        For XPlus = 0 To Button_RightF.Length - 1
            If Button_RightF(XPlus).Equals(eventSender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub

        If Check_OPT_Dev(Controller) Then
            AxesCtl(AxesNo).StopStageEmergency()
        Else
            WR_Move_Stp = True
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub TextBox_Move_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim XPlus As Integer
        Dim mov As Double
        Dim tmp As String
        Dim Message As String
        Dim Title As String
        ' This loop decides AxesNo and also leaves XPlus as the index of the box that is read and
        ' reset below.
        For XPlus = 0 To TextBox_Move.Length - 1
            If TextBox_Move(XPlus).Equals(sender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next
        Dim wMove As Double
        ' tmp holds the range text for the error message, shown as the unit value of 9999999
        ' pulses in the form "-w->w".
        wMove = ConvPulseToUnit(AxesNo, 9999999)
        tmp = (wMove * -1) & "->" & wMove
        ' Text that is not numeric goes straight to the error path.
        If IsNumeric(TextBox_Move(XPlus).Text) Then
            mov = CDbl(TextBox_Move(XPlus).Text)
            Dim pmov As Integer
            ' When OpenClose is 1, the typed value is multiplied by 1000 instead of being
            ' converted through the axis units. For example, 2.5 becomes 2500 pulses.
            ' A value too large for an Integer overflows here and is refused like one out of range.
            On Error GoTo parserror
            If OpenClose(AxesNo) = 1 Then
                pmov = mov * 1000
            Else
                pmov = ConvUnitToPulse(AxesNo, mov)
            End If
            On Error GoTo 0
            ' A converted pulse amount beyond plus or minus 99999999 is refused in the same way as
            ' text that cannot be parsed.
            If pmov < -99999999 Or pmov > 99999999 Then GoTo parserror
            ' pulsedataT keeps only accepted values, and the error path writes that stored value
            ' back into the box.
            pulsedataT(AxesNo) = pmov
            Exit Sub
        End If
parserror:
        ' The resource key is "str" & (ResId + 901) because + binds tighter than &, so ResId 1000
        ' reads key "str1901".
        Message = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 901) & vbCrLf & tmp
        Title = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 902)
        MsgBox(Message, vbCritical, Title)

        ' The box goes back to the last accepted pulse amount, converted back to units. Setting
        ' e.Cancel keeps the focus in the box.
        TextBox_Move(XPlus).Text = ConvPulseToUnit(AxesNo, pulsedataT(AxesNo))
        e.Cancel = True
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub TextBox_Step_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim XPlus As Integer
        Dim mov As Double
        For XPlus = 0 To TextBox_Step.Length - 1
            If TextBox_Step(XPlus).Equals(sender) Then
                AxesNo = XPlus + 1
                Exit For
            End If
        Next

        ' Numeric text from 1 to 3000 inclusive is accepted. Inputs such as "0", "3001" or "abc"
        ' all fall through to the error path.
        If IsNumeric(TextBox_Step(XPlus).Text) Then
            mov = TextBox_Step(XPlus).Text
            If mov < 1 Or mov > 3000 Then GoTo parserror
            ' StepVal is assigned from the text and not from mov, so the text is converted a
            ' second time here.
            StepVal(AxesNo) = TextBox_Step(XPlus).Text
            Exit Sub
        End If
parserror:
        Dim Message As String = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 901) & " 1～3000"
        Dim Title As String = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 902)
        MsgBox(Message, vbCritical, Title)

        ' On refusal the box shows the last accepted StepVal, and e.Cancel keeps the focus there.
        TextBox_Step(XPlus).Text = StepVal(AxesNo)
        e.Cancel = True
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub Button_Step_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim chkPara As Short
        Dim XMinus As Integer
        Dim YSpd As String
        Dim Message As String

        ' Same index-to-axis mapping as the other handlers, here through the Button_Step array.
        For XMinus = 0 To Button_Step.Length - 1
            If Button_Step(XMinus).Equals(sender) Then
                AxesNo = XMinus + 1
                Exit For
            End If
        Next
        If std_IsTestable = False Then Exit Sub
        If Not Check2Act() Then Return
        ' The step count is sent through SetSpeed along with fixed speed values. A return of 0
        ' means the controller refused it or the axis was busy, and an error is shown.
        chkPara = AxesCtl(AxesNo).SetSpeed(StepVal(AxesNo), 1, 1, 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2)
        If chkPara = 0 Then
            Message = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 921)
            MsgBox(Message, vbCritical, My.Application.Info.Title)
            Actflg = False
            Exit Sub
        End If
        ' Actflg is reset on both the error path and the success path.
        Actflg = False
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub Button_Volt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim XMinus As Integer
        Dim volt As String

        ' Position in the Button_Volt array gives the axis whose voltage is read.
        For XMinus = 0 To Button_Volt.Length - 1
            If Button_Volt(XMinus).Equals(sender) Then
                AxesNo = XMinus + 1
                Exit For
            End If
        Next

        If std_IsTestable = False Then Exit Sub
        If Not Check2Act() Then Return
			volt = AxesCtl(AxesNo).GetVolt()
			' Label_Volt is indexed from zero, hence AxesNo - 1. The value from GetVolt is shown
			' without any formatting.
			Label_Volt(AxesNo - 1).Text = volt
        Actflg = False
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub SetToolTip()
        Dim xPlus As Short
        ' Each call creates a new ToolTip, and passing components adds it to the form's container.
        ToolTip1 = New System.Windows.Forms.ToolTip(components)

        ' Langage True selects the Japanese texts and False the English ones. Both branches cover
        ' the same controls and should stay matched.
        If Langage = True Then
            ' The bound is inclusive, so Number_of_Active_axis + 1 sets of axis controls receive
            ' tips.
            For xPlus = 0 To Number_of_Active_axis
                ToolTip1.SetToolTip(Me.Label_Speed(xPlus), "現在速度")
                ToolTip1.SetToolTip(Me.Button_Speed(xPlus), "クリックすると速度設定画面を表示します")
                ToolTip1.SetToolTip(Me.Label_Position(xPlus), "現在位置")
                ToolTip1.SetToolTip(Me.Button_Stop(xPlus), "停止します")
                ToolTip1.SetToolTip(Me.Button_Origin(xPlus), "機械原点へ移動します")
                ToolTip1.SetToolTip(Me.Button_Return0(xPlus), "0位置へ移動します")
                ToolTip1.SetToolTip(Me.Button_Set0(xPlus), "現在位置を0にします")
                ToolTip1.SetToolTip(Me.Button_Left(xPlus), "－方向へ指定量移動します")
                ToolTip1.SetToolTip(Me.Button_Right(xPlus), "＋方向へ指定量移動します")
                ToolTip1.SetToolTip(Me.TextBox_Move(xPlus), "移動量を入力します")
                ToolTip1.SetToolTip(Me.Button_LeftFF(xPlus), "マウス左ボタンを押している間－方向へ高速移動します" & vbNewLine & "ボタンを離すと停止します")
                ToolTip1.SetToolTip(Me.Button_LeftF(xPlus), "マウス左ボタンを押している間－方向へ低速移動します" & vbNewLine & "ボタンを離すと停止します")
                ToolTip1.SetToolTip(Me.Button_RightFF(xPlus), "マウス左ボタンを押している間＋方向へ高速移動します" & vbNewLine & "ボタンを離すと停止します")
                ToolTip1.SetToolTip(Me.Button_RightF(xPlus), "マウス左ボタンを押している間＋方向へ低速移動します" & vbNewLine & "ボタンを離すと停止します")
            Next
            ' Step and voltage controls get tips only for indices 0 to 2, whatever the active axis
            ' count.
            For xPlus = 0 To 2
                ToolTip1.SetToolTip(Me.TextBox_Step(xPlus), "ステップ数を入力します")
                ToolTip1.SetToolTip(Me.Button_Step(xPlus), "ステップ数を設定します")
                ToolTip1.SetToolTip(Me.Button_Volt(xPlus), "印加電圧を表示します")
                ToolTip1.SetToolTip(Me.Label_Volt(xPlus), "印加電圧")
            Next
        Else
            ' English branch with the same controls and loop bounds as the Japanese one.
            For xPlus = 0 To Number_of_Active_axis
                ToolTip1.SetToolTip(Me.Label_Speed(xPlus), "Current speed")
                ToolTip1.SetToolTip(Me.Button_Speed(xPlus), "Display the speed setting screen")
                ToolTip1.SetToolTip(Me.Label_Position(xPlus), "Current position")
                ToolTip1.SetToolTip(Me.Button_Stop(xPlus), "Stop the stage")
                ToolTip1.SetToolTip(Me.Button_Origin(xPlus), "Move to the machine origin")
                ToolTip1.SetToolTip(Me.Button_Return0(xPlus), "Move to the 0 position")
                ToolTip1.SetToolTip(Me.Button_Set0(xPlus), "Set the current position to zero")
                ToolTip1.SetToolTip(Me.Button_Left(xPlus), "Move the specified amount in the negative direction")
                ToolTip1.SetToolTip(Me.Button_Right(xPlus), "Move the specified amount in the positive direction")
                ToolTip1.SetToolTip(Me.TextBox_Move(xPlus), "Enter the amount of movement")
                ToolTip1.SetToolTip(Me.Button_LeftFF(xPlus), "While you hold down the left mouse button, the stage will go fast in the negative direction." & vbNewLine & "Stop when you release the button.")
                ToolTip1.SetToolTip(Me.Button_LeftF(xPlus), "While you hold down the left mouse button, the stage will go slowly in the negative direction." & vbNewLine & "Stop when you release the button.")
                ToolTip1.SetToolTip(Me.Button_RightFF(xPlus), "While you hold down the left mouse button, the stage will go fast in the positive direction." & vbNewLine & "Stop when you release the button.")
                ToolTip1.SetToolTip(Me.Button_RightF(xPlus), "While you hold down the left mouse button, the stage will go slowly in the positive direction." & vbNewLine & "Stop when you release the button.")
            Next
            ' As in the Japanese branch, only indices 0 to 2 of the step and voltage controls get
            ' tips.
            For xPlus = 0 To 2
                ToolTip1.SetToolTip(Me.TextBox_Step(xPlus), "Enter the number of steps")
                ToolTip1.SetToolTip(Me.Button_Step(xPlus), "Set the number of steps")
                ToolTip1.SetToolTip(Me.Button_Volt(xPlus), "Display the applied voltage")
                ToolTip1.SetToolTip(Me.Label_Volt(xPlus), "Applied voltage")
            Next
        End If
    End Sub
End Class
