Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AxisCtlForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._Position_0 = New System.Windows.Forms.TextBox
		Me._Left_0 = New System.Windows.Forms.Button
		Me._Stop_0 = New System.Windows.Forms.Button
		Me._Right_0 = New System.Windows.Forms.Button
		Me._SetZero_0 = New System.Windows.Forms.Button
		Me._ReturnZero_0 = New System.Windows.Forms.Button
		Me._ReturnOrigin_0 = New System.Windows.Forms.Button
		Me._Pulse_0 = New System.Windows.Forms.TextBox
		Me._LeftFF_0 = New System.Windows.Forms.Button
		Me._RightFF_0 = New System.Windows.Forms.Button
		Me._Speed_0 = New System.Windows.Forms.TextBox
		Me._Slow_0 = New System.Windows.Forms.TextBox
		Me._Fast_0 = New System.Windows.Forms.TextBox
		Me._Rate_0 = New System.Windows.Forms.TextBox
		Me._SpeedCmd_0 = New System.Windows.Forms.Button
		Me._Range_0 = New System.Windows.Forms.TextBox
		Me.AxisNo = New System.Windows.Forms.GroupBox
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Option3 = New System.Windows.Forms.RadioButton
		Me.Option4 = New System.Windows.Forms.RadioButton
		Me.Jog = New System.Windows.Forms.GroupBox
		Me.POption = New System.Windows.Forms.RadioButton
		Me.NOption = New System.Windows.Forms.RadioButton
		Me.JogCmd = New System.Windows.Forms.Button
		Me.FreeHold = New System.Windows.Forms.GroupBox
		Me.FOption = New System.Windows.Forms.RadioButton
		Me.HOption = New System.Windows.Forms.RadioButton
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.Mnu_Grp = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Grp_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.Mnu_Grp_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._Axis_0 = New System.Windows.Forms.GroupBox
		Me._Frame2_0 = New System.Windows.Forms.GroupBox
		Me._Label5_0 = New System.Windows.Forms.Label
		Me._Label6_0 = New System.Windows.Forms.Label
		Me._Frame3_0 = New System.Windows.Forms.GroupBox
		Me._Label2_0 = New System.Windows.Forms.Label
		Me._Label3_0 = New System.Windows.Forms.Label
		Me._Label4_0 = New System.Windows.Forms.Label
		Me.RangeLabel = New System.Windows.Forms.Label
		Me.EndCmd = New System.Windows.Forms.Button
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Axis = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Fast = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Frame2 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Frame3 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label4 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label5 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label6 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Left_Renamed = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.LeftFF = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Position = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Pulse = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Range = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Rate_Renamed = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.ReturnOrigin = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.ReturnZero = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Right_Renamed = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.RightFF = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.SetZero = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Slow = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.Speed = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.SpeedCmd = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.Stop_Renamed = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.ButtonPG5 = New System.Windows.Forms.Button
		Me.ButtonPG4 = New System.Windows.Forms.Button
		Me.ButtonPG3 = New System.Windows.Forms.Button
		Me.ButtonPG2 = New System.Windows.Forms.Button
		Me.ButtonPG1 = New System.Windows.Forms.Button
		Me.ButtonP5 = New System.Windows.Forms.Button
		Me.ButtonP4 = New System.Windows.Forms.Button
		Me.ButtonP3 = New System.Windows.Forms.Button
		Me.ButtonP2 = New System.Windows.Forms.Button
		Me.ButtonPW1 = New System.Windows.Forms.Button
		Me.LabelP5 = New System.Windows.Forms.Label
		Me.LabelP4 = New System.Windows.Forms.Label
		Me.LabelP3 = New System.Windows.Forms.Label
		Me.LabelP2 = New System.Windows.Forms.Label
		Me.LabelP1 = New System.Windows.Forms.Label
		Me.GroupBox_Speed_0 = New System.Windows.Forms.GroupBox
		Me.Button_Speed_0 = New System.Windows.Forms.Button
		Me.Label_Speed_0 = New System.Windows.Forms.Label
		Me.Label_SpeedUnit_0 = New System.Windows.Forms.Label
		Me.GroupBox_Position_0 = New System.Windows.Forms.GroupBox
		Me.Label_Position_0 = New System.Windows.Forms.Label
		Me.Label_PosiUnit_0 = New System.Windows.Forms.Label
		Me.Button_Stop_0 = New System.Windows.Forms.Button
		Me.Button_Origin_0 = New System.Windows.Forms.Button
		Me.Button_Return0_0 = New System.Windows.Forms.Button
		Me.Button_Set0_0 = New System.Windows.Forms.Button
		Me.GroupBox_Move1_0 = New System.Windows.Forms.GroupBox
		Me.Button_Right_0 = New System.Windows.Forms.Button
		Me.TextBox_Move_0 = New System.Windows.Forms.TextBox
		Me.Button_Left_0 = New System.Windows.Forms.Button
		Me.Label_MoveUnit_0 = New System.Windows.Forms.Label
		Me.GroupBox_Axis_0 = New System.Windows.Forms.GroupBox
		Me.GroupBox_Move2_0 = New System.Windows.Forms.GroupBox
		Me.Button_RightFF_0 = New System.Windows.Forms.Button
		Me.Button_LeftF_0 = New System.Windows.Forms.Button
		Me.Button_RightF_0 = New System.Windows.Forms.Button
		Me.Button_LeftFF_0 = New System.Windows.Forms.Button
		Me.GroupBox_Step_0 = New System.Windows.Forms.GroupBox
		Me.Button_Step_0 = New System.Windows.Forms.Button
		Me.TextBox_Step_0 = New System.Windows.Forms.TextBox
		Me.GroupBox_Volt_0 = New System.Windows.Forms.GroupBox
		Me.Label_Volt_0 = New System.Windows.Forms.Label
		Me.Button_Volt_0 = New System.Windows.Forms.Button
		Me.GroupBox_Axis_1 = New System.Windows.Forms.GroupBox
		Me.GroupBox_Move2_1 = New System.Windows.Forms.GroupBox
		Me.Button_RightFF_1 = New System.Windows.Forms.Button
		Me.Button_LeftF_1 = New System.Windows.Forms.Button
		Me.Button_RightF_1 = New System.Windows.Forms.Button
		Me.Button_LeftFF_1 = New System.Windows.Forms.Button
		Me.GroupBox_Move1_1 = New System.Windows.Forms.GroupBox
		Me.Button_Right_1 = New System.Windows.Forms.Button
		Me.TextBox_Move_1 = New System.Windows.Forms.TextBox
		Me.Button_Left_1 = New System.Windows.Forms.Button
		Me.Label_MoveUnit_1 = New System.Windows.Forms.Label
		Me.Button_Set0_1 = New System.Windows.Forms.Button
		Me.Button_Return0_1 = New System.Windows.Forms.Button
		Me.Button_Origin_1 = New System.Windows.Forms.Button
		Me.Button_Stop_1 = New System.Windows.Forms.Button
		Me.GroupBox_Position_1 = New System.Windows.Forms.GroupBox
		Me.Label_Position_1 = New System.Windows.Forms.Label
		Me.Label_PosiUnit_1 = New System.Windows.Forms.Label
		Me.GroupBox_Speed_1 = New System.Windows.Forms.GroupBox
		Me.Button_Speed_1 = New System.Windows.Forms.Button
		Me.Label_Speed_1 = New System.Windows.Forms.Label
		Me.Label_SpeedUnit_1 = New System.Windows.Forms.Label
		Me.GroupBox_Step_1 = New System.Windows.Forms.GroupBox
		Me.Button_Step_1 = New System.Windows.Forms.Button
		Me.TextBox_Step_1 = New System.Windows.Forms.TextBox
		Me.GroupBox_Volt_1 = New System.Windows.Forms.GroupBox
		Me.Label_Volt_1 = New System.Windows.Forms.Label
		Me.Button_Volt_1 = New System.Windows.Forms.Button
		Me.GroupBox_Axis_2 = New System.Windows.Forms.GroupBox
		Me.GroupBox_Move2_2 = New System.Windows.Forms.GroupBox
		Me.Button_RightFF_2 = New System.Windows.Forms.Button
		Me.Button_LeftF_2 = New System.Windows.Forms.Button
		Me.Button_RightF_2 = New System.Windows.Forms.Button
		Me.Button_LeftFF_2 = New System.Windows.Forms.Button
		Me.GroupBox_Move1_2 = New System.Windows.Forms.GroupBox
		Me.Button_Right_2 = New System.Windows.Forms.Button
		Me.TextBox_Move_2 = New System.Windows.Forms.TextBox
		Me.Button_Left_2 = New System.Windows.Forms.Button
		Me.Label_MoveUnit_2 = New System.Windows.Forms.Label
		Me.Button_Set0_2 = New System.Windows.Forms.Button
		Me.Button_Return0_2 = New System.Windows.Forms.Button
		Me.Button_Origin_2 = New System.Windows.Forms.Button
		Me.Button_Stop_2 = New System.Windows.Forms.Button
		Me.GroupBox_Position_2 = New System.Windows.Forms.GroupBox
		Me.Label_Position_2 = New System.Windows.Forms.Label
		Me.Label_PosiUnit_2 = New System.Windows.Forms.Label
		Me.GroupBox_Speed_2 = New System.Windows.Forms.GroupBox
		Me.Button_Speed_2 = New System.Windows.Forms.Button
		Me.Label_Speed_2 = New System.Windows.Forms.Label
		Me.Label_SpeedUnit_2 = New System.Windows.Forms.Label
		Me.GroupBox_Step_2 = New System.Windows.Forms.GroupBox
		Me.Button_Step_2 = New System.Windows.Forms.Button
		Me.TextBox_Step_2 = New System.Windows.Forms.TextBox
		Me.GroupBox_Volt_2 = New System.Windows.Forms.GroupBox
		Me.Label_Volt_2 = New System.Windows.Forms.Label
		Me.Button_Volt_2 = New System.Windows.Forms.Button
		Me.GroupBox_Axis_3 = New System.Windows.Forms.GroupBox
		Me.GroupBox_Move2_3 = New System.Windows.Forms.GroupBox
		Me.Button_RightFF_3 = New System.Windows.Forms.Button
		Me.Button_LeftF_3 = New System.Windows.Forms.Button
		Me.Button_RightF_3 = New System.Windows.Forms.Button
		Me.Button_LeftFF_3 = New System.Windows.Forms.Button
		Me.GroupBox_Move1_3 = New System.Windows.Forms.GroupBox
		Me.Button_Right_3 = New System.Windows.Forms.Button
		Me.TextBox_Move_3 = New System.Windows.Forms.TextBox
		Me.Button_Left_3 = New System.Windows.Forms.Button
		Me.Label_MoveUnit_3 = New System.Windows.Forms.Label
		Me.Button_Set0_3 = New System.Windows.Forms.Button
		Me.Button_Return0_3 = New System.Windows.Forms.Button
		Me.Button_Origin_3 = New System.Windows.Forms.Button
		Me.Button_Stop_3 = New System.Windows.Forms.Button
		Me.GroupBox_Position_3 = New System.Windows.Forms.GroupBox
		Me.Label_Position_3 = New System.Windows.Forms.Label
		Me.Label_PosiUnit_3 = New System.Windows.Forms.Label
		Me.GroupBox_Speed_3 = New System.Windows.Forms.GroupBox
		Me.Button_Speed_3 = New System.Windows.Forms.Button
		Me.Label_Speed_3 = New System.Windows.Forms.Label
		Me.Label_SpeedUnit_3 = New System.Windows.Forms.Label
		Me.AxisNo.SuspendLayout()
		Me.Jog.SuspendLayout()
		Me.FreeHold.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me._Axis_0.SuspendLayout()
		Me._Frame2_0.SuspendLayout()
		Me._Frame3_0.SuspendLayout()
		CType(Me.Axis, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Fast, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Frame3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Left_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LeftFF, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Position, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Pulse, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Range, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Rate_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ReturnOrigin, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ReturnZero, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Right_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RightFF, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SetZero, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Slow, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Speed, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SpeedCmd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Stop_Renamed, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox_Speed_0.SuspendLayout()
		Me.GroupBox_Position_0.SuspendLayout()
		Me.GroupBox_Move1_0.SuspendLayout()
		Me.GroupBox_Axis_0.SuspendLayout()
		Me.GroupBox_Move2_0.SuspendLayout()
		Me.GroupBox_Step_0.SuspendLayout()
		Me.GroupBox_Volt_0.SuspendLayout()
		Me.GroupBox_Axis_1.SuspendLayout()
		Me.GroupBox_Move2_1.SuspendLayout()
		Me.GroupBox_Move1_1.SuspendLayout()
		Me.GroupBox_Position_1.SuspendLayout()
		Me.GroupBox_Speed_1.SuspendLayout()
		Me.GroupBox_Step_1.SuspendLayout()
		Me.GroupBox_Volt_1.SuspendLayout()
		Me.GroupBox_Axis_2.SuspendLayout()
		Me.GroupBox_Move2_2.SuspendLayout()
		Me.GroupBox_Move1_2.SuspendLayout()
		Me.GroupBox_Position_2.SuspendLayout()
		Me.GroupBox_Speed_2.SuspendLayout()
		Me.GroupBox_Step_2.SuspendLayout()
		Me.GroupBox_Volt_2.SuspendLayout()
		Me.GroupBox_Axis_3.SuspendLayout()
		Me.GroupBox_Move2_3.SuspendLayout()
		Me.GroupBox_Move1_3.SuspendLayout()
		Me.GroupBox_Position_3.SuspendLayout()
		Me.GroupBox_Speed_3.SuspendLayout()
		Me.SuspendLayout()
		'
		'_Position_0
		'
		Me._Position_0.AcceptsReturn = True
		Me._Position_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Position_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Position_0.Enabled = False
		Me._Position_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Position_0.ForeColor = System.Drawing.Color.White
		Me.Position.SetIndex(_Position_0, CType(0, Short))
		Me._Position_0.Location = New System.Drawing.Point(59, 12)
		Me._Position_0.MaxLength = 0
		Me._Position_0.Name = "_Position_0"
		Me._Position_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Position_0.Size = New System.Drawing.Size(103, 23)
		Me._Position_0.TabIndex = 36
		Me._Position_0.Text = "0"
		Me._Position_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me._Position_0, "Current Position")
		'
		'_Left_0
		'
		Me._Left_0.BackColor = System.Drawing.SystemColors.Control
		Me._Left_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Left_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Left_0.Image = CType(resources.GetObject("_Left_0.Image"), System.Drawing.Image)
		Me.Left_Renamed.SetIndex(_Left_0, CType(0, Short))
		Me._Left_0.Location = New System.Drawing.Point(252, 47)
		Me._Left_0.Name = "_Left_0"
		Me._Left_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Left_0.Size = New System.Drawing.Size(34, 34)
		Me._Left_0.TabIndex = 35
		Me._Left_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._Left_0, "Move")
		Me._Left_0.UseVisualStyleBackColor = False
		'
		'_Stop_0
		'
		Me._Stop_0.BackColor = System.Drawing.SystemColors.Control
		Me._Stop_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Stop_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Stop_0.Image = CType(resources.GetObject("_Stop_0.Image"), System.Drawing.Image)
		Me.Stop_Renamed.SetIndex(_Stop_0, CType(0, Short))
		Me._Stop_0.Location = New System.Drawing.Point(287, 47)
		Me._Stop_0.Name = "_Stop_0"
		Me._Stop_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Stop_0.Size = New System.Drawing.Size(34, 34)
		Me._Stop_0.TabIndex = 34
		Me._Stop_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._Stop_0, "Stop Stage")
		Me._Stop_0.UseVisualStyleBackColor = False
		'
		'_Right_0
		'
		Me._Right_0.BackColor = System.Drawing.SystemColors.Control
		Me._Right_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Right_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Right_0.Image = CType(resources.GetObject("_Right_0.Image"), System.Drawing.Image)
		Me.Right_Renamed.SetIndex(_Right_0, CType(0, Short))
		Me._Right_0.Location = New System.Drawing.Point(321, 47)
		Me._Right_0.Name = "_Right_0"
		Me._Right_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Right_0.Size = New System.Drawing.Size(34, 34)
		Me._Right_0.TabIndex = 33
		Me._Right_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._Right_0, "Move")
		Me._Right_0.UseVisualStyleBackColor = False
		'
		'_SetZero_0
		'
		Me._SetZero_0.BackColor = System.Drawing.SystemColors.Control
		Me._SetZero_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._SetZero_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._SetZero_0.Image = CType(resources.GetObject("_SetZero_0.Image"), System.Drawing.Image)
		Me.SetZero.SetIndex(_SetZero_0, CType(0, Short))
		Me._SetZero_0.Location = New System.Drawing.Point(59, 47)
		Me._SetZero_0.Name = "_SetZero_0"
		Me._SetZero_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SetZero_0.Size = New System.Drawing.Size(34, 34)
		Me._SetZero_0.TabIndex = 32
		Me._SetZero_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._SetZero_0, "Reset Position")
		Me._SetZero_0.UseVisualStyleBackColor = False
		'
		'_ReturnZero_0
		'
		Me._ReturnZero_0.BackColor = System.Drawing.SystemColors.Control
		Me._ReturnZero_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ReturnZero_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ReturnZero_0.Image = CType(resources.GetObject("_ReturnZero_0.Image"), System.Drawing.Image)
		Me.ReturnZero.SetIndex(_ReturnZero_0, CType(0, Short))
		Me._ReturnZero_0.Location = New System.Drawing.Point(94, 47)
		Me._ReturnZero_0.Name = "_ReturnZero_0"
		Me._ReturnZero_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ReturnZero_0.Size = New System.Drawing.Size(34, 34)
		Me._ReturnZero_0.TabIndex = 31
		Me._ReturnZero_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._ReturnZero_0, "Return LogicalOrigin")
		Me._ReturnZero_0.UseVisualStyleBackColor = False
		'
		'_ReturnOrigin_0
		'
		Me._ReturnOrigin_0.BackColor = System.Drawing.SystemColors.Control
		Me._ReturnOrigin_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ReturnOrigin_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ReturnOrigin_0.Image = CType(resources.GetObject("_ReturnOrigin_0.Image"), System.Drawing.Image)
		Me.ReturnOrigin.SetIndex(_ReturnOrigin_0, CType(0, Short))
		Me._ReturnOrigin_0.Location = New System.Drawing.Point(129, 47)
		Me._ReturnOrigin_0.Name = "_ReturnOrigin_0"
		Me._ReturnOrigin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ReturnOrigin_0.Size = New System.Drawing.Size(34, 34)
		Me._ReturnOrigin_0.TabIndex = 30
		Me._ReturnOrigin_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._ReturnOrigin_0, "Return Origin")
		Me._ReturnOrigin_0.UseVisualStyleBackColor = False
		'
		'_Pulse_0
		'
		Me._Pulse_0.AcceptsReturn = True
		Me._Pulse_0.BackColor = System.Drawing.SystemColors.Window
		Me._Pulse_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Pulse_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me._Pulse_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pulse.SetIndex(_Pulse_0, CType(0, Short))
		Me._Pulse_0.Location = New System.Drawing.Point(253, 13)
		Me._Pulse_0.MaxLength = 7
		Me._Pulse_0.Name = "_Pulse_0"
		Me._Pulse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Pulse_0.Size = New System.Drawing.Size(101, 23)
		Me._Pulse_0.TabIndex = 29
		Me._Pulse_0.Text = "9999999"
		Me._Pulse_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me._Pulse_0, "Pulse")
		'
		'_LeftFF_0
		'
		Me._LeftFF_0.BackColor = System.Drawing.SystemColors.Control
		Me._LeftFF_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LeftFF_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LeftFF_0.Image = CType(resources.GetObject("_LeftFF_0.Image"), System.Drawing.Image)
		Me.LeftFF.SetIndex(_LeftFF_0, CType(0, Short))
		Me._LeftFF_0.Location = New System.Drawing.Point(217, 47)
		Me._LeftFF_0.Name = "_LeftFF_0"
		Me._LeftFF_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LeftFF_0.Size = New System.Drawing.Size(34, 34)
		Me._LeftFF_0.TabIndex = 28
		Me._LeftFF_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._LeftFF_0, "Move While MouseDown")
		Me._LeftFF_0.UseVisualStyleBackColor = False
		'
		'_RightFF_0
		'
		Me._RightFF_0.BackColor = System.Drawing.SystemColors.Control
		Me._RightFF_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._RightFF_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._RightFF_0.Image = CType(resources.GetObject("_RightFF_0.Image"), System.Drawing.Image)
		Me.RightFF.SetIndex(_RightFF_0, CType(0, Short))
		Me._RightFF_0.Location = New System.Drawing.Point(356, 47)
		Me._RightFF_0.Name = "_RightFF_0"
		Me._RightFF_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._RightFF_0.Size = New System.Drawing.Size(34, 34)
		Me._RightFF_0.TabIndex = 27
		Me._RightFF_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._RightFF_0, "Move While Mouse Down")
		Me._RightFF_0.UseVisualStyleBackColor = False
		'
		'_Speed_0
		'
		Me._Speed_0.AcceptsReturn = True
		Me._Speed_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._Speed_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Speed_0.Enabled = False
		Me._Speed_0.ForeColor = System.Drawing.Color.White
		Me.Speed.SetIndex(_Speed_0, CType(0, Short))
		Me._Speed_0.Location = New System.Drawing.Point(7, 16)
		Me._Speed_0.MaxLength = 0
		Me._Speed_0.Name = "_Speed_0"
		Me._Speed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Speed_0.Size = New System.Drawing.Size(120, 19)
		Me._Speed_0.TabIndex = 21
		Me._Speed_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Speed_0, "Current Speed")
		'
		'_Slow_0
		'
		Me._Slow_0.AcceptsReturn = True
		Me._Slow_0.BackColor = System.Drawing.SystemColors.Window
		Me._Slow_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Slow_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Slow.SetIndex(_Slow_0, CType(0, Short))
		Me._Slow_0.Location = New System.Drawing.Point(254, 17)
		Me._Slow_0.MaxLength = 6
		Me._Slow_0.Name = "_Slow_0"
		Me._Slow_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Slow_0.Size = New System.Drawing.Size(43, 19)
		Me._Slow_0.TabIndex = 20
		Me._Slow_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Slow_0, "Slow")
		'
		'_Fast_0
		'
		Me._Fast_0.AcceptsReturn = True
		Me._Fast_0.BackColor = System.Drawing.SystemColors.Window
		Me._Fast_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Fast_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Fast.SetIndex(_Fast_0, CType(0, Short))
		Me._Fast_0.Location = New System.Drawing.Point(324, 16)
		Me._Fast_0.MaxLength = 6
		Me._Fast_0.Name = "_Fast_0"
		Me._Fast_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Fast_0.Size = New System.Drawing.Size(44, 19)
		Me._Fast_0.TabIndex = 19
		Me._Fast_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Fast_0, "Fast")
		'
		'_Rate_0
		'
		Me._Rate_0.AcceptsReturn = True
		Me._Rate_0.BackColor = System.Drawing.SystemColors.Window
		Me._Rate_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Rate_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Rate_Renamed.SetIndex(_Rate_0, CType(0, Short))
		Me._Rate_0.Location = New System.Drawing.Point(394, 16)
		Me._Rate_0.MaxLength = 4
		Me._Rate_0.Name = "_Rate_0"
		Me._Rate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Rate_0.Size = New System.Drawing.Size(35, 19)
		Me._Rate_0.TabIndex = 18
		Me._Rate_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Rate_0, "Rate")
		'
		'_SpeedCmd_0
		'
		Me._SpeedCmd_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._SpeedCmd_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._SpeedCmd_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._SpeedCmd_0.Image = CType(resources.GetObject("_SpeedCmd_0.Image"), System.Drawing.Image)
		Me.SpeedCmd.SetIndex(_SpeedCmd_0, CType(0, Short))
		Me._SpeedCmd_0.Location = New System.Drawing.Point(133, 10)
		Me._SpeedCmd_0.Name = "_SpeedCmd_0"
		Me._SpeedCmd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._SpeedCmd_0.Size = New System.Drawing.Size(34, 34)
		Me._SpeedCmd_0.TabIndex = 17
		Me._SpeedCmd_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._SpeedCmd_0, "Set Speed")
		Me._SpeedCmd_0.UseVisualStyleBackColor = False
		'
		'_Range_0
		'
		Me._Range_0.AcceptsReturn = True
		Me._Range_0.BackColor = System.Drawing.SystemColors.Window
		Me._Range_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Range_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Range.SetIndex(_Range_0, CType(0, Short))
		Me._Range_0.Location = New System.Drawing.Point(209, 16)
		Me._Range_0.MaxLength = 1
		Me._Range_0.Name = "_Range_0"
		Me._Range_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Range_0.Size = New System.Drawing.Size(15, 19)
		Me._Range_0.TabIndex = 16
		Me._Range_0.Text = "2"
		Me._Range_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._Range_0, "Range")
		'
		'AxisNo
		'
		Me.AxisNo.BackColor = System.Drawing.SystemColors.Control
		Me.AxisNo.Controls.Add(Me.Option1)
		Me.AxisNo.Controls.Add(Me.Option2)
		Me.AxisNo.Controls.Add(Me.Option3)
		Me.AxisNo.Controls.Add(Me.Option4)
		Me.AxisNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AxisNo.Location = New System.Drawing.Point(9, 10)
		Me.AxisNo.Name = "AxisNo"
		Me.AxisNo.Padding = New System.Windows.Forms.Padding(0)
		Me.AxisNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AxisNo.Size = New System.Drawing.Size(175, 46)
		Me.AxisNo.TabIndex = 10
		Me.AxisNo.TabStop = False
		Me.AxisNo.Text = "軸番号"
		Me.ToolTip1.SetToolTip(Me.AxisNo, "Drive Axis-Number")
		'
		'Option1
		'
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(8, 20)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(37, 15)
		Me.Option1.TabIndex = 14
		Me.Option1.TabStop = True
		Me.Option1.Text = "1"
		Me.Option1.UseVisualStyleBackColor = False
		'
		'Option2
		'
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(48, 20)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(29, 15)
		Me.Option2.TabIndex = 13
		Me.Option2.TabStop = True
		Me.Option2.Text = "2"
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Option3
		'
		Me.Option3.BackColor = System.Drawing.SystemColors.Control
		Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option3.Location = New System.Drawing.Point(90, 20)
		Me.Option3.Name = "Option3"
		Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option3.Size = New System.Drawing.Size(25, 15)
		Me.Option3.TabIndex = 12
		Me.Option3.TabStop = True
		Me.Option3.Text = "3"
		Me.Option3.UseVisualStyleBackColor = False
		'
		'Option4
		'
		Me.Option4.BackColor = System.Drawing.SystemColors.Control
		Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option4.Location = New System.Drawing.Point(134, 20)
		Me.Option4.Name = "Option4"
		Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option4.Size = New System.Drawing.Size(32, 15)
		Me.Option4.TabIndex = 11
		Me.Option4.TabStop = True
		Me.Option4.Text = "4"
		Me.Option4.UseVisualStyleBackColor = False
		'
		'Jog
		'
		Me.Jog.BackColor = System.Drawing.SystemColors.Control
		Me.Jog.Controls.Add(Me.POption)
		Me.Jog.Controls.Add(Me.NOption)
		Me.Jog.Controls.Add(Me.JogCmd)
		Me.Jog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Jog.Location = New System.Drawing.Point(197, 9)
		Me.Jog.Name = "Jog"
		Me.Jog.Padding = New System.Windows.Forms.Padding(0)
		Me.Jog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Jog.Size = New System.Drawing.Size(117, 47)
		Me.Jog.TabIndex = 6
		Me.Jog.TabStop = False
		Me.Jog.Text = "JOG"
		Me.ToolTip1.SetToolTip(Me.Jog, "JOG-Mode Drive")
		'
		'POption
		'
		Me.POption.BackColor = System.Drawing.SystemColors.Control
		Me.POption.Cursor = System.Windows.Forms.Cursors.Default
		Me.POption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.POption.Location = New System.Drawing.Point(48, 20)
		Me.POption.Name = "POption"
		Me.POption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.POption.Size = New System.Drawing.Size(30, 15)
		Me.POption.TabIndex = 9
		Me.POption.TabStop = True
		Me.POption.Text = "+"
		Me.POption.UseVisualStyleBackColor = False
		'
		'NOption
		'
		Me.NOption.BackColor = System.Drawing.SystemColors.Control
		Me.NOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.NOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.NOption.Location = New System.Drawing.Point(80, 20)
		Me.NOption.Name = "NOption"
		Me.NOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NOption.Size = New System.Drawing.Size(33, 15)
		Me.NOption.TabIndex = 8
		Me.NOption.TabStop = True
		Me.NOption.Text = "-"
		Me.NOption.UseVisualStyleBackColor = False
		'
		'JogCmd
		'
		Me.JogCmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.JogCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.JogCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.JogCmd.Image = CType(resources.GetObject("JogCmd.Image"), System.Drawing.Image)
		Me.JogCmd.Location = New System.Drawing.Point(6, 12)
		Me.JogCmd.Name = "JogCmd"
		Me.JogCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.JogCmd.Size = New System.Drawing.Size(34, 34)
		Me.JogCmd.TabIndex = 7
		Me.JogCmd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.JogCmd, "JOG Drive")
		Me.JogCmd.UseVisualStyleBackColor = False
		'
		'FreeHold
		'
		Me.FreeHold.BackColor = System.Drawing.SystemColors.Control
		Me.FreeHold.Controls.Add(Me.FOption)
		Me.FreeHold.Controls.Add(Me.HOption)
		Me.FreeHold.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FreeHold.Location = New System.Drawing.Point(328, 9)
		Me.FreeHold.Name = "FreeHold"
		Me.FreeHold.Padding = New System.Windows.Forms.Padding(0)
		Me.FreeHold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FreeHold.Size = New System.Drawing.Size(117, 47)
		Me.FreeHold.TabIndex = 3
		Me.FreeHold.TabStop = False
		Me.FreeHold.Text = "Free/Hold"
		Me.ToolTip1.SetToolTip(Me.FreeHold, "Motor Free/Hold")
		'
		'FOption
		'
		Me.FOption.BackColor = System.Drawing.SystemColors.Control
		Me.FOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.FOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FOption.Location = New System.Drawing.Point(10, 20)
		Me.FOption.Name = "FOption"
		Me.FOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FOption.Size = New System.Drawing.Size(47, 15)
		Me.FOption.TabIndex = 5
		Me.FOption.TabStop = True
		Me.FOption.Text = "Free"
		Me.FOption.UseVisualStyleBackColor = False
		'
		'HOption
		'
		Me.HOption.BackColor = System.Drawing.SystemColors.Control
		Me.HOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.HOption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HOption.Location = New System.Drawing.Point(61, 20)
		Me.HOption.Name = "HOption"
		Me.HOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HOption.Size = New System.Drawing.Size(46, 15)
		Me.HOption.TabIndex = 4
		Me.HOption.TabStop = True
		Me.HOption.Text = "Hold"
		Me.HOption.UseVisualStyleBackColor = False
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Grp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(892, 24)
		Me.MainMenu1.TabIndex = 3
		'
		'Mnu_Grp
		'
		Me.Mnu_Grp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Grp_1, Me.Mnu_Grp_2})
		Me.Mnu_Grp.Name = "Mnu_Grp"
		Me.Mnu_Grp.Size = New System.Drawing.Size(55, 22)
		Me.Mnu_Grp.Text = "Group"
		Me.Mnu_Grp.Visible = False
		'
		'Mnu_Grp_1
		'
		Me.Mnu_Grp_1.Name = "Mnu_Grp_1"
		Me.Mnu_Grp_1.Size = New System.Drawing.Size(83, 22)
		Me.Mnu_Grp_1.Text = "1"
		'
		'Mnu_Grp_2
		'
		Me.Mnu_Grp_2.Name = "Mnu_Grp_2"
		Me.Mnu_Grp_2.Size = New System.Drawing.Size(83, 22)
		Me.Mnu_Grp_2.Text = "2"
		'
		'_Axis_0
		'
		Me._Axis_0.BackColor = System.Drawing.SystemColors.Control
		Me._Axis_0.Controls.Add(Me._Frame2_0)
		Me._Axis_0.Controls.Add(Me._Frame3_0)
		Me._Axis_0.Controls.Add(Me.AxisNo)
		Me._Axis_0.Controls.Add(Me.Jog)
		Me._Axis_0.Controls.Add(Me.FreeHold)
		Me._Axis_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Axis.SetIndex(_Axis_0, CType(0, Short))
		Me._Axis_0.Location = New System.Drawing.Point(428, 397)
		Me._Axis_0.Name = "_Axis_0"
		Me._Axis_0.Padding = New System.Windows.Forms.Padding(0)
		Me._Axis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Axis_0.Size = New System.Drawing.Size(452, 193)
		Me._Axis_0.TabIndex = 2
		Me._Axis_0.TabStop = False
		Me._Axis_0.Visible = False
		'
		'_Frame2_0
		'
		Me._Frame2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame2_0.Controls.Add(Me._Position_0)
		Me._Frame2_0.Controls.Add(Me._Left_0)
		Me._Frame2_0.Controls.Add(Me._Stop_0)
		Me._Frame2_0.Controls.Add(Me._Right_0)
		Me._Frame2_0.Controls.Add(Me._SetZero_0)
		Me._Frame2_0.Controls.Add(Me._ReturnZero_0)
		Me._Frame2_0.Controls.Add(Me._ReturnOrigin_0)
		Me._Frame2_0.Controls.Add(Me._Pulse_0)
		Me._Frame2_0.Controls.Add(Me._LeftFF_0)
		Me._Frame2_0.Controls.Add(Me._RightFF_0)
		Me._Frame2_0.Controls.Add(Me._Label5_0)
		Me._Frame2_0.Controls.Add(Me._Label6_0)
		Me._Frame2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.SetIndex(_Frame2_0, CType(0, Short))
		Me._Frame2_0.Location = New System.Drawing.Point(8, 102)
		Me._Frame2_0.Name = "_Frame2_0"
		Me._Frame2_0.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame2_0.Size = New System.Drawing.Size(439, 85)
		Me._Frame2_0.TabIndex = 26
		Me._Frame2_0.TabStop = False
		Me._Frame2_0.Text = "軸操作"
		'
		'_Label5_0
		'
		Me._Label5_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_0.ForeColor = System.Drawing.Color.Black
		Me.Label5.SetIndex(_Label5_0, CType(0, Short))
		Me._Label5_0.Location = New System.Drawing.Point(5, 16)
		Me._Label5_0.Name = "_Label5_0"
		Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_0.Size = New System.Drawing.Size(55, 30)
		Me._Label5_0.TabIndex = 38
		Me._Label5_0.Text = "現在位置"
		Me._Label5_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label6_0
		'
		Me._Label6_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label6_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label6_0.ForeColor = System.Drawing.Color.Black
		Me.Label6.SetIndex(_Label6_0, CType(0, Short))
		Me._Label6_0.Location = New System.Drawing.Point(195, 16)
		Me._Label6_0.Name = "_Label6_0"
		Me._Label6_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label6_0.Size = New System.Drawing.Size(56, 30)
		Me._Label6_0.TabIndex = 37
		Me._Label6_0.Text = "移動ﾊﾟﾙｽ"
		Me._Label6_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Frame3_0
		'
		Me._Frame3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame3_0.Controls.Add(Me._Speed_0)
		Me._Frame3_0.Controls.Add(Me._Slow_0)
		Me._Frame3_0.Controls.Add(Me._Fast_0)
		Me._Frame3_0.Controls.Add(Me._Rate_0)
		Me._Frame3_0.Controls.Add(Me._SpeedCmd_0)
		Me._Frame3_0.Controls.Add(Me._Range_0)
		Me._Frame3_0.Controls.Add(Me._Label2_0)
		Me._Frame3_0.Controls.Add(Me._Label3_0)
		Me._Frame3_0.Controls.Add(Me._Label4_0)
		Me._Frame3_0.Controls.Add(Me.RangeLabel)
		Me._Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.SetIndex(_Frame3_0, CType(0, Short))
		Me._Frame3_0.Location = New System.Drawing.Point(8, 57)
		Me._Frame3_0.Name = "_Frame3_0"
		Me._Frame3_0.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame3_0.Size = New System.Drawing.Size(437, 45)
		Me._Frame3_0.TabIndex = 15
		Me._Frame3_0.TabStop = False
		Me._Frame3_0.Text = "速度"
		'
		'_Label2_0
		'
		Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.SetIndex(_Label2_0, CType(0, Short))
		Me._Label2_0.Location = New System.Drawing.Point(224, 20)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_0.Size = New System.Drawing.Size(30, 15)
		Me._Label2_0.TabIndex = 25
		Me._Label2_0.Text = "Slow"
		'
		'_Label3_0
		'
		Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label3.SetIndex(_Label3_0, CType(0, Short))
		Me._Label3_0.Location = New System.Drawing.Point(298, 19)
		Me._Label3_0.Name = "_Label3_0"
		Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_0.Size = New System.Drawing.Size(28, 12)
		Me._Label3_0.TabIndex = 24
		Me._Label3_0.Text = "Fast"
		'
		'_Label4_0
		'
		Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label4_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label4.SetIndex(_Label4_0, CType(0, Short))
		Me._Label4_0.Location = New System.Drawing.Point(368, 20)
		Me._Label4_0.Name = "_Label4_0"
		Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label4_0.Size = New System.Drawing.Size(29, 13)
		Me._Label4_0.TabIndex = 23
		Me._Label4_0.Text = "Rate"
		'
		'RangeLabel
		'
		Me.RangeLabel.BackColor = System.Drawing.SystemColors.Control
		Me.RangeLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.RangeLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RangeLabel.Location = New System.Drawing.Point(168, 20)
		Me.RangeLabel.Name = "RangeLabel"
		Me.RangeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RangeLabel.Size = New System.Drawing.Size(37, 15)
		Me.RangeLabel.TabIndex = 22
		Me.RangeLabel.Text = "Range"
		'
		'EndCmd
		'
		Me.EndCmd.BackColor = System.Drawing.SystemColors.Control
		Me.EndCmd.Cursor = System.Windows.Forms.Cursors.Default
		Me.EndCmd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.EndCmd.Location = New System.Drawing.Point(809, 397)
		Me.EndCmd.Name = "EndCmd"
		Me.EndCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EndCmd.Size = New System.Drawing.Size(73, 33)
		Me.EndCmd.TabIndex = 0
		Me.EndCmd.Text = "End"
		Me.EndCmd.UseVisualStyleBackColor = False
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		Me.Timer1.Interval = 150
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.ButtonPG5)
		Me.GroupBox1.Controls.Add(Me.ButtonPG4)
		Me.GroupBox1.Controls.Add(Me.ButtonPG3)
		Me.GroupBox1.Controls.Add(Me.ButtonPG2)
		Me.GroupBox1.Controls.Add(Me.ButtonPG1)
		Me.GroupBox1.Controls.Add(Me.ButtonP5)
		Me.GroupBox1.Controls.Add(Me.ButtonP4)
		Me.GroupBox1.Controls.Add(Me.ButtonP3)
		Me.GroupBox1.Controls.Add(Me.ButtonP2)
		Me.GroupBox1.Controls.Add(Me.ButtonPW1)
		Me.GroupBox1.Controls.Add(Me.LabelP5)
		Me.GroupBox1.Controls.Add(Me.LabelP4)
		Me.GroupBox1.Controls.Add(Me.LabelP3)
		Me.GroupBox1.Controls.Add(Me.LabelP2)
		Me.GroupBox1.Controls.Add(Me.LabelP1)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 397)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(451, 102)
		Me.GroupBox1.TabIndex = 6
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Position"
		Me.GroupBox1.Visible = False
		'
		'ButtonPG5
		'
		Me.ButtonPG5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonPG5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonPG5.Location = New System.Drawing.Point(380, 67)
		Me.ButtonPG5.Name = "ButtonPG5"
		Me.ButtonPG5.Size = New System.Drawing.Size(58, 25)
		Me.ButtonPG5.TabIndex = 14
		Me.ButtonPG5.Text = "5"
		Me.ButtonPG5.UseVisualStyleBackColor = False
		'
		'ButtonPG4
		'
		Me.ButtonPG4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonPG4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonPG4.Location = New System.Drawing.Point(290, 67)
		Me.ButtonPG4.Name = "ButtonPG4"
		Me.ButtonPG4.Size = New System.Drawing.Size(58, 25)
		Me.ButtonPG4.TabIndex = 13
		Me.ButtonPG4.Text = "4"
		Me.ButtonPG4.UseVisualStyleBackColor = False
		'
		'ButtonPG3
		'
		Me.ButtonPG3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonPG3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonPG3.Location = New System.Drawing.Point(200, 67)
		Me.ButtonPG3.Name = "ButtonPG3"
		Me.ButtonPG3.Size = New System.Drawing.Size(58, 25)
		Me.ButtonPG3.TabIndex = 12
		Me.ButtonPG3.Text = "3"
		Me.ButtonPG3.UseVisualStyleBackColor = False
		'
		'ButtonPG2
		'
		Me.ButtonPG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonPG2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonPG2.Location = New System.Drawing.Point(110, 67)
		Me.ButtonPG2.Name = "ButtonPG2"
		Me.ButtonPG2.Size = New System.Drawing.Size(58, 25)
		Me.ButtonPG2.TabIndex = 11
		Me.ButtonPG2.Text = "2"
		Me.ButtonPG2.UseVisualStyleBackColor = False
		'
		'ButtonPG1
		'
		Me.ButtonPG1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ButtonPG1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonPG1.Location = New System.Drawing.Point(20, 67)
		Me.ButtonPG1.Name = "ButtonPG1"
		Me.ButtonPG1.Size = New System.Drawing.Size(58, 25)
		Me.ButtonPG1.TabIndex = 10
		Me.ButtonPG1.Text = "1"
		Me.ButtonPG1.UseVisualStyleBackColor = False
		'
		'ButtonP5
		'
		Me.ButtonP5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ButtonP5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonP5.Location = New System.Drawing.Point(380, 37)
		Me.ButtonP5.Name = "ButtonP5"
		Me.ButtonP5.Size = New System.Drawing.Size(58, 25)
		Me.ButtonP5.TabIndex = 9
		Me.ButtonP5.Text = "SET 5"
		Me.ButtonP5.UseVisualStyleBackColor = False
		'
		'ButtonP4
		'
		Me.ButtonP4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ButtonP4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonP4.Location = New System.Drawing.Point(290, 37)
		Me.ButtonP4.Name = "ButtonP4"
		Me.ButtonP4.Size = New System.Drawing.Size(58, 25)
		Me.ButtonP4.TabIndex = 8
		Me.ButtonP4.Text = "SET 4"
		Me.ButtonP4.UseVisualStyleBackColor = False
		'
		'ButtonP3
		'
		Me.ButtonP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ButtonP3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonP3.Location = New System.Drawing.Point(200, 37)
		Me.ButtonP3.Name = "ButtonP3"
		Me.ButtonP3.Size = New System.Drawing.Size(58, 25)
		Me.ButtonP3.TabIndex = 7
		Me.ButtonP3.Text = "SET 3"
		Me.ButtonP3.UseVisualStyleBackColor = False
		'
		'ButtonP2
		'
		Me.ButtonP2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ButtonP2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonP2.Location = New System.Drawing.Point(110, 37)
		Me.ButtonP2.Name = "ButtonP2"
		Me.ButtonP2.Size = New System.Drawing.Size(58, 25)
		Me.ButtonP2.TabIndex = 6
		Me.ButtonP2.Text = "SET 2"
		Me.ButtonP2.UseVisualStyleBackColor = False
		'
		'ButtonPW1
		'
		Me.ButtonPW1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ButtonPW1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonPW1.Location = New System.Drawing.Point(20, 37)
		Me.ButtonPW1.Name = "ButtonPW1"
		Me.ButtonPW1.Size = New System.Drawing.Size(58, 25)
		Me.ButtonPW1.TabIndex = 5
		Me.ButtonPW1.Text = "SET 1"
		Me.ButtonPW1.UseVisualStyleBackColor = False
		'
		'LabelP5
		'
		Me.LabelP5.BackColor = System.Drawing.Color.Gainsboro
		Me.LabelP5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelP5.Location = New System.Drawing.Point(372, 15)
		Me.LabelP5.Name = "LabelP5"
		Me.LabelP5.Size = New System.Drawing.Size(73, 19)
		Me.LabelP5.TabIndex = 4
		Me.LabelP5.Text = "---------"
		Me.LabelP5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelP4
		'
		Me.LabelP4.BackColor = System.Drawing.Color.Gainsboro
		Me.LabelP4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelP4.Location = New System.Drawing.Point(282, 15)
		Me.LabelP4.Name = "LabelP4"
		Me.LabelP4.Size = New System.Drawing.Size(73, 19)
		Me.LabelP4.TabIndex = 3
		Me.LabelP4.Text = "---------"
		Me.LabelP4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelP3
		'
		Me.LabelP3.BackColor = System.Drawing.Color.Gainsboro
		Me.LabelP3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelP3.Location = New System.Drawing.Point(192, 15)
		Me.LabelP3.Name = "LabelP3"
		Me.LabelP3.Size = New System.Drawing.Size(73, 19)
		Me.LabelP3.TabIndex = 2
		Me.LabelP3.Text = "---------"
		Me.LabelP3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelP2
		'
		Me.LabelP2.BackColor = System.Drawing.Color.Gainsboro
		Me.LabelP2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelP2.Location = New System.Drawing.Point(102, 15)
		Me.LabelP2.Name = "LabelP2"
		Me.LabelP2.Size = New System.Drawing.Size(73, 19)
		Me.LabelP2.TabIndex = 1
		Me.LabelP2.Text = "----------"
		Me.LabelP2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelP1
		'
		Me.LabelP1.BackColor = System.Drawing.Color.Gainsboro
		Me.LabelP1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelP1.Location = New System.Drawing.Point(12, 15)
		Me.LabelP1.Name = "LabelP1"
		Me.LabelP1.Size = New System.Drawing.Size(73, 19)
		Me.LabelP1.TabIndex = 0
		Me.LabelP1.Text = "1234567890"
		Me.LabelP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'GroupBox_Speed_0
		'
		Me.GroupBox_Speed_0.Controls.Add(Me.Button_Speed_0)
		Me.GroupBox_Speed_0.Controls.Add(Me.Label_Speed_0)
		Me.GroupBox_Speed_0.Controls.Add(Me.Label_SpeedUnit_0)
		Me.GroupBox_Speed_0.Location = New System.Drawing.Point(6, 18)
		Me.GroupBox_Speed_0.Name = "GroupBox_Speed_0"
		Me.GroupBox_Speed_0.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Speed_0.TabIndex = 0
		Me.GroupBox_Speed_0.TabStop = False
		Me.GroupBox_Speed_0.Text = "速度"
		'
		'Button_Speed_0
		'
		Me.Button_Speed_0.Location = New System.Drawing.Point(130, 15)
		Me.Button_Speed_0.Name = "Button_Speed_0"
		Me.Button_Speed_0.Size = New System.Drawing.Size(50, 30)
		Me.Button_Speed_0.TabIndex = 25
		Me.Button_Speed_0.Text = "設定"
		Me.Button_Speed_0.UseVisualStyleBackColor = True
		'
		'Label_Speed_0
		'
		Me.Label_Speed_0.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Speed_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Speed_0.Location = New System.Drawing.Point(6, 23)
		Me.Label_Speed_0.Name = "Label_Speed_0"
		Me.Label_Speed_0.Size = New System.Drawing.Size(77, 19)
		Me.Label_Speed_0.TabIndex = 24
		Me.Label_Speed_0.Text = "100"
		Me.Label_Speed_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_SpeedUnit_0
		'
		Me.Label_SpeedUnit_0.Location = New System.Drawing.Point(84, 25)
		Me.Label_SpeedUnit_0.Name = "Label_SpeedUnit_0"
		Me.Label_SpeedUnit_0.Size = New System.Drawing.Size(44, 26)
		Me.Label_SpeedUnit_0.TabIndex = 23
		Me.Label_SpeedUnit_0.Text = "mm/s"
		'
		'GroupBox_Position_0
		'
		Me.GroupBox_Position_0.Controls.Add(Me.Label_Position_0)
		Me.GroupBox_Position_0.Controls.Add(Me.Label_PosiUnit_0)
		Me.GroupBox_Position_0.Location = New System.Drawing.Point(197, 18)
		Me.GroupBox_Position_0.Name = "GroupBox_Position_0"
		Me.GroupBox_Position_0.Size = New System.Drawing.Size(131, 56)
		Me.GroupBox_Position_0.TabIndex = 1
		Me.GroupBox_Position_0.TabStop = False
		Me.GroupBox_Position_0.Text = "現在位置"
		'
		'Label_Position_0
		'
		Me.Label_Position_0.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Position_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Position_0.Location = New System.Drawing.Point(6, 23)
		Me.Label_Position_0.Name = "Label_Position_0"
		Me.Label_Position_0.Size = New System.Drawing.Size(77, 19)
		Me.Label_Position_0.TabIndex = 24
		Me.Label_Position_0.Text = "100"
		Me.Label_Position_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_PosiUnit_0
		'
		Me.Label_PosiUnit_0.Location = New System.Drawing.Point(84, 25)
		Me.Label_PosiUnit_0.Name = "Label_PosiUnit_0"
		Me.Label_PosiUnit_0.Size = New System.Drawing.Size(42, 26)
		Me.Label_PosiUnit_0.TabIndex = 23
		Me.Label_PosiUnit_0.Text = "mm"
		'
		'Button_Stop_0
		'
		Me.Button_Stop_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Stop_0.Image = CType(resources.GetObject("Button_Stop_0.Image"), System.Drawing.Image)
		Me.Button_Stop_0.Location = New System.Drawing.Point(334, 33)
		Me.Button_Stop_0.Name = "Button_Stop_0"
		Me.Button_Stop_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Stop_0.TabIndex = 26
		Me.Button_Stop_0.UseVisualStyleBackColor = True
		'
		'Button_Origin_0
		'
		Me.Button_Origin_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Origin_0.Image = CType(resources.GetObject("Button_Origin_0.Image"), System.Drawing.Image)
		Me.Button_Origin_0.Location = New System.Drawing.Point(370, 33)
		Me.Button_Origin_0.Name = "Button_Origin_0"
		Me.Button_Origin_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Origin_0.TabIndex = 27
		Me.Button_Origin_0.UseVisualStyleBackColor = True
		'
		'Button_Return0_0
		'
		Me.Button_Return0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Return0_0.Image = CType(resources.GetObject("Button_Return0_0.Image"), System.Drawing.Image)
		Me.Button_Return0_0.Location = New System.Drawing.Point(406, 33)
		Me.Button_Return0_0.Name = "Button_Return0_0"
		Me.Button_Return0_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Return0_0.TabIndex = 28
		Me.Button_Return0_0.UseVisualStyleBackColor = True
		'
		'Button_Set0_0
		'
		Me.Button_Set0_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Set0_0.Image = CType(resources.GetObject("Button_Set0_0.Image"), System.Drawing.Image)
		Me.Button_Set0_0.Location = New System.Drawing.Point(442, 33)
		Me.Button_Set0_0.Name = "Button_Set0_0"
		Me.Button_Set0_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Set0_0.TabIndex = 29
		Me.Button_Set0_0.UseVisualStyleBackColor = True
		'
		'GroupBox_Move1_0
		'
		Me.GroupBox_Move1_0.Controls.Add(Me.Button_Right_0)
		Me.GroupBox_Move1_0.Controls.Add(Me.TextBox_Move_0)
		Me.GroupBox_Move1_0.Controls.Add(Me.Button_Left_0)
		Me.GroupBox_Move1_0.Controls.Add(Me.Label_MoveUnit_0)
		Me.GroupBox_Move1_0.Location = New System.Drawing.Point(482, 18)
		Me.GroupBox_Move1_0.Name = "GroupBox_Move1_0"
		Me.GroupBox_Move1_0.Size = New System.Drawing.Size(213, 56)
		Me.GroupBox_Move1_0.TabIndex = 30
		Me.GroupBox_Move1_0.TabStop = False
		Me.GroupBox_Move1_0.Text = "指定量移動"
		'
		'Button_Right_0
		'
		Me.Button_Right_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Right_0.Image = CType(resources.GetObject("Button_Right_0.Image"), System.Drawing.Image)
		Me.Button_Right_0.Location = New System.Drawing.Point(172, 15)
		Me.Button_Right_0.Name = "Button_Right_0"
		Me.Button_Right_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Right_0.TabIndex = 32
		Me.Button_Right_0.UseVisualStyleBackColor = True
		'
		'TextBox_Move_0
		'
		Me.TextBox_Move_0.Location = New System.Drawing.Point(46, 23)
		Me.TextBox_Move_0.Name = "TextBox_Move_0"
		Me.TextBox_Move_0.Size = New System.Drawing.Size(78, 19)
		Me.TextBox_Move_0.TabIndex = 31
		Me.TextBox_Move_0.Text = "100"
		Me.TextBox_Move_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Button_Left_0
		'
		Me.Button_Left_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Left_0.Image = CType(resources.GetObject("Button_Left_0.Image"), System.Drawing.Image)
		Me.Button_Left_0.Location = New System.Drawing.Point(6, 15)
		Me.Button_Left_0.Name = "Button_Left_0"
		Me.Button_Left_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Left_0.TabIndex = 30
		Me.Button_Left_0.UseVisualStyleBackColor = True
		'
		'Label_MoveUnit_0
		'
		Me.Label_MoveUnit_0.Location = New System.Drawing.Point(124, 25)
		Me.Label_MoveUnit_0.Name = "Label_MoveUnit_0"
		Me.Label_MoveUnit_0.Size = New System.Drawing.Size(42, 26)
		Me.Label_MoveUnit_0.TabIndex = 23
		Me.Label_MoveUnit_0.Text = "mm"
		'
		'GroupBox_Axis_0
		'
		Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Move2_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Move1_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.Button_Set0_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.Button_Return0_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.Button_Origin_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.Button_Stop_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Position_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Speed_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Step_0)
		Me.GroupBox_Axis_0.Controls.Add(Me.GroupBox_Volt_0)
		Me.GroupBox_Axis_0.Location = New System.Drawing.Point(8, 29)
		Me.GroupBox_Axis_0.Name = "GroupBox_Axis_0"
		Me.GroupBox_Axis_0.Size = New System.Drawing.Size(874, 86)
		Me.GroupBox_Axis_0.TabIndex = 0
		Me.GroupBox_Axis_0.TabStop = False
		Me.GroupBox_Axis_0.Text = "1軸"
		'
		'GroupBox_Move2_0
		'
		Me.GroupBox_Move2_0.Controls.Add(Me.Button_RightFF_0)
		Me.GroupBox_Move2_0.Controls.Add(Me.Button_LeftF_0)
		Me.GroupBox_Move2_0.Controls.Add(Me.Button_RightF_0)
		Me.GroupBox_Move2_0.Controls.Add(Me.Button_LeftFF_0)
		Me.GroupBox_Move2_0.Location = New System.Drawing.Point(701, 18)
		Me.GroupBox_Move2_0.Name = "GroupBox_Move2_0"
		Me.GroupBox_Move2_0.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Move2_0.TabIndex = 31
		Me.GroupBox_Move2_0.TabStop = False
		Me.GroupBox_Move2_0.Text = "手動移動"
		'
		'Button_RightFF_0
		'
		Me.Button_RightFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightFF_0.Image = CType(resources.GetObject("Button_RightFF_0.Image"), System.Drawing.Image)
		Me.Button_RightFF_0.Location = New System.Drawing.Point(127, 15)
		Me.Button_RightFF_0.Name = "Button_RightFF_0"
		Me.Button_RightFF_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightFF_0.TabIndex = 34
		Me.Button_RightFF_0.UseVisualStyleBackColor = True
		'
		'Button_LeftF_0
		'
		Me.Button_LeftF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftF_0.Image = CType(resources.GetObject("Button_LeftF_0.Image"), System.Drawing.Image)
		Me.Button_LeftF_0.Location = New System.Drawing.Point(42, 15)
		Me.Button_LeftF_0.Name = "Button_LeftF_0"
		Me.Button_LeftF_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftF_0.TabIndex = 33
		Me.Button_LeftF_0.UseVisualStyleBackColor = True
		'
		'Button_RightF_0
		'
		Me.Button_RightF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightF_0.Image = CType(resources.GetObject("Button_RightF_0.Image"), System.Drawing.Image)
		Me.Button_RightF_0.Location = New System.Drawing.Point(91, 15)
		Me.Button_RightF_0.Name = "Button_RightF_0"
		Me.Button_RightF_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightF_0.TabIndex = 32
		Me.Button_RightF_0.UseVisualStyleBackColor = True
		'
		'Button_LeftFF_0
		'
		Me.Button_LeftFF_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftFF_0.Image = CType(resources.GetObject("Button_LeftFF_0.Image"), System.Drawing.Image)
		Me.Button_LeftFF_0.Location = New System.Drawing.Point(6, 15)
		Me.Button_LeftFF_0.Name = "Button_LeftFF_0"
		Me.Button_LeftFF_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftFF_0.TabIndex = 30
		Me.Button_LeftFF_0.UseVisualStyleBackColor = True
		'
		'GroupBox_Step_0
		'
		Me.GroupBox_Step_0.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox_Step_0.Controls.Add(Me.Button_Step_0)
		Me.GroupBox_Step_0.Controls.Add(Me.TextBox_Step_0)
		Me.GroupBox_Step_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox_Step_0.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox_Step_0.Name = "GroupBox_Step_0"
		Me.GroupBox_Step_0.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox_Step_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox_Step_0.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Step_0.TabIndex = 32
		Me.GroupBox_Step_0.TabStop = False
		Me.GroupBox_Step_0.Text = "ｽﾃｯﾌﾟ数"
		Me.GroupBox_Step_0.Visible = False
		'
		'Button_Step_0
		'
		Me.Button_Step_0.BackColor = System.Drawing.SystemColors.Control
		Me.Button_Step_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Step_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button_Step_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button_Step_0.Image = CType(resources.GetObject("Button_Step_0.Image"), System.Drawing.Image)
		Me.Button_Step_0.Location = New System.Drawing.Point(135, 15)
		Me.Button_Step_0.Name = "Button_Step_0"
		Me.Button_Step_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button_Step_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Step_0.TabIndex = 18
		Me.Button_Step_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_Step_0.UseVisualStyleBackColor = False
		'
		'TextBox_Step_0
		'
		Me.TextBox_Step_0.AcceptsReturn = True
		Me.TextBox_Step_0.BackColor = System.Drawing.SystemColors.Window
		Me.TextBox_Step_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox_Step_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox_Step_0.Location = New System.Drawing.Point(6, 20)
		Me.TextBox_Step_0.MaxLength = 5
		Me.TextBox_Step_0.Name = "TextBox_Step_0"
		Me.TextBox_Step_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox_Step_0.Size = New System.Drawing.Size(77, 19)
		Me.TextBox_Step_0.TabIndex = 17
		Me.TextBox_Step_0.Text = "99"
		Me.TextBox_Step_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'GroupBox_Volt_0
		'
		Me.GroupBox_Volt_0.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox_Volt_0.Controls.Add(Me.Label_Volt_0)
		Me.GroupBox_Volt_0.Controls.Add(Me.Button_Volt_0)
		Me.GroupBox_Volt_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox_Volt_0.Location = New System.Drawing.Point(701, 10)
		Me.GroupBox_Volt_0.Name = "GroupBox_Volt_0"
		Me.GroupBox_Volt_0.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox_Volt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox_Volt_0.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Volt_0.TabIndex = 33
		Me.GroupBox_Volt_0.TabStop = False
		Me.GroupBox_Volt_0.Text = "印加電圧"
		Me.GroupBox_Volt_0.Visible = False
		'
		'Label_Volt_0
		'
		Me.Label_Volt_0.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Volt_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Volt_0.Location = New System.Drawing.Point(8, 21)
		Me.Label_Volt_0.Name = "Label_Volt_0"
		Me.Label_Volt_0.Size = New System.Drawing.Size(106, 20)
		Me.Label_Volt_0.TabIndex = 16
		Me.Label_Volt_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Button_Volt_0
		'
		Me.Button_Volt_0.BackColor = System.Drawing.SystemColors.Control
		Me.Button_Volt_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Volt_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button_Volt_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button_Volt_0.Image = CType(resources.GetObject("Button_Volt_0.Image"), System.Drawing.Image)
		Me.Button_Volt_0.Location = New System.Drawing.Point(120, 15)
		Me.Button_Volt_0.Name = "Button_Volt_0"
		Me.Button_Volt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button_Volt_0.Size = New System.Drawing.Size(34, 34)
		Me.Button_Volt_0.TabIndex = 15
		Me.Button_Volt_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_Volt_0.UseVisualStyleBackColor = False
		'
		'GroupBox_Axis_1
		'
		Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Move2_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Move1_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.Button_Set0_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.Button_Return0_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.Button_Origin_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.Button_Stop_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Position_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Speed_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Step_1)
		Me.GroupBox_Axis_1.Controls.Add(Me.GroupBox_Volt_1)
		Me.GroupBox_Axis_1.Location = New System.Drawing.Point(8, 121)
		Me.GroupBox_Axis_1.Name = "GroupBox_Axis_1"
		Me.GroupBox_Axis_1.Size = New System.Drawing.Size(874, 86)
		Me.GroupBox_Axis_1.TabIndex = 7
		Me.GroupBox_Axis_1.TabStop = False
		Me.GroupBox_Axis_1.Text = "2軸"
		'
		'GroupBox_Move2_1
		'
		Me.GroupBox_Move2_1.Controls.Add(Me.Button_RightFF_1)
		Me.GroupBox_Move2_1.Controls.Add(Me.Button_LeftF_1)
		Me.GroupBox_Move2_1.Controls.Add(Me.Button_RightF_1)
		Me.GroupBox_Move2_1.Controls.Add(Me.Button_LeftFF_1)
		Me.GroupBox_Move2_1.Location = New System.Drawing.Point(701, 18)
		Me.GroupBox_Move2_1.Name = "GroupBox_Move2_1"
		Me.GroupBox_Move2_1.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Move2_1.TabIndex = 31
		Me.GroupBox_Move2_1.TabStop = False
		Me.GroupBox_Move2_1.Text = "手動移動"
		'
		'Button_RightFF_1
		'
		Me.Button_RightFF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightFF_1.Image = CType(resources.GetObject("Button_RightFF_1.Image"), System.Drawing.Image)
		Me.Button_RightFF_1.Location = New System.Drawing.Point(127, 15)
		Me.Button_RightFF_1.Name = "Button_RightFF_1"
		Me.Button_RightFF_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightFF_1.TabIndex = 34
		Me.Button_RightFF_1.UseVisualStyleBackColor = True
		'
		'Button_LeftF_1
		'
		Me.Button_LeftF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftF_1.Image = CType(resources.GetObject("Button_LeftF_1.Image"), System.Drawing.Image)
		Me.Button_LeftF_1.Location = New System.Drawing.Point(42, 15)
		Me.Button_LeftF_1.Name = "Button_LeftF_1"
		Me.Button_LeftF_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftF_1.TabIndex = 33
		Me.Button_LeftF_1.UseVisualStyleBackColor = True
		'
		'Button_RightF_1
		'
		Me.Button_RightF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightF_1.Image = CType(resources.GetObject("Button_RightF_1.Image"), System.Drawing.Image)
		Me.Button_RightF_1.Location = New System.Drawing.Point(91, 15)
		Me.Button_RightF_1.Name = "Button_RightF_1"
		Me.Button_RightF_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightF_1.TabIndex = 32
		Me.Button_RightF_1.UseVisualStyleBackColor = True
		'
		'Button_LeftFF_1
		'
		Me.Button_LeftFF_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftFF_1.Image = CType(resources.GetObject("Button_LeftFF_1.Image"), System.Drawing.Image)
		Me.Button_LeftFF_1.Location = New System.Drawing.Point(6, 15)
		Me.Button_LeftFF_1.Name = "Button_LeftFF_1"
		Me.Button_LeftFF_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftFF_1.TabIndex = 30
		Me.Button_LeftFF_1.UseVisualStyleBackColor = True
		'
		'GroupBox_Move1_1
		'
		Me.GroupBox_Move1_1.Controls.Add(Me.Button_Right_1)
		Me.GroupBox_Move1_1.Controls.Add(Me.TextBox_Move_1)
		Me.GroupBox_Move1_1.Controls.Add(Me.Button_Left_1)
		Me.GroupBox_Move1_1.Controls.Add(Me.Label_MoveUnit_1)
		Me.GroupBox_Move1_1.Location = New System.Drawing.Point(482, 18)
		Me.GroupBox_Move1_1.Name = "GroupBox_Move1_1"
		Me.GroupBox_Move1_1.Size = New System.Drawing.Size(213, 56)
		Me.GroupBox_Move1_1.TabIndex = 30
		Me.GroupBox_Move1_1.TabStop = False
		Me.GroupBox_Move1_1.Text = "指定量移動"
		'
		'Button_Right_1
		'
		Me.Button_Right_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Right_1.Image = CType(resources.GetObject("Button_Right_1.Image"), System.Drawing.Image)
		Me.Button_Right_1.Location = New System.Drawing.Point(172, 15)
		Me.Button_Right_1.Name = "Button_Right_1"
		Me.Button_Right_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Right_1.TabIndex = 32
		Me.Button_Right_1.UseVisualStyleBackColor = True
		'
		'TextBox_Move_1
		'
		Me.TextBox_Move_1.Location = New System.Drawing.Point(46, 23)
		Me.TextBox_Move_1.Name = "TextBox_Move_1"
		Me.TextBox_Move_1.Size = New System.Drawing.Size(78, 19)
		Me.TextBox_Move_1.TabIndex = 31
		Me.TextBox_Move_1.Text = "100"
		Me.TextBox_Move_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Button_Left_1
		'
		Me.Button_Left_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Left_1.Image = CType(resources.GetObject("Button_Left_1.Image"), System.Drawing.Image)
		Me.Button_Left_1.Location = New System.Drawing.Point(6, 15)
		Me.Button_Left_1.Name = "Button_Left_1"
		Me.Button_Left_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Left_1.TabIndex = 30
		Me.Button_Left_1.UseVisualStyleBackColor = True
		'
		'Label_MoveUnit_1
		'
		Me.Label_MoveUnit_1.Location = New System.Drawing.Point(124, 25)
		Me.Label_MoveUnit_1.Name = "Label_MoveUnit_1"
		Me.Label_MoveUnit_1.Size = New System.Drawing.Size(42, 26)
		Me.Label_MoveUnit_1.TabIndex = 23
		Me.Label_MoveUnit_1.Text = "mm"
		'
		'Button_Set0_1
		'
		Me.Button_Set0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Set0_1.Image = CType(resources.GetObject("Button_Set0_1.Image"), System.Drawing.Image)
		Me.Button_Set0_1.Location = New System.Drawing.Point(442, 33)
		Me.Button_Set0_1.Name = "Button_Set0_1"
		Me.Button_Set0_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Set0_1.TabIndex = 29
		Me.Button_Set0_1.UseVisualStyleBackColor = True
		'
		'Button_Return0_1
		'
		Me.Button_Return0_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Return0_1.Image = CType(resources.GetObject("Button_Return0_1.Image"), System.Drawing.Image)
		Me.Button_Return0_1.Location = New System.Drawing.Point(406, 33)
		Me.Button_Return0_1.Name = "Button_Return0_1"
		Me.Button_Return0_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Return0_1.TabIndex = 28
		Me.Button_Return0_1.UseVisualStyleBackColor = True
		'
		'Button_Origin_1
		'
		Me.Button_Origin_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Origin_1.Image = CType(resources.GetObject("Button_Origin_1.Image"), System.Drawing.Image)
		Me.Button_Origin_1.Location = New System.Drawing.Point(370, 33)
		Me.Button_Origin_1.Name = "Button_Origin_1"
		Me.Button_Origin_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Origin_1.TabIndex = 27
		Me.Button_Origin_1.UseVisualStyleBackColor = True
		'
		'Button_Stop_1
		'
		Me.Button_Stop_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Stop_1.Image = CType(resources.GetObject("Button_Stop_1.Image"), System.Drawing.Image)
		Me.Button_Stop_1.Location = New System.Drawing.Point(334, 33)
		Me.Button_Stop_1.Name = "Button_Stop_1"
		Me.Button_Stop_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Stop_1.TabIndex = 26
		Me.Button_Stop_1.UseVisualStyleBackColor = True
		'
		'GroupBox_Position_1
		'
		Me.GroupBox_Position_1.Controls.Add(Me.Label_Position_1)
		Me.GroupBox_Position_1.Controls.Add(Me.Label_PosiUnit_1)
		Me.GroupBox_Position_1.Location = New System.Drawing.Point(197, 18)
		Me.GroupBox_Position_1.Name = "GroupBox_Position_1"
		Me.GroupBox_Position_1.Size = New System.Drawing.Size(131, 56)
		Me.GroupBox_Position_1.TabIndex = 1
		Me.GroupBox_Position_1.TabStop = False
		Me.GroupBox_Position_1.Text = "現在位置"
		'
		'Label_Position_1
		'
		Me.Label_Position_1.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Position_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Position_1.Location = New System.Drawing.Point(6, 23)
		Me.Label_Position_1.Name = "Label_Position_1"
		Me.Label_Position_1.Size = New System.Drawing.Size(77, 19)
		Me.Label_Position_1.TabIndex = 24
		Me.Label_Position_1.Text = "100"
		Me.Label_Position_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_PosiUnit_1
		'
		Me.Label_PosiUnit_1.Location = New System.Drawing.Point(84, 25)
		Me.Label_PosiUnit_1.Name = "Label_PosiUnit_1"
		Me.Label_PosiUnit_1.Size = New System.Drawing.Size(42, 26)
		Me.Label_PosiUnit_1.TabIndex = 23
		Me.Label_PosiUnit_1.Text = "mm"
		'
		'GroupBox_Speed_1
		'
		Me.GroupBox_Speed_1.Controls.Add(Me.Button_Speed_1)
		Me.GroupBox_Speed_1.Controls.Add(Me.Label_Speed_1)
		Me.GroupBox_Speed_1.Controls.Add(Me.Label_SpeedUnit_1)
		Me.GroupBox_Speed_1.Location = New System.Drawing.Point(6, 18)
		Me.GroupBox_Speed_1.Name = "GroupBox_Speed_1"
		Me.GroupBox_Speed_1.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Speed_1.TabIndex = 0
		Me.GroupBox_Speed_1.TabStop = False
		Me.GroupBox_Speed_1.Text = "速度"
		'
		'Button_Speed_1
		'
		Me.Button_Speed_1.Location = New System.Drawing.Point(130, 15)
		Me.Button_Speed_1.Name = "Button_Speed_1"
		Me.Button_Speed_1.Size = New System.Drawing.Size(50, 30)
		Me.Button_Speed_1.TabIndex = 25
		Me.Button_Speed_1.Text = "設定"
		Me.Button_Speed_1.UseVisualStyleBackColor = True
		'
		'Label_Speed_1
		'
		Me.Label_Speed_1.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Speed_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Speed_1.Location = New System.Drawing.Point(6, 23)
		Me.Label_Speed_1.Name = "Label_Speed_1"
		Me.Label_Speed_1.Size = New System.Drawing.Size(77, 19)
		Me.Label_Speed_1.TabIndex = 24
		Me.Label_Speed_1.Text = "100"
		Me.Label_Speed_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_SpeedUnit_1
		'
		Me.Label_SpeedUnit_1.Location = New System.Drawing.Point(84, 25)
		Me.Label_SpeedUnit_1.Name = "Label_SpeedUnit_1"
		Me.Label_SpeedUnit_1.Size = New System.Drawing.Size(44, 26)
		Me.Label_SpeedUnit_1.TabIndex = 23
		Me.Label_SpeedUnit_1.Text = "mm/s"
		'
		'GroupBox_Step_1
		'
		Me.GroupBox_Step_1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox_Step_1.Controls.Add(Me.Button_Step_1)
		Me.GroupBox_Step_1.Controls.Add(Me.TextBox_Step_1)
		Me.GroupBox_Step_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox_Step_1.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox_Step_1.Name = "GroupBox_Step_1"
		Me.GroupBox_Step_1.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox_Step_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox_Step_1.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Step_1.TabIndex = 33
		Me.GroupBox_Step_1.TabStop = False
		Me.GroupBox_Step_1.Text = "ｽﾃｯﾌﾟ数"
		Me.GroupBox_Step_1.Visible = False
		'
		'Button_Step_1
		'
		Me.Button_Step_1.BackColor = System.Drawing.SystemColors.Control
		Me.Button_Step_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Step_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button_Step_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button_Step_1.Image = CType(resources.GetObject("Button_Step_1.Image"), System.Drawing.Image)
		Me.Button_Step_1.Location = New System.Drawing.Point(135, 15)
		Me.Button_Step_1.Name = "Button_Step_1"
		Me.Button_Step_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button_Step_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Step_1.TabIndex = 18
		Me.Button_Step_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_Step_1.UseVisualStyleBackColor = False
		'
		'TextBox_Step_1
		'
		Me.TextBox_Step_1.AcceptsReturn = True
		Me.TextBox_Step_1.BackColor = System.Drawing.SystemColors.Window
		Me.TextBox_Step_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox_Step_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox_Step_1.Location = New System.Drawing.Point(6, 20)
		Me.TextBox_Step_1.MaxLength = 5
		Me.TextBox_Step_1.Name = "TextBox_Step_1"
		Me.TextBox_Step_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox_Step_1.Size = New System.Drawing.Size(77, 19)
		Me.TextBox_Step_1.TabIndex = 17
		Me.TextBox_Step_1.Text = "99"
		Me.TextBox_Step_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'GroupBox_Volt_1
		'
		Me.GroupBox_Volt_1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox_Volt_1.Controls.Add(Me.Label_Volt_1)
		Me.GroupBox_Volt_1.Controls.Add(Me.Button_Volt_1)
		Me.GroupBox_Volt_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox_Volt_1.Location = New System.Drawing.Point(701, 10)
		Me.GroupBox_Volt_1.Name = "GroupBox_Volt_1"
		Me.GroupBox_Volt_1.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox_Volt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox_Volt_1.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Volt_1.TabIndex = 34
		Me.GroupBox_Volt_1.TabStop = False
		Me.GroupBox_Volt_1.Text = "印加電圧"
		Me.GroupBox_Volt_1.Visible = False
		'
		'Label_Volt_1
		'
		Me.Label_Volt_1.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Volt_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Volt_1.Location = New System.Drawing.Point(8, 21)
		Me.Label_Volt_1.Name = "Label_Volt_1"
		Me.Label_Volt_1.Size = New System.Drawing.Size(106, 20)
		Me.Label_Volt_1.TabIndex = 17
		Me.Label_Volt_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Button_Volt_1
		'
		Me.Button_Volt_1.BackColor = System.Drawing.SystemColors.Control
		Me.Button_Volt_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Volt_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button_Volt_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button_Volt_1.Image = CType(resources.GetObject("Button_Volt_1.Image"), System.Drawing.Image)
		Me.Button_Volt_1.Location = New System.Drawing.Point(120, 15)
		Me.Button_Volt_1.Name = "Button_Volt_1"
		Me.Button_Volt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button_Volt_1.Size = New System.Drawing.Size(34, 34)
		Me.Button_Volt_1.TabIndex = 15
		Me.Button_Volt_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_Volt_1.UseVisualStyleBackColor = False
		'
		'GroupBox_Axis_2
		'
		Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Move2_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Move1_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.Button_Set0_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.Button_Return0_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.Button_Origin_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.Button_Stop_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Position_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Speed_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Step_2)
		Me.GroupBox_Axis_2.Controls.Add(Me.GroupBox_Volt_2)
		Me.GroupBox_Axis_2.Location = New System.Drawing.Point(8, 213)
		Me.GroupBox_Axis_2.Name = "GroupBox_Axis_2"
		Me.GroupBox_Axis_2.Size = New System.Drawing.Size(874, 86)
		Me.GroupBox_Axis_2.TabIndex = 8
		Me.GroupBox_Axis_2.TabStop = False
		Me.GroupBox_Axis_2.Text = "3軸"
		'
		'GroupBox_Move2_2
		'
		Me.GroupBox_Move2_2.Controls.Add(Me.Button_RightFF_2)
		Me.GroupBox_Move2_2.Controls.Add(Me.Button_LeftF_2)
		Me.GroupBox_Move2_2.Controls.Add(Me.Button_RightF_2)
		Me.GroupBox_Move2_2.Controls.Add(Me.Button_LeftFF_2)
		Me.GroupBox_Move2_2.Location = New System.Drawing.Point(701, 18)
		Me.GroupBox_Move2_2.Name = "GroupBox_Move2_2"
		Me.GroupBox_Move2_2.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Move2_2.TabIndex = 31
		Me.GroupBox_Move2_2.TabStop = False
		Me.GroupBox_Move2_2.Text = "手動移動"
		'
		'Button_RightFF_2
		'
		Me.Button_RightFF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightFF_2.Image = CType(resources.GetObject("Button_RightFF_2.Image"), System.Drawing.Image)
		Me.Button_RightFF_2.Location = New System.Drawing.Point(127, 15)
		Me.Button_RightFF_2.Name = "Button_RightFF_2"
		Me.Button_RightFF_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightFF_2.TabIndex = 34
		Me.Button_RightFF_2.UseVisualStyleBackColor = True
		'
		'Button_LeftF_2
		'
		Me.Button_LeftF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftF_2.Image = CType(resources.GetObject("Button_LeftF_2.Image"), System.Drawing.Image)
		Me.Button_LeftF_2.Location = New System.Drawing.Point(42, 15)
		Me.Button_LeftF_2.Name = "Button_LeftF_2"
		Me.Button_LeftF_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftF_2.TabIndex = 33
		Me.Button_LeftF_2.UseVisualStyleBackColor = True
		'
		'Button_RightF_2
		'
		Me.Button_RightF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightF_2.Image = CType(resources.GetObject("Button_RightF_2.Image"), System.Drawing.Image)
		Me.Button_RightF_2.Location = New System.Drawing.Point(91, 15)
		Me.Button_RightF_2.Name = "Button_RightF_2"
		Me.Button_RightF_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightF_2.TabIndex = 32
		Me.Button_RightF_2.UseVisualStyleBackColor = True
		'
		'Button_LeftFF_2
		'
		Me.Button_LeftFF_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftFF_2.Image = CType(resources.GetObject("Button_LeftFF_2.Image"), System.Drawing.Image)
		Me.Button_LeftFF_2.Location = New System.Drawing.Point(6, 15)
		Me.Button_LeftFF_2.Name = "Button_LeftFF_2"
		Me.Button_LeftFF_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftFF_2.TabIndex = 30
		Me.Button_LeftFF_2.UseVisualStyleBackColor = True
		'
		'GroupBox_Move1_2
		'
		Me.GroupBox_Move1_2.Controls.Add(Me.Button_Right_2)
		Me.GroupBox_Move1_2.Controls.Add(Me.TextBox_Move_2)
		Me.GroupBox_Move1_2.Controls.Add(Me.Button_Left_2)
		Me.GroupBox_Move1_2.Controls.Add(Me.Label_MoveUnit_2)
		Me.GroupBox_Move1_2.Location = New System.Drawing.Point(482, 18)
		Me.GroupBox_Move1_2.Name = "GroupBox_Move1_2"
		Me.GroupBox_Move1_2.Size = New System.Drawing.Size(213, 56)
		Me.GroupBox_Move1_2.TabIndex = 30
		Me.GroupBox_Move1_2.TabStop = False
		Me.GroupBox_Move1_2.Text = "指定量移動"
		'
		'Button_Right_2
		'
		Me.Button_Right_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Right_2.Image = CType(resources.GetObject("Button_Right_2.Image"), System.Drawing.Image)
		Me.Button_Right_2.Location = New System.Drawing.Point(172, 15)
		Me.Button_Right_2.Name = "Button_Right_2"
		Me.Button_Right_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Right_2.TabIndex = 32
		Me.Button_Right_2.UseVisualStyleBackColor = True
		'
		'TextBox_Move_2
		'
		Me.TextBox_Move_2.Location = New System.Drawing.Point(46, 23)
		Me.TextBox_Move_2.Name = "TextBox_Move_2"
		Me.TextBox_Move_2.Size = New System.Drawing.Size(78, 19)
		Me.TextBox_Move_2.TabIndex = 31
		Me.TextBox_Move_2.Text = "100"
		Me.TextBox_Move_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Button_Left_2
		'
		Me.Button_Left_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Left_2.Image = CType(resources.GetObject("Button_Left_2.Image"), System.Drawing.Image)
		Me.Button_Left_2.Location = New System.Drawing.Point(6, 15)
		Me.Button_Left_2.Name = "Button_Left_2"
		Me.Button_Left_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Left_2.TabIndex = 30
		Me.Button_Left_2.UseVisualStyleBackColor = True
		'
		'Label_MoveUnit_2
		'
		Me.Label_MoveUnit_2.Location = New System.Drawing.Point(124, 25)
		Me.Label_MoveUnit_2.Name = "Label_MoveUnit_2"
		Me.Label_MoveUnit_2.Size = New System.Drawing.Size(42, 26)
		Me.Label_MoveUnit_2.TabIndex = 23
		Me.Label_MoveUnit_2.Text = "mm"
		'
		'Button_Set0_2
		'
		Me.Button_Set0_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Set0_2.Image = CType(resources.GetObject("Button_Set0_2.Image"), System.Drawing.Image)
		Me.Button_Set0_2.Location = New System.Drawing.Point(442, 33)
		Me.Button_Set0_2.Name = "Button_Set0_2"
		Me.Button_Set0_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Set0_2.TabIndex = 29
		Me.Button_Set0_2.UseVisualStyleBackColor = True
		'
		'Button_Return0_2
		'
		Me.Button_Return0_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Return0_2.Image = CType(resources.GetObject("Button_Return0_2.Image"), System.Drawing.Image)
		Me.Button_Return0_2.Location = New System.Drawing.Point(406, 33)
		Me.Button_Return0_2.Name = "Button_Return0_2"
		Me.Button_Return0_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Return0_2.TabIndex = 28
		Me.Button_Return0_2.UseVisualStyleBackColor = True
		'
		'Button_Origin_2
		'
		Me.Button_Origin_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Origin_2.Image = CType(resources.GetObject("Button_Origin_2.Image"), System.Drawing.Image)
		Me.Button_Origin_2.Location = New System.Drawing.Point(370, 33)
		Me.Button_Origin_2.Name = "Button_Origin_2"
		Me.Button_Origin_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Origin_2.TabIndex = 27
		Me.Button_Origin_2.UseVisualStyleBackColor = True
		'
		'Button_Stop_2
		'
		Me.Button_Stop_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Stop_2.Image = CType(resources.GetObject("Button_Stop_2.Image"), System.Drawing.Image)
		Me.Button_Stop_2.Location = New System.Drawing.Point(334, 33)
		Me.Button_Stop_2.Name = "Button_Stop_2"
		Me.Button_Stop_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Stop_2.TabIndex = 26
		Me.Button_Stop_2.UseVisualStyleBackColor = True
		'
		'GroupBox_Position_2
		'
		Me.GroupBox_Position_2.Controls.Add(Me.Label_Position_2)
		Me.GroupBox_Position_2.Controls.Add(Me.Label_PosiUnit_2)
		Me.GroupBox_Position_2.Location = New System.Drawing.Point(197, 18)
		Me.GroupBox_Position_2.Name = "GroupBox_Position_2"
		Me.GroupBox_Position_2.Size = New System.Drawing.Size(131, 56)
		Me.GroupBox_Position_2.TabIndex = 1
		Me.GroupBox_Position_2.TabStop = False
		Me.GroupBox_Position_2.Text = "現在位置"
		'
		'Label_Position_2
		'
		Me.Label_Position_2.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Position_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Position_2.Location = New System.Drawing.Point(6, 23)
		Me.Label_Position_2.Name = "Label_Position_2"
		Me.Label_Position_2.Size = New System.Drawing.Size(77, 19)
		Me.Label_Position_2.TabIndex = 24
		Me.Label_Position_2.Text = "100"
		Me.Label_Position_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_PosiUnit_2
		'
		Me.Label_PosiUnit_2.Location = New System.Drawing.Point(84, 25)
		Me.Label_PosiUnit_2.Name = "Label_PosiUnit_2"
		Me.Label_PosiUnit_2.Size = New System.Drawing.Size(42, 26)
		Me.Label_PosiUnit_2.TabIndex = 23
		Me.Label_PosiUnit_2.Text = "mm"
		'
		'GroupBox_Speed_2
		'
		Me.GroupBox_Speed_2.Controls.Add(Me.Button_Speed_2)
		Me.GroupBox_Speed_2.Controls.Add(Me.Label_Speed_2)
		Me.GroupBox_Speed_2.Controls.Add(Me.Label_SpeedUnit_2)
		Me.GroupBox_Speed_2.Location = New System.Drawing.Point(6, 18)
		Me.GroupBox_Speed_2.Name = "GroupBox_Speed_2"
		Me.GroupBox_Speed_2.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Speed_2.TabIndex = 0
		Me.GroupBox_Speed_2.TabStop = False
		Me.GroupBox_Speed_2.Text = "速度"
		'
		'Button_Speed_2
		'
		Me.Button_Speed_2.Location = New System.Drawing.Point(130, 15)
		Me.Button_Speed_2.Name = "Button_Speed_2"
		Me.Button_Speed_2.Size = New System.Drawing.Size(50, 30)
		Me.Button_Speed_2.TabIndex = 25
		Me.Button_Speed_2.Text = "設定"
		Me.Button_Speed_2.UseVisualStyleBackColor = True
		'
		'Label_Speed_2
		'
		Me.Label_Speed_2.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Speed_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Speed_2.Location = New System.Drawing.Point(6, 23)
		Me.Label_Speed_2.Name = "Label_Speed_2"
		Me.Label_Speed_2.Size = New System.Drawing.Size(77, 19)
		Me.Label_Speed_2.TabIndex = 24
		Me.Label_Speed_2.Text = "100"
		Me.Label_Speed_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_SpeedUnit_2
		'
		Me.Label_SpeedUnit_2.Location = New System.Drawing.Point(84, 25)
		Me.Label_SpeedUnit_2.Name = "Label_SpeedUnit_2"
		Me.Label_SpeedUnit_2.Size = New System.Drawing.Size(44, 26)
		Me.Label_SpeedUnit_2.TabIndex = 23
		Me.Label_SpeedUnit_2.Text = "mm/s"
		'
		'GroupBox_Step_2
		'
		Me.GroupBox_Step_2.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox_Step_2.Controls.Add(Me.Button_Step_2)
		Me.GroupBox_Step_2.Controls.Add(Me.TextBox_Step_2)
		Me.GroupBox_Step_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox_Step_2.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox_Step_2.Name = "GroupBox_Step_2"
		Me.GroupBox_Step_2.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox_Step_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox_Step_2.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Step_2.TabIndex = 33
		Me.GroupBox_Step_2.TabStop = False
		Me.GroupBox_Step_2.Text = "ｽﾃｯﾌﾟ数"
		Me.GroupBox_Step_2.Visible = False
		'
		'Button_Step_2
		'
		Me.Button_Step_2.BackColor = System.Drawing.SystemColors.Control
		Me.Button_Step_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Step_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button_Step_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button_Step_2.Image = CType(resources.GetObject("Button_Step_2.Image"), System.Drawing.Image)
		Me.Button_Step_2.Location = New System.Drawing.Point(135, 15)
		Me.Button_Step_2.Name = "Button_Step_2"
		Me.Button_Step_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button_Step_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Step_2.TabIndex = 18
		Me.Button_Step_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_Step_2.UseVisualStyleBackColor = False
		'
		'TextBox_Step_2
		'
		Me.TextBox_Step_2.AcceptsReturn = True
		Me.TextBox_Step_2.BackColor = System.Drawing.SystemColors.Window
		Me.TextBox_Step_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox_Step_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox_Step_2.Location = New System.Drawing.Point(6, 20)
		Me.TextBox_Step_2.MaxLength = 5
		Me.TextBox_Step_2.Name = "TextBox_Step_2"
		Me.TextBox_Step_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox_Step_2.Size = New System.Drawing.Size(77, 19)
		Me.TextBox_Step_2.TabIndex = 17
		Me.TextBox_Step_2.Text = "99"
		Me.TextBox_Step_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'GroupBox_Volt_2
		'
		Me.GroupBox_Volt_2.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox_Volt_2.Controls.Add(Me.Label_Volt_2)
		Me.GroupBox_Volt_2.Controls.Add(Me.Button_Volt_2)
		Me.GroupBox_Volt_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox_Volt_2.Location = New System.Drawing.Point(701, 10)
		Me.GroupBox_Volt_2.Name = "GroupBox_Volt_2"
		Me.GroupBox_Volt_2.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox_Volt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox_Volt_2.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Volt_2.TabIndex = 34
		Me.GroupBox_Volt_2.TabStop = False
		Me.GroupBox_Volt_2.Text = "印加電圧"
		Me.GroupBox_Volt_2.Visible = False
		'
		'Label_Volt_2
		'
		Me.Label_Volt_2.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Volt_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Volt_2.Location = New System.Drawing.Point(8, 21)
		Me.Label_Volt_2.Name = "Label_Volt_2"
		Me.Label_Volt_2.Size = New System.Drawing.Size(106, 20)
		Me.Label_Volt_2.TabIndex = 17
		Me.Label_Volt_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Button_Volt_2
		'
		Me.Button_Volt_2.BackColor = System.Drawing.SystemColors.Control
		Me.Button_Volt_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Volt_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button_Volt_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button_Volt_2.Image = CType(resources.GetObject("Button_Volt_2.Image"), System.Drawing.Image)
		Me.Button_Volt_2.Location = New System.Drawing.Point(120, 15)
		Me.Button_Volt_2.Name = "Button_Volt_2"
		Me.Button_Volt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button_Volt_2.Size = New System.Drawing.Size(34, 34)
		Me.Button_Volt_2.TabIndex = 15
		Me.Button_Volt_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_Volt_2.UseVisualStyleBackColor = False
		'
		'GroupBox_Axis_3
		'
		Me.GroupBox_Axis_3.Controls.Add(Me.GroupBox_Move2_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.GroupBox_Move1_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.Button_Set0_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.Button_Return0_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.Button_Origin_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.Button_Stop_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.GroupBox_Position_3)
		Me.GroupBox_Axis_3.Controls.Add(Me.GroupBox_Speed_3)
		Me.GroupBox_Axis_3.Location = New System.Drawing.Point(8, 305)
		Me.GroupBox_Axis_3.Name = "GroupBox_Axis_3"
		Me.GroupBox_Axis_3.Size = New System.Drawing.Size(874, 86)
		Me.GroupBox_Axis_3.TabIndex = 9
		Me.GroupBox_Axis_3.TabStop = False
		Me.GroupBox_Axis_3.Text = "4軸"
		'
		'GroupBox_Move2_3
		'
		Me.GroupBox_Move2_3.Controls.Add(Me.Button_RightFF_3)
		Me.GroupBox_Move2_3.Controls.Add(Me.Button_LeftF_3)
		Me.GroupBox_Move2_3.Controls.Add(Me.Button_RightF_3)
		Me.GroupBox_Move2_3.Controls.Add(Me.Button_LeftFF_3)
		Me.GroupBox_Move2_3.Location = New System.Drawing.Point(701, 18)
		Me.GroupBox_Move2_3.Name = "GroupBox_Move2_3"
		Me.GroupBox_Move2_3.Size = New System.Drawing.Size(167, 56)
		Me.GroupBox_Move2_3.TabIndex = 31
		Me.GroupBox_Move2_3.TabStop = False
		Me.GroupBox_Move2_3.Text = "手動移動"
		'
		'Button_RightFF_3
		'
		Me.Button_RightFF_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightFF_3.Image = CType(resources.GetObject("Button_RightFF_3.Image"), System.Drawing.Image)
		Me.Button_RightFF_3.Location = New System.Drawing.Point(127, 15)
		Me.Button_RightFF_3.Name = "Button_RightFF_3"
		Me.Button_RightFF_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightFF_3.TabIndex = 34
		Me.Button_RightFF_3.UseVisualStyleBackColor = True
		'
		'Button_LeftF_3
		'
		Me.Button_LeftF_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftF_3.Image = CType(resources.GetObject("Button_LeftF_3.Image"), System.Drawing.Image)
		Me.Button_LeftF_3.Location = New System.Drawing.Point(42, 15)
		Me.Button_LeftF_3.Name = "Button_LeftF_3"
		Me.Button_LeftF_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftF_3.TabIndex = 33
		Me.Button_LeftF_3.UseVisualStyleBackColor = True
		'
		'Button_RightF_3
		'
		Me.Button_RightF_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_RightF_3.Image = CType(resources.GetObject("Button_RightF_3.Image"), System.Drawing.Image)
		Me.Button_RightF_3.Location = New System.Drawing.Point(91, 15)
		Me.Button_RightF_3.Name = "Button_RightF_3"
		Me.Button_RightF_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_RightF_3.TabIndex = 32
		Me.Button_RightF_3.UseVisualStyleBackColor = True
		'
		'Button_LeftFF_3
		'
		Me.Button_LeftFF_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_LeftFF_3.Image = CType(resources.GetObject("Button_LeftFF_3.Image"), System.Drawing.Image)
		Me.Button_LeftFF_3.Location = New System.Drawing.Point(6, 15)
		Me.Button_LeftFF_3.Name = "Button_LeftFF_3"
		Me.Button_LeftFF_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_LeftFF_3.TabIndex = 30
		Me.Button_LeftFF_3.UseVisualStyleBackColor = True
		'
		'GroupBox_Move1_3
		'
		Me.GroupBox_Move1_3.Controls.Add(Me.Button_Right_3)
		Me.GroupBox_Move1_3.Controls.Add(Me.TextBox_Move_3)
		Me.GroupBox_Move1_3.Controls.Add(Me.Button_Left_3)
		Me.GroupBox_Move1_3.Controls.Add(Me.Label_MoveUnit_3)
		Me.GroupBox_Move1_3.Location = New System.Drawing.Point(482, 18)
		Me.GroupBox_Move1_3.Name = "GroupBox_Move1_3"
		Me.GroupBox_Move1_3.Size = New System.Drawing.Size(213, 56)
		Me.GroupBox_Move1_3.TabIndex = 30
		Me.GroupBox_Move1_3.TabStop = False
		Me.GroupBox_Move1_3.Text = "指定量移動"
		'
		'Button_Right_3
		'
		Me.Button_Right_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Right_3.Image = CType(resources.GetObject("Button_Right_3.Image"), System.Drawing.Image)
		Me.Button_Right_3.Location = New System.Drawing.Point(172, 15)
		Me.Button_Right_3.Name = "Button_Right_3"
		Me.Button_Right_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_Right_3.TabIndex = 32
		Me.Button_Right_3.UseVisualStyleBackColor = True
		'
		'TextBox_Move_3
		'
		Me.TextBox_Move_3.Location = New System.Drawing.Point(46, 23)
		Me.TextBox_Move_3.Name = "TextBox_Move_3"
		Me.TextBox_Move_3.Size = New System.Drawing.Size(78, 19)
		Me.TextBox_Move_3.TabIndex = 31
		Me.TextBox_Move_3.Text = "100"
		Me.TextBox_Move_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Button_Left_3
		'
		Me.Button_Left_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Left_3.Image = CType(resources.GetObject("Button_Left_3.Image"), System.Drawing.Image)
		Me.Button_Left_3.Location = New System.Drawing.Point(6, 15)
		Me.Button_Left_3.Name = "Button_Left_3"
		Me.Button_Left_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_Left_3.TabIndex = 30
		Me.Button_Left_3.UseVisualStyleBackColor = True
		'
		'Label_MoveUnit_3
		'
		Me.Label_MoveUnit_3.Location = New System.Drawing.Point(124, 25)
		Me.Label_MoveUnit_3.Name = "Label_MoveUnit_3"
		Me.Label_MoveUnit_3.Size = New System.Drawing.Size(42, 26)
		Me.Label_MoveUnit_3.TabIndex = 23
		Me.Label_MoveUnit_3.Text = "mm"
		'
		'Button_Set0_3
		'
		Me.Button_Set0_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Set0_3.Image = CType(resources.GetObject("Button_Set0_3.Image"), System.Drawing.Image)
		Me.Button_Set0_3.Location = New System.Drawing.Point(442, 33)
		Me.Button_Set0_3.Name = "Button_Set0_3"
		Me.Button_Set0_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_Set0_3.TabIndex = 29
		Me.Button_Set0_3.UseVisualStyleBackColor = True
		'
		'Button_Return0_3
		'
		Me.Button_Return0_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Return0_3.Image = CType(resources.GetObject("Button_Return0_3.Image"), System.Drawing.Image)
		Me.Button_Return0_3.Location = New System.Drawing.Point(406, 33)
		Me.Button_Return0_3.Name = "Button_Return0_3"
		Me.Button_Return0_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_Return0_3.TabIndex = 28
		Me.Button_Return0_3.UseVisualStyleBackColor = True
		'
		'Button_Origin_3
		'
		Me.Button_Origin_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Origin_3.Image = CType(resources.GetObject("Button_Origin_3.Image"), System.Drawing.Image)
		Me.Button_Origin_3.Location = New System.Drawing.Point(370, 33)
		Me.Button_Origin_3.Name = "Button_Origin_3"
		Me.Button_Origin_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_Origin_3.TabIndex = 27
		Me.Button_Origin_3.UseVisualStyleBackColor = True
		'
		'Button_Stop_3
		'
		Me.Button_Stop_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button_Stop_3.Image = CType(resources.GetObject("Button_Stop_3.Image"), System.Drawing.Image)
		Me.Button_Stop_3.Location = New System.Drawing.Point(334, 33)
		Me.Button_Stop_3.Name = "Button_Stop_3"
		Me.Button_Stop_3.Size = New System.Drawing.Size(34, 34)
		Me.Button_Stop_3.TabIndex = 26
		Me.Button_Stop_3.UseVisualStyleBackColor = True
		'
		'GroupBox_Position_3
		'
		Me.GroupBox_Position_3.Controls.Add(Me.Label_Position_3)
		Me.GroupBox_Position_3.Controls.Add(Me.Label_PosiUnit_3)
		Me.GroupBox_Position_3.Location = New System.Drawing.Point(197, 18)
		Me.GroupBox_Position_3.Name = "GroupBox_Position_3"
		Me.GroupBox_Position_3.Size = New System.Drawing.Size(131, 56)
		Me.GroupBox_Position_3.TabIndex = 1
		Me.GroupBox_Position_3.TabStop = False
		Me.GroupBox_Position_3.Text = "現在位置"
		'
		'Label_Position_3
		'
		Me.Label_Position_3.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Position_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Position_3.Location = New System.Drawing.Point(6, 23)
		Me.Label_Position_3.Name = "Label_Position_3"
		Me.Label_Position_3.Size = New System.Drawing.Size(77, 19)
		Me.Label_Position_3.TabIndex = 24
		Me.Label_Position_3.Text = "100"
		Me.Label_Position_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_PosiUnit_3
		'
		Me.Label_PosiUnit_3.Location = New System.Drawing.Point(84, 25)
		Me.Label_PosiUnit_3.Name = "Label_PosiUnit_3"
		Me.Label_PosiUnit_3.Size = New System.Drawing.Size(42, 26)
		Me.Label_PosiUnit_3.TabIndex = 23
		Me.Label_PosiUnit_3.Text = "mm"
		'
		'GroupBox_Speed_3
		'
		Me.GroupBox_Speed_3.Controls.Add(Me.Button_Speed_3)
		Me.GroupBox_Speed_3.Controls.Add(Me.Label_Speed_3)
		Me.GroupBox_Speed_3.Controls.Add(Me.Label_SpeedUnit_3)
		Me.GroupBox_Speed_3.Location = New System.Drawing.Point(6, 18)
		Me.GroupBox_Speed_3.Name = "GroupBox_Speed_3"
		Me.GroupBox_Speed_3.Size = New System.Drawing.Size(185, 56)
		Me.GroupBox_Speed_3.TabIndex = 0
		Me.GroupBox_Speed_3.TabStop = False
		Me.GroupBox_Speed_3.Text = "速度"
		'
		'Button_Speed_3
		'
		Me.Button_Speed_3.Location = New System.Drawing.Point(130, 15)
		Me.Button_Speed_3.Name = "Button_Speed_3"
		Me.Button_Speed_3.Size = New System.Drawing.Size(50, 30)
		Me.Button_Speed_3.TabIndex = 25
		Me.Button_Speed_3.Text = "設定"
		Me.Button_Speed_3.UseVisualStyleBackColor = True
		'
		'Label_Speed_3
		'
		Me.Label_Speed_3.BackColor = System.Drawing.Color.Gainsboro
		Me.Label_Speed_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label_Speed_3.Location = New System.Drawing.Point(6, 23)
		Me.Label_Speed_3.Name = "Label_Speed_3"
		Me.Label_Speed_3.Size = New System.Drawing.Size(77, 19)
		Me.Label_Speed_3.TabIndex = 24
		Me.Label_Speed_3.Text = "100"
		Me.Label_Speed_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label_SpeedUnit_3
		'
		Me.Label_SpeedUnit_3.Location = New System.Drawing.Point(84, 25)
		Me.Label_SpeedUnit_3.Name = "Label_SpeedUnit_3"
		Me.Label_SpeedUnit_3.Size = New System.Drawing.Size(44, 26)
		Me.Label_SpeedUnit_3.TabIndex = 23
		Me.Label_SpeedUnit_3.Text = "mm/s"
		'
		'AxisCtlForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(892, 436)
		Me.Controls.Add(Me.EndCmd)
		Me.Controls.Add(Me.GroupBox_Axis_3)
		Me.Controls.Add(Me.GroupBox_Axis_2)
		Me.Controls.Add(Me.GroupBox_Axis_1)
		Me.Controls.Add(Me.GroupBox_Axis_0)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me._Axis_0)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 41)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "AxisCtlForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Axis Control"
		Me.AxisNo.ResumeLayout(False)
		Me.Jog.ResumeLayout(False)
		Me.FreeHold.ResumeLayout(False)
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me._Axis_0.ResumeLayout(False)
		Me._Frame2_0.ResumeLayout(False)
		Me._Frame2_0.PerformLayout()
		Me._Frame3_0.ResumeLayout(False)
		Me._Frame3_0.PerformLayout()
		CType(Me.Axis, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Fast, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Frame2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Frame3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Left_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LeftFF, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Position, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Pulse, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Range, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Rate_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ReturnOrigin, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ReturnZero, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Right_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RightFF, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SetZero, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Slow, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Speed, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SpeedCmd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Stop_Renamed, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox_Speed_0.ResumeLayout(False)
		Me.GroupBox_Position_0.ResumeLayout(False)
		Me.GroupBox_Move1_0.ResumeLayout(False)
		Me.GroupBox_Move1_0.PerformLayout()
		Me.GroupBox_Axis_0.ResumeLayout(False)
		Me.GroupBox_Move2_0.ResumeLayout(False)
		Me.GroupBox_Step_0.ResumeLayout(False)
		Me.GroupBox_Step_0.PerformLayout()
		Me.GroupBox_Volt_0.ResumeLayout(False)
		Me.GroupBox_Axis_1.ResumeLayout(False)
		Me.GroupBox_Move2_1.ResumeLayout(False)
		Me.GroupBox_Move1_1.ResumeLayout(False)
		Me.GroupBox_Move1_1.PerformLayout()
		Me.GroupBox_Position_1.ResumeLayout(False)
		Me.GroupBox_Speed_1.ResumeLayout(False)
		Me.GroupBox_Step_1.ResumeLayout(False)
		Me.GroupBox_Step_1.PerformLayout()
		Me.GroupBox_Volt_1.ResumeLayout(False)
		Me.GroupBox_Axis_2.ResumeLayout(False)
		Me.GroupBox_Move2_2.ResumeLayout(False)
		Me.GroupBox_Move1_2.ResumeLayout(False)
		Me.GroupBox_Move1_2.PerformLayout()
		Me.GroupBox_Position_2.ResumeLayout(False)
		Me.GroupBox_Speed_2.ResumeLayout(False)
		Me.GroupBox_Step_2.ResumeLayout(False)
		Me.GroupBox_Step_2.PerformLayout()
		Me.GroupBox_Volt_2.ResumeLayout(False)
		Me.GroupBox_Axis_3.ResumeLayout(False)
		Me.GroupBox_Move2_3.ResumeLayout(False)
		Me.GroupBox_Move1_3.ResumeLayout(False)
		Me.GroupBox_Move1_3.PerformLayout()
		Me.GroupBox_Position_3.ResumeLayout(False)
		Me.GroupBox_Speed_3.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
