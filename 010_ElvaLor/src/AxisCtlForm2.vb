''' <summary>
''' Drives up to three stage axes through the controller back end chosen by Mode_Ctl (SHOT, HIT, ESP
''' or GCODE), each reached through its own DevCtl_ object. Load runs Set_Data, which gathers the
''' per-axis designer controls into 0-2 arrays, and then Ini, which reads the axis set into
''' Axis_Flg, sets default distances and speeds, and shows position, speed, hold and limit status.
''' Command handlers take the shared Actflg through Check2Act and turn the ticked axis boxes into a
''' 1-7 code with Get_AxisStr. They disable controls while the back end works and restore them in
''' Finally. Speed label text such as "S500F5000R200" is parsed back into CurrentSpeed.
''' </summary>
Public Class AxisCtlForm2
    Inherits System.Windows.Forms.Form

    '軸数コントロール配列です。
    Dim pGroupBox(2) As GroupBox
    ''' <summary>
    ''' In every array here, index 0-2 is the axis and matches the _0/_1/_2 suffix of the control
    ''' names that Set_Data assigns. Get_AxisStr turns the Checked states of pCheckBox into the axis
    ''' code sent to the back end, and Set_GroupEnable sets those states from Axis_Flg.
    ''' </summary>
    Dim pCheckBox(2) As CheckBox
    '軸数コントロール配列です。
    Dim tTextBoxDist(2) As TextBox

    '速度
    Dim tSpeed(2) As Double
    '移動量
    Dim tDist(2) As Double


    ''' <summary>
    ''' Ini hands this whole array to the back end's Limit property, and DspLimit writes each
    ''' element as "Status" followed by the LimitValue_ text for that axis.
    ''' </summary>
    Dim tLabelLimit(2) As Label
    ''' <summary>
    ''' Each element shows "Free", "Hold" or "----", and only the DspFreeHold_ functions write to
    ''' it.
    ''' </summary>
    Dim tLabelFreeHold(2) As Label
    ''' <summary>
    ''' The text here is more than display: Ini, Button_SpeedSet_0 and OnLRMoveMouseDown parse it
    ''' back with Get_SFR, Get_SA or Get_FA. The forms built by the DspSpeed_ functions
    ''' ("S500F5000R200", "S5000A45000", "F2.36A45.00") must therefore stay parseable by those
    ''' functions.
    ''' </summary>
    Dim tLabelSpeed(2) As Label
    ''' <summary>
    ''' Ini hands this array to the back end's CurPos property and also writes the first reading
    ''' into it itself.
    ''' </summary>
    Dim tLabelPosition(2) As Label
    ''' <summary>
    ''' These three label arrays only carry captions, which Set_Language rewrites.
    ''' </summary>
    Dim tLabelSpeed_Unit(2) As Label
    Dim tLabelCurPos(2) As Label
    Dim tLabelDist(2) As Label

    'コントロールの有効の状態です。
    Dim CtlNum(2) As Boolean
    '動作中フラグ
    Dim Actflg As Boolean
    ''' <summary>
    ''' The travel-mode radio buttons set this to a ModeTravel_ value. The move buttons treat
    ''' ModeTravel_Abs as absolute travel and every other value, including the initial 0, as
    ''' relative.
    ''' </summary>
    Dim ModeFlg As Integer
    ''' <summary>
    ''' Stays False until Ini has finished. Until then ChangeMode does nothing and changes to
    ''' CheckBox_Hold_0 are not sent to the controller.
    ''' </summary>
    Dim Load_Flg As Boolean = False

    ''' <summary>
    ''' Set_Data must run first, because Ini reaches every control through the arrays it fills and
    ''' an unfilled element is Nothing.
    ''' </summary>
    Private Sub AxisCtlForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Set_Data()
        Ini()

    End Sub



    ''' <summary>
    ''' The order of steps matters. The axis set is read first because Set_GroupEnable and the
    ''' display functions depend on Axis_Flg. The speed labels are filled by a DspSpeed_ call before
    ''' they are parsed into CurrentSpeed. Load_Flg is set last, so ChangeMode and the hold checkbox
    ''' stay inert while defaults are being written.
    ''' </summary>
    Private Sub Ini()

        Dim ct As Integer
        Dim ut As Double

        '単位モードの表示に使用します。
        Dim ezUnit As Label() = {Label_PosiUnit_0, Label_PosiUnit_1, Label_PosiUnit_2}
        '位置の入力の単位の表示に使用します。
        Dim jogUnit As Label() = {Label_PosiUnit2_0, Label_PosiUnit2_1, Label_PosiUnit2_2}


        '軸数を取得します。
        GetAxisCnt()


        ' For each axis, a default distance (100, or 0.1 under GCODE) goes into both tDist and the
        ' box. TextBox_Dist_Validated is attached alongside the box's own Handles-based validator.
        ' The back end is then given the label arrays and asked for the current position. Handles
        ' wiring is made when the designer assigns the controls, so on each Validated the per-box
        ' handler runs before this shared one.
        For ct = 0 To 2

            '移動量の初期値を設定します
            If (Mode_Ctl = ModeType.MODE_ESP) Then
                tDist(ct) = 100
                tTextBoxDist(ct).Text = tDist(ct).ToString
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                tDist(ct) = 0.1
                tTextBoxDist(ct).Text = tDist(ct).ToString
            Else
                tDist(ct) = 100
                tTextBoxDist(ct).Text = tDist(ct).ToString
            End If

            '移動量Textboxの数値チェックを決めておきます
            AddHandler tTextBoxDist(ct).Validated, AddressOf TextBox_Dist_Validated

            ' The back-end registration repeats on each of the three passes with the same arrays.
            ' Under SHOT and HIT the raw reading is divided by Coeff before display, so a reading
            ' of 5000 with Coeff 10 shows "500".
            If Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                '現在位置を表示するラベルを登録
                DevCtl_SHOT.CurPos = tLabelPosition
                '外部信号を表示するラベルを登録
                DevCtl_SHOT.Limit = tLabelLimit
                Label_Mode.Text = "SHOT"

                '現在位置を取得してコンパイラ内に記録
                ut = DevCtl_SHOT.GetPosition(ct + 1)
                tLabelPosition(ct).Text = (ut / Coeff).ToString
            ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                '現在位置を表示するラベルを登録
                DevCtl_HIT.CurPos = tLabelPosition
                '外部信号を表示するラベルを登録
                DevCtl_HIT.Limit = tLabelLimit
                Label_Mode.Text = "HIT"


                '現在位置を取得してコンパイラ内に記録
                ut = DevCtl_HIT.GetPosition(ct + 1)
                tLabelPosition(ct).Text = (ut / Coeff).ToString
            ElseIf Mode_Ctl = ModeType.MODE_ESP Then
                'ESP
                '現在位置を表示するラベルを登録
                DevCtl_ESP.CurPos = tLabelPosition
                '外部信号を表示するラベルを登録
                DevCtl_ESP.Limit = tLabelLimit
                Label_Mode.Text = "ESP"

                '現在位置を取得してコンパイラ内に記録
                ut = DevCtl_ESP.GetPosition(ct + 1)
                ' ESP shows the reading unchanged, while GCODE below uses six decimals, so 1.5
                ' shows "1.500000".
                tLabelPosition(ct).Text = ut.ToString
            ElseIf Mode_Ctl = ModeType.MODE_GCODE Then
                'GCODE
                '現在位置を表示するラベルを登録
                DevCtl_GCode.CurPos = tLabelPosition
                '外部信号を表示するラベルを登録
                DevCtl_GCode.Limit = tLabelLimit
                ' In GCODE mode, jog travel and the Stop button are disabled, and the first pass
                ' through the loop already does this.
                Label_Mode.Text = "GCODE"

                '現在位置を取得してコンパイラ内に記録
                tLabelPosition(ct).Text = DevCtl_GCode.GetPosition(ct + 1).ToString("F6")

                'JOG不可
                RadioButton_Jog.Enabled = False
                '停止はDisabled
                Button_Stop_0.Enabled = False
            End If
        Next ct

        '単位リスト
        Dim UtType As String() = {"Pulse", "nm", "um", "mm", "°", "Pulse(S)", "nm(S)", "um(S)", "mm(S)", "°(S)", _
                                  "inch", "minch", "uinch", "grad", "rad", "mrad", "urad", "inch(S)", "minch(S)", "uinch(S)", "grad(S)", "rad(S)", "mrad(S)", "urad(S)"}

        '各軸の動作単位を表示します。
        If (Mode_Ctl = ModeType.MODE_ESP) Then
            ' UnitType_ESP_Mode holds an index into UtType, so 3 shows "mm" and 8 shows "mm(S)". A
            ' value outside 0-23 throws IndexOutOfRangeException, and nothing in Ini catches it.
            For ct = 0 To 2
                ezUnit(ct).Text = UtType(UnitType_ESP_Mode(ct))
                jogUnit(ct).Text = UtType(UnitType_ESP_Mode(ct))
            Next ct
        ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
            For ct = 0 To 2
                ' GCODE only distinguishes inch from mm, so whatever IsInch decides for the axis's
                ' UnitType_GC_Mode fixes both unit labels.
                If (Cmd_GCODE.IsInch(UnitType_GC_Mode(ct))) Then
                    ezUnit(ct).Text = "inch"
                    jogUnit(ct).Text = "inch"
                Else
                    ezUnit(ct).Text = "mm"
                    jogUnit(ct).Text = "mm"
                End If
            Next ct
        Else
            For ct = 0 To 2
                ' UnitStr letters map to unit names. Any other value, including "P" and an empty
                ' string, shows "Pulse". TextBox_Dist_N_Validated uses the same "P"/"" test to
                ' force whole numbers.
                If UnitStr(ct) = "M" Then
                    ezUnit(ct).Text = "mm"
                    jogUnit(ct).Text = "mm"
                ElseIf UnitStr(ct) = "U" Then
                    ezUnit(ct).Text = "um"
                    jogUnit(ct).Text = "um"
                ElseIf UnitStr(ct) = "N" Then
                    ezUnit(ct).Text = "nm"
                    jogUnit(ct).Text = "nm"
                ElseIf UnitStr(ct) = "D" Then
                    ezUnit(ct).Text = "°"
                    jogUnit(ct).Text = "°"
                ElseIf UnitStr(ct) = "I" Then
                    ezUnit(ct).Text = "inch"
                    jogUnit(ct).Text = "inch"
                ElseIf UnitStr(ct) = "J" Then
                    ezUnit(ct).Text = "minch"
                    jogUnit(ct).Text = "minch"
                ElseIf UnitStr(ct) = "K" Then
                    ezUnit(ct).Text = "uinch"
                    jogUnit(ct).Text = "uinch"
                ElseIf UnitStr(ct) = "G" Then
                    ezUnit(ct).Text = "grad"
                    jogUnit(ct).Text = "grad"
                ElseIf UnitStr(ct) = "R" Then
                    ezUnit(ct).Text = "rad"
                    jogUnit(ct).Text = "rad"
                ElseIf UnitStr(ct) = "T" Then
                    ezUnit(ct).Text = "mrad"
                    jogUnit(ct).Text = "mrad"
                ElseIf UnitStr(ct) = "V" Then
                    ezUnit(ct).Text = "urad"
                    jogUnit(ct).Text = "urad"
                Else
                    ezUnit(ct).Text = "Pulse"
                    jogUnit(ct).Text = "Pulse"
                End If
            Next ct
        End If

        '速度の初期値を設定します
        If (Mode_Ctl = ModeType.MODE_GCODE) Then
            ' The GCODE default feed depends only on axis 0's unit. In inch it is 120 / 50.8 ≈
            ' 2.3622, which the "F" format shows as "2.36"; in mm it is 120, shown as "120.00".
            ' tSpeed(1) = 45 shows "45.00" in the box that is captioned "A" further below.
            If (Cmd_GCODE.IsInch(UnitType_GC_Mode(0))) Then
                tSpeed(0) = 120 / 50.8
            Else
                tSpeed(0) = 120
            End If
            tSpeed(1) = 45
            TextSpeed_S.Text = tSpeed(0).ToString("F")
            TextSpeed_F.Text = tSpeed(1).ToString("F")
            TextSpeed_R.Visible = False
            Label_Speed_R_0.Visible = False
            ' Under GCODE the S box is captioned "F" and the R box is hidden, so TextSpeed_S
            ' carries the feed and TextSpeed_F carries the second value.
            Label_Speed_S_0.Text = "F"

            CheckBox_Hold_0.Enabled = False

            ' For GCODE, Cmd_GCODE.Speed is the speed store that DspSpeed_GCODE reads back instead
            ' of asking the controller, so all three axes start with the same pair.
            For ct = 0 To 2
                Cmd_GCODE.Speed(ct, 0) = tSpeed(0)
                Cmd_GCODE.Speed(ct, 1) = tSpeed(1)
            Next ct
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            ' For ESP, S 5000 and A 45000 are shown. R is set to 200, but its box and caption are
            ' hidden.
            tSpeed(0) = 5000
            tSpeed(1) = 45000
            tSpeed(2) = 200
            TextSpeed_S.Text = tSpeed(0).ToString
            TextSpeed_F.Text = tSpeed(1).ToString
            TextSpeed_R.Text = tSpeed(2).ToString
            TextSpeed_R.Visible = False
            Label_Speed_R_0.Visible = False
            Label_Speed_S_0.Text = "S"

            CheckBox_Hold_0.Enabled = True

        Else
            ' SHOT and HIT use whole-number S, F and R values (500, 5000, 200), which matches the
            ' integer checks in the speed validators.
            tSpeed(0) = 500
            tSpeed(1) = 5000
            tSpeed(2) = 200
            TextSpeed_S.Text = tSpeed(0).ToString
            TextSpeed_F.Text = tSpeed(1).ToString
            TextSpeed_R.Text = tSpeed(2).ToString
            TextSpeed_R.Visible = True
            Label_Speed_R_0.Visible = True
            Label_Speed_S_0.Text = "S"

            CheckBox_Hold_0.Enabled = True
        End If



        ' This overrides the R visibility set above: only HIT and SHOT show the R box. The second
        ' box's caption becomes "F" for HIT and SHOT and "A" for ESP and GCODE.
        If (Mode_Ctl = ModeType.MODE_HIT) Or (Mode_Ctl = ModeType.MODE_SHOT) Then
            TextSpeed_R.Visible = True
            Label_Speed_F_0.Text = "F"
        Else
            TextSpeed_R.Visible = False
            Label_Speed_F_0.Text = "A"
        End If



        '動作ﾓｰﾄﾞを設定します
        RadioButton_Rel.Checked = True

        'JOGは使わない
        GroupBox_Mov1.Enabled = True
        ' The jog group starts disabled, and the travel radio handlers enable it only for
        ' RadioButton_Jog. Checking RadioButton_Rel above fires its CheckedChanged handler when
        ' the state actually changes, and that handler sets ModeFlg.
        GroupBox_Mov2.Enabled = False

        'disabled
        Set_GroupEnable()

        '表示言語を決めている場合は、言語を変換
        If (Language = True) Then
            Set_Language()
        End If

        ' The DspSpeed_ call fills tLabelSpeed from the controller (or, for GCODE, from
        ' Cmd_GCODE.Speed), so it must come before the parsing loop below. Each of these functions
        ' also clears Actflg in its Finally.
        If (Mode_Ctl = ModeType.MODE_HIT) Then
            DspSpeed_HIT()
        ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
            DspSpeed_SHOT()
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            DspSpeed_ESP()
        ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
            DspSpeed_GCODE()
        End If

        Dim ret As Boolean

        ' Each speed label is parsed into CurrentSpeed: "S500F5000R200" gives S "500", F "5000"
        ' and R "200". The Boolean from Get_SFR is not checked. When parsing fails, Get_SFR leaves
        ' es, f and ar as they were, so CInt then converts whatever the previous axis left there.
        If (Mode_Ctl = ModeType.MODE_HIT) Or (Mode_Ctl = ModeType.MODE_SHOT) Then
            Dim ernum As Integer
            Dim orgnum As Integer
            Dim alnum As Integer

            Dim es As String
            Dim f As String
            Dim ar As String

            For ct = 0 To 2
                Call Get_SFR(tLabelSpeed(ct).Text, es, f, ar)
                alnum = CInt(ar)
                orgnum = CInt(f)
                ernum = CInt(es)

                Call Set_CurSpeed(ct, ernum, orgnum, alnum)
            Next ct
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            Dim s As String
            Dim a As String

            ' An ESP label such as "S5000A45000" gives 5000 and 45000. Both values go into
            ' CurrentSpeed's S column and column 1, which ModeAxisSet_A shares with ModeAxisSet_F.
            For ct = 0 To 2

                Call Get_SA(tLabelSpeed(ct).Text, s, a)

                Call Set_CurSpeedAcceralate(ct, CDbl(s), CDbl(a))
            Next ct
        Else
            Dim f As String
            Dim a As String

            ' A GCODE label such as "F2.36A45.00" gives 2.36 and 45. Both values go into the same
            ' two CurrentSpeed columns as for ESP.
            For ct = 0 To 2
                Call Get_FA(tLabelSpeed(ct).Text, f, a)

                Call Set_CurSpeedAcceralate(ct, CDbl(f), CDbl(a))
            Next ct
        End If

        ' Both functions return Booleans that are not acted on here. Each reports its own failures
        ' (Dsp_FrrHold with a message box) and clears Actflg in Finally.
        ret = Dsp_FrrHold()
        ret = DspLimit()

        Me.Show()
        ' From here on, ChangeMode toggles group boxes and hold-checkbox changes reach the
        ' controller.
        Load_Flg = True

    End Sub

    ''' <summary>
    ''' Axis_Flg, a ModeAxis_ code from GetAxisCnt, decides which axis groups are enabled and
    ''' ticked. For ModeAxis_ZX (4), groups 1 and 3 are enabled and ticked, and group 2 is disabled
    ''' and unticked.
    ''' </summary>
    Private Sub Set_GroupEnable()
        If Axis_Flg = ModeAxis_X Or Axis_Flg = ModeAxis_XY Or Axis_Flg = ModeAxis_ZX Or Axis_Flg = ModeAxis_XYZ Then
            GroupBox_1.Enabled = True
            pCheckBox(0).Checked = True
        Else
            GroupBox_1.Enabled = False
            pCheckBox(0).Checked = False
        End If
        If Axis_Flg = ModeAxis_Y Or Axis_Flg = ModeAxis_XY Or Axis_Flg = ModeAxis_YZ Or Axis_Flg = ModeAxis_XYZ Then
            GroupBox_2.Enabled = True
            pCheckBox(1).Checked = True
        Else
            GroupBox_2.Enabled = False
            pCheckBox(1).Checked = False
        End If
        If Axis_Flg = ModeAxis_Z Or Axis_Flg = ModeAxis_ZX Or Axis_Flg = ModeAxis_YZ Or Axis_Flg = ModeAxis_XYZ Then
            GroupBox_3.Enabled = True
            pCheckBox(2).Checked = True
        Else
            GroupBox_3.Enabled = False
            pCheckBox(2).Checked = False
        End If
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' This is called only when Language is True, and it tests Language again. The title becomes
    ''' "ElvaLor", and each group is named by its 1-based axis number, so index 0 gets "1軸".
    ''' </summary>
    Private Sub Set_Language()
        Dim i As Integer

        If (Language = True) Then
            Me.Text = "ElvaLor"

            For i = 0 To 2
                pGroupBox(i).Text = (i + 1).ToString + "軸"
                pCheckBox(i).Text = "有効"
                tLabelSpeed_Unit(i).Text = "速度:"
                tLabelCurPos(i).Text = "現在位置:"
                tLabelDist(i).Text = "移動量:"
            Next

            GroupBox1.Text = "動作ﾓｰﾄﾞ"
            GroupBox_Mode.Text = "移動ﾓｰﾄﾞ"
            RadioButton_Rel.Text = "相対"
            RadioButton_Abs.Text = "絶対"
            RadioButton_Jog.Text = "ジョグ"
            GroupBox_Speed.Text = "速度設定"
            CheckBox_Hold_0.Text = "励磁"
            Button_Exit.Text = "終了"

        End If
    End Sub

    ''' <summary>
    ''' Index 0-2 follows the _0/_1/_2 suffix of each control name. TextBox_Dist_Validated relies on
    ''' this: it reads the suffix from the sender's Name and uses it as the index into tTextBoxDist
    ''' and tDist.
    ''' </summary>
    Private Sub Set_Data()
        pGroupBox(0) = GroupBox_1
        pGroupBox(1) = GroupBox_2
        pGroupBox(2) = GroupBox_3
        pCheckBox(0) = CheckBoxEnable_0
        pCheckBox(1) = CheckBoxEnable_1
        pCheckBox(2) = CheckBoxEnable_2
        tTextBoxDist(0) = TextBox_Dist_0
        tTextBoxDist(1) = TextBox_Dist_1
        tTextBoxDist(2) = TextBox_Dist_2
        tLabelLimit(0) = Label_Limit_0
        tLabelLimit(1) = Label_Limit_1
        tLabelLimit(2) = Label_Limit_2
        tLabelFreeHold(0) = Label_FreeHold_0
        tLabelFreeHold(1) = Label_FreeHold_1
        tLabelFreeHold(2) = Label_FreeHold_2
        tLabelSpeed(0) = Label_Speed_0
        tLabelSpeed(1) = Label_Speed_1
        tLabelSpeed(2) = Label_Speed_2
        tLabelPosition(0) = Label_Position_0
        tLabelPosition(1) = Label_Position_1
        tLabelPosition(2) = Label_Position_2
        tLabelSpeed_Unit(0) = Label_SpeedUnit_0
        tLabelSpeed_Unit(1) = Label_SpeedUnit_1
        tLabelSpeed_Unit(2) = Label_SpeedUnit_2
        tLabelCurPos(0) = Label_CurPos_0
        tLabelCurPos(1) = Label_CurPos_1
        tLabelCurPos(2) = Label_CurPos_2
        tLabelDist(0) = Label_Dist_0
        tLabelDist(1) = Label_Dist_1
        tLabelDist(2) = Label_Dist_2
    End Sub

    'フォームのコントロールisEnabledモード
    Private Sub ChangeMode(ByVal mode As Boolean)
        ' Does nothing until Load_Flg is set. The single-axis codes 0-2 are used directly as the
        ' group index, so ModeAxis_Y (1) toggles pGroupBox(1). An Axis_Flg outside 0-6 leaves all
        ' groups as they are. Unlike Set_GroupEnable, this neither reads nor changes the check
        ' boxes.
        If Load_Flg = True Then
            'Sampleでは同じ扱いです
            If Axis_Flg = ModeAxis_X Or Axis_Flg = ModeAxis_Y Or Axis_Flg = ModeAxis_Z Then
                '単軸の場合
                'Enabledの設定
                pGroupBox(Axis_Flg).Enabled = mode
            ElseIf Axis_Flg = ModeAxis_XY Then
                pGroupBox(0).Enabled = mode
                pGroupBox(1).Enabled = mode
            ElseIf Axis_Flg = ModeAxis_ZX Then
                pGroupBox(0).Enabled = mode
                pGroupBox(2).Enabled = mode
            ElseIf Axis_Flg = ModeAxis_YZ Then
                pGroupBox(1).Enabled = mode
                pGroupBox(2).Enabled = mode
            ElseIf Axis_Flg = ModeAxis_XYZ Then
                pGroupBox(0).Enabled = mode
                pGroupBox(1).Enabled = mode
                pGroupBox(2).Enabled = mode
            End If
        End If
    End Sub

    'フォームのボタンコントロールisEnabledモード
    Private Sub ChangeButton(ByVal mode As Boolean)
        ' The Stop button and the hold-to-jog buttons are not in this list, so they stay clickable
        ' while these buttons are disabled during a command.
        Button_Origin_0.Enabled = mode
        Button_Return0_0.Enabled = mode
        Button_Set0_0.Enabled = mode
        Button_Right.Enabled = mode
        Button_Left.Enabled = mode
        Button_SpeedSet_0.Enabled = mode
    End Sub

    'Y/Nの返答を返し、Yの場合は処理を禁止する
    Private Function Check2Act() As Boolean
        ' Busy guard shared by the command handlers. The first caller gets True and owns Actflg;
        ' later callers get False until the flag is cleared. Every caller that gets True clears
        ' Actflg in a Finally. The Dsp functions clear it too, so when one of them is called
        ' inside a guarded handler, the flag is already False when that call returns.
        If Actflg = True Then
            Check2Act = False
            Exit Function
        End If

        Actflg = True
        Check2Act = True

        Exit Function

    End Function

    ''' <summary>
    ''' Copies the three Checked states into t. Any exception, such as t having fewer than three
    ''' elements, makes it return False with t only partly filled.
    ''' </summary>
    Private Function Make_CtlNum(ByRef t() As Boolean) As Boolean
        Dim i As Integer

        Try

            For i = 0 To 2
                t(i) = pCheckBox(i).Checked
            Next i

        Catch oExcept As Exception
            Make_CtlNum = False
            Exit Function
        End Try
        Make_CtlNum = True
    End Function

    ''' <summary>
    ''' Returns 1, 2 or 3 for a single axis, 4 for axes 1+2, 5 for 1+3, 6 for 2+3, 7 for all three,
    ''' and 0 for none or on failure. Each code equals the ModeAxis_ value for the same set plus
    ''' one: axes 1+3 give 5 here, while ModeAxis_ZX is 4. The handlers pass this code to the back
    ''' end and treat 0 as nothing to do.
    ''' </summary>
    Private Function Get_AxisStr() As Integer
        Dim i As Integer
        Dim res As Integer
        Dim ECMS As Boolean() = {False, False, False}

        Try
            If Make_CtlNum(ECMS) = False Then
                Throw New Exception
            End If


            If ECMS(0) = True And ECMS(1) = False And ECMS(2) = False Then
                'Axis1
                res = 1
            ElseIf ECMS(0) = False And ECMS(1) = True And ECMS(2) = False Then
                'Axis2
                res = 2
            ElseIf ECMS(0) = False And ECMS(1) = False And ECMS(2) = True Then
                'Axis3
                res = 3
            ElseIf ECMS(0) = True And ECMS(1) = True And ECMS(2) = False Then
                'Axis1,2
                res = 4
            ElseIf ECMS(0) = True And ECMS(1) = False And ECMS(2) = True Then
                'Axis1,3
                res = 5
            ElseIf ECMS(0) = False And ECMS(1) = True And ECMS(2) = True Then
                'Axis2,3
                res = 6
            ElseIf ECMS(0) = True And ECMS(1) = True And ECMS(2) = True Then
                'Axis1,2,3
                res = 7
            Else
                '軸なし
                res = 0
            End If

            ' AxisEnable is updated whenever a code was worked out, including code 0 with all
            ' three False, but not after an exception.
            For i = 0 To 2
                AxisEnable(i) = ECMS(i)
            Next i

        Catch oExcept As Exception
            Get_AxisStr = 0
            Exit Function
        End Try

        Get_AxisStr = res
        Exit Function
    End Function


    ''' <summary>
    ''' Shared validator that Ini attaches to all three distance boxes. Splitting "TextBox_Dist_2"
    ''' on "_" gives "TextBox", "Dist" and "2", so Num is 2. A numeric entry from 0 to 134217727 is
    ''' stored in tDist; anything else puts back the last stored tDist. Negative entries are
    ''' rejected, and Button_Left negates the value to move the other way.
    ''' </summary>
    Private Sub TextBox_Dist_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Num As Integer
        Dim entered As Double


        Num = CInt(CType(sender, TextBox).Name.Split("_")(2))

        If (tTextBoxDist(Num).Text IsNot Nothing) AndAlso (tTextBoxDist(Num).Text <> "") AndAlso (IsNumeric(tTextBoxDist(Num).Text)) Then
            ' entered is filled from the text by implicit conversion, and the accepted text is
            ' converted again with CDbl when it is stored at the end.
            entered = tTextBoxDist(Num).Text

            If ((entered >= 0) And (entered <= 134217727)) = False Then
                tTextBoxDist(Num).Text = tDist(Num).ToString
                Exit Sub
            End If

        Else
            tTextBoxDist(Num).Text = tDist(Num).ToString
            Exit Sub
        End If

        tDist(Num) = CDbl(tTextBoxDist(Num).Text)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button loses its check and when it gains one, so only the
    ''' newly checked button sets ModeFlg and the group states. Relative and absolute travel share
    ''' the distance group (Mov1).
    ''' </summary>
    Private Sub RadioButton_Rel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Rel.CheckedChanged
        If RadioButton_Rel.Checked = True Then
            ModeFlg = ModeTravel_Rel
            GroupBox_Mov1.Enabled = True
            GroupBox_Mov2.Enabled = False
        End If

    End Sub

    Private Sub RadioButton_Abs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Abs.CheckedChanged
        If RadioButton_Abs.Checked = True Then
            ModeFlg = ModeTravel_Abs
            GroupBox_Mov1.Enabled = True
            GroupBox_Mov2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Jog switches to the other group (Mov2). ModeFlg becomes ModeTravel_Jog, which the move
    ''' buttons treat as relative.
    ''' </summary>
    Private Sub RadioButton_Jog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Jog.CheckedChanged
        If RadioButton_Jog.Checked = True Then
            ModeFlg = ModeTravel_Jog
            GroupBox_Mov1.Enabled = False
            GroupBox_Mov2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only tSpeed(0) changes here; nothing reaches the controller until Button_SpeedSet_0 is
    ''' clicked. GCODE accepts 0.006-600 and ESP accepts 0.006-1000000 as Doubles, while SHOT and
    ''' HIT accept whole numbers from 1 to 1000000. A rejected entry shows the previous tSpeed(0)
    ''' again.
    ''' </summary>
    Private Sub TextSpeed_S_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSpeed_S.Validated
        Dim entered As Long
        Dim enteredReal As Double

        If (Mode_Ctl = ModeType.MODE_GCODE) Then
            If (TextSpeed_S.Text IsNot Nothing) AndAlso (TextSpeed_S.Text <> "") AndAlso (IsNumeric(TextSpeed_S.Text)) Then
                enteredReal = CDbl(TextSpeed_S.Text)

                If ((enteredReal >= 0.006) And (enteredReal <= 600)) = False Then
                    ' The "F" format shows two decimals, so a previous value of 0.5 comes back as
                    ' "0.50".
                    TextSpeed_S.Text = tSpeed(0).ToString("F")
                    Exit Sub
                End If

            Else
                TextSpeed_S.Text = tSpeed(0).ToString("F")
                Exit Sub
            End If

            tSpeed(0) = CDbl(TextSpeed_S.Text)
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            If (TextSpeed_S.Text IsNot Nothing) AndAlso (TextSpeed_S.Text <> "") AndAlso (IsNumeric(TextSpeed_S.Text)) Then
                enteredReal = CDbl(TextSpeed_S.Text)

                If ((enteredReal >= 0.006) And (enteredReal <= 1000000)) = False Then
                    TextSpeed_S.Text = tSpeed(0).ToString("F")
                    Exit Sub
                End If

            Else
                TextSpeed_S.Text = tSpeed(0).ToString("F")
                Exit Sub
            End If

            tSpeed(0) = CDbl(TextSpeed_S.Text)
        Else
            If (TextSpeed_S.Text IsNot Nothing) AndAlso (TextSpeed_S.Text <> "") AndAlso (IsNumeric(TextSpeed_S.Text)) Then
                ' CLng rounds before the range check, to even on .5. "2.5" becomes 2, and "0.4"
                ' becomes 0 and is rejected. "1.6" is stored as 2 while the box keeps showing
                ' "1.6".
                entered = CLng(TextSpeed_S.Text)

                If ((entered >= 1) And (entered <= 1000000)) = False Then
                    TextSpeed_S.Text = tSpeed(0).ToString
                    Exit Sub
                End If

            Else
                TextSpeed_S.Text = tSpeed(0).ToString
                Exit Sub
            End If

            tSpeed(0) = CLng(TextSpeed_S.Text)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern for tSpeed(1): Doubles from 0.0001 to 500000 under GCODE, 0.0001 to
    ''' 1000000 under ESP, and whole numbers from 1 to 1000000 otherwise. Under GCODE and ESP this
    ''' box carries the "A" value.
    ''' </summary>
    Private Sub TextSpeed_F_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSpeed_F.Validated
        Dim entered As Double

        If (Mode_Ctl = ModeType.MODE_GCODE) Then
            If (TextSpeed_F.Text IsNot Nothing) AndAlso (TextSpeed_F.Text <> "") AndAlso (IsNumeric(TextSpeed_F.Text)) Then
                ' entered is a Double, so the range test sees the value as typed. "0.3" passes
                ' and "2.7" is tested and stored as 2.7 in tSpeed(1).
                entered = CDbl(TextSpeed_F.Text)

                If ((entered >= 0.0001) And (entered <= 500000)) = False Then
                    TextSpeed_F.Text = tSpeed(1).ToString("F")
                    Exit Sub
                End If

            Else
                TextSpeed_F.Text = tSpeed(1).ToString("F")
                Exit Sub
            End If

            tSpeed(1) = CDbl(TextSpeed_F.Text)
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            If (TextSpeed_F.Text IsNot Nothing) AndAlso (TextSpeed_F.Text <> "") AndAlso (IsNumeric(TextSpeed_F.Text)) Then
                ' The value is tested unrounded here as well, against the 0.0001 lower bound.
                entered = CDbl(TextSpeed_F.Text)

                If ((entered >= 0.0001) And (entered <= 1000000)) = False Then
                    TextSpeed_F.Text = tSpeed(1).ToString("F")
                    Exit Sub
                End If

            Else
                TextSpeed_F.Text = tSpeed(1).ToString("F")
                Exit Sub
            End If

            tSpeed(1) = CDbl(TextSpeed_F.Text)
        Else
            If (TextSpeed_F.Text IsNot Nothing) AndAlso (TextSpeed_F.Text <> "") AndAlso (IsNumeric(TextSpeed_F.Text)) Then
                ' CInt rounds to even on .5 before the test, so "0.5" becomes 0 and is rejected,
                ' while "1.5" becomes 2.
                entered = CInt(TextSpeed_F.Text)

                If ((entered >= 1) And (entered <= 1000000)) = False Then
                    TextSpeed_F.Text = tSpeed(1).ToString
                    Exit Sub
                End If

            Else
                TextSpeed_F.Text = tSpeed(1).ToString
                Exit Sub
            End If

            tSpeed(1) = CInt(TextSpeed_F.Text)
        End If
    End Sub

    ''' <summary>
    ''' tSpeed(2) is sent only by HIT and SHOT and must be a whole number from 1 to 1000. CInt
    ''' rounding applies as for the F box, and the box is hidden under ESP and GCODE.
    ''' </summary>
    Private Sub TextSpeed_R_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSpeed_R.Validated
        Dim entered As Integer

        If (TextSpeed_R.Text IsNot Nothing) AndAlso (TextSpeed_R.Text <> "") AndAlso (IsNumeric(TextSpeed_R.Text)) Then
            entered = CInt(TextSpeed_R.Text)

            If ((entered >= 1) And (entered <= 1000)) = False Then
                TextSpeed_R.Text = tSpeed(2).ToString
                Exit Sub
            End If

        Else
            TextSpeed_R.Text = tSpeed(2).ToString
            Exit Sub
        End If

        tSpeed(2) = CInt(TextSpeed_R.Text)
    End Sub

    ''' <summary>
    ''' Runs before TextBox_Dist_Validated on the same event. A blank or non-numeric entry becomes
    ''' "0", which the shared validator then stores in tDist(0). In pulse units the text is rounded
    ''' to a whole number with CInt, to even on .5: "2.5" becomes "2" and "3.5" becomes "4". An
    ''' entry beyond Integer range makes CInt throw OverflowException. GCODE entries are left as
    ''' typed.
    ''' </summary>
    Private Sub TextBox_Dist_0_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Dist_0.Validated
        If (TextBox_Dist_0.Text IsNot Nothing) AndAlso (TextBox_Dist_0.Text <> "") AndAlso (IsNumeric(TextBox_Dist_0.Text)) Then
        Else
            TextBox_Dist_0.Text = "0"
            Exit Sub
        End If

        If (Mode_Ctl = ModeType.MODE_GCODE) Then
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            If UnitType_ESP_Mode(0) = ModeEsp_Pulse Then
                TextBox_Dist_0.Text = CInt(TextBox_Dist_0.Text).ToString
            End If
        Else
            If UnitStr(0) = "P" Or UnitStr(0) = "" Then
                TextBox_Dist_0.Text = CInt(TextBox_Dist_0.Text).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same handling for the second axis, using UnitType_ESP_Mode(1) and UnitStr(1).
    ''' </summary>
    Private Sub TextBox_Dist_1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Dist_1.Validated
        If (TextBox_Dist_1.Text IsNot Nothing) AndAlso (TextBox_Dist_1.Text <> "") AndAlso (IsNumeric(TextBox_Dist_1.Text)) Then
        Else
            TextBox_Dist_1.Text = "0"
            Exit Sub
        End If

        If (Mode_Ctl = ModeType.MODE_GCODE) Then
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            If UnitType_ESP_Mode(1) = ModeEsp_Pulse Then
                TextBox_Dist_1.Text = CInt(TextBox_Dist_1.Text).ToString
            End If
        Else
            If UnitStr(1) = "P" Or UnitStr(1) = "" Then
                TextBox_Dist_1.Text = CInt(TextBox_Dist_1.Text).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same handling for the third axis, using UnitType_ESP_Mode(2) and UnitStr(2).
    ''' </summary>
    Private Sub TextBox_Dist_2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Dist_2.Validated
        If (TextBox_Dist_2.Text IsNot Nothing) AndAlso (TextBox_Dist_2.Text <> "") AndAlso (IsNumeric(TextBox_Dist_2.Text)) Then
        Else
            TextBox_Dist_2.Text = "0"
            Exit Sub
        End If

        If (Mode_Ctl = ModeType.MODE_GCODE) Then
        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            If UnitType_ESP_Mode(2) = ModeEsp_Pulse Then
                TextBox_Dist_2.Text = CInt(TextBox_Dist_2.Text).ToString
            End If
        Else
            If UnitStr(2) = "P" Or UnitStr(2) = "" Then
                TextBox_Dist_2.Text = CInt(TextBox_Dist_2.Text).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Check2Act sits before Try, so a refused click does not clear another handler's Actflg. Every
    ''' exit inside Try, including the std_IsTestable and ecm = 0 exits, still passes through
    ''' Finally, which clears Actflg and re-enables the controls. The controls are disabled before
    ''' Get_AxisStr runs, and they are re-enabled even when no axis is ticked.
    ''' </summary>
    Private Sub Button_Origin_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Origin_0.Click
        If Check2Act() = False Then
            Exit Sub
        End If
        Try
            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Exit Sub
            End If

            Call ChangeMode(False)
            Call ChangeButton(False)

            'ｽﾄｯﾌﾟボタンにフォーカスを移す
            Button_Stop_0.Focus()

            Dim ecm As Integer
            'ｺﾝﾊﾟｲﾙ向けの数値に変換する

            ecm = Get_AxisStr()
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            ' Mode_Ctl picks the back end, and ReturnOrigin receives the 1-7 axis code. Any
            ' exception from it shows the error box.
            If Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                DevCtl_HIT.ReturnOrigin(ecm)
            ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                DevCtl_SHOT.ReturnOrigin(ecm)
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                DevCtl_ESP.ReturnOrigin(ecm)
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCode
                DevCtl_GCode.ReturnOrigin(ecm)
            End If

        Catch
            MessageBox.Show("Return Origin Error !", "Return Origin", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Same guard and cleanup as Button_Origin_0_Click, but it calls ResetPosition with the axis
    ''' code, and focus is not moved to Stop for this command.
    ''' </summary>
    Private Sub Button_Set0_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Set0_0.Click
        If Check2Act() = False Then
            Exit Sub
        End If
        Try
            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Exit Sub
            End If

            Call ChangeMode(False)
            Call ChangeButton(False)

            Dim ecm As Integer
            'ｺﾝﾊﾟｲﾙ向けの数値に変換する

            ecm = Get_AxisStr()
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            If Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                DevCtl_HIT.ResetPosition(ecm)
            ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                DevCtl_SHOT.ResetPosition(ecm)
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                DevCtl_ESP.ResetPosition(ecm)
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCode
                DevCtl_GCode.ResetPosition(ecm)
            End If

        Catch
            MessageBox.Show("Reset Position Error !", "Reset Position", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Same pattern as the origin handler, calling ReturnLogicalOrigin after moving focus to Stop.
    ''' </summary>
    Private Sub Button_Return0_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Return0_0.Click
        If Check2Act() = False Then
            Exit Sub
        End If
        Try
            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Exit Sub
            End If

            Call ChangeMode(False)
            Call ChangeButton(False)

            'ｽﾄｯﾌﾟボタンにフォーカスを移す
            Button_Stop_0.Focus()

            Dim ecm As Integer
            'ｺﾝﾊﾟｲﾙ向けの数値に変換する

            ecm = Get_AxisStr()
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            If Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                DevCtl_HIT.ReturnLogicalOrigin(ecm)
            ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                DevCtl_SHOT.ReturnLogicalOrigin(ecm)
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                DevCtl_ESP.ReturnLogicalOrigin(ecm)
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCode
                DevCtl_GCode.ReturnLogicalOrigin(ecm)
            End If

        Catch
            MessageBox.Show("Return LogicalOrigin Error !", "Return LogicalOrigin", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Stop does not take the Actflg guard, so it is accepted while another handler holds it, and
    ''' leaves it to that handler. A failed std_IsTestable check is reported as "Stop Error !".
    ''' </summary>
    Private Sub Button_Stop_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Stop_0.Click
        Try
            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Throw New Exception
            End If

            ' This ChangeMode(False) is paired with ChangeMode(True) in Finally, so the group
            ' boxes for Axis_Flg's axes are enabled when this handler returns.
            Call ChangeMode(False)

            Dim ecm As Integer

            ' The axes stopped are those ticked at the moment of the click.
            ecm = Get_AxisStr()
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            If (Mode_Ctl = ModeType.MODE_SHOT) Then
                'SHOTの場合はプロシージャで動作中なので、
                'ステージの動作は停止するがプロシージャは中断されない


                'SHOT専用の停止を呼び出す
                DevCtl_SHOT.StopStage(ecm)


            ElseIf (Mode_Ctl = ModeType.MODE_HIT) Then
                DevCtl_HIT.StopStage(ecm)



            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP専用の停止を呼び出す
                DevCtl_ESP.StopStage(ecm)

            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'G-Code専用の停止を呼び出す
                DevCtl_GCode.StopStage(ecm)
            End If

        Catch
            MessageBox.Show("Stop Error !", "Stop", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Call ChangeMode(True)
        End Try

        Exit Sub
    End Sub

    Private Sub Button_Left_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Left.Click
        Dim n As Integer
        Dim ecm As Integer
        Dim ctl(2) As Double


        ' Unlike the origin and speed handlers, a refused click here shows "Move Error !".
        If Check2Act() = False Then
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try

            ' A failed std_IsTestable check throws, so it is reported with the same message box as
            ' a back-end failure. The origin handlers exit quietly in the same case.
            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Throw New Exception
            End If

            Call ChangeButton(False)
            Call ChangeMode(False)

            'ｽﾄｯﾌﾟボタンにフォーカスを移す
            Button_Stop_0.Focus()

            ecm = Get_AxisStr()
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            '移動量の計算
            For n = 0 To 2
                ' All three entries are computed whether or not the axis is ticked, and the axis
                ' code decides which ones the back end uses. Left negates the box value: "100"
                ' gives -100 under ESP and GCODE, and -100 × Coeff under SHOT and HIT (with Coeff
                ' 10 that is -1000). In absolute mode the negated value is the target, so "100"
                ' sends the axis to -100, times Coeff where applied.
                If (Mode_Ctl = ModeType.MODE_ESP) OrElse (Mode_Ctl = ModeType.MODE_GCODE) Then
                    ctl(n) = CDbl(tTextBoxDist(n).Text) * -1
                Else
                    ctl(n) = CDbl(tTextBoxDist(n).Text) * -1 * Coeff
                End If
            Next n

            If (Mode_Ctl = ModeType.MODE_SHOT) Then
                'SHOT
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_SHOT.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_SHOT.Move(ecm, ctl, False)
                End If
            ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_HIT.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_HIT.Move(ecm, ctl, False)
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_ESP.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_ESP.Move(ecm, ctl, False)
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCode
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_GCode.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_GCode.Move(ecm, ctl, False)
                End If
            End If

        Catch
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
            ' As well as restoring the groups, this resets the axis check boxes from Axis_Flg, so
            ' an axis the user unticked is ticked again after every move.
            Call Set_GroupEnable()
        End Try

        Exit Sub
    End Sub

    Private Sub Button_Right_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Right.Click
        Dim n As Integer
        Dim ecm As Integer
        Dim ctl(2) As Double


        If Check2Act() = False Then
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try

            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Throw New Exception
            End If

            Call ChangeButton(False)
            Call ChangeMode(False)

            'ｽﾄｯﾌﾟボタンにフォーカスを移す
            Button_Stop_0.Focus()

            ecm = Get_AxisStr()
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            '移動量の計算
            For n = 0 To 2
                ' Right sends the box value unchanged: "100" is +100, or +100 × Coeff under SHOT
                ' and HIT. In absolute mode that value is the target.
                If (Mode_Ctl = ModeType.MODE_ESP) OrElse (Mode_Ctl = ModeType.MODE_GCODE) Then
                    ctl(n) = CDbl(tTextBoxDist(n).Text)
                Else
                    ctl(n) = CDbl(tTextBoxDist(n).Text) * Coeff
                End If
            Next n

            If (Mode_Ctl = ModeType.MODE_SHOT) Then
                'SHOT
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_SHOT.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_SHOT.Move(ecm, ctl, False)
                End If
            ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_HIT.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_HIT.Move(ecm, ctl, False)
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_ESP.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_ESP.Move(ecm, ctl, False)
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCode
                If ModeFlg = ModeTravel_Abs Then
                    '絶対値移動
                    DevCtl_GCode.MoveAbs(ecm, ctl, False)
                Else
                    '相対移動
                    DevCtl_GCode.Move(ecm, ctl, False)
                End If
            End If

        Catch
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
            Call Set_GroupEnable()
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' First saves the speeds currently displayed into CurrentSpeed, then sends the tSpeed values
    ''' in all three slots, and finally refreshes the labels from the controller. CurrentSpeed
    ''' therefore holds the speeds from before the change. The axis code selects which slots the
    ''' back end applies.
    ''' </summary>
    Private Sub Button_SpeedSet_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SpeedSet_0.Click

        Dim n As Integer
        Dim ecm As Integer

        If Check2Act() = False Then
            Exit Sub
        End If
        Try
            If std_IsTestable = False Then
                'エラーとなっている場合は起動不可
                Exit Sub
            End If

            Call ChangeMode(False)
            Call ChangeButton(False)

            ecm = Get_AxisStr()
            ' With no axis ticked (code 0), the handler leaves through Finally, and nothing is
            ' parsed or sent.
            If ecm = 0 Then
                'エラーの場合処理中止
                Exit Sub
            End If

            If (Mode_Ctl = ModeType.MODE_HIT) OrElse (Mode_Ctl = ModeType.MODE_SHOT) Then
                Dim ernum(2) As Integer
                Dim orgnum(2) As Integer
                Dim alnum(2) As Integer

                Dim es As String
                Dim f As String
                Dim ar As String

                ' "S500F5000R200" in the label at index 1 stores 500, 5000 and 200 for that axis.
                ' As in Ini, the Boolean from Get_SFR is not checked.
                For n = 0 To 2
                    Call Get_SFR(tLabelSpeed(n).Text, es, f, ar)
                    alnum(n) = CInt(ar)
                    orgnum(n) = CInt(f)
                    ernum(n) = CInt(es)

                    Call Set_CurSpeed(n, ernum(n), orgnum(n), alnum(n))
                Next n


                ' The same tSpeed values go into every slot. CInt rounds to even, but the SHOT and
                ' HIT validators already store whole numbers.
                For n = 0 To 2
                    ernum(n) = CInt(tSpeed(0))
                    orgnum(n) = CInt(tSpeed(1))
                    alnum(n) = CInt(tSpeed(2))
                Next n

                If (Mode_Ctl = ModeType.MODE_HIT) Then
                    'HIT
                    If Not DevCtl_HIT.SetSpeed(ecm, ernum, orgnum, alnum) Then
                        Throw New Exception
                    End If
                    ' DspSpeed_HIT re-reads the speeds from the controller and clears Actflg
                    ' before this handler's Finally does. A False from SetSpeed throws, so the
                    ' error box appears and the labels are not refreshed.
                    DspSpeed_HIT()
                ElseIf (Mode_Ctl = ModeType.MODE_SHOT) Then
                    'SHOT
                    If Not DevCtl_SHOT.SetSpeed(ecm, ernum, orgnum, alnum) Then
                        Throw New Exception
                    End If
                    DspSpeed_SHOT()
                End If
            Else
                Dim s(2) As Double
                Dim a(2) As Double

                If (Mode_Ctl = ModeType.MODE_ESP) Then
                    Dim speedPart As String
                    Dim accelPart As String

                    For n = 0 To 2

                        Call Get_SA(tLabelSpeed(n).Text, speedPart, accelPart)

                        ' CDbl keeps any fraction in the label parts, as in Ini, so an S part of
                        ' "5000.5" is stored as 5000.5.
                        Call Set_CurSpeedAcceralate(n, CDbl(speedPart), CDbl(accelPart))
                    Next n
                ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                    Dim ff As String
                    Dim aa As String

                    For n = 0 To 2
                        Call Get_FA(tLabelSpeed(n).Text, ff, aa)

                        ' The label parts are converted by CDbl: "F2.36A45.00" stores a feed of
                        ' 2.36 and an acceleration of 45.
                        Call Set_CurSpeedAcceralate(n, CDbl(ff), CDbl(aa))
                    Next n
                End If

                ' ESP and GCODE take two values per axis: tSpeed(0) as the speed and tSpeed(1) as
                ' the second value. tSpeed(2) is not sent.
                For n = 0 To 2
                    s(n) = tSpeed(0)
                    a(n) = tSpeed(1)
                Next n

                If (Mode_Ctl = ModeType.MODE_ESP) Then
                    'ESP
                    If Not DevCtl_ESP.SetSpeed(ecm, s, a) Then
                        Throw New Exception
                    End If
                    DspSpeed_ESP()
                ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                    'G-Code
                    If Not DevCtl_GCode.SetSpeed(ecm, s, a) Then
                        Throw New Exception
                    End If
                    ' For GCODE, DspSpeed_GCODE shows Cmd_GCODE.Speed rather than tSpeed.
                    DspSpeed_GCODE()
                End If
            End If

        Catch
            MessageBox.Show("Set Speed Error !", "Set Speed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
        End Try

    End Sub

    ''' <summary>
    ''' Check2Act runs before the Load_Flg test, so a change during loading still takes Actflg and
    ''' then releases it through Finally.
    ''' </summary>
    Private Sub CheckBox_Hold_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Hold_0.CheckedChanged
        Dim holdfree As Boolean
        Dim ecm As Integer

        If Check2Act() = False Then
            Exit Sub
        End If
        Try
            If Load_Flg = False Then
                Exit Sub
            End If

            If std_IsTestable = False Then
                Exit Sub
            End If

            Call ChangeMode(False)

            ecm = Get_AxisStr()
            If ecm = 0 Then
                Exit Sub
            End If

            Dim dt As String

            ' Checked is passed as is to FreeHold for every axis in the code, and the state is
            ' then read back and shown.
            holdfree = CheckBox_Hold_0.Checked

            If Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                DevCtl_HIT.FreeHold(ecm, holdfree)
                dt = DevCtl_HIT.GetFreeHold(ecm)
                ' ?:C answers every axis; DspFreeHold_HIT takes one axis's state in field 0.
                If ecm <= 3 Then dt = dt.Split(",")(ecm - 1)
                ' For ecm 4-7 the whole comma list is passed, and DspFreeHold_HIT picks fields by
                ' code: 4 reads fields 0 and 1, 5 reads fields 0 and 2, 6 reads fields 1 and 2,
                ' and 7 reads all three.
                Call DspFreeHold_HIT(ecm, dt)
            ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                DevCtl_SHOT.FreeHold(ecm, holdfree)
                ' DspFreeHold_SHOT receives the reply together with the same 1-7 code.
                dt = DevCtl_SHOT.GetFreeHold(ecm)
                Call DspFreeHold_SHOT(ecm, dt)
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                DevCtl_ESP.FreeHold(ecm, holdfree)
                dt = DevCtl_ESP.GetFreeHold()
                ' ecm - 1 turns the 1-7 axis code into the ModeAxis_ code that DspFreeHold_ESP
                ' expects, so 5 (axes 1 and 3) becomes ModeAxis_ZX (4). Under GCODE nothing is
                ' sent to the controller and only the label is set.
                Call DspFreeHold_ESP(ecm - 1, dt)
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'G-Code
                Call DspFreeHold_GCODE(ecm)
            End If


        Catch
            MessageBox.Show("Free/Hold Error !", "Free/Hold", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            Call ChangeMode(True)
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Axis is a 1-7 code as from Get_AxisStr, with 0 treated like 7. Trailing whitespace is
    ''' trimmed and the reply is split on commas: "0" shows Free, "1" shows Hold, and anything else
    ''' shows "----". Codes 1-3 read field 0 only, 4 reads fields 0 and 1, 5 reads fields 0 and 2,
    ''' and 6 reads fields 1 and 2. Data "1,0,0" with code 5 shows axis 1 as Hold and axis 3 as
    ''' Free. Too few fields throws, which is caught as False after the earlier labels are written.
    ''' A code outside 0-7 writes nothing and returns True.
    ''' </summary>
    Private Function DspFreeHold_SHOT(ByVal Axis As Integer, ByVal Data As String) As Boolean
        Dim ret() As String


        Try
            Data = Data.TrimEnd
            ret = Data.Split(",")

            If Axis = 0 Or Axis = 7 Then
                'X軸
                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If

                'Y軸
                If ret(1) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(1) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If

                'Z軸
                If ret(2) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(2) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            ElseIf Axis = 1 Then
                'Xのみ
                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If
            ElseIf Axis = 2 Then
                'Yのみ
                If ret(0) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If
            ElseIf Axis = 3 Then
                'Zのみ
                If ret(0) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            ElseIf Axis = 4 Then
                'XY
                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If

                If ret(1) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(1) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If
            ElseIf Axis = 5 Then
                'ZX

                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If

                If ret(2) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(2) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            ElseIf Axis = 6 Then
                'YZ
                If ret(1) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(1) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If

                If ret(2) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(2) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            End If
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Uses the same mapping and outcomes as DspFreeHold_SHOT. Dsp_FrrHold calls it with one field
    ''' at a time and a 1-3 code, while CheckBox_Hold_0_CheckedChanged passes the whole list for
    ''' codes 4-7.
    ''' </summary>
    Private Function DspFreeHold_HIT(ByVal Axis As Integer, ByVal Data As String) As Boolean
        Dim ret() As String

        Try
            Data = Data.TrimEnd
            ret = Data.Split(",")

            If Axis = 0 Or Axis = 7 Then
                'X軸
                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If

                'Y軸
                If ret(1) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(1) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If

                'Z軸
                If ret(2) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(2) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            ElseIf Axis = 1 Then
                'Xのみ
                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If
            ElseIf Axis = 2 Then
                'Yのみ
                If ret(0) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If
            ElseIf Axis = 3 Then
                'Zのみ
                If ret(0) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            ElseIf Axis = 4 Then
                'XY
                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If

                If ret(1) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(1) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If
            ElseIf Axis = 5 Then
                'ZX

                If ret(0) = "0" Then
                    tLabelFreeHold(0).Text = "Free"
                ElseIf ret(0) = "1" Then
                    tLabelFreeHold(0).Text = "Hold"
                Else
                    tLabelFreeHold(0).Text = "----"
                End If

                If ret(2) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(2) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            ElseIf Axis = 6 Then
                'YZ
                If ret(1) = "0" Then
                    tLabelFreeHold(1).Text = "Free"
                ElseIf ret(1) = "1" Then
                    tLabelFreeHold(1).Text = "Hold"
                Else
                    tLabelFreeHold(1).Text = "----"
                End If

                If ret(2) = "0" Then
                    tLabelFreeHold(2).Text = "Free"
                ElseIf ret(2) = "1" Then
                    tLabelFreeHold(2).Text = "Hold"
                Else
                    tLabelFreeHold(2).Text = "----"
                End If
            End If
        Catch
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Axis here is a ModeAxis_ code (0-6), not Get_AxisStr's 1-7. The reply's characters are
    ''' packed into an Integer with the first character in the low byte, so "AB" gives (66 &lt;&lt;
    ''' 8) + 65 = 16961. Hold is then read from bits 10, 11 and 12 (1024 &lt;&lt; n) for axes 0, 1
    ''' and 2, which lie in the second character. Labels of axes outside the code are left
    ''' unchanged.
    ''' </summary>
    Private Function DspFreeHold_ESP(ByVal Axis As Integer, ByVal Data As String) As Boolean
        Dim res As Integer
        Dim n As Integer
        Dim Dechr As Char
        Dim an(2) As Integer


        res = 0

        Try
            If Data = "" Then
                Throw New Exception
            End If

            ' Each pass shifts the earlier bytes up by 8 bits. With more than four characters,
            ' those processed first (the last ones in Data) are shifted out of the Integer, so
            ' only the first four characters count.
            For n = 0 To Data.Length - 1
                res = res << 8
                Dechr = Data(Data.Length - 1 - n)
                res = res + Asc(Dechr)
            Next n


            ' The axis check comes after packing, so an empty reply and an out-of-range code both
            ' end in False.
            If Axis < ModeAxis_X Or Axis > ModeAxis_XYZ Then
                Throw New Exception
            End If


            If Axis = ModeAxis_XYZ Then
                an(0) = 1
                an(1) = 1
                an(2) = 1
            ElseIf Axis = ModeAxis_X Then
                an(0) = 1
            ElseIf Axis = ModeAxis_Y Then
                an(1) = 1
            ElseIf Axis = ModeAxis_Z Then
                an(2) = 1
            ElseIf Axis = ModeAxis_XY Then
                an(0) = 1
                an(1) = 1
            ElseIf Axis = ModeAxis_ZX Then
                an(0) = 1
                an(2) = 1
            ElseIf Axis = ModeAxis_YZ Then
                an(1) = 1
                an(2) = 1
            End If

            For n = 0 To 2
                If an(n) = 1 Then
                    If (res And (1024 << n)) <> 0 Then
                        tLabelFreeHold(n).Text = "Hold"
                    Else
                        tLabelFreeHold(n).Text = "Free"
                    End If
                End If
            Next n


        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Axis is 1-based here: 1 writes "----" to the first axis label and 3 to the third.
    ''' </summary>
    Private Function DspFreeHold_GCODE(ByVal Axis As Integer) As Boolean
        Try
            tLabelFreeHold(Axis - 1).Text = "----"
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Each back end's reply is turned into text by its LimitValue_ function. HIT, SHOT and GCODE
    ''' answer once with a comma list read as fields 0-2. ESP is asked once per axis, only for axes
    ''' present in Axis_Flg, with a 1-based axis number. An empty reply or too few fields ends in
    ''' False, with earlier labels already written. HIT labels use an ASCII colon ("Status: "); the
    ''' others use the full-width one.
    ''' </summary>
    Private Function DspLimit() As Boolean
        Dim limtstr As String
        Dim ret() As String

        Try

            If (Mode_Ctl = ModeType.MODE_HIT) Then
                'HIT
                limtstr = DevCtl_HIT.GetLimit()
                If limtstr = "" Then
                    Throw New Exception
                End If

                ' The HIT reply is split without TrimEnd, unlike SHOT and GCODE, so any trailing
                ' characters stay on field 2 when it reaches LimitValue_HIT.
                ret = limtstr.Split(",")

                limtstr = LimitValue_HIT(ret(0))
                tLabelLimit(0).Text = "Status: " & limtstr
                limtstr = LimitValue_HIT(ret(1))
                tLabelLimit(1).Text = "Status: " & limtstr
                limtstr = LimitValue_HIT(ret(2))
                tLabelLimit(2).Text = "Status: " & limtstr
            ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                limtstr = DevCtl_SHOT.GetLimit()
                If limtstr = "" Then
                    Throw New Exception
                End If

                ret = limtstr.TrimEnd.Split(",")
                limtstr = LimitValue_SHOT(ret(0))
                tLabelLimit(0).Text = "Status：" & limtstr
                limtstr = LimitValue_SHOT(ret(1))
                tLabelLimit(1).Text = "Status：" & limtstr
                limtstr = LimitValue_SHOT(ret(2))
                tLabelLimit(2).Text = "Status：" & limtstr
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                Dim an(2) As Integer

                ' an(n) = 1 marks axis index n as present. An Axis_Flg outside 0-6 leaves all
                ' three at zero, and then no ESP query is made.
                If Axis_Flg = ModeAxis_XYZ Then
                    an(0) = 1
                    an(1) = 1
                    an(2) = 1
                ElseIf Axis_Flg = ModeAxis_X Then
                    an(0) = 1
                    an(1) = 0
                    an(2) = 0
                ElseIf Axis_Flg = ModeAxis_Y Then
                    an(0) = 0
                    an(1) = 1
                    an(2) = 0
                ElseIf Axis_Flg = ModeAxis_Z Then
                    an(0) = 0
                    an(1) = 0
                    an(2) = 1
                ElseIf Axis_Flg = ModeAxis_XY Then
                    an(0) = 1
                    an(1) = 1
                    an(2) = 0
                ElseIf Axis_Flg = ModeAxis_ZX Then
                    an(0) = 1
                    an(1) = 0
                    an(2) = 1
                ElseIf Axis_Flg = ModeAxis_YZ Then
                    an(0) = 0
                    an(1) = 1
                    an(2) = 1
                End If

                If an(0) = 1 Then
                    limtstr = DevCtl_ESP.GetLimit(1)
                    If limtstr = "" Then
                        Throw New Exception
                    End If
                    ' Each ESP query returns one value, which is trimmed before LimitValue_ESP.
                    limtstr = LimitValue_ESP(limtstr.TrimEnd)
                    tLabelLimit(0).Text = "Status：" & limtstr
                End If

                If an(1) = 1 Then
                    limtstr = DevCtl_ESP.GetLimit(2)
                    If limtstr = "" Then
                        Throw New Exception
                    End If

                    limtstr = LimitValue_ESP(limtstr.TrimEnd)
                    tLabelLimit(1).Text = "Status：" & limtstr
                End If

                If an(2) = 1 Then
                    limtstr = DevCtl_ESP.GetLimit(3)
                    If limtstr = "" Then
                        Throw New Exception
                    End If
                    limtstr = LimitValue_ESP(limtstr.TrimEnd)
                    tLabelLimit(2).Text = "Status：" & limtstr
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCODE
                limtstr = DevCtl_GCode.GetLimit()
                If limtstr = "" Then
                    Throw New Exception
                End If

                ret = limtstr.TrimEnd.Split(",")
                limtstr = LimitValue_GCODE(ret(0))
                tLabelLimit(0).Text = "Status：" & limtstr
                limtstr = LimitValue_GCODE(ret(1))
                tLabelLimit(1).Text = "Status：" & limtstr
                limtstr = LimitValue_GCODE(ret(2))
                tLabelLimit(2).Text = "Status：" & limtstr
            End If


        Catch
            Return False
        Finally
            ' Finally clears Actflg, as the other Dsp functions do.
            Actflg = False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' The count reply is stored as Axis_Flg, and everything reads Axis_Flg as a ModeAxis_ code
    ''' (0-6) rather than a number of axes. SHOT also gets the value in Cmd_SHOT.AxisCnt. A negative
    ''' reply returns False and leaves Axis_Flg as it was. If Mode_Ctl matches no back end, AnsCount
    ''' stays 0 and Axis_Flg becomes ModeAxis_X. Ini ignores the Boolean.
    ''' </summary>
    Private Function GetAxisCnt() As Boolean
        Dim AnsCount As Integer
        Try

            If Mode_Ctl = ModeType.MODE_SHOT Then
                AnsCount = DevCtl_SHOT.GetAxisCnt
                Cmd_SHOT.AxisCnt = AnsCount
            ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                AnsCount = DevCtl_HIT.GetAxisCnt
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                AnsCount = DevCtl_ESP.GetAxisCnt

            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                AnsCount = DevCtl_GCode.GetAxisCnt

            End If

            If AnsCount < 0 Then
                Throw New Exception
            End If

            Axis_Flg = AnsCount

        Catch

            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads the hold state at load time. HIT answers once: a single-axis reply goes whole to
    ''' DspFreeHold_HIT with code Axis_Flg + 1, and a multi-axis reply is split, count-checked and
    ''' passed field by field with 1-3 axis codes. SHOT is asked once per present axis with a 1-3
    ''' number. ESP's single reply goes with Axis_Flg unchanged, which is the ModeAxis_ code
    ''' DspFreeHold_ESP expects. GCODE only shows "----". Failures show the Free/Hold box and return
    ''' False.
    ''' </summary>
    Private Function Dsp_FrrHold() As Boolean
        Dim num As Integer
        Dim AnsData As String

        Try
            If std_IsTestable = False Then
                'testableでない場合処理中止
                Throw New Exception
            End If

            If Mode_Ctl = ModeType.MODE_HIT Then
                'HIT
                AnsData = DevCtl_HIT.GetFreeHold(num)
                'データがある場合のみ書き出し
                If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                    If Axis_Flg = ModeAxis_X OrElse Axis_Flg = ModeAxis_Y OrElse Axis_Flg = ModeAxis_Z Then
                        '単軸の場合結果を書く
                        Call DspFreeHold_HIT(Axis_Flg + 1, AnsData)
                    ElseIf Axis_Flg = ModeAxis_XY Then
                        'XYの場合
                        Dim ret() As String
                        ret = AnsData.Split(",")
                        ' XY, ZX and YZ need two fields and XYZ needs three. For ZX, the second
                        ' field is shown for axis 3.
                        If ret.Length < 2 Then
                            'データ不正
                            Throw New Exception
                        End If
                        Call DspFreeHold_HIT(1, ret(0))
                        Call DspFreeHold_HIT(2, ret(1))

                    ElseIf Axis_Flg = ModeAxis_ZX Then
                        'ZXの場合
                        Dim ret() As String
                        ret = AnsData.Split(",")
                        If ret.Length < 2 Then
                            'データ不正
                            Throw New Exception
                        End If
                        Call DspFreeHold_HIT(1, ret(0))
                        Call DspFreeHold_HIT(3, ret(1))
                    ElseIf Axis_Flg = ModeAxis_YZ Then
                        'YZの場合
                        Dim ret() As String
                        ret = AnsData.Split(",")
                        If ret.Length < 2 Then
                            'データ不正
                            Throw New Exception
                        End If
                        Call DspFreeHold_HIT(2, ret(0))
                        Call DspFreeHold_HIT(3, ret(1))
                    ElseIf Axis_Flg = ModeAxis_XYZ Then
                        'XYZの場合
                        Dim ret() As String
                        ret = AnsData.Split(",")
                        If ret.Length < 3 Then
                            'データ不正
                            Throw New Exception
                        End If
                        Call DspFreeHold_HIT(1, ret(0))
                        Call DspFreeHold_HIT(2, ret(1))
                        Call DspFreeHold_HIT(3, ret(2))
                    End If
                End If
            ElseIf Mode_Ctl = ModeType.MODE_SHOT Then
                'SHOT
                If Axis_Flg >= ModeAxis_X And Axis_Flg <= ModeAxis_Z Then
                    '単軸の場合
                    '状態の取得
                    AnsData = DevCtl_SHOT.GetFreeHold(Axis_Flg + 1)

                    ' Empty or Nothing replies are skipped, which leaves that axis label as it
                    ' was.
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        '状態の書き出し
                        Call DspFreeHold_SHOT(Axis_Flg + 1, AnsData)
                    End If
                ElseIf Axis_Flg = ModeAxis_XY Then
                    'XY軸の場合
                    '状態の取得
                    AnsData = DevCtl_SHOT.GetFreeHold(1)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        '状態の書き出し
                        Call DspFreeHold_SHOT(1, AnsData)
                    End If

                    AnsData = DevCtl_SHOT.GetFreeHold(2)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        Call DspFreeHold_SHOT(2, AnsData)
                    End If
                ElseIf Axis_Flg = ModeAxis_ZX Then
                    'XZ軸の場合
                    '状態の取得
                    AnsData = DevCtl_SHOT.GetFreeHold(1)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        '状態の書き出し
                        Call DspFreeHold_SHOT(1, AnsData)
                    End If

                    AnsData = DevCtl_SHOT.GetFreeHold(3)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        Call DspFreeHold_SHOT(3, AnsData)
                    End If
                ElseIf Axis_Flg = ModeAxis_YZ Then
                    'YZ軸の場合
                    '状態の取得
                    AnsData = DevCtl_SHOT.GetFreeHold(2)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        '状態の書き出し
                        Call DspFreeHold_SHOT(2, AnsData)
                    End If

                    AnsData = DevCtl_SHOT.GetFreeHold(3)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        Call DspFreeHold_SHOT(3, AnsData)
                    End If
                ElseIf Axis_Flg = ModeAxis_XYZ Then
                    'XYZ軸の場合
                    'FreeHoldモードの取得
                    AnsData = DevCtl_SHOT.GetFreeHold(1)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        '状態の書き出し
                        Call DspFreeHold_SHOT(1, AnsData)
                    End If

                    AnsData = DevCtl_SHOT.GetFreeHold(2)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        Call DspFreeHold_SHOT(2, AnsData)
                    End If

                    AnsData = DevCtl_SHOT.GetFreeHold(3)
                    If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                        Call DspFreeHold_SHOT(3, AnsData)
                    End If
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                'ESP
                AnsData = DevCtl_ESP.GetFreeHold()

                If AnsData IsNot Nothing AndAlso AnsData <> "" Then
                    Call DspFreeHold_ESP(Axis_Flg, AnsData)
                End If
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                'GCode
                Call DspFreeHold_GCODE(1)
                Call DspFreeHold_GCODE(2)
                Call DspFreeHold_GCODE(3)

            End If
        Catch
            MessageBox.Show("Free/Hold Error !", "Free/Hold", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            Actflg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' SHOT's GetSpeed returns one ready-made text per present axis, packed from index 0 in axis
    ''' order. For a single axis, l_ret(0) goes to label Axis_Flg and the loop ends. XY sends fields
    ''' 0 and 1 to labels 0 and 1. ZX sends field 0 to label 0 and field 1 to label 2. YZ sends
    ''' fields 0 and 1 to labels 1 and 2, and XYZ fills all three. Unlike HIT and ESP, a failure
    ''' here leaves the labels as they were.
    ''' </summary>
    Private Function DspSpeed_SHOT() As Boolean
        Dim ret As Boolean
        Dim axc As Integer
        Dim l_ret(2) As String

        Try
            If std_IsTestable = False Then
                '自己診断エラーの場合は終了
                Throw New Exception
            End If

            ret = DevCtl_SHOT.GetSpeed(l_ret)
            If ret = False Then
                Throw New Exception
            End If

            For axc = 0 To 2
                ' axc is compared with ModeAxis_X and ModeAxis_Y (0 and 1) as a field index, so in
                ' the two-axis cases field 2 is never read.
                If Axis_Flg = ModeAxis_X Or Axis_Flg = ModeAxis_Y Or Axis_Flg = ModeAxis_Z Then
                    'X/Y/Z軸
                    tLabelSpeed(Axis_Flg).Text = l_ret(axc)
                    Exit For
                ElseIf Axis_Flg = ModeAxis_XY Then
                    'XY軸
                    If axc = ModeAxis_X Or axc = ModeAxis_Y Then
                        tLabelSpeed(axc).Text = l_ret(axc)
                    End If
                ElseIf Axis_Flg = ModeAxis_ZX Then
                    'ZX軸
                    If axc = ModeAxis_X Then
                        tLabelSpeed(axc).Text = l_ret(axc)
                    ElseIf axc = ModeAxis_Y Then
                        tLabelSpeed(axc + 1).Text = l_ret(axc)
                    End If
                ElseIf Axis_Flg = ModeAxis_YZ Then
                    'YZ軸
                    If axc = ModeAxis_X Or axc = ModeAxis_Y Then
                        tLabelSpeed(axc + 1).Text = l_ret(axc)
                    End If
                ElseIf Axis_Flg = ModeAxis_XYZ Then
                    'X/Y/Z軸
                    tLabelSpeed(axc).Text = l_ret(axc)
                End If
            Next axc

        Catch
            Return False
        Finally
            Actflg = False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Builds one label per axis in the form Get_SFR parses: S 500, F 5000 and R 200 give
    ''' "S500F5000R200". An axis with any empty part shows an empty label, and a failure clears all
    ''' three.
    ''' </summary>
    Private Function DspSpeed_HIT() As Boolean
        Dim ret As Boolean
        Dim axc As Integer
        Dim brt As String
        Dim l_ret(2, 2) As String

        Try

            If std_IsTestable = False Then
                '自己診断エラーの場合は終了
                Throw New Exception
            End If

            ret = DevCtl_HIT.GetSpeed(l_ret)
            If ret = False Then
                Throw New Exception
            End If

            For axc = 0 To 2
                ' And evaluates all three tests, and all three parts must be non-empty for the
                ' label to be built.
                If l_ret(axc, ModeAxisSet_S) <> "" And l_ret(axc, ModeAxisSet_F) <> "" And l_ret(axc, ModeAxisSet_R) <> "" Then
                    brt = "S" + l_ret(axc, ModeAxisSet_S) + "F" + l_ret(axc, ModeAxisSet_F) + "R" + l_ret(axc, ModeAxisSet_R)
                    tLabelSpeed(axc).Text = brt
                Else
                    'データ不正の場合は消去
                    tLabelSpeed(axc).Text = ""
                End If
            Next axc

        Catch
            '不正データの場合全消去
            For axc = 0 To 2
                tLabelSpeed(axc).Text = ""
            Next axc
            Return False
        Finally
            Actflg = False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Works the same way for ESP, in the form Get_SA parses: speed 5000 and acceleration 45000
    ''' give "S5000A45000".
    ''' </summary>
    Private Function DspSpeed_ESP() As Boolean
        Dim ret As Boolean
        Dim axc As Integer
        Dim brt As String
        Dim l_ret(2, 1) As String

        Try

            If std_IsTestable = False Then
                '自己診断エラーの場合は終了
                Throw New Exception
            End If

            ret = DevCtl_ESP.GetSpeed(l_ret)
            If ret = False Then
                Throw New Exception
            End If

            For axc = 0 To 2
                If l_ret(axc, 0) <> "" And l_ret(axc, 1) <> "" Then
                    brt = "S" + l_ret(axc, 0) + "A" + l_ret(axc, 1)
                    tLabelSpeed(axc).Text = brt
                Else
                    'データ不正の場合は消去
                    tLabelSpeed(axc).Text = ""
                End If
            Next axc


        Catch
            '不正データの場合全消去
            For axc = 0 To 2
                tLabelSpeed(axc).Text = ""
            Next axc
            Return False
        Finally
            Actflg = False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Reads Cmd_GCODE.Speed rather than the controller and formats it with "F" (two decimals), in
    ''' the form Get_FA parses: 2.3622 and 45 give "F2.36A45.00". The rounding carries on, because
    ''' Button_SpeedSet_0 parses this label, so CurrentSpeed gets 2.36 rather than 2.3622.
    ''' </summary>
    Private Function DspSpeed_GCODE() As Boolean
        Dim axc As Integer
        Dim brt As String
        Dim res(2, 1) As String

        Try

            If std_IsTestable = False Then
                '自己診断エラーの場合は終了
                Throw New Exception
            End If

            For axc = 0 To 2
                res(axc, 0) = Cmd_GCODE.Speed(axc, 0).ToString("F")
                res(axc, 1) = Cmd_GCODE.Speed(axc, 1).ToString("F")
                If res(axc, 0) <> "" And res(axc, 1) <> "" Then
                    brt = "F" + res(axc, 0) + "A" + res(axc, 1)
                    tLabelSpeed(axc).Text = brt
                Else
                    'データ不正の場合は消去
                    tLabelSpeed(axc).Text = ""
                End If
            Next axc


        Catch
            '不正データの場合全消去
            For axc = 0 To 2
                tLabelSpeed(axc).Text = ""
            Next axc
            Return False
        Finally
            Actflg = False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Splits a label of the form DspSpeed_HIT builds, using the 1-based InStr positions of the
    ''' first S, F and R. For "S500F5000R200", p0 = 1, p1 = 5 and p2 = 10, so s = Mid(2, 3) = "500",
    ''' f = Mid(6, 4) = "5000" and r = Mid(11) = "200". S must come before F, and F before R;
    ''' otherwise Mid gets a negative length and throws, and the function returns False with the
    ''' outputs unchanged.
    ''' </summary>
    Private Function Get_SFR(ByVal spd As String, ByRef s As String, ByRef f As String, ByRef r As String) As Boolean
        Dim p0 As Integer
        Dim p1 As Integer
        Dim p2 As Integer


        Try

            ' Nothing or empty text, which DspSpeed_HIT leaves after bad data, returns False at
            ' once.
            If spd Is Nothing OrElse spd = "" Then
                Throw New Exception
            End If

            p0 = InStr(spd, "S")
            If p0 < 1 Then
                Throw New Exception
            End If

            p1 = InStr(spd, "F")
            If p1 < 1 Then
                Throw New Exception
            End If

            p2 = InStr(spd, "R")
            If p2 < 1 Then
                Throw New Exception
            End If

            s = Mid(spd, p0 + 1, p1 - p0 - 1)
            f = Mid(spd, p1 + 1, p2 - p1 - 1)
            r = Mid(spd, p2 + 1)

        Catch oExcept As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' For "S5000A45000", p0 = 1 and p1 = 6, so s = Mid(2, 4) = "5000" and a = Mid(7) = "45000". S
    ''' must precede A, or the function returns False with the outputs unchanged.
    ''' </summary>
    Private Function Get_SA(ByVal sa As String, ByRef s As String, ByRef a As String) As Boolean
        Dim p0 As Integer
        Dim p1 As Integer

        Try

            If sa Is Nothing OrElse sa = "" Then
                Throw New Exception
            End If

            p0 = InStr(sa, "S")
            If p0 < 1 Then
                Throw New Exception
            End If

            p1 = InStr(sa, "A")
            If p1 < 1 Then
                Throw New Exception
            End If

            s = Mid(sa, p0 + 1, p1 - p0 - 1)
            a = Mid(sa, p1 + 1)


        Catch oExcept As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' For "F2.36A45.00", p0 = 1 and p1 = 6, so f = "2.36" and a = "45.00". F must precede A, or
    ''' the function returns False with the outputs unchanged.
    ''' </summary>
    Private Function Get_FA(ByVal fa As String, ByRef f As String, ByRef a As String) As Boolean
        Dim p0 As Integer
        Dim p1 As Integer

        Try

            If fa Is Nothing OrElse fa = "" Then
                Throw New Exception
            End If

            p0 = InStr(fa, "F")
            If p0 < 1 Then
                Throw New Exception
            End If

            p1 = InStr(fa, "A")
            If p1 < 1 Then
                Throw New Exception
            End If

            f = Mid(fa, p0 + 1, p1 - p0 - 1)
            a = Mid(fa, p1 + 1)


        Catch oExcept As Exception
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Writes row Axis (0-2) of CurrentSpeed in the S, F and R columns. An Axis outside 0-2 is
    ''' quietly ignored, and any other exception is swallowed as well.
    ''' </summary>
    Private Sub Set_CurSpeed(ByVal Axis As Integer, ByVal s As Integer, ByVal f As Integer, ByVal r As Integer)
        Try
            If Axis < ModeAxis_X Or Axis > ModeAxis_Z Then
                Throw New Exception
            End If

            CurrentSpeed(Axis, ModeAxisSet_S) = s
            CurrentSpeed(Axis, ModeAxisSet_F) = f
            CurrentSpeed(Axis, ModeAxisSet_R) = r

        Catch
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' ModeAxisSet_A equals ModeAxisSet_F (1), so the second value lands in the column Set_CurSpeed
    ''' uses for F, and the R column keeps whatever it held.
    ''' </summary>
    Private Sub Set_CurSpeedAcceralate(ByVal Axis As Integer, ByVal s As Double, ByVal a As Double)
        Try
            If Axis < ModeAxis_X Or Axis > ModeAxis_Z Then
                Throw New Exception
            End If

            CurrentSpeed(Axis, ModeAxisSet_S) = s
            CurrentSpeed(Axis, ModeAxisSet_A) = a

        Catch
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Axis codes as GetAxisCnt stores them in Axis_Flg, travel modes for ModeFlg, the CurrentSpeed
    ''' columns, the ESP pulse unit code, and the direction and speed scale of the hold-to-jog buttons.
    ''' </summary>
    Const ModeAxis_X As Integer = 0, ModeAxis_Y As Integer = 1, ModeAxis_Z As Integer = 2
    ''' <summary>
    ''' Get_AxisStr's codes are these values plus one, so XY is 3 here and 4 there. ChangeMode uses
    ''' 0-2 directly as group indexes.
    ''' </summary>
    Const ModeAxis_XY As Integer = 3, ModeAxis_ZX As Integer = 4, ModeAxis_YZ As Integer = 5, ModeAxis_XYZ As Integer = 6
    Const ModeTravel_Rel As Integer = 0, ModeTravel_Abs As Integer = 1, ModeTravel_Jog As Integer = 2
    ''' <summary>
    ''' A and F share column 1, both in CurrentSpeed and in the shown array of OnLRMoveMouseDown.
    ''' </summary>
    Const ModeAxisSet_S As Integer = 0, ModeAxisSet_F As Integer = 1, ModeAxisSet_R As Integer = 2, ModeAxisSet_A As Integer = 1
    Const ModeEsp_Pulse As Integer = 0
    ''' <summary>
    ''' ModeY_R makes the jog direction True for every axis, and ModeY_L makes it False.
    ''' </summary>
    Const ModeY_L As Integer = 0, ModeY_R As Integer = 1
    ''' <summary>
    ''' Multipliers applied to the shown S and F speeds while a jog button is held; R and A are not
    ''' scaled.
    ''' </summary>
    Const ModeScale_05 As Double = 0.5, ModeScale_1 As Double = 1, ModeScale_15 As Double = 1.5, ModeScale_2 As Double = 2

    ''' <summary>
    ''' Jogs the ticked axes to the left (minus) or right (plus) at the shown speed times scale until
    ''' the button is let go (its MouseUp sets WR_Move_Stp, which the wait loop turns into a stop),
    ''' then puts the shown speed back.
    ''' </summary>
    Private Sub OnLRMoveMouseDown(ByVal yMode As Integer, ByVal scale As Double)
        Dim ecm As Integer
        Dim n As Integer
        Dim tDir(2) As Boolean
        Dim slow(2) As Integer, fast(2) As Integer, rate(2) As Integer
        Dim spd(2) As Double, acc(2) As Double
        ' The speeds shown, in CurrentSpeed's columns (a Speed Set leaves CurrentSpeed at the speeds from before it).
        Dim shown(2, 2) As String

        ' A refused click exits before Try. Exits inside Try leave ecm at 0, which skips the speed
        ' restore in Finally but still clears Actflg and re-enables the controls.
        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ecm = Get_AxisStr()
            If ecm = 0 Then Exit Sub
            Call ChangeMode(False)
            Call ChangeButton(False)

            ' Under ESP, shown(n, 1) holds the acceleration because A shares F's column, so fast
            ' is computed from it, but only spd and acc are sent. For a SHOT label "S500F5000R200"
            ' at scale 1.5, slow is 750, fast 7500 and rate 200. CInt rounds to even, so 5 × 0.5 =
            ' 2.5 gives 2.
            For n = 0 To 2
                If Mode_Ctl = ModeType.MODE_ESP Then
                    Call Get_SA(tLabelSpeed(n).Text, shown(n, ModeAxisSet_S), shown(n, ModeAxisSet_A))
                Else
                    Call Get_SFR(tLabelSpeed(n).Text, shown(n, ModeAxisSet_S), shown(n, ModeAxisSet_F), shown(n, ModeAxisSet_R))
                End If
                ' tDir has the same value for all three axes.
                tDir(n) = (yMode = ModeY_R)
                slow(n) = CInt(Val(shown(n, ModeAxisSet_S)) * scale)
                fast(n) = CInt(Val(shown(n, ModeAxisSet_F)) * scale)
                rate(n) = CInt(Val(shown(n, ModeAxisSet_R)))
                spd(n) = Val(shown(n, ModeAxisSet_S)) * scale
                acc(n) = Val(shown(n, ModeAxisSet_A))
            Next n

            ' GCODE has no branch here, so under GCODE a press only takes and releases Actflg.
            ' Each branch clears WR_Move_Stp before starting, so a flag left True by an earlier
            ' MouseUp is not seen by this jog.
            If Mode_Ctl = ModeType.MODE_SHOT Then
                DevCtl_SHOT.WR_Move_Stp = False
                If Not DevCtl_SHOT.SetSpeed(ecm, slow, fast, rate) Then Throw New Exception
                DevCtl_SHOT.JogDrive(ecm, tDir)
            ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                DevCtl_HIT.WR_Move_Stp = False
                If Not DevCtl_HIT.SetSpeed(ecm, slow, fast, rate) Then Throw New Exception
                DevCtl_HIT.JogDrive(ecm, tDir)
            ElseIf Mode_Ctl = ModeType.MODE_ESP Then
                DevCtl_ESP.WR_Move_Stp = False
                If Not DevCtl_ESP.SetSpeed(ecm, spd, acc) Then Throw New Exception
                DevCtl_ESP.JogDrive(ecm, tDir)
            End If
        Catch
            MessageBox.Show("Jog Error !", "Jog", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Puts back the unscaled S and F values from the label (and the speed for ESP); rate
            ' and acc were never scaled. The return values are ignored, and only SHOT's EndProc
            ' takes the axis code.
            If ecm <> 0 Then
                For n = 0 To 2
                    slow(n) = CInt(Val(shown(n, ModeAxisSet_S)))
                    fast(n) = CInt(Val(shown(n, ModeAxisSet_F)))
                    spd(n) = Val(shown(n, ModeAxisSet_S))
                Next n
                If Mode_Ctl = ModeType.MODE_SHOT Then
                    DevCtl_SHOT.SetSpeed(ecm, slow, fast, rate)
                    DevCtl_SHOT.EndProc(ecm)
                ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                    DevCtl_HIT.SetSpeed(ecm, slow, fast, rate)
                    DevCtl_HIT.EndProc()
                ElseIf Mode_Ctl = ModeType.MODE_ESP Then
                    DevCtl_ESP.SetSpeed(ecm, spd, acc)
                    DevCtl_ESP.EndProc()
                End If
            End If
            Actflg = False
            Call ChangeMode(True)
            Call ChangeButton(True)
        End Try
    End Sub

#Region "XL,XRボタンの押し続け中の処理"

    'XLボタン2x動作中
    Private Sub ButtonMoveL_2_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_2.MouseDown
        ' Left jog at 2x: a label speed of S500 is sent as 1000 while the button is held.
        Call OnLRMoveMouseDown(ModeY_L, ModeScale_2)
    End Sub

    'XLボタン1.5x動作中
    Private Sub ButtonMoveL_15_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_15.MouseDown
        Call OnLRMoveMouseDown(ModeY_L, ModeScale_15)
    End Sub

    'XLボタン0.5x動作中
    Private Sub ButtonMoveL_05_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_05.MouseDown
        Call OnLRMoveMouseDown(ModeY_L, ModeScale_05)
    End Sub

    'XLボタン1x動作中
    Private Sub ButtonMoveL_1_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_1.MouseDown
        ' Left jog at 1x sends the label speeds unchanged.
        Call OnLRMoveMouseDown(ModeY_L, ModeScale_1)
    End Sub

    'XRボタン1x動作中
    Private Sub ButtonMoveR_1_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_1.MouseDown
        Call OnLRMoveMouseDown(ModeY_R, ModeScale_1)
    End Sub

    'XRボタン0.5x動作中
    Private Sub ButtonMoveR_05_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_05.MouseDown
        ' Right jog at 0.5x: S500 is sent as 250, and F5000 as 2500.
        Call OnLRMoveMouseDown(ModeY_R, ModeScale_05)
    End Sub

    'XRボタン1.5x動作中
    Private Sub ButtonMoveR_15_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_15.MouseDown
        Call OnLRMoveMouseDown(ModeY_R, ModeScale_15)
    End Sub

    'XRボタン2x動作中
    Private Sub ButtonMoveR_2_MouseDown(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_2.MouseDown
        Call OnLRMoveMouseDown(ModeY_R, ModeScale_2)
    End Sub

    '各ボタンの押しがいの終了時の処理です。
    Private Sub Set_WR_Move_StpFlag()
        ' Every jog button's MouseUp runs this. It sets the flag on the current back end,
        ' DevCtl_GCode included, although OnLRMoveMouseDown starts no GCODE jog.
        If (Mode_Ctl = ModeType.MODE_HIT) Then
            DevCtl_HIT.WR_Move_Stp = True
        ElseIf (Mode_Ctl = ModeType.MODE_SHOT) Then
            DevCtl_SHOT.WR_Move_Stp = True

        ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
            DevCtl_ESP.WR_Move_Stp = True

        ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
            DevCtl_GCode.WR_Move_Stp = True

        End If
    End Sub

#Region "各ボタンの押しがいの終了時の処理です。"

    ''' <summary>
    ''' Every MouseUp does the same thing, whichever jog button was pressed.
    ''' </summary>
    Private Sub ButtonMoveL_2_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_2.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveL_15_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_15.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveL_1_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_1.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveL_05_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveL_05.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveR_2_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_2.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveR_15_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_15.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveR_1_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_1.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub

    Private Sub ButtonMoveR_05_MouseUp(sender As Object, e As MouseEventArgs) Handles ButtonMoveR_05.MouseUp
        Call Set_WR_Move_StpFlag()
    End Sub
#End Region

#End Region

End Class
