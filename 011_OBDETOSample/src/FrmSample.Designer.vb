<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSample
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
        Me.ButtonComm = New System.Windows.Forms.Button()
        Me.ButtonUnit = New System.Windows.Forms.Button()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.ButtonStage = New System.Windows.Forms.Button()
        Me.ButtonProgram = New System.Windows.Forms.Button()
        Me.ButtonMemory = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.LabelState = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonComm
        '
        Me.ButtonComm.Location = New System.Drawing.Point(20, 20)
        Me.ButtonComm.Name = "ButtonComm"
        Me.ButtonComm.Size = New System.Drawing.Size(140, 40)
        Me.ButtonComm.TabIndex = 0
        Me.ButtonComm.Text = "Communication"
        Me.ButtonComm.UseVisualStyleBackColor = True
        '
        'ButtonUnit
        '
        Me.ButtonUnit.Location = New System.Drawing.Point(170, 20)
        Me.ButtonUnit.Name = "ButtonUnit"
        Me.ButtonUnit.Size = New System.Drawing.Size(140, 40)
        Me.ButtonUnit.TabIndex = 1
        Me.ButtonUnit.Text = "Unit"
        Me.ButtonUnit.UseVisualStyleBackColor = True
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(320, 20)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(140, 40)
        Me.ButtonTest.TabIndex = 2
        Me.ButtonTest.Text = "Connection test"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'ButtonStage
        '
        Me.ButtonStage.Location = New System.Drawing.Point(20, 70)
        Me.ButtonStage.Name = "ButtonStage"
        Me.ButtonStage.Size = New System.Drawing.Size(140, 40)
        Me.ButtonStage.TabIndex = 3
        Me.ButtonStage.Text = "Stage control"
        Me.ButtonStage.UseVisualStyleBackColor = True
        '
        'ButtonProgram
        '
        Me.ButtonProgram.Location = New System.Drawing.Point(170, 70)
        Me.ButtonProgram.Name = "ButtonProgram"
        Me.ButtonProgram.Size = New System.Drawing.Size(140, 40)
        Me.ButtonProgram.TabIndex = 4
        Me.ButtonProgram.Text = "Programs"
        Me.ButtonProgram.UseVisualStyleBackColor = True
        '
        'ButtonMemory
        '
        Me.ButtonMemory.Location = New System.Drawing.Point(320, 70)
        Me.ButtonMemory.Name = "ButtonMemory"
        Me.ButtonMemory.Size = New System.Drawing.Size(140, 40)
        Me.ButtonMemory.TabIndex = 5
        Me.ButtonMemory.Text = "Memory switches"
        Me.ButtonMemory.UseVisualStyleBackColor = True
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Location = New System.Drawing.Point(20, 120)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(140, 40)
        Me.ButtonEnd.TabIndex = 6
        Me.ButtonEnd.Text = "End"
        Me.ButtonEnd.UseVisualStyleBackColor = True
        '
        'LabelState
        '
        Me.LabelState.Location = New System.Drawing.Point(20, 175)
        Me.LabelState.Name = "LabelState"
        Me.LabelState.Size = New System.Drawing.Size(440, 20)
        Me.LabelState.TabIndex = 7
        '
        'FrmSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 205)
        Me.Controls.Add(Me.LabelState)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.ButtonMemory)
        Me.Controls.Add(Me.ButtonProgram)
        Me.Controls.Add(Me.ButtonStage)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.ButtonUnit)
        Me.Controls.Add(Me.ButtonComm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmSample"
        Me.Text = "OBDETO_Sample"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonComm As System.Windows.Forms.Button
    Friend WithEvents ButtonUnit As System.Windows.Forms.Button
    Friend WithEvents ButtonTest As System.Windows.Forms.Button
    Friend WithEvents ButtonStage As System.Windows.Forms.Button
    Friend WithEvents ButtonProgram As System.Windows.Forms.Button
    Friend WithEvents ButtonMemory As System.Windows.Forms.Button
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
    Friend WithEvents LabelState As System.Windows.Forms.Label
End Class
