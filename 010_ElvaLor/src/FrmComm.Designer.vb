<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmComm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmComm))
        Me.GroupBoxIF = New System.Windows.Forms.GroupBox()
        Me.RadioButtonIF_1 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonIF_0 = New System.Windows.Forms.RadioButton()
        Me.ButtonSet = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_GCODE = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ESP = New System.Windows.Forms.RadioButton()
        Me.RadioButton_HIT = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SHOT = New System.Windows.Forms.RadioButton()
        Me.GroupBoxIF.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxIF
        '
        Me.GroupBoxIF.Controls.Add(Me.RadioButtonIF_1)
        Me.GroupBoxIF.Controls.Add(Me.RadioButtonIF_0)
        Me.GroupBoxIF.Controls.Add(Me.ButtonSet)
        Me.GroupBoxIF.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxIF.Name = "GroupBoxIF"
        Me.GroupBoxIF.Size = New System.Drawing.Size(339, 59)
        Me.GroupBoxIF.TabIndex = 0
        Me.GroupBoxIF.TabStop = False
        Me.GroupBoxIF.Text = "Interface"
        '
        'RadioButtonIF_1
        '
        Me.RadioButtonIF_1.AutoSize = True
        Me.RadioButtonIF_1.Location = New System.Drawing.Point(167, 28)
        Me.RadioButtonIF_1.Name = "RadioButtonIF_1"
        Me.RadioButtonIF_1.Size = New System.Drawing.Size(45, 16)
        Me.RadioButtonIF_1.TabIndex = 1
        Me.RadioButtonIF_1.Text = "LAN"
        Me.RadioButtonIF_1.UseVisualStyleBackColor = True
        '
        'RadioButtonIF_0
        '
        Me.RadioButtonIF_0.AutoSize = True
        Me.RadioButtonIF_0.Checked = True
        Me.RadioButtonIF_0.Location = New System.Drawing.Point(37, 28)
        Me.RadioButtonIF_0.Name = "RadioButtonIF_0"
        Me.RadioButtonIF_0.Size = New System.Drawing.Size(95, 16)
        Me.RadioButtonIF_0.TabIndex = 0
        Me.RadioButtonIF_0.TabStop = True
        Me.RadioButtonIF_0.Text = "USB(RS232C)"
        Me.RadioButtonIF_0.UseVisualStyleBackColor = True
        '
        'ButtonSet
        '
        Me.ButtonSet.Location = New System.Drawing.Point(260, 13)
        Me.ButtonSet.Name = "ButtonSet"
        Me.ButtonSet.Size = New System.Drawing.Size(69, 36)
        Me.ButtonSet.TabIndex = 1
        Me.ButtonSet.Text = "Settings"
        Me.ButtonSet.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(282, 94)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(69, 36)
        Me.ButtonExit.TabIndex = 2
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_GCODE)
        Me.GroupBox1.Controls.Add(Me.RadioButton_ESP)
        Me.GroupBox1.Controls.Add(Me.RadioButton_HIT)
        Me.GroupBox1.Controls.Add(Me.RadioButton_SHOT)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 58)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ControllerMode"
        '
        'RadioButton_GCODE
        '
        Me.RadioButton_GCODE.AutoSize = True
        Me.RadioButton_GCODE.Location = New System.Drawing.Point(183, 27)
        Me.RadioButton_GCODE.Name = "RadioButton_GCODE"
        Me.RadioButton_GCODE.Size = New System.Drawing.Size(62, 16)
        Me.RadioButton_GCODE.TabIndex = 3
        Me.RadioButton_GCODE.TabStop = True
        Me.RadioButton_GCODE.Text = "GCODE"
        Me.RadioButton_GCODE.UseVisualStyleBackColor = True
        '
        'RadioButton_ESP
        '
        Me.RadioButton_ESP.AutoSize = True
        Me.RadioButton_ESP.Location = New System.Drawing.Point(133, 27)
        Me.RadioButton_ESP.Name = "RadioButton_ESP"
        Me.RadioButton_ESP.Size = New System.Drawing.Size(44, 16)
        Me.RadioButton_ESP.TabIndex = 2
        Me.RadioButton_ESP.TabStop = True
        Me.RadioButton_ESP.Text = "ESP"
        Me.RadioButton_ESP.UseVisualStyleBackColor = True
        '
        'RadioButton_HIT
        '
        Me.RadioButton_HIT.AutoSize = True
        Me.RadioButton_HIT.Location = New System.Drawing.Point(86, 27)
        Me.RadioButton_HIT.Name = "RadioButton_HIT"
        Me.RadioButton_HIT.Size = New System.Drawing.Size(41, 16)
        Me.RadioButton_HIT.TabIndex = 1
        Me.RadioButton_HIT.Text = "HIT"
        Me.RadioButton_HIT.UseVisualStyleBackColor = True
        '
        'RadioButton_SHOT
        '
        Me.RadioButton_SHOT.AutoSize = True
        Me.RadioButton_SHOT.Checked = True
        Me.RadioButton_SHOT.Location = New System.Drawing.Point(6, 27)
        Me.RadioButton_SHOT.Name = "RadioButton_SHOT"
        Me.RadioButton_SHOT.Size = New System.Drawing.Size(74, 16)
        Me.RadioButton_SHOT.TabIndex = 0
        Me.RadioButton_SHOT.TabStop = True
        Me.RadioButton_SHOT.Text = "SHOT/FC"
        Me.RadioButton_SHOT.UseVisualStyleBackColor = True
        '
        'FrmComm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(363, 143)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.GroupBoxIF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Communication "
        Me.GroupBoxIF.ResumeLayout(False)
        Me.GroupBoxIF.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxIF As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonIF_0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonIF_1 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonSet As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents RadioButton_HIT As Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SHOT As Windows.Forms.RadioButton
    Friend WithEvents RadioButton_ESP As Windows.Forms.RadioButton
    Friend WithEvents RadioButton_GCODE As Windows.Forms.RadioButton
End Class
