<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemorySw
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridMS = New System.Windows.Forms.DataGridView
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonUpload = New System.Windows.Forms.Button
        Me.ButtonDownload = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        CType(Me.GridMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridMS
        '
        Me.GridMS.AllowUserToAddRows = False
        Me.GridMS.AllowUserToDeleteRows = False
        Me.GridMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNo, Me.ColValue})
        Me.GridMS.Location = New System.Drawing.Point(12, 12)
        Me.GridMS.Name = "GridMS"
        Me.GridMS.RowHeadersVisible = False
        Me.GridMS.Size = New System.Drawing.Size(230, 360)
        Me.GridMS.TabIndex = 0
        '
        'ColNo
        '
        Me.ColNo.HeaderText = "MS No."
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        Me.ColNo.Width = 80
        '
        'ColValue
        '
        Me.ColValue.HeaderText = "Value"
        Me.ColValue.Name = "ColValue"
        Me.ColValue.Width = 133
        '
        'ButtonUpload
        '
        Me.ButtonUpload.Location = New System.Drawing.Point(256, 12)
        Me.ButtonUpload.Name = "ButtonUpload"
        Me.ButtonUpload.Size = New System.Drawing.Size(96, 28)
        Me.ButtonUpload.TabIndex = 1
        Me.ButtonUpload.Text = "Upload"
        '
        'ButtonDownload
        '
        Me.ButtonDownload.Location = New System.Drawing.Point(256, 48)
        Me.ButtonDownload.Name = "ButtonDownload"
        Me.ButtonDownload.Size = New System.Drawing.Size(96, 28)
        Me.ButtonDownload.TabIndex = 2
        Me.ButtonDownload.Text = "Download"
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(256, 344)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(96, 28)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "Close"
        '
        'frmMemorySw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 386)
        Me.Controls.Add(Me.GridMS)
        Me.Controls.Add(Me.ButtonUpload)
        Me.Controls.Add(Me.ButtonDownload)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemorySw"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Memory switch"
        CType(Me.GridMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridMS As System.Windows.Forms.DataGridView
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonUpload As System.Windows.Forms.Button
    Friend WithEvents ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
