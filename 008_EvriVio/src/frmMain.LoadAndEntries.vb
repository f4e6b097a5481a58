' Drives the form's single-axis jog panel: start-up, speed-slot editing, relative moves, I/O menu
' reads and writes, and status lamp and label refresh for axes 1 to 3. Every hardware path
' branches on Mode_Ctl, using AxesCtl and integer values as typed when True, and AxesHit with
' values scaled by 100000 between the text boxes and the stored integers when False. AxesNo
' (1-based, current axis) and SpeedNo (0-based, current speed slot) are shared state that select
' which AxisSpeed entry and which control-array element each handler touches. Check2Act and Actflg
' form a busy lock that each hardware action takes before the call and clears afterwards, while
' the I/O and position timers are paused around the access.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'アクセス状態フラグ(動作中:True 停止中:False)
	
	'コントロールの配列宣言
	
	
	'=========================================================================
	' 機能 : 直線移動R(bmove) (HSCのみ有効)
	' 引数 : Index  = 0ならば一般速度 以外は任意速度
	'=========================================================================
	Private Sub MoveRelR(ByRef Index As Short)
		' Index picks the AxisSpeed slot whose slow, fast and rate values drive this move.
		Dim Move As Integer
		Dim dblMove As Double
		
		If Mode_Ctl = True Then
			Move = CInt(TextMove(AxesNo - 1).Text) 'mm
		Else
			dblMove = CDbl(TextMove(AxesNo - 1).Text)
			' In the non-controller branch the typed value is scaled by 100000, so "1.5" becomes
			' 150000; a product outside Integer range makes CInt throw OverflowException before
			' any hardware call.
			dblMove = dblMove * 100000#
			Move = CInt(dblMove) 'um
		End If
		
		' The text is converted before this check, so a bad value throws even when the hardware is
		' not testable.
		If std_IsTestable = False Then Exit Sub
		' 再アクセス防止 起動時はTrueへ
		If Check2Act = False Then Exit Sub
		
		' Everything is disabled first; the lines after it re-enable only the current axis's
		' group, position labels and Stop button, so Stop is the only action offered while the
		' move runs.
		CtlEnable(False)
		TimerIOEnable(False)
		MenuEnable(False)
		DispShapeReady(AxesNo, False)
		TimerPositionEnable(False)
		
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		
		' WR_Move_Stp is reset before each move starts.
		WR_Move_Stp = False
		
		If Mode_Ctl = True Then  'コントローラー
			std_SetSpeed(CType(AxesNo, Mark204.AxisNumber4W), AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(Move)
			DispSpeedCondition(AxesNo)
		Else  'HIT
			std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
			AxesHit(AxesNo).Move(Move)
			DispSpeedCondition_HIT(AxesNo)
		End If
		
		DispAlarmCondition(AxesNo)
		' Releases the busy lock taken by Check2Act.
		Actflg = False
		
		DispAxisReadyBusy(AxesNo)
		' Controls, menus and timers come back only if the Ready lamp shows COLOR_READY_ON after
		' DispAxisReadyBusy; otherwise they stay disabled when this method returns.
		If System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
			TimerIOEnable(True)
			MenuEnable(True)
			TimerPositionEnable(True)
			CtlEnable(True)
		End If
	End Sub

	'UPGRADE_WARNING: イベント CommandSpeed.Click はフォーム フレーム frmMain に移動されました。
	Private Sub CommandSpeed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandSpeed.Click
		Dim Ano As Short
		Dim dbspd As Double, dbspdF As Double
		dbspd = CDbl(TextSpeedS.Text)
		dbspdF = CDbl(TextSpeedF.Text)
		' Compared as Double before storing, so "10" against "9.5" is rejected and focus returns
		' to the initial-speed box.
		If dbspd > dbspdF Then
			If Language = True Then
				MsgBox("速度エラー (初速度≦最大速度)", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Speed error (Initial <= Fast)", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			TextSpeedS.Focus()
			Exit Sub
		End If

		' Writes the same three values into slot SpeedNo of all four AxisSpeed entries (1 to 4),
		' not just the current axis.
		For Ano = 1 To 4
			If Mode_Ctl = True Then '制御器の場合

				' Controller mode stores the typed integers unchanged; CInt rounds any fraction.
				AxisSpeed(Ano).SlowS(SpeedNo) = CInt(TextSpeedS.Text)
				AxisSpeed(Ano).FastS(SpeedNo) = CInt(TextSpeedF.Text)
				AxisSpeed(Ano).RateS(SpeedNo) = CInt(TextSpeedR.Text)
			Else
				'HITの場合(小数点1桁目まで) um変換
				AxisSpeed(Ano).SlowS(SpeedNo) = CInt(CDbl(TextSpeedS.Text) * 100000#)
				' Scaled like the moves: "0.5" typed is stored as 50000; the rate time is never
				' scaled in either mode.
				AxisSpeed(Ano).FastS(SpeedNo) = CInt(CDbl(TextSpeedF.Text) * 100000#)
				AxisSpeed(Ano).RateS(SpeedNo) = CInt(TextSpeedR.Text)
			End If
		Next Ano
	End Sub

	'=========================================================================
	'　機能：　フォームオープン時のコントロール位置決定
	'=========================================================================
	'UPGRADE_WARNING: イベント frmMain.Load はフォーム フレーム frmMain に移動されました。
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short

		' Runs first, ahead of every step below that indexes the control arrays.
		SetObjTable()	'コントロールテーブル の設定

		If Language = False Then  '英語表示に設定した場合
			Set_Language()
		End If


		SetToolTip()	'コントロールテーブルのコントロールのToolTopを設定

		DispSet()	'表示 の設定
		ChangeAxisFlg = False
		' Resets all three ComboMove boxes to their first entry.
		For i = 0 To 2
			ComboMove(i).SelectedIndex = 0
		Next i
		DispMode()	' MODE の表示

		' Shows the starting position of axes 1 to 3; in the non-controller branch a raw 250000
		' displays as "2.5".
		For i = 1 To 3
			If Mode_Ctl = True Then  '制御器の場合
				Label_Position(i - 1).Text = CStr(AxesCtl(i).GetPosition())
			Else
				'HITの場合 um->mm変更
				Label_Position(i - 1).Text = CStr(AxesHit(i).GetPosition() / 100000#)
			End If
		Next i

		DispAllAxisCondition()	'表示
		CtlEnable(True)	'コントロールの使用可能/不能(Ture/False)設定
		TimerIOEnable(True)	'IOモニタの可視/不能(Ture/False)設定
		' Interface 1 polls positions every 500 ms, 2 or 3 every 1000 ms; any other value keeps
		' the interval already set on TimerPosition.
		Select Case Interface_Renamed
			Case 1
				TimerPosition.Interval = 500
			Case 2, 3
				TimerPosition.Interval = 1000
		End Select
		TimerPositionEnable(True)	'座標モニタの可視/不能(Ture/False)設定
		CmdEnd.Enabled = True
	End Sub

	Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is read and written back unchanged, so closing is never blocked; the handler only
		' stops both monitors.
		Dim Cancel As Boolean = eventArgs.Cancel

		eventArgs.Cancel = Cancel
		TimerIOEnable(False) 'IOモニタの可視/不能(Ture/False)設定
		TimerPositionEnable(False) 'IOモニタの可視/不能(Ture/False)設定

	End Sub

	'インプットI/O表示(非表示)設定
	'UPGRADE_WARNING: イベント MnuInputOff.Click はフォーム フレーム frmMain に移動されました。
	Public Sub MnuInputOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInputOff.Click

		MnuInputOn.Checked = False
		MnuInputOff.Checked = True
		IOInputFlg = False
		' Stops the periodic input refresh that MnuInputOn_Click starts.
		TimerIO.Enabled = False
		
	End Sub
	
	
	' IOの表示
	'UPGRADE_WARNING: イベント MnuInputOn.Click はフォーム フレーム frmMain に移動されました。
	Public Sub MnuInputOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInputOn.Click
		Dim Cio As String
		Dim Ci As Short
		
		
		MnuInputOn.Checked = True
		MnuInputOff.Checked = False
		
		' The menu checks and flag change even when the guards below exit, in which case TimerIO
		' is not started.
		IOInputFlg = True
		
		If std_IsTestable = False Then Exit Sub
		' 再アクセス防止 起動時はTrueへ
		If Check2Act = False Then Exit Sub
		
		If Mode_Ctl = True Then
			' One immediate read so the display is current before the timer takes over.
			Cio = AxesCtl(AxesNo).IO_Input()
		Else
			Cio = AxesHit(AxesNo).IO_Input()
		End If
		
		Actflg = False
		
		' An empty reply shows as 0; any other text goes through CShort.
		If Cio = "" Then
			Ci = 0
		Else
			Ci = CShort(Cio)
		End If
		
		DispInputCondition(Ci)
		
		TimerIO.Enabled = True
	End Sub
	
	'アウト プットI/O設定
	'UPGRADE_WARNING: イベント MnuOutput.Click はフォーム フレーム frmMain に移動されました。
	Public Sub MnuOutput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOutput.Click
		Dim Ci As String
		Dim dblVal As Double
		Dim Stats As Boolean
		Dim CKST As Short

		If Language = True Then
			Ci = InputBox("出力値を入力してください (0～15)", "I/O出力", "", -1, -1)
		Else
			Ci = InputBox("Input value of output. (0->15)", "I/O", "", -1, -1)
		End If
		
		' InputBox returns an empty string on Cancel, so nothing is sent.
		If Ci = "" Then Exit Sub
		' 数値チェック
		If IsNumeric(Ci) = False Then
			GoTo ERRLOOP1
		End If
		

		dblVal = CDbl(Ci)
		' Only the range is checked, so a fraction passes: "3.5" is accepted and CShort rounds it
		' to 4 (banker's rounding sends "2.5" to 2).
		If dblVal < 0 Or dblVal > 15 Then
			GoTo ERRLOOP1
		End If
		
		If std_IsTestable = False Then Exit Sub
		' 再アクセス防止 起動時はTrueへ
		If Check2Act = False Then Exit Sub
		
		Stats = False
		' Both monitors are paused so their polling does not run during the output write.
		TimerIOEnable(Stats)
		TimerPositionEnable(Stats)
		
		If Mode_Ctl = True Then
			CKST = CShort(Ci)
			AxesCtl(AxesNo).IO_Output(CKST)
		Else
			CKST = CShort(Ci)
			AxesHit(AxesNo).IO_Output(CKST)
		End If
		
		Actflg = False
		
		Stats = True
		
		' Monitors resume before the display is updated with the value just sent.
		TimerIOEnable(Stats)
		TimerPositionEnable(Stats)
		Dim shtCI As Short


		shtCI = CShort(Ci)
		DispOutputCondition(shtCI)
		
		Exit Sub
		
' Reached from the numeric and range checks only; no hardware call has been made on this path.
ERRLOOP1: 
		
		If Language = True Then
			MsgBox("入力エラー (0～15)", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			MsgBox("Input error (0->15)", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
	End Sub
	
	' 操作対象軸の変更処理
	'UPGRADE_WARNING: イベント Option_CH.CheckedChanged はフォーム フレーム frmMain に移動されました。
	Private Sub Option_CH_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option_CH.CheckedChanged
		Dim Index As Short
		
		' CheckedChanged also fires on the button being unchecked; only the newly checked one is
		' handled.
		If CBool(eventSender.Checked) = False Then Exit Sub
		
		Index = Option_CH.GetIndex(eventSender)
		
		' 変更なし
		If AxesNo = Index + 1 Then Exit Sub
		
		' 軸コントロール変更
		ChangeAxisFlg = True
		' Option_CH indices are 0-based while AxesNo is 1-based, so button 0 selects axis 1.
		AxesNo = Index + 1
		' 軸専用コントロール表示
		DispAxisSet()
		
		' Monitors are paused while the new axis's position is read directly.
		TimerIOEnable(False)
		TimerPositionEnable(False)
		
		If Mode_Ctl = True Then  '制御器の場合
			Label_Position(AxesNo - 1).Text = CStr(AxesCtl(AxesNo).GetPosition())
		Else
			Label_Position(AxesNo - 1).Text = CStr(AxesHit(AxesNo).GetPosition() / 100000#)
		End If
		
		DispAlarmCondition(AxesNo)
		TimerIOEnable(True)
		TimerPositionEnable(True)
		
		DispAxisReadyBusy(AxesNo)
		
		' Only in non-controller mode, and only when no action holds the lock, is ChangeAxisFlg
		' cleared and the rest of the panel (excluding the axis buttons) enabled or disabled from
		' the Ready lamp; in controller mode ChangeAxisFlg stays True here.
		If Mode_Ctl = False Then
			If Actflg = False Then
				ChangeAxisFlg = False
				If System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
					TimerIOEnable(True)
					CtlEnableNotCH(True)
					MenuEnable(True)
					TimerPositionEnable(True)
				Else
					TimerIOEnable(False)
					CtlEnableNotCH(False)
					MenuEnable(False)
					TimerPositionEnable(False)
				End If
			End If
		End If
	End Sub
	
	
	' IO表示・直線移動・速度STTの間の状態取得関数
	' 作成日：2000/08/08
	' 変　更：
	' 機　能：IO表示or選択していない・直線移動・速度を使用中？
	' 返り値：使用可能ならTrue 使用中ならFlase
	' 引  数：なし
	Private Function Check2Act() As Boolean
		
		' Test-and-set: returns False while an action is in progress, otherwise marks one as
		' started; each caller here resets Actflg to False after its hardware call.
		If Actflg = True Then Check2Act = False : Exit Function
		
		Actflg = True
		Check2Act = True
	End Function
	
	'UPGRADE_WARNING: イベント OptionSpeed.CheckedChanged はフォーム フレーム frmMain に移動されました。
	Private Sub OptionSpeed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSpeed.CheckedChanged
		Dim Index As Short
		
		If CBool(eventSender.Checked) = False Then Exit Sub
		
		Index = OptionSpeed.GetIndex(eventSender)
		' SpeedNo keeps the 0-based slot that MoveRelR and CommandSpeed_Click use.
		SpeedNo = Index
		
		If Mode_Ctl = True Then  '制御器の場合
			TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo))
			TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo))
			TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
		Else
			' Reverses the storage scaling: a stored 150000 shows as "1.5".
			TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo) / 100000#)
			TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo) / 100000#)
			TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
		End If
	End Sub
	
	
	' 移動量チェック
	'UPGRADE_WARNING: イベント TextMove_0.Validating はフォーム フレーム frmMain に移動されました。
	Private Sub TextMove_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextMove_0.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim ia As Integer
		Dim Ti As Double
		
		If Mode_Ctl = True Then
			' Upper limit depends on mode; negative values are rejected in both.
			ia = &H7FFFFFF
		Else
			ia = 999999999 'um単位
		End If
		
		
		' Handles TextMove_0 only; the other move boxes are not checked here.
		If IsNumeric(TextMove_0.Text) = False Then
			GoTo ERRLOOP1
		End If

		Ti = CDbl(TextMove_0.Text)
		If Ti < 0 Or Ti > ia Then
			GoTo ERRLOOP1
		End If
		
		
		Exit Sub
		
ERRLOOP1: 
		
		If Language = True Then
			MsgBox("入力エラー (0～" & ia & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			MsgBox("Input error (0->" & ia & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
		
		' Cancelling keeps focus in the box until a valid value is entered.
		Cancel = True
		eventArgs.Cancel = Cancel
	End Sub
	
	' 初速度チェック
	'UPGRADE_WARNING: イベント TextSpeedS.Validating はフォーム フレーム frmMain に移動されました。
	Private Sub TextSpeedS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedS.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim MaxSpeed As Double
		Dim MinSpeed As Double
		Dim MsgStr As String
		Dim ST As Double
		
		' 速度最大値及び最小値の設定１単位:mm/s,
		If Mode_Ctl = True Then
			MaxSpeed = 500000
			MinSpeed = 1
		Else
			MaxSpeed = 9999.99999
			MinSpeed = 0.00001
		End If
		
		' エラーメッセージ作成
		If Language = True Then
			' The message is built before any check so every failure path shows the same limits.
			MsgStr = "初速度エラー (" & MinSpeed & "～" & MaxSpeed & ")"
		Else
			MsgStr = "Initial speed error (" & MinSpeed & "->" & MaxSpeed & ")"
		End If
		
		If IsNumeric(TextSpeedS.Text) = False Then
			MsgBox(MsgStr, MsgBoxStyle.Critical, My.Application.Info.Title)
			' Cancel keeps focus in the box; the jump skips the range check.
			Cancel = True
			GoTo STS_exit
		End If
		
		ST = CDbl(TextSpeedS.Text)
		If ST < MinSpeed Or ST > MaxSpeed Then
			MsgBox(MsgStr, MsgBoxStyle.Critical, My.Application.Info.Title)
			Cancel = True
			GoTo STS_exit
		End If
		
STS_exit: 
		eventArgs.Cancel = Cancel
	End Sub
	
	' 最大速度チェック
	'UPGRADE_WARNING: イベント TextSpeedF.Validating はフォーム フレーム frmMain に移動されました。
	Private Sub TextSpeedF_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedF.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim MaxSpeed As Double
		Dim MinSpeed As Double
		Dim MsgStr As String
		Dim Speed As Double
		
		' 速度最大値及び最小値の設定１単位:mm/s,
		If Mode_Ctl = True Then
			' Same limits as the initial speed; the initial-not-above-fast rule is checked only
			' when CommandSpeed is clicked.
			MaxSpeed = 500000
			MinSpeed = 1
		Else
			MaxSpeed = 9999.99999
			MinSpeed = 0.00001
		End If
		
		' エラーメッセージ作成
		If Language = True Then
			MsgStr = "最大速度エラー (" & MinSpeed & "～" & MaxSpeed & ")"
		Else
			MsgStr = "Fast speed error (" & MinSpeed & "->" & MaxSpeed & ")"
		End If
		
		
		If IsNumeric(TextSpeedF.Text) = False Then
			MsgBox(MsgStr, MsgBoxStyle.Critical, My.Application.Info.Title)
			Cancel = True
			GoTo FTS_exit
		End If
		
		Speed = CDbl(TextSpeedF.Text)
		If Speed < MinSpeed Or Speed > MaxSpeed Then
			MsgBox(MsgStr, MsgBoxStyle.Critical, My.Application.Info.Title)
			Cancel = True
			GoTo FTS_exit
		End If
		
		
FTS_exit: 
		eventArgs.Cancel = Cancel
	End Sub
	
	' 加減速時間チェック
	'UPGRADE_WARNING: イベント TextSpeedR.Validating はフォーム フレーム frmMain に移動されました。
	Private Sub TextSpeedR_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextSpeedR.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Rate As Double
		Dim MsgStr As String
		Dim MaxRate As Integer
		
		' 加減速時間の最大値の設定
		MaxRate = 1000

		
		' エラーメッセージ作成
		If Language = True Then
			MsgStr = "加減速時間エラー (0～" & MaxRate & ")"
		Else
			MsgStr = "Rate time error (0->" & MaxRate & ")"
		End If
		
		
		If IsNumeric(TextSpeedR.Text) = False Then
			MsgBox(MsgStr, MsgBoxStyle.Critical, My.Application.Info.Title)
			Cancel = True
			GoTo FTS_exit
		End If
		
		Rate = CDbl(TextSpeedR.Text)
		If Rate < 0 Or Rate > MaxRate Then
			MsgBox(MsgStr, MsgBoxStyle.Critical, My.Application.Info.Title)
			Cancel = True
			GoTo FTS_exit
		End If
		
FTS_exit: 
		eventArgs.Cancel = Cancel
	End Sub
	
	' 秒数のカウント
	'UPGRADE_WARNING: イベント Timer2.Tick はフォーム フレーム frmMain に移動されました。
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		' Counts ticks; nothing in this handler stops or resets the counter.
		Timer2Count = Timer2Count + 1
	End Sub
	
	' 座標位置表示
	Public Sub Disp_Cpos()


		If Mode_Ctl = True Then  '制御器の場合
			' AxisCpos holds a raw position; only the current axis's label is updated, scaled by
			' 100000 in non-controller mode.
			Label_Position(AxesNo - 1).Text = CStr(AxisCpos(AxesNo))
		Else
			'HITの場合 um->mm
			Label_Position(AxesNo - 1).Text = CStr(AxisCpos(AxesNo) / 100000#)
		End If


	End Sub


	'=========================================================================
	'　機　能：　表示関連の初期化
	'=========================================================================
	Private Sub DispSet()
		Dim Ai As Short

		' All four speed buttons are cleared first so the next line is a real change and raises
		' OptionSpeed_CheckedChanged, which loads slot 0 into the speed boxes.
		For Ai = 0 To 3
			OptionSpeed(Ai).Checked = False 'スピードボタン選択解除
		Next Ai
		SpeedNo = 0
		OptionSpeed(SpeedNo).Checked = True

		' Only one menu item is checked here; the other keeps its designer state.
		If IOInputFlg = True Then
			MnuInputOn.Checked = True
		Else
			MnuInputOff.Checked = True
		End If
	End Sub

	'=========================================================================
	'　機　能：　軸コントロール選択変更時の処理
	'=========================================================================
	Private Sub DispAxisSet()
		Dim sw As Short
		If Mode_Ctl = True Then
			TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo))
			TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo))
			TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
		Else
			' Same reverse scaling as OptionSpeed_CheckedChanged.
			TextSpeedS.Text = CStr(AxisSpeed(AxesNo).SlowS(SpeedNo) / 100000#)
			TextSpeedF.Text = CStr(AxisSpeed(AxesNo).FastS(SpeedNo) / 100000#)
			TextSpeedR.Text = CStr(AxisSpeed(AxesNo).RateS(SpeedNo))
		End If

		' Maps the divisor value to its list position, for example 25 to index 7; a value not in
		' the list leaves the selection unchanged.
		sw = AxisDivide(AxesNo)
		If sw = 1 Then
			ComboDivide.SelectedIndex = 0
		ElseIf sw = 2 Then
			ComboDivide.SelectedIndex = 1
		ElseIf sw = 4 Then
			ComboDivide.SelectedIndex = 2
		ElseIf sw = 5 Then
			ComboDivide.SelectedIndex = 3
		ElseIf sw = 8 Then
			ComboDivide.SelectedIndex = 4
		ElseIf sw = 10 Then
			ComboDivide.SelectedIndex = 5
		ElseIf sw = 20 Then
			ComboDivide.SelectedIndex = 6
		ElseIf sw = 25 Then
			ComboDivide.SelectedIndex = 7
		ElseIf sw = 40 Then
			ComboDivide.SelectedIndex = 8
		ElseIf sw = 50 Then
			ComboDivide.SelectedIndex = 9
		ElseIf sw = 80 Then
			ComboDivide.SelectedIndex = 10
		ElseIf sw = 100 Then
			ComboDivide.SelectedIndex = 11
		ElseIf sw = 125 Then
			ComboDivide.SelectedIndex = 12
		ElseIf sw = 200 Then
			ComboDivide.SelectedIndex = 13
		ElseIf sw = 250 Then
			ComboDivide.SelectedIndex = 14
		End If
	End Sub


	'=========================================================================
	'　機　能：　各表示項目をコントローラーの状態に合わせて更新する
	'=========================================================================
	Private Sub DispAllAxisCondition()
		Dim Ai As Short

		If std_IsTestable = False Then Exit Sub
		' Gets speed slow, speed fast, rate time.

		If Mode_Ctl = True Then  '制御器の場合
			' The alarm lamp is refreshed before its colour is read, so Ready and Busy follow the
			' current alarm state: no alarm gives Ready on and Busy off, an alarm turns both off.
			For Ai = 1 To 3
				DispSpeedCondition(Ai)
				DispAlarmCondition(Ai)


				If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(Ai - 1).BackColor) = COLOR_ALARM_OFF Then
					ObjShapeBusy(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'コントロールカラー
					ObjShapeReady(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
				Else
					ObjShapeBusy(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'コントロールカラー
					ObjShapeReady(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'コントロールカラー
				End If
			Next Ai
		Else 'HITの場合
			For Ai = 1 To 3
				DispSpeedCondition_HIT(Ai)
				DispAlarmCondition(Ai)

				If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(Ai - 1).BackColor) = COLOR_ALARM_OFF Then
					ObjShapeBusy(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'コントロールカラー
					ObjShapeReady(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
				Else
					ObjShapeBusy(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'コントロールカラー
					ObjShapeReady(Ai - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'コントロールカラー
				End If
			Next Ai
		End If
	End Sub

	'=========================================================================
	'　機　能：　スレーブ速度F の状態を表示
	'=========================================================================
	Private Sub DispSpeedCondition(ByRef Ano As Short)
		Dim Info As String
		Dim Ci As String
		Dim Spos As Short
		Dim Epos As Short
		
		' Gets speed slow
		Info = std_InsideInformation(Mark204.xInsideInformation.SpeedFast, CType(Ano, Mark204.AxisNumber4W), 1)
		' Takes the text between the first "F" and the first "R" of the reply, so a reply such as
		' "S100F2000R50" shows "2000"; a reply missing either letter shows "?".
		Spos = InStr(Info, "F")
		If Spos = 0 Then
			GoTo Err_Et
		End If
		
		' Gets speed fast and rate speed time.
		Epos = InStr(Info, "R")
		If Epos = 0 Then
			GoTo Err_Et
		End If
		
		Ci = Mid(Info, Spos + 1, Epos - Spos - 1)
		
		ObjLabelSlaveSpeedF(Ano - 1).Text = Ci
		Exit Sub
		
' Both parse failures end here and show "?" rather than leaving the old value.
Err_Et:
		Ci = "?"
		
		ObjLabelSlaveSpeedF(Ano - 1).Text = Ci
	End Sub

	'=========================================================================
	'　機　能：　スレーブ速度F の状態を表示
	'　　　　　　　HITは 最大速度のみの モードなので，ラベルをマージ・
	'=========================================================================
	Private Sub DispSpeedCondition_HIT(ByRef Ano As Short)
		Dim Info As String
		Dim Ci As String
		Dim ary() As String


		' Gets speed fast data
		Info = std_InsideInformation(Mark204.xInsideInformation.SpeedFast, CType(Ano, Mark204.AxisNumber4W), 1)
		' An empty reply is shown as "?".
		If Info = "" Then  '高速場合戻り値は ""になる
			GoTo Err_Et
		End If

		ary = Split(Info, ",")
		' Needs exactly three comma-separated fields; the middle one is the speed, so "a,2500,b"
		' shows 2.5.
		If UBound(ary) <> 2 Then '戻り値が配列がおかしい場合
			GoTo Err_Et
		End If
		Ci = ary(1)
		' mmの値に変換 (１単位は um なので１/１０００)
		ObjLabelSlaveSpeedF(Ano - 1).Text = CStr(CDbl(Ci) / 1000#)

		Exit Sub

Err_Et:
		Ci = "?"
		ObjLabelSlaveSpeedF(Ano - 1).Text = Ci
	End Sub

	'=========================================================================
	'　機　能：　スレーブ除数 の状態を表示
	'=========================================================================
	Private Sub DispDivideCondition(ByRef Ano As Short)
		Dim Ci As String

		
		Ci = std_InsideInformation(Mark204.xInsideInformation.Divide, CType(Ano, Mark204.AxisNumber4W), 1)
		
		' The reply is shown as returned unless it is "NG", which shows "?".
		If Not Ci = "NG" Then
			ObjLabelSlaveDivide(Ano - 1).Text = Ci
		Else
			ObjLabelSlaveDivide(Ano - 1).Text = "?"
		End If
	End Sub
	
End Class
