<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpeedDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpeedDetail))
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelStr2 = New System.Windows.Forms.Label
        Me.LabelStr1 = New System.Windows.Forms.Label
        Me.LabelR = New System.Windows.Forms.Label
        Me.LabelUnitR = New System.Windows.Forms.Label
        Me.TextR = New System.Windows.Forms.TextBox
        Me.LabelF = New System.Windows.Forms.Label
        Me.LabelUnitF = New System.Windows.Forms.Label
        Me.TextF = New System.Windows.Forms.TextBox
        Me.LabelS = New System.Windows.Forms.Label
        Me.LabelUnitS = New System.Windows.Forms.Label
        Me.TextS = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(287, 162)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(81, 27)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(374, 162)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(81, 27)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "設定"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelStr2)
        Me.GroupBox1.Controls.Add(Me.LabelStr1)
        Me.GroupBox1.Controls.Add(Me.LabelR)
        Me.GroupBox1.Controls.Add(Me.LabelUnitR)
        Me.GroupBox1.Controls.Add(Me.TextR)
        Me.GroupBox1.Controls.Add(Me.LabelF)
        Me.GroupBox1.Controls.Add(Me.LabelUnitF)
        Me.GroupBox1.Controls.Add(Me.TextF)
        Me.GroupBox1.Controls.Add(Me.LabelS)
        Me.GroupBox1.Controls.Add(Me.LabelUnitS)
        Me.GroupBox1.Controls.Add(Me.TextS)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(443, 144)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "速度設定　1軸"
        '
        'LabelStr2
        '
        Me.LabelStr2.AutoSize = True
        Me.LabelStr2.Location = New System.Drawing.Point(50, 97)
        Me.LabelStr2.Name = "LabelStr2"
        Me.LabelStr2.Size = New System.Drawing.Size(53, 12)
        Me.LabelStr2.TabIndex = 10
        Me.LabelStr2.Text = "LabelStr2"
        '
        'LabelStr1
        '
        Me.LabelStr1.AutoSize = True
        Me.LabelStr1.Location = New System.Drawing.Point(16, 82)
        Me.LabelStr1.Name = "LabelStr1"
        Me.LabelStr1.Size = New System.Drawing.Size(132, 12)
        Me.LabelStr1.TabIndex = 9
        Me.LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度 "
        '
        'LabelR
        '
        Me.LabelR.AutoSize = True
        Me.LabelR.Location = New System.Drawing.Point(310, 38)
        Me.LabelR.Name = "LabelR"
        Me.LabelR.Size = New System.Drawing.Size(29, 12)
        Me.LabelR.TabIndex = 8
        Me.LabelR.Text = "Rate"
        '
        'LabelUnitR
        '
        Me.LabelUnitR.AutoSize = True
        Me.LabelUnitR.Location = New System.Drawing.Point(408, 57)
        Me.LabelUnitR.Name = "LabelUnitR"
        Me.LabelUnitR.Size = New System.Drawing.Size(20, 12)
        Me.LabelUnitR.TabIndex = 7
        Me.LabelUnitR.Text = "ms"
        '
        'TextR
        '
        Me.TextR.Location = New System.Drawing.Point(345, 35)
        Me.TextR.Name = "TextR"
        Me.TextR.Size = New System.Drawing.Size(83, 19)
        Me.TextR.TabIndex = 6
        Me.TextR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelF
        '
        Me.LabelF.AutoSize = True
        Me.LabelF.Location = New System.Drawing.Point(161, 38)
        Me.LabelF.Name = "LabelF"
        Me.LabelF.Size = New System.Drawing.Size(28, 12)
        Me.LabelF.TabIndex = 5
        Me.LabelF.Text = "Fast"
        '
        'LabelUnitF
        '
        Me.LabelUnitF.AutoSize = True
        Me.LabelUnitF.Location = New System.Drawing.Point(222, 57)
        Me.LabelUnitF.Name = "LabelUnitF"
        Me.LabelUnitF.Size = New System.Drawing.Size(47, 12)
        Me.LabelUnitF.TabIndex = 4
        Me.LabelUnitF.Text = "mm/sec"
        '
        'TextF
        '
        Me.TextF.Location = New System.Drawing.Point(196, 35)
        Me.TextF.Name = "TextF"
        Me.TextF.Size = New System.Drawing.Size(83, 19)
        Me.TextF.TabIndex = 3
        Me.TextF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelS
        '
        Me.LabelS.AutoSize = True
        Me.LabelS.Location = New System.Drawing.Point(18, 38)
        Me.LabelS.Name = "LabelS"
        Me.LabelS.Size = New System.Drawing.Size(29, 12)
        Me.LabelS.TabIndex = 2
        Me.LabelS.Text = "Slow"
        '
        'LabelUnitS
        '
        Me.LabelUnitS.AutoSize = True
        Me.LabelUnitS.Location = New System.Drawing.Point(79, 57)
        Me.LabelUnitS.Name = "LabelUnitS"
        Me.LabelUnitS.Size = New System.Drawing.Size(47, 12)
        Me.LabelUnitS.TabIndex = 1
        Me.LabelUnitS.Text = "mm/sec"
        '
        'TextS
        '
        Me.TextS.Location = New System.Drawing.Point(53, 35)
        Me.TextS.Name = "TextS"
        Me.TextS.Size = New System.Drawing.Size(83, 19)
        Me.TextS.TabIndex = 0
        Me.TextS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmSpeedDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 195)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSpeedDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AxisSpeedDetail"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelR As System.Windows.Forms.Label
    Friend WithEvents LabelUnitR As System.Windows.Forms.Label
    Friend WithEvents TextR As System.Windows.Forms.TextBox
    Friend WithEvents LabelF As System.Windows.Forms.Label
    Friend WithEvents LabelUnitF As System.Windows.Forms.Label
    Friend WithEvents TextF As System.Windows.Forms.TextBox
    Friend WithEvents LabelS As System.Windows.Forms.Label
    Friend WithEvents LabelUnitS As System.Windows.Forms.Label
    Friend WithEvents TextS As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelStr2 As System.Windows.Forms.Label
    Friend WithEvents LabelStr1 As System.Windows.Forms.Label
End Class
