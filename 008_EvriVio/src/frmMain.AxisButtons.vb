' Runs the per-axis stage buttons of the main form: stop, return to origin, return to zero, zero
' set, left and right moves, and left jog. Each handler finds the sender's index in its control
' array and stores index plus one in the shared AxesNo. Control arrays are then read at AxesNo -
' 1, while AxesCtl, AxesHit and AxisSpeed are read at AxesNo. Mode_Ctl picks AxesCtl or AxesHit.
' The long operations share one order: guard, disable controls and timers, run the command on one
' axis, refresh the alarm and ready displays, then restore.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'-----------------------------------------------------------------------------
	'   初期変数定義
	'-----------------------------------------------------------------------------
	'動作中にＴＲＵＥ
	' オブジェクト配列
	'-----------------------------------------------------------------------------
	'   停止およびリセットボタン・クリック動作
	'-----------------------------------------------------------------------------
	Private Sub Button_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' The loop compares sender with each Stop button and leaves at the first match; if none
		' matches, AxesNo keeps whatever value an earlier handler left in it.
		Dim I As Integer
		For I = 0 To Button_Stop.Length - 1
			If (Button_Stop(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		' AxesNo is set before this check, so it changes even when std_IsTestable is False and
		' nothing is stopped.
		If std_IsTestable = False Then
			Exit Sub
		End If
		' Unlike the other operation handlers, stop calls neither Check2Act nor CtlEnable and
		' leaves the timers and menu alone; it only sends StopStage to the axis object chosen by
		' Mode_Ctl.
		If (Mode_Ctl = True) Then
			AxesCtl(AxesNo).StopStage()
		Else
			AxesHit(AxesNo).StopStage()
		End If
		' Actflg is cleared here and near the end of every other long operation in this file.
		Actflg = False
		
	End Sub

	'-----------------------------------------------------------------------------
	'   原点復帰ボタン・クリック動作
	'-----------------------------------------------------------------------------
	Private Sub Button_Origin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim I As Integer
		If std_IsTestable = False Then
			Exit Sub
		End If
		' Here std_IsTestable is tested before Check2Act, while the jog handlers test Check2Act
		' first; either failing returns before any control, timer or menu is changed.
		If Check2Act = False Then Exit Sub
		' CtlEnable(False) runs before the axis lookup, but the lookup reads only the sender, so
		' this order does not change which axis is chosen.
		CtlEnable(False)
		For I = 0 To Button_Origin.Length - 1
			If (Button_Origin(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		' 周期タスクを一時停止
		TimerIOEnable(False)
		' メニューバーを操作不能にする
		MenuEnable(False)
		' The ready indicator of this axis is set off before the command; DispAxisReadyBusy sets
		' it again afterwards, and the color check below reads that result.
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		' After CtlEnable(False), only this axis's group box, position labels and Stop button are
		' enabled again, and focus moves to Stop, so that axis keeps a usable stop control while
		' the command runs.
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		' WR_Move_Stp is cleared before each motion command; in this file only the jog MouseUp
		' handlers set it to True.
		WR_Move_Stp = False
		If (Mode_Ctl = True) Then
			AxesCtl(AxesNo).ReturnOrigin()
		Else
			AxesHit(AxesNo).ReturnOrigin()
		End If
		' No result is read from ReturnOrigin, so the alarm display, Actflg and the ready
		' indicator are updated whatever the outcome.
		Call DispAlarmCondition(AxesNo)
		Actflg = False
		Call DispAxisReadyBusy(AxesNo)
		' The rest of the screen is unlocked only if DispAxisReadyBusy left this axis's indicator
		' at COLOR_READY_ON. Any other color leaves the timers, menu and controls disabled.
		If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
			Call TimerIOEnable(True)
			' メニューバーを動作可能状態に戻す
			Call MenuEnable(True)
			' ポジションカウンタ読み込みタイマを開始
			Call TimerPositionEnable(True)
			CtlEnable(True)
		End If
		
	End Sub

	'-----------------------------------------------------------------------------
	'   回帰動作ボタン・クリック動作
	'-----------------------------------------------------------------------------
	Private Sub Button_Return0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim N01 As Integer
		Dim I As Integer
		Dim T01 As Integer
		If std_IsTestable = False Then
			Exit Sub
		End If
		If Check2Act = False Then Exit Sub
		CtlEnable(False)
		For I = 0 To Button_Return0.Length - 1
			If (Button_Return0(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		' 周期タスクを一時停止
		TimerIOEnable(False)
		'メニューバーを操作不能にする
		MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		' As in the origin handler, only this axis's display and its Stop button are enabled again
		' after CtlEnable(False).
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		If (Mode_Ctl = True) Then
			' The current counter is read from the same axis object, chosen by Mode_Ctl, that will
			' receive the move below.
			N01 = AxesCtl(AxesNo).GetPosition()
		Else
			N01 = AxesHit(AxesNo).GetPosition()
		End If
		WR_Move_Stp = False
		' The move amount is the negated position: a reading of 1500 gives Move(-1500), and a
		' reading of -200 gives Move(200).
		T01 = N01 * (-1)
		If (Mode_Ctl = True) Then
			AxesCtl(AxesNo).Move(T01)
		Else
			AxesHit(AxesNo).Move(T01)
		End If
		Call DispAlarmCondition(AxesNo)
		Actflg = False
		Call DispAxisReadyBusy(AxesNo)
		If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
			Call TimerIOEnable(True)
			'メニューバーを動作可能状態に戻す
			Call MenuEnable(True)
			' ポジションカウンタ読み込みタイマを開始
			Call TimerPositionEnable(True)
			CtlEnable(True)
		End If
		
	End Sub

	'-----------------------------------------------------------------------------
	'   零点設定ボタン・クリック動作
	'-----------------------------------------------------------------------------
	Private Sub Button_Set0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim I As Integer
		If std_IsTestable = False Then
			Exit Sub
		End If
		If Check2Act = False Then Exit Sub
		CtlEnable(False)
		For I = 0 To Button_Set0.Length - 1
			If (Button_Set0(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		' 周期タスクを一時停止
		TimerIOEnable(False)
		' メニューバーを操作不能にする
		MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		If (Mode_Ctl = True) Then
			' ResetPosition goes straight to the chosen axis; unlike the return handler, no
			' position is read first.
			AxesCtl(AxesNo).ResetPosition()
		Else
			AxesHit(AxesNo).ResetPosition()
		End If
		Call DispAlarmCondition(AxesNo)
		Actflg = False
		Call DispAxisReadyBusy(AxesNo)
		' The same ready-color rule as the origin handler decides whether timers, menu and
		' controls are restored.
		If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
			Call TimerIOEnable(True)
			' メニューバーを動作可能状態に戻す
			Call MenuEnable(True)
			' ポジションカウンタ読み込みタイマを開始
			Call TimerPositionEnable(True)
			CtlEnable(True)
		End If
		
	End Sub

	'-----------------------------------------------------------------------------
	'   左方向指定位置移動ボタン・クリック動作
	'-----------------------------------------------------------------------------
	Private Sub CommandMoveL_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		' Each left-move handler has a fixed Index, 0 to 3, and its own button array decides the
		' axis; these handlers call neither std_IsTestable, Check2Act nor CtlEnable before
		' dispatching.
		For I = 0 To CommandMoveL_0.Length - 1
			If (CommandMoveL_0(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 0
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelL(Index)
		Else
			Call MoveAbsL(Index)
		End If
		
	End Sub
	''' <summary>
	''' Same as the Index 0 handler, using CommandMoveL_1 and Index 1.
	''' </summary>
	Private Sub CommandMoveL_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveL_1.Length - 1
			If (CommandMoveL_1(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 1
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelL(Index)
		Else
			Call MoveAbsL(Index)
		End If
		
	End Sub
	''' <summary>
	''' Same as the Index 0 handler, using CommandMoveL_2 and Index 2.
	''' </summary>
	Private Sub CommandMoveL_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveL_2.Length - 1
			If (CommandMoveL_2(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 2
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelL(Index)
		Else
			Call MoveAbsL(Index)
		End If
		
	End Sub
	''' <summary>
	''' Same as the Index 0 handler, using CommandMoveL_3 and Index 3.
	''' </summary>
	Private Sub CommandMoveL_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveL_3.Length - 1
			If (CommandMoveL_3(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 3
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelL(Index)
		Else
			Call MoveAbsL(Index)
		End If
		
	End Sub

	'-----------------------------------------------------------------------------
	'   右方向指定位置移動ボタン・クリック動作
	'-----------------------------------------------------------------------------
	Private Sub CommandMoveR_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveR_0.Length - 1
			If (CommandMoveR_0(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 0
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelR(Index)
		Else
			Call MoveAbsR(Index)
		End If
		
	End Sub
	''' <summary>
	''' Same as the right Index 0 handler, using CommandMoveR_1 and Index 1.
	''' </summary>
	Private Sub CommandMoveR_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveR_1.Length - 1
			If (CommandMoveR_1(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 1
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelR(Index)
		Else
			Call MoveAbsR(Index)
		End If
		
	End Sub
	''' <summary>
	''' Same as the right Index 0 handler, using CommandMoveR_2 and Index 2.
	''' </summary>
	Private Sub CommandMoveR_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveR_2.Length - 1
			If (CommandMoveR_2(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 2
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelR(Index)
		Else
			Call MoveAbsR(Index)
		End If
		
	End Sub
	''' <summary>
	''' Same as the right Index 0 handler, using CommandMoveR_3 and Index 3.
	''' </summary>
	Private Sub CommandMoveR_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim Index As Short
		Dim I As Integer
		For I = 0 To CommandMoveR_3.Length - 1
			If (CommandMoveR_3(I).Equals(sender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Index = 3
		'-----------------------------------------------------------------------------
		If ComboMove(I).SelectedIndex = 0 Then
			Call MoveRelR(Index)
		Else
			Call MoveAbsR(Index)
		End If
		
	End Sub

#Region "左ジョグボタン・押し動作"
	''' <summary>
	''' The four left-jog MouseDown handlers run the same sequence and differ only in their button
	''' array and SpeedNo; this one uses CommandJogL_0 and SpeedNo 0.
	''' </summary>
	Private Sub CommandJogL_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim I As Integer
		Dim L09 As Integer
		Dim SpeedNo As Short
		If Check2Act() = False Then Exit Sub
		If std_IsTestable = False Then
			Exit Sub
		End If
		CtlEnable(False)
		For I = 0 To CommandJogL_0.Length - 1
			If (CommandJogL_0(I).Equals(eventSender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		' Focus moves to this axis's Stop button before the timers and menu are paused.
		Button_Stop(AxesNo - 1).Focus()
		'--------------------------------------
		' スピード指定ボタン:1=Low, 2=High, 3=FAST
		SpeedNo = 0
		' 周期タスクを一時停止
		TimerIOEnable(False)
		'メニューバーを操作不能にする
		MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		' Besides the axis display and Stop, the jog button that was pressed is enabled again so
		' it stays live for its MouseUp.
		CommandJogL_0(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		' L09 is the same negative constant in all four left-jog handlers and is passed unchanged
		' to Move.
		L09 = -100000000
		If (Mode_Ctl = True) Then
			' SpeedNo selects one entry of SlowS, FastS and RateS in AxisSpeed(AxesNo); handlers 0
			' to 3 use entries 0 to 3. Only the Mode_Ctl path passes the extra fixed numeric
			' arguments, which std_SetSpeed_HIT does not take.
			Call std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(L09)
			Call DispSpeedCondition(AxesNo)
		Else
			Call std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo))
			AxesHit(AxesNo).Move(L09)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		' A 100 ms sleep blocks the UI thread before Wait_Ready_HIT, which is called in both
		' modes, not only when Mode_Ctl is False.
		Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		' Unlike the origin, return and zero-set handlers, jog restores the IO timer, menu,
		' position timer and controls without checking the ready indicator color.
		Call TimerIOEnable(True)
		'メニューバーを動作可能状態に戻す
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		' ポジションカウンタ読み込みタイマを開始
		Call TimerPositionEnable(True)
		CtlEnable(True)
		' Actflg is cleared last here, after CtlEnable(True), whereas the other handlers clear it
		' before the ready check.
		Actflg = False
		'-----------------------------------------------------------------------------
	End Sub
	Private Sub CommandJogL_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' Releasing the button sets WR_Move_Stp to True; the matching MouseDown clears it before
		' calling Move.
		WR_Move_Stp = True
	End Sub
	''' <summary>
	''' Same jog sequence as the SpeedNo 0 handler, using CommandJogL_1 and SpeedNo 1.
	''' </summary>
	Private Sub CommandJogL_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim I As Integer
		Dim L09 As Integer
		Dim SpeedNo As Short
		If Check2Act() = False Then Exit Sub
		If std_IsTestable = False Then
			Exit Sub
		End If
		CtlEnable(False)
		For I = 0 To CommandJogL_1.Length - 1
			If (CommandJogL_1(I).Equals(eventSender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Button_Stop(AxesNo - 1).Focus()
		'--------------------------------------
		' スピード指定ボタン:1=Low, 2=High, 3=FAST
		SpeedNo = 1
		' 周期タスクを一時停止
		TimerIOEnable(False)
		'メニューバーを操作不能にする
		MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogL_1(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		L09 = -100000000
		If (Mode_Ctl = True) Then
			' AxisSpeed entries at index 1 feed the speed setting for this jog.
			Call std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(L09)
			Call DispSpeedCondition(AxesNo)
		Else
			Call std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo))
			AxesHit(AxesNo).Move(L09)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		Call TimerIOEnable(True)
		'メニューバーを動作可能状態に戻す
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		' ポジションカウンタ読み込みタイマを開始
		Call TimerPositionEnable(True)
		CtlEnable(True)
		Actflg = False
		'-----------------------------------------------------------------------------
	End Sub
	''' <summary>
	''' Release of the SpeedNo 1 jog button sets the same shared WR_Move_Stp flag as every other jog
	''' release.
	''' </summary>
	Private Sub CommandJogL_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		WR_Move_Stp = True
	End Sub
	''' <summary>
	''' Same jog sequence as the SpeedNo 0 handler, using CommandJogL_2 and SpeedNo 2.
	''' </summary>
	Private Sub CommandJogL_2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim I As Integer
		Dim L09 As Integer
		Dim SpeedNo As Short
		If Check2Act() = False Then Exit Sub
		If std_IsTestable = False Then
			Exit Sub
		End If
		CtlEnable(False)
		For I = 0 To CommandJogL_2.Length - 1
			If (CommandJogL_2(I).Equals(eventSender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Button_Stop(AxesNo - 1).Focus()
		'--------------------------------------
		' スピード指定ボタン:1=Low, 2=High, 3=FAST
		SpeedNo = 2
		' 周期タスクを一時停止
		TimerIOEnable(False)
		'メニューバーを操作不能にする
		MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogL_2(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		L09 = -100000000
		If (Mode_Ctl = True) Then
			' AxisSpeed entries at index 2 feed the speed setting for this jog.
			Call std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(L09)
			Call DispSpeedCondition(AxesNo)
		Else
			Call std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo))
			AxesHit(AxesNo).Move(L09)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		Call TimerIOEnable(True)
		'メニューバーを動作可能状態に戻す
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		' ポジションカウンタ読み込みタイマを開始
		Call TimerPositionEnable(True)
		CtlEnable(True)
		Actflg = False
		'-----------------------------------------------------------------------------
	End Sub
	''' <summary>
	''' Release of the SpeedNo 2 jog button sets the shared WR_Move_Stp flag.
	''' </summary>
	Private Sub CommandJogL_2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		WR_Move_Stp = True
	End Sub
	''' <summary>
	''' Same jog sequence as the SpeedNo 0 handler, using CommandJogL_3 and SpeedNo 3, the highest
	''' index any jog handler reads from SlowS, FastS and RateS.
	''' </summary>
	Private Sub CommandJogL_3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim I As Integer
		Dim L09 As Integer
		Dim SpeedNo As Short
		If Check2Act() = False Then Exit Sub
		If std_IsTestable = False Then
			Exit Sub
		End If
		CtlEnable(False)
		For I = 0 To CommandJogL_3.Length - 1
			If (CommandJogL_3(I).Equals(eventSender)) Then
				AxesNo = (I + 1) ' インデックスと軸番号を一致させる
				Exit For
			End If
		Next I
		Button_Stop(AxesNo - 1).Focus()
		'--------------------------------------
		' スピード指定ボタン:1=Low, 2=High, 3=FAST
		SpeedNo = 3
		' 周期タスクを一時停止
		TimerIOEnable(False)
		'メニューバーを操作不能にする
		MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		' ポジションカウンタ読み込みタイマを停止
		Call TimerPositionEnable(False)
		'---------------------------------------------------
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogL_3(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		L09 = -100000000
		If (Mode_Ctl = True) Then
			' AxisSpeed entries at index 3 feed the speed setting for this jog.
			Call std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(L09)
			Call DispSpeedCondition(AxesNo)
		Else
			Call std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(SpeedNo), AxisSpeed(AxesNo).FastS(SpeedNo), AxisSpeed(AxesNo).RateS(SpeedNo))
			AxesHit(AxesNo).Move(L09)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		Call TimerIOEnable(True)
		'メニューバーを動作可能状態に戻す
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		' ポジションカウンタ読み込みタイマを開始
		Call TimerPositionEnable(True)
		CtlEnable(True)
		Actflg = False
		'-----------------------------------------------------------------------------
	End Sub
	''' <summary>
	''' Release of the SpeedNo 3 jog button sets the shared WR_Move_Stp flag, as the other three
	''' left-jog MouseUp handlers do.
	''' </summary>
	Private Sub CommandJogL_3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		WR_Move_Stp = True
	End Sub
#End Region

End Class
