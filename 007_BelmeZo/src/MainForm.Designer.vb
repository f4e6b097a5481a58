<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents CheckS As System.Windows.Forms.CheckBox
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents _CmdLabel_5 As System.Windows.Forms.Label
	Public WithEvents LabelS As System.Windows.Forms.Label
	Public WithEvents _CmdLabel_4 As System.Windows.Forms.Label
	Public WithEvents _CmdLabel_3 As System.Windows.Forms.Label
	Public WithEvents _CmdLabel_2 As System.Windows.Forms.Label
	Public WithEvents _CmdLabel_1 As System.Windows.Forms.Label
	Public WithEvents _CmdLabel_0 As System.Windows.Forms.Label
	Public WithEvents CmdLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.FileMnu = New System.Windows.Forms.ToolStripMenuItem
        Me.FileEnd = New System.Windows.Forms.ToolStripMenuItem
        Me.SetMnu = New System.Windows.Forms.ToolStripMenuItem
        Me.SetDrive = New System.Windows.Forms.ToolStripMenuItem
        Me.SetResolution = New System.Windows.Forms.ToolStripMenuItem
        Me.SetMode = New System.Windows.Forms.ToolStripMenuItem
        Me.SetEnv = New System.Windows.Forms.ToolStripMenuItem
        Me.SetTest = New System.Windows.Forms.ToolStripMenuItem
        Me.SetP = New System.Windows.Forms.ToolStripSeparator
        Me.SetWiz = New System.Windows.Forms.ToolStripMenuItem
        Me.SetP2 = New System.Windows.Forms.ToolStripSeparator
        Me.SetTimeout = New System.Windows.Forms.ToolStripMenuItem
        Me.FncMnu = New System.Windows.Forms.ToolStripMenuItem
        Me.FncCtl = New System.Windows.Forms.ToolStripMenuItem
        Me.FncTerm = New System.Windows.Forms.ToolStripMenuItem
        Me.FncPg = New System.Windows.Forms.ToolStripMenuItem
        Me.FncMem = New System.Windows.Forms.ToolStripMenuItem
        Me.FncExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoMnu = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckS = New System.Windows.Forms.CheckBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me._CmdLabel_5 = New System.Windows.Forms.Label
        Me.LabelS = New System.Windows.Forms.Label
        Me._CmdLabel_4 = New System.Windows.Forms.Label
        Me._CmdLabel_3 = New System.Windows.Forms.Label
        Me._CmdLabel_2 = New System.Windows.Forms.Label
        Me._CmdLabel_1 = New System.Windows.Forms.Label
        Me._CmdLabel_0 = New System.Windows.Forms.Label
        Me.CmdLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBoxTest = New System.Windows.Forms.GroupBox
        Me.OKPicture = New System.Windows.Forms.PictureBox
        Me.NGPicture = New System.Windows.Forms.PictureBox
        Me.OFFPicture = New System.Windows.Forms.PictureBox
        Me.ButtonTest = New System.Windows.Forms.Button
        Me.GroupBoxPC = New System.Windows.Forms.GroupBox
        Me.PicturePC = New System.Windows.Forms.PictureBox
        Me.ButtonSetPC = New System.Windows.Forms.Button
        Me.GroupBoxStage = New System.Windows.Forms.GroupBox
        Me.PictureStage_5 = New System.Windows.Forms.PictureBox
        Me.PictureStage_4 = New System.Windows.Forms.PictureBox
        Me.PictureStage_0 = New System.Windows.Forms.PictureBox
        Me.LabelStage = New System.Windows.Forms.Label
        Me.ButtonSetStage = New System.Windows.Forms.Button
        Me.PictureStage_1 = New System.Windows.Forms.PictureBox
        Me.PictureStage_2 = New System.Windows.Forms.PictureBox
        Me.PictureStage_3 = New System.Windows.Forms.PictureBox
        Me.GroupBoxType = New System.Windows.Forms.GroupBox
        Me._PictureMark_45 = New System.Windows.Forms.PictureBox
        Me._PictureMark_42 = New System.Windows.Forms.PictureBox
        Me._PictureMark_41 = New System.Windows.Forms.PictureBox
        Me._PictureMark_37 = New System.Windows.Forms.PictureBox
        Me._PictureMark_16 = New System.Windows.Forms.PictureBox
        Me._PictureMark_14 = New System.Windows.Forms.PictureBox
        Me._PictureMark_27 = New System.Windows.Forms.PictureBox
        Me._PictureMark_20 = New System.Windows.Forms.PictureBox
        Me._PictureMark_29 = New System.Windows.Forms.PictureBox
        Me._PictureMark_30 = New System.Windows.Forms.PictureBox
        Me._PictureMark_8 = New System.Windows.Forms.PictureBox
        Me._PictureMark_17 = New System.Windows.Forms.PictureBox
        Me._PictureMark_28 = New System.Windows.Forms.PictureBox
        Me._PictureMark_23 = New System.Windows.Forms.PictureBox
        Me._PictureMark_22 = New System.Windows.Forms.PictureBox
        Me._PictureMark_7 = New System.Windows.Forms.PictureBox
        Me.LabelDrive = New System.Windows.Forms.Label
        Me.ButtonSetDrive = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ButtonExcel = New System.Windows.Forms.Button
        Me.ButtonMemory = New System.Windows.Forms.Button
        Me.ButtonProgram = New System.Windows.Forms.Button
        Me.ButtonTerminal = New System.Windows.Forms.Button
        Me.ButtonControl = New System.Windows.Forms.Button
        Me.ButtonEnd = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MnuVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1.SuspendLayout()
        CType(Me.CmdLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxTest.SuspendLayout()
        CType(Me.OKPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NGPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OFFPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPC.SuspendLayout()
        CType(Me.PicturePC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxStage.SuspendLayout()
        CType(Me.PictureStage_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxType.SuspendLayout()
        CType(Me._PictureMark_45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMnu, Me.SetMnu, Me.FncMnu, Me.InfoMnu})
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        Me.MainMenu1.Name = "MainMenu1"
        '
        'FileMnu
        '
        Me.FileMnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileEnd})
        Me.FileMnu.Name = "FileMnu"
        resources.ApplyResources(Me.FileMnu, "FileMnu")
        '
        'FileEnd
        '
        Me.FileEnd.Name = "FileEnd"
        resources.ApplyResources(Me.FileEnd, "FileEnd")
        '
        'SetMnu
        '
        Me.SetMnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetDrive, Me.SetResolution, Me.SetMode, Me.SetEnv, Me.SetTest, Me.SetP, Me.SetWiz, Me.SetP2, Me.SetTimeout})
        Me.SetMnu.Name = "SetMnu"
        resources.ApplyResources(Me.SetMnu, "SetMnu")
        '
        'SetDrive
        '
        Me.SetDrive.Name = "SetDrive"
        resources.ApplyResources(Me.SetDrive, "SetDrive")
        '
        'SetResolution
        '
        Me.SetResolution.Name = "SetResolution"
        resources.ApplyResources(Me.SetResolution, "SetResolution")
        '
        'SetMode
        '
        Me.SetMode.Name = "SetMode"
        resources.ApplyResources(Me.SetMode, "SetMode")
        '
        'SetEnv
        '
        Me.SetEnv.Name = "SetEnv"
        resources.ApplyResources(Me.SetEnv, "SetEnv")
        '
        'SetTest
        '
        Me.SetTest.Name = "SetTest"
        resources.ApplyResources(Me.SetTest, "SetTest")
        '
        'SetP
        '
        Me.SetP.Name = "SetP"
        resources.ApplyResources(Me.SetP, "SetP")
        '
        'SetWiz
        '
        Me.SetWiz.Name = "SetWiz"
        resources.ApplyResources(Me.SetWiz, "SetWiz")
        '
        'SetP2
        '
        Me.SetP2.Name = "SetP2"
        resources.ApplyResources(Me.SetP2, "SetP2")
        '
        'SetTimeout
        '
        Me.SetTimeout.Name = "SetTimeout"
        resources.ApplyResources(Me.SetTimeout, "SetTimeout")
        '
        'FncMnu
        '
        Me.FncMnu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FncCtl, Me.FncTerm, Me.FncPg, Me.FncMem, Me.FncExcel})
        Me.FncMnu.Name = "FncMnu"
        resources.ApplyResources(Me.FncMnu, "FncMnu")
        '
        'FncCtl
        '
        Me.FncCtl.Name = "FncCtl"
        resources.ApplyResources(Me.FncCtl, "FncCtl")
        '
        'FncTerm
        '
        Me.FncTerm.Name = "FncTerm"
        resources.ApplyResources(Me.FncTerm, "FncTerm")
        '
        'FncPg
        '
        Me.FncPg.Name = "FncPg"
        resources.ApplyResources(Me.FncPg, "FncPg")
        '
        'FncMem
        '
        Me.FncMem.Name = "FncMem"
        resources.ApplyResources(Me.FncMem, "FncMem")
        '
        'FncExcel
        '
        Me.FncExcel.Name = "FncExcel"
        resources.ApplyResources(Me.FncExcel, "FncExcel")
        '
        'InfoMnu
        '
        Me.InfoMnu.Name = "InfoMnu"
        resources.ApplyResources(Me.InfoMnu, "InfoMnu")
        '
        'CheckS
        '
        Me.CheckS.BackColor = System.Drawing.SystemColors.Control
        Me.CheckS.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CheckS, "CheckS")
        Me.CheckS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckS.Name = "CheckS"
        Me.CheckS.UseVisualStyleBackColor = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        '_CmdLabel_5
        '
        Me._CmdLabel_5.BackColor = System.Drawing.Color.Transparent
        Me._CmdLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._CmdLabel_5, "_CmdLabel_5")
        Me._CmdLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLabel.SetIndex(Me._CmdLabel_5, CType(5, Short))
        Me._CmdLabel_5.Name = "_CmdLabel_5"
        '
        'LabelS
        '
        Me.LabelS.BackColor = System.Drawing.Color.Transparent
        Me.LabelS.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelS.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.LabelS, "LabelS")
        Me.LabelS.Name = "LabelS"
        '
        '_CmdLabel_4
        '
        Me._CmdLabel_4.BackColor = System.Drawing.Color.Transparent
        Me._CmdLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._CmdLabel_4, "_CmdLabel_4")
        Me._CmdLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLabel.SetIndex(Me._CmdLabel_4, CType(4, Short))
        Me._CmdLabel_4.Name = "_CmdLabel_4"
        '
        '_CmdLabel_3
        '
        Me._CmdLabel_3.BackColor = System.Drawing.Color.Transparent
        Me._CmdLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._CmdLabel_3, "_CmdLabel_3")
        Me._CmdLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLabel.SetIndex(Me._CmdLabel_3, CType(3, Short))
        Me._CmdLabel_3.Name = "_CmdLabel_3"
        '
        '_CmdLabel_2
        '
        Me._CmdLabel_2.BackColor = System.Drawing.Color.Transparent
        Me._CmdLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._CmdLabel_2, "_CmdLabel_2")
        Me._CmdLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLabel.SetIndex(Me._CmdLabel_2, CType(2, Short))
        Me._CmdLabel_2.Name = "_CmdLabel_2"
        '
        '_CmdLabel_1
        '
        Me._CmdLabel_1.BackColor = System.Drawing.Color.Transparent
        Me._CmdLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._CmdLabel_1, "_CmdLabel_1")
        Me._CmdLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLabel.SetIndex(Me._CmdLabel_1, CType(1, Short))
        Me._CmdLabel_1.Name = "_CmdLabel_1"
        '
        '_CmdLabel_0
        '
        Me._CmdLabel_0.BackColor = System.Drawing.Color.Transparent
        Me._CmdLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._CmdLabel_0, "_CmdLabel_0")
        Me._CmdLabel_0.ForeColor = System.Drawing.Color.Black
        Me.CmdLabel.SetIndex(Me._CmdLabel_0, CType(0, Short))
        Me._CmdLabel_0.Name = "_CmdLabel_0"
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM20"
        Me.SerialPort1.RtsEnable = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBoxTest)
        Me.TabPage1.Controls.Add(Me.GroupBoxPC)
        Me.TabPage1.Controls.Add(Me.GroupBoxStage)
        Me.TabPage1.Controls.Add(Me.GroupBoxType)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBoxTest
        '
        Me.GroupBoxTest.Controls.Add(Me.OKPicture)
        Me.GroupBoxTest.Controls.Add(Me.NGPicture)
        Me.GroupBoxTest.Controls.Add(Me.OFFPicture)
        Me.GroupBoxTest.Controls.Add(Me.ButtonTest)
        resources.ApplyResources(Me.GroupBoxTest, "GroupBoxTest")
        Me.GroupBoxTest.Name = "GroupBoxTest"
        Me.GroupBoxTest.TabStop = False
        '
        'OKPicture
        '
        Me.OKPicture.BackColor = System.Drawing.SystemColors.Window
        Me.OKPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKPicture.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.OKPicture, "OKPicture")
        Me.OKPicture.Name = "OKPicture"
        Me.OKPicture.TabStop = False
        '
        'NGPicture
        '
        Me.NGPicture.BackColor = System.Drawing.SystemColors.Window
        Me.NGPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.NGPicture.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.NGPicture, "NGPicture")
        Me.NGPicture.Name = "NGPicture"
        Me.NGPicture.TabStop = False
        '
        'OFFPicture
        '
        Me.OFFPicture.BackColor = System.Drawing.SystemColors.Window
        Me.OFFPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.OFFPicture.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.OFFPicture, "OFFPicture")
        Me.OFFPicture.Name = "OFFPicture"
        Me.OFFPicture.TabStop = False
        '
        'ButtonTest
        '
        resources.ApplyResources(Me.ButtonTest, "ButtonTest")
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'GroupBoxPC
        '
        Me.GroupBoxPC.Controls.Add(Me.PicturePC)
        Me.GroupBoxPC.Controls.Add(Me.ButtonSetPC)
        resources.ApplyResources(Me.GroupBoxPC, "GroupBoxPC")
        Me.GroupBoxPC.Name = "GroupBoxPC"
        Me.GroupBoxPC.TabStop = False
        '
        'PicturePC
        '
        Me.PicturePC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicturePC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicturePC.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicturePC.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PicturePC, "PicturePC")
        Me.PicturePC.Name = "PicturePC"
        Me.PicturePC.TabStop = False
        '
        'ButtonSetPC
        '
        resources.ApplyResources(Me.ButtonSetPC, "ButtonSetPC")
        Me.ButtonSetPC.Name = "ButtonSetPC"
        Me.ButtonSetPC.UseVisualStyleBackColor = True
        '
        'GroupBoxStage
        '
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_5)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_4)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_0)
        Me.GroupBoxStage.Controls.Add(Me.LabelStage)
        Me.GroupBoxStage.Controls.Add(Me.ButtonSetStage)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_1)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_2)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_3)
        resources.ApplyResources(Me.GroupBoxStage, "GroupBoxStage")
        Me.GroupBoxStage.Name = "GroupBoxStage"
        Me.GroupBoxStage.TabStop = False
        '
        'PictureStage_5
        '
        Me.PictureStage_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_5.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PictureStage_5, "PictureStage_5")
        Me.PictureStage_5.Name = "PictureStage_5"
        Me.PictureStage_5.TabStop = False
        '
        'PictureStage_4
        '
        Me.PictureStage_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_4.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PictureStage_4, "PictureStage_4")
        Me.PictureStage_4.Name = "PictureStage_4"
        Me.PictureStage_4.TabStop = False
        '
        'PictureStage_0
        '
        Me.PictureStage_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_0.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PictureStage_0, "PictureStage_0")
        Me.PictureStage_0.Name = "PictureStage_0"
        Me.PictureStage_0.TabStop = False
        '
        'LabelStage
        '
        Me.LabelStage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LabelStage, "LabelStage")
        Me.LabelStage.Name = "LabelStage"
        '
        'ButtonSetStage
        '
        resources.ApplyResources(Me.ButtonSetStage, "ButtonSetStage")
        Me.ButtonSetStage.Name = "ButtonSetStage"
        Me.ButtonSetStage.UseVisualStyleBackColor = True
        '
        'PictureStage_1
        '
        Me.PictureStage_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_1.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PictureStage_1, "PictureStage_1")
        Me.PictureStage_1.Name = "PictureStage_1"
        Me.PictureStage_1.TabStop = False
        '
        'PictureStage_2
        '
        Me.PictureStage_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_2.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PictureStage_2, "PictureStage_2")
        Me.PictureStage_2.Name = "PictureStage_2"
        Me.PictureStage_2.TabStop = False
        '
        'PictureStage_3
        '
        Me.PictureStage_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_3.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.PictureStage_3, "PictureStage_3")
        Me.PictureStage_3.Name = "PictureStage_3"
        Me.PictureStage_3.TabStop = False
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Controls.Add(Me._PictureMark_45)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_42)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_41)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_37)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_16)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_14)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_27)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_20)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_29)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_30)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_8)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_17)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_28)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_23)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_22)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_7)
        Me.GroupBoxType.Controls.Add(Me.LabelDrive)
        Me.GroupBoxType.Controls.Add(Me.ButtonSetDrive)
        resources.ApplyResources(Me.GroupBoxType, "GroupBoxType")
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.TabStop = False
        '
        '_PictureMark_45
        '
        Me._PictureMark_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_45.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_45.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_45, "_PictureMark_45")
        Me._PictureMark_45.Name = "_PictureMark_45"
        Me._PictureMark_45.TabStop = False
        '
        '_PictureMark_42
        '
        Me._PictureMark_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_42.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_42.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_42, "_PictureMark_42")
        Me._PictureMark_42.Name = "_PictureMark_42"
        Me._PictureMark_42.TabStop = False
        '
        '_PictureMark_41
        '
        Me._PictureMark_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_41.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_41.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_41, "_PictureMark_41")
        Me._PictureMark_41.Name = "_PictureMark_41"
        Me._PictureMark_41.TabStop = False
        '
        '_PictureMark_37
        '
        Me._PictureMark_37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_37.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_37.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_37, "_PictureMark_37")
        Me._PictureMark_37.Name = "_PictureMark_37"
        Me._PictureMark_37.TabStop = False
        '
        '_PictureMark_16
        '
        Me._PictureMark_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_16.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_16, "_PictureMark_16")
        Me._PictureMark_16.Name = "_PictureMark_16"
        Me._PictureMark_16.TabStop = False
        '
        '_PictureMark_14
        '
        Me._PictureMark_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_14.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_14, "_PictureMark_14")
        Me._PictureMark_14.Name = "_PictureMark_14"
        Me._PictureMark_14.TabStop = False
        '
        '_PictureMark_27
        '
        Me._PictureMark_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_27.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_27, "_PictureMark_27")
        Me._PictureMark_27.Name = "_PictureMark_27"
        Me._PictureMark_27.TabStop = False
        '
        '_PictureMark_20
        '
        Me._PictureMark_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_20.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_20, "_PictureMark_20")
        Me._PictureMark_20.Name = "_PictureMark_20"
        Me._PictureMark_20.TabStop = False
        '
        '_PictureMark_29
        '
        Me._PictureMark_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_29.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_29, "_PictureMark_29")
        Me._PictureMark_29.Name = "_PictureMark_29"
        Me._PictureMark_29.TabStop = False
        '
        '_PictureMark_30
        '
        Me._PictureMark_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_30.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_30, "_PictureMark_30")
        Me._PictureMark_30.Name = "_PictureMark_30"
        Me._PictureMark_30.TabStop = False
        '
        '_PictureMark_8
        '
        Me._PictureMark_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_8.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_8, "_PictureMark_8")
        Me._PictureMark_8.Name = "_PictureMark_8"
        Me._PictureMark_8.TabStop = False
        '
        '_PictureMark_17
        '
        Me._PictureMark_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_17.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_17, "_PictureMark_17")
        Me._PictureMark_17.Name = "_PictureMark_17"
        Me._PictureMark_17.TabStop = False
        '
        '_PictureMark_28
        '
        Me._PictureMark_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_28.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_28, "_PictureMark_28")
        Me._PictureMark_28.Name = "_PictureMark_28"
        Me._PictureMark_28.TabStop = False
        '
        '_PictureMark_23
        '
        Me._PictureMark_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_23.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_23, "_PictureMark_23")
        Me._PictureMark_23.Name = "_PictureMark_23"
        Me._PictureMark_23.TabStop = False
        '
        '_PictureMark_22
        '
        Me._PictureMark_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_22.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_22, "_PictureMark_22")
        Me._PictureMark_22.Name = "_PictureMark_22"
        Me._PictureMark_22.TabStop = False
        '
        '_PictureMark_7
        '
        Me._PictureMark_7.BackColor = System.Drawing.Color.Black
        Me._PictureMark_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_7.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me._PictureMark_7, "_PictureMark_7")
        Me._PictureMark_7.Name = "_PictureMark_7"
        Me._PictureMark_7.TabStop = False
        '
        'LabelDrive
        '
        Me.LabelDrive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LabelDrive, "LabelDrive")
        Me.LabelDrive.Name = "LabelDrive"
        '
        'ButtonSetDrive
        '
        resources.ApplyResources(Me.ButtonSetDrive, "ButtonSetDrive")
        Me.ButtonSetDrive.Name = "ButtonSetDrive"
        Me.ButtonSetDrive.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonExcel)
        Me.TabPage2.Controls.Add(Me.ButtonMemory)
        Me.TabPage2.Controls.Add(Me.ButtonProgram)
        Me.TabPage2.Controls.Add(Me.ButtonTerminal)
        Me.TabPage2.Controls.Add(Me.ButtonControl)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonExcel
        '
        resources.ApplyResources(Me.ButtonExcel, "ButtonExcel")
        Me.ButtonExcel.Name = "ButtonExcel"
        Me.ButtonExcel.UseVisualStyleBackColor = True
        '
        'ButtonMemory
        '
        resources.ApplyResources(Me.ButtonMemory, "ButtonMemory")
        Me.ButtonMemory.Name = "ButtonMemory"
        Me.ButtonMemory.UseVisualStyleBackColor = True
        '
        'ButtonProgram
        '
        resources.ApplyResources(Me.ButtonProgram, "ButtonProgram")
        Me.ButtonProgram.Name = "ButtonProgram"
        Me.ButtonProgram.UseVisualStyleBackColor = True
        '
        'ButtonTerminal
        '
        resources.ApplyResources(Me.ButtonTerminal, "ButtonTerminal")
        Me.ButtonTerminal.Name = "ButtonTerminal"
        Me.ButtonTerminal.UseVisualStyleBackColor = True
        '
        'ButtonControl
        '
        resources.ApplyResources(Me.ButtonControl, "ButtonControl")
        Me.ButtonControl.Name = "ButtonControl"
        Me.ButtonControl.UseVisualStyleBackColor = True
        '
        'ButtonEnd
        '
        resources.ApplyResources(Me.ButtonEnd, "ButtonEnd")
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVersion})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MnuVersion
        '
        Me.MnuVersion.Name = "MnuVersion"
        resources.ApplyResources(Me.MnuVersion, "MnuVersion")
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.CheckS)
        Me.Controls.Add(Me._CmdLabel_5)
        Me.Controls.Add(Me.LabelS)
        Me.Controls.Add(Me._CmdLabel_4)
        Me.Controls.Add(Me._CmdLabel_3)
        Me.Controls.Add(Me._CmdLabel_2)
        Me.Controls.Add(Me._CmdLabel_1)
        Me.Controls.Add(Me._CmdLabel_0)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.CmdLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBoxTest.ResumeLayout(False)
        CType(Me.OKPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NGPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OFFPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPC.ResumeLayout(False)
        CType(Me.PicturePC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxStage.ResumeLayout(False)
        CType(Me.PictureStage_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxType.ResumeLayout(False)
        CType(Me._PictureMark_45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
    Friend WithEvents ButtonExcel As System.Windows.Forms.Button
    Friend WithEvents ButtonMemory As System.Windows.Forms.Button
    Friend WithEvents ButtonProgram As System.Windows.Forms.Button
    Friend WithEvents ButtonTerminal As System.Windows.Forms.Button
    Friend WithEvents ButtonControl As System.Windows.Forms.Button
    Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSetDrive As System.Windows.Forms.Button
    Friend WithEvents LabelDrive As System.Windows.Forms.Label
    Friend WithEvents GroupBoxStage As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStage As System.Windows.Forms.Label
    Friend WithEvents ButtonSetStage As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTest As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonTest As System.Windows.Forms.Button
    Friend WithEvents GroupBoxPC As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSetPC As System.Windows.Forms.Button
    Public WithEvents FileMnu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FileEnd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetMnu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetDrive As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetResolution As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetMode As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetEnv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetTest As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetP As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SetWiz As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SetP2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents SetTimeout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FncMnu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FncCtl As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FncTerm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FncPg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FncMem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FncExcel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents InfoMnu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _PictureMark_7 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_22 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_23 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_28 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_17 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_8 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_30 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_29 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_20 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_27 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_14 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_16 As System.Windows.Forms.PictureBox
    Public WithEvents OFFPicture As System.Windows.Forms.PictureBox
    Public WithEvents NGPicture As System.Windows.Forms.PictureBox
    Public WithEvents OKPicture As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_0 As System.Windows.Forms.PictureBox
    Public WithEvents PicturePC As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_1 As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_3 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuVersion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _PictureMark_37 As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_4 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_41 As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_5 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_42 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_45 As System.Windows.Forms.PictureBox
#End Region 
End Class
