' Runs the CommandJogR_ jog buttons and the terminal menu item, and sets the form's tool tips in
' Japanese or English. Each of the four MouseDown handlers finds the axis from the button array
' that raised it, stops the I/O and position timers and the menu, and loads speeds from AxisSpeed
' at its own fixed index (0 to 3). It then sends a Move with a fixed distance to the controller
' picked by Mode_Ctl, waits for ready, restores timers and controls, and clears Actflg. The paired
' MouseUp handlers only set WR_Move_Stp to True. MnuTerminal_Click shares Actflg with the jog
' handlers and waits until it is False before opening the terminal dialog.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り中、クリック                      　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' The four jog-right MouseDown handlers have the same body and differ only in the button
		' array they search and the Speed index, which is 0 here. The handler does the whole jog
		' in one call, from speed setup through the ready wait, and only then gives the controls
		' and timers back.
		Dim Index As Integer
		Dim Speed As Short
		Dim Dist As Integer
		' Both gates return before CtlEnable or any timer call, so an early exit leaves the
		' controls, timers, menu and Actflg as they were.
		If Not Check2Act() Then
			Exit Sub
		End If
		If Not std_IsTestable Then
			Exit Sub
		End If

        '各操作禁止
        CtlEnable(False)

        ' Maps the sender to its position in the CommandJogR_0 array. AxesNo is 1-based and the
        ' control arrays are 0-based, which is why every indexed control below uses AxesNo - 1.
        ' For example, the third button (Index 2) gives AxesNo 3 and Button_Stop(2). If no element
        ' matches, AxesNo keeps the value left by an earlier operation.
        For Index = 0 To CommandJogR_0.Length - 1
			If CommandJogR_0(Index).Equals(eventSender) Then
				AxesNo = Index + 1
				Exit For
			End If
        Next Index

        '停止ボタンにフォーカス
        Button_Stop(AxesNo - 1).Focus()

        '正速度　標準テーブル
        Speed = 0

		'I/Oサーチ停止
		TimerIOEnable(False)
        ' The menu stays off for the whole jog and comes back only after the ready wait.
        MenuEnable(False)

        'レディー解除　形状
        DispShapeReady(AxesNo, False)

		'座標表示タイマー停止
		TimerPositionEnable(False)

		'有効表示
		GroupBox_Axis(AxesNo - 1).Enabled = True
		' CtlEnable(False) switched everything off, so this block turns back on only this axis's
		' frame, its position labels, the pressed jog button and its stop button. The jog's own
		' controls therefore stay usable while everything else is locked.
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogR_0(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        '戻り信号初期化
        WR_Move_Stp = False

        ' Every jog handler sends the same fixed distance of 100000000; only the Speed index
        ' changes between them.
        Dist = 100000000
        ' Mode_Ctl picks the controller path. One path uses std_SetSpeed with nine extra fixed
        ' numbers and then AxesCtl. The other uses std_SetSpeed_HIT with only the three table
        ' values and then AxesHit. Both read SlowS, FastS and RateS of AxisSpeed(AxesNo) at index
        ' Speed, so jogging axis 2 here uses SlowS(0), FastS(0) and RateS(0) of AxisSpeed(2).
        If Mode_Ctl Then
            '速度設定
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            'コマンド発行
            AxesCtl(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition(AxesNo)
        Else
            '速度設定
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed))

            'コマンド発行
            AxesHit(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition_HIT(AxesNo)
        End If

        'レディー待ち
        System.Threading.Thread.Sleep(100)
        ' A fixed 100 ms pause comes before Wait_Ready_HIT, and this wait runs after either
        ' Mode_Ctl branch, not only the HIT one.
        Wait_Ready_HIT(AxesNo)

		'状態表示
		DispAlarmCondition(AxesNo)

		'I/Oサーチ再開
		TimerIOEnable(True)
        ' Restores state in roughly the reverse order of setup: the I/O timer and menu first, then
        ' the ready display, the position timer and finally all controls.
        MenuEnable(True)

        'レディー状態表示
        DispAxisReadyBusy(AxesNo)

		'座標表示タイマー再開
		TimerPositionEnable(True)

        '各操作許可
        CtlEnable(True)

        ' Clearing Actflg is the last step, so the wait loop in MnuTerminal_Click goes on only
        ' after the controls and timers are restored.
        Actflg = False
	End Sub

    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り解除　　　　　　　　　　　　　　　　　　　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_0_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
		' Only raises the stop flag. MouseDown set it to False before issuing Move, so each new
		' press starts with the flag cleared.
		WR_Move_Stp = True
    End Sub


    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り中、クリック                      　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' Follows the same sequence as CommandJogR_0_MouseDown, but searches CommandJogR_1 and
		' reads the speed tables at index 1.
		Dim Index As Integer
		Dim Speed As Short
		Dim Dist As Integer
		If Not Check2Act() Then
			Exit Sub
		End If
		If Not std_IsTestable Then
			Exit Sub
		End If

        '各操作禁止
        CtlEnable(False)

        ' The match must be found before any AxesNo - 1 indexing below. For example, Index 0 gives
        ' AxesNo 1, which selects Button_Stop(0) and AxisSpeed(1).
        For Index = 0 To CommandJogR_1.Length - 1
			If CommandJogR_1(Index).Equals(eventSender) Then
				AxesNo = Index + 1
				Exit For
			End If
        Next Index

        '停止ボタンにフォーカス
        Button_Stop(AxesNo - 1).Focus()

        '正速度　微速テーブル
        Speed = 1

		'I/Oサーチ停止
		TimerIOEnable(False)
        MenuEnable(False)

        'レディー解除　形状
        DispShapeReady(AxesNo, False)

		'座標表示タイマー停止
		TimerPositionEnable(False)

		'有効表示
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		' Turns the pressed CommandJogR_1 button back on after CtlEnable(False) disabled it.
		CommandJogR_1(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        '戻り信号初期化
        WR_Move_Stp = False

        ' Uses the same distance as the other jog handlers; the only difference is Speed 1 in the
        ' table lookups below.
        Dist = 100000000
        If Mode_Ctl Then
            '速度設定
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            'コマンド発行
            AxesCtl(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition(AxesNo)
        Else
            '速度設定
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed))

            'コマンド発行
            AxesHit(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition_HIT(AxesNo)
        End If

        'レディー待ち
        System.Threading.Thread.Sleep(100)
        Wait_Ready_HIT(AxesNo)

		'状態表示
		DispAlarmCondition(AxesNo)

		'I/Oサーチ再開
		TimerIOEnable(True)
        MenuEnable(True)

        'レディー状態表示
        DispAxisReadyBusy(AxesNo)

		'座標表示タイマー再開
		TimerPositionEnable(True)

        '各操作許可
        CtlEnable(True)

        ' Marks the jog finished for MnuTerminal_Click once everything is re-enabled.
        Actflg = False
	End Sub

    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り解除　　　　　　　　　　　　　　　　　　　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
		' Sets the same shared WR_Move_Stp flag as the other MouseUp handlers, so releasing any
		' jog-right button raises it.
		WR_Move_Stp = True
    End Sub


    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り中、クリック                      　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' Same sequence again, this time with CommandJogR_2 and speed table index 2.
		Dim Index As Integer
		Dim Speed As Short
		Dim Dist As Integer
		If Not Check2Act() Then
			Exit Sub
		End If
		If Not std_IsTestable Then
			Exit Sub
		End If

        '各操作禁止
        CtlEnable(False)

        ' AxesNo is the shared field that every later call in this handler reads, so it must be
        ' set here before the stop button is focused.
        For Index = 0 To CommandJogR_2.Length - 1
			If CommandJogR_2(Index).Equals(eventSender) Then
				AxesNo = Index + 1
				Exit For
			End If
        Next Index

        '停止ボタンにフォーカス
        Button_Stop(AxesNo - 1).Focus()

        '正速度　中速テーブル
        Speed = 2

		'I/Oサーチ停止
		TimerIOEnable(False)
        MenuEnable(False)

        'レディー解除　形状
        DispShapeReady(AxesNo, False)

		'座標表示タイマー停止
		TimerPositionEnable(False)

		'有効表示
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		' Only the pressed button of this array is turned back on. The jog buttons for the other
		' speeds on the same axis stay disabled by CtlEnable(False).
		CommandJogR_2(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        '戻り信号初期化
        WR_Move_Stp = False

        ' With Speed 2, the AxisSpeed lookups below read SlowS(2), FastS(2) and RateS(2) for the
        ' chosen axis.
        Dist = 100000000
        If Mode_Ctl Then
            '速度設定
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            'コマンド発行
            AxesCtl(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition(AxesNo)
        Else
            '速度設定
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed))

            'コマンド発行
            AxesHit(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition_HIT(AxesNo)
        End If

        'レディー待ち
        System.Threading.Thread.Sleep(100)
        Wait_Ready_HIT(AxesNo)

		'状態表示
		DispAlarmCondition(AxesNo)

		'I/Oサーチ再開
		TimerIOEnable(True)
        MenuEnable(True)

        'レディー状態表示
        DispAxisReadyBusy(AxesNo)

		'座標表示タイマー再開
		TimerPositionEnable(True)

        '各操作許可
        CtlEnable(True)

        ' Reached only after the ready wait and the full restore, never on the early-exit paths at
        ' the top.
        Actflg = False
	End Sub

    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り解除　　　　　　　　　　　　　　　　　　　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_2_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
		' Release handler for CommandJogR_2; it changes nothing else on the form.
		WR_Move_Stp = True
    End Sub


    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り中、クリック                      　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' The last of the four jog-right handlers; it searches CommandJogR_3 and uses speed table
		' index 3.
		Dim Index As Integer
		Dim Speed As Short
		Dim Dist As Integer
		If Not Check2Act() Then
			Exit Sub
		End If
		If Not std_IsTestable Then
			Exit Sub
		End If

        '各操作禁止
        CtlEnable(False)

        ' Identifies the axis in the same way as the other handlers: the array index plus one.
        For Index = 0 To CommandJogR_3.Length - 1
			If CommandJogR_3(Index).Equals(eventSender) Then
				AxesNo = Index + 1
				Exit For
			End If
        Next Index

        '停止ボタンにフォーカス
        Button_Stop(AxesNo - 1).Focus()

        '正速度　高速テーブル
        Speed = 3

		'I/Oサーチ停止
		TimerIOEnable(False)
        MenuEnable(False)

        'レディー解除　形状
        DispShapeReady(AxesNo, False)

		'座標表示タイマー停止
		TimerPositionEnable(False)

		'有効表示
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		' Keeps the pressed CommandJogR_3 button usable while the rest of the form is disabled.
		CommandJogR_3(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        '戻り信号初期化
        WR_Move_Stp = False

        ' Speed 3 selects index 3 of each AxisSpeed table; the distance and the fixed std_SetSpeed
        ' numbers match the other handlers.
        Dist = 100000000
        If Mode_Ctl Then
            '速度設定
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            'コマンド発行
            AxesCtl(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition(AxesNo)
        Else
            '速度設定
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Speed), AxisSpeed(AxesNo).FastS(Speed), AxisSpeed(AxesNo).RateS(Speed))

            'コマンド発行
            AxesHit(AxesNo).Move(Dist)

            '状態表示
            DispSpeedCondition_HIT(AxesNo)
        End If

        'レディー待ち
        System.Threading.Thread.Sleep(100)
        ' Runs after the command in either branch; the displays and re-enables below wait until it
        ' returns.
        Wait_Ready_HIT(AxesNo)

		'状態表示
		DispAlarmCondition(AxesNo)

		'I/Oサーチ再開
		TimerIOEnable(True)
        MenuEnable(True)

        'レディー状態表示
        DispAxisReadyBusy(AxesNo)

		'座標表示タイマー再開
		TimerPositionEnable(True)

        '各操作許可
        CtlEnable(True)

        ' Releases the Actflg wait in MnuTerminal_Click, as in the other handlers.
        Actflg = False
	End Sub

    '***************************************************************** 
    '* 機能　　：キーボード操作イベント                       　　　　*
    '* 機能説明：Jog送り解除　　　　　　　　　　　　　　　　　　　　　　　　*
    '* 返り値　：なし                                                *
    '* 機能　　：新規                                                *
    '***************************************************************** 
	Private Sub CommandJogR_3_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
		' Release handler for CommandJogR_3; it only sets the shared stop flag.
		WR_Move_Stp = True
    End Sub

    '***************************************************************** 
    '* 機能　　：リアルタイムモードの表示                            *
    '* 返り値　：なし                                                *
    '* 機能    ：新規                                                *
    '***************************************************************** 
    Private Sub MnuTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'I/Oサーチ停止
        TimerIOEnable(False)

        '座標表示タイマー停止
        TimerPositionEnable(False)

        'Jog中ならここで待つ
        While Actflg
            ' The I/O and position timers are already stopped before this loop. DoEvents keeps
            ' processing pending messages while it spins, so a running jog handler can finish and
            ' clear Actflg.
            System.Windows.Forms.Application.DoEvents()
        End While

        ' ShowDialog blocks until the terminal form closes, and both timers stay stopped for that
        ' whole time.
        TerminalForm.ShowDialog()
        ' TerminalEnd_Flg is reset to False after every dialog session, before the timers restart.
        TerminalEnd_Flg = False

        'I/Oサーチ再開
        TimerIOEnable(True)

        '座標表示タイマー再開
        TimerPositionEnable(True)
    End Sub

    ''' <summary>
    ''' Sets the hover texts for the speed frame, the axis frames, the I/O area, the I/O menu items
    ''' and the per-axis controls, in one of two languages.
    ''' </summary>
    Private Sub SetToolTip()
        ' Because the ToolTip is created with Me.components, it is added to the form's component
        ' container. Each call assigns a new instance to ToolTip1.
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)

        ' Short loop counter that indexes the per-axis control arrays, 0 to 2.
        Dim AxesCount As Short

        ' Language True selects the Japanese texts and False the English ones. The two branches
        ' set the same set of controls.
        If Language Then
            'Frame - Speed
            ToolTip1.SetToolTip(_OptionSpeed_0, "設定する速度を選択します")
            ToolTip1.SetToolTip(_OptionSpeed_1, "設定する速度を選択します")
            ToolTip1.SetToolTip(_OptionSpeed_2, "設定する速度を選択します")
            ToolTip1.SetToolTip(_OptionSpeed_3, "設定する速度を選択します")
            ToolTip1.SetToolTip(TextSpeedS, "最少速度を入力します")
            ToolTip1.SetToolTip(TextSpeedF, "最大速度を入力します")
            ToolTip1.SetToolTip(TextSpeedR, "加減速時間を入力します")
            ToolTip1.SetToolTip(CommandSpeed, "クリックすると速度を設定します")

            '各軸の座標表示
            ToolTip1.SetToolTip(_FrameInfo_0, "各軸の情報を表示します")
            ToolTip1.SetToolTip(_FrameInfo_1, "各軸の情報を表示します")
            ToolTip1.SetToolTip(_FrameInfo_2, "各軸の情報を表示します")

            'I/O信号表示部
            ToolTip1.SetToolTip(FrameIO, "I/O信号の状態を表示します")
            ' Menu items get their text through their own ToolTipText property instead of through
            ' ToolTip1.
            MnuInputOn.ToolTipText = "チェックするとI/O信号を入力します"
            MnuInputOff.ToolTipText = "チェックするとI/O信号を入力しません"
            MnuOutput.ToolTipText = "クリックするとI/O出力画面が表示されます"

            ' The range 0 To 2 covers three axes, matching the three _FrameInfo_ frames above.
            ' Every per-axis control array used here must have an element at index 2.
            For AxesCount = 0 To 2
                'Frame - Info
                ToolTip1.SetToolTip(Label_Position(AxesCount), "現在位置")
                ToolTip1.SetToolTip(Button_Stop(AxesCount), "停止します")
                ToolTip1.SetToolTip(Button_Origin(AxesCount), "機械原点へ移動します")
                ToolTip1.SetToolTip(Button_Return0(AxesCount), "0位置へ移動します")
                ToolTip1.SetToolTip(Button_Set0(AxesCount), "現在位置を0にします")

                'Frame - Control
                ToolTip1.SetToolTip(ComboMove(AxesCount), "相対移動または絶対移動を選択します")
                ToolTip1.SetToolTip(TextMove(AxesCount), "移動量を入力します")
                ' Both move button arrays, left and right at all four speeds, share one two-line
                ' text, with vbCrLf splitting the relative and absolute cases.
                ToolTip1.SetToolTip(CommandMoveL_0(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveL_1(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveL_2(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveL_3(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveR_0(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveR_1(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveR_2(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")
                ToolTip1.SetToolTip(CommandMoveR_3(AxesCount), "指定速度で入力された移動量分相対移動します。" & vbCrLf & "または入力された位置へ絶対移動します。")

                ' All eight jog button arrays per axis share the press-and-hold text, which
                ' matches the MouseDown and MouseUp pairing in the handlers above.
                ToolTip1.SetToolTip(CommandJogL_0(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogL_1(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogL_2(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogL_3(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogR_0(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogR_1(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogR_2(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
                ToolTip1.SetToolTip(CommandJogR_3(AxesCount), "マウス左ボタンを押している間指定速度で移動します。" & vbCrLf & "ボタンを離すと停止します。")
            Next
        Else
            'Frame  - Speed
            ToolTip1.SetToolTip(_OptionSpeed_0, "Choose speed to set")
            ToolTip1.SetToolTip(_OptionSpeed_1, "Choose speed to set")
            ToolTip1.SetToolTip(_OptionSpeed_2, "Choose speed to set")
            ToolTip1.SetToolTip(_OptionSpeed_3, "Choose speed to set")
            ToolTip1.SetToolTip(TextSpeedS, "Enter minimum speed")
            ToolTip1.SetToolTip(TextSpeedF, "Enter maximum speed")
            ToolTip1.SetToolTip(TextSpeedR, "Enter acceleration time")
            ToolTip1.SetToolTip(CommandSpeed, "Set the speed")

            '各軸の座標表示
            ToolTip1.SetToolTip(_FrameInfo_0, "Display each axial information")
            ToolTip1.SetToolTip(_FrameInfo_1, "Display each axial information")
            ToolTip1.SetToolTip(_FrameInfo_2, "Display each axial information")

            'I/O信号表示部
            ToolTip1.SetToolTip(FrameIO, "Display the state of the I/O signal")
            ' The English menu texts use the same ToolTipText property as the Japanese branch.
            MnuInputOn.ToolTipText = "Input an I/O signal when you check it."
            MnuInputOff.ToolTipText = "Not input an I/O signal when you check it."
            MnuOutput.ToolTipText = "I/O output screen is displayed when you click it."

            ' Uses the same three-axis range as the Japanese loop.
            For AxesCount = 0 To 2
                'Frame - Info
                ToolTip1.SetToolTip(Label_Position(AxesCount), "Current position")
                ToolTip1.SetToolTip(Button_Stop(AxesCount), "Stop the stage")
                ToolTip1.SetToolTip(Button_Origin(AxesCount), "Move to the machine origin")
                ToolTip1.SetToolTip(Button_Return0(AxesCount), "Move to the 0 position")
                ToolTip1.SetToolTip(Button_Set0(AxesCount), "Set the current position to zero")

                'Frame - Control
                ToolTip1.SetToolTip(ComboMove(AxesCount), "Choose relative movement or absolute movement")
                ToolTip1.SetToolTip(TextMove(AxesCount), "Enter the amount of movement")
                ' The English move text is also one two-line string shared by all eight move
                ' button arrays.
                ToolTip1.SetToolTip(CommandMoveL_0(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveL_1(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveL_2(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveL_3(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveR_0(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveR_1(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveR_2(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")
                ToolTip1.SetToolTip(CommandMoveR_3(AxesCount), "Move relatively quantity of input movement at designated speed." & vbCrLf & "Or move to the input position absolutely.")

                ' The English jog text is shared by every CommandJogL_ and CommandJogR_ array,
                ' whatever its speed.
                ToolTip1.SetToolTip(CommandJogL_0(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogL_1(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogL_2(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogL_3(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogR_0(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogR_1(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogR_2(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
                ToolTip1.SetToolTip(CommandJogR_3(AxesCount), "While you hold down the left mouse button, the stage will go at designated speed." & vbCrLf & "Stop when you release the button.")
            Next
        End If
    End Sub
End Class
