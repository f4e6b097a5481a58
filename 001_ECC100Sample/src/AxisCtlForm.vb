' Drives a three-axis positioner window in which each axis has its own group of speed, amplitude,
' move-amount, step and jog controls. Every handler first maps its sender to an axis index, stores
' it in AxesNo, and then calls the matching IAxes object in AxesCtl. Load wires the control arrays
' to shared handlers, enables output on each axis, reads back frequency and amplitude, and starts
' Timer1, which polls ECCObj for positions. Text boxes commit values into the per-axis arrays only
' through their Validating handlers, and the action buttons later read those arrays. Motion
' handlers claim the shared busy flag through Check2Act and pause Timer1; the blocking moves also
' disable the form's buttons and text boxes until the call returns.
Option Strict Off
Option Explicit On

''' <summary>
''' The form marks itself open by setting the module flag AxisCtl_Flg in Load, and clears it both in
''' the End button handler and in FormClosing, so other code can tell whether the window is showing.
''' </summary>
Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form
    '移動ステップ数
    Dim StepVal(AXIS_MAX) As Integer
    ''' <summary>
    ''' Step direction per axis is True when the minus radio was clicked and False for plus. It
    ''' starts False, so Load checks the plus radio for every axis.
    ''' </summary>
    Dim StepDir(AXIS_MAX) As Boolean

    ''' <summary>
    ''' Relative move amount per axis, used by the left and right buttons. Load seeds it to 1000,
    ''' and it accepts any numeric text, including negative or fractional values.
    ''' </summary>
    Dim MoveDataT(AXIS_MAX) As Double
    ''' <summary>
    ''' Index of the axis the last handler acted on. Every handler overwrites it from its sender
    ''' before use, and Disp_Cpos reads whatever value was left.
    ''' </summary>
    Dim AxesNo As Short

    '速度設定
    Dim AxisHz(AXIS_MAX) As Integer
    '電圧設定
    Dim AxisVolt(AXIS_MAX) As Integer

    '動作弾
    Dim Actflg As Boolean
    Dim inperr As Boolean


    ''' <summary>
    ''' One IAxes object per axis, created in Load and bound to its axis through AxisNumber. Its
    ''' indices line up with the control arrays below.
    ''' </summary>
    Dim AxesCtl(AXIS_MAX) As IAxes

    ''' <summary>
    ''' These control arrays let one handler serve all axes: slot i holds the designer control whose
    ''' name ends in _i, filled in Load. Label_Position is Public so code outside the form can reach
    ''' the position labels.
    ''' </summary>
    Private Label_SpeedUnit() As System.Windows.Forms.Label
    Public Label_Position() As System.Windows.Forms.Label
    Private Label_PosiUnit() As System.Windows.Forms.Label
    Private Label_MoveUnit() As System.Windows.Forms.Label
    Private Label_VoltUnit() As System.Windows.Forms.Label

    Private Button_Speed() As System.Windows.Forms.Button
    Private Button_Stop() As System.Windows.Forms.Button
    Private Button_Origin() As System.Windows.Forms.Button
    Private Button_Return0() As System.Windows.Forms.Button
    Private Button_Set0() As System.Windows.Forms.Button
    Private Button_Left() As System.Windows.Forms.Button
    Private Button_Right() As System.Windows.Forms.Button
    Private Button_LeftFF() As System.Windows.Forms.Button
    Private Button_LeftF() As System.Windows.Forms.Button
    Private Button_RightF() As System.Windows.Forms.Button
    Private Button_RightFF() As System.Windows.Forms.Button
    Private Button_Step() As System.Windows.Forms.Button
    Private Button_Volt() As System.Windows.Forms.Button

    Private TextBox_Speed() As System.Windows.Forms.TextBox
    Private TextBox_Move() As System.Windows.Forms.TextBox
    Private TextBox_Step() As System.Windows.Forms.TextBox
    Private TextBox_Volt() As System.Windows.Forms.TextBox

    Private Radio_StepDirM() As System.Windows.Forms.RadioButton
    Private Radio_StepDirP() As System.Windows.Forms.RadioButton

    '終了
    Private Sub EndCmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndCmd.Click
        '表示フラグリセット
        AxisCtl_Flg = False

        ' The flag is cleared before Dispose, so it is already False when the window goes away,
        ' whether or not FormClosing also runs.
        Me.Dispose()
    End Sub

    'フォームロード
    Private Sub AxisCtlForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        '軸操作部のコントロール配列作成
        '速度単位配列
        ReDim Me.Label_SpeedUnit(AXIS_MAX)
        '位置単位配列
        ReDim Me.Label_Position(AXIS_MAX)
        '単位配列
        ReDim Me.Label_PosiUnit(AXIS_MAX)
        '移動単位配列
        ReDim Me.Label_MoveUnit(AXIS_MAX)
        '印加電圧単位配列
        ReDim Me.Label_VoltUnit(AXIS_MAX)
        '速度ボタン
        ReDim Me.Button_Speed(AXIS_MAX)
        '停止ボタン
        ReDim Me.Button_Stop(AXIS_MAX)
        '原点ボタン
        ReDim Me.Button_Origin(AXIS_MAX)
        '0位置移動ボタン
        ReDim Me.Button_Return0(AXIS_MAX)
        '0設定ボタン
        ReDim Me.Button_Set0(AXIS_MAX)
        '指定した量移動左
        ReDim Me.Button_Left(AXIS_MAX)
        '指定した量移動右
        ReDim Me.Button_Right(AXIS_MAX)
        '左ボタン（速）
        ReDim Me.Button_LeftFF(AXIS_MAX)
        '左ボタン（遅）
        ReDim Me.Button_LeftF(AXIS_MAX)
        '右ボタン（遅）
        ReDim Me.Button_RightF(AXIS_MAX)
        '右ボタン（速）
        ReDim Me.Button_RightFF(AXIS_MAX)
        ReDim Me.Button_Step(AXIS_MAX)
        ReDim Me.Button_Volt(AXIS_MAX)

        ReDim Me.TextBox_Speed(AXIS_MAX)
        ReDim Me.TextBox_Move(AXIS_MAX)
        ReDim Me.TextBox_Step(AXIS_MAX)
        ReDim Me.TextBox_Volt(AXIS_MAX)

        ReDim Me.Radio_StepDirM(AXIS_MAX)
        ReDim Me.Radio_StepDirP(AXIS_MAX)

        ' Slots 0 to 2 are bound to the designer controls by suffix. ReDim gave each array
        ' AXIS_MAX + 1 slots, so the Length-based loops below assume AXIS_MAX is 2; otherwise
        ' AddHandler would reach an empty slot.
        Label_SpeedUnit(0) = Label_SpeedUnit_0
        Label_SpeedUnit(1) = Label_SpeedUnit_1
        Label_SpeedUnit(2) = Label_SpeedUnit_2
        Label_Position(0) = Label_Position_0
        Label_Position(1) = Label_Position_1
        Label_Position(2) = Label_Position_2
        Label_PosiUnit(0) = Label_PosiUnit_0
        Label_PosiUnit(1) = Label_PosiUnit_1
        Label_PosiUnit(2) = Label_PosiUnit_2
        Label_MoveUnit(0) = Label_MoveUnit_0
        Label_MoveUnit(1) = Label_MoveUnit_1
        Label_MoveUnit(2) = Label_MoveUnit_2
        Label_VoltUnit(0) = Label_VoltUnit_0
        Label_VoltUnit(1) = Label_VoltUnit_1
        Label_VoltUnit(2) = Label_VoltUnit_2

        Button_Speed(0) = Button_Speed_0
        Button_Speed(1) = Button_Speed_1
        Button_Speed(2) = Button_Speed_2
        Button_Stop(0) = Button_Stop_0
        Button_Stop(1) = Button_Stop_1
        Button_Stop(2) = Button_Stop_2
        Button_Origin(0) = Button_Origin_0
        Button_Origin(1) = Button_Origin_1
        Button_Origin(2) = Button_Origin_2
        Button_Return0(0) = Button_Return0_0
        Button_Return0(1) = Button_Return0_1
        Button_Return0(2) = Button_Return0_2
        Button_Set0(0) = Button_Set0_0
        Button_Set0(1) = Button_Set0_1
        Button_Set0(2) = Button_Set0_2
        Button_Left(0) = Button_Left_0
        Button_Left(1) = Button_Left_1
        Button_Left(2) = Button_Left_2
        Button_Right(0) = Button_Right_0
        Button_Right(1) = Button_Right_1
        Button_Right(2) = Button_Right_2

        Button_LeftFF(0) = Button_LeftFF_0
        Button_LeftFF(1) = Button_LeftFF_1
        Button_LeftFF(2) = Button_LeftFF_2
        Button_LeftF(0) = Button_LeftF_0
        Button_LeftF(1) = Button_LeftF_1
        Button_LeftF(2) = Button_LeftF_2
        Button_RightF(0) = Button_RightF_0
        Button_RightF(1) = Button_RightF_1
        Button_RightF(2) = Button_RightF_2
        Button_RightFF(0) = Button_RightFF_0
        Button_RightFF(1) = Button_RightFF_1
        Button_RightFF(2) = Button_RightFF_2
        Button_Step(0) = Button_Step_0
        Button_Step(1) = Button_Step_1
        Button_Step(2) = Button_Step_2

        Button_Volt(0) = Button_Volt_0
        Button_Volt(1) = Button_Volt_1
        Button_Volt(2) = Button_Volt_2

        TextBox_Speed(0) = Text_Speed_0
        TextBox_Speed(1) = Text_Speed_1
        TextBox_Speed(2) = Text_Speed_2

        TextBox_Move(0) = TextBox_Move_0
        TextBox_Move(1) = TextBox_Move_1
        TextBox_Move(2) = TextBox_Move_2
        TextBox_Step(0) = TextBox_Step_0
        TextBox_Step(1) = TextBox_Step_1
        TextBox_Step(2) = TextBox_Step_2
        TextBox_Volt(0) = Text_Volt_0
        TextBox_Volt(1) = Text_Volt_1
        TextBox_Volt(2) = Text_Volt_2

        Radio_StepDirM(0) = Radio_StepDirM_0
        Radio_StepDirM(1) = Radio_StepDirM_1
        Radio_StepDirM(2) = Radio_StepDirM_2

        Radio_StepDirP(0) = Radio_StepDirP_0
        Radio_StepDirP(1) = Radio_StepDirP_1
        Radio_StepDirP(2) = Radio_StepDirP_2

        Dim i As Short

        '各ボタンイベント設定

        For i = 0 To Button_Speed.Length - 1
            ' All speed buttons share one handler, which finds its axis by comparing sender
            ' against each array slot. The same pattern is used for every array below.
            AddHandler Button_Speed(i).Click, AddressOf Button_Speed_Click
        Next i

        For i = 0 To Button_Stop.Length - 1
            AddHandler Button_Stop(i).Click, AddressOf Button_Stop_Click
        Next i

        For i = 0 To Button_Origin.Length - 1
            AddHandler Button_Origin(i).Click, AddressOf Button_Origin_Click
        Next i

        For i = 0 To Button_Return0.Length - 1
            AddHandler Button_Return0(i).Click, AddressOf Button_Return0_Click
        Next i

        For i = 0 To Button_Set0.Length - 1
            AddHandler Button_Set0(i).Click, AddressOf Button_Set0_Click
        Next i

        For i = 0 To Button_Left.Length - 1
            AddHandler Button_Left(i).Click, AddressOf Button_Left_Click
        Next i

        For i = 0 To Button_Right.Length - 1
            AddHandler Button_Right(i).Click, AddressOf Button_Right_Click
        Next i

        For i = 0 To Button_LeftFF.Length - 1
            ' Jog buttons use MouseDown to start motion and MouseUp to raise the stop flag,
            ' instead of Click, so motion follows the press and release of the mouse button.
            AddHandler Button_LeftFF(i).MouseDown, AddressOf Button_LeftFF_MouseDown
        Next i
        For i = 0 To Button_LeftFF.Length - 1
            AddHandler Button_LeftFF(i).MouseUp, AddressOf Button_LeftFF_MouseUp
        Next i

        For i = 0 To Button_LeftF.Length - 1
            AddHandler Button_LeftF(i).MouseDown, AddressOf Button_LeftF_MouseDown
        Next i
        For i = 0 To Button_LeftF.Length - 1
            AddHandler Button_LeftF(i).MouseUp, AddressOf Button_LeftF_MouseUp
        Next i

        For i = 0 To Button_RightFF.Length - 1
            AddHandler Button_RightFF(i).MouseDown, AddressOf Button_RightFF_MouseDown
        Next i
        For i = 0 To Button_RightFF.Length - 1
            AddHandler Button_RightFF(i).MouseUp, AddressOf Button_RightFF_MouseUp
        Next i

        For i = 0 To Button_RightF.Length - 1
            AddHandler Button_RightF(i).MouseDown, AddressOf Button_RightF_MouseDown
        Next i
        For i = 0 To Button_RightF.Length - 1
            AddHandler Button_RightF(i).MouseUp, AddressOf Button_RightF_MouseUp
        Next i

        For i = 0 To Button_Step.Length - 1
            AddHandler Button_Step(i).Click, AddressOf Button_Step_Click
        Next i

        For i = 0 To Button_Volt.Length - 1
            AddHandler Button_Volt(i).Click, AddressOf Button_Volt_Click
        Next i

        For i = 0 To TextBox_Speed.Length - 1
            ' Text box values reach the per-axis arrays only through Validating, which runs when
            ' focus leaves the box. Cancelling it keeps focus in the box until the text is
            ' accepted.
            AddHandler TextBox_Speed(i).Validating, AddressOf TextBox_Speed_Validating
        Next i
        For i = 0 To TextBox_Move.Length - 1
            AddHandler TextBox_Move(i).Validating, AddressOf TextBox_Move_Validating
        Next i
        For i = 0 To TextBox_Step.Length - 1
            AddHandler TextBox_Step(i).Validating, AddressOf TextBox_Step_Validating
        Next i
        For i = 0 To TextBox_Volt.Length - 1
            AddHandler TextBox_Volt(i).Validating, AddressOf TextBox_Volt_Validating
        Next i

        For i = 0 To Radio_StepDirM.Length - 1
            ' The direction radios write StepDir on Click rather than on CheckedChanged.
            AddHandler Radio_StepDirM(i).Click, AddressOf Radio_StepDirM_Click
        Next i
        For i = 0 To Radio_StepDirP.Length - 1
            AddHandler Radio_StepDirP(i).Click, AddressOf Radio_StepDirP_Click
        Next i

        'チップヘルプ設定

        SetToolTip()

        ' Language True keeps the Japanese captions from the designer; only the English branch
        ' overrides captions here, while the tool tip language was already chosen in SetToolTip.
        If Not mdlCommon.Language Then '英語設定
            GroupBox_Axis_0.Text = "Axis 1"
            GroupBox_Axis_1.Text = "Axis 2"
            GroupBox_Axis_2.Text = "Axis 3"
            GroupBox_Speed_0.Text = "Speed"
            GroupBox_Speed_1.Text = "Speed"
            GroupBox_Speed_2.Text = "Speed"
            Button_Speed_0.Text = "Set"
            Button_Speed_1.Text = "Set"
            Button_Speed_2.Text = "Set"
            GroupBox_Position_0.Text = "Current position"
            GroupBox_Position_1.Text = "Current position"
            GroupBox_Position_2.Text = "Current position"
            GroupBox_Move1_0.Text = "Move the specified amount"
            GroupBox_Move1_1.Text = "Move the specified amount"
            GroupBox_Move1_2.Text = "Move the specified amount"
            GroupBox_Move2_0.Text = "Manual movement"
            GroupBox_Move2_1.Text = "Manual movement"
            GroupBox_Move2_2.Text = "Manual movement"
            GroupBox_Step_0.Text = "Step number"
            GroupBox_Step_1.Text = "Step number"
            GroupBox_Step_2.Text = "Step number"
            GroupBox_Volt_0.Text = "Amplitude"
            GroupBox_Volt_1.Text = "Amplitude"
            GroupBox_Volt_2.Text = "Amplitude"

        End If

        '軸コントールモジュール作成
        For i = 0 To AXIS_MAX
            ' Each axis object must exist before the AxisNumber, ControlOutput, GetFrequency and
            ' GetAmplitude calls below.
            AxesCtl(i) = New IAxes
        Next

        '軸制御モジュール表示フラグセット
        AxisCtl_Flg = True

        ' All groups are shown first, then any axis whose detected stage type is ptNONE has its
        ' group and labels disabled. The IAxes object for that axis is still created and still
        ' gets ControlOutput below.
        GroupBox_Axis_0.Visible = True
        GroupBox_Axis_1.Visible = True
        GroupBox_Axis_2.Visible = True

        'ステージ自動認識が「軸使用しない」の場合
        If StageType(0) = ptNONE Then
            GroupBox_Axis_0.Enabled = False
            Label_SpeedUnit_0.Enabled = False
            Label_PosiUnit_0.Enabled = False
            Label_MoveUnit_0.Enabled = False
            Label_Position_0.Enabled = False
        End If

        If StageType(1) = ptNONE Then
            GroupBox_Axis_1.Enabled = False
            Label_SpeedUnit_1.Enabled = False
            Label_PosiUnit_1.Enabled = False
            Label_MoveUnit_1.Enabled = False
            Label_Position_1.Enabled = False
        End If

        If StageType(2) = ptNONE Then
            GroupBox_Axis_2.Enabled = False
            Label_SpeedUnit_2.Enabled = False
            Label_PosiUnit_2.Enabled = False
            Label_MoveUnit_2.Enabled = False
            Label_Position_2.Enabled = False
        End If

        ' Timer2 only counts ticks into Timer2Count. It starts off here, and Stop switches it off
        ' again.
        Timer2.Enabled = False

        '軸制御
        For i = 0 To AXIS_MAX
            ' The loop index doubles as the IAxisNumber value, so UI axis 0 maps to enum value 0.
            AxesCtl(i).AxisNumber = CType(i, IAxes.IAxisNumber)
        Next

        For i = 0 To AXIS_MAX
            ' ControlOutput(1) is tried axis by axis. On the first failure all three groups are
            ' disabled and Load returns early, so speed, amplitude, move and step fields stay
            ' unfilled and Timer1 is never started.
            If Not AxesCtl(i).ControlOutput(1) Then
                If mdlCommon.Language Then
                    MsgBox("軸制御有効化エラー", MsgBoxStyle.Critical, "エラー")
                Else
                    MsgBox("Axis enabled error.", MsgBoxStyle.Critical, "Error")
                End If
                GroupBox_Axis_0.Enabled = False
                GroupBox_Axis_1.Enabled = False
                GroupBox_Axis_2.Enabled = False
                Exit Sub
            End If
        Next

        '現在の速度獲得

        Set_IniSpeed()
        For i = 0 To AXIS_MAX
            ' Speeds read from the device are shown as integers; Set_IniSpeed leaves 0 for each
            ' axis when the link is not testable.
            TextBox_Speed(i).Text = CStr(AxisHz(i))
        Next i

        '現在の印加電圧獲得

        Set_IniVolt()
        For i = 0 To AXIS_MAX
            TextBox_Volt(i).Text = CStr(AxisVolt(i))
        Next i


        '移動量初期設定
        For i = 0 To AXIS_MAX
            ' Move amounts start at 1000 and step counts at 10 for every axis; the buttons use
            ' these values until the user validates a new entry.
            MoveDataT(i) = 1000
        Next
        For i = 0 To AXIS_MAX
            TextBox_Move(i).Text = CStr(MoveDataT(i))
        Next

        'ステップ数初期設定

        For i = 0 To AXIS_MAX
            StepVal(i) = 10
        Next
        For i = 0 To AXIS_MAX
            TextBox_Step(i).Text = CStr(StepVal(i))
        Next

        'XYZ単位初期設定
        For i = 0 To AXIS_MAX
            ' The position and move-amount unit labels both take the same per-axis string from
            ' mdlCommon.UnitStr.
            Label_PosiUnit(i).Text = mdlCommon.UnitStr(i)
            Label_MoveUnit(i).Text = mdlCommon.UnitStr(i)
        Next

        'ステップ方向初期設定
        For i = 0 To AXIS_MAX
            If StepDir(i) Then
                Radio_StepDirM(i).Checked = True
            Else
                Radio_StepDirP(i).Checked = True
            End If
        Next

        '操作軸選択
        AxesNo = 0

        'ECC100モジュールDisp_Msgオフ
        ECCObj.ECC_DispMsg = False

        ' ECC_DispMsg is switched off before polling starts. Timer1 then refreshes every axis's
        ' position label on each tick.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears the same flag as EndCmd_Click, so it is reset however the window is closed.
    ''' </summary>
    Private Sub AxisCtlForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '表示フラグリセット
        AxisCtl_Flg = False
    End Sub

    'XY現在位置表示
    Public Sub Disp_Cpos()

        '位置表示
        Label_Position(AxesNo).Text = AxesCtl(AxesNo).CurrentPosition

    End Sub

    '動作中チェック
    Private Function Check2Act() As Boolean

        ' Busy guard shared by all three axes. It returns False while any operation holds Actflg
        ' or while the link is not testable (its callers then do nothing), and otherwise claims the
        ' flag. Every caller that gets True must clear Actflg on each exit path. If one does not,
        ' every later guarded button silently does nothing until Stop is pressed.
        If Actflg Or Not std_IsTestable Then
            Check2Act = False
            Exit Function
        End If

        ' Actflg is a single form-level field, so once claimed it blocks the guarded handlers of
        ' all three axes, not just the current one.
        Actflg = True
        Check2Act = True

    End Function

    '現在の印加電圧獲得
    Private Sub Set_IniVolt()
        Dim i As Short

        ' Values are zeroed first, so each amplitude box shows 0 rather than a leftover value when
        ' the link is not testable.
        For i = 0 To AXIS_MAX
            AxisVolt(i) = 0
        Next i

        If std_IsTestable Then

            For i = 0 To AXIS_MAX
                ' GetAmplitude is handed the array element to fill and returns False on failure.
                ' Each failing axis raises its own message box and the loop carries on, so three
                ' failures show three boxes.
                If Not AxesCtl(i).GetAmplitude(AxisVolt(i)) Then
                    If Language Then
                        MsgBox("電圧取得エラー", MsgBoxStyle.Critical, "エラー")
                    Else
                        MsgBox("Get voltage error.", MsgBoxStyle.Critical, "Error")
                    End If
                End If
            Next i

        End If


    End Sub

    '現在の速度獲得
    Private Sub Set_IniSpeed()
        Dim i As Short

        ' Same zero-then-read pattern as Set_IniVolt, with frequency read into AxisHz.
        For i = 0 To AXIS_MAX
            AxisHz(i) = 0
        Next i

        If std_IsTestable Then

            For i = 0 To AXIS_MAX
                ' An error on one axis does not stop the reading of the others.
                If Not AxesCtl(i).GetFrequency(AxisHz(i)) Then
                    If Language Then
                        MsgBox("速度取得エラー", MsgBoxStyle.Critical, "エラー")
                    Else
                        MsgBox("Get speed error.", MsgBoxStyle.Critical, "Error")
                    End If
                End If
            Next i

        End If

    End Sub

    '速度設定
    Private Sub Button_Speed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        ' Sender lookup: the index of the matching array slot becomes AxesNo. Every handler in
        ' this form starts this way.
        For i = 0 To Button_Speed.Length - 1
            If Button_Speed(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' Not guarded by Check2Act or std_IsTestable. The stored AxisHz value, already
        ' range-checked by TextBox_Speed_Validating, is sent with Timer1 paused around the call.
        Timer1.Enabled = False
        If Not AxesCtl(AxesNo).SetFrequency(AxisHz(AxesNo)) Then
            If mdlCommon.Language Then
                MsgBox("速度設定エラー", MsgBoxStyle.Critical, "エラー")
            Else
                MsgBox("Set speed error.", MsgBoxStyle.Critical, "Error")
            End If
        End If

        Timer1.Enabled = True

    End Sub

    '停止ボタン
    Private Sub Button_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Stop.Length - 1
            If Button_Stop(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' Stop does not go through Check2Act, so it still works while another operation holds
        ' Actflg. It clears that flag unconditionally and also switches Timer2 off.
        If std_IsTestable Then
            Timer1.Enabled = False
            AxesCtl(AxesNo).StopStage()
            Timer2.Enabled = False
            Actflg = False
            Timer1.Enabled = True
        End If

    End Sub

    '原点ボタン
    Private Sub Button_Origin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Origin.Length - 1
            If Button_Origin(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                ' Blocking operations disable every button and text box on the form, then
                ' re-enable and focus only this axis's Stop button, so Stop is the one control
                ' left usable.
                DisableControl(Me)
                Button_Stop(AxesNo).Enabled = True
                Button_Stop(AxesNo).Focus()
                Timer1.Enabled = False

                ' WR_Move_Stp is a shared flag that the jog MouseUp handlers set. It is reset here
                ' so this move starts with the flag cleared.
                WR_Move_Stp = False
                AxesCtl(AxesNo).ReturnOrigin()

                ' EnableControl turns on every button and text box, including any that were off
                ' before. Controls inside a disabled axis group still stay unusable, because the
                ' group itself remains disabled.
                EnableControl(Me)
                Actflg = False
                Timer1.Enabled = True
            End If

        End If
    End Sub

    '移動ボタン
    Private Sub Button_Return0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Return0.Length - 1
            If Button_Return0(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                DisableControl(Me)
                Button_Stop(AxesNo).Enabled = True
                Button_Stop(AxesNo).Focus()

                Timer1.Enabled = False

                WR_Move_Stp = False
                ' Move(0) targets position 0, the zero set by Set0. The left and right buttons
                ' instead compute their target from the current position.
                AxesCtl(AxesNo).Move(0)

                EnableControl(Me)
                Actflg = False
                Timer1.Enabled = True
            End If

        End If
    End Sub


    '０設定ボタン
    Private Sub Button_Set0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Set0.Length - 1
            If Button_Set0(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                Call DisableControl(Me)

                Button_Stop(AxesNo).Enabled = True
                Button_Stop(AxesNo).Focus()

                Timer1.Enabled = False

                ' After ResetPosition the label is set to "0" at once, since Timer1 stays paused
                ' until this handler ends.
                AxesCtl(AxesNo).ResetPosition()
                Label_Position(AxesNo).Text = "0"

                Call EnableControl(Me)
                Actflg = False
                Timer1.Enabled = True
            End If

        End If

    End Sub


    '左ボタン
    Private Sub Button_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim j, MovePoint As Integer
        For j = 0 To Button_Left.Length - 1
            If Button_Left(j).Equals(sender) Then
                AxesNo = CType(j, Short)
                Exit For
            End If
        Next

        ' The target is computed before Check2Act, so GetPosition is read even when the press is
        ' then refused. Example: position 5000 and move amount 1000 give target 4000. A fractional
        ' result is rounded to the nearest integer, with halves going to the even number.
        MovePoint = CType(AxesCtl(AxesNo).GetPosition - MoveDataT(AxesNo), Integer)

        If Check2Act() Then

            If std_IsTestable Then

                Call DisableControl(Me)
                Button_Stop(AxesNo).Enabled = True
                Button_Stop(AxesNo).Focus()

                Timer1.Enabled = False

                WR_Move_Stp = False
                AxesCtl(AxesNo).Move(MovePoint)

                Call EnableControl(Me)
                Actflg = False
                Timer1.Enabled = True
            End If
        End If

    End Sub


    '右ボタン
    Private Sub Button_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim j, MovePoint As Integer
        For j = 0 To Button_Right.Length - 1
            If Button_Right(j).Equals(sender) Then
                AxesNo = CType(j, Short)
                Exit For
            End If
        Next

        ' Mirror of the left button: position 5000 plus 1000 gives target 6000. A negative move
        ' amount turns this into a move in the minus direction.
        MovePoint = CType(AxesCtl(AxesNo).GetPosition + MoveDataT(AxesNo), Integer)

        If Check2Act() Then

            If std_IsTestable Then

                Call DisableControl(Me)
                Button_Stop(AxesNo).Enabled = True
                Button_Stop(AxesNo).Focus()

                Timer1.Enabled = False

                WR_Move_Stp = False
                AxesCtl(AxesNo).Move(MovePoint)

                Call EnableControl(Me)
                Actflg = False
                Timer1.Enabled = True
            End If
        End If
    End Sub


    'マニュアル移動左速
    Private Sub Button_LeftFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '左速度ボタン
        Dim i As Integer

        For i = 0 To Button_LeftFF.Length - 1
            If Button_LeftFF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' Jog handlers do not disable the form, so the MouseUp handler on the same button can
        ' still run. Actflg is released as soon as MoveBkwd returns, not on MouseUp.
        If Check2Act() Then

            If std_IsTestable Then

                Timer1.Enabled = False

                ' The stop flag is cleared just before the backward move starts; the MouseUp
                ' handler sets it again.
                WR_Move_Stp = False
                AxesCtl(AxesNo).MoveBkwd()

                Actflg = False
                Timer1.Enabled = True
            End If
        End If

    End Sub
    'マニュアル移動左速
    Private Sub Button_LeftFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '左速度ボタン
        Dim i As Integer

        For i = 0 To Button_LeftFF.Length - 1
            If Button_LeftFF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' MouseUp does not touch Actflg. It only raises WR_Move_Stp when the link is testable; its
        ' axis lookup updates AxesNo without using it further.
        If std_IsTestable Then WR_Move_Stp = True

    End Sub

    'マニュアル移動左低速
    Private Sub Button_LeftF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '左低速ボタン
        Dim i, WorkSpeed As Integer

        For i = 0 To Button_LeftF.Length - 1
            If Button_LeftF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                Timer1.Enabled = False

                ' Slow jog runs at half the stored speed, rounded with halves going to even: 1000
                ' gives 500, 5 gives 2, and 1 gives 0. The results of both SetFrequency calls are
                ' not checked.
                WorkSpeed = CType(AxisHz(AxesNo) / 2, Integer)
                AxesCtl(AxesNo).SetFrequency(WorkSpeed)

                WR_Move_Stp = False
                AxesCtl(AxesNo).MoveBkwd()

                ' The stored speed is restored only after MoveBkwd returns, so the half speed
                ' stays set on the axis for the whole jog.
                AxesCtl(AxesNo).SetFrequency(AxisHz(AxesNo))

                Actflg = False
                Timer1.Enabled = True

            End If
        End If

    End Sub

    'マニュアル移動左低速
    Private Sub Button_LeftF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '左低速ボタン
        Dim i As Integer
        For i = 0 To Button_LeftF.Length - 1
            If Button_LeftF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' Raises the shared stop flag when the slow left button is released, the same way as the
        ' fast left button.
        If std_IsTestable Then WR_Move_Stp = True

    End Sub

    'マニュアル移動右速
    Private Sub Button_RightFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '右速度ボタン

        Dim i As Integer
        For i = 0 To Button_RightFF.Length - 1
            If Button_RightFF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                Timer1.Enabled = False
                WR_Move_Stp = False
                ' Same sequence as the fast left jog, but in the forward direction through
                ' MoveFwd.
                AxesCtl(AxesNo).MoveFwd()

                Actflg = False
                Timer1.Enabled = True
            End If
        End If

    End Sub
    'マニュアル移動右速
    Private Sub Button_RightFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '右速度ボタン
        Dim i As Integer

        For i = 0 To Button_RightFF.Length - 1
            If Button_RightFF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' Raises the shared stop flag on release, matching the other jog buttons.
        If std_IsTestable Then WR_Move_Stp = True

    End Sub

    'マニュアル移動右低速
    Private Sub Button_RightF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '右低速ボタン
        Dim i, WorkSpeed As Integer

        For i = 0 To Button_RightF.Length - 1
            If Button_RightF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                Timer1.Enabled = False

                ' Same halving as the slow left jog; for example, 3000 becomes 1500, and the
                ' stored speed is restored after MoveFwd returns.
                WorkSpeed = CType(AxisHz(AxesNo) / 2, Integer)
                AxesCtl(AxesNo).SetFrequency(WorkSpeed)

                WR_Move_Stp = False
                AxesCtl(AxesNo).MoveFwd()

                AxesCtl(AxesNo).SetFrequency(AxisHz(AxesNo))

                Actflg = False
                Timer1.Enabled = True

            End If
        End If
    End Sub
    'マニュアル移動右低速
    Private Sub Button_RightF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        '右低速ボタン
        Dim i As Integer

        For i = 0 To Button_RightF.Length - 1
            If Button_RightF(i).Equals(eventSender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' Release of the slow right button raises the same shared stop flag.
        If std_IsTestable Then WR_Move_Stp = True

    End Sub

    Private Sub TextBox_Speed_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim i As Integer
        Dim inp As Integer
        ' The loop leaves i at the matching slot. The text is read through i while the value is
        ' stored through AxesNo, which holds the same index.
        For i = 0 To TextBox_Speed.Length - 1
            If TextBox_Speed(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        '速度設定
        If IsNumeric(TextBox_Speed(i).Text) Then
            ' The text is parsed as Double and then rounded, so "12.6" becomes 13 and "2.5"
            ' becomes 2. Only values from 1 to 5000 are stored.
            inp = CInt(CDbl(TextBox_Speed(i).Text))
            If inp >= 1 And inp <= 5000 Then
                AxisHz(AxesNo) = inp
                Exit Sub
            End If
        End If

        If mdlCommon.Language Then
            MsgBox("速度エラー (1->5000)", MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox("Speed error (1->5000)", MsgBoxStyle.Critical, "Error")
        End If
        ' On bad or out-of-range input the box is reset to the last accepted speed, and Cancel
        ' keeps focus in the box.
        TextBox_Speed(i).Text = CStr(AxisHz(AxesNo))
        e.Cancel = True
    End Sub

    Private Sub TextBox_Move_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim i As Integer
        For i = 0 To TextBox_Move.Length - 1
            If TextBox_Move(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        '移動量設定
        If IsNumeric(TextBox_Move(i).Text) Then


            ' Any numeric text is stored as is, with no range limit. The left and right buttons
            ' use it as the distance to subtract or add.
            MoveDataT(AxesNo) = CDbl(TextBox_Move(i).Text)

        Else
            If mdlCommon.Language Then
                MsgBox("移動量エラー", MsgBoxStyle.Critical, "エラー")
            Else
                MsgBox("Move value error", MsgBoxStyle.Critical, "Error")
            End If
            TextBox_Move(i).Text = CStr(MoveDataT(AxesNo))

            e.Cancel = True
        End If
    End Sub

    Private Sub TextBox_Step_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim inp As Integer
        Dim i As Integer

        For i = 0 To TextBox_Step.Length - 1
            If TextBox_Step(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' The range test uses the rounded value, while the stored value comes from converting the
        ' text again. So "12.4" passes the test and is stored as 12.
        If IsNumeric(TextBox_Step(i).Text) Then
            inp = CInt(CDbl(TextBox_Step(i).Text))
            If inp >= 1 And inp <= 3000 Then
                StepVal(AxesNo) = CInt(TextBox_Step(i).Text)
                Exit Sub
            End If
        End If

        If mdlCommon.Language Then
            MsgBox("ステップエラー (1->3000)", MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox("Step error (1->3000)", MsgBoxStyle.Critical, "Error")
        End If
        TextBox_Step(i).Text = CStr(StepVal(AxesNo))
        e.Cancel = True
    End Sub


    Private Sub TextBox_Volt_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim inp As Integer
        Dim i As Integer
        For i = 0 To TextBox_Volt.Length - 1
            If TextBox_Volt(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If IsNumeric(TextBox_Volt(i).Text) Then
            inp = CInt(CDbl(TextBox_Volt(i).Text))
            ' Amplitude accepts 0 to 45 after rounding. Unlike speed and step count, which require
            ' at least 1, 0 is allowed here.
            If inp >= 0 And inp <= 45 Then
                AxisVolt(AxesNo) = CInt(TextBox_Volt(i).Text)
                Exit Sub
            End If
        End If

        If mdlCommon.Language Then
            MsgBox("印加電圧エラー (0->45)", MsgBoxStyle.Critical, "エラー")
        Else
            MsgBox("Amplitude error (0->45)", MsgBoxStyle.Critical, "Error")
        End If
        TextBox_Volt(i).Text = CStr(AxisVolt(AxesNo))
        e.Cancel = True
    End Sub


    'ステップ移動
    Private Sub Button_Step_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Step.Length - 1
            If Button_Step(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                DisableControl(Me)
                Button_Stop(AxesNo).Enabled = True
                Button_Stop(AxesNo).Focus()

                Timer1.Enabled = False

                ' StepMove gets the validated step count and the direction flag, True meaning
                ' minus. On failure, the same cleanup as the success path runs before the early
                ' exit, so Actflg is released either way.
                If Not AxesCtl(AxesNo).StepMove(StepVal(AxesNo), StepDir(AxesNo)) Then
                    If mdlCommon.Language Then
                        MsgBox("ステップ数設定エラー", MsgBoxStyle.Critical, "エラー")
                    Else
                        MsgBox("Set step error", MsgBoxStyle.Critical, "Error")
                    End If
                    EnableControl(Me)
                    Actflg = False
                    Timer1.Enabled = True
                    Exit Sub
                End If

                EnableControl(Me)
                Actflg = False
                Timer1.Enabled = True
            End If
        End If

    End Sub


    'ボルトボタンDOWN
    Private Sub Button_Volt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Volt.Length - 1
            If Button_Volt(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        If Check2Act() Then

            If std_IsTestable Then

                Timer1.Enabled = False

                ' The amplitude button takes Actflg but does not disable the form. AxisVolt holds
                ' the last value accepted by TextBox_Volt_Validating.
                If Not AxesCtl(AxesNo).SetAmplitude(AxisVolt(AxesNo)) Then
                    If mdlCommon.Language Then
                        MsgBox("電圧設定エラー", MsgBoxStyle.Critical, "エラー")
                    Else
                        MsgBox("Set amplitude error.", MsgBoxStyle.Critical, "Error")
                    End If
                End If

                Actflg = False
                Timer1.Enabled = True
            End If
        End If
    End Sub


    '方向－
    Private Sub Radio_StepDirM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Radio_StepDirM.Length - 1
            If Radio_StepDirM(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' True means the minus direction; this is the value StepMove receives.
        StepDir(AxesNo) = True

    End Sub

    '方向＋
    Private Sub Radio_StepDirP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Radio_StepDirP.Length - 1
            If Radio_StepDirP(i).Equals(sender) Then
                AxesNo = CType(i, Short)
                Exit For
            End If
        Next

        ' False means the plus direction, which is also the starting state from Load.
        StepDir(AxesNo) = False

    End Sub

    'ツールチップ設定
    Private Sub SetToolTip()

        ' A new ToolTip is created on the form's components container each time this runs; Load
        ' calls it once, before the language captions are set.
        ToolTip1 = New System.Windows.Forms.ToolTip(components)

        Dim i As Short

        If Language Then    '日本語設定

            ' Japanese texts are used when Language is True and English otherwise; both branches
            ' give tips to the same controls.
            For i = 0 To AXIS_MAX
                ToolTip1.SetToolTip(TextBox_Speed(i), "速度を入力します")
                ToolTip1.SetToolTip(Button_Speed(i), "クリックすると速度設定します")
                ToolTip1.SetToolTip(Label_Position(i), "現在位置")
                ToolTip1.SetToolTip(Button_Stop(i), "停止します")
                ToolTip1.SetToolTip(Button_Origin(i), "機械原点へ移動します")
                ToolTip1.SetToolTip(Button_Return0(i), "0位置へ移動します")
                ToolTip1.SetToolTip(Button_Set0(i), "現在位置を0にします")
                ToolTip1.SetToolTip(Button_Left(i), "－方向へ指定量移動します")
                ToolTip1.SetToolTip(Button_Right(i), "＋方向へ指定量移動します")
                ToolTip1.SetToolTip(TextBox_Move(i), "移動量を入力します")
                ToolTip1.SetToolTip(Button_LeftFF(i), "マウス左ボタンを押している間－方向へ高速移動します" & vbCrLf & "ボタンを離すと停止します")
                ToolTip1.SetToolTip(Button_LeftF(i), "マウス左ボタンを押している間－方向へ低速移動します" & vbCrLf & "ボタンを離すと停止します")
                ToolTip1.SetToolTip(Button_RightFF(i), "マウス左ボタンを押している間＋方向へ高速移動します" & vbCrLf & "ボタンを離すと停止します")
                ToolTip1.SetToolTip(Button_RightF(i), "マウス左ボタンを押している間＋方向へ低速移動します" & vbCrLf & "ボタンを離すと停止します")

            Next

            For i = 0 To AXIS_MAX
                ToolTip1.SetToolTip(TextBox_Step(i), "ステップ数を入力します")
                ToolTip1.SetToolTip(Button_Step(i), "ステップ移動します")
                ToolTip1.SetToolTip(Button_Volt(i), "クリックすると印加電圧を設定します")
                ToolTip1.SetToolTip(TextBox_Volt(i), "印加電圧を入力します")
            Next

        Else    'その他設定

            For i = 0 To AXIS_MAX
                ToolTip1.SetToolTip(TextBox_Speed(i), "Enter the speed")
                ToolTip1.SetToolTip(Button_Speed(i), "Set the speed")
                ToolTip1.SetToolTip(Label_Position(i), "Current position")
                ToolTip1.SetToolTip(Button_Stop(i), "Stop the positioner")
                ToolTip1.SetToolTip(Button_Origin(i), "Move to the machine origin")
                ToolTip1.SetToolTip(Button_Return0(i), "Move to the 0 position")
                ToolTip1.SetToolTip(Button_Set0(i), "Set the current position to zero")
                ToolTip1.SetToolTip(Button_Left(i), "Move the specified amount in the negative direction")
                ToolTip1.SetToolTip(Button_Right(i), "Move the specified amount in the positive direction")
                ToolTip1.SetToolTip(TextBox_Move(i), "Enter the amount of movement")
                ToolTip1.SetToolTip(Button_LeftFF(i), "While you hold down the left mouse button, the positioner will go fast in the negative direction." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(Button_LeftF(i), "While you hold down the left mouse button, the positioner will go slowly in the negative direction." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(Button_RightFF(i), "While you hold down the left mouse button, the positioner will go fast in the positive direction." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(Button_RightF(i), "While you hold down the left mouse button, the positioner will go slowly in the positive direction." & vbCrLf & "Stop when you release the button.")
            Next

            For i = 0 To AXIS_MAX
                ToolTip1.SetToolTip(TextBox_Step(i), "Enter the number of steps")
                ToolTip1.SetToolTip(Button_Step(i), "Move steps")
                ToolTip1.SetToolTip(Button_Volt(i), "Set the amplitude")
                ToolTip1.SetToolTip(TextBox_Volt(i), "Enter the amplitude")
            Next

        End If

    End Sub


    'コントロールEnabled 復帰

    Public Shared Sub EnableControl(ByVal hParent As System.Windows.Forms.Control)

        ' Walks the control tree depth first, handling a container's children before testing the
        ' container itself. Only ButtonBase and TextBoxBase controls are switched, which covers
        ' buttons, radio buttons and text boxes but leaves labels and group boxes unchanged.
        Dim c As System.Windows.Forms.Control
        For Each c In hParent.Controls
            If c.HasChildren Then
                EnableControl(c)
            End If
            If TypeOf c Is System.Windows.Forms.ButtonBase Then
                c.Enabled = True
            End If
            If TypeOf c Is System.Windows.Forms.TextBoxBase Then
                c.Enabled = True
            End If
        Next c
    End Sub

    'コントロールEnabled オフ
    Public Shared Sub DisableControl(ByVal hParent As System.Windows.Forms.Control)

        ' Same walk as EnableControl, with Enabled set to False. Group boxes are not touched, so
        ' the per-axis group state set in Load survives a disable and enable pair.
        Dim c As System.Windows.Forms.Control
        For Each c In hParent.Controls
            If c.HasChildren Then
                DisableControl(c)
            End If
            If TypeOf c Is System.Windows.Forms.ButtonBase Then
                c.Enabled = False
            End If
            If TypeOf c Is System.Windows.Forms.TextBoxBase Then
                c.Enabled = False
            End If
        Next c

    End Sub


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Counts ticks into the shared Timer2Count while Timer2 is enabled; this form only ever
        ' switches Timer2 off.
        Timer2Count += 1
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Short

        ' Polls each axis in turn: it fetches the position and shows it divided by 1000, so a raw
        ' 12345 appears as 12.345, then fetches the reference status. The first failed call stops
        ' Timer1, which stays off until a handler re-enables it after an operation.
        For i = 0 To AXIS_MAX
            If Not ECCObj.ECC_GetPosition(i) Then
                Timer1.Enabled = False
                Exit Sub
            End If

            Me.Label_Position(i).Text = CStr(ECCObj.ECC_Position(i) / 1000)

            ' Only the success of ECC_GetReference is checked; its result is not shown on this
            ' form.
            If Not ECCObj.ECC_GetReference(i) Then
                Timer1.Enabled = False
                Exit Sub
            End If
        Next


    End Sub
End Class
