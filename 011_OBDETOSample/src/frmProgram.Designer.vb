<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgram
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
        Me.ComboPrgNo = New System.Windows.Forms.ComboBox()
        Me.TextPrg = New System.Windows.Forms.TextBox()
        Me.CmdLoadPrg = New System.Windows.Forms.Button()
        Me.CmdSavePrg = New System.Windows.Forms.Button()
        Me.CmdRunPrg = New System.Windows.Forms.Button()
        Me.CmdStopPrg = New System.Windows.Forms.Button()
        Me.LblPrgNo = New System.Windows.Forms.Label()
        Me.LblPrgLine = New System.Windows.Forms.Label()
        Me.StsLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ComboPrgNo
        '
        Me.ComboPrgNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrgNo.FormattingEnabled = True
        Me.ComboPrgNo.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.ComboPrgNo.Location = New System.Drawing.Point(20, 15)
        Me.ComboPrgNo.Name = "ComboPrgNo"
        Me.ComboPrgNo.Size = New System.Drawing.Size(60, 20)
        Me.ComboPrgNo.TabIndex = 0
        '
        'TextPrg
        '
        Me.TextPrg.Multiline = True
        Me.TextPrg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextPrg.Location = New System.Drawing.Point(20, 45)
        Me.TextPrg.Name = "TextPrg"
        Me.TextPrg.Size = New System.Drawing.Size(300, 220)
        Me.TextPrg.TabIndex = 1
        '
        'CmdLoadPrg
        '
        Me.CmdLoadPrg.Location = New System.Drawing.Point(335, 45)
        Me.CmdLoadPrg.Name = "CmdLoadPrg"
        Me.CmdLoadPrg.Size = New System.Drawing.Size(130, 30)
        Me.CmdLoadPrg.TabIndex = 2
        Me.CmdLoadPrg.Text = "Upload program"
        Me.CmdLoadPrg.UseVisualStyleBackColor = True
        '
        'CmdSavePrg
        '
        Me.CmdSavePrg.Location = New System.Drawing.Point(335, 80)
        Me.CmdSavePrg.Name = "CmdSavePrg"
        Me.CmdSavePrg.Size = New System.Drawing.Size(130, 30)
        Me.CmdSavePrg.TabIndex = 3
        Me.CmdSavePrg.Text = "Download program"
        Me.CmdSavePrg.UseVisualStyleBackColor = True
        '
        'CmdRunPrg
        '
        Me.CmdRunPrg.Location = New System.Drawing.Point(335, 125)
        Me.CmdRunPrg.Name = "CmdRunPrg"
        Me.CmdRunPrg.Size = New System.Drawing.Size(130, 30)
        Me.CmdRunPrg.TabIndex = 4
        Me.CmdRunPrg.Text = "Start program"
        Me.CmdRunPrg.UseVisualStyleBackColor = True
        '
        'CmdStopPrg
        '
        Me.CmdStopPrg.Location = New System.Drawing.Point(335, 160)
        Me.CmdStopPrg.Name = "CmdStopPrg"
        Me.CmdStopPrg.Size = New System.Drawing.Size(130, 30)
        Me.CmdStopPrg.TabIndex = 5
        Me.CmdStopPrg.Text = "Stop program"
        Me.CmdStopPrg.UseVisualStyleBackColor = True
        '
        'LblPrgNo
        '
        Me.LblPrgNo.Location = New System.Drawing.Point(335, 200)
        Me.LblPrgNo.Name = "LblPrgNo"
        Me.LblPrgNo.Size = New System.Drawing.Size(140, 20)
        Me.LblPrgNo.TabIndex = 6
        '
        'LblPrgLine
        '
        Me.LblPrgLine.Location = New System.Drawing.Point(335, 222)
        Me.LblPrgLine.Name = "LblPrgLine"
        Me.LblPrgLine.Size = New System.Drawing.Size(160, 40)
        Me.LblPrgLine.TabIndex = 7
        '
        'StsLabel
        '
        Me.StsLabel.Location = New System.Drawing.Point(20, 275)
        Me.StsLabel.Name = "StsLabel"
        Me.StsLabel.Size = New System.Drawing.Size(450, 20)
        Me.StsLabel.TabIndex = 8
        '
        'frmProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 305)
        Me.Controls.Add(Me.StsLabel)
        Me.Controls.Add(Me.LblPrgLine)
        Me.Controls.Add(Me.LblPrgNo)
        Me.Controls.Add(Me.CmdStopPrg)
        Me.Controls.Add(Me.CmdRunPrg)
        Me.Controls.Add(Me.CmdSavePrg)
        Me.Controls.Add(Me.CmdLoadPrg)
        Me.Controls.Add(Me.TextPrg)
        Me.Controls.Add(Me.ComboPrgNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmProgram"
        Me.Text = "Programs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboPrgNo As System.Windows.Forms.ComboBox
    Friend WithEvents TextPrg As System.Windows.Forms.TextBox
    Friend WithEvents CmdLoadPrg As System.Windows.Forms.Button
    Friend WithEvents CmdSavePrg As System.Windows.Forms.Button
    Friend WithEvents CmdRunPrg As System.Windows.Forms.Button
    Friend WithEvents CmdStopPrg As System.Windows.Forms.Button
    Friend WithEvents LblPrgNo As System.Windows.Forms.Label
    Friend WithEvents LblPrgLine As System.Windows.Forms.Label
    Friend WithEvents StsLabel As System.Windows.Forms.Label
End Class
