<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMemory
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
        Me.GridMemory = New System.Windows.Forms.DataGridView()
        Me.ColumnNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmdUpload = New System.Windows.Forms.Button()
        Me.CmdDownload = New System.Windows.Forms.Button()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.StsLabel = New System.Windows.Forms.Label()
        CType(Me.GridMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridMemory
        '
        Me.GridMemory.AllowUserToAddRows = False
        Me.GridMemory.AllowUserToDeleteRows = False
        Me.GridMemory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnNo, Me.ColumnValue})
        Me.GridMemory.RowHeadersVisible = False
        Me.GridMemory.Location = New System.Drawing.Point(20, 15)
        Me.GridMemory.Name = "GridMemory"
        Me.GridMemory.Size = New System.Drawing.Size(330, 330)
        Me.GridMemory.TabIndex = 0
        '
        'ColumnNo
        '
        Me.ColumnNo.HeaderText = "No."
        Me.ColumnNo.Name = "ColumnNo"
        Me.ColumnNo.ReadOnly = True
        '
        'ColumnValue
        '
        Me.ColumnValue.HeaderText = "Value"
        Me.ColumnValue.Name = "ColumnValue"
        '
        'CmdUpload
        '
        Me.CmdUpload.Location = New System.Drawing.Point(365, 15)
        Me.CmdUpload.Name = "CmdUpload"
        Me.CmdUpload.Size = New System.Drawing.Size(100, 30)
        Me.CmdUpload.TabIndex = 1
        Me.CmdUpload.Text = "Upload"
        Me.CmdUpload.UseVisualStyleBackColor = True
        '
        'CmdDownload
        '
        Me.CmdDownload.Location = New System.Drawing.Point(365, 50)
        Me.CmdDownload.Name = "CmdDownload"
        Me.CmdDownload.Size = New System.Drawing.Size(100, 30)
        Me.CmdDownload.TabIndex = 2
        Me.CmdDownload.Text = "Download"
        Me.CmdDownload.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.Location = New System.Drawing.Point(365, 315)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(100, 30)
        Me.CmdClose.TabIndex = 3
        Me.CmdClose.Text = "Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'StsLabel
        '
        Me.StsLabel.Location = New System.Drawing.Point(20, 352)
        Me.StsLabel.Name = "StsLabel"
        Me.StsLabel.Size = New System.Drawing.Size(450, 20)
        Me.StsLabel.TabIndex = 4
        '
        'FrmMemory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 380)
        Me.Controls.Add(Me.StsLabel)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.CmdDownload)
        Me.Controls.Add(Me.CmdUpload)
        Me.Controls.Add(Me.GridMemory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmMemory"
        Me.Text = "Memory switches"
        CType(Me.GridMemory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridMemory As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdUpload As System.Windows.Forms.Button
    Friend WithEvents CmdDownload As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents StsLabel As System.Windows.Forms.Label
End Class
