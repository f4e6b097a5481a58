' Event handlers for the axis control form: closing it, checking the typed speed, and selecting
' free mode. Leaving the speed box checks the number against a range that depends on Controller. A
' valid value goes into FastS, either for all axes 1 to 4 or only for AxesNo. Bad input shows a
' resource message, restores the box from FastS(AxesNo) and sets inperr.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナは必要です。"
	Public WithEvents GroupBox_Step_0 As System.Windows.Forms.GroupBox
	Public WithEvents Button_Step_0 As System.Windows.Forms.Button
	Public WithEvents TextBox_Step_0 As System.Windows.Forms.TextBox
	Public WithEvents GroupBox_Step_1 As System.Windows.Forms.GroupBox
	Public WithEvents Button_Step_1 As System.Windows.Forms.Button
	Public WithEvents TextBox_Step_1 As System.Windows.Forms.TextBox
	Public WithEvents GroupBox_Step_2 As System.Windows.Forms.GroupBox
	Public WithEvents Button_Step_2 As System.Windows.Forms.Button
	Public WithEvents TextBox_Step_2 As System.Windows.Forms.TextBox
	Public WithEvents GroupBox_Volt_0 As System.Windows.Forms.GroupBox
	Public WithEvents Button_Volt_0 As System.Windows.Forms.Button
	Public WithEvents GroupBox_Volt_1 As System.Windows.Forms.GroupBox
	Public WithEvents Button_Volt_1 As System.Windows.Forms.Button
	Public WithEvents GroupBox_Volt_2 As System.Windows.Forms.GroupBox
	Public WithEvents Button_Volt_2 As System.Windows.Forms.Button
#End Region

	Private Sub EndCmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EndCmd.Click
        ' AxisCtl_Flg is cleared before Close, so it is already False while the form shuts down.
        AxisCtl_Flg = False
		Me.Close()
	End Sub
	
	Private Sub Fast_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Fast.Leave
		Dim Index As Short = Fast.GetIndex(eventSender)
		Dim wvalue As Double
		Dim c, n As Short
        Dim MsTxt, Msg As String
		' inperr is reset on every leave, so it stays True only after this entry fails.
		inperr = False
		
		If Not IsNumeric(Fast(0).Text) Then GoTo InputError
		wvalue = CDbl(Fast(0).Text)
        If Controller = 9 Then
            If wvalue < 1 Or wvalue > 12500 Then GoTo InputError
        ElseIf Controller = 10 Then
            ' This range has a gap: 500 is rejected because it lies between 125 and 2000, while
            ' 125 and 2000 themselves pass.
            If wvalue < 1 Or wvalue > 8000 Or (125 < wvalue And wvalue < 2000) Then GoTo InputError
        ElseIf Controller = 8 Then  'SG-78
            If wvalue < 1 Or wvalue > 20000 Then GoTo InputError
        ElseIf Controller = 18 Then
            If wvalue < 100 Or wvalue > 30000 Then GoTo InputError
        ElseIf Controller = 31 Then
            If wvalue < 1 Or wvalue > 500000 Then GoTo InputError
        Else
            If wvalue < 1 Or wvalue > 500000 Then GoTo InputError
        End If
        If Controller = 9 Then    'SG-127
            For c = 1 To 4
                ' CInt rounds halves to even, so 2.5 is stored as 2.
                FastS(c) = CInt(wvalue)
            Next
        ElseIf Controller = 10 Then 'SG-728
            For c = 1 To 4
                FastS(c) = CInt(wvalue)
            Next
        ElseIf (Controller = 8) And Not Mode_102 Then   'SG-78 
            For c = 1 To 4
                FastS(c) = CInt(wvalue)
            Next
        Else
            FastS(AxesNo) = CInt(wvalue)
        End If
		Exit Sub
		
InputError: 
        ' Text and caption come from resource names built on ResId, e.g. ResId 1000 gives str1901
        ' and str1902.
        MsTxt = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 901))
        Msg = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902))
        MsgBox(MsTxt, MsgBoxStyle.Critical, Msg)
		
		'復帰～再表示
        Fast(0).Text = CStr(FastS(AxesNo))
		
		inperr = True
	End Sub
	
	Private Sub FOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FOption.CheckedChanged
		' Only the option that becomes checked acts; the one being unchecked is ignored.
		If eventSender.Checked Then
            ' When std_IsTestable is False nothing changes, not even FHmode.
            If std_IsTestable = False Then
                Exit Sub
            End If
            FHmode(AxesNo) = False
            AxesCtl(AxesNo).FreeHold(False)
            ' For Controller 31, free mode disables both frames and Jog; this handler never
            ' enables them again.
            If Controller = 31 Then
                _Frame2_0.Enabled = False
                _Frame3_0.Enabled = False
                Jog.Enabled = False
            End If
			
		End If
	End Sub
	
End Class
