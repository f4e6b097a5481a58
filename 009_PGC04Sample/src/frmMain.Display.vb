' Shows the state of up to four motion axes on the main form, checks the speed and move text
' boxes, and turns controls on or off. The shared flag Mode_Ctl picks between two controller
' modes. When it is True (SHOT), positions and speeds are raw pulse values. Otherwise (PGC) they
' are stored values divided by 100000 and shown in mm. DispMode sets Mode_Ctl first and then fills
' the speed table through DispSet. DispAllAxisCondition must paint the alarm lamps through
' DispAlarmCondition before it, or CtlEnable, reads those lamp colours to decide which axes are
' usable.
Option Strict Off
Option Explicit On
Imports Mark204
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all four speed radio buttons. Unchecking a button also raises
    ''' CheckedChanged, so only the button that became checked does any work.
    ''' </summary>
    Private Sub OptionSpeed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionSpeed_0.CheckedChanged, _OptionSpeed_1.CheckedChanged, _OptionSpeed_2.CheckedChanged, _OptionSpeed_3.CheckedChanged

        ' eventSender is an Object, so reading Checked here is a late-bound call; it works because
        ' Option Strict is Off.
        If eventSender.Checked Then

            Dim Button As System.Windows.Forms.RadioButton = CType(eventSender, System.Windows.Forms.RadioButton)
            ' The speed table index is the button's place in OptionSpeed (0 to 3).
            Dim Index As Short = CShort(Array.IndexOf(OptionSpeed, Button))

            ' SpeedNo is shared with DispAxisSet. From here on it picks which of the current
            ' axis's speed-table entries the three text boxes show and edit.
            SpeedNo = Index

            ' In SHOT mode the table holds pulse/s and is shown unchanged.
            If Mode_Ctl = True Then
                TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo))
                TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo))
                TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
            Else
                ' In PGC mode the slow and fast speeds are divided by 100000 to show mm/s; for
                ' example, FastS 500000 is shown as 5. The rate time is never scaled.
                TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo) / 100000.0)
                TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo) / 100000.0)
                TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
            End If

        End If

    End Sub


    ''' <summary>
    ''' Only the first move-distance box is checked. The upper limit depends on the mode:
    ''' &amp;H7FFFFFF (134217727) in SHOT and 999999999 in PGC. The lower limit is always 0.
    ''' </summary>
    Private Sub TextMove_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextMove_0.Validating

        ' Cancel starts from the incoming value. A valid entry leaves through Exit Sub and never
        ' writes it back, so eventArgs is left as it was.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Double
        Dim Value As Integer

        If Mode_Ctl = True Then
            Value = &H7FFFFFF
        Else
            Value = 999999999
        End If

        ' IsNumeric is checked first so that CDbl below never sees non-numeric text.
        If Not IsNumeric(TextMove_0.Text) Then
            GoTo InputError
        End If

        ' The value is compared as a Double, so a fractional entry such as 1.5 passes the range
        ' check.
        tmp = CDbl(TextMove_0.Text)

        If tmp < 0 Or tmp > Value Then GoTo InputError

        Exit Sub


