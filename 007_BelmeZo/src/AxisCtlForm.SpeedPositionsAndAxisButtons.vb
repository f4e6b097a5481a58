' Handles the speed, stored-position and per-axis motion buttons of the axis control form, all
' sharing the form-level state: AxesNo (the selected axis), the SlowS/FastS/RateS arrays indexed
' by axis 1 to 4, RangeS, AxisCpos and the busy flag Actflg. Most handlers work out AxesNo from
' the clicked button's index in its control array, then return early unless std_IsTestable is
' True. Motion handlers claim Actflg through Check2Act first and clear it when they finish. Speed
' changes go through one Controller-dependent dispatch to std_SetSpeed, and the result is then
' shown on the speed labels.
Option Strict Off
Option Explicit On
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
	
	Private Sub SpeedCmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpeedCmd.Click
		Dim Index As Short = SpeedCmd.GetIndex(eventSender)
		
		If inperr = True Then Exit Sub '0.6.2
		
		If Controller = 28 OrElse Controller = 41 Then Exit Sub
		
		' The Leave handlers of any enabled Range, Slow, Fast and Rate fields run first, so that
		' values still being typed reach the speed arrays before they are sent.
		If Range(0).Enabled = True Then Call Range_Leave(Range.Item(0), New System.EventArgs())
		If Slow(0).Enabled = True Then Call Slow_Leave(Slow.Item(0), New System.EventArgs())
		If Fast(0).Enabled = True Then Call Fast_Leave(Fast.Item(0), New System.EventArgs())
		If Rate_Renamed(0).Enabled = True Then Call Rate_Renamed_Leave(Rate_Renamed.Item(0), New System.EventArgs())
		If std_IsTestable = False Then Return
		' Controller codes 1 to 7 and 23 to 25 get all four axes' own values, and AxesNo is passed
		' as the first argument. Every other code passes fixed values for the axes it does not
		' use.
		If Controller >= 1 And Controller <= 7 Then '0.6.1
			Call std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
		ElseIf Controller >= 23 And Controller <= 25 Then 'ver0.5.2
			Call std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
		Else
			'ver0.7.0
			Dim MN2 As TORVORIO02A.MN2Range = RangeS
			' For codes 9, 10 and 8 without Mode_102, RangeS is converted to an MN2Range and
			' replaces the axis number as the first argument. Code 10 sends zero slow speed and
			' zero rate for both axes.
			Select Case Controller
				Case 10 '0.8.1
					Call std_SetSpeed(MN2, 0, FastS(1), 0, 0, FastS(2), 0, 750, 7500, 200, 1000, 10000, 200)
				Case 9
					Call std_SetSpeed(MN2, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200) '0.5.2
				Case 8
					If Mode_102 = True Then
						Call std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200) '0.6.1 'ver0.6.1
					Else
						Call std_SetSpeed(MN2, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
					End If
				Case Else
					Call std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			End Select
		End If
		' Check_OPT_Dev controllers show only the slow value. Other controllers show an S/F/R
		' string; for example, slow 500, fast 5000 and rate 200 become "S500F5000R200".
		If Check_OPT_Dev(Controller) = True Then
			Speed.Item(0).Text = SlowS(AxesNo)
		Else
			'ver0.7.0
			Speed.Item(0).Text = "S" & CStr(SlowS(AxesNo)) & "F" & CStr(FastS(AxesNo)) & "R" & CStr(RateS(AxesNo)) '0.6.1
		End If
	End Sub
	Private Sub Stop_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Stop_Renamed.Click
		Dim Index As Short = Stop_Renamed.GetIndex(eventSender)
		If std_IsTestable = False Then Return
		' Besides stopping the axis, the handler turns off Timer1 and clears Actflg so a new
		' action can be started afterwards, even if the stop broke off one that was still running.
		AxesCtl(AxesNo).StopStageEmergency() 'ver0.5.1
		Timer1.Enabled = False '0.6.3
		Actflg = False '0.6.3
	End Sub
	Sub Disp_Cpos()
		' In oState_1 the raw count is shown divided by 100000, so 250000 displays as "2.5".
		' Otherwise ConvPulseToUnit converts it.
		If OpenClose(AxesNo) = wState.oState_1 Then 'ver0.7.0
			Label_Position(AxesNo - 1).Text = CStr(AxisCpos(AxesNo) / 100000)
		Else
			Label_Position(AxesNo - 1).Text = CStr(ConvPulseToUnit(AxesNo, CInt(AxisCpos(AxesNo)))) 'ver0.7.0
		End If
		
	End Sub
	'ver0.6.3
	Private Function Check2Act() As Boolean
		' Works as a test-and-set on Actflg. It returns False while an action is in progress.
		' Otherwise it sets the flag and returns True, and the caller must clear Actflg when it is
		' done.
		If Actflg = True Then
			Check2Act = False
		Else
			Actflg = True
			Check2Act = True
		End If
	End Function
	
	Private Sub Set_IniSpeed()
		Dim k As Short
		'ver0.7.0
		Dim m, n, o As Short
		Dim e As String
		
		'ver0.5.3
		For k = 1 To 4
			SlowS(k) = 0
			FastS(k) = 0
			RateS(k) = 0
		Next k
		
		If Controller = 10 Then
			FastS(1) = 2000
			FastS(2) = 2000
		ElseIf Controller = 9 Or Controller = 8 Then 'ver0.5.2
			For k = 1 To 2
				SlowS(k) = 500
				FastS(k) = 5000
				RateS(k) = 200
			Next k
		ElseIf Controller = 16 Or Controller = 17 Or Controller = 14 Or Controller = 15 Then '0.7.0
			For k = 1 To 4
				SlowS(k) = 15
			Next k
		ElseIf Controller = 18 Then 'ver0.7.0
			SlowS(1) = 500
			FastS(1) = 5000
			RateS(1) = 200
		ElseIf Controller = 31 Then
			SlowS(1) = 5000
			FastS(1) = 10000
			RateS(1) = 200
		Else
			'ver0.7.0
			If std_IsTestable = False Then Return
			Dim maxaxis As Short
			If Controller = 1 Or Controller = 2 Or Controller = 23 Or Controller = 25 Or Controller = 45 Then
				maxaxis = 2
			Else
				maxaxis = 4
			End If
			For k = 1 To maxaxis
				' The reply is parsed as a leading character, then slow, "F", fast, "R", rate and
				' Comm_Delimiter. For "S500F5000R200" plus the delimiter: m = 5 gives slow "500",
				' n = 10 gives fast "5000", and o = 14 gives rate "200". Option Strict Off
				' converts each substring into the numeric array.
				e = std_InsideInformation(TORVORIO02A.xInsideInformation.xI_SLOWCurrentDriveRateStartandEndRate, CType(k, TORVORIO02A.AxisNumber4W), 1)
				' An "NG" reply or a missing marker ends the loop, which leaves this axis and all
				' later axes at whatever the earlier assignments gave them.
				If UCase(e) = "NG" Then Exit For
				m = InStr(1, e, "F")
				If m = 0 Then Exit For
				SlowS(k) = Mid(e, 2, m - 2)
				n = InStr(m, e, "R")
				If n = 0 Then Exit For
				FastS(k) = Mid(e, (m + 1), (n - m) - 1)
				o = InStr(n, e, Comm_Delimiter)
				If o = 0 Then Exit For
				RateS(k) = Mid(e, (n + 1), (o - n) - 1)
			Next k
		End If
	End Sub
	
	'********** 0.5.0 ***********
	Private Sub ButtonPG1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPG1.Click
		Dim e As String
		Dim n As Integer
		
		' The stored-position buttons act only for controller code 31.
		If Controller <> 31 Then Exit Sub '0.7.0
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		' AxesNo is saved and restored around DisableControl so that the selected axis is the same
		' after that call.
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		' Only the Stop button is re-enabled and focused, which leaves it the one control usable
		' while the move runs.
		_Stop_0.Enabled = True
		_Stop_0.Focus()
		' The controller moves to stored position 1, and its reply is read back. Characters 2 to
		' 10 of the reply become both the displayed and the cached position.
		If AxesCtl(AxesNo).MovePosition(1) = True Then
			e = AxesCtl(AxesNo).StatusP(1)
			' If there is no reply, or the move returns False, the position is not updated, but
			' the busy flag is still cleared and the controls re-enabled.
			If e Is Nothing Then GoTo Jump
			Position(0).Text = Mid(e, 2, 9)
			AxisCpos(AxesNo) = CLng(Mid(e, 2, 9))
		End If
		
Jump: 
		Actflg = False
		EnableControl(Me)
	End Sub
	
	''' <summary>
	''' Same as ButtonPG1_Click, but for stored position 2.
	''' </summary>
	Private Sub ButtonPG2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPG2.Click
		Dim e As String
		Dim n As Integer
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		_Stop_0.Enabled = True
		_Stop_0.Focus()
		If AxesCtl(AxesNo).MovePosition(2) = True Then
			e = AxesCtl(AxesNo).StatusP(2)
			If e Is Nothing Then GoTo Jump
			Position(0).Text = Mid(e, 2, 9)
			AxisCpos(AxesNo) = CLng(Mid(e, 2, 9))
		End If
		
Jump: 
		Actflg = False
		EnableControl(Me)
	End Sub
	
	''' <summary>
	''' Same as ButtonPG1_Click, but for stored position 3.
	''' </summary>
	Private Sub ButtonPG3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPG3.Click
		Dim e As String
		Dim n As Integer
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		_Stop_0.Enabled = True
		_Stop_0.Focus()
		If AxesCtl(AxesNo).MovePosition(3) = True Then
			e = AxesCtl(AxesNo).StatusP(3)
			If e Is Nothing Then GoTo Jump
			Position(0).Text = Mid(e, 2, 9)
			AxisCpos(AxesNo) = CLng(Mid(e, 2, 9))
		End If
		
Jump: 
		Actflg = False
		EnableControl(Me)
	End Sub
	
	''' <summary>
	''' Same as ButtonPG1_Click, but for stored position 4.
	''' </summary>
	Private Sub ButtonPG4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPG4.Click
		Dim e As String
		Dim n As Integer
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		_Stop_0.Enabled = True
		_Stop_0.Focus()
		If AxesCtl(AxesNo).MovePosition(4) = True Then
			e = AxesCtl(AxesNo).StatusP(4)
			If e Is Nothing Then GoTo Jump
			Position(0).Text = Mid(e, 2, 9)
			AxisCpos(AxesNo) = CLng(Mid(e, 2, 9))
		End If
		
Jump: 
		Actflg = False
		EnableControl(Me)
	End Sub
	
	''' <summary>
	''' Same as ButtonPG1_Click, but for stored position 5.
	''' </summary>
	Private Sub ButtonPG5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPG5.Click
		Dim e As String
		Dim n As Integer
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		_Stop_0.Enabled = True
		_Stop_0.Focus()
		If AxesCtl(AxesNo).MovePosition(5) = True Then
			e = AxesCtl(AxesNo).StatusP(5)
			If e Is Nothing Then GoTo Jump
			Position(0).Text = Mid(e, 2, 9)
			AxisCpos(AxesNo) = CLng(Mid(e, 2, 9))
		End If
		
Jump: 
		Actflg = False
		EnableControl(Me)
	End Sub
	
	''' <summary>
	''' Saves the position currently shown on Label_Position_0 into slot 1. The text is converted to
	''' pulses, and the value the controller reports back is converted to units again for LabelP1.
	''' This handler does not disable the form's controls.
	''' </summary>
	Private Sub ButtonPW1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPW1.Click
		Dim e As String
		Dim pos As Integer
		Dim a As Double
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		Button_Stop_0.Focus()
		
		If Check2Act = False Then Exit Sub
		
		e = Label_Position_0.Text
		pos = ConvUnitToPulse(AxesNo, e)
		
		If AxesCtl(AxesNo).SetPosition(1, pos) = True Then
			e = AxesCtl(AxesNo).StatusP(1)
			If e Is Nothing Then GoTo Jump
			
			' Val reads the leading numeric part of the reply, and CInt turns it into the pulse
			' count.
			a = ConvPulseToUnit(AxesNo, CInt(Val(e)))
			LabelP1.Text = a 'ver0.6.1
		End If
		
Jump: 
		Actflg = False
	End Sub
	
	''' <summary>
	''' Same as ButtonPW1_Click, but stores into slot 2 and shows the result on LabelP2.
	''' </summary>
	Private Sub ButtonP2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonP2.Click
		Dim e As String
		Dim pos As Integer
		Dim a As Double
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		Button_Stop_0.Focus()
		
		If Check2Act = False Then Exit Sub
		
		e = Label_Position_0.Text
		pos = ConvUnitToPulse(AxesNo, e)
		
		If AxesCtl(AxesNo).SetPosition(2, pos) = True Then
			e = AxesCtl(AxesNo).StatusP(2)
			If e Is Nothing Then GoTo Jump
			
			a = ConvPulseToUnit(AxesNo, CInt(Val(e)))
			LabelP2.Text = a 'ver0.6.1
		End If
		
Jump: 
		Actflg = False
	End Sub
	
	''' <summary>
	''' Same as ButtonPW1_Click, but stores into slot 3 and shows the result on LabelP3.
	''' </summary>
	Private Sub ButtonP3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonP3.Click
		Dim e As String
		Dim pos As Integer
		Dim a As Double
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		Button_Stop_0.Focus()
		
		If Check2Act = False Then Exit Sub
		
		e = Label_Position_0.Text
		pos = ConvUnitToPulse(AxesNo, e)
		
		If AxesCtl(AxesNo).SetPosition(3, pos) = True Then
			e = AxesCtl(AxesNo).StatusP(3)
			If e Is Nothing Then GoTo Jump
			
			a = ConvPulseToUnit(AxesNo, CInt(Val(e)))
			LabelP3.Text = a 'ver0.6.1
		End If
		
Jump: 
		Actflg = False
	End Sub
	
	''' <summary>
	''' Same as ButtonPW1_Click, but stores into slot 4 and shows the result on LabelP4.
	''' </summary>
	Private Sub ButtonP4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonP4.Click
		Dim e As String
		Dim pos As Integer
		Dim a As Double
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		Button_Stop_0.Focus()
		
		If Check2Act = False Then Exit Sub
		
		e = Label_Position_0.Text
		pos = ConvUnitToPulse(AxesNo, e)
		
		If AxesCtl(AxesNo).SetPosition(4, pos) = True Then
			e = AxesCtl(AxesNo).StatusP(4)
			If e Is Nothing Then GoTo Jump
			
			a = ConvPulseToUnit(AxesNo, CInt(Val(e)))
			LabelP4.Text = a 'ver0.6.1
		End If
		
Jump: 
		Actflg = False
	End Sub
	
	''' <summary>
	''' Same as ButtonPW1_Click, but stores into slot 5 and shows the result on LabelP5.
	''' </summary>
	Private Sub ButtonP5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonP5.Click
		Dim e As String
		Dim pos As Integer
		Dim a As Double
		
		If Controller <> 31 Then Exit Sub
		
		If std_IsTestable = False Then Return
		
		Button_Stop_0.Focus()
		
		If Check2Act = False Then Exit Sub
		
		e = Label_Position_0.Text
		pos = ConvUnitToPulse(AxesNo, e)
		
		If AxesCtl(AxesNo).SetPosition(5, pos) = True Then
			e = AxesCtl(AxesNo).StatusP(5)
			If e Is Nothing Then GoTo Jump
			
			a = ConvPulseToUnit(AxesNo, CInt(Val(e)))
			LabelP5.Text = a 'ver0.6.1
		End If
		
Jump: 
		Actflg = False
	End Sub
	
	
	Private Sub Button_Speed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k As Integer
		'ver0.7.0
		Dim MN2 As TORVORIO02A.MN2Range
		Dim mpa As Double
		
		'ver0.6.1
		
		If Controller = 28 OrElse Controller = 41 Then Exit Sub
		
		' The clicked button's array index k selects axis k + 1.
		For k = 0 To Button_Speed.Length - 1
			If Button_Speed(k).Equals(eventSender) Then
				AxesNo = k + 1 'ver0.6.1
				Exit For
			End If
		Next k
		
		' The modal dialog is pre-filled with the selected axis's values. The Using block disposes
		' it even when the handler exits early on cancel (Answer False).
		Using speedDlg As frmSpeed = New frmSpeed()
		speedDlg.FastS = FastS(AxesNo)
		speedDlg.SlowS = SlowS(AxesNo)
		speedDlg.RateS = RateS(AxesNo) 'ver0.6.3
		speedDlg.RangeS = RangeS
		speedDlg.ShowDialog()
		
		If speedDlg.Answer = False Then Exit Sub
		
		' Check_OPT_Dev controllers copy the one slow value to axes 1 through
		' Number_of_Active_axis + 1. Other controllers update only the selected axis plus the
		' shared RangeS.
		If Check_OPT_Dev(Controller) = True Then 'ver0.7.0
			For k = 1 To GlobalVariables.Number_of_Active_axis + 1
				SlowS(k) = speedDlg.SlowS
			Next k
		Else
			FastS(AxesNo) = speedDlg.FastS
			SlowS(AxesNo) = speedDlg.SlowS
			RateS(AxesNo) = speedDlg.RateS
			RangeS = speedDlg.RangeS
		End If
		End Using
		
		' For controller code 9, RangeS is chosen from the two fast speeds with 200 as the limit,
		' and each non-default path requires slow and fast of at least 50. When axis 2 does not
		' fit, axis 1's fast and slow are copied over it and the user is warned; rate is not
		' copied. Example: axis 1 at fast 100 and slow 30 with axis 2 at fast 500 gives RangeS 1,
		' and axis 2 becomes 100/30.
		If Controller = 9 Then 'NanomoverX範囲
			If FastS(1) <= 200 Then
				If FastS(2) <= 200 Then
					RangeS = 1
				Else
					If FastS(1) >= 50 And SlowS(1) >= 50 Then
						RangeS = 2
					Else
						RangeS = 1
						FastS(2) = FastS(1)
						SlowS(2) = SlowS(1)
						' Langage picks the Japanese text. Both texts carry the same message.
						If Langage Then
							MsgBox("1軸速度と2軸速度のレンジが不一致のため、" & vbCrLf & "2軸速度を1軸速度と同じに変更しました。", MsgBoxStyle.Exclamation)
						Else
							MsgBox("Because ranges of the 1-axis speed and the 2-axis speed were different," & vbCrLf & "the 2-axis speed was changed at speed same as 1-axis.", MsgBoxStyle.Exclamation)
						End If
					End If
				End If
			Else
				RangeS = 2
				If FastS(2) >= 50 And SlowS(2) >= 50 Then
				Else
					FastS(2) = FastS(1)
					SlowS(2) = SlowS(1)
					If Langage Then
						MsgBox("1軸速度と2軸速度のレンジが不一致のため、" & vbCrLf & "2軸速度を1軸速度と同じに変更しました。", MsgBoxStyle.Exclamation)
					Else
						MsgBox("Because ranges of the 1-axis speed and the 2-axis speed were different," & vbCrLf & "the 2-axis speed was changed at speed same as 1-axis.", MsgBoxStyle.Exclamation)
					End If
				End If
			End If
		End If
		
		If std_IsTestable = False Then Return
		' This is the same controller dispatch used by SpeedCmd_Click, run here on the values just
		' accepted.
		If Controller >= 1 And Controller <= 7 Then '0.6.1
			Call std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
		ElseIf Controller >= 23 And Controller <= 25 Then 'ver0.5.2
			Call std_SetSpeed(AxesNo, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), SlowS(3), FastS(3), RateS(3), SlowS(4), FastS(4), RateS(4))
		Else
			'ver0.7.0
			MN2 = RangeS
			Select Case Controller
				Case 10
					Call std_SetSpeed(MN2, 0, FastS(1), 0, 0, FastS(2), 0, 750, 7500, 200, 1000, 10000, 200)
				Case 9
					Call std_SetSpeed(MN2, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
				Case 8
					If Mode_102 = True Then
						Call std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200) 'ver0.6.1
					Else
						Call std_SetSpeed(MN2, SlowS(1), FastS(1), RateS(1), SlowS(2), FastS(2), RateS(2), 750, 7500, 200, 1000, 10000, 200)
					End If
				Case Else
					Call std_SetSpeed(AxesNo, SlowS(AxesNo), FastS(AxesNo), RateS(AxesNo), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
			End Select
		End If
		
		'ver0.7.0
		If Check_OPT_Dev(Controller) = True Then
			For k = 1 To 4 'ver0.8.0
				Label_Speed(k - 1).Text = CStr(SlowS(k)) 'ver0.6.1
			Next 
		Else
			' The fast speed is shown converted to units. Under controller code 9 both axis labels
			' are rewritten afterwards, because axis 2 may have been overwritten above.
			mpa = ConvPulseToUnit(AxesNo, FastS(AxesNo))
			Label_Speed(AxesNo - 1).Text = CStr(mpa) 'ver0.6.1
		End If
		
		If Controller = 9 Then
			For k = 1 To 2
				'ver0.7.0
				mpa = ConvPulseToUnit(CShort(k), FastS(k))
				Label_Speed(k - 1).Text = CStr(mpa) 'ver0.6.1
			Next k
		End If
	End Sub
	
	''' <summary>
	''' Per-axis version of the emergency stop. It also makes the clicked axis the selected one.
	''' </summary>
	Private Sub Button_Stop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k As Integer
		For k = 0 To Button_Stop.Length - 1
			If Button_Stop(k).Equals(eventSender) Then
				AxesNo = k + 1
				Exit For
			End If
		Next k
		
		If std_IsTestable = False Then Return
		AxesCtl(AxesNo).StopStageEmergency() 'ver0.5.0
		Timer1.Enabled = False '0.6.3
		Actflg = False '0.6.3
	End Sub
	
	Private Sub Button_Origin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k, n As Integer
		
		For k = 0 To Button_Origin.Length - 1
			If Button_Origin(k).Equals(eventSender) Then
				AxesNo = CShort(k + 1)
				Exit For
			End If
		Next 
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		
		'ver0.7.0
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		' WR_Move_Stp is cleared before each move starts.
		WR_Move_Stp = False
		' ReturnOrigin is called synchronously, so the controls are re-enabled and Actflg is
		' cleared only after it returns.
		AxesCtl(AxesNo).ReturnOrigin(False)
		EnableControl(Me)
		Actflg = False
	End Sub
	
	Private Sub Button_Return0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k, n As Integer
		
		For k = 0 To Button_Return0.Length - 1
			If Button_Return0(k).Equals(eventSender) Then
				AxesNo = CShort(k + 1)
				Exit For
			End If
		Next 
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		
		'ver0.7.0
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		WR_Move_Stp = False
		' The cached position is passed in as an integer count.
		AxesCtl(AxesNo).ReturnLogicalOrigin(CInt(AxisCpos(AxesNo)))
		EnableControl(Me)
		' This runs after EnableControl, so for controller codes 28 and 41 these four buttons end
		' up disabled whatever EnableControl set.
		If Controller = 28 OrElse Controller = 41 Then
			Button_LeftF_0.Enabled = False
			Button_RightF_0.Enabled = False
			Button_LeftF_1.Enabled = False
			Button_RightF_1.Enabled = False
		End If
		Actflg = False
	End Sub
	
	''' <summary>
	''' Zeroes the position on the controller, the label and AxisCpos. Actflg is neither claimed nor
	''' cleared here.
	''' </summary>
	Private Sub Button_Set0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k, n As Integer
		For k = 0 To Button_Set0.Length - 1
			If Button_Set0(k).Equals(eventSender) Then
				AxesNo = CShort(k + 1)
				Exit For
			End If
		Next k
		
		If std_IsTestable = False Then Return
		
		'ver0.7.0
		n = AxesNo
		DisableControl(Me)
		AxesNo = n
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		
		AxesCtl(AxesNo).ResetPosition()
		Label_Position(AxesNo - 1).Text = "0"
		AxisCpos(AxesNo) = 0
		EnableControl(Me)
		If Controller = 28 OrElse Controller = 41 Then
			Button_LeftF_0.Enabled = False
			Button_RightF_0.Enabled = False
			Button_LeftF_1.Enabled = False
			Button_RightF_1.Enabled = False
		End If
	End Sub
	
	Private Sub Button_Left_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k, n As Integer
		
		For k = 0 To Button_Left.Length - 1
			If Button_Left(k).Equals(eventSender) Then
				AxesNo = CShort(k + 1) 'ver0.6.1
				Exit For
			End If
		Next k
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		
		'ver0.7.0
		n = AxesNo
		DisableControl(Me)
		AxesNo = n 'ver0.6.1
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		WR_Move_Stp = False
		' The left button moves by the negated step, so a pulsedataT of 1000 gives Move(-1000).
		' The right button uses the same step with a positive sign.
		AxesCtl(AxesNo).Move(pulsedataT(AxesNo) * -1)
		EnableControl(Me)
		If Controller = 28 OrElse Controller = 41 Then
			Button_LeftF_0.Enabled = False
			Button_RightF_0.Enabled = False
			Button_LeftF_1.Enabled = False
			Button_RightF_1.Enabled = False
		End If
		Actflg = False '0.6.3
	End Sub
	
	Private Sub Button_Right_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim k, n As Integer
		
		For k = 0 To Button_Right.Length - 1
			If Button_Right(k).Equals(eventSender) Then
				AxesNo = CShort(k + 1) 'ver0.6.1
				Exit For
			End If
		Next k
		
		If std_IsTestable = False Then Return
		
		If Check2Act = False Then Exit Sub
		
		'ver0.7.0
		n = AxesNo
		DisableControl(Me)
		AxesNo = n 'ver0.6.1
		Button_Stop(AxesNo - 1).Enabled = True
		Button_Stop(AxesNo - 1).Focus()
		WR_Move_Stp = False
		' Moves by the positive step; this is the mirror of the left-button handler.
		AxesCtl(AxesNo).Move(pulsedataT(AxesNo)) 'ver0.5.1
		EnableControl(Me)
		If Controller = 28 OrElse Controller = 41 Then
			Button_LeftF_0.Enabled = False
			Button_RightF_0.Enabled = False
			Button_LeftF_1.Enabled = False
			Button_RightF_1.Enabled = False
		End If
		Actflg = False '0.6.3
	End Sub
End Class
