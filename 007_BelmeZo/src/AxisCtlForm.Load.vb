Option Strict Off
Option Explicit On
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Load of the per-axis layout (GroupBox_Axis_0..3): one IAxes per axis, the control arrays,
	''' the handlers of .6/.7, the speeds and positions read from the controller, the tooltips.
	''' Axes past Number_of_Active_axis are hidden.
	''' </summary>
	Private Sub AxisCtlForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim k As Short

		Label_Speed = {Label_Speed_0, Label_Speed_1, Label_Speed_2, Label_Speed_3}
		Label_SpeedUnit = {Label_SpeedUnit_0, Label_SpeedUnit_1, Label_SpeedUnit_2, Label_SpeedUnit_3}
		Label_Position = {Label_Position_0, Label_Position_1, Label_Position_2, Label_Position_3}
		Label_PosiUnit = {Label_PosiUnit_0, Label_PosiUnit_1, Label_PosiUnit_2, Label_PosiUnit_3}
		Label_MoveUnit = {Label_MoveUnit_0, Label_MoveUnit_1, Label_MoveUnit_2, Label_MoveUnit_3}
		Button_Speed = {Button_Speed_0, Button_Speed_1, Button_Speed_2, Button_Speed_3}
		Button_Stop = {Button_Stop_0, Button_Stop_1, Button_Stop_2, Button_Stop_3}
		Button_Origin = {Button_Origin_0, Button_Origin_1, Button_Origin_2, Button_Origin_3}
		Button_Return0 = {Button_Return0_0, Button_Return0_1, Button_Return0_2, Button_Return0_3}
		Button_Set0 = {Button_Set0_0, Button_Set0_1, Button_Set0_2, Button_Set0_3}
		Button_Left = {Button_Left_0, Button_Left_1, Button_Left_2, Button_Left_3}
		Button_Right = {Button_Right_0, Button_Right_1, Button_Right_2, Button_Right_3}
		Button_LeftFF = {Button_LeftFF_0, Button_LeftFF_1, Button_LeftFF_2, Button_LeftFF_3}
		Button_LeftF = {Button_LeftF_0, Button_LeftF_1, Button_LeftF_2, Button_LeftF_3}
		Button_RightF = {Button_RightF_0, Button_RightF_1, Button_RightF_2, Button_RightF_3}
		Button_RightFF = {Button_RightFF_0, Button_RightFF_1, Button_RightFF_2, Button_RightFF_3}
		TextBox_Move = {TextBox_Move_0, TextBox_Move_1, TextBox_Move_2, TextBox_Move_3}
		TextBox_Step = {TextBox_Step_0, TextBox_Step_1, TextBox_Step_2}
		Label_Volt = {Label_Volt_0, Label_Volt_1, Label_Volt_2}
		Button_Step = {Button_Step_0, Button_Step_1, Button_Step_2}
		Button_Volt = {Button_Volt_0, Button_Volt_1, Button_Volt_2}

		For k = 0 To 3
			AddHandler Button_Speed(k).Click, AddressOf Button_Speed_Click
			AddHandler Button_Stop(k).Click, AddressOf Button_Stop_Click
			AddHandler Button_Origin(k).Click, AddressOf Button_Origin_Click
			AddHandler Button_Return0(k).Click, AddressOf Button_Return0_Click
			AddHandler Button_Set0(k).Click, AddressOf Button_Set0_Click
			AddHandler Button_Left(k).Click, AddressOf Button_Left_Click
			AddHandler Button_Right(k).Click, AddressOf Button_Right_Click
			AddHandler Button_LeftFF(k).MouseDown, AddressOf Button_LeftFF_MouseDown
			AddHandler Button_LeftFF(k).MouseUp, AddressOf Button_LeftFF_MouseUp
			AddHandler Button_LeftF(k).MouseDown, AddressOf Button_LeftF_MouseDown
			AddHandler Button_LeftF(k).MouseUp, AddressOf Button_LeftF_MouseUp
			AddHandler Button_RightF(k).MouseDown, AddressOf Button_RightF_MouseDown
			AddHandler Button_RightF(k).MouseUp, AddressOf Button_RightF_MouseUp
			AddHandler Button_RightFF(k).MouseDown, AddressOf Button_RightFF_MouseDown
			AddHandler Button_RightFF(k).MouseUp, AddressOf Button_RightFF_MouseUp
			AddHandler TextBox_Move(k).Validating, AddressOf TextBox_Move_Validating
		Next k
		For k = 0 To 2
			AddHandler TextBox_Step(k).Validating, AddressOf TextBox_Step_Validating
			AddHandler Button_Step(k).Click, AddressOf Button_Step_Click
			AddHandler Button_Volt(k).Click, AddressOf Button_Volt_Click
		Next k

		For k = 0 To 4
			AxesCtl(k) = New IAxes
			AxesCtl(k).AxisNumber = k
		Next k
		SaveController = Controller
		AxisCtl_Flg = True
		GroupBox_Axis_2.Visible = Number_of_Active_axis >= 2
		GroupBox_Axis_3.Visible = Number_of_Active_axis >= 3

		Set_IniSpeed()
		For k = 1 To 4
			pulsedataT(k) = ConvUnitToPulse(k, Val(TextBox_Move(k - 1).Text))
			Label_Speed(k - 1).Text = CStr(ConvPulseToUnit(k, FastS(k)))
			Label_SpeedUnit(k - 1).Text = UnitStr(k) & "/s"
			Label_PosiUnit(k - 1).Text = UnitStr(k)
			Label_MoveUnit(k - 1).Text = UnitStr(k)
		Next k
		SetToolTip()

		' The first Q: exchange fills AxisCpos; each active axis's position is then shown.
		If std_IsTestable Then Wait_Ready(1)
		For k = 1 To Number_of_Active_axis + 1
			AxesNo = k
			Disp_Cpos()
		Next k
		AxesNo = 1
	End Sub
End Class
