<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RS232C_Settings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Data5 As System.Windows.Forms.RadioButton
    Public WithEvents Data6 As System.Windows.Forms.RadioButton
    Public WithEvents Data7 As System.Windows.Forms.RadioButton
    Public WithEvents Data8 As System.Windows.Forms.RadioButton
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents FlwN As System.Windows.Forms.RadioButton
    Public WithEvents FlwX As System.Windows.Forms.RadioButton
    Public WithEvents FlwR As System.Windows.Forms.RadioButton
    Public WithEvents FlwRX As System.Windows.Forms.RadioButton
    Public WithEvents Frame12 As System.Windows.Forms.GroupBox
    Public WithEvents Frame13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RSOKButton As System.Windows.Forms.Button
    Friend WithEvents RSCancelButton As System.Windows.Forms.Button
    Public WithEvents ComboDelimiter As System.Windows.Forms.ComboBox
    Public WithEvents TextTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents TextCommPort As System.Windows.Forms.TextBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Stp1 As System.Windows.Forms.RadioButton
    Public WithEvents Stp15 As System.Windows.Forms.RadioButton
    Public WithEvents Stp2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1200 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2400 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4800 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9600 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14400 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19200 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28800 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton38400 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton56000 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton128000 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton256000 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNone As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOdd As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonEven As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMark As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents TextLastByte As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents InputBinary As System.Windows.Forms.RadioButton
    Friend WithEvents InputText As System.Windows.Forms.RadioButton
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RadioButtonSpace As System.Windows.Forms.RadioButton
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RS232C_Settings))
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.RadioButtonSpace = New System.Windows.Forms.RadioButton
        Me.RadioButtonMark = New System.Windows.Forms.RadioButton
        Me.RadioButtonEven = New System.Windows.Forms.RadioButton
        Me.RadioButtonOdd = New System.Windows.Forms.RadioButton
        Me.RadioButtonNone = New System.Windows.Forms.RadioButton
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Data5 = New System.Windows.Forms.RadioButton
        Me.Data6 = New System.Windows.Forms.RadioButton
        Me.Data7 = New System.Windows.Forms.RadioButton
        Me.Data8 = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.FlwN = New System.Windows.Forms.RadioButton
        Me.FlwX = New System.Windows.Forms.RadioButton
        Me.FlwR = New System.Windows.Forms.RadioButton
        Me.FlwRX = New System.Windows.Forms.RadioButton
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me.ComboDelimiter = New System.Windows.Forms.ComboBox
        Me.Frame13 = New System.Windows.Forms.GroupBox
        Me.TextTimeOut = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextCommPort = New System.Windows.Forms.TextBox
        Me.RSOKButton = New System.Windows.Forms.Button
        Me.RSCancelButton = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Stp1 = New System.Windows.Forms.RadioButton
        Me.Stp15 = New System.Windows.Forms.RadioButton
        Me.Stp2 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton256000 = New System.Windows.Forms.RadioButton
        Me.RadioButton128000 = New System.Windows.Forms.RadioButton
        Me.RadioButton56000 = New System.Windows.Forms.RadioButton
        Me.RadioButton38400 = New System.Windows.Forms.RadioButton
        Me.RadioButton28800 = New System.Windows.Forms.RadioButton
        Me.RadioButton19200 = New System.Windows.Forms.RadioButton
        Me.RadioButton14400 = New System.Windows.Forms.RadioButton
        Me.RadioButton9600 = New System.Windows.Forms.RadioButton
        Me.RadioButton4800 = New System.Windows.Forms.RadioButton
        Me.RadioButton2400 = New System.Windows.Forms.RadioButton
        Me.RadioButton1200 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextLastByte = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.InputBinary = New System.Windows.Forms.RadioButton
        Me.InputText = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.RadioButtonSpace)
        Me.Frame2.Controls.Add(Me.RadioButtonMark)
        Me.Frame2.Controls.Add(Me.RadioButtonEven)
        Me.Frame2.Controls.Add(Me.RadioButtonOdd)
        Me.Frame2.Controls.Add(Me.RadioButtonNone)
        Me.Frame2.Enabled = False
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(90, 50)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(296, 47)
        Me.Frame2.TabIndex = 23
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Parity"
        '
        'RadioButtonSpace
        '
        Me.RadioButtonSpace.Enabled = False
        Me.RadioButtonSpace.Location = New System.Drawing.Point(222, 22)
        Me.RadioButtonSpace.Name = "RadioButtonSpace"
        Me.RadioButtonSpace.Size = New System.Drawing.Size(54, 18)
        Me.RadioButtonSpace.TabIndex = 4
        Me.RadioButtonSpace.Text = "Space"
        '
        'RadioButtonMark
        '
        Me.RadioButtonMark.Enabled = False
        Me.RadioButtonMark.Location = New System.Drawing.Point(164, 22)
        Me.RadioButtonMark.Name = "RadioButtonMark"
        Me.RadioButtonMark.Size = New System.Drawing.Size(54, 18)
        Me.RadioButtonMark.TabIndex = 3
        Me.RadioButtonMark.Text = "Mark"
        '
        'RadioButtonEven
        '
        Me.RadioButtonEven.Enabled = False
        Me.RadioButtonEven.Location = New System.Drawing.Point(110, 22)
        Me.RadioButtonEven.Name = "RadioButtonEven"
        Me.RadioButtonEven.Size = New System.Drawing.Size(50, 16)
        Me.RadioButtonEven.TabIndex = 2
        Me.RadioButtonEven.Text = "Even"
        '
        'RadioButtonOdd
        '
        Me.RadioButtonOdd.Enabled = False
        Me.RadioButtonOdd.Location = New System.Drawing.Point(58, 22)
        Me.RadioButtonOdd.Name = "RadioButtonOdd"
        Me.RadioButtonOdd.Size = New System.Drawing.Size(50, 16)
        Me.RadioButtonOdd.TabIndex = 1
        Me.RadioButtonOdd.Text = "Odd"
        '
        'RadioButtonNone
        '
        Me.RadioButtonNone.Enabled = False
        Me.RadioButtonNone.Location = New System.Drawing.Point(6, 22)
        Me.RadioButtonNone.Name = "RadioButtonNone"
        Me.RadioButtonNone.Size = New System.Drawing.Size(50, 16)
        Me.RadioButtonNone.TabIndex = 0
        Me.RadioButtonNone.Text = "None"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Data5)
        Me.Frame3.Controls.Add(Me.Data6)
        Me.Frame3.Controls.Add(Me.Data7)
        Me.Frame3.Controls.Add(Me.Data8)
        Me.Frame3.Enabled = False
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(90, 102)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(296, 46)
        Me.Frame3.TabIndex = 24
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Data bits"
        '
        'Data5
        '
        Me.Data5.BackColor = System.Drawing.SystemColors.Control
        Me.Data5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data5.Enabled = False
        Me.Data5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data5.Location = New System.Drawing.Point(21, 22)
        Me.Data5.Name = "Data5"
        Me.Data5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data5.Size = New System.Drawing.Size(33, 16)
        Me.Data5.TabIndex = 37
        Me.Data5.Text = "5"
        Me.Data5.UseVisualStyleBackColor = False
        '
        'Data6
        '
        Me.Data6.BackColor = System.Drawing.SystemColors.Control
        Me.Data6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data6.Enabled = False
        Me.Data6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data6.Location = New System.Drawing.Point(88, 22)
        Me.Data6.Name = "Data6"
        Me.Data6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data6.Size = New System.Drawing.Size(32, 16)
        Me.Data6.TabIndex = 14
        Me.Data6.Text = "6"
        Me.Data6.UseVisualStyleBackColor = False
        '
        'Data7
        '
        Me.Data7.BackColor = System.Drawing.SystemColors.Control
        Me.Data7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data7.Enabled = False
        Me.Data7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data7.Location = New System.Drawing.Point(149, 22)
        Me.Data7.Name = "Data7"
        Me.Data7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data7.Size = New System.Drawing.Size(30, 16)
        Me.Data7.TabIndex = 13
        Me.Data7.Text = "7"
        Me.Data7.UseVisualStyleBackColor = False
        '
        'Data8
        '
        Me.Data8.BackColor = System.Drawing.SystemColors.Control
        Me.Data8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Data8.Enabled = False
        Me.Data8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Data8.Location = New System.Drawing.Point(222, 22)
        Me.Data8.Name = "Data8"
        Me.Data8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Data8.Size = New System.Drawing.Size(30, 16)
        Me.Data8.TabIndex = 12
        Me.Data8.Text = "8"
        Me.Data8.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.FlwN)
        Me.Frame5.Controls.Add(Me.FlwX)
        Me.Frame5.Controls.Add(Me.FlwR)
        Me.Frame5.Controls.Add(Me.FlwRX)
        Me.Frame5.Enabled = False
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(90, 204)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(296, 45)
        Me.Frame5.TabIndex = 25
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Flow control"
        '
        'FlwN
        '
        Me.FlwN.BackColor = System.Drawing.SystemColors.Control
        Me.FlwN.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwN.Enabled = False
        Me.FlwN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwN.Location = New System.Drawing.Point(5, 18)
        Me.FlwN.Name = "FlwN"
        Me.FlwN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwN.Size = New System.Drawing.Size(49, 20)
        Me.FlwN.TabIndex = 6
        Me.FlwN.Text = "None"
        Me.FlwN.UseVisualStyleBackColor = False
        '
        'FlwX
        '
        Me.FlwX.BackColor = System.Drawing.SystemColors.Control
        Me.FlwX.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwX.Enabled = False
        Me.FlwX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwX.Location = New System.Drawing.Point(56, 18)
        Me.FlwX.Name = "FlwX"
        Me.FlwX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwX.Size = New System.Drawing.Size(70, 20)
        Me.FlwX.TabIndex = 5
        Me.FlwX.Text = "Xon/Xoff"
        Me.FlwX.UseVisualStyleBackColor = False
        '
        'FlwR
        '
        Me.FlwR.BackColor = System.Drawing.SystemColors.Control
        Me.FlwR.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwR.Enabled = False
        Me.FlwR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwR.Location = New System.Drawing.Point(128, 18)
        Me.FlwR.Name = "FlwR"
        Me.FlwR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwR.Size = New System.Drawing.Size(74, 20)
        Me.FlwR.TabIndex = 4
        Me.FlwR.Text = "RTS/CTS"
        Me.FlwR.UseVisualStyleBackColor = False
        '
        'FlwRX
        '
        Me.FlwRX.BackColor = System.Drawing.SystemColors.Control
        Me.FlwRX.Cursor = System.Windows.Forms.Cursors.Default
        Me.FlwRX.Enabled = False
        Me.FlwRX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FlwRX.Location = New System.Drawing.Point(204, 18)
        Me.FlwRX.Name = "FlwRX"
        Me.FlwRX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FlwRX.Size = New System.Drawing.Size(88, 20)
        Me.FlwRX.TabIndex = 3
        Me.FlwRX.Text = "RTS/Xonoff"
        Me.FlwRX.UseVisualStyleBackColor = False
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.ComboDelimiter)
        Me.Frame12.Enabled = False
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(192, 8)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(89, 38)
        Me.Frame12.TabIndex = 30
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Delimiter"
        '
        'ComboDelimiter
        '
        Me.ComboDelimiter.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDelimiter.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDelimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDelimiter.Enabled = False
        Me.ComboDelimiter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDelimiter.Items.AddRange(New Object() {"CR+LF", "CR", "LF", "None"})
        Me.ComboDelimiter.Location = New System.Drawing.Point(8, 15)
        Me.ComboDelimiter.Name = "ComboDelimiter"
        Me.ComboDelimiter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDelimiter.Size = New System.Drawing.Size(69, 20)
        Me.ComboDelimiter.TabIndex = 31
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.TextTimeOut)
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(290, 8)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(96, 38)
        Me.Frame13.TabIndex = 31
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "TimeOut(S)"
        '
        'TextTimeOut
        '
        Me.TextTimeOut.AcceptsReturn = True
        Me.TextTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.TextTimeOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTimeOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTimeOut.Location = New System.Drawing.Point(20, 15)
        Me.TextTimeOut.MaxLength = 3
        Me.TextTimeOut.Name = "TextTimeOut"
        Me.TextTimeOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTimeOut.Size = New System.Drawing.Size(53, 19)
        Me.TextTimeOut.TabIndex = 32
        Me.TextTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextCommPort)
        Me.GroupBox1.Location = New System.Drawing.Point(90, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(89, 38)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CommPort"
        '
        'TextCommPort
        '
        Me.TextCommPort.Location = New System.Drawing.Point(26, 14)
        Me.TextCommPort.MaxLength = 2
        Me.TextCommPort.Name = "TextCommPort"
        Me.TextCommPort.Size = New System.Drawing.Size(30, 19)
        Me.TextCommPort.TabIndex = 0
        '
        'RSOKButton
        '
        Me.RSOKButton.Location = New System.Drawing.Point(192, 305)
        Me.RSOKButton.Name = "RSOKButton"
        Me.RSOKButton.Size = New System.Drawing.Size(88, 32)
        Me.RSOKButton.TabIndex = 33
        Me.RSOKButton.Text = "OK"
        '
        'RSCancelButton
        '
        Me.RSCancelButton.CausesValidation = False
        Me.RSCancelButton.Location = New System.Drawing.Point(298, 305)
        Me.RSCancelButton.Name = "RSCancelButton"
        Me.RSCancelButton.Size = New System.Drawing.Size(88, 32)
        Me.RSCancelButton.TabIndex = 34
        Me.RSCancelButton.Text = "Cancel"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Stp1)
        Me.Frame4.Controls.Add(Me.Stp15)
        Me.Frame4.Controls.Add(Me.Stp2)
        Me.Frame4.Enabled = False
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(90, 154)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(296, 46)
        Me.Frame4.TabIndex = 35
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Stop bits"
        '
        'Stp1
        '
        Me.Stp1.BackColor = System.Drawing.SystemColors.Control
        Me.Stp1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stp1.Enabled = False
        Me.Stp1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stp1.Location = New System.Drawing.Point(8, 22)
        Me.Stp1.Name = "Stp1"
        Me.Stp1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stp1.Size = New System.Drawing.Size(33, 16)
        Me.Stp1.TabIndex = 10
        Me.Stp1.Text = "1"
        Me.Stp1.UseVisualStyleBackColor = False
        '
        'Stp15
        '
        Me.Stp15.BackColor = System.Drawing.SystemColors.Control
        Me.Stp15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stp15.Enabled = False
        Me.Stp15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stp15.Location = New System.Drawing.Point(64, 22)
        Me.Stp15.Name = "Stp15"
        Me.Stp15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stp15.Size = New System.Drawing.Size(41, 16)
        Me.Stp15.TabIndex = 9
        Me.Stp15.Text = "1.5"
        Me.Stp15.UseVisualStyleBackColor = False
        '
        'Stp2
        '
        Me.Stp2.BackColor = System.Drawing.SystemColors.Control
        Me.Stp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Stp2.Enabled = False
        Me.Stp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stp2.Location = New System.Drawing.Point(124, 22)
        Me.Stp2.Name = "Stp2"
        Me.Stp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Stp2.Size = New System.Drawing.Size(41, 16)
        Me.Stp2.TabIndex = 8
        Me.Stp2.Text = "2"
        Me.Stp2.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton256000)
        Me.GroupBox2.Controls.Add(Me.RadioButton128000)
        Me.GroupBox2.Controls.Add(Me.RadioButton56000)
        Me.GroupBox2.Controls.Add(Me.RadioButton38400)
        Me.GroupBox2.Controls.Add(Me.RadioButton28800)
        Me.GroupBox2.Controls.Add(Me.RadioButton19200)
        Me.GroupBox2.Controls.Add(Me.RadioButton14400)
        Me.GroupBox2.Controls.Add(Me.RadioButton9600)
        Me.GroupBox2.Controls.Add(Me.RadioButton4800)
        Me.GroupBox2.Controls.Add(Me.RadioButton2400)
        Me.GroupBox2.Controls.Add(Me.RadioButton1200)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(76, 242)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Baudrate"
        '
        'RadioButton256000
        '
        Me.RadioButton256000.Location = New System.Drawing.Point(8, 220)
        Me.RadioButton256000.Name = "RadioButton256000"
        Me.RadioButton256000.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton256000.TabIndex = 10
        Me.RadioButton256000.Text = "230400"
        '
        'RadioButton128000
        '
        Me.RadioButton128000.Location = New System.Drawing.Point(8, 200)
        Me.RadioButton128000.Name = "RadioButton128000"
        Me.RadioButton128000.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton128000.TabIndex = 9
        Me.RadioButton128000.Text = "128000"
        '
        'RadioButton56000
        '
        Me.RadioButton56000.Location = New System.Drawing.Point(8, 180)
        Me.RadioButton56000.Name = "RadioButton56000"
        Me.RadioButton56000.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton56000.TabIndex = 8
        Me.RadioButton56000.Text = "57600"
        '
        'RadioButton38400
        '
        Me.RadioButton38400.Location = New System.Drawing.Point(8, 160)
        Me.RadioButton38400.Name = "RadioButton38400"
        Me.RadioButton38400.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton38400.TabIndex = 7
        Me.RadioButton38400.Text = "38400"
        '
        'RadioButton28800
        '
        Me.RadioButton28800.Enabled = False
        Me.RadioButton28800.Location = New System.Drawing.Point(8, 140)
        Me.RadioButton28800.Name = "RadioButton28800"
        Me.RadioButton28800.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton28800.TabIndex = 6
        Me.RadioButton28800.Text = "28800"
        '
        'RadioButton19200
        '
        Me.RadioButton19200.Location = New System.Drawing.Point(8, 120)
        Me.RadioButton19200.Name = "RadioButton19200"
        Me.RadioButton19200.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton19200.TabIndex = 5
        Me.RadioButton19200.Text = "19200"
        '
        'RadioButton14400
        '
        Me.RadioButton14400.Enabled = False
        Me.RadioButton14400.Location = New System.Drawing.Point(8, 100)
        Me.RadioButton14400.Name = "RadioButton14400"
        Me.RadioButton14400.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton14400.TabIndex = 4
        Me.RadioButton14400.Text = "14400"
        '
        'RadioButton9600
        '
        Me.RadioButton9600.Location = New System.Drawing.Point(8, 80)
        Me.RadioButton9600.Name = "RadioButton9600"
        Me.RadioButton9600.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton9600.TabIndex = 3
        Me.RadioButton9600.Text = "9600"
        '
        'RadioButton4800
        '
        Me.RadioButton4800.Location = New System.Drawing.Point(8, 60)
        Me.RadioButton4800.Name = "RadioButton4800"
        Me.RadioButton4800.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton4800.TabIndex = 2
        Me.RadioButton4800.Text = "4800"
        '
        'RadioButton2400
        '
        Me.RadioButton2400.Enabled = False
        Me.RadioButton2400.Location = New System.Drawing.Point(8, 40)
        Me.RadioButton2400.Name = "RadioButton2400"
        Me.RadioButton2400.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton2400.TabIndex = 1
        Me.RadioButton2400.Text = "2400"
        '
        'RadioButton1200
        '
        Me.RadioButton1200.Enabled = False
        Me.RadioButton1200.Location = New System.Drawing.Point(8, 20)
        Me.RadioButton1200.Name = "RadioButton1200"
        Me.RadioButton1200.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton1200.TabIndex = 0
        Me.RadioButton1200.Text = "1200"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.TextLastByte)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(218, 255)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(168, 44)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Last 1 byte of reception data"
        Me.GroupBox3.Visible = False
        '
        'TextLastByte
        '
        Me.TextLastByte.AcceptsReturn = True
        Me.TextLastByte.BackColor = System.Drawing.SystemColors.Window
        Me.TextLastByte.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextLastByte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextLastByte.Location = New System.Drawing.Point(46, 16)
        Me.TextLastByte.MaxLength = 2
        Me.TextLastByte.Name = "TextLastByte"
        Me.TextLastByte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextLastByte.Size = New System.Drawing.Size(25, 19)
        Me.TextLastByte.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(78, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "(HEX)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.InputBinary)
        Me.GroupBox4.Controls.Add(Me.InputText)
        Me.GroupBox4.Location = New System.Drawing.Point(90, 255)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(126, 44)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Input Mode"
        Me.GroupBox4.Visible = False
        '
        'InputBinary
        '
        Me.InputBinary.AutoSize = True
        Me.InputBinary.Location = New System.Drawing.Point(58, 18)
        Me.InputBinary.Name = "InputBinary"
        Me.InputBinary.Size = New System.Drawing.Size(56, 16)
        Me.InputBinary.TabIndex = 1
        Me.InputBinary.Text = "Binary"
        Me.InputBinary.UseVisualStyleBackColor = True
        '
        'InputText
        '
        Me.InputText.AutoSize = True
        Me.InputText.Checked = True
        Me.InputText.Location = New System.Drawing.Point(5, 18)
        Me.InputText.Name = "InputText"
        Me.InputText.Size = New System.Drawing.Size(46, 16)
        Me.InputText.TabIndex = 0
        Me.InputText.TabStop = True
        Me.InputText.Text = "Text"
        Me.InputText.UseVisualStyleBackColor = True
        '
        'RS232C_Settings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(400, 344)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.RSCancelButton)
        Me.Controls.Add(Me.RSOKButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame13)
        Me.Controls.Add(Me.Frame12)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RS232C_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RS232C_Settings"
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
