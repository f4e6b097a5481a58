<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUnit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUnit))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox_Pulse = New System.Windows.Forms.TextBox()
        Me.Label_Amount = New System.Windows.Forms.Label()
        Me.Label_unit = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Axis = New System.Windows.Forms.ComboBox()
        Me.GroupBox_GCODE = New System.Windows.Forms.GroupBox()
        Me.RadioButton_GC_S_INCH = New System.Windows.Forms.RadioButton()
        Me.RadioButton_GC_S_MILLI = New System.Windows.Forms.RadioButton()
        Me.RadioButton_GC_INCH = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RadioButton_GC_MILLI = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_URad = New System.Windows.Forms.RadioButton()
        Me.RadioButton_MRad = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Radian = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Gradian = New System.Windows.Forms.RadioButton()
        Me.RadioButton_UInch = New System.Windows.Forms.RadioButton()
        Me.RadioButton_MInch = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Inch = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Nano = New System.Windows.Forms.RadioButton()
        Me.RadioButton_MIlli = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Dgree = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Micro = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Pulse = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox_GCODE.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(466, 376)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Exit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 448)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(113, 20)
        Me.ComboBox1.TabIndex = 1
        '
        'TextBox_Pulse
        '
        Me.TextBox_Pulse.Location = New System.Drawing.Point(245, 448)
        Me.TextBox_Pulse.Name = "TextBox_Pulse"
        Me.TextBox_Pulse.Size = New System.Drawing.Size(73, 19)
        Me.TextBox_Pulse.TabIndex = 3
        Me.TextBox_Pulse.Text = "1"
        Me.TextBox_Pulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Amount
        '
        Me.Label_Amount.Location = New System.Drawing.Point(153, 451)
        Me.Label_Amount.Name = "Label_Amount"
        Me.Label_Amount.Size = New System.Drawing.Size(86, 12)
        Me.Label_Amount.TabIndex = 4
        Me.Label_Amount.Text = "degree/Pulse :"
        Me.Label_Amount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_unit
        '
        Me.Label_unit.AutoSize = True
        Me.Label_unit.Location = New System.Drawing.Point(321, 451)
        Me.Label_unit.Name = "Label_unit"
        Me.Label_unit.Size = New System.Drawing.Size(32, 12)
        Me.Label_unit.TabIndex = 5
        Me.Label_unit.Text = "pulse"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 382)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(211, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "本体のメモリスイッチの設定に合わせて下さい"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Axis : "
        '
        'ComboBox_Axis
        '
        Me.ComboBox_Axis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Axis.FormattingEnabled = True
        Me.ComboBox_Axis.Items.AddRange(New Object() {"1", "2", "3"})
        Me.ComboBox_Axis.Location = New System.Drawing.Point(50, 12)
        Me.ComboBox_Axis.Name = "ComboBox_Axis"
        Me.ComboBox_Axis.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox_Axis.TabIndex = 14
        '
        'GroupBox_GCODE
        '
        Me.GroupBox_GCODE.Controls.Add(Me.RadioButton_GC_S_INCH)
        Me.GroupBox_GCODE.Controls.Add(Me.RadioButton_GC_S_MILLI)
        Me.GroupBox_GCODE.Controls.Add(Me.RadioButton_GC_INCH)
        Me.GroupBox_GCODE.Controls.Add(Me.Label9)
        Me.GroupBox_GCODE.Controls.Add(Me.RadioButton_GC_MILLI)
        Me.GroupBox_GCODE.Location = New System.Drawing.Point(14, 286)
        Me.GroupBox_GCODE.Name = "GroupBox_GCODE"
        Me.GroupBox_GCODE.Size = New System.Drawing.Size(521, 77)
        Me.GroupBox_GCODE.TabIndex = 25
        Me.GroupBox_GCODE.TabStop = False
        Me.GroupBox_GCODE.Text = "[GCODE]"
        '
        'RadioButton_GC_S_INCH
        '
        Me.RadioButton_GC_S_INCH.AutoSize = True
        Me.RadioButton_GC_S_INCH.Location = New System.Drawing.Point(377, 48)
        Me.RadioButton_GC_S_INCH.Name = "RadioButton_GC_S_INCH"
        Me.RadioButton_GC_S_INCH.Size = New System.Drawing.Size(55, 16)
        Me.RadioButton_GC_S_INCH.TabIndex = 29
        Me.RadioButton_GC_S_INCH.Text = "S Inch"
        Me.RadioButton_GC_S_INCH.UseVisualStyleBackColor = True
        '
        'RadioButton_GC_S_MILLI
        '
        Me.RadioButton_GC_S_MILLI.AutoSize = True
        Me.RadioButton_GC_S_MILLI.Location = New System.Drawing.Point(263, 48)
        Me.RadioButton_GC_S_MILLI.Name = "RadioButton_GC_S_MILLI"
        Me.RadioButton_GC_S_MILLI.Size = New System.Drawing.Size(55, 16)
        Me.RadioButton_GC_S_MILLI.TabIndex = 28
        Me.RadioButton_GC_S_MILLI.Text = "S Milli"
        Me.RadioButton_GC_S_MILLI.UseVisualStyleBackColor = True
        '
        'RadioButton_GC_INCH
        '
        Me.RadioButton_GC_INCH.AutoSize = True
        Me.RadioButton_GC_INCH.Location = New System.Drawing.Point(142, 48)
        Me.RadioButton_GC_INCH.Name = "RadioButton_GC_INCH"
        Me.RadioButton_GC_INCH.Size = New System.Drawing.Size(44, 16)
        Me.RadioButton_GC_INCH.TabIndex = 27
        Me.RadioButton_GC_INCH.Text = "Inch"
        Me.RadioButton_GC_INCH.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 12)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Unit :  [Millimeter/Inch/S Millimeter/S Inch]"
        '
        'RadioButton_GC_MILLI
        '
        Me.RadioButton_GC_MILLI.AutoSize = True
        Me.RadioButton_GC_MILLI.Checked = True
        Me.RadioButton_GC_MILLI.Location = New System.Drawing.Point(21, 48)
        Me.RadioButton_GC_MILLI.Name = "RadioButton_GC_MILLI"
        Me.RadioButton_GC_MILLI.Size = New System.Drawing.Size(44, 16)
        Me.RadioButton_GC_MILLI.TabIndex = 25
        Me.RadioButton_GC_MILLI.TabStop = True
        Me.RadioButton_GC_MILLI.Text = "Milli"
        Me.RadioButton_GC_MILLI.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 203)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(523, 77)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "[ESP]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(179, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Pulse"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(104, 38)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(51, 19)
        Me.NumericUpDown1.TabIndex = 22
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 12)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Stage unit: "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_URad)
        Me.GroupBox2.Controls.Add(Me.RadioButton_MRad)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Radian)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Gradian)
        Me.GroupBox2.Controls.Add(Me.RadioButton_UInch)
        Me.GroupBox2.Controls.Add(Me.RadioButton_MInch)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Inch)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Nano)
        Me.GroupBox2.Controls.Add(Me.RadioButton_MIlli)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Dgree)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Micro)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Pulse)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(523, 149)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "[SHOT/HIT]"
        '
        'RadioButton_URad
        '
        Me.RadioButton_URad.AutoSize = True
        Me.RadioButton_URad.Location = New System.Drawing.Point(379, 116)
        Me.RadioButton_URad.Name = "RadioButton_URad"
        Me.RadioButton_URad.Size = New System.Drawing.Size(75, 16)
        Me.RadioButton_URad.TabIndex = 23
        Me.RadioButton_URad.TabStop = True
        Me.RadioButton_URad.Text = "Micro Rad"
        Me.RadioButton_URad.UseVisualStyleBackColor = True
        '
        'RadioButton_MRad
        '
        Me.RadioButton_MRad.AutoSize = True
        Me.RadioButton_MRad.Location = New System.Drawing.Point(265, 116)
        Me.RadioButton_MRad.Name = "RadioButton_MRad"
        Me.RadioButton_MRad.Size = New System.Drawing.Size(68, 16)
        Me.RadioButton_MRad.TabIndex = 22
        Me.RadioButton_MRad.TabStop = True
        Me.RadioButton_MRad.Text = "Milli Rad"
        Me.RadioButton_MRad.UseVisualStyleBackColor = True
        '
        'RadioButton_Radian
        '
        Me.RadioButton_Radian.AutoSize = True
        Me.RadioButton_Radian.Location = New System.Drawing.Point(144, 116)
        Me.RadioButton_Radian.Name = "RadioButton_Radian"
        Me.RadioButton_Radian.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton_Radian.TabIndex = 21
        Me.RadioButton_Radian.TabStop = True
        Me.RadioButton_Radian.Text = "Rad"
        Me.RadioButton_Radian.UseVisualStyleBackColor = True
        '
        'RadioButton_Gradian
        '
        Me.RadioButton_Gradian.AutoSize = True
        Me.RadioButton_Gradian.Location = New System.Drawing.Point(23, 116)
        Me.RadioButton_Gradian.Name = "RadioButton_Gradian"
        Me.RadioButton_Gradian.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton_Gradian.TabIndex = 20
        Me.RadioButton_Gradian.TabStop = True
        Me.RadioButton_Gradian.Text = "Grade"
        Me.RadioButton_Gradian.UseVisualStyleBackColor = True
        '
        'RadioButton_UInch
        '
        Me.RadioButton_UInch.AutoSize = True
        Me.RadioButton_UInch.Location = New System.Drawing.Point(379, 86)
        Me.RadioButton_UInch.Name = "RadioButton_UInch"
        Me.RadioButton_UInch.Size = New System.Drawing.Size(76, 16)
        Me.RadioButton_UInch.TabIndex = 19
        Me.RadioButton_UInch.TabStop = True
        Me.RadioButton_UInch.Text = "Micro Inch"
        Me.RadioButton_UInch.UseVisualStyleBackColor = True
        '
        'RadioButton_MInch
        '
        Me.RadioButton_MInch.AutoSize = True
        Me.RadioButton_MInch.Location = New System.Drawing.Point(265, 86)
        Me.RadioButton_MInch.Name = "RadioButton_MInch"
        Me.RadioButton_MInch.Size = New System.Drawing.Size(69, 16)
        Me.RadioButton_MInch.TabIndex = 18
        Me.RadioButton_MInch.TabStop = True
        Me.RadioButton_MInch.Text = "Milli Inch"
        Me.RadioButton_MInch.UseVisualStyleBackColor = True
        '
        'RadioButton_Inch
        '
        Me.RadioButton_Inch.AutoSize = True
        Me.RadioButton_Inch.Location = New System.Drawing.Point(144, 86)
        Me.RadioButton_Inch.Name = "RadioButton_Inch"
        Me.RadioButton_Inch.Size = New System.Drawing.Size(44, 16)
        Me.RadioButton_Inch.TabIndex = 17
        Me.RadioButton_Inch.TabStop = True
        Me.RadioButton_Inch.Text = "Inch"
        Me.RadioButton_Inch.UseVisualStyleBackColor = True
        '
        'RadioButton_Nano
        '
        Me.RadioButton_Nano.AutoSize = True
        Me.RadioButton_Nano.Location = New System.Drawing.Point(379, 56)
        Me.RadioButton_Nano.Name = "RadioButton_Nano"
        Me.RadioButton_Nano.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton_Nano.TabIndex = 16
        Me.RadioButton_Nano.Text = "Nano"
        Me.RadioButton_Nano.UseVisualStyleBackColor = True
        '
        'RadioButton_MIlli
        '
        Me.RadioButton_MIlli.AutoSize = True
        Me.RadioButton_MIlli.Location = New System.Drawing.Point(265, 56)
        Me.RadioButton_MIlli.Name = "RadioButton_MIlli"
        Me.RadioButton_MIlli.Size = New System.Drawing.Size(44, 16)
        Me.RadioButton_MIlli.TabIndex = 15
        Me.RadioButton_MIlli.Text = "Milli"
        Me.RadioButton_MIlli.UseVisualStyleBackColor = True
        '
        'RadioButton_Dgree
        '
        Me.RadioButton_Dgree.AutoSize = True
        Me.RadioButton_Dgree.Location = New System.Drawing.Point(23, 86)
        Me.RadioButton_Dgree.Name = "RadioButton_Dgree"
        Me.RadioButton_Dgree.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_Dgree.TabIndex = 14
        Me.RadioButton_Dgree.Text = "Degree"
        Me.RadioButton_Dgree.UseVisualStyleBackColor = True
        '
        'RadioButton_Micro
        '
        Me.RadioButton_Micro.AutoSize = True
        Me.RadioButton_Micro.Location = New System.Drawing.Point(144, 56)
        Me.RadioButton_Micro.Name = "RadioButton_Micro"
        Me.RadioButton_Micro.Size = New System.Drawing.Size(51, 16)
        Me.RadioButton_Micro.TabIndex = 13
        Me.RadioButton_Micro.Text = "Micro"
        Me.RadioButton_Micro.UseVisualStyleBackColor = True
        '
        'RadioButton_Pulse
        '
        Me.RadioButton_Pulse.AutoSize = True
        Me.RadioButton_Pulse.Checked = True
        Me.RadioButton_Pulse.Location = New System.Drawing.Point(23, 56)
        Me.RadioButton_Pulse.Name = "RadioButton_Pulse"
        Me.RadioButton_Pulse.Size = New System.Drawing.Size(51, 16)
        Me.RadioButton_Pulse.TabIndex = 12
        Me.RadioButton_Pulse.TabStop = True
        Me.RadioButton_Pulse.Text = "Pulse"
        Me.RadioButton_Pulse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(634, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Unit :  [Pulse/Micrometer/Millimeter/Nanometer/Degree/inch/milliinchi/microinch/g" & _
    "radian/radian/milliradian/microradian]"
        '
        'FrmUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 417)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_GCODE)
        Me.Controls.Add(Me.ComboBox_Axis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_unit)
        Me.Controls.Add(Me.Label_Amount)
        Me.Controls.Add(Me.TextBox_Pulse)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unit"
        Me.GroupBox_GCODE.ResumeLayout(False)
        Me.GroupBox_GCODE.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Pulse As System.Windows.Forms.TextBox
    Friend WithEvents Label_Amount As System.Windows.Forms.Label
    Friend WithEvents Label_unit As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Axis As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_GCODE As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_GC_INCH As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_GC_MILLI As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Nano As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_MIlli As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Dgree As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Micro As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Pulse As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_GC_S_INCH As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_GC_S_MILLI As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_URad As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_MRad As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Radian As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Gradian As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_UInch As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_MInch As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Inch As System.Windows.Forms.RadioButton
End Class
