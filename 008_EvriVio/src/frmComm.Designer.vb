<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComm))
        Me.GroupBoxIF = New System.Windows.Forms.GroupBox
        Me.RadioButtonIF_1 = New System.Windows.Forms.RadioButton
        Me.RadioButtonIF_0 = New System.Windows.Forms.RadioButton
        Me.ButtonSet = New System.Windows.Forms.Button
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxIF.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxIF
        '
        Me.GroupBoxIF.Controls.Add(Me.RadioButtonIF_1)
        Me.GroupBoxIF.Controls.Add(Me.RadioButtonIF_0)
        Me.GroupBoxIF.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxIF.Name = "GroupBoxIF"
        Me.GroupBoxIF.Size = New System.Drawing.Size(227, 67)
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
        Me.RadioButtonIF_1.TabStop = True
        Me.RadioButtonIF_1.Text = "LAN"
        Me.RadioButtonIF_1.UseVisualStyleBackColor = True
        Me.RadioButtonIF_1.Visible = False
        '
        'RadioButtonIF_0
        '
        Me.RadioButtonIF_0.AutoSize = True
        Me.RadioButtonIF_0.Location = New System.Drawing.Point(66, 28)
        Me.RadioButtonIF_0.Name = "RadioButtonIF_0"
        Me.RadioButtonIF_0.Size = New System.Drawing.Size(95, 16)
        Me.RadioButtonIF_0.TabIndex = 0
        Me.RadioButtonIF_0.TabStop = True
        Me.RadioButtonIF_0.Text = "USB(RS232C)"
        Me.RadioButtonIF_0.UseVisualStyleBackColor = True
        '
        'ButtonSet
        '
        Me.ButtonSet.Location = New System.Drawing.Point(12, 95)
        Me.ButtonSet.Name = "ButtonSet"
        Me.ButtonSet.Size = New System.Drawing.Size(69, 36)
        Me.ButtonSet.TabIndex = 1
        Me.ButtonSet.Text = "Settings"
        Me.ButtonSet.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(170, 95)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(69, 36)
        Me.ButtonExit.TabIndex = 2
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'frmComm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 145)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonSet)
        Me.Controls.Add(Me.GroupBoxIF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmComm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Communication "
        Me.GroupBoxIF.ResumeLayout(False)
        Me.GroupBoxIF.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxIF As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonIF_0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonIF_1 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonSet As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
