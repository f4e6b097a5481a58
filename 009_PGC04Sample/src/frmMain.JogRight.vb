' Drives each axis in the positive direction for as long as a jog button is held. There is one
' button array per speed set (0 to 3), and each array has one button per axis. A MouseDown handler
' finds the axis from the pressed button, locks the rest of the form, loads that speed set's
' dynamics and starts a continuous move. It then waits for the axis before unlocking the form and
' clearing Actflg. The matching MouseUp handler only raises WR_Move_Stp, the flag the MouseDown
' path cleared before starting, while the terminal menu waits on Actflg and SetToolTip fills in
' Japanese or English hints.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Variable Declaration"
#End Region

#Region "Control array"
#End Region

	''' <summary>
	''' Jog handler for speed set 0; the other three MouseDown handlers repeat these steps and
	''' differ only in their button array and the value given to s. For example, pressing
	''' CommandJogR_0(2) yields AxesNo 3. GroupBox_Axis(2) then stays lit while
	''' AxisSpeed(3).SlowS(0), FastS(0) and RateS(0) set the dynamics of axis 3.
	''' </summary>
	Private Sub CommandJogR_0_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer
		Dim s As Short
		Dim Move_V As Integer
		'押されたボタンの軸番号を検出
		For k = 0 To CommandJogR_0.Length - 1
			' The index of the sender in the array is the zero-based axis, so AxesNo is one
			' larger. AxisSpeed, AxesCtl and AxesHit are indexed by AxesNo, while the control
			' arrays use AxesNo - 1. If no element matches, AxesNo keeps whatever value it last
			' held.
			If CommandJogR_0(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		'各軸使用可能かチェック
		If std_IsTestable = False Then Exit Sub
		'押されたJOG＆M/Cボタンの応答チェック
		If Check2Act() = False Then Exit Sub
		' s picks the speed set inside the axis's AxisSpeed entry; it is fixed per handler, 0
		' here.
		s = 0
		'I/O表示を停止する
		Call TimerIOEnable(False)
		'ボタン押下による操作を無効にする
		Call CtlEnable(False)
		' The whole form is disabled first so that the lines below can switch back on just the
		' controls for the moving axis; reversing this order would leave those controls disabled
		' too.
		Call MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		'座標表示を停止する
		Call TimerPositionEnable(False)
		'表示を明確にする
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		'押されたボタンと停止ボタンを有効にする
		CommandJogR_0(AxesNo - 1).Enabled = True
		' The stop button stays usable during the jog, next to the pressed button.
		Button_Stop(AxesNo - 1).Enabled = True
		'停止フラグをクリアする
		WR_Move_Stp = False
		' A very large positive amount used as the move target, so the axis keeps travelling in
		' this direction until it is stopped rather than reaching the target.
		Move_V = 100000000
		' Mode_Ctl selects between two controller paths. std_SetSpeed with AxesCtl takes nine
		' fixed numbers after the speed set's slow, fast and rate values, while std_SetSpeed_HIT
		' with AxesHit takes only those three speed set values.
		If Mode_Ctl = True Then
			'ダイナミックスを設定します
			std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			'指定軸を連続送りモードで動作開始します
			AxesCtl(AxesNo).Move(Move_V)
			'速度状態を表示
			Call DispSpeedCondition(AxesNo)
		Else
			'ダイナミックスを設定します
			std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s))
			'指定軸を連続送りモードで動作開始します
			AxesHit(AxesNo).Move(Move_V)
			'速度状態を表示
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		' Gives the move 100 ms to start before the handler waits on the axis. The wait runs
		' inside this handler, so the form stays locked until Wait_Ready_HIT returns.
		System.Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		'警報チェック
		Call DispAlarmCondition(AxesNo)
		'I/O表示とボタン押下を戻す
		Call TimerIOEnable(True)
		' After the wait and the alarm display, the form is unlocked in the reverse of the order
		' it was locked.
		Call CtlEnable(True)
		Call MenuEnable(True)
		'軸の状態を表示する
		Call DispAxisReadyBusy(AxesNo)
		'座標表示を再開する
		Call TimerPositionEnable(True)
		' Clearing Actflg here is what lets MnuTerminal_Click leave its wait loop. The early Exit
		' Sub paths above return before this line and leave Actflg as it was.
		Actflg = False
	End Sub

	''' <summary>
	''' Finds the axis the same way as MouseDown, then only sets WR_Move_Stp. No motion command is
	''' sent from here, so ending the jog depends on code that reads this flag.
	''' </summary>
	Private Sub CommandJogR_0_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer

		'押されたJOG＆M/Cボタンを検出
		For k = 0 To CommandJogR_0.Length - 1
			If CommandJogR_0(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		If std_IsTestable = False Then Exit Sub
		WR_Move_Stp = True
	End Sub

	''' <summary>
	''' Same sequence as CommandJogR_0_MouseDown, using the CommandJogR_1 array and speed set 1.
	''' </summary>
	Private Sub CommandJogR_1_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer
		Dim s As Short
		Dim Move_V As Integer
		For k = 0 To CommandJogR_1.Length - 1
			If CommandJogR_1(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		' Both checks return before anything is locked or changed, so a refused press leaves the
		' form as it was.
		If std_IsTestable = False Then Exit Sub
		If Check2Act() = False Then Exit Sub
		s = 1
		Call TimerIOEnable(False)
		Call CtlEnable(False)
		Call MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		Call TimerPositionEnable(False)
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogR_1(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		Move_V = 100000000
		If Mode_Ctl = True Then
			std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(Move_V)
			Call DispSpeedCondition(AxesNo)
		Else
			std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s))
			AxesHit(AxesNo).Move(Move_V)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		System.Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		Call TimerIOEnable(True)
		Call CtlEnable(True)
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		Call TimerPositionEnable(True)
		Actflg = False
	End Sub

	''' <summary>
	''' Release handler for speed set 1, identical in effect to CommandJogR_0_MouseUp: it only
	''' raises WR_Move_Stp.
	''' </summary>
	Private Sub CommandJogR_1_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer

		For k = 0 To CommandJogR_1.Length - 1
			If CommandJogR_1(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		If std_IsTestable = False Then Exit Sub
		WR_Move_Stp = True
	End Sub

	''' <summary>
	''' Same sequence as CommandJogR_0_MouseDown, using the CommandJogR_2 array and speed set 2.
	''' </summary>
	Private Sub CommandJogR_2_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer
		Dim s As Short
		Dim Move_V As Integer
		For k = 0 To CommandJogR_2.Length - 1
			If CommandJogR_2(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		If std_IsTestable = False Then Exit Sub
		If Check2Act() = False Then Exit Sub
		s = 2
		Call TimerIOEnable(False)
		Call CtlEnable(False)
		Call MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		Call TimerPositionEnable(False)
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogR_2(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		Move_V = 100000000
		If Mode_Ctl = True Then
			std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(Move_V)
			Call DispSpeedCondition(AxesNo)
		Else
			std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s))
			AxesHit(AxesNo).Move(Move_V)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		System.Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		Call TimerIOEnable(True)
		Call CtlEnable(True)
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		Call TimerPositionEnable(True)
		Actflg = False
	End Sub

	''' <summary>
	''' Release handler for speed set 2; it only raises WR_Move_Stp once the axis is testable.
	''' </summary>
	Private Sub CommandJogR_2_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer

		For k = 0 To CommandJogR_2.Length - 1
			If CommandJogR_2(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		If std_IsTestable = False Then Exit Sub
		WR_Move_Stp = True
	End Sub

	''' <summary>
	''' Same sequence as CommandJogR_0_MouseDown, using the CommandJogR_3 array and speed set 3.
	''' </summary>
	Private Sub CommandJogR_3_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer
		Dim s As Short
		Dim Move_V As Integer
		For k = 0 To CommandJogR_3.Length - 1
			If CommandJogR_3(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		If std_IsTestable = False Then Exit Sub
		If Check2Act() = False Then Exit Sub
		s = 3
		Call TimerIOEnable(False)
		Call CtlEnable(False)
		Call MenuEnable(False)
		Call DispShapeReady(AxesNo, False)
		Call TimerPositionEnable(False)
		GroupBox_Axis(AxesNo - 1).Enabled = True
		Label_Position(AxesNo - 1).Enabled = True
		Label_PosiUnit(AxesNo - 1).Enabled = True
		CommandJogR_3(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Enabled = True
		WR_Move_Stp = False
		Move_V = 100000000
		If Mode_Ctl = True Then
			std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(Move_V)
			Call DispSpeedCondition(AxesNo)
		Else
			std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(s), AxisSpeed(AxesNo).FastS(s), AxisSpeed(AxesNo).RateS(s))
			AxesHit(AxesNo).Move(Move_V)
			Call DispSpeedCondition_HIT(AxesNo)
		End If
		System.Threading.Thread.Sleep(100)
		Call Wait_Ready_HIT(AxesNo)
		Call DispAlarmCondition(AxesNo)
		Call TimerIOEnable(True)
		Call CtlEnable(True)
		Call MenuEnable(True)
		Call DispAxisReadyBusy(AxesNo)
		Call TimerPositionEnable(True)
		Actflg = False
	End Sub

	''' <summary>
	''' Release handler for speed set 3; it only raises WR_Move_Stp once the axis is testable.
	''' </summary>
	Private Sub CommandJogR_3_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim k As Integer

		For k = 0 To CommandJogR_3.Length - 1
			If CommandJogR_3(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next
		If std_IsTestable = False Then Exit Sub
		WR_Move_Stp = True
	End Sub

	''' <summary>
	''' Opens the terminal dialog only once no action is marked active through Actflg. The periodic
	''' I/O and position timers stay stopped while it is open.
	''' </summary>
	Private Sub MnuTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuTerminal.Click
		Call TimerIOEnable(False)
		Call TimerPositionEnable(False)
		' DoEvents keeps the message loop running while waiting, so a pending handler can finish
		' and clear Actflg. If Actflg never becomes False, the loop does not end.
		Do While Actflg = True
			System.Windows.Forms.Application.DoEvents()
		Loop
		' ShowDialog is modal, so the lines after it run only once the terminal form has been
		' closed.
		TerminalForm.ShowDialog()
		' TerminalEnd_Flg is reset after the dialog closes and before the timers are started
		' again.
		TerminalEnd_Flg = False
		Call TimerIOEnable(True)
		Call TimerPositionEnable(True)
	End Sub

	''' <summary>
	''' Builds a new ToolTip owned by the form's components container. It then assigns hint text to
	''' the speed inputs, the info frames, the I/O menu items and every per-axis control.
	''' </summary>
	Private Sub SetToolTip()
		Dim k As Short
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)

		' Language True selects the Japanese texts and False the English ones; both branches cover
		' the same set of controls.
		If Language = True Then
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_0, "設定する速度を選択します")
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_1, "設定する速度を選択します")
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_2, "設定する速度を選択します")
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_3, "設定する速度を選択します")
			Me.ToolTip1.SetToolTip(Me.TextSpeedS, "最少速度を入力します")
			Me.ToolTip1.SetToolTip(Me.TextSpeedF, "最大速度を入力します")
			Me.ToolTip1.SetToolTip(Me.TextSpeedR, "加減速時間を入力します")
			Me.ToolTip1.SetToolTip(Me.CommandSpeed, "クリックすると速度を設定します")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_0, "各軸の情報を表示します")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_1, "各軸の情報を表示します")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_2, "各軸の情報を表示します")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_3, "各軸の情報を表示します")
			Me.ToolTip1.SetToolTip(Me.FrameIO, "I/O信号の状態を表示します")
			Me.MnuInputOn.ToolTipText = "チェックするとI/O信号を入力します"
			Me.MnuInputOff.ToolTipText = "チェックするとI/O信号を入力しません"
			Me.MnuOutput.ToolTipText = "クリックするとI/O出力画面が表示されます"
			' Four axes, indices 0 to 3, so each per-axis control array must hold at least four
			' elements. Jog buttons for all four speed sets share one hint, and so do move
			' buttons.
			For k = 0 To 3
				Me.ToolTip1.SetToolTip(Me.Label_Position(k), "現在位置")
				Me.ToolTip1.SetToolTip(Me.Button_Stop(k), "停止します")
				Me.ToolTip1.SetToolTip(Me.Button_Origin(k), "機械原点へ移動します")
				Me.ToolTip1.SetToolTip(Me.Button_Return0(k), "0位置へ移動します")
				Me.ToolTip1.SetToolTip(Me.Button_Set0(k), "現在位置を0にします")
				Me.ToolTip1.SetToolTip(Me.ComboMove(k), "相対移動または絶対移動を選択します")
				Me.ToolTip1.SetToolTip(Me.TextMove(k), "移動量を入力します")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_0(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_1(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_2(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_3(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_0(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_1(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_2(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_3(k), "指定速度で入力された移動量分相対移動します。" & vbNewLine & "または入力された位置へ絶対移動します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_0(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_1(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_2(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_3(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_0(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_1(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_2(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_3(k), "マウス左ボタンを押している間指定速度で移動します。" & vbNewLine & "ボタンを離すと停止します。")
			Next
		Else
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_0, "Choose speed to set")
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_1, "Choose speed to set")
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_2, "Choose speed to set")
			Me.ToolTip1.SetToolTip(Me._OptionSpeed_3, "Choose speed to set")
			Me.ToolTip1.SetToolTip(Me.TextSpeedS, "Enter minimum speed")
			Me.ToolTip1.SetToolTip(Me.TextSpeedF, "Enter maximum speed")
			Me.ToolTip1.SetToolTip(Me.TextSpeedR, "Enter acceleration time")
			Me.ToolTip1.SetToolTip(Me.CommandSpeed, "Set the speed")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_0, "Display each axial information")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_1, "Display each axial information")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_2, "Display each axial information")
			Me.ToolTip1.SetToolTip(Me._FrameInfo_3, "Display each axial information")
			Me.ToolTip1.SetToolTip(Me.FrameIO, "Display the state of the I/O signal")
			Me.MnuInputOn.ToolTipText = "Input an I/O signal when you check it."
			Me.MnuInputOff.ToolTipText = "Not input an I/O signal when you check it."
			Me.MnuOutput.ToolTipText = "I/O output screen is displayed when you click it."
			' Same per-axis loop as the Japanese branch, with English text for each control.
			For k = 0 To 3
				Me.ToolTip1.SetToolTip(Me.Label_Position(k), "Current position")
				Me.ToolTip1.SetToolTip(Me.Button_Stop(k), "Stop the stage")
				Me.ToolTip1.SetToolTip(Me.Button_Origin(k), "Move to the machine origin")
				Me.ToolTip1.SetToolTip(Me.Button_Return0(k), "Move to the 0 position")
				Me.ToolTip1.SetToolTip(Me.Button_Set0(k), "Set the current position to zero")
				Me.ToolTip1.SetToolTip(Me.ComboMove(k), "Choose relative movement or absolute movement")
				Me.ToolTip1.SetToolTip(Me.TextMove(k), "Enter the amount of movement")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_0(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_1(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_2(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveL_3(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_0(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_1(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_2(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandMoveR_3(k), "Move relatively quantity of input movement at designated speed." & vbNewLine & "Or move to the input position absolutely.")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_0(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_1(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_2(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogL_3(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_0(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_1(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_2(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
				Me.ToolTip1.SetToolTip(Me.CommandJogR_3(k), "While you hold down the left mouse button, the stage will go at designated speed." & vbNewLine & "Stop when you release the button.")
			Next
		End If

	End Sub
End Class
