<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStage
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
        Me.CheckAxis1 = New System.Windows.Forms.CheckBox()
        Me.LabelPos1 = New System.Windows.Forms.Label()
        Me.LabelLimit1 = New System.Windows.Forms.Label()
        Me.LabelSpeed1 = New System.Windows.Forms.Label()
        Me.LabelHold1 = New System.Windows.Forms.Label()
        Me.CheckAxis2 = New System.Windows.Forms.CheckBox()
        Me.LabelPos2 = New System.Windows.Forms.Label()
        Me.LabelLimit2 = New System.Windows.Forms.Label()
        Me.LabelSpeed2 = New System.Windows.Forms.Label()
        Me.LabelHold2 = New System.Windows.Forms.Label()
        Me.CheckAxis3 = New System.Windows.Forms.CheckBox()
        Me.LabelPos3 = New System.Windows.Forms.Label()
        Me.LabelLimit3 = New System.Windows.Forms.Label()
        Me.LabelSpeed3 = New System.Windows.Forms.Label()
        Me.LabelHold3 = New System.Windows.Forms.Label()
        Me.TextDist = New System.Windows.Forms.TextBox()
        Me.RadioRel = New System.Windows.Forms.RadioButton()
        Me.RadioAbs = New System.Windows.Forms.RadioButton()
        Me.CheckHold = New System.Windows.Forms.CheckBox()
        Me.ButtonMinus = New System.Windows.Forms.Button()
        Me.ButtonPlus = New System.Windows.Forms.Button()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.ButtonOrigin = New System.Windows.Forms.Button()
        Me.ButtonReturn0 = New System.Windows.Forms.Button()
        Me.ButtonSet0 = New System.Windows.Forms.Button()
        Me.TextS = New System.Windows.Forms.TextBox()
        Me.TextF = New System.Windows.Forms.TextBox()
        Me.TextR = New System.Windows.Forms.TextBox()
        Me.ButtonSpeed = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckAxis1
        '
        Me.CheckAxis1.Checked = True
        Me.CheckAxis1.Location = New System.Drawing.Point(20, 20)
        Me.CheckAxis1.Name = "CheckAxis1"
        Me.CheckAxis1.Size = New System.Drawing.Size(80, 22)
        Me.CheckAxis1.TabIndex = 0
        Me.CheckAxis1.Text = "Axis 1"
        Me.CheckAxis1.UseVisualStyleBackColor = True
        '
        'LabelPos1
        '
        Me.LabelPos1.Location = New System.Drawing.Point(105, 23)
        Me.LabelPos1.Name = "LabelPos1"
        Me.LabelPos1.Size = New System.Drawing.Size(100, 20)
        Me.LabelPos1.TabIndex = 1
        '
        'LabelLimit1
        '
        Me.LabelLimit1.Location = New System.Drawing.Point(210, 23)
        Me.LabelLimit1.Name = "LabelLimit1"
        Me.LabelLimit1.Size = New System.Drawing.Size(130, 20)
        Me.LabelLimit1.TabIndex = 2
        '
        'LabelSpeed1
        '
        Me.LabelSpeed1.Location = New System.Drawing.Point(345, 23)
        Me.LabelSpeed1.Name = "LabelSpeed1"
        Me.LabelSpeed1.Size = New System.Drawing.Size(130, 20)
        Me.LabelSpeed1.TabIndex = 3
        '
        'LabelHold1
        '
        Me.LabelHold1.Location = New System.Drawing.Point(480, 23)
        Me.LabelHold1.Name = "LabelHold1"
        Me.LabelHold1.Size = New System.Drawing.Size(50, 20)
        Me.LabelHold1.TabIndex = 4
        '
        'CheckAxis2
        '
        Me.CheckAxis2.Checked = True
        Me.CheckAxis2.Location = New System.Drawing.Point(20, 50)
        Me.CheckAxis2.Name = "CheckAxis2"
        Me.CheckAxis2.Size = New System.Drawing.Size(80, 22)
        Me.CheckAxis2.TabIndex = 5
        Me.CheckAxis2.Text = "Axis 2"
        Me.CheckAxis2.UseVisualStyleBackColor = True
        '
        'LabelPos2
        '
        Me.LabelPos2.Location = New System.Drawing.Point(105, 53)
        Me.LabelPos2.Name = "LabelPos2"
        Me.LabelPos2.Size = New System.Drawing.Size(100, 20)
        Me.LabelPos2.TabIndex = 6
        '
        'LabelLimit2
        '
        Me.LabelLimit2.Location = New System.Drawing.Point(210, 53)
        Me.LabelLimit2.Name = "LabelLimit2"
        Me.LabelLimit2.Size = New System.Drawing.Size(130, 20)
        Me.LabelLimit2.TabIndex = 7
        '
        'LabelSpeed2
        '
        Me.LabelSpeed2.Location = New System.Drawing.Point(345, 53)
        Me.LabelSpeed2.Name = "LabelSpeed2"
        Me.LabelSpeed2.Size = New System.Drawing.Size(130, 20)
        Me.LabelSpeed2.TabIndex = 8
        '
        'LabelHold2
        '
        Me.LabelHold2.Location = New System.Drawing.Point(480, 53)
        Me.LabelHold2.Name = "LabelHold2"
        Me.LabelHold2.Size = New System.Drawing.Size(50, 20)
        Me.LabelHold2.TabIndex = 9
        '
        'CheckAxis3
        '
        Me.CheckAxis3.Checked = True
        Me.CheckAxis3.Location = New System.Drawing.Point(20, 80)
        Me.CheckAxis3.Name = "CheckAxis3"
        Me.CheckAxis3.Size = New System.Drawing.Size(80, 22)
        Me.CheckAxis3.TabIndex = 10
        Me.CheckAxis3.Text = "Axis 3"
        Me.CheckAxis3.UseVisualStyleBackColor = True
        '
        'LabelPos3
        '
        Me.LabelPos3.Location = New System.Drawing.Point(105, 83)
        Me.LabelPos3.Name = "LabelPos3"
        Me.LabelPos3.Size = New System.Drawing.Size(100, 20)
        Me.LabelPos3.TabIndex = 11
        '
        'LabelLimit3
        '
        Me.LabelLimit3.Location = New System.Drawing.Point(210, 83)
        Me.LabelLimit3.Name = "LabelLimit3"
        Me.LabelLimit3.Size = New System.Drawing.Size(130, 20)
        Me.LabelLimit3.TabIndex = 12
        '
        'LabelSpeed3
        '
        Me.LabelSpeed3.Location = New System.Drawing.Point(345, 83)
        Me.LabelSpeed3.Name = "LabelSpeed3"
        Me.LabelSpeed3.Size = New System.Drawing.Size(130, 20)
        Me.LabelSpeed3.TabIndex = 13
        '
        'LabelHold3
        '
        Me.LabelHold3.Location = New System.Drawing.Point(480, 83)
        Me.LabelHold3.Name = "LabelHold3"
        Me.LabelHold3.Size = New System.Drawing.Size(50, 20)
        Me.LabelHold3.TabIndex = 14
        '
        'TextDist
        '
        Me.TextDist.Location = New System.Drawing.Point(20, 120)
        Me.TextDist.Name = "TextDist"
        Me.TextDist.Size = New System.Drawing.Size(100, 22)
        Me.TextDist.TabIndex = 15
        Me.TextDist.Text = "100"
        '
        'RadioRel
        '
        Me.RadioRel.Checked = True
        Me.RadioRel.Location = New System.Drawing.Point(130, 120)
        Me.RadioRel.Name = "RadioRel"
        Me.RadioRel.Size = New System.Drawing.Size(80, 22)
        Me.RadioRel.TabIndex = 16
        Me.RadioRel.Text = "Relative"
        Me.RadioRel.UseVisualStyleBackColor = True
        '
        'RadioAbs
        '
        Me.RadioAbs.Location = New System.Drawing.Point(215, 120)
        Me.RadioAbs.Name = "RadioAbs"
        Me.RadioAbs.Size = New System.Drawing.Size(80, 22)
        Me.RadioAbs.TabIndex = 17
        Me.RadioAbs.Text = "Absolute"
        Me.RadioAbs.UseVisualStyleBackColor = True
        '
        'CheckHold
        '
        Me.CheckHold.Checked = True
        Me.CheckHold.Location = New System.Drawing.Point(300, 120)
        Me.CheckHold.Name = "CheckHold"
        Me.CheckHold.Size = New System.Drawing.Size(70, 22)
        Me.CheckHold.TabIndex = 18
        Me.CheckHold.Text = "Hold"
        Me.CheckHold.UseVisualStyleBackColor = True
        '
        'ButtonMinus
        '
        Me.ButtonMinus.Location = New System.Drawing.Point(20, 155)
        Me.ButtonMinus.Name = "ButtonMinus"
        Me.ButtonMinus.Size = New System.Drawing.Size(80, 28)
        Me.ButtonMinus.TabIndex = 19
        Me.ButtonMinus.Text = "-"
        Me.ButtonMinus.UseVisualStyleBackColor = True
        '
        'ButtonPlus
        '
        Me.ButtonPlus.Location = New System.Drawing.Point(110, 155)
        Me.ButtonPlus.Name = "ButtonPlus"
        Me.ButtonPlus.Size = New System.Drawing.Size(80, 28)
        Me.ButtonPlus.TabIndex = 20
        Me.ButtonPlus.Text = "+"
        Me.ButtonPlus.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.Location = New System.Drawing.Point(200, 155)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(80, 28)
        Me.ButtonStop.TabIndex = 21
        Me.ButtonStop.Text = "Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonOrigin
        '
        Me.ButtonOrigin.Location = New System.Drawing.Point(20, 190)
        Me.ButtonOrigin.Name = "ButtonOrigin"
        Me.ButtonOrigin.Size = New System.Drawing.Size(80, 28)
        Me.ButtonOrigin.TabIndex = 22
        Me.ButtonOrigin.Text = "Origin"
        Me.ButtonOrigin.UseVisualStyleBackColor = True
        '
        'ButtonReturn0
        '
        Me.ButtonReturn0.Location = New System.Drawing.Point(110, 190)
        Me.ButtonReturn0.Name = "ButtonReturn0"
        Me.ButtonReturn0.Size = New System.Drawing.Size(80, 28)
        Me.ButtonReturn0.TabIndex = 23
        Me.ButtonReturn0.Text = "Return 0"
        Me.ButtonReturn0.UseVisualStyleBackColor = True
        '
        'ButtonSet0
        '
        Me.ButtonSet0.Location = New System.Drawing.Point(200, 190)
        Me.ButtonSet0.Name = "ButtonSet0"
        Me.ButtonSet0.Size = New System.Drawing.Size(80, 28)
        Me.ButtonSet0.TabIndex = 24
        Me.ButtonSet0.Text = "Set 0"
        Me.ButtonSet0.UseVisualStyleBackColor = True
        '
        'TextS
        '
        Me.TextS.Location = New System.Drawing.Point(20, 230)
        Me.TextS.Name = "TextS"
        Me.TextS.Size = New System.Drawing.Size(60, 22)
        Me.TextS.TabIndex = 25
        Me.TextS.Text = "500"
        '
        'TextF
        '
        Me.TextF.Location = New System.Drawing.Point(85, 230)
        Me.TextF.Name = "TextF"
        Me.TextF.Size = New System.Drawing.Size(60, 22)
        Me.TextF.TabIndex = 26
        Me.TextF.Text = "5000"
        '
        'TextR
        '
        Me.TextR.Location = New System.Drawing.Point(150, 230)
        Me.TextR.Name = "TextR"
        Me.TextR.Size = New System.Drawing.Size(50, 22)
        Me.TextR.TabIndex = 27
        Me.TextR.Text = "200"
        '
        'ButtonSpeed
        '
        Me.ButtonSpeed.Location = New System.Drawing.Point(210, 228)
        Me.ButtonSpeed.Name = "ButtonSpeed"
        Me.ButtonSpeed.Size = New System.Drawing.Size(80, 28)
        Me.ButtonSpeed.TabIndex = 28
        Me.ButtonSpeed.Text = "Speed set"
        Me.ButtonSpeed.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(450, 265)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(80, 28)
        Me.ButtonClose.TabIndex = 29
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FrmStage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 305)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSpeed)
        Me.Controls.Add(Me.TextR)
        Me.Controls.Add(Me.TextF)
        Me.Controls.Add(Me.TextS)
        Me.Controls.Add(Me.ButtonSet0)
        Me.Controls.Add(Me.ButtonReturn0)
        Me.Controls.Add(Me.ButtonOrigin)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.ButtonPlus)
        Me.Controls.Add(Me.ButtonMinus)
        Me.Controls.Add(Me.CheckHold)
        Me.Controls.Add(Me.RadioAbs)
        Me.Controls.Add(Me.RadioRel)
        Me.Controls.Add(Me.TextDist)
        Me.Controls.Add(Me.LabelHold3)
        Me.Controls.Add(Me.LabelSpeed3)
        Me.Controls.Add(Me.LabelLimit3)
        Me.Controls.Add(Me.LabelPos3)
        Me.Controls.Add(Me.CheckAxis3)
        Me.Controls.Add(Me.LabelHold2)
        Me.Controls.Add(Me.LabelSpeed2)
        Me.Controls.Add(Me.LabelLimit2)
        Me.Controls.Add(Me.LabelPos2)
        Me.Controls.Add(Me.CheckAxis2)
        Me.Controls.Add(Me.LabelHold1)
        Me.Controls.Add(Me.LabelSpeed1)
        Me.Controls.Add(Me.LabelLimit1)
        Me.Controls.Add(Me.LabelPos1)
        Me.Controls.Add(Me.CheckAxis1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmStage"
        Me.Text = "Stage control"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckAxis1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPos1 As System.Windows.Forms.Label
    Friend WithEvents LabelLimit1 As System.Windows.Forms.Label
    Friend WithEvents LabelSpeed1 As System.Windows.Forms.Label
    Friend WithEvents LabelHold1 As System.Windows.Forms.Label
    Friend WithEvents CheckAxis2 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPos2 As System.Windows.Forms.Label
    Friend WithEvents LabelLimit2 As System.Windows.Forms.Label
    Friend WithEvents LabelSpeed2 As System.Windows.Forms.Label
    Friend WithEvents LabelHold2 As System.Windows.Forms.Label
    Friend WithEvents CheckAxis3 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPos3 As System.Windows.Forms.Label
    Friend WithEvents LabelLimit3 As System.Windows.Forms.Label
    Friend WithEvents LabelSpeed3 As System.Windows.Forms.Label
    Friend WithEvents LabelHold3 As System.Windows.Forms.Label
    Friend WithEvents TextDist As System.Windows.Forms.TextBox
    Friend WithEvents RadioRel As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAbs As System.Windows.Forms.RadioButton
    Friend WithEvents CheckHold As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents ButtonOrigin As System.Windows.Forms.Button
    Friend WithEvents ButtonReturn0 As System.Windows.Forms.Button
    Friend WithEvents ButtonSet0 As System.Windows.Forms.Button
    Friend WithEvents TextS As System.Windows.Forms.TextBox
    Friend WithEvents TextF As System.Windows.Forms.TextBox
    Friend WithEvents TextR As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSpeed As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
