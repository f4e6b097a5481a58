''' <summary>
''' Dialog that sets one axis's speed, or one shared speed for all axes when
''' Check_OPT_Dev(Controller) is true, through a textbox and a linked slider that show display units
''' while the results stay in pulse units. The caller fills SlowS, FastS, RateS and RangeS before
''' showing the form. Load converts FastS (or SlowS in all-axes mode) for display and sizes the
''' slider from the controller's pulse range and from the stage maximum that GetMaxSpeedStr stores
''' in TrackBarFastMax. Typing (TextSpeed_Validating) and sliding (TrackBarSpeed_Scroll) convert
''' back to pulses and derive SlowS and RateS by the same controller rules, and the detail dialog
''' can overwrite all four values. OK fixes RangeS for controllers 9 and 10 and sets Answer true,
''' while Cancel leaves Answer false.
''' </summary>
Public Class frmSpeed

    ' 速度と加減速時間を入出力するプロパティを定義する

    Private FastMax, FastMin As Integer ' トラックバーの最高速度及び最小速度
    ''' <summary>
    ''' Pulse value of the stage's top speed, written by GetMaxSpeedStr and read in Load to set the
    ''' slider maximum. GetMaxSpeedStr must therefore run before that point in Load.
    ''' </summary>
    Private TrackBarFastMax As Integer ' トラックバーの最高速度 pps

    ''' <summary>
    ''' Start speed in pulses. In the per-axis mode it is derived from FastS by the typing and
    ''' sliding handlers, and in all-axes mode Load shows it on the slider.
    ''' </summary>
    Private d_SlowS As Integer
    Public Property SlowS() As Integer
        Get
            Return d_SlowS
        End Get
        Set(ByVal value As Integer)
            d_SlowS = value
        End Set
    End Property


    ''' <summary>
    ''' Top speed in pulses. Validating compares new input against it, and every redisplay in units
    ''' is converted from it.
    ''' </summary>
    Private d_FastS As Integer
    Public Property FastS() As Integer
        Get
            Return d_FastS
        End Get
        Set(ByVal value As Integer)
            d_FastS = value
        End Set
    End Property

    ''' <summary>
    ''' Acceleration value handed to and from the detail dialog. Both input handlers reset it to
    ''' 200.
    ''' </summary>
    Private d_RateS As Integer
    Public Property RateS() As Integer
        Get
            Return d_RateS
        End Get
        Set(ByVal value As Integer)
            d_RateS = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer but kept in a 16-bit field. In this class only ButtonOK_Click (1 or 2)
    ''' and the detail dialog write it.
    ''' </summary>
    Private d_RangeS As Int16
    Public Property RangeS() As Integer
        Get
            Return d_RangeS
        End Get
        Set(ByVal value As Integer)
            d_RangeS = value
        End Set
    End Property

    ' この画面で速度を変更したかどうかを調べるためのプロパティ

    Private d_Answer As Boolean
    ''' <summary>
    ''' False until OK is pressed, so the caller can tell a confirmed change from a cancel or a
    ''' window close.
    ''' </summary>
    Public ReadOnly Property Answer() As Boolean
        Get
            Return d_Answer
        End Get
    End Property


    ' 速度設定　画面Load

    Private Sub frmSpeed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Speed As Double ' 単位変換後の速度 (mm/sec or deg/sec)
        Dim TickFre As Integer ' フォイールの目盛り間隔

        ' 速度はキャンセルされていると仮定する
        d_Answer = False
        ' Answer has just been reset, so every way out except OK reports no change. All-axes mode
        ' shows no unit, and the per-axis mode shows the axis unit per second.
        If Check_OPT_Dev(Controller) Then
            LabelUnit.Text = ""
        Else
            LabelUnit.Text = UnitStr(AxesNo) & "/sec"
        End If
        If (Langage) Then
            LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度"
        Else
            LabelStr1.Text = "Reference : The maximum speed of the stage"

        End If
        If Check_OPT_Dev(Controller) Then
            LabelStr1.Text = ""
        End If
        Dim MaxSpeedStr As String
        ' Must run after LabelUnit and LabelStr1 are set, because stage types 1 and 2 append the
        ' unit to LabelStr1. It also fills TrackBarFastMax, which the per-axis branch below reads.
        MaxSpeedStr = GetMaxSpeedStr() ' 使われるステージ毎の速度範囲を表す文字列

        LabelStr2.Text = MaxSpeedStr

        If Check_OPT_Dev(Controller) Then
            If (Langage) Then
                Me.Text = "速度設定"
                GroupBox1.Text = "速度設定　全軸"
            Else
                GroupBox1.Text = "Speed all axis"
                ButtonDetail.Text = "Detail"
                ButtonCancel.Text = "Cancel"
                ButtonOK.Text = "Set"
            End If
            SetToolTip()
            ' 詳細ボタンを使用不可にする
            ButtonDetail.Enabled = False
            ' In all-axes mode the accepted range is 0..31 for both the slider and the textbox
            ' check in Validating.
            FastMin = 0
            FastMax = 31
            '　トラックバーの最小速度を設定する
            TrackBarSpeed.Minimum = 0
            '　トラックバーの最大速度を設定する
            TrackBarSpeed.Maximum = 31
            '　フォイールの目盛り間隔を設定する
            TrackBarSpeed.TickFrequency = 4

            '　現在の速度を単位変換する
            Speed = ConvPulseToUnit(AxesNo, SlowS)

            '　現在の速度をテキストボックスそしてトラックバーに表示する
            TextSpeed.Text = Speed
            ' Here the slider shows SlowS, and the value is not clamped. It must convert into
            ' 0..31, or TrackBar.Value raises ArgumentOutOfRangeException.
            TrackBarSpeed.Value = Speed
        Else
            If (Langage) Then
                Me.Text = "速度設定"
                GroupBox1.Text = "速度設定　" & CStr(AxesNo) & "軸"
            Else
                GroupBox1.Text = "Speed Axis " & CStr(AxesNo)
                ButtonDetail.Text = "Detail"
                ButtonCancel.Text = "Cancel"
                ButtonOK.Text = "Set"

            End If
            SetToolTip()
            '　使用するコントローラ別の速度範囲（pps）
            FastMin = 1
            ' Controller code picks the highest accepted pulse rate. Controller 18 also raises the
            ' minimum to 100, which matches the 100 pps steps enforced in the input handlers, and
            ' any unlisted code falls to 500000.
            If Controller = 9 Then
                FastMax = 20000
            ElseIf Controller = 10 Then
                FastMax = 8000
            ElseIf Controller = 8 Then
                FastMax = 20000
            ElseIf Controller = 18 Then
                FastMax = 20000
                FastMin = 100
            ElseIf Controller = 31 Then
                FastMax = 500000
            Else
                FastMax = 500000
            End If

            '　トラックバーの最大速度を単位変換する
            Speed = ConvPulseToUnit(AxesNo, TrackBarFastMax)

            ' Ticks fall every tenth of the slider's top speed and at least every 1. For example,
            ' 25 gives 2.5, which rounds half to even to 2, and 8 gives 1. Below, Minimum is the
            ' ceiling of FastMin in units and Maximum is Speed rounded to Integer.
            If Speed < 10 Then
                TickFre = 1
            Else
                TickFre = Speed / 10
            End If
            '　トラックバーの最小速度を設定する
            TrackBarSpeed.Minimum = CInt(Math.Ceiling(CDbl(ConvPulseToUnit(AxesNo, FastMin))))
            '　トラックバーの最大速度を設定する
            TrackBarSpeed.Maximum = Speed

            '　フォイールの目盛り間隔を設定する
            TrackBarSpeed.TickFrequency = TickFre
            '　現在の速度を単位変換する
            Speed = ConvPulseToUnit(AxesNo, FastS)
            ' The textbox keeps the exact converted FastS while the slider gets it clamped and
            ' rounded, so the two can differ. For example, 3.7 shows as 4 on the slider.
            TextSpeed.Text = Speed

            '　現在の速度をテキストボックスそしてトラックバーに表示する
            If (Speed < TrackBarSpeed.Minimum) Then
                TrackBarSpeed.Value = TrackBarSpeed.Minimum
            ElseIf (Speed > TrackBarSpeed.Maximum) Then
                TrackBarSpeed.Value = TrackBarSpeed.Maximum
            Else
                TrackBarSpeed.Value = CInt(Speed)
            End If

        End If
    End Sub

    '　キャンセル
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        ' Answer stays false so the caller ignores any values changed while the dialog was open.
        ' The form is disposed right after closing.
        d_Answer = False
        Me.Close() : Me.Dispose()

    End Sub

    '　テキストボックスに入力された速度をパルス変換し、
    '　その速度、トラックバー、速度とメインのフォームの表示データ等を
    '　プロシージャで統一的に更新する
    Private Sub TextSpeed_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextSpeed.Validating

        ' Converts the typed units to pulses, checks them against FastMin..FastMax, derives SlowS
        ' and RateS, and resyncs the slider. Any rejected input ends at jmp_ErrorHandle.
        Dim Speed As Double
        Dim RetSpeed As Integer
        Dim msg, ttl As String


        '　テキストボックスに入力された速度が数値であることをチェックし、
        '　数値以外の場合は入力エラーとする
        If IsNumeric(TextSpeed.Text) Then
            ' Non-numeric text skips the whole block and falls through to the error message below.
            Speed = CDbl(TextSpeed.Text)
            '　テキストボックスに入力された速度で範囲内の速度かをチェックし、
            '　範囲外の場合は入力エラーとする
            ' A speed too large for an Integer overflows here and is refused like one out of range.
            On Error GoTo jmp_ErrorHandle
            RetSpeed = ConvUnitToPulse(AxesNo, Speed)
            On Error GoTo 0
            ' Only pulses in FastMin..FastMax are accepted. Otherwise control drops out of both
            ' Ifs into jmp_ErrorHandle.
            If Not (RetSpeed < FastMin Or RetSpeed > FastMax) Then
                ' If the text converts back to the current FastS, nothing is touched. This keeps
                ' SlowS and RateS set by the detail dialog from being overwritten when the same
                ' text is validated again.
                If (RetSpeed = FastS) Then
                    Exit Sub
                End If
                ' パラメータ設定
                '　範囲内のときSGシリーズ内部単位のpps、Unit/secを設定する
                If (Controller = 16 Or Controller = 17 _
                   Or Controller = 14 Or Controller = 15) Then
                    ' Controllers 14 to 17 start at the top speed. The other controllers start at
                    ' a tenth of it, and every path sets RateS to 200.
                    FastS = RetSpeed
                    SlowS = RetSpeed
                    RateS = 200
                Else
                    FastS = RetSpeed
                    ' Assigning the quotient to an Integer rounds half to even, as on the slider
                    ' path; a result of 0 is raised to 1.
                    SlowS = FastS / 10
                    If SlowS <= 0 Then SlowS = 1
                    RateS = 200
                End If
                'Vmax[pps],Ｖｍin[pps]の設定の最低単位は１００ｐｐｓ
                '従って設定単位は１００ｐｐｓとする

                If Controller = 18 Then
                    ' Controller 18 rounds both speeds down to 100 pps steps with a floor of 100.
                    ' For example, 1234 gives FastS 1200, and SlowS 123 becomes 100. The textbox
                    ' and Speed then hold the rounded value for the slider sync below.
                    RetSpeed = FastS \ 100
                    FastS = RetSpeed * 100
                    RetSpeed = SlowS \ 100
                    SlowS = RetSpeed * 100
                    If FastS < 100 Then
                        FastS = 100
                    End If
                    If SlowS < 100 Then
                        SlowS = 100
                    End If
                    Speed = ConvPulseToUnit(AxesNo, FastS)
                    TextSpeed.Text = CStr(Speed)
                End If

                ' 最大速度と最小速度の関係
                If Controller = 9 Then

                    ' Controller 9 keeps SlowS at least 50 once FastS exceeds 200. For example,
                    ' FastS 300 raises SlowS from 30 to 50, while FastS 200 keeps SlowS at 20. The
                    ' same 200 boundary picks RangeS in ButtonOK_Click.
                    If SlowS = 0 Then

                        SlowS = 1
                    End If
                    If FastS > 200 Then
                        If SlowS < 50 Then
                            SlowS = 50
                        End If
                    End If

                End If


                ' トラックバーとテキストが同じ値になるように
                ' トラックバーの現在値を再設定する
                If (Speed < TrackBarSpeed.Minimum) Then
                    TrackBarSpeed.Value = TrackBarSpeed.Minimum
                ElseIf (Speed > TrackBarSpeed.Maximum) Then
                    TrackBarSpeed.Value = TrackBarSpeed.Maximum
                Else
                    TrackBarSpeed.Value = CInt(Speed)
                End If

                ' Leaving here keeps accepted input away from the error block that follows.
                Exit Sub

            End If

        End If

' Reached for non-numeric text, pulses outside FastMin..FastMax, or an error in ConvUnitToPulse.
' The message and title come from resources keyed by the offset from GlobalVariables.ResId.
jmp_ErrorHandle:
        '-- 速度入力範囲チェックエラー --
        '
        msg = My.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 901))
        ttl = My.Resources.ResourceManager.GetString("str" & CStr(GlobalVariables.ResId + 902))
        MsgBox(msg, vbOKOnly + vbCritical, ttl)
        ' 範囲内に無いとき、強制的に範囲内（表示中の値）の数値を表示
        Speed = ConvPulseToUnit(AxesNo, FastS)
        TextSpeed.Text = CStr(Speed)

        ' Cancelling validation keeps focus in the textbox, which now shows the last accepted
        ' FastS again.
        e.Cancel = True

    End Sub

    ' シャトルで速度を設定した場合、速度をパルス変換し、
    ' その速度、トラックバー、速度とメインのフォームの表示データ等を
    ' プロシージャで統一的に更新する

    Private Sub TrackBarSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarSpeed.Scroll


        ' シャトルで設定されたときテキストボックスの現在値を更新する

        TextSpeed.Text = CStr(TrackBarSpeed.Value)

        '速度をパルス変換する

        Dim RetSpeed As Integer
        ' The slider position is already in units. It is not checked against FastMin/FastMax,
        ' because the slider's own bounds limit it.
        RetSpeed = ConvUnitToPulse(AxesNo, TrackBarSpeed.Value)

        ' SGシリーズ内部単位のpps、Unit/secを設定する
        If (Controller = 16 Or Controller = 17 _
           Or Controller = 14 Or Controller = 15) Then
            ' Same derivation as in TextSpeed_Validating, so the two copies must change together.
            FastS = RetSpeed
            SlowS = RetSpeed
            RateS = 200
        Else
            FastS = RetSpeed
            ' Integer assignment rounds half to even. For example, 25 gives 2 and 35 gives 4.
            SlowS = FastS / 10
            If SlowS <= 0 Then SlowS = 1
            RateS = 200
        End If

        ' Vmax[pps],Ｖｍin[pps]の設定の最低単位は１００ｐｐｓ
        ' 従って設定単位は１００ｐｐｓとし、テキストボックスの
        ' 速度値を更新する

        If Controller = 18 Then
            ' As in Validating, rounding to 100 pps steps can move FastS away from the slider
            ' position, so the textbox is rewritten to show the rounded speed.
            RetSpeed = FastS \ 100
            FastS = RetSpeed * 100
            RetSpeed = SlowS \ 100
            SlowS = RetSpeed * 100
            If FastS < 100 Then
                FastS = 100
            End If
            If SlowS < 100 Then
                SlowS = 100
            End If

            Dim Speed As Double
            Speed = ConvPulseToUnit(AxesNo, FastS)
            TextSpeed.Text = CStr(Speed)
        End If

        ' 最大速度と最小速度の関係
        If Controller = 9 Then
            ' Same controller 9 rule as in Validating: at least 1, and at least 50 when FastS
            ' exceeds 200.
            If SlowS = 0 Then
                SlowS = 1
            End If
            If FastS > 200 Then
                If SlowS < 50 Then
                    SlowS = 50
                End If
            End If

        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click


        ' RangeS is chosen from FastS only for controller 9 (limit 200) and controller 10 (limit
        ' 125). For example, 200 gives 1 and 201 gives 2. Other controllers keep the RangeS the
        ' caller or the detail dialog supplied.
        If Controller = 9 Then
            If FastS <= 200 Then
                RangeS = 1
            Else : RangeS = 2
            End If


        ElseIf Controller = 10 Then
            If FastS <= 125 Then
                RangeS = 1
            Else : RangeS = 2
            End If
        End If

        ' Signals the caller to read back SlowS, FastS, RateS and RangeS.
        d_Answer = True
        Me.Close()
    End Sub

    Private Sub ButtonDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDetail.Click
        '' ＳＧシリーズ内部単位値の速度で、速度詳細設定画面をダイアログ表示する
        Dim Speed As Double ' フォームの速度(mm/sec, deg/sec)

        ' The Using block disposes the detail form on both paths, including the early Exit Sub
        ' when it is cancelled.
        Using bForm2 As frmSpeedDetail = New frmSpeedDetail()
        bForm2.SlowS = SlowS
        bForm2.FastS = FastS
        bForm2.RateS = RateS
        bForm2.RangeS = RangeS
        ' Gives the detail form the same stage reference text shown here.
        bForm2.LabelStr2.Text = LabelStr2.Text
        bForm2.ShowDialog()
        ' A cancelled detail dialog leaves all four values as they were.
        If Not bForm2.Answer Then
            Exit Sub
        End If

        '　この画面の速度設定を詳細設定画面の値にする
        SlowS = bForm2.SlowS
        FastS = bForm2.FastS
        RateS = bForm2.RateS
        RangeS = bForm2.RangeS
        End Using
        '　　○テキストボックスの表示速度を変換する
        Speed = ConvPulseToUnit(AxesNo, FastS)
        ' Only the textbox is refreshed, so the slider keeps its old position until the next
        ' validation or scroll. Focus then moves to OK.
        TextSpeed.Text = CStr(Speed)
        ButtonOK.Select()

    End Sub

    Private Sub SetToolTip()
        ' Each call replaces ToolTip1 with a new ToolTip registered in the form's components
        ' container.
        ToolTip1 = New ToolTip(components)
        ' The all-axes mode gives no tip for the detail button, which Load disables there.
        If Check_OPT_Dev(Controller) Then

            If (Langage) Then
                ToolTip1.SetToolTip(TextSpeed, "全軸の速度を入力します")
                ToolTip1.SetToolTip(TrackBarSpeed, "左右に動かして速度を指定します")
            Else
                ToolTip1.SetToolTip(TextSpeed, "Enter the speed of all axes")
                ToolTip1.SetToolTip(TrackBarSpeed, "Specify the speed by moving to the left and right")

            End If

        Else

            If (Langage) Then
                ToolTip1.SetToolTip(TextSpeed, "最大速度(F)を入力します" & _
                                   vbCrLf & "最少速度(S)、加減速時間(R)は自動的に設定されます")
                ToolTip1.SetToolTip(ButtonDetail, "クリックすると速度詳細設定画面を表示します")
                ToolTip1.SetToolTip(TrackBarSpeed, "左右に動かして最大速度(F)を指定します")
            Else
                ToolTip1.SetToolTip(TextSpeed, "Enter the maximum speed(F)." & _
                                   vbCrLf & "Minimum speed(S) and acceleration time(R) is set automatically.")
                ToolTip1.SetToolTip(ButtonDetail, "Display the speed detail setting screen.")
                ToolTip1.SetToolTip(TrackBarSpeed, "Specify the maximum speed(F) by moving to the left and right.")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Picks the reference top speeds for the stage type of the current axis, formats them as text
    ''' for LabelStr2, and records the slider top in TrackBarFastMax as a side effect.
    ''' </summary>
    Private Function GetMaxSpeedStr() As String
        '' ダイアログを表示する軸に使用されているステージ毎の速度範囲を表す文字列を返す

        Dim Ret As String = "" ' 速度範囲の文字列
        Dim Vmx As Integer ' ０から速度設定範囲の最大速度
        Dim Vmn As Integer ' 速度設定範囲の小さい方の最大速度
        ' Every branch sets TrackBarFastMax from the stage's largest figure via ConvUnitToPulse_2.
        ' Types 0, 7, 90 and unknown types show no figures and use 25.
        Select Case StageType(AxesNo)
            Case 0
                Ret = ""
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 25)
            Case 1
                Dim VVmx As Integer ' 速度設定範囲の大きい方の最大速度
                ' When UnitType(AxesNo) is 0 the figures are shown after ConvUnitToPulse_2.
                ' Otherwise they are shown as written.
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 15)
                    Vmn = ConvUnitToPulse_2(AxesNo, 5)
                    VVmx = ConvUnitToPulse_2(AxesNo, 25)
                Else
                    Vmx = 15
                    Vmn = 5
                    VVmx = 25
                End If
                Ret = "SGSP15-10(X),SGSP20-20(X) : " & CStr(Vmx) & _
                "" & vbCrLf & "OSMS(SGSP)20-35(X),OSMS(SGSP)20-85(X) : " & CStr(VVmx) & _
                "" & vbCrLf & "(Z) : " & CStr(Vmn)
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 25)
                ' Stage types 1 and 2 list several stages without a unit on each line, so the unit
                ' goes onto the LabelStr1 heading instead.
                LabelStr1.Text = LabelStr1.Text & " (" & LabelUnit.Text & ")"
            Case 2
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 40)
                    Vmn = ConvUnitToPulse_2(AxesNo, 10)
                Else
                    Vmx = 40
                    Vmn = 10
                End If
                Ret = "OSMS26-(X) : " & CStr(Vmx) & " , OSMS26-(Z) : " & CStr(Vmn)

                ' Vmx is reused for the SGSP26 line, while Vmn (10) serves both Z entries.
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 30
                End If
                Ret = Ret & vbCrLf & "SGSP26-(X) : " & CStr(Vmx) & " , SGSP26-(Z) : " & CStr(Vmn)
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 40)
                LabelStr1.Text = LabelStr1.Text & " (" & LabelUnit.Text & ")"
            Case 3
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 2)
                Else
                    Vmx = 2
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 2)
            Case 4
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 4)
                Else
                    Vmx = 4
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 4)
            Case 5
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 1)
                Else
                    Vmx = 1
                End If
                Ret = "OSMS80-20ZF : " & CStr(Vmx) & " (" & LabelUnit.Text & ")"
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 2)
                Else
                    Vmx = 2
                End If
                Ret = Ret & vbCrLf & "SGSP80-20ZF : " & CStr(Vmx) & " (" & LabelUnit.Text & ")"
                ' Of the two figures here (1 and 2), the larger one, 2, sets the slider top.
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 2)
            Case 6
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 30
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 30)
            Case 7
                Ret = ""
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 25)
            Case 8
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 5)
                Else
                    Vmx = 5
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 5)
            Case 9
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 10)
                Else
                    Vmx = 10
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 10)
            ' Shows a note instead of numbers, and the slider falls back to 25 as for unknown
            ' types.
            Case 90
                If (Langage) Then
                    Ret = "ステージ毎の値"
                Else
                    Ret = "Value of each stage"
                End If
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 25)
            Case 10
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 80)
                    Vmn = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 80
                    Vmn = 30
                End If
                Ret = "(X) : " & CStr(Vmx) & " (" & LabelUnit.Text & ")" & vbCrLf & _
                "(Z) : " & CStr(Vmn)
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 80)
            Case 11
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 30
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 30)
            Case 12
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 120)
                    Vmn = ConvUnitToPulse_2(AxesNo, 40)
                Else
                    Vmx = 120
                    Vmn = 40
                End If
                Ret = "(X) : " & CStr(Vmx) & " (" & LabelUnit.Text & ")" & vbCrLf & _
                "(Z) : " & CStr(Vmn)
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 120)

            Case 13
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 120)
                Else
                    Vmx = 120
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 120)

            Case 14
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 10)
                Else
                    Vmx = 10
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 10)

            Case 15
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 20)
                Else
                    Vmx = 20
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 20)

            Case 16
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 30
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 30)


            Case 17
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 5)
                    Vmn = ConvUnitToPulse_2(AxesNo, 2)
                Else
                    Vmx = 5
                    Vmn = 2
                End If
                Ret = "X : " & CStr(Vmx) & " (" & LabelUnit.Text & ")" & vbCrLf & _
                "ZF : " & CStr(Vmn)
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 5)

            Case 18
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 30
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 30)

            Case 19
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 10)
                Else
                    Vmx = 10
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 10)

            Case 20
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 20)
                Else
                    Vmx = 20
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 20)
            Case 21
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 10)
                Else
                    Vmx = 10
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 10)
            Case 22
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 60)
                Else
                    Vmx = 60
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 60)
            Case 23
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 120)
                    Vmn = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 120
                    Vmn = 30
                End If
                Ret = "(X) : " & CStr(Vmx) & " (" & LabelUnit.Text & ")" & vbCrLf & _
                "(Z) : " & CStr(Vmn)
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 120)
            Case 24
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 30)
                Else
                    Vmx = 30
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 30)
            Case 25
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 50)
                Else
                    Vmx = 50
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 50)
            Case 26
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 25)
                Else
                    Vmx = 25
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 25)
            Case 27
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 40)
                Else
                    Vmx = 40
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 40)
            Case 28
                If UnitType(AxesNo) = 0 Then
                    Vmx = ConvUnitToPulse_2(AxesNo, 100)
                Else
                    Vmx = 100
                End If
                Ret = CStr(Vmx) & " (" & LabelUnit.Text & ")"
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 100)
            Case Else
                Ret = ""
                TrackBarFastMax = ConvUnitToPulse_2(AxesNo, 25)
        End Select


        ' Returns an empty string for stage types 0, 7 and unknown types, leaving LabelStr2 blank.
        GetMaxSpeedStr = Ret
    End Function

End Class
