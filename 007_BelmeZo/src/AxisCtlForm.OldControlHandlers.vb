' Drives the axis-control window: it sets up the form for the current Controller value, sends jog,
' step, continuous, origin and zero commands to the selected axis, and checks speed, rate, range
' and pulse entries. Each command goes through AxesCtl(AxesNo), the axis object picked by the
' Option1–Option4 buttons and, when Check_OPT_Dev is true, by the group menu. The load routine
' saves Controller in SaveController before it may change it, and FormClosing puts it back, so
' these two must stay paired. Command buttons share one guard order: std_IsTestable, then
' Check2Act, then the command, then Actflg is cleared. Speed and rate entries are stored in the
' SlowS and RateS tables, which the Speed label and later speed commands read.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
	'=========================================================
	'  Class Module : AxisCtlForm（Form）
	'  処理概要     : 軸制御
	'  注意事項     : なし
	'=========================================================
	
	
	
    Private Sub AxisCtlForm_Load_OLD(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		'-----------------------------------------------------------------------
		'   機能 : フォームロード
		' 引数　: なし
		'  返値 : なし
		'   備考 : なし
		'-----------------------------------------------------------------------
		Dim nn As Short
		'%P == 31 時
		If Controller = 31 Then
			' The extra group box is shown only for Controller 31, and the window is made taller
			' (374 instead of 300) to hold it.
			GroupBox1.Enabled = True
			GroupBox1.Visible = True
            Me.Size = New System.Drawing.Size(462, 374)
		Else
			GroupBox1.Visible = False
			GroupBox1.Enabled = False
            Me.Size = New System.Drawing.Size(462, 300)
		End If
		' Five axis objects are built, indexes 0 to 4, so the 1-based axis numbers used everywhere
		' else always refer to an existing object.
		For nn = 0 To 4
			AxesCtl(nn) = New IAxes
		Next nn
        ' 軸制御画面の表示時に軸制御画面の機種を退避 07/11/06
        SaveController = Controller
        ' %P = 29 （ネジ）及び %P=42（ネジ）でない場合は パルスコントロール機能を有効にする 07/08/02
        If Controller = 29 Then
            ' Controller 29 and 42 are mapped to 1 only after SaveController holds the real value,
            ' so FormClosing can restore it; the code below then treats these models as Controller
            ' 1.
            Controller = 1
        ElseIf Controller = 42 Then
            Controller = 1
        End If

        ' AxisCtl_Flg stays True while the window is open and is cleared in FormClosing.
        AxisCtl_Flg = True 

        '    応用操作選択（速度１，２，３，４を選択できる）時に
        '    軸選択する前に速度設定項目をクリックすると速度４へ
        '    セットされてしまう為、効果を有効無効にする処理。
        '    （速度変更処理は軸選択用コントロールアレイのインデックスを使用している為。
        '      速度４に選択された軸が影響を受ける）
        If (Controller < 3) And (Controller > 7) Then
            Option3.Enabled = False
            Option4.Enabled = False
        End If

        'SC323 DES3i( 00 /02 ) 07/04/21
        If Controller = 18 Or Controller = 31 Then
            Option2.Enabled = False
            Option3.Enabled = False
            Option4.Enabled = False
        End If


        'SC332 DLS( 11 ) 07/06/06
        If Controller = 23 Then
            Option3.Enabled = False
            Option4.Enabled = False
        End If

        'SC332 DLS( 13 ) 07/12/12
        If Controller = 25 Then
            Option3.Enabled = False
            Option4.Enabled = False
        End If

        'SC323 SGI2008080601（ 28 ）　09/04/06
        ' 325B( 41 ) (Celeron ) 20/08/03
        If Controller = 28 OrElse Controller = 41 Then
            Option3.Enabled = False
            Option4.Enabled = False
        End If


        ' The range entry is disabled for Controller 1–7, 18, 23, 24, 25, 31 and any model where
        ' Check_OPT_Dev is true, and enabled for all others.
        If ((Controller >= 1) And (Controller <= 7)) Or (Controller = 18) Or (Check_OPT_Dev(Controller) = True) Or (Controller = 23) Or (Controller = 24) Or (Controller = 25) Or (Controller = 31) Then
            Range.Item(0).Enabled = False
            RangeLabel.Enabled = False
        Else
            Range.Item(0).Enabled = True
            RangeLabel.Enabled = True
        End If

        '%P=02 SC323 2006.01.12
        '%P=05 EXPA 2006.06.30
        '%P=07 EXPA/2 2006.08.28
        '%P=10 EXPB 2006.09.25
        '%P=28 NEX800 2007.12.14
        '%p=45 SGSP-4AD  2011.02.23
        If (Controller = 2) Or (Controller = 7) Or (Controller = 7) Or (Controller = 10) Or (Controller = 25) Or (Controller = 28) Or (Controller = 41) Or (Controller = 45) Then
            ' The free/hold options are disabled for the listed models and enabled otherwise. The
            ' Check_OPT_Dev block below can disable them again.
            FreeHold.Enabled = False
            HOption.Enabled = False
            FOption.Enabled = False
        Else
            FreeHold.Enabled = True
            HOption.Enabled = True
            FOption.Enabled = True
        End If

        'ＤＥＳ時の対応 （%P=02 Sc323 処理を包含）
        If Check_OPT_Dev(Controller) Then
            ' For models where Check_OPT_Dev is true, axes 3 and 4 are reached through the group
            ' menu instead of their own buttons. Jog, direction, range, fast and rate inputs are
            ' locked, and group 1 is preselected.
            Option3.Visible = False
            Option4.Visible = False
            FreeHold.Enabled = False
            HOption.Enabled = False
            FOption.Enabled = False
            POption.Enabled = False
            NOption.Enabled = False
            JogCmd.Enabled = False
            Jog.Enabled = False
            Range.Item(0).Enabled = False
            Fast.Item(0).Enabled = False
            Rate_Renamed.Item(0).Enabled = False
            Mnu_Grp_1.Checked = True
            Slow.Item(0).Text = CStr(15)
            If Controller = 16 Or Controller = 17 Then
                Mnu_Grp.Visible = True
            Else
                Mnu_Grp.Visible = False
            End If
        Else
            Mnu_Grp.Visible = False
        End If


        '%P=10 EXPB 2006.09.25
        If Controller = 10 Then
            ' For Controller 10, the slow and rate inputs are disabled, so only the defaults set
            ' below are used.
            Slow.Item(0).Enabled = False
            Rate_Renamed.Item(0).Enabled = False
        End If

        'SC323 SGI2008080601（ 28 ）　09/04/06
        ' 325B( 41 ) (Celeron ) 20/08/03
        If Controller = 28 OrElse Controller = 41 Then
            Jog.Visible = False
            FreeHold.Visible = False
            Frame3.Item(0).Visible = False
            ReturnOrigin.Item(0).Visible = False
            ' Jog, free/hold, frame 3 and the origin button are hidden, so the remaining controls
            ' are moved into the gap. Positions are given in twips and converted to pixels.
            ' SetZero takes ReturnZero's old Left before ReturnZero moves into ReturnOrigin's
            ' spot, so the order of these two lines matters.
            AxisNo.Top = VB6.TwipsToPixelsY(360)
            Frame2.Item(0).Top = VB6.TwipsToPixelsY(1320)
            SetZero.Item(0).Left = ReturnZero.Item(0).Left
            ReturnZero.Item(0).Left = ReturnOrigin.Item(0).Left
        End If

        '%p=31（ WSH ）　WSH-01011
        If Controller = 31 Then
            _Slow_0.Text = CStr(80000)
            _Fast_0.Text = CStr(35000)
            _Rate_0.Text = CStr(200)
        End If

        '以下を初期設定にする
        '軸：１、Pulse1000、セッティング：Pulse、
        'Freehold、方向：Step
        '初期化
        Option1.Checked = True
        ' The handler is called directly because CheckedChanged fires only on a change. If Option1
        ' was already checked, setting Checked alone would not select axis 1 or fill the position
        ' and speed fields.
        Option1_CheckedChanged(Option1, New System.EventArgs())
        POption.Checked = True
        POption_CheckedChanged(POption, New System.EventArgs())
        ' The default step is 1000 pulses. The Left and Right buttons use pulsedata, and
        ' Pulse_Leave changes it later.
        pulsedata = 1000
        Pulse.Item(0).Text = CStr(pulsedata)

        '%P -> 02,12/16,DES3i 2005.10.18
        '%P=05 2006.05.17 (EXPA)
        '%P=16/17 2006.10.04 (SC32/32S)
        'SC323 DES3i(00/02) 07.04.23
        If Check_OPT_Dev(Controller) Then

            '2軸制御（２つの軸で制御）
            Dim axno As Short

            ' Four axis objects are spread over two groups of two. For nn = 1,2,3,4 the axis
            ' numbers are 1,2,1,2 because axno wraps back to 1 after 2, and the group numbers are
            ' 1,1,2,2.
            axno = 1
            For nn = 1 To 4
                FHmode(nn) = True
                AxesCtl(nn).AxisNumber = axno
                axno = axno + 1
                If axno > 2 Then axno = 1
                If nn < 3 Then
                    AxesCtl(nn).Grp_Num = 1
                Else
                    AxesCtl(nn).Grp_Num = 2
                End If
            Next nn
        Else
            ' Without grouping, each axis object simply gets its own index as its axis number.
            For nn = 1 To 4
                FHmode(nn) = True
                AxesCtl(nn).AxisNumber = nn
            Next nn
        End If

        HOption.Checked = True
        Timer1.Enabled = False

        ' The range starts at 2, the upper end of the 1–2 range that Range_Leave accepts.
        RangeS = 2
        Range.Item(0).Text = CStr(RangeS)
        '共通スピード値の初期化

        Set_IniSpeed()
        'SC323 DES3i(00/02) 07.04.23
        If Check_OPT_Dev(Controller) Then
            Speed.Item(0).Text = ""
            Slow.Item(0).Text = CStr(SlowS(1))
        Else
            ' The speed summary has the form S<slow>F<fast>R<rate>, for example "S100F2000R50",
            ' built from axis 1's table entries after Set_IniSpeed has filled them.
            Speed.Item(0).Text = "S" & CStr(SlowS(1)) & "F" & CStr(FastS(1)) & "R" & CStr(RateS(1))
            Slow.Item(0).Text = CStr(SlowS(1))
            Fast.Item(0).Text = CStr(FastS(1))
            Rate_Renamed.Item(0).Text = CStr(RateS(1))
        End If
        '待機
        '  ACTIVE 999となるまで待つ
        Wait_Ready(1)
        'スピード設定
        'SC323 SGI2008080601（ 28 ）　09/04/06
        ' 325B( 41 ) (Celeron ) 20/08/03
        If (Controller <> 28) And (Controller <> 31) And (Controller <> 41) Then SpeedCmd_Click(SpeedCmd.Item(0), New System.EventArgs())

        '%p=31（ WSH ）　WSH-01011
        If (Controller = 31) Then
            ' Status strings 1 to 5 are read from the selected axis object into LabelP1 to
            ' LabelP5. The loop stops at the first Nothing, so later labels keep their old text.
            Dim axisstatus(4) As Long
            Dim ap As Long
            Dim axno As Short
            Dim axlabel As String

            'キュー内パラメータの表示
            For axno = 1 To 5

                axlabel = AxesCtl(AxesNo).StatusP(axno)

                If axlabel Is Nothing Then
                    GoTo ExitSub
                End If

                If (axno = 1) Then
                    LabelP1.Text = axlabel
                ElseIf (axno = 2) Then
                    LabelP2.Text = axlabel
                ElseIf (axno = 3) Then
                    LabelP3.Text = axlabel
                ElseIf (axno = 4) Then
                    LabelP4.Text = axlabel
                Else
                    LabelP5.Text = axlabel
                End If

            Next axno

        End If

ExitSub:

    End Sub

    ''' <summary>
    ''' Undoes the load routine's global changes whichever screen opened this window: the open flag
    ''' is cleared and the model value saved at load is restored.
    ''' </summary>
    Private Sub AxisCtlForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '-----------------------------------------------------------------------
        '   機能 : フォームアンロード
        '  引数 : cancel 中断確認
        '  返値 : なし
        '   備考 : なし
        '-----------------------------------------------------------------------

        ' 複数の呼び出し元から遷移しているWindowでの
        ' 全てのコントロールに関する廃棄事項をここに追加。

        ' 呼び出し元を知らないため、
        ' フラグの初期化をここに記述する
        AxisCtl_Flg = False

        ' 軸制御画面が閉じる時に軸制御画面を開いていた時の機種に戻す 07/11/06
        Controller = SaveController
    End Sub

    ''' <summary>
    ''' Only the option being checked does anything, so the matching uncheck event from the paired
    ''' option is ignored. Hold mode is recorded for the current axis before the command is sent.
    ''' </summary>
    Private Sub HOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HOption.CheckedChanged
        If eventSender.Checked Then
            If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
            FHmode(AxesNo) = True
            AxesCtl(AxesNo).FreeHold(True)

            '%p=31（ WSH ）　WSH-01011
            If Controller = 31 Then
                ' For Controller 31, choosing hold also re-enables the movement frames and the jog
                ' button.
                _Frame2_0.Enabled = True
                _Frame3_0.Enabled = True
                Jog.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one jog in the direction that POption and NOption last stored in jogmode. Focus moves
    ''' to the stop button first, so a key press during motion reaches the stop button.
    ''' </summary>
    Private Sub JogCmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles JogCmd.Click
        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        ' 取り消しボタンにフォーカスを移す
        _Stop_0.Focus()
        AxesCtl(AxesNo).JogDrive(jogmode)
        Actflg = False
    End Sub

    ''' <summary>
    ''' Moves the selected axis by the positive step in pulsedata. Right_Renamed_Click sends the
    ''' same step negated.
    ''' </summary>
    Private Sub Left_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Left_Renamed.Click
        Dim Index As Short = Left_Renamed.GetIndex(eventSender)
        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        ' 取り消しボタンにフォーカスを移す
        _Stop_0.Focus()
        AxesCtl(AxesNo).Move(pulsedata)
        Actflg = False
    End Sub

    ''' <summary>
    ''' Pressing starts a long move and releasing (MouseUp) stops it, so the axis moves for as long
    ''' as the button is held. The Button and Shift values convert WinForms flags to VB6 codes:
    ''' MouseButtons.Left (&amp;H100000) gives 1, Keys.Shift (&amp;H10000) gives 1.
    ''' </summary>
    Private Sub LeftFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LeftFF.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = LeftFF.GetIndex(eventSender)
        Dim datal As Integer

        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        'KDS(Normal)対策 2006.12.06
        '%P=10 EXPB 2006.09.25
        If Controller = 10 Then
            'パルスコントロール
            AxesCtl(AxesNo).Move(999999)
            '%P=05 EXPA 2006.06.30
            '%P=06 EXPA 2006.07.13
            '%P=07 EXPA/2 2006.08.28
        ElseIf (Controller = 5) Or (Controller = 7) Or (Controller = 6) Then
            'パルスコントロール
            AxesCtl(AxesNo).Move(23000)
            ' SC32 相当　ver2.4.1/K 2009.04.06
        ElseIf (Controller = 17) Or (Controller = 16) Or (Controller = 15) Or (Controller = 14) Then
            ' For Controller 14–17, the step is the distance from the current position up to
            ' 32767. At position 1000 the move is 31767, which makes the sum 32767. At a negative
            ' position the full 32767 is used.
            If AxisCpos(AxesNo) >= 0 Then
                datal = CInt(32767 - AxisCpos(AxesNo))
            Else
                datal = 32767
            End If
            AxesCtl(AxesNo).Move(datal)
        Else
            ' 一方向入力を改善 2006.04.13
            AxesCtl(AxesNo).Move(999999)
        End If
        Actflg = False
    End Sub

    ''' <summary>
    ''' Ends the hold-to-move started on MouseDown. Check_OPT_Dev models are stopped at once through
    ''' the axis object; the others only raise WR_Move_Stp for code elsewhere to act on.
    ''' </summary>
    Private Sub LeftFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LeftFF.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = LeftFF.GetIndex(eventSender)

        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check_OPT_Dev(Controller) Then
            AxesCtl(AxesNo).StopStageEmergency()
        Else
            WR_Move_Stp = True

        End If
    End Sub

    ''' <summary>
    ''' In grouped mode, group 1 maps Option1 to axis 1 and Option2 to axis 2. In other modes AxesNo
    ''' is left as is, and only the position display is refreshed.
    ''' </summary>
    Public Sub Mnu_Grp_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Grp_1.Click
        Mnu_Grp_1.Checked = True
        Mnu_Grp_2.Checked = False
        '%P=2 SC323 2005.04.21
        '%P=12/16,DES3i 2005.10.26
        '%P=14/16,DES3i/2 2006.06.15
        '%P=17 SC32S 2006.10.30
        'SC323 DES3i(00/02) 07.04.23
        If Check_OPT_Dev(Controller) = True Then
            If Option1.Checked Then
                AxesNo = 1
            Else
                AxesNo = 2
            End If
        End If
        Position(0).Text = CStr(AxisCpos(AxesNo))
        Exit Sub
    End Sub
    ''' <summary>
    ''' Group 2 maps the same two buttons to axes 3 and 4, to match the group numbers set at load.
    ''' </summary>
    Public Sub Mnu_Grp_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnu_Grp_2.Click
        Mnu_Grp_1.Checked = False
        Mnu_Grp_2.Checked = True
        '%P=2 SC323 2005.04.21
        '%P=12/16,DES3i 2005.10.26
        '%P=14/16,DES3i/2 2006.06.15
        '%P=17 SC32S 2006.10.30
        'SC323 DES3i(00/02) 07.04.23
        If Check_OPT_Dev(Controller) = True Then
            If Option1.Checked Then
                AxesNo = 3
            Else
                AxesNo = 4
            End If
        End If
        Position(0).Text = CStr(AxisCpos(AxesNo))
        Exit Sub
    End Sub

    ''' <summary>
    ''' Only the checked option changes jogmode: False here, True in POption_CheckedChanged.
    ''' JogCmd_Click passes this value as the direction.
    ''' </summary>
    Private Sub NOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NOption.CheckedChanged
        If eventSender.Checked Then jogmode = False
    End Sub

    ''' <summary>
    ''' AxesNo is set first and then adjusted for the group, so the position shown next is for the
    ''' axis that will really be driven. In grouped mode the speed summary is left alone because
    ''' speeds are shared by all axes there.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If eventSender.Checked Then
            AxesNo = 1
            '%P=2 SC323 2005.04.21
            '%P=12/16,DES3i 2005.10.26
            '%P=14/16,DES3i/2 2006.06.15
            '%P=17 SC32S 2006.10.30
            'SC323 DES3i(00/02) 07.04.23
            If Check_OPT_Dev(Controller) = True Then
                If Not Mnu_Grp_1.Checked Then
                    AxesNo = 3
                End If
            End If
            Position(0).Text = CStr(AxisCpos(AxesNo))
            'SC323 DES3i(00/02) 07.04.23
            If Check_OPT_Dev(Controller) = False Then
                Speed.Item(0).Text = "S" & CStr(SlowS(AxesNo)) & "F" & CStr(FastS(AxesNo)) & "R" & CStr(RateS(AxesNo))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as Option1, but with axis 2, or axis 4 when group 2 is active.
    ''' </summary>
    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If eventSender.Checked Then
            AxesNo = 2
            '%P=2 SC323 2005.04.21
            '%P=12/16,DES3i 2005.10.26
            '%P=14/16,DES3i/2 2006.06.15
            '%P=17 SC32S 2006.10.30
            'SC323 DES3i(00/02) 07.04.23
            If Check_OPT_Dev(Controller) = True Then
                If Not Mnu_Grp_1.Checked Then
                    AxesNo = 4
                End If
            End If
            Position(0).Text = CStr(AxisCpos(AxesNo))
            'SC323 DES3i(00/02) 07.04.23
            If Check_OPT_Dev(Controller) = False Then
                Speed.Item(0).Text = "S" & CStr(SlowS(AxesNo)) & "F" & CStr(FastS(AxesNo)) & "R" & CStr(RateS(AxesNo))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Axis 3 is chosen directly with no group check, because grouped models hide this button at
    ''' load.
    ''' </summary>
    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If eventSender.Checked Then
            AxesNo = 3
            Position(0).Text = CStr(AxisCpos(AxesNo))
            'SC323 DES3i(00/02) 07.04.23
            If Check_OPT_Dev(Controller) = False Then
                Speed.Item(0).Text = "S" & CStr(SlowS(AxesNo)) & "F" & CStr(FastS(AxesNo)) & "R" & CStr(RateS(AxesNo))
            End If
        End If
    End Sub
    Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
        If eventSender.Checked Then
            AxesNo = 4
            Position(0).Text = CStr(AxisCpos(AxesNo))
            'SC323 DES3i(00/02) 07.04.23
            If Check_OPT_Dev(Controller) = False Then
                Speed.Item(0).Text = "S" & CStr(SlowS(AxesNo)) & "F" & CStr(FastS(AxesNo)) & "R" & CStr(RateS(AxesNo))

            End If
        End If
    End Sub
    ''' <summary>
    ''' Besides setting the direction, this refreshes the position field. The load routine relies on
    ''' this after it selects axis 1.
    ''' </summary>
    Private Sub POption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles POption.CheckedChanged
        If eventSender.Checked Then
            jogmode = True
            Position(0).Text = CStr(AxisCpos(AxesNo))
        End If
    End Sub
    ''' <summary>
    ''' Accepts any number from -9999999 to 9999999. CInt rounds halves to even, so 2.5 gives 2. On
    ''' bad input the message shows the range, and the field goes back to the last valid pulsedata.
    ''' </summary>
    Private Sub Pulse_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pulse.Leave
        Dim Index As Short = Pulse.GetIndex(eventSender)
        Dim pulse1 As Double

        If IsNumeric(Pulse.Item(0).Text) = False Then GoTo err1
        pulse1 = CDbl(Pulse.Item(0).Text)
        If pulse1 < -9999999.0# Or pulse1 > 9999999.0# Then GoTo err1
        pulsedata = CInt(pulse1)
        Exit Sub

err1:
        Dim msg As String
        Dim ttl As String
        msg = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 901)) + vbCrLf + "-9999999～9999999"
        ttl = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 902))
        MsgBox(msg, MsgBoxStyle.Critical, ttl)
        Pulse.Item(0).Text = CStr(pulsedata)


    End Sub

    ''' <summary>
    ''' inperr is cleared on entry and set only on rejection, so other code can tell whether the
    ''' last range entry failed. Values 1 to 2 are accepted; CInt turns 1.4 into 1 and 1.5 into 2.
    ''' </summary>
    Private Sub Range_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Range.Leave
        Dim Index As Short = Range.GetIndex(eventSender)

        inperr = False

        If IsNumeric(Range.Item(0).Text) = False Then GoTo err1

        Dim range1 As Double

        range1 = CDbl(Range.Item(0).Text)

        If range1 < 1.0# Or range1 > 2.0# Then GoTo err1

        RangeS = CInt(range1)
        Exit Sub

err1:

        Dim msg As String
        Dim ttl As String

        msg = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 901))
        ttl = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 902))
        MsgBox(msg, MsgBoxStyle.Critical, ttl)
        Range.Item(0).Text = CStr(RangeS)
        inperr = True

    End Sub
    ''' <summary>
    ''' Rates from 0 to 1000 are accepted. Controllers 9 and 10, and 8 without Mode_102, share one
    ''' rate across all four axes. Other models store it only for the selected axis, and a rejected
    ''' entry restores that axis's value.
    ''' </summary>
    Private Sub Rate_Renamed_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rate_Renamed.Leave
        Dim Index As Short = Rate_Renamed.GetIndex(eventSender)

        inperr = False

        If IsNumeric(Rate_Renamed.Item(0).Text) = False Then GoTo err1

        Dim i As Short
        Dim rate1 As Double

        rate1 = CDbl(Rate_Renamed.Item(0).Text)

        If rate1 < 0.0# Or rate1 > 1000.0# Then GoTo err1

        If Controller = 9 Then        'expb2
            For i = 1 To 4
                RateS(i) = CInt(rate1)
            Next i
        ElseIf Controller = 10 Then        'expb
            For i = 1 To 4
                'expbの加速度は40の倍数でないとエラー
                RateS(i) = CInt(rate1)
            Next i
            'ACTへの逆変換はgetctlで行っている
        ElseIf Controller = 8 And Mode_102 = False Then  'kds,kdsa
            For i = 1 To 4
                RateS(i) = CInt(rate1)
            Next i
        Else
            RateS(AxesNo) = CInt(rate1)
        End If
        Exit Sub

err1:

        Dim msg As String
        Dim ttl As String

        msg = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 901))
        ttl = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 902))
        MsgBox(msg, MsgBoxStyle.Critical, ttl)
        Rate_Renamed.Item(0).Text = CStr(RateS(AxesNo))
        inperr = True

    End Sub
    ''' <summary>
    ''' The False argument is passed to the axis object's origin return; the guards and focus move
    ''' are the same as for the other motion buttons.
    ''' </summary>
    Private Sub ReturnOrigin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReturnOrigin.Click
        Dim Index As Short = ReturnOrigin.GetIndex(eventSender)
        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        ' 取り消しボタンにフォーカスを移す
        _Stop_0.Focus()
        AxesCtl(AxesNo).ReturnOrigin(False)
        Actflg = False
    End Sub
    ''' <summary>
    ''' The cached position of the current axis, rounded to an integer, is handed to the
    ''' logical-origin return.
    ''' </summary>
    Private Sub ReturnZero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReturnZero.Click
        Dim Index As Short = ReturnZero.GetIndex(eventSender)
        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        ' 取り消しボタンにフォーカスを移す
        _Stop_0.Focus()
        AxesCtl(AxesNo).ReturnLogicalOrigin(CInt(AxisCpos(AxesNo)))
        Actflg = False
    End Sub
    ''' <summary>
    ''' Negating pulsedata gives the opposite direction of the Left button; with the default 1000,
    ''' the move is -1000.
    ''' </summary>
    Private Sub Right_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Right_Renamed.Click
        Dim Index As Short = Right_Renamed.GetIndex(eventSender)
        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        ' 取り消しボタンにフォーカスを移す
        _Stop_0.Focus()

        AxesCtl(AxesNo).Move(pulsedata * -1)
        Actflg = False
    End Sub
    ''' <summary>
    ''' Mirror of LeftFF_MouseDown with negated distances. For Controller 14–17 at position -1000,
    ''' the move is -(32767 - 1000) = -31767, which makes the sum -32767. At a positive position the
    ''' full -32767 is sent.
    ''' </summary>
    Private Sub RightFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RightFF.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = RightFF.GetIndex(eventSender)
        Dim datal As Integer
        '電源OFFチェック Ver2.3.8 2009.03.23
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check2Act() = False Then Exit Sub
        'KDS(Normal)対策 2006.12.06
        '%P=10 EXPB 2006.09.25
        If Controller = 10 Then
            'パルスコントロール
            AxesCtl(AxesNo).Move(-999999)
            '%P=05 EXPA 2006.06.30
            '%P=06 EXPA 2006.07.13
            '%P=07 EXPA/2 2006.08.28
        ElseIf (Controller = 5) Or (Controller = 7) Or (Controller = 6) Then
            'パルスコントロール
            AxesCtl(AxesNo).Move(-23000)
            ' SC32 相当　ver2.4.1/K 2009.04.06
        ElseIf (Controller = 17) Or (Controller = 16) Or (Controller = 15) Or (Controller = 14) Then
            If AxisCpos(AxesNo) <= 0 Then
                datal = CInt(32767 - Math.Abs(AxisCpos(AxesNo)))
            Else
                datal = 32767
            End If
            AxesCtl(AxesNo).Move(datal * -1)
        Else
            AxesCtl(AxesNo).Move(-999999)
        End If
        Actflg = False
    End Sub

    ''' <summary>
    ''' Same release handling as LeftFF_MouseUp.
    ''' </summary>
    Private Sub RightFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RightFF.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        Dim Index As Short = RightFF.GetIndex(eventSender)

        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        If Check_OPT_Dev(Controller) Then
            AxesCtl(AxesNo).StopStageEmergency()
        Else
            WR_Move_Stp = True

        End If

    End Sub
    ''' <summary>
    ''' Unlike the motion buttons, this skips Check2Act. The display and the AxisCpos cache are
    ''' zeroed together, so the option handlers later show 0 for this axis.
    ''' </summary>
    Private Sub SetZero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetZero.Click
        Dim Index As Short = SetZero.GetIndex(eventSender)
        If std_IsTestable = False Then Exit Sub 'ver2.3.5 2007.09.04
        ' 取り消しボタンにフォーカスを移す
        _Stop_0.Focus()
        AxesCtl(AxesNo).ResetPosition()
        Position(0).Text = "0"
        AxisCpos(AxesNo) = 0

    End Sub
    ''' <summary>
    ''' The allowed slow speed depends on the model. Controller 10 accepts 1–125 or 2000–8000, so
    ''' 500 is rejected. Controllers 14–17 accept 0–31, and Controller 18 accepts 100–30000. All
    ''' other models take 1–500000.
    ''' </summary>
    Private Sub Slow_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Slow.Leave
        Dim Index As Short = Slow.GetIndex(eventSender)
        Dim rate1 As Double
        Dim i As Short

        inperr = False

        If IsNumeric(Slow.Item(0).Text) = False Then GoTo err1

        rate1 = CDbl(Slow.Item(0).Text)

        If Controller = 9 Then        'expb2
            If rate1 < 1.0# Or rate1 > 12500.0# Then GoTo err1
        ElseIf Controller = 10 Then        'expb
            ' *INACT$<10,x>の範囲制限
            If rate1 < 1.0# Or rate1 > 8000.0# Or (rate1 > 125.0# And rate1 < 2000.0#) Then GoTo err1
        ElseIf Controller = 8 Then        'kds
            'KDSAの最低速度は"1"
            If rate1 < 1.0# Or rate1 > 20000.0# Then GoTo err1
        ElseIf Controller = 14 Or Controller = 15 Or Controller = 16 Or Controller = 17 Then
            ' 0<= to <=31の範囲で設定する
            ' SC32 相当　ver2.4.1/K 2009.04.06
            If rate1 < 0.0# Or rate1 > 31.0# Then GoTo err1
        ElseIf Controller = 18 Then		'd05
            'D05++の最低速度は"100"
            If rate1 < 100.0# Or rate1 > 30000.0# Then GoTo err1
            ' 範囲制限の追加
        ElseIf Controller = 31 Then
            If rate1 < 1.0# Or rate1 > 500000.0# Then GoTo err1
        Else
            If rate1 < 1.0# Or rate1 > 500000.0# Then GoTo err1
        End If
        '%P=02 SC323 2005.04.18
        '%P=12/16,DES3i 2005.10.18
        '%P=16/16,DES3i/2  (2006.06.05)
        '%P=17 SC32S 2006.10.30
        'SC323 DES3i(00/02) 07.04.23
        If Check_OPT_Dev(Controller) Then
            ' Grouped models, 9, 10, and 8 without Mode_102 apply the value to all four axes.
            ' Other models change only the selected axis, which is also the value restored on
            ' error.
            For i = 1 To 4
                SlowS(i) = CInt(rate1)
            Next i
        ElseIf Controller = 9 Then        'expb2
            For i = 1 To 4
                SlowS(i) = CInt(rate1)
            Next i
        ElseIf Controller = 10 Then        'expb
            'expbの速度は40の倍数でないとエラー
            For i = 1 To 4
                SlowS(i) = CInt(rate1)
            Next i
            'ACTへの逆変換はgetctlで行っている
        ElseIf Controller = 8 And Mode_102 = False Then  'kds
            For i = 1 To 4
                SlowS(i) = CInt(rate1)
            Next i
        Else
            SlowS(AxesNo) = CInt(rate1)
        End If
        Exit Sub

err1:

        Dim msg As String
        Dim ttl As String

        msg = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 901))
        ttl = My.Resources.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 902))
        MsgBox(msg, MsgBoxStyle.Critical, ttl)
        Slow.Item(0).Text = CStr(SlowS(AxesNo))
        inperr = True
    End Sub
End Class
