<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommDialog
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'このコードはWindows フォーム デザイナで必要です。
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
	' Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents DlmList As System.Windows.Forms.ComboBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents FlwRX As System.Windows.Forms.RadioButton
	Public WithEvents FlwR As System.Windows.Forms.RadioButton
	Public WithEvents FlwX As System.Windows.Forms.RadioButton
	Public WithEvents FlwN As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Stp2 As System.Windows.Forms.RadioButton
	Public WithEvents Stp15 As System.Windows.Forms.RadioButton
	Public WithEvents Stp1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Data8 As System.Windows.Forms.RadioButton
	Public WithEvents Data7 As System.Windows.Forms.RadioButton
	Public WithEvents Data6 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents PrtyG As System.Windows.Forms.RadioButton
	Public WithEvents PrtyK As System.Windows.Forms.RadioButton
	Public WithEvents PrtyN As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Spd38400 As System.Windows.Forms.RadioButton
	Public WithEvents Spd19200 As System.Windows.Forms.RadioButton
	Public WithEvents Spd9600 As System.Windows.Forms.RadioButton
	Public WithEvents Spd4800 As System.Windows.Forms.RadioButton
	Public WithEvents Spd2400 As System.Windows.Forms.RadioButton
	Public WithEvents Spd1200 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ComList As System.Windows.Forms.ComboBox
	Public WithEvents TimOut As System.Windows.Forms.TextBox
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'変更するには Windows フォーム デザイナを使用してください。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommDialog))
        Me.DlmList = New System.Windows.Forms.ComboBox
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.FlwRX = New System.Windows.Forms.RadioButton
        Me.FlwR = New System.Windows.Forms.RadioButton
        Me.FlwX = New System.Windows.Forms.RadioButton
        Me.FlwN = New System.Windows.Forms.RadioButton
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Stp2 = New System.Windows.Forms.RadioButton
        Me.Stp15 = New System.Windows.Forms.RadioButton
        Me.Stp1 = New System.Windows.Forms.RadioButton
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Data8 = New System.Windows.Forms.RadioButton
        Me.Data7 = New System.Windows.Forms.RadioButton
        Me.Data6 = New System.Windows.Forms.RadioButton
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.PrtyG = New System.Windows.Forms.RadioButton
        Me.PrtyK = New System.Windows.Forms.RadioButton
        Me.PrtyN = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Spd38400 = New System.Windows.Forms.RadioButton
        Me.Spd19200 = New System.Windows.Forms.RadioButton
        Me.Spd9600 = New System.Windows.Forms.RadioButton
        Me.Spd4800 = New System.Windows.Forms.RadioButton
        Me.Spd2400 = New System.Windows.Forms.RadioButton
        Me.Spd1200 = New System.Windows.Forms.RadioButton
        Me.ComList = New System.Windows.Forms.ComboBox
        Me.TimOut = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.LabelSec1 = New System.Windows.Forms.Label
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupCommMode = New System.Windows.Forms.GroupBox
        Me.LabelCaution = New System.Windows.Forms.Label
        Me.NACOption = New System.Windows.Forms.RadioButton
        Me.ACKOption = New System.Windows.Forms.RadioButton
        Me.GroupTimeout = New System.Windows.Forms.GroupBox
        Me.GroupStop = New System.Windows.Forms.GroupBox
        Me.LabelSec3 = New System.Windows.Forms.Label
        Me.TxtStpTimeout = New System.Windows.Forms.TextBox
        Me.GroupCommand = New System.Windows.Forms.GroupBox
        Me.LabelSec2 = New System.Windows.Forms.Label
        Me.TxtCmdTimeout = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.GroupCommMode.SuspendLayout()
        Me.GroupTimeout.SuspendLayout()
        Me.GroupStop.SuspendLayout()
        Me.GroupCommand.SuspendLayout()
        Me.SuspendLayout()
        '
        'DlmList
        '
        Me.DlmList.BackColor = System.Drawing.SystemColors.Window
        Me.DlmList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DlmList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DlmList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DlmList.Items.AddRange(New Object() {"CR+LF", "CR", "LF", "なし"})
        Me.DlmList.Location = New System.Drawing.Point(19, 22)
        Me.DlmList.Margin = New System.Windows.Forms.Padding(4)
        Me.DlmList.Name = "DlmList"
        Me.DlmList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DlmList.Size = New System.Drawing.Size(88, 23)
        Me.DlmList.TabIndex = 30
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.FlwRX)
        Me.Frame5.Controls.Add(Me.FlwR)
        Me.Frame5.Controls.Add(Me.FlwX)
        Me.Frame5.Controls.Add(Me.FlwN)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(131, 146)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(261, 61)
        Me.Frame5.TabIndex = 24
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Flow control"
        '
        'FlwRX
        '
        Me.FlwRX.BackColor = System.Drawing.SystemColors.Control
        Me.FlwRX.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwRX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FlwRX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwRX.Location = New System.Drawing.Point(199, 8)
        Me.FlwRX.Margin = New System.Windows.Forms.Padding(4)
        Me.FlwRX.Name = "FlwRX"
        Me.FlwRX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwRX.Size = New System.Drawing.Size(123, 21)
        Me.FlwRX.TabIndex = 28
        Me.FlwRX.Text = "RTS/XonOff"
        Me.FlwRX.UseVisualStyleBackColor = False
        Me.FlwRX.Visible = False
        '
        'FlwR
        '
        Me.FlwR.BackColor = System.Drawing.SystemColors.Control
        Me.FlwR.Checked = True
        Me.FlwR.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwR.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FlwR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwR.Location = New System.Drawing.Point(135, 24)
        Me.FlwR.Margin = New System.Windows.Forms.Padding(4)
        Me.FlwR.Name = "FlwR"
        Me.FlwR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwR.Size = New System.Drawing.Size(101, 25)
        Me.FlwR.TabIndex = 27
        Me.FlwR.TabStop = True
        Me.FlwR.Text = "RTS/CTS"
        Me.FlwR.UseVisualStyleBackColor = False
        '
        'FlwX
        '
        Me.FlwX.BackColor = System.Drawing.SystemColors.Control
        Me.FlwX.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FlwX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwX.Location = New System.Drawing.Point(96, 9)
        Me.FlwX.Margin = New System.Windows.Forms.Padding(4)
        Me.FlwX.Name = "FlwX"
        Me.FlwX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwX.Size = New System.Drawing.Size(95, 18)
        Me.FlwX.TabIndex = 26
        Me.FlwX.Text = "Xon/Xoff"
        Me.FlwX.UseVisualStyleBackColor = False
        Me.FlwX.Visible = False
        '
        'FlwN
        '
        Me.FlwN.BackColor = System.Drawing.SystemColors.Control
        Me.FlwN.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwN.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FlwN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwN.Location = New System.Drawing.Point(20, 25)
        Me.FlwN.Margin = New System.Windows.Forms.Padding(4)
        Me.FlwN.Name = "FlwN"
        Me.FlwN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwN.Size = New System.Drawing.Size(84, 22)
        Me.FlwN.TabIndex = 25
        Me.FlwN.Text = "None"
        Me.FlwN.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Stp2)
        Me.Frame4.Controls.Add(Me.Stp15)
        Me.Frame4.Controls.Add(Me.Stp1)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(39, 2)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(241, 58)
        Me.Frame4.TabIndex = 20
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Stop bits"
        Me.Frame4.Visible = False
        '
        'Stp2
        '
        Me.Stp2.BackColor = System.Drawing.SystemColors.Control
        Me.Stp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stp2.Location = New System.Drawing.Point(165, 25)
        Me.Stp2.Margin = New System.Windows.Forms.Padding(4)
        Me.Stp2.Name = "Stp2"
        Me.Stp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stp2.Size = New System.Drawing.Size(55, 22)
        Me.Stp2.TabIndex = 23
        Me.Stp2.TabStop = True
        Me.Stp2.Text = "2"
        Me.Stp2.UseVisualStyleBackColor = False
        '
        'Stp15
        '
        Me.Stp15.BackColor = System.Drawing.SystemColors.Control
        Me.Stp15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stp15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stp15.Location = New System.Drawing.Point(87, 24)
        Me.Stp15.Margin = New System.Windows.Forms.Padding(4)
        Me.Stp15.Name = "Stp15"
        Me.Stp15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stp15.Size = New System.Drawing.Size(55, 24)
        Me.Stp15.TabIndex = 22
        Me.Stp15.TabStop = True
        Me.Stp15.Text = "1.5"
        Me.Stp15.UseVisualStyleBackColor = False
        '
        'Stp1
        '
        Me.Stp1.BackColor = System.Drawing.SystemColors.Control
        Me.Stp1.Checked = True
        Me.Stp1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stp1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stp1.Location = New System.Drawing.Point(16, 25)
        Me.Stp1.Margin = New System.Windows.Forms.Padding(4)
        Me.Stp1.Name = "Stp1"
        Me.Stp1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stp1.Size = New System.Drawing.Size(44, 22)
        Me.Stp1.TabIndex = 21
        Me.Stp1.TabStop = True
        Me.Stp1.Text = "1"
        Me.Stp1.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Data8)
        Me.Frame3.Controls.Add(Me.Data7)
        Me.Frame3.Controls.Add(Me.Data6)
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(37, 0)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(241, 58)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Data bits"
        Me.Frame3.Visible = False
        '
        'Data8
        '
        Me.Data8.BackColor = System.Drawing.SystemColors.Control
        Me.Data8.Checked = True
        Me.Data8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data8.Location = New System.Drawing.Point(164, 22)
        Me.Data8.Margin = New System.Windows.Forms.Padding(4)
        Me.Data8.Name = "Data8"
        Me.Data8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data8.Size = New System.Drawing.Size(40, 21)
        Me.Data8.TabIndex = 19
        Me.Data8.TabStop = True
        Me.Data8.Text = "8"
        Me.Data8.UseVisualStyleBackColor = False
        '
        'Data7
        '
        Me.Data7.BackColor = System.Drawing.SystemColors.Control
        Me.Data7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data7.Location = New System.Drawing.Point(88, 22)
        Me.Data7.Margin = New System.Windows.Forms.Padding(4)
        Me.Data7.Name = "Data7"
        Me.Data7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data7.Size = New System.Drawing.Size(40, 21)
        Me.Data7.TabIndex = 18
        Me.Data7.TabStop = True
        Me.Data7.Text = "7"
        Me.Data7.UseVisualStyleBackColor = False
        '
        'Data6
        '
        Me.Data6.BackColor = System.Drawing.SystemColors.Control
        Me.Data6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data6.Location = New System.Drawing.Point(13, 21)
        Me.Data6.Margin = New System.Windows.Forms.Padding(4)
        Me.Data6.Name = "Data6"
        Me.Data6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data6.Size = New System.Drawing.Size(43, 21)
        Me.Data6.TabIndex = 17
        Me.Data6.TabStop = True
        Me.Data6.Text = "6"
        Me.Data6.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.PrtyG)
        Me.Frame2.Controls.Add(Me.PrtyK)
        Me.Frame2.Controls.Add(Me.PrtyN)
        Me.Frame2.Controls.Add(Me.Frame3)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(11, 424)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(241, 60)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Parity"
        Me.Frame2.Visible = False
        '
        'PrtyG
        '
        Me.PrtyG.BackColor = System.Drawing.SystemColors.Control
        Me.PrtyG.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrtyG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrtyG.Location = New System.Drawing.Point(161, 24)
        Me.PrtyG.Margin = New System.Windows.Forms.Padding(4)
        Me.PrtyG.Name = "PrtyG"
        Me.PrtyG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrtyG.Size = New System.Drawing.Size(65, 25)
        Me.PrtyG.TabIndex = 15
        Me.PrtyG.TabStop = True
        Me.PrtyG.Text = "Even"
        Me.PrtyG.UseVisualStyleBackColor = False
        '
        'PrtyK
        '
        Me.PrtyK.BackColor = System.Drawing.SystemColors.Control
        Me.PrtyK.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrtyK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrtyK.Location = New System.Drawing.Point(87, 25)
        Me.PrtyK.Margin = New System.Windows.Forms.Padding(4)
        Me.PrtyK.Name = "PrtyK"
        Me.PrtyK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrtyK.Size = New System.Drawing.Size(65, 21)
        Me.PrtyK.TabIndex = 14
        Me.PrtyK.TabStop = True
        Me.PrtyK.Text = "Odd"
        Me.PrtyK.UseVisualStyleBackColor = False
        '
        'PrtyN
        '
        Me.PrtyN.BackColor = System.Drawing.SystemColors.Control
        Me.PrtyN.Checked = True
        Me.PrtyN.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrtyN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrtyN.Location = New System.Drawing.Point(12, 24)
        Me.PrtyN.Margin = New System.Windows.Forms.Padding(4)
        Me.PrtyN.Name = "PrtyN"
        Me.PrtyN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrtyN.Size = New System.Drawing.Size(64, 21)
        Me.PrtyN.TabIndex = 13
        Me.PrtyN.TabStop = True
        Me.PrtyN.Text = "None"
        Me.PrtyN.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Spd38400)
        Me.Frame1.Controls.Add(Me.Spd19200)
        Me.Frame1.Controls.Add(Me.Spd9600)
        Me.Frame1.Controls.Add(Me.Spd4800)
        Me.Frame1.Controls.Add(Me.Spd2400)
        Me.Frame1.Controls.Add(Me.Spd1200)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 44)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(107, 164)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Baudrate"
        '
        'Spd38400
        '
        Me.Spd38400.BackColor = System.Drawing.SystemColors.Control
        Me.Spd38400.Cursor = System.Windows.Forms.Cursors.Default
        Me.Spd38400.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Spd38400.Location = New System.Drawing.Point(16, 134)
        Me.Spd38400.Margin = New System.Windows.Forms.Padding(4)
        Me.Spd38400.Name = "Spd38400"
        Me.Spd38400.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spd38400.Size = New System.Drawing.Size(87, 21)
        Me.Spd38400.TabIndex = 11
        Me.Spd38400.TabStop = True
        Me.Spd38400.Text = "38400"
        Me.Spd38400.UseVisualStyleBackColor = False
        '
        'Spd19200
        '
        Me.Spd19200.BackColor = System.Drawing.SystemColors.Control
        Me.Spd19200.Cursor = System.Windows.Forms.Cursors.Default
        Me.Spd19200.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Spd19200.Location = New System.Drawing.Point(16, 105)
        Me.Spd19200.Margin = New System.Windows.Forms.Padding(4)
        Me.Spd19200.Name = "Spd19200"
        Me.Spd19200.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spd19200.Size = New System.Drawing.Size(76, 21)
        Me.Spd19200.TabIndex = 10
        Me.Spd19200.TabStop = True
        Me.Spd19200.Text = "19200"
        Me.Spd19200.UseVisualStyleBackColor = False
        '
        'Spd9600
        '
        Me.Spd9600.BackColor = System.Drawing.SystemColors.Control
        Me.Spd9600.Checked = True
        Me.Spd9600.Cursor = System.Windows.Forms.Cursors.Default
        Me.Spd9600.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Spd9600.Location = New System.Drawing.Point(16, 76)
        Me.Spd9600.Margin = New System.Windows.Forms.Padding(4)
        Me.Spd9600.Name = "Spd9600"
        Me.Spd9600.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spd9600.Size = New System.Drawing.Size(65, 21)
        Me.Spd9600.TabIndex = 9
        Me.Spd9600.TabStop = True
        Me.Spd9600.Text = "9600"
        Me.Spd9600.UseVisualStyleBackColor = False
        '
        'Spd4800
        '
        Me.Spd4800.BackColor = System.Drawing.SystemColors.Control
        Me.Spd4800.Cursor = System.Windows.Forms.Cursors.Default
        Me.Spd4800.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Spd4800.Location = New System.Drawing.Point(16, 48)
        Me.Spd4800.Margin = New System.Windows.Forms.Padding(4)
        Me.Spd4800.Name = "Spd4800"
        Me.Spd4800.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spd4800.Size = New System.Drawing.Size(76, 21)
        Me.Spd4800.TabIndex = 8
        Me.Spd4800.TabStop = True
        Me.Spd4800.Text = "4800"
        Me.Spd4800.UseVisualStyleBackColor = False
        '
        'Spd2400
        '
        Me.Spd2400.BackColor = System.Drawing.SystemColors.Control
        Me.Spd2400.Cursor = System.Windows.Forms.Cursors.Default
        Me.Spd2400.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Spd2400.Location = New System.Drawing.Point(16, 19)
        Me.Spd2400.Margin = New System.Windows.Forms.Padding(4)
        Me.Spd2400.Name = "Spd2400"
        Me.Spd2400.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spd2400.Size = New System.Drawing.Size(76, 21)
        Me.Spd2400.TabIndex = 7
        Me.Spd2400.TabStop = True
        Me.Spd2400.Text = "2400"
        Me.Spd2400.UseVisualStyleBackColor = False
        '
        'Spd1200
        '
        Me.Spd1200.BackColor = System.Drawing.SystemColors.Control
        Me.Spd1200.Cursor = System.Windows.Forms.Cursors.Default
        Me.Spd1200.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Spd1200.Location = New System.Drawing.Point(72, 10)
        Me.Spd1200.Margin = New System.Windows.Forms.Padding(4)
        Me.Spd1200.Name = "Spd1200"
        Me.Spd1200.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Spd1200.Size = New System.Drawing.Size(79, 21)
        Me.Spd1200.TabIndex = 6
        Me.Spd1200.TabStop = True
        Me.Spd1200.Text = "1200"
        Me.Spd1200.UseVisualStyleBackColor = False
        Me.Spd1200.Visible = False
        '
        'ComList
        '
        Me.ComList.BackColor = System.Drawing.SystemColors.Window
        Me.ComList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComList.Location = New System.Drawing.Point(103, 11)
        Me.ComList.Margin = New System.Windows.Forms.Padding(4)
        Me.ComList.Name = "ComList"
        Me.ComList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComList.Size = New System.Drawing.Size(84, 23)
        Me.ComList.TabIndex = 4
        '
        'TimOut
        '
        Me.TimOut.AcceptsReturn = True
        Me.TimOut.BackColor = System.Drawing.SystemColors.Window
        Me.TimOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TimOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimOut.Location = New System.Drawing.Point(12, 22)
        Me.TimOut.Margin = New System.Windows.Forms.Padding(4)
        Me.TimOut.MaxLength = 5
        Me.TimOut.Name = "TimOut"
        Me.TimOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimOut.Size = New System.Drawing.Size(68, 22)
        Me.TimOut.TabIndex = 3
        Me.TimOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.DlmList)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(265, 44)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(127, 56)
        Me.Frame6.TabIndex = 29
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Delimiter"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.LabelSec1)
        Me.Frame7.Controls.Add(Me.TimOut)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(131, 44)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(127, 56)
        Me.Frame7.TabIndex = 2
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Timeout"
        '
        'LabelSec1
        '
        Me.LabelSec1.AutoSize = True
        Me.LabelSec1.Location = New System.Drawing.Point(88, 26)
        Me.LabelSec1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSec1.Name = "LabelSec1"
        Me.LabelSec1.Size = New System.Drawing.Size(30, 15)
        Me.LabelSec1.TabIndex = 4
        Me.LabelSec1.Text = "sec"
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(163, 435)
        Me.CancelButton_Renamed.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(108, 31)
        Me.CancelButton_Renamed.TabIndex = 1
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(284, 435)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(108, 31)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(17, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(76, 25)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Port"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupCommMode
        '
        Me.GroupCommMode.BackColor = System.Drawing.SystemColors.Control
        Me.GroupCommMode.Controls.Add(Me.LabelCaution)
        Me.GroupCommMode.Controls.Add(Me.NACOption)
        Me.GroupCommMode.Controls.Add(Me.ACKOption)
        Me.GroupCommMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupCommMode.Location = New System.Drawing.Point(11, 215)
        Me.GroupCommMode.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupCommMode.Name = "GroupCommMode"
        Me.GroupCommMode.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupCommMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupCommMode.Size = New System.Drawing.Size(381, 98)
        Me.GroupCommMode.TabIndex = 32
        Me.GroupCommMode.TabStop = False
        Me.GroupCommMode.Text = "Communication Mode"
        '
        'LabelCaution
        '
        Me.LabelCaution.BackColor = System.Drawing.Color.Transparent
        Me.LabelCaution.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCaution.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCaution.ForeColor = System.Drawing.Color.Red
        Me.LabelCaution.Location = New System.Drawing.Point(4, 15)
        Me.LabelCaution.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelCaution.Name = "LabelCaution"
        Me.LabelCaution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCaution.Size = New System.Drawing.Size(356, 41)
        Me.LabelCaution.TabIndex = 6
        Me.LabelCaution.Text = "Follow the setting of ""Memory Swich"""
        Me.LabelCaution.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NACOption
        '
        Me.NACOption.BackColor = System.Drawing.SystemColors.Control
        Me.NACOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACOption.ForeColor = System.Drawing.Color.Blue
        Me.NACOption.Location = New System.Drawing.Point(197, 60)
        Me.NACOption.Margin = New System.Windows.Forms.Padding(4)
        Me.NACOption.Name = "NACOption"
        Me.NACOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACOption.Size = New System.Drawing.Size(172, 21)
        Me.NACOption.TabIndex = 5
        Me.NACOption.TabStop = True
        Me.NACOption.Text = "SUB"
        Me.NACOption.UseVisualStyleBackColor = False
        '
        'ACKOption
        '
        Me.ACKOption.BackColor = System.Drawing.SystemColors.Control
        Me.ACKOption.Checked = True
        Me.ACKOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.ACKOption.ForeColor = System.Drawing.Color.Blue
        Me.ACKOption.Location = New System.Drawing.Point(16, 60)
        Me.ACKOption.Margin = New System.Windows.Forms.Padding(4)
        Me.ACKOption.Name = "ACKOption"
        Me.ACKOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ACKOption.Size = New System.Drawing.Size(161, 21)
        Me.ACKOption.TabIndex = 4
        Me.ACKOption.TabStop = True
        Me.ACKOption.Text = "MAIN"
        Me.ACKOption.UseVisualStyleBackColor = False
        '
        'GroupTimeout
        '
        Me.GroupTimeout.Controls.Add(Me.GroupStop)
        Me.GroupTimeout.Controls.Add(Me.GroupCommand)
        Me.GroupTimeout.Location = New System.Drawing.Point(11, 320)
        Me.GroupTimeout.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupTimeout.Name = "GroupTimeout"
        Me.GroupTimeout.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupTimeout.Size = New System.Drawing.Size(381, 106)
        Me.GroupTimeout.TabIndex = 33
        Me.GroupTimeout.TabStop = False
        Me.GroupTimeout.Text = "Control Timeout"
        '
        'GroupStop
        '
        Me.GroupStop.BackColor = System.Drawing.SystemColors.Control
        Me.GroupStop.Controls.Add(Me.LabelSec3)
        Me.GroupStop.Controls.Add(Me.TxtStpTimeout)
        Me.GroupStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupStop.Location = New System.Drawing.Point(201, 22)
        Me.GroupStop.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupStop.Name = "GroupStop"
        Me.GroupStop.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupStop.Size = New System.Drawing.Size(161, 71)
        Me.GroupStop.TabIndex = 7
        Me.GroupStop.TabStop = False
        Me.GroupStop.Text = "Stop Timeout"
        '
        'LabelSec3
        '
        Me.LabelSec3.AutoSize = True
        Me.LabelSec3.Location = New System.Drawing.Point(103, 34)
        Me.LabelSec3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSec3.Name = "LabelSec3"
        Me.LabelSec3.Size = New System.Drawing.Size(30, 15)
        Me.LabelSec3.TabIndex = 5
        Me.LabelSec3.Text = "sec"
        '
        'TxtStpTimeout
        '
        Me.TxtStpTimeout.AcceptsReturn = True
        Me.TxtStpTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.TxtStpTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtStpTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtStpTimeout.Location = New System.Drawing.Point(29, 30)
        Me.TxtStpTimeout.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtStpTimeout.MaxLength = 3
        Me.TxtStpTimeout.Name = "TxtStpTimeout"
        Me.TxtStpTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtStpTimeout.Size = New System.Drawing.Size(64, 22)
        Me.TxtStpTimeout.TabIndex = 1
        Me.TxtStpTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupCommand
        '
        Me.GroupCommand.BackColor = System.Drawing.SystemColors.Control
        Me.GroupCommand.Controls.Add(Me.LabelSec2)
        Me.GroupCommand.Controls.Add(Me.TxtCmdTimeout)
        Me.GroupCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupCommand.Location = New System.Drawing.Point(16, 22)
        Me.GroupCommand.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupCommand.Name = "GroupCommand"
        Me.GroupCommand.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupCommand.Size = New System.Drawing.Size(161, 71)
        Me.GroupCommand.TabIndex = 6
        Me.GroupCommand.TabStop = False
        Me.GroupCommand.Text = "Command Timeout"
        '
        'LabelSec2
        '
        Me.LabelSec2.AutoSize = True
        Me.LabelSec2.Location = New System.Drawing.Point(103, 34)
        Me.LabelSec2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSec2.Name = "LabelSec2"
        Me.LabelSec2.Size = New System.Drawing.Size(30, 15)
        Me.LabelSec2.TabIndex = 5
        Me.LabelSec2.Text = "sec"
        '
        'TxtCmdTimeout
        '
        Me.TxtCmdTimeout.AcceptsReturn = True
        Me.TxtCmdTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCmdTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCmdTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCmdTimeout.Location = New System.Drawing.Point(29, 30)
        Me.TxtCmdTimeout.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCmdTimeout.MaxLength = 3
        Me.TxtCmdTimeout.Name = "TxtCmdTimeout"
        Me.TxtCmdTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCmdTimeout.Size = New System.Drawing.Size(64, 22)
        Me.TxtCmdTimeout.TabIndex = 0
        Me.TxtCmdTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CommDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(405, 476)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.GroupTimeout)
        Me.Controls.Add(Me.GroupCommMode)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.ComList)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication Properties"
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.GroupCommMode.ResumeLayout(False)
        Me.GroupTimeout.ResumeLayout(False)
        Me.GroupStop.ResumeLayout(False)
        Me.GroupStop.PerformLayout()
        Me.GroupCommand.ResumeLayout(False)
        Me.GroupCommand.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GroupCommMode As System.Windows.Forms.GroupBox
	Public WithEvents NACOption As System.Windows.Forms.RadioButton
	Public WithEvents ACKOption As System.Windows.Forms.RadioButton
	Public WithEvents LabelCaution As System.Windows.Forms.Label
	Friend WithEvents GroupTimeout As System.Windows.Forms.GroupBox
	Public WithEvents GroupStop As System.Windows.Forms.GroupBox
	Public WithEvents TxtStpTimeout As System.Windows.Forms.TextBox
	Public WithEvents GroupCommand As System.Windows.Forms.GroupBox
	Public WithEvents TxtCmdTimeout As System.Windows.Forms.TextBox
	Friend WithEvents LabelSec1 As System.Windows.Forms.Label
	Friend WithEvents LabelSec3 As System.Windows.Forms.Label
	Friend WithEvents LabelSec2 As System.Windows.Forms.Label
#End Region
End Class
