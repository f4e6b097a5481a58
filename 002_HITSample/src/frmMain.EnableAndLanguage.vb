' Drives the main form's enabled states, captions and status lamps for up to eight stage axes,
' whether the app is in CTL mode (Mode_Ctl True, AxesCtl, axes 1–4) or HIT mode (AxesHit, axes
' 1–8). SetObjTable fills the zero-based lamp and label tables, and CtlEnable and
' ChangeComboDivideListIndex read them, so it must run before those. MnuCommTest_Sub is the
' central path. When std_IsTestable is True it shows the mode and position, reapplies the step
' divisions and reads the memory switch into AxisCont. It then enables the menus and controls and
' starts the I/O and position timers; otherwise it disables all of these and resets every lamp.
' AxesNo is the 1-based current axis, so the zero-based tables are read at AxesNo - 1.
Imports HITSample.mdlCommon

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Enables or disables the axis-operation controls. An axis radio button is enabled only if its
    ''' alarm lamp still shows the COLOR_ALARM_OFF colour. If Mode asks for True but no axis can be
    ''' selected, Mode is downgraded to False before the remaining controls are set. Because Mode is
    ''' ByRef, a caller that passes a variable gets it back as False in that case. This reads
    ''' ObjShapeAlarm, so SetObjTable must have filled that table first.
    ''' </summary>
    Public Sub CtlEnable(ByRef Mode As Boolean)

        Dim i As Short

        '軸制御選択フレーム
        FrameCH.Enabled = Mode

        '速度関連フレーム
        'Updated in version 1.1.3
        'ステージ未搭載の軸のコントロールは無効にする
        '===================================================
        If Mode_Ctl Then
            '==========================================================
            '機能改造	On 2000/02/09  chg start
            For i = 0 To 3
                ' CTL mode only handles the first four axes. The alarm test below decides the
                ' final Enabled value for each of them.
                Option_CH(i).Enabled = Mode
                '軸の状態がAlarmの時は選択不可にする
                If ColorTranslator.ToOle(ObjShapeAlarm(i).BackColor) = COLOR_ALARM_OFF Then
                    Option_CH(i).Enabled = Mode
                Else
                    Option_CH(i).Enabled = False
                End If
            Next i
            ' In CTL mode, channels 5 to 8 are always disabled, even when Mode is True and their
            ' alarm lamps are off.
            For i = 4 To 7
                Option_CH(i).Enabled = False
            Next i
            '機能改造	On 2000/02/09  chg end
            '==========================================================
        Else
            '==========================================================
            '機能改造	On 2000/02/09  chg start
            For i = 0 To 7
                '軸の状態がAlarmの時は選択不可にする
                If ColorTranslator.ToOle(ObjShapeAlarm(i).BackColor) = COLOR_ALARM_OFF Then
                    ' HIT mode applies the same alarm rule to all eight channels.
                    Option_CH(i).Enabled = Mode
                Else
                    Option_CH(i).Enabled = False
                End If
            Next i
            '機能改造	On 2000/02/09  chg end
            '==========================================================
        End If
        ' Finds whether at least one channel is selectable after the alarm filtering. For example,
        ' in CTL mode with channels 0–3 all showing an alarm colour, this stays False.
        Dim IsOneEnabled As Boolean = False
        For i = 0 To 7
            If Option_CH(i).Enabled = True Then
                IsOneEnabled = True
                Exit For
            End If
        Next
        ' 何れかの軸のオプションを有効にする要請があり、
        ' 全ての軸が操作不可である場合はMode=Falseに変更 
        'Updated in version 1.1.3
        If (Mode = True) AndAlso (IsOneEnabled = False) Then
            ' Always False here, so the Jog, Origin, Reset, Terminal, Speed, Divide, End and
            ' LogicalOrigin controls below are all disabled.
            Mode = IsOneEnabled
        End If


        'Jog関連
        '========================================
        LabelJog.Enabled = Mode
        ' Only four Move/Jog button pairs exist, indexed 0 to 3, whatever the mode.
        TextMove.Enabled = Mode
        For i = 0 To 3
            CommandMoveL(i).Enabled = Mode
            CommandMoveR(i).Enabled = Mode
            CommandJogL(i).Enabled = Mode
            CommandJogR(i).Enabled = Mode
        Next i

        'Origin,Reset関連ラベル
        '========================================
        LabelOrg.Enabled = Mode
        LabelReset.Enabled = Mode

        'Origin,Resetコマンドボタン
        '========================================
        CommandOrigin.Enabled = Mode
        CommandReset.Enabled = Mode

        'Terminal関連
        '========================================
        LabelTerminal.Enabled = Mode
        TextTerminal.Enabled = Mode

        'Speed関連
        '========================================
        FrameSpeed.Enabled = Mode

        For i = 0 To 3
            OptionSpeed(i).Enabled = Mode
        Next i

        LabelSpeedS.Enabled = Mode
        LabelSpeedF.Enabled = Mode
        LabelSpeedR.Enabled = Mode
        TextSpeedS.Enabled = Mode
        TextSpeedF.Enabled = Mode
        TextSpeedR.Enabled = Mode
        CommandSpeed.Enabled = Mode

        'Divide関連
        '========================================
        FrameDivide.Enabled = Mode
        ComboDivide.Enabled = Mode
        CommandDivide.Enabled = Mode

        'End関連
        '========================================
        CmdEnd.Enabled = Mode

        '==========================================================
        '機能追加	On 2000/02/09
        'LogicalOrigin関連
        '========================================
        CommandLogicalOrigin.Enabled = Mode
        LabelLogOrg.Enabled = Mode
        '==========================================================
        'モード切り替えコンボボックス
        ComboMove.Enabled = Mode

        'Do not setup Divide Control for not continuous axes.
        If (AxisCont(AxesNo) = False) Then
            ' Runs after the Divide controls were set from Mode, so it overrides them. AxisCont is
            ' 1-based like AxesNo and is filled from the memory switch in MnuCommTest_Sub.
            FrameDivide.Enabled = False
            ComboDivide.Enabled = False
            CommandDivide.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Sets the same operation controls as CtlEnable from Mode, but leaves FrameCH and the axis
    ''' radio buttons as they are. It also does no alarm-based downgrade of Mode and does not apply
    ''' the AxisCont rule. The Divide controls therefore follow Mode even for a non-continuous axis.
    ''' </summary>
    Public Sub CtlEnableNotCH(ByRef Mode As Boolean)

        Dim i As Short

        'Jog関連
        '========================================
        LabelJog.Enabled = Mode
        TextMove.Enabled = Mode
        For i = 0 To 3
            CommandMoveL(i).Enabled = Mode
            CommandMoveR(i).Enabled = Mode
            CommandJogL(i).Enabled = Mode
            CommandJogR(i).Enabled = Mode
        Next i

        'Origin,Reset関連ラベル
        '========================================
        LabelOrg.Enabled = Mode
        LabelReset.Enabled = Mode

        'Origin,Resetコマンドボタン
        '========================================
        CommandOrigin.Enabled = Mode
        CommandReset.Enabled = Mode

        'Terminal関連
        '========================================
        LabelTerminal.Enabled = Mode
        TextTerminal.Enabled = Mode

        'Speed関連
        '========================================
        FrameSpeed.Enabled = Mode

        For i = 0 To 3
            OptionSpeed(i).Enabled = Mode
        Next i

        LabelSpeedS.Enabled = Mode
        LabelSpeedF.Enabled = Mode
        LabelSpeedR.Enabled = Mode
        TextSpeedS.Enabled = Mode
        TextSpeedF.Enabled = Mode
        TextSpeedR.Enabled = Mode
        CommandSpeed.Enabled = Mode

        'Divide関連
        '========================================
        FrameDivide.Enabled = Mode
        ComboDivide.Enabled = Mode
        CommandDivide.Enabled = Mode

        'End関連
        '========================================
        CmdEnd.Enabled = Mode

        '==========================================================
        '機能追加	On 2000/02/09
        'LogicalOrigin関連
        '========================================
        CommandLogicalOrigin.Enabled = Mode
        LabelLogOrg.Enabled = Mode
        '==========================================================
        'モード切り替えコンボボックス
        ComboMove.Enabled = Mode
    End Sub
    ''' <summary>
    ''' Switches the five top-level menus together. MnuCommTest_Sub re-enables MnuComm and MnuFile
    ''' afterwards when the connection test fails.
    ''' </summary>
    Public Sub MenuEnable(ByRef Mode As Boolean)

        'Menu全体選択
        MnuComm.Enabled = Mode
        MnuIO.Enabled = Mode
        MnuMem.Enabled = Mode
        MnuPrg.Enabled = Mode
        MnuFile.Enabled = Mode
    End Sub
    ''' <summary>
    ''' Sets the English captions for the menus, frames, buttons and per-axis info labels, and
    ''' chooses the unit label from Unittype.
    ''' </summary>
    Private Sub Set_Language()
        '==========================================================
        '機能修正	On 2000/02/09
        '単位表示を変えるように修正
        'Unittypeで切り替えるように
        Select Case Unittype
            ' Unittype 0, 1 and 2 map to pulses, micrometres and degrees. Any other value leaves
            ' Unit.Text unchanged.
            Case 0
                Unit.Text = "Pulses"
            Case 1
                Unit.Text = "μm"
            Case 2
                Unit.Text = "Degree"
        End Select
        '==========================================================
        'File
        MnuFile.Text = "File"
        MnuFileLoad.Text = "Load settings"
        MnuFileSave.Text = "Save settings"
        MnuFileEnd.Text = "End"

        'Communication
        MnuComm.Text = "Communication"
        MnuCommSet.Text = "Settings"
        MnuCommTest.Text = "Test"
        MnuCommIF.Text = "Interface"

        'Input/Output
        MnuInput.Text = "Input"
        MnuInputOn.Text = "On"
        MnuInputOff.Text = "Off"

        MnuOutput.Text = "Output"
        'Program
        MnuPrg.Text = "Program"

        'Memory switch
        MnuMem.Text = "Memory switch"

        'Jog
        LabelJog.Text = "Jog"

        'Input command(Terminal)
        LabelTerminal.Text = "Input command (Terminal)"

        'Speed
        FrameSpeed.Text = "Speed"

        CommandSpeed.Text = "Set"

        'I/O check lamp
        FrameIO.Text = "I/O check lamp"

        'Devide
        FrameDivide.Text = "Divide"
        CommandDivide.Text = "Set"

        'End
        CmdEnd.Text = "Exit"

        Dim i As Short
        For i = 0 To 7
            LabelInfoSpeed(i).Text = "Speed F"
            LabelInfoDivide(i).Text = "Divide"
            LabelInfoAlarm(i).Text = "Alarm"
            LabelInfoLimit(i).Text = "Limit"
        Next
        FrameMode.Text = "Mode"
        ' Replaces the first two existing entries in place. The combo box must already hold at
        ' least two items, or the indexer throws an ArgumentOutOfRangeException.
        ComboMove.Items(0) = "Move Rel"
        ComboMove.Items(1) = "Move Abs"

    End Sub
    Private Sub WriteSetFile(ByRef filename As String)

    End Sub
    Private Sub ReadSetFile(ByRef filename As String)

    End Sub
    ''' <summary>
    ''' Makes ComboDivide show the division value shown for the current axis. It reads
    ''' ObjLabelSlaveDivide, so it depends on SetObjTable.
    ''' </summary>
    Private Sub ChangeComboDivideListIndex()
        'このルーチンではコンボボックスのIndexのChange文は実行されない
        'IndexのChangeはコマンド(Set,Stop,Go,Origin,Reset)実行時のChangeEOP処理により実現される
        '===================================
        Dim i As Short
        For i = 0 To ComboDivide.Items.Count - 1   'ComboDivideと同期をとる
            ' Compares both sides numerically with Val. For example, a label "8" against items
            ' "2", "4", "8" selects index 2. If no item matches, the selection is left as it was.
            If Val(ObjLabelSlaveDivide(AxesNo - 1).Text) = Val(ComboDivide.Items(i)) Then
                ComboDivide.SelectedIndex = i
                Exit For
            End If
        Next

        Return  '処理終了

    End Sub

    ''' <summary>
    ''' Ano is a 1-based axis number, passed on unchanged to DispShapeReady, which maps 1–8 to lamps
    ''' _0 to _7.
    ''' </summary>
    Private Sub DispAxisReadyBusy(ByRef Ano As Short)
        ' A reply of exactly "0" counts as ready. Any other string, including an empty one, shows
        ' the axis as busy.
        Select Case AxesHit(Ano).GetAxisReadyBusy()
            Case "0"
                DispShapeReady(Ano, True)
            Case Else
                DispShapeReady(Ano, False)
        End Select
    End Sub
    ''' <summary>
    ''' Lights either the Ready or the Busy lamp of one axis, with Flg True meaning ready. While the
    ''' axis's alarm lamp is not in the COLOR_ALARM_OFF colour, both lamps are blanked instead.
    ''' </summary>
    Private Sub DispShapeReady(ByRef Ano As Short, ByRef Flg As Boolean)

        ' These locals shadow the form's lamp tables of the same names. They start at axis 1's
        ' lamps, so an Ano outside 1–8 drives axis 1's lamps.
        Dim ObjShapeAlarm As System.Windows.Forms.Label = _ShapeAlarm_0
        Dim ObjShapeBusy As System.Windows.Forms.Label = _ShapeBusy_0
        Dim ObjShapeReady As System.Windows.Forms.Label = _ShapeReady_0

        'Selectの定義
        '=================================================
        Select Case Ano
            ' The 1-based Ano maps to lamp suffix Ano - 1. For example, Ano 3 uses the _2 lamps.
            Case 1
                ObjShapeAlarm = _ShapeAlarm_0
                ObjShapeBusy = _ShapeBusy_0
                ObjShapeReady = _ShapeReady_0
            Case 2
                ObjShapeAlarm = _ShapeAlarm_1
                ObjShapeBusy = _ShapeBusy_1
                ObjShapeReady = _ShapeReady_1
            Case 3
                ObjShapeAlarm = _ShapeAlarm_2
                ObjShapeBusy = _ShapeBusy_2
                ObjShapeReady = _ShapeReady_2
            Case 4
                ObjShapeAlarm = _ShapeAlarm_3
                ObjShapeBusy = _ShapeBusy_3
                ObjShapeReady = _ShapeReady_3
            Case 5
                ObjShapeAlarm = _ShapeAlarm_4
                ObjShapeBusy = _ShapeBusy_4
                ObjShapeReady = _ShapeReady_4
            Case 6
                ObjShapeAlarm = _ShapeAlarm_5
                ObjShapeBusy = _ShapeBusy_5
                ObjShapeReady = _ShapeReady_5
            Case 7
                ObjShapeAlarm = _ShapeAlarm_6
                ObjShapeBusy = _ShapeBusy_6
                ObjShapeReady = _ShapeReady_6
            Case 8
                ObjShapeAlarm = _ShapeAlarm_7
                ObjShapeBusy = _ShapeBusy_7
                ObjShapeReady = _ShapeReady_7
        End Select

        'Shapeの変更
        '=================================================
        If ColorTranslator.ToOle(ObjShapeAlarm.BackColor) = COLOR_ALARM_OFF Then    'Alarm?
            'ReadyかBusyか
            If Flg = True Then
                ' Ready: the Busy lamp goes to the off colour and the Ready lamp to the ready
                ' colour. The else branch does the reverse.
                ObjShapeBusy.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
                ObjShapeReady.BackColor = ColorTranslator.FromOle(COLOR_READY_ON)
            Else
                ObjShapeBusy.BackColor = ColorTranslator.FromOle(COLOR_BUSY_ON)
                ObjShapeReady.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            End If
        Else
            '背景色でShape非表示(Alarmだけ表示)
            ObjShapeBusy.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            ObjShapeReady.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
        End If

        ' Clears only the local references. The labels keep the colours set above.
        ObjShapeAlarm = Nothing
        ObjShapeBusy = Nothing
        ObjShapeReady = Nothing

    End Sub
    ''' <summary>
    ''' Periodically refreshes the position display of the current axis from the controller of the
    ''' active mode.
    ''' </summary>
    Private Sub TimerPosition_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerPosition.Tick
        If Not Option_CH(AxesNo - 1).Enabled Then Exit Sub       '現在軸が存在しなければ以降位置更新処理は行わない

        ' Stops the timer for the duration of the read and re-enables it afterwards, so the next
        ' interval counts from the end of the read. Actflg stays True over exactly this window.
        TimerPosition.Enabled = False
        Actflg = True           'Set Operation Flg for Stop command
        If Mode_Ctl Then
            ' CTL and HIT objects both take the 1-based AxesNo.
            LabelCurpos.Text = AxesCtl(AxesNo).GetPosition
        Else
            LabelCurpos.Text = AxesHit(AxesNo).GetPosition
        End If
        TimerPosition.Enabled = True
        Actflg = False                                            'Release Operation flg for Stop command
    End Sub
    ''' <summary>
    ''' Copies the individually named designer labels into the indexable tables so that other code
    ''' can loop over axes. Index = axis number - 1 in every table.
    ''' </summary>
    Private Sub SetObjTable()
        '=================================================================
        'シェイプの割り当てテーブルを作成
        '=================================================================
        '=================================================================
        'Shapeテーブルの作成 ALARM
        ObjShapeAlarm(0) = _ShapeAlarm_0
        ObjShapeAlarm(1) = _ShapeAlarm_1
        ObjShapeAlarm(2) = _ShapeAlarm_2
        ObjShapeAlarm(3) = _ShapeAlarm_3
        ObjShapeAlarm(4) = _ShapeAlarm_4
        ObjShapeAlarm(5) = _ShapeAlarm_5
        ObjShapeAlarm(6) = _ShapeAlarm_6
        ObjShapeAlarm(7) = _ShapeAlarm_7

        'Shapeテーブルの作成 Busy
        ObjShapeBusy(0) = _ShapeBusy_0
        ObjShapeBusy(1) = _ShapeBusy_1
        ObjShapeBusy(2) = _ShapeBusy_2
        ObjShapeBusy(3) = _ShapeBusy_3
        ObjShapeBusy(4) = _ShapeBusy_4
        ObjShapeBusy(5) = _ShapeBusy_5
        ObjShapeBusy(6) = _ShapeBusy_6
        ObjShapeBusy(7) = _ShapeBusy_7

        'Shapeテーブルの作成 Ready
        ObjShapeReady(0) = _ShapeReady_0
        ObjShapeReady(1) = _ShapeReady_1
        ObjShapeReady(2) = _ShapeReady_2
        ObjShapeReady(3) = _ShapeReady_3
        ObjShapeReady(4) = _ShapeReady_4
        ObjShapeReady(5) = _ShapeReady_5
        ObjShapeReady(6) = _ShapeReady_6
        ObjShapeReady(7) = _ShapeReady_7

        'Shapeテーブルの作成 LimitP "-"
        ObjShapeLimitP(0) = _ShapeLimitP_0
        ObjShapeLimitP(1) = _ShapeLimitP_1
        ObjShapeLimitP(2) = _ShapeLimitP_2
        ObjShapeLimitP(3) = _ShapeLimitP_3
        ObjShapeLimitP(4) = _ShapeLimitP_4
        ObjShapeLimitP(5) = _ShapeLimitP_5
        ObjShapeLimitP(6) = _ShapeLimitP_6
        ObjShapeLimitP(7) = _ShapeLimitP_7

        'Shapeテーブルの作成 LimitM "+"
        ObjShapeLimitM(0) = _ShapeLimitM_0
        ObjShapeLimitM(1) = _ShapeLimitM_1
        ObjShapeLimitM(2) = _ShapeLimitM_2
        ObjShapeLimitM(3) = _ShapeLimitM_3
        ObjShapeLimitM(4) = _ShapeLimitM_4
        ObjShapeLimitM(5) = _ShapeLimitM_5
        ObjShapeLimitM(6) = _ShapeLimitM_6
        ObjShapeLimitM(7) = _ShapeLimitM_7

        'Shapeテーブルの作成 IN
        ObjShapeIN(0) = _ShapeIN_0
        ' Only four input and four output lamps exist, so these tables use indices 0 to 3.
        ObjShapeIN(1) = _ShapeIN_1
        ObjShapeIN(2) = _ShapeIN_2
        ObjShapeIN(3) = _ShapeIN_3

        'Shapeテーブルの作成 OUT
        ObjShapeOUT(0) = _ShapeOUT_0
        ObjShapeOUT(1) = _ShapeOUT_1
        ObjShapeOUT(2) = _ShapeOUT_2
        ObjShapeOUT(3) = _ShapeOUT_3

        'Labelテーブルの作成　速度
        ObjLabelSlaveSpeedF(0) = _LabelSlaveSpeedF_0
        ObjLabelSlaveSpeedF(1) = _LabelSlaveSpeedF_1
        ObjLabelSlaveSpeedF(2) = _LabelSlaveSpeedF_2
        ObjLabelSlaveSpeedF(3) = _LabelSlaveSpeedF_3
        ObjLabelSlaveSpeedF(4) = _LabelSlaveSpeedF_4
        ObjLabelSlaveSpeedF(5) = _LabelSlaveSpeedF_5
        ObjLabelSlaveSpeedF(6) = _LabelSlaveSpeedF_6
        ObjLabelSlaveSpeedF(7) = _LabelSlaveSpeedF_7

        'Labelテーブルの作成　分割
        ObjLabelSlaveDivide(0) = _LabelSlaveDivide_0
        ObjLabelSlaveDivide(1) = _LabelSlaveDivide_1
        ObjLabelSlaveDivide(2) = _LabelSlaveDivide_2
        ObjLabelSlaveDivide(3) = _LabelSlaveDivide_3
        ObjLabelSlaveDivide(4) = _LabelSlaveDivide_4
        ObjLabelSlaveDivide(5) = _LabelSlaveDivide_5
        ObjLabelSlaveDivide(6) = _LabelSlaveDivide_6
        ObjLabelSlaveDivide(7) = _LabelSlaveDivide_7

        '=================================================================
    End Sub

    Private Sub TextTerminal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTerminal.TextChanged

    End Sub

    Private Sub _Option_CH_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Option_CH_1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Applies the outcome of a communication test. If std_IsTestable is True it brings the form
    ''' into the operating state; otherwise it falls back to a state where only the communication
    ''' settings, the File menu and Exit are usable. In both cases the info frames are afterwards
    ''' disabled when MonitorFlg is False.
    ''' </summary>
    Private Sub MnuCommTest_Sub()

        Dim i As Short

        If std_IsTestable = True Then

            ' Settings and Interface stay locked while a connection is active.
            MnuCommSet.Enabled = False
            MnuCommIF.Enabled = False

            DispMode()    'Display mode(CTL/HIT)

            If Mode_Ctl Then         'Display Postion(CTL/HIT)
                LabelCurpos.Text = AxesCtl(AxesNo).GetPosition
            Else
                LabelCurpos.Text = AxesHit(AxesNo).GetPosition
            End If

            ' Resends the stored step divisions to each axis, using 4 axes in CTL mode and 8 in
            ' HIT mode. In CTL mode AxisDivide(i) is converted to Mark204.Division.
            If (SetDivideFlg = True) Then 'Was a division of step set
                If (Mode_Ctl = True) Then
                    For i = 1 To 4
                        AxesCtl(i).SetStepDivision(CType(AxisDivide(i), Mark204.Division))
                    Next
                Else
                    For i = 1 To 8
                        AxesHit(i).SetStepDivision(AxisDivide(i))
                    Next
                End If
            End If


            DispAllAxisCondition()   '全軸の状態を表示する

            'Speed定数シフトテキスト表示(FrmSpeed)
            ChangeComboDivideListIndex()

            'Focus Change
            'Updated in version 1.1.2c
            'Alarm状態でない軸を検出して選択
            Dim j As Short = 0
            ' Checks the lowest-numbered enabled channel. For example, with channel 0 disabled and
            ' channel 1 enabled, channel 1 becomes the selected axis.
            For j = 0 To 7
                If (Option_CH(j).Enabled = True) Then
                    Option_CH(j).Checked = True
                    Exit For
                End If
            Next

            'Memory switch upload
            If Not GetMemorySwitch() Then
                'メモリスイッチを読み出せない場合、処理終了
                If Language Then
                    MsgBox("メモリスイッチ呼び出しに失敗しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Failed to upload MemorySwitch", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                ' Leaving here skips the menu, control and timer enabling below, so MnuCommSet and
                ' MnuCommIF stay disabled. The MonitorFlg block at the end is also skipped.
                Exit Sub
            End If

            'Exist of stage
            For i = 138 To 145
                ' Memory-switch entries 138 to 145 describe axes 1 to 8 (i - 137): 0 marks a
                ' continuous axis, 1 a non-continuous one. For example, entry 140 with value 1
                ' sets AxisCont(3) False. Any other value leaves that axis's flag unchanged. This
                ' must run before CtlEnable(True), which reads AxisCont.
                Select Case ReadMemorySwitch(i)
                    Case 0
                        AxisCont(i - 137) = True
                    Case 1
                        AxisCont(i - 137) = False
                End Select
            Next


            'Menu全体選択
            MenuEnable(True)

            '軸制御コントロールの有効化
            CtlEnable(True)


            TimerIOEnable(True)
            '==========================================================
            '機能改造	On 2000/02/09  chg start
            Select Case Interface_Renamed
                Case 1
                    ' Interface_Renamed 1 polls every 500 ms, and 2 or 3 every 1000 ms. Any other
                    ' value keeps the timer's current interval.
                    TimerPosition.Interval = 500
                Case 2
                    TimerPosition.Interval = 1000
                Case 3
                    TimerPosition.Interval = 1000
            End Select
            '==========================================================
            '機能改造	On 2000/02/09  chg end
            '==========================================================
            TimerPositionEnable(True)
            ' Stop follows Origin, which CtlEnable just set. Stop is therefore unavailable when
            ' every axis was in alarm.
            CommandStop.Enabled = CommandOrigin.Enabled
            ' Exit is forced on even when CtlEnable turned it off.
            CmdEnd.Enabled = True
        Else
            ' Disables everything first, then re-enables the items that allow a new connection
            ' attempt.
            MenuEnable(False)
            CtlEnable(False)
            TimerIOEnable(False)

            TimerPositionEnable(False)

            MnuComm.Enabled = True
            MnuCommSet.Enabled = True
            MnuCommIF.Enabled = True
            MnuFile.Enabled = True
            CommandStop.Enabled = False
            CmdEnd.Enabled = True

            'Reset all shapes
            _ShapeAlarm_0.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_1.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_2.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_3.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_4.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_5.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_6.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeAlarm_7.BackColor = ColorTranslator.FromOle(COLOR_ALARM_NONE)
            _ShapeLimitM_0.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_1.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_2.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_3.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_4.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_5.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_6.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitM_7.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_0.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_1.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_2.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_3.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_4.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_5.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_6.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeLimitP_7.BackColor = ColorTranslator.FromOle(COLOR_LIMIT_OFF)
            _ShapeBusy_0.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_1.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_2.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_3.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_4.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_5.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_6.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeBusy_7.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_0.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_1.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_2.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_3.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_4.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_5.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_6.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
            _ShapeReady_7.BackColor = ColorTranslator.FromOle(COLOR_BR_OFF)
        End If

        'Updated in version 1.1.2
        If (MonitorFlg = False) Then
            ' Runs after either branch, so the two info frames and all their direct child controls
            ' end up disabled even after a successful test.
            _FrameInfo_0.Enabled = False
            _FrameInfo_1.Enabled = False
            For Each CmpCtl As Control In _FrameInfo_0.Controls
                CmpCtl.Enabled = False
            Next
            For Each CmpCtl As Control In _FrameInfo_1.Controls
                CmpCtl.Enabled = False
            Next
        End If
    End Sub
End Class
