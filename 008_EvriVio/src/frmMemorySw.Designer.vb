<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemorySw
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.DGVSwitch = New System.Windows.Forms.DataGridView
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CmdUpload = New System.Windows.Forms.Button
        Me.CmdDownload = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        CType(Me.DGVSwitch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGVSwitch
        '
        Me.DGVSwitch.AllowUserToAddRows = False
        Me.DGVSwitch.AllowUserToDeleteRows = False
        Me.DGVSwitch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSwitch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColValue})
        Me.DGVSwitch.Location = New System.Drawing.Point(12, 12)
        Me.DGVSwitch.Name = "DGVSwitch"
        Me.DGVSwitch.RowHeadersVisible = False
        Me.DGVSwitch.Size = New System.Drawing.Size(260, 400)
        Me.DGVSwitch.TabIndex = 0
        '
        'ColNo
        '
        Me.ColNo.HeaderText = "No."
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 60
        '
        'ColValue
        '
        Me.ColValue.HeaderText = "Value"
        Me.ColValue.Name = "ColValue"
        Me.ColValue.Width = 170
        '
        'CmdUpload
        '
        Me.CmdUpload.Location = New System.Drawing.Point(285, 12)
        Me.CmdUpload.Name = "CmdUpload"
        Me.CmdUpload.Size = New System.Drawing.Size(100, 30)
        Me.CmdUpload.TabIndex = 1
        Me.CmdUpload.Text = "Upload"
        '
        'CmdDownload
        '
        Me.CmdDownload.Location = New System.Drawing.Point(285, 52)
        Me.CmdDownload.Name = "CmdDownload"
        Me.CmdDownload.Size = New System.Drawing.Size(100, 30)
        Me.CmdDownload.TabIndex = 2
        Me.CmdDownload.Text = "Download"
        '
        'CmdClose
        '
        Me.CmdClose.Location = New System.Drawing.Point(285, 382)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(100, 30)
        Me.CmdClose.TabIndex = 3
        Me.CmdClose.Text = "Close"
        '
        'frmMemorySw
        '
        Me.ClientSize = New System.Drawing.Size(397, 424)
        Me.Controls.Add(Me.DGVSwitch)
        Me.Controls.Add(Me.CmdUpload)
        Me.Controls.Add(Me.CmdDownload)
        Me.Controls.Add(Me.CmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemorySw"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memory switch"
        CType(Me.DGVSwitch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents DGVSwitch As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdUpload As System.Windows.Forms.Button
    Friend WithEvents CmdDownload As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
End Class