' Non-numeric text and out-of-range values both land here and show the same message with the
' mode's upper limit.
InputError:

        If Language = True Then
            MsgBox("入力エラー (0～" & Value & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Input error (0->" & Value & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        ' Cancelling the Validating event keeps focus in the text box until the entry is
        ' corrected.
        Cancel = True

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Checks the initial speed. The range is 1 to 500000 pulse/s in SHOT and 0.00001 to 9999.99999
    ''' mm/s in PGC. After the ×100000 display scale the PGC range becomes 1 to 999999999 stored
    ''' units.
    ''' </summary>
    Private Sub TextSpeedS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedS.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Double
        Dim message As String
        Dim MAX As Double
        Dim MIN As Double

        If Mode_Ctl = True Then
            MAX = 500000.0
            MIN = 1
        Else
            MAX = 9999.99999
            MIN = 0.00001
        End If

        ' The message is built before the value is tested, so a non-numeric entry and an
        ' out-of-range entry show the same range text.
        If Language = True Then
            message = "初速度エラー (" & CStr(MIN) & "～" & CStr(MAX) & ")"
        Else
            message = "Initial speed error (" & CStr(MIN) & "->" & CStr(MAX) & ")"
        End If

        If Not IsNumeric(TextSpeedS.Text) Then
            GoTo InputError
        End If

        tmp = CDbl(TextSpeedS.Text)

        If tmp < MIN Or tmp > MAX Then GoTo InputError


        Exit Sub
' Setting Cancel keeps focus in TextSpeedS.
InputError:
        MsgBox(message, MsgBoxStyle.Critical, My.Application.Info.Title)
        Cancel = True


        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Checks the fast speed with exactly the same per-mode limits as the initial speed. The two
    ''' fields are checked separately; nothing here compares one with the other.
    ''' </summary>
    Private Sub TextSpeedF_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedF.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Double
        Dim message As String
        Dim MAX As Double
        Dim MIN As Double

        If Mode_Ctl = True Then
            MAX = 500000.0
            MIN = 1
        Else
            MAX = 9999.99999
            MIN = 0.00001
        End If

        If Language = True Then
            message = "最大速度エラー (" & CStr(MIN) & "～" & CStr(MAX) & ")"
        Else
            message = "Fast speed error (" & CStr(MIN) & "->" & CStr(MAX) & ")"
        End If

        If Not IsNumeric(TextSpeedF.Text) Then
            GoTo InputError
        End If

        tmp = CDbl(TextSpeedF.Text)

        If tmp < MIN Or tmp > MAX Then GoTo InputError

        Exit Sub
InputError:

        MsgBox(message, MsgBoxStyle.Critical, My.Application.Info.Title)
        Cancel = True

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The rate time has one range, 0 to 1000, in both modes. This matches its display, which is
    ''' never scaled by the mode.
    ''' </summary>
    Private Sub TextSpeedR_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedR.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Double
        Dim message As String
        Dim MAX As Integer

        MAX = 1000

        If Language = True Then
            message = "加減速時間エラー (0～" & CStr(MAX) & ")"
        Else
            message = "Rate time error (0->" & CStr(MAX) & ")"
        End If

        If Not IsNumeric(TextSpeedR.Text) Then
            GoTo InputError
        End If

        tmp = CDbl(TextSpeedR.Text)

        ' Zero is accepted here, unlike for the two speeds.
        If tmp < 0 Or tmp > MAX Then GoTo InputError

        Exit Sub

InputError:

        MsgBox(message, MsgBoxStyle.Critical, My.Application.Info.Title)
        Cancel = True

        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Each tick only adds one to the shared Timer2Count.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick


        Timer2Count += 1

    End Sub

    ''' <summary>
    ''' AxisCpos is indexed by the 1-based AxesNo, while the Label_Position array starts at 0, hence
    ''' AxesNo - 1. The value is divided by 100000 in PGC mode; for example, 250000 is shown as 2.5
    ''' mm.
    ''' </summary>
    Public Sub Disp_Cpos()

        If Mode_Ctl = True Then
            Label_Position(AxesNo - 1).Text = CStr(AxisCpos(AxesNo))
        Else
            Label_Position(AxesNo - 1).Text = CStr(AxisCpos(AxesNo) / 100000.0)
        End If

    End Sub

    ''' <summary>
    ''' All four options are cleared before option 0 is checked. That makes option 0 raise
    ''' CheckedChanged even if it was already on, which refills the speed text boxes for the current
    ''' axis.
    ''' </summary>
    Private Sub DispSet()

        Dim i As Short


        For i = 0 To 3
            OptionSpeed(i).Checked = False
        Next i

        SpeedNo = 0
        OptionSpeed(SpeedNo).Checked = True

        ' Only the matching menu item is checked; the other item's check mark is not cleared here.
        If IOInputFlg = True Then MnuInputOn.Checked = True Else MnuInputOff.Checked = True

    End Sub

    ''' <summary>
    ''' Loads the current axis's speed-table entry for SpeedNo into the text boxes, with the same
    ''' scaling as OptionSpeed_CheckedChanged, then selects its divide ratio in ComboDivide.
    ''' </summary>
    Private Sub DispAxisSet()

        If Mode_Ctl = True Then
            TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo))
            TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo))
            TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
        Else
            TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo) / 100000.0)
            TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo) / 100000.0)
            TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
        End If

        ' Each supported ratio maps to its position in the combo list; for example, 25 becomes
        ' index 7. A ratio that is not listed leaves SelectedIndex unchanged.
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

    ''' <summary>
    ''' Refreshes the speed and alarm display for axes 1 to 4. It does nothing unless std_IsTestable
    ''' reports that the controller can be used. The mode only picks which speed-reply parser is
    ''' used.
    ''' </summary>
    Private Sub DispAllAxisCondition()

        Dim i As Short

        If std_IsTestable = False Then Exit Sub

        If Mode_Ctl = True Then
            For i = 1 To 4

                Call DispSpeedCondition(i)
                ' DispAlarmCondition has to run first, because the test below reads the alarm lamp
                ' colour it has just set.
                Call DispAlarmCondition(i)

                ' The busy lamp is always set to off. The ready lamp lights only when the alarm
                ' lamp is exactly COLOR_ALARM_OFF. An empty status (COLOR_ALARM_NONE), an alarm,
                ' or no connection all leave it dark.
                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(i - 1).BackColor) = COLOR_ALARM_OFF Then
                    ObjShapeBusy(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
                Else
                    ObjShapeBusy(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                End If
            Next i
        Else
            For i = 1 To 4

                Call DispSpeedCondition_HIT(i)
                Call DispAlarmCondition(i)

                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(i - 1).BackColor) = COLOR_ALARM_OFF Then
                    ObjShapeBusy(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
                Else
                    ObjShapeBusy(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                    ObjShapeReady(i - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Parses a SHOT speed reply by taking the text between the first "F" and the first "R". For
    ''' example, a reply containing "F1200R" shows 1200. The reply must contain an F followed later
    ''' by an R.
    ''' </summary>
    Private Sub DispSpeedCondition(ByRef Ano As Short)
        ''=======================================================
        ''機能： 速度状態表示　SHOT派生品　ただしFの表示をRに対応させた.
        ''パラメータ： ｱｸｼｮﾝﾊﾟｽ
        ''=======================================================
        Dim retstr As String
        Dim [iF] As Short
        Dim iR As Short
        Dim val_f As String

        retstr = std_InsideInformation(xInsideInformation.xFnowSpeed, Ano, 1)

        ''**解析**
        [iF] = InStr(retstr, "F") '結果をFとRの位置で分割
        ' A reply with no F, or with no R, shows "?" in place of a speed.
        If [iF] = 0 Then GoTo ErrorLabel
        iR = InStr(retstr, "R")
        If iR = 0 Then GoTo ErrorLabel
        val_f = Mid(retstr, [iF] + 1, iR - [iF] - 1)

        GoTo ObjLabelSet

ErrorLabel:
        val_f = "?"

ObjLabelSet:
        ObjLabelSlaveSpeedF(Ano - 1).Text = val_f
    End Sub

    ''' <summary>
    ''' Parses a HIT-series speed reply. The reply must have exactly three comma-separated fields;
    ''' the middle one is the speed.
    ''' </summary>
    Private Sub DispSpeedCondition_HIT(ByRef Ano As Short)
        ''=======================================================
        ''機能： 速度状態表示　HITシリーズ
        ''パラメータ： ｱｸｼｮﾝﾊﾟｽ
        ''=======================================================

        Dim retstrs() As String
        Dim retstr As String
        Dim label_sf As String

        retstr = std_InsideInformation(xInsideInformation.xFnowSpeed, Ano, 1)

        ' An empty reply, or one with a different number of fields, gives "?". Anything that is
        ' not numeric is also shown as "?".
        If retstr = "" Then
            label_sf = "?"
        Else
            retstrs = Split(retstr, ",")
            If UBound(retstrs) <> 2 Then
                label_sf = "?"
            Else
                label_sf = retstrs(1)
            End If
        End If

        If IsNumeric(label_sf) Then
            ' The raw value is divided by 1000; for example, "5000,..." in the middle field shows
            ' 5.
            ObjLabelSlaveSpeedF(Ano - 1).Text = CStr(CDbl(label_sf) / 1000.0) ' mm/sec表示にする
        Else
            ObjLabelSlaveSpeedF(Ano - 1).Text = "?"
        End If

    End Sub

    ''' <summary>
    ''' Shows the divide ratio that the controller reports for one axis. The reply "NG" is shown as
    ''' "?"; any other reply is shown as it is.
    ''' </summary>
    Private Sub DispDivideCondition(ByRef Ano As Short)
        ''=======================================================
        ''機能： 逓倍表示
        ''パラメータ： ｱｸｼｮﾝﾊﾟｽ
        ''返り値：
        ''=======================================================
        Dim retstr As String

        retstr = std_InsideInformation(xInsideInformation.xDivide, Ano, 1)

        If retstr <> "NG" Then
            ObjLabelSlaveDivide(Ano - 1).Text = retstr
        Else
            ObjLabelSlaveDivide(Ano - 1).Text = "?"
        End If

    End Sub

    ''' <summary>
    ''' Queries axis 1 whatever Ano is. The reply is expected to hold eight comma-separated fields,
    ''' and field Ano - 1 is this axis's ratio; for example, Ano 3 takes retstrs(2).
    ''' </summary>
    Private Sub DispDivideCondition_HIT(ByRef Ano As Short)
        ''=======================================================
        ''機能： 逓倍表示　HITシリーズ
        ''パラメータ： ｱｸｼｮﾝﾊﾟｽ
        ''=======================================================

        Dim retstrs() As String
        Dim retstr As String
        Dim label_div As String

        retstr = std_InsideInformation(xInsideInformation.xDivide, 1, 1)

        If retstr <> "NG" Then ' PG4Cでは無い場合.
            retstrs = Split(retstr, ",")
            If UBound(retstrs) <> 7 Then
                label_div = "?"
            Else
                label_div = CStr(retstrs(Ano - 1))
            End If
            ObjLabelSlaveDivide(Ano - 1).Text = label_div
        Else
            '一軸づつ情報を得ることはできないため
            ObjLabelSlaveDivide(Ano - 1).Text = "?"
        End If

    End Sub


    ''' <summary>
    ''' Reads the axis status as a hex string from the SHOT or HIT axis object and turns its bits
    ''' into alarm, alarm-text and limit lamp colours. Ano is 1-based, while the lamp arrays start
    ''' at 0.
    ''' </summary>
    Private Sub DispAlarmCondition(ByRef Ano As Short)
        ''=======================================================
        ''機能： アラーム状態取得　SHOT、HIT端子チェック対応
        ''パラメータ： 軸番号
        ''=======================================================

        Dim retstr As String
        Dim AlmYes As Short

        If Mode_Ctl = True Then
            retstr = AxesCtl(Ano).GetAxisStatus
        Else
            retstr = AxesHit(Ano).GetAxisStatus
        End If

        '処理部
        If retstr = "" Then
            ' An empty status shows "no alarm information": the alarm lamp uses COLOR_ALARM_NONE
            ' and both limit lamps are off.
            ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE) 'アラーム解除
            ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)        '+ﾘﾐｯﾄ解除
            ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)        '-ﾘﾐｯﾄ解除
            LabelAlarmCode(Ano - 1).Text = ""
        Else
            ' The status text is read as hexadecimal; for example, "41" gives &H41.
            AlmYes = CShort("&H" + retstr)
            'アラーム状態表示
            ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_OFF)    'アラーム解除
            LabelAlarmCode(Ano - 1).Text = ""
            ' Only one alarm text is shown, in the priority order driver (&H40), then scale
            ' (&H20), then retry over (&H80).
            If (AlmYes And &H40S) = &H40S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
                If Language = True Then
                    LabelAlarmCode(Ano - 1).Text = "ﾄﾞﾗｲﾊﾞ"
                Else
                    LabelAlarmCode(Ano - 1).Text = "DRIVER"
                End If
            ElseIf (AlmYes And &H20S) = &H20S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
                If Language = True Then
                    LabelAlarmCode(Ano - 1).Text = "ｽｹｰﾙ"
                Else
                    LabelAlarmCode(Ano - 1).Text = "SCALE"
                End If
            ElseIf (AlmYes And &H80S) = &H80S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
                If Language = True Then
                    LabelAlarmCode(Ano - 1).Text = "ﾘﾄﾗｲｵｰﾊﾞｰ"
                Else
                    LabelAlarmCode(Ano - 1).Text = "RETRY OVER"
                End If
            End If

            ' When both low bits are set, the axis is shown as not connected, which overrides any
            ' alarm above. In that case the limit lamps keep their previous colours.
            If (AlmYes And &H3S) = &H3S Then
                ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_NOT_CONNECT)
                If Language = True Then
                    LabelAlarmCode(Ano - 1).Text = "未接続"
                Else
                    LabelAlarmCode(Ano - 1).Text = "NOT CONNECT"
                End If
            Else
                ' Otherwise bit 0 lights the minus limit and bit 1 the plus limit. For example,
                ' &H41 shows a driver alarm with only the minus limit lit.
                If (AlmYes And &H1S) = &H1S Then
                    ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_ON)
                Else
                    ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
                End If
                If (AlmYes And &H2S) = &H2S Then
                    ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_ON)
                Else
                    ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the controller's mode. "0" selects SHOT; "1" or any other reply selects PGC (HIT). The
    ''' matching initialisation then runs, followed by DispSet, and finally the unit labels are set
    ''' to pulse or mm.
    ''' </summary>
    Private Sub DispMode()
        Dim retstr As String
        Dim ent As Short

        retstr = std_InsideInformation(xInsideInformation.xManumode1, 1, 1)

        Select Case retstr
            Case "0"
                Mode_Ctl = True
            Case "1"
                Mode_Ctl = False
            Case Else
                Mode_Ctl = False    '初期値は、HITモード
        End Select

        ' The mode label shows "PGC" for the HIT mode.
        If Mode_Ctl = True Then LabelMode.Text = "SHOT" Else LabelMode.Text = "PGC"

        If Mode_Ctl = True Then
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        ' 速度テーブルやinputのチェックは初期化してから呼ぶ
        DispSet()

        If Mode_Ctl = True Then
            For ent = 0 To 3
                Label_PosiUnit(ent).Text = "pulse"
            Next
            Label_SpeedSUnit.Text = "pulse/s"
            Label_SpeedFUnit.Text = "pulse/s"
        Else
            For ent = 0 To 3
                Label_PosiUnit(ent).Text = "mm"
            Next
            Label_SpeedSUnit.Text = "mm/s"
            Label_SpeedFUnit.Text = "mm/s"
        End If

    End Sub


    ''' <summary>
    ''' Lights the four input lamps from the low four bits of InVal; for example, 5 lights lamps 0
    ''' and 2. A value outside 0 to 15 turns all four lamps off.
    ''' </summary>
    Public Sub DispInputCondition(ByRef InVal As Short)

        If (InVal < 0 Or InVal > &HFS) Then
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

    ''' <summary>
    ''' Works like DispInputCondition but paints the output lamps with COLOR_IO_OUT. Any value
    ''' outside 0 to 15 likewise clears all four lamps.
    ''' </summary>
    Private Sub DispOutputCondition(ByRef OutVal As Short)

        If (OutVal < 0 Or OutVal > &HFS) Then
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
    ''' Polls the digital inputs of the current axis (AxesNo), but only while the controller is
    ''' testable and Check2Act returns True.
    ''' </summary>
    Private Sub TimerIO_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerIO.Tick
        Dim ret As String
        Dim Val As Short

        If std_IsTestable = False Then Exit Sub

        'input
        If Check2Act() = True Then
            If Mode_Ctl = True Then
                ret = AxesCtl(AxesNo).IO_Input()
            Else
                ret = AxesHit(AxesNo).IO_Input()
            End If

            ' Actflg is cleared once the input read has finished.
            Actflg = False

            ' An empty reply counts as no inputs on.
            If ret = "" Then Val = 0 Else Val = CShort(ret)

            Call DispInputCondition(CShort(Val))

            ' Testability is checked again after the read. If the controller is no longer usable,
            ' the disconnect button is clicked to run its handler.
            If std_IsTestable = False Then Button_Disconnect.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' The I/O timer runs only when the caller asks for it and IOInputFlg (input display on) is
    ''' also True.
    ''' </summary>
    Private Sub TimerIOEnable(ByRef Mode As Boolean)

        TimerIO.Enabled = Mode And IOInputFlg

        Exit Sub

    End Sub

    Private Sub TimerPositionEnable(ByRef Mode As Boolean)

        TimerPosition.Enabled = Mode

    End Sub


    ''' <summary>
    ''' Enables or disables every per-axis control for one axis. Axis is the 0-based index into the
    ''' control arrays.
    ''' </summary>
    Public Sub CtlEnable_Axis(ByRef Mode As Boolean, _
                              ByVal Axis As Short)

        ''=======================================================
        ''機能： 軸操作個別制御
        ''=======================================================

        Label_Position(Axis).Enabled = Mode
        Label_PosiUnit(Axis).Enabled = Mode
        ComboMove(Axis).Enabled = Mode
        TextMove(Axis).Enabled = Mode

        LabelJog(Axis).Enabled = Mode

        Button_Stop(Axis).Enabled = Mode
        Button_Origin(Axis).Enabled = Mode
        Button_Return0(Axis).Enabled = Mode
        Button_Set0(Axis).Enabled = Mode

        CommandMoveL_0(Axis).Enabled = Mode
        CommandMoveL_1(Axis).Enabled = Mode
        CommandMoveL_2(Axis).Enabled = Mode
        CommandMoveL_3(Axis).Enabled = Mode
        CommandMoveR_0(Axis).Enabled = Mode
        CommandMoveR_1(Axis).Enabled = Mode
        CommandMoveR_2(Axis).Enabled = Mode
        CommandMoveR_3(Axis).Enabled = Mode

        CommandJogL_0(Axis).Enabled = Mode
        CommandJogL_1(Axis).Enabled = Mode
        CommandJogL_2(Axis).Enabled = Mode
        CommandJogL_3(Axis).Enabled = Mode
        CommandJogR_0(Axis).Enabled = Mode
        CommandJogR_1(Axis).Enabled = Mode
        CommandJogR_2(Axis).Enabled = Mode
        CommandJogR_3(Axis).Enabled = Mode

    End Sub
    ''' <summary>
    ''' Enables the form for operation. Each axis group is enabled only while its alarm lamp is
    ''' COLOR_ALARM_OFF, so DispAlarmCondition must have run first.
    ''' </summary>
    Public Sub CtlEnable(ByRef Mode As Boolean)
        ''=======================================================
        ''機能： 軸操作制御 SHOT、HITモードでの表示を合わせる
        ''=======================================================
        Dim ent As Short
        Dim NotUseAxis As Boolean
        '終了ボタンの移動中
        CmdEnd.Enabled = Mode

        If Mode_Ctl = True Then
            For ent = 0 To 3
                ' The first assignment is overwritten straight away by the alarm test, so both
                ' mode branches end the same way.
                GroupBox_Axis(ent).Enabled = Mode
                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(ent).BackColor) = COLOR_ALARM_OFF Then
                    GroupBox_Axis(ent).Enabled = Mode
                Else
                    GroupBox_Axis(ent).Enabled = False
                End If
            Next
        Else
            For ent = 0 To 3

                If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(ent).BackColor) = COLOR_ALARM_OFF Then
                    GroupBox_Axis(ent).Enabled = Mode
                Else
                    GroupBox_Axis(ent).Enabled = False
                End If
            Next
        End If
        ' NotUseAxis becomes True as soon as at least one axis group is enabled.
        NotUseAxis = False
        For ent = 0 To 3
            If GroupBox_Axis(ent).Enabled = True Then
                NotUseAxis = True
                Exit For
            End If
        Next ent

        ' If no axis is usable, Mode is forced to False. Because Mode is ByRef, the caller's
        ' variable changes as well, and the speed frame and the exit button are disabled too.
        If Mode = True Then
            Mode = NotUseAxis
        End If

        For ent = 0 To 3
            Call CtlEnable_Axis(Mode, ent)
        Next

        FrameSpeed.Enabled = Mode
        For ent = 0 To 3
            OptionSpeed(ent).Enabled = Mode
        Next
        LabelSpeedS.Enabled = Mode
        LabelSpeedF.Enabled = Mode
        LabelSpeedR.Enabled = Mode
        Label_SpeedSUnit.Enabled = Mode
        Label_SpeedFUnit.Enabled = Mode
        Label_SpeedRUnit.Enabled = Mode

        TextSpeedS.Enabled = Mode
        TextSpeedF.Enabled = Mode
        TextSpeedR.Enabled = Mode
        CommandSpeed.Enabled = Mode


        CmdEnd.Enabled = Mode

    End Sub

    ''' <summary>
    ''' Turns a fixed set of move, jog, speed, divide and exit controls on or off with no alarm
    ''' check. It does not touch the per-axis group boxes.
    ''' </summary>
    Public Sub CtlEnableNotCH(ByRef Mode As Boolean)

        LabelJog_0.Enabled = Mode
        TextMove_0.Enabled = Mode

        For i As Short = 0 To 3
            CommandMoveL(i).Enabled = Mode
            CommandMoveR(i).Enabled = Mode
            CommandJogL(i).Enabled = Mode
            CommandJogR(i).Enabled = Mode
        Next i

        FrameSpeed.Enabled = Mode

        For i As Short = 0 To 3
            OptionSpeed(i).Enabled = Mode
        Next i

        LabelSpeedS.Enabled = Mode
        LabelSpeedF.Enabled = Mode
        LabelSpeedR.Enabled = Mode

        TextSpeedS.Enabled = Mode
        TextSpeedF.Enabled = Mode
        TextSpeedR.Enabled = Mode
        CommandSpeed.Enabled = Mode

        FrameDivide.Enabled = Mode
        ComboDivide.Enabled = Mode
        CommandDivide.Enabled = Mode

        CmdEnd.Enabled = Mode

        ComboMove_0.Enabled = Mode

    End Sub
    ''' <summary>
    ''' Only the I/O menu is switched.
    ''' </summary>
    Public Sub MenuEnable(ByRef Mode As Boolean)
        ''=======================================================
        ''機能： メニュー制御
        ''=======================================================

        MnuIO.Enabled = Mode

    End Sub

    ''' <summary>
    ''' Replaces the form's captions with English text. The loop that renames ComboMove items
    ''' overwrites items 0 and 1, so each move combo must already hold at least two items.
    ''' </summary>
    Private Sub Set_Language() 'ADD 03-06-11
        Dim ent As Short
        'メニュー
        MnuInput.Text = "Input"
        MnuInputOn.Text = "On"
        MnuInputOff.Text = "Off"
        MnuOutput.Text = "Output"
        MnuTerminal.Text = "Terminal"


        For ent = 0 To 3
            LabelJog(ent).Text = "Jog"
        Next

        FrameSpeed.Text = "Speed"
        CommandSpeed.Text = "Set"

        FrameIO.Text = "I/O check lamp"            'ADD 03-06-11

        CmdEnd.Text = "Exit"

        For ent = 0 To 3
            LabelInfoSpeed(ent).Text = "Speed F"
            LabelInfoAlarm(ent).Text = "Alarm"
            LabelInfoLimit(ent).Text = "Limit"
        Next

        FrameMode.Text = "Mode"

        For ent = 0 To 3
            ComboMove(ent).Items(0) = "Move Rel"
            ComboMove(ent).Items(1) = "Move Abs"
        Next


        Button_Connect.Text = "Connect"
        Button_Disconnect.Text = "Disconnect"

        GroupBox_Axis_0.Text = "Axis 1"
        GroupBox_Axis_1.Text = "Axis 2"
        GroupBox_Axis_2.Text = "Axis 3"
        GroupBox_Axis_3.Text = "Axis 4"

        Button_Connect.Text = "Connect"
        Button_Disconnect.Text = "Disconnect"

    End Sub

End Class
