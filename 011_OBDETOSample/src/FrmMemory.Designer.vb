<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMemory
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.GridMemory = New DataGridView With {.Name = "GridMemory", .Location = New Point(20, 15), .Size = New Size(330, 330),
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
        Me.GridMemory.Columns.Add("Table", "Table")
        Me.GridMemory.Columns.Add("No", "No.")
        Me.GridMemory.Columns.Add("Value", "Value")
        Me.GridMemory.Columns(0).ReadOnly = True
        Me.GridMemory.Columns(1).ReadOnly = True
        Me.CmdUpload = New Button With {.Name = "CmdUpload", .Text = "Upload", .Location = New Point(365, 15), .Size = New Size(100, 30)}
        Me.CmdDownload = New Button With {.Name = "CmdDownload", .Text = "Download", .Location = New Point(365, 50), .Size = New Size(100, 30)}
        Me.CmdClose = New Button With {.Name = "CmdClose", .Text = "Close", .Location = New Point(365, 315), .Size = New Size(100, 30)}
        Me.StsLabel = New Label With {.Name = "StsLabel", .Location = New Point(20, 352), .Size = New Size(450, 20)}
        Me.Controls.AddRange(New Control() {GridMemory, CmdUpload, CmdDownload, CmdClose, StsLabel})
        Me.ClientSize = New Size(480, 380)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Name = "FrmMemory"
        Me.Text = "Memory switches"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents GridMemory As DataGridView
    Friend WithEvents CmdUpload, CmdDownload, CmdClose As Button
    Friend WithEvents StsLabel As Label
End Class
