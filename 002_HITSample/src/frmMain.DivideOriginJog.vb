' Runs the commands for the selected axis AxesNo: setting the step division, returning to position
' zero, and jogging in either direction while a button is held. The divide, origin and jog-press
' handlers first pass the std_IsTestable and Check2Act gates. They then turn off the IO timer,
' controls, menus, ready shape and position timer, send the command, and clear Actflg. Each
' command goes to AxesCtl when Mode_Ctl is True and to AxesHit otherwise, and each object has its
' own display routines. A jog press starts a distant move at a speed chosen by the button's index,
' and the release stops the stage.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' With Language True, Unit.Text gets Japanese text for Unittype 0, 1 or 2, and any other
	''' Unittype leaves the label unchanged. With Language False, Set_Language takes over instead.
	''' </summary>
	Private Sub Set_Fontvalue()
		On Error Resume Next
		If Language = True Then
			If Unittype = 0 Then
				Unit.Text = "パルス"
			Else
				If Unittype = 1 Then
					Unit.Text = "μm"
				Else
					If Unittype = 2 Then
						Unit.Text = "角度"
					End If
				End If
			End If
		Else
			Set_Language()
		End If
	End Sub
	
	Private Sub CmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEnd.Click
		Me.Close()
	End Sub
	'ＯＫ
	Private Sub CommandDivide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandDivide.Click
		Dim Wcmb As Short
		
		'試験中か試験準備完了でなければメソッドを抜ける
		If std_IsTestable = False Then Exit Sub
		
		' Both gates come before any locking, so an early exit leaves the controls and timers as
		' they were.
		If Check2Act = False Then Exit Sub
		
		' DivideUnlock re-enables these same five items, and it is reached on success as well as
		' on a conversion error.
		TimerIOEnable(False)
		CtlEnable(False)
		MenuEnable(False)
		DispShapeReady(AxesNo, False)
		TimerPositionEnable(False)
		
		' Option Strict is off, so the combo text is converted to Short implicitly. Text that is
		' not numeric, or is outside the Short range, sends nothing and goes to DivideUnlock,
		' which unlocks the controls and timers.
		On Error GoTo DivideUnlock
		Wcmb = ComboDivide.Text
		' Restoring normal error handling here means errors from SetStepDivision are not sent to
		' DivideUnlock.
		On Error GoTo 0
		If Mode_Ctl Then
			AxesCtl(AxesNo).SetStepDivision(Wcmb)
			DispDivideCondition(AxesNo)
		Else
			AxesHit(AxesNo).SetStepDivision(Wcmb)
			DispDivideCondition_HIT(AxesNo)
		End If
		
		DispAlarmCondition(AxesNo)
		
