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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Pulse = New System.Windows.Forms.TextBox()
        Me.Label_Amount = New System.Windows.Forms.Label()
        Me.Label_unit = New System.Windows.Forms.Label()
        Me.RadioButton_Pulse = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Micro = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Dgree = New System.Windows.Forms.RadioButton()
        Me.RadioButton_MIlli = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Nano = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Axis = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(421, 101)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Exit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(27, 156)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(113, 20)
        Me.ComboBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Unit :  [Pulse/Micrometer/Millimeter/Nanometer/Degree]"
        '
        'TextBox_Pulse
        '
        Me.TextBox_Pulse.Location = New System.Drawing.Point(260, 156)
        Me.TextBox_Pulse.Name = "TextBox_Pulse"
        Me.TextBox_Pulse.Size = New System.Drawing.Size(73, 19)
        Me.TextBox_Pulse.TabIndex = 3
        Me.TextBox_Pulse.Text = "1"
        Me.TextBox_Pulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Amount
        '
        Me.Label_Amount.Location = New System.Drawing.Point(168, 159)
        Me.Label_Amount.Name = "Label_Amount"
        Me.Label_Amount.Size = New System.Drawing.Size(86, 12)
        Me.Label_Amount.TabIndex = 4
        Me.Label_Amount.Text = "degree/Pulse :"
        Me.Label_Amount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_unit
        '
        Me.Label_unit.AutoSize = True
        Me.Label_unit.Location = New System.Drawing.Point(336, 159)
        Me.Label_unit.Name = "Label_unit"
        Me.Label_unit.Size = New System.Drawing.Size(32, 12)
        Me.Label_unit.TabIndex = 5
        Me.Label_unit.Text = "pulse"
        '
        'RadioButton_Pulse
        '
        Me.RadioButton_Pulse.AutoSize = True
        Me.RadioButton_Pulse.Checked = True
        Me.RadioButton_Pulse.Location = New System.Drawing.Point(12, 62)
        Me.RadioButton_Pulse.Name = "RadioButton_Pulse"
        Me.RadioButton_Pulse.Size = New System.Drawing.Size(51, 16)
        Me.RadioButton_Pulse.TabIndex = 6
        Me.RadioButton_Pulse.TabStop = True
        Me.RadioButton_Pulse.Text = "Pulse"
        Me.RadioButton_Pulse.UseVisualStyleBackColor = True
        '
        'RadioButton_Micro
        '
        Me.RadioButton_Micro.AutoSize = True
        Me.RadioButton_Micro.Location = New System.Drawing.Point(79, 62)
        Me.RadioButton_Micro.Name = "RadioButton_Micro"
        Me.RadioButton_Micro.Size = New System.Drawing.Size(51, 16)
        Me.RadioButton_Micro.TabIndex = 7
        Me.RadioButton_Micro.Text = "Micro"
        Me.RadioButton_Micro.UseVisualStyleBackColor = True
        '
        'RadioButton_Dgree
        '
        Me.RadioButton_Dgree.AutoSize = True
        Me.RadioButton_Dgree.Location = New System.Drawing.Point(421, 62)
        Me.RadioButton_Dgree.Name = "RadioButton_Dgree"
        Me.RadioButton_Dgree.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton_Dgree.TabIndex = 8
        Me.RadioButton_Dgree.Text = "Degree"
        Me.RadioButton_Dgree.UseVisualStyleBackColor = True
        '
        'RadioButton_MIlli
        '
        Me.RadioButton_MIlli.AutoSize = True
        Me.RadioButton_MIlli.Location = New System.Drawing.Point(191, 62)
        Me.RadioButton_MIlli.Name = "RadioButton_MIlli"
        Me.RadioButton_MIlli.Size = New System.Drawing.Size(44, 16)
        Me.RadioButton_MIlli.TabIndex = 9
        Me.RadioButton_MIlli.Text = "Milli"
        Me.RadioButton_MIlli.UseVisualStyleBackColor = True
        '
        'RadioButton_Nano
        '
        Me.RadioButton_Nano.AutoSize = True
        Me.RadioButton_Nano.Location = New System.Drawing.Point(294, 62)
        Me.RadioButton_Nano.Name = "RadioButton_Nano"
        Me.RadioButton_Nano.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton_Nano.TabIndex = 10
        Me.RadioButton_Nano.Text = "Nano"
        Me.RadioButton_Nano.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(211, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "本体のメモリスイッチの設定に合わせて下さい"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 9)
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
        Me.ComboBox_Axis.Location = New System.Drawing.Point(45, 6)
        Me.ComboBox_Axis.Name = "ComboBox_Axis"
        Me.ComboBox_Axis.Size = New System.Drawing.Size(49, 20)
        Me.ComboBox_Axis.TabIndex = 14
        '
        'FrmUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 143)
        Me.Controls.Add(Me.ComboBox_Axis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RadioButton_Nano)
        Me.Controls.Add(Me.RadioButton_MIlli)
        Me.Controls.Add(Me.RadioButton_Dgree)
        Me.Controls.Add(Me.RadioButton_Micro)
        Me.Controls.Add(Me.RadioButton_Pulse)
        Me.Controls.Add(Me.Label_unit)
        Me.Controls.Add(Me.Label_Amount)
        Me.Controls.Add(Me.TextBox_Pulse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Pulse As System.Windows.Forms.TextBox
    Friend WithEvents Label_Amount As System.Windows.Forms.Label
    Friend WithEvents Label_unit As System.Windows.Forms.Label
    Friend WithEvents RadioButton_Pulse As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Micro As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Dgree As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_MIlli As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Nano As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Axis As System.Windows.Forms.ComboBox
End Class
