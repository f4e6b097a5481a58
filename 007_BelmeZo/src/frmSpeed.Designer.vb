<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpeed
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpeed))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelStr2 = New System.Windows.Forms.Label
        Me.LabelStr1 = New System.Windows.Forms.Label
        Me.TrackBarSpeed = New System.Windows.Forms.TrackBar
        Me.ButtonDetail = New System.Windows.Forms.Button
        Me.LabelUnit = New System.Windows.Forms.Label
        Me.TextSpeed = New System.Windows.Forms.TextBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBarSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelStr2)
        Me.GroupBox1.Controls.Add(Me.LabelStr1)
        Me.GroupBox1.Controls.Add(Me.TrackBarSpeed)
        Me.GroupBox1.Controls.Add(Me.ButtonDetail)
        Me.GroupBox1.Controls.Add(Me.LabelUnit)
        Me.GroupBox1.Controls.Add(Me.TextSpeed)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 177)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "速度設定　1軸"
        '
        'LabelStr2
        '
        Me.LabelStr2.AutoSize = True
        Me.LabelStr2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelStr2.Location = New System.Drawing.Point(36, 130)
        Me.LabelStr2.Name = "LabelStr2"
        Me.LabelStr2.Size = New System.Drawing.Size(59, 12)
        Me.LabelStr2.TabIndex = 5
        Me.LabelStr2.Text = "LabelStr2"
        '
        'LabelStr1
        '
        Me.LabelStr1.AutoSize = True
        Me.LabelStr1.Location = New System.Drawing.Point(2, 115)
        Me.LabelStr1.Name = "LabelStr1"
        Me.LabelStr1.Size = New System.Drawing.Size(132, 12)
        Me.LabelStr1.TabIndex = 4
        Me.LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度 "
        '
        'TrackBarSpeed
        '
        Me.TrackBarSpeed.Location = New System.Drawing.Point(6, 63)
        Me.TrackBarSpeed.Minimum = 1
        Me.TrackBarSpeed.Name = "TrackBarSpeed"
        Me.TrackBarSpeed.Size = New System.Drawing.Size(294, 45)
        Me.TrackBarSpeed.TabIndex = 3
        Me.TrackBarSpeed.Value = 5
        '
        'ButtonDetail
        '
        Me.ButtonDetail.Location = New System.Drawing.Point(213, 19)
        Me.ButtonDetail.Name = "ButtonDetail"
        Me.ButtonDetail.Size = New System.Drawing.Size(81, 27)
        Me.ButtonDetail.TabIndex = 2
        Me.ButtonDetail.Text = "詳細"
        Me.ButtonDetail.UseVisualStyleBackColor = True
        '
        'LabelUnit
        '
        Me.LabelUnit.AutoSize = True
        Me.LabelUnit.Location = New System.Drawing.Point(106, 30)
        Me.LabelUnit.Name = "LabelUnit"
        Me.LabelUnit.Size = New System.Drawing.Size(47, 12)
        Me.LabelUnit.TabIndex = 1
        Me.LabelUnit.Text = "mm/sec"
        '
        'TextSpeed
        '
        Me.TextSpeed.Location = New System.Drawing.Point(17, 27)
        Me.TextSpeed.Name = "TextSpeed"
        Me.TextSpeed.Size = New System.Drawing.Size(83, 19)
        Me.TextSpeed.TabIndex = 0
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(242, 195)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(81, 27)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "設定"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(155, 194)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(81, 27)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'frmSpeed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 228)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSpeed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AxisSpeed"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBarSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextSpeed As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents ButtonDetail As System.Windows.Forms.Button
    Friend WithEvents LabelUnit As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelStr1 As System.Windows.Forms.Label
    Friend WithEvents LabelStr2 As System.Windows.Forms.Label
End Class