' Success also falls through to this label, so Actflg is cleared and the form is unlocked on both
' paths.
DivideUnlock:
		Actflg = False
		
		TimerIOEnable(True)
		CtlEnable(True)
		MenuEnable(True)
		DispShapeReady(AxesNo, True)
		TimerPositionEnable(True)
		
	End Sub
	
	''' <summary>
	''' The axis is commanded with the negated current position. For example, GetPosition returning
	''' 1500 makes Wpos -1500, which is passed to Move.
	''' </summary>
	Private Sub CommandLogicalOrigin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandLogicalOrigin.Click
		Dim Wpos As Integer
		Dim Ipos As Integer
		
		'試験中か試験準備完了でなければメソッドを抜ける
		If std_IsTestable = False Then Exit Sub
		If Check2Act = False Then Exit Sub
		
		TimerIOEnable(False)
		CtlEnable(False)
		MenuEnable(False)
		DispShapeReady(AxesNo, False)
		TimerPositionEnable(False)
		
		If Mode_Ctl = True Then
			Ipos = AxesCtl(AxesNo).GetPosition
		Else
			Ipos = AxesHit(AxesNo).GetPosition
		End If
		Wpos = CInt(Ipos) * - 1
		If Mode_Ctl = True Then
			AxesCtl(AxesNo).Move(Wpos)
		Else
			AxesHit(AxesNo).Move(Wpos)
		End If
		
		DispAlarmCondition(AxesNo)
		
		DispAxisReadyBusy(AxesNo)
		
		' Controls and timers come back only when the ready shape's colour, refreshed by
		' DispAxisReadyBusy, equals OLE colour 8454016. Actflg is cleared either way.
		If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = 8454016 Then
			TimerIOEnable(True)
			CtlEnable(True)
			MenuEnable(True)
			TimerPositionEnable(True)
		End If
		
		Actflg = False
	End Sub
	
	'＋ＯＫ
	Private Sub CommandJogL_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' Integer division maps MouseButtons Left (&H100000) to 1 and Right (&H200000) to 2. Shift
		' (&H10000), Control (&H20000) and Alt (&H40000) become 1, 2 and 4.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		' The button's place in CommandJogL picks both the button and the speed entries in AxisSpeed.
		Dim Index As Short = Array.IndexOf(CommandJogL, eventSender)
		Dim Wpos As Integer
		
		'試験中か試験準備完了でなければメソッドを抜ける
		If std_IsTestable = False Then Exit Sub
		If Check2Act = False Then Exit Sub
		
		TimerIOEnable(False)
		CtlEnable(False)
		MenuEnable(False)
		DispShapeReady(AxesNo, False)
		TimerPositionEnable(False)
		
		' Only the pressed button is re-enabled after CtlEnable(False), because a disabled
		' WinForms control receives no mouse events and its MouseUp must reach StopStage.
		CommandJogL(Index).Enabled = True
		' This distant minus target keeps the axis running until the release handler stops it.
		Wpos = - 100000000
		
		If Mode_Ctl = True Then
			' The slow, fast and rate values come from the AxisSpeed entries at Index. The HIT
			' variant takes the zero-based AxesNo - 1 and only these three speeds.
			std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(Wpos)
			DispSpeedCondition(AxesNo)
		Else
			std_SetSpeed_HIT(AxesNo - 1, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
			AxesHit(AxesNo).Move(Wpos)
			DispSpeedCondition_HIT(AxesNo)
		End If
		
		DispAlarmCondition(AxesNo)
		
		' The form is unlocked right after Move returns, with no colour check as in the origin
		' handler.
		TimerIOEnable(True)
		CtlEnable(True)
		MenuEnable(True)
		DispAxisReadyBusy(AxesNo)
		TimerPositionEnable(True)
		
		Actflg = False
	End Sub
	
	''' <summary>
	''' On release, the selected axis is stopped. Only std_IsTestable gates this, and nothing is
	''' locked.
	''' </summary>
	Private Sub CommandJogL_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		Dim Index As Short = Array.IndexOf(CommandJogL, eventSender)
		
		'試験中か試験準備完了でなければメソッドを抜ける
		If std_IsTestable = False Then Exit Sub
		
		If Mode_Ctl = True Then
			AxesCtl(AxesNo).StopStage()
		Else
			AxesHit(AxesNo).StopStage()
		End If
	End Sub
	
	'ＯＫ
	Private Sub CommandJogR_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		' Mirrors CommandJogL_MouseDown, using the CommandJogR array and a plus direction target.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		Dim Index As Short = Array.IndexOf(CommandJogR, eventSender)
		Dim Wpos As Integer
		
		'試験中か試験準備完了でなければメソッドを抜ける
		If std_IsTestable = False Then Exit Sub
		If Check2Act = False Then Exit Sub
		
		TimerIOEnable(False)
		CtlEnable(False)
		MenuEnable(False)
		DispShapeReady(AxesNo, False)
		TimerPositionEnable(False)
		
		CommandJogR(Index).Enabled = True
		' This distant plus target keeps the axis running until CommandJogR_MouseUp stops it.
		Wpos = 100000000
		If Mode_Ctl = True Then
			std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			AxesCtl(AxesNo).Move(Wpos)
			DispSpeedCondition(AxesNo)
		Else
			std_SetSpeed_HIT(AxesNo - 1, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
			AxesHit(AxesNo).Move(Wpos)
			DispSpeedCondition_HIT(AxesNo)
		End If
		
		DispAlarmCondition(AxesNo)
		TimerIOEnable(True)
		CtlEnable(True)
		MenuEnable(True)
		DispAxisReadyBusy(AxesNo)
		TimerPositionEnable(True)
		
		Actflg = False
	End Sub
	
	''' <summary>
	''' Mirrors CommandJogL_MouseUp for the CommandJogR buttons.
	''' </summary>
	Private Sub CommandJogR_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		Dim Index As Short = Array.IndexOf(CommandJogR, eventSender)
		
		'試験中か試験準備完了でなければメソッドを抜ける
		If std_IsTestable = False Then Exit Sub
		
		If Mode_Ctl = True Then
			AxesCtl(AxesNo).StopStage()
		Else
			AxesHit(AxesNo).StopStage()
		End If
	End Sub
End Class
