<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProgram
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ComboPrgNo = New ComboBox With {.Name = "ComboPrgNo", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(20, 15), .Size = New Size(60, 22)}
        Me.ComboPrgNo.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.TextPrg = New TextBox With {.Name = "TextPrg", .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(20, 45), .Size = New Size(300, 220)}
        Me.CmdLoadPrg = New Button With {.Name = "CmdLoadPrg", .Text = "Upload program", .Location = New Point(335, 45), .Size = New Size(130, 30)}
        Me.CmdSavePrg = New Button With {.Name = "CmdSavePrg", .Text = "Download program", .Location = New Point(335, 80), .Size = New Size(130, 30)}
        Me.CmdRunPrg = New Button With {.Name = "CmdRunPrg", .Text = "Start program", .Location = New Point(335, 125), .Size = New Size(130, 30)}
        Me.CmdStopPrg = New Button With {.Name = "CmdStopPrg", .Text = "Stop program", .Location = New Point(335, 160), .Size = New Size(130, 30)}
        Me.LblPrgNo = New Label With {.Name = "LblPrgNo", .Location = New Point(335, 200), .Size = New Size(140, 20)}
        Me.LblPrgLine = New Label With {.Name = "LblPrgLine", .Location = New Point(335, 222), .Size = New Size(160, 40)}
        Me.StsLabel = New Label With {.Name = "StsLabel", .Location = New Point(20, 275), .Size = New Size(450, 20)}
        Me.Controls.AddRange(New Control() {ComboPrgNo, TextPrg, CmdLoadPrg, CmdSavePrg, CmdRunPrg, CmdStopPrg, LblPrgNo, LblPrgLine, StsLabel})
        Me.ClientSize = New Size(500, 305)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Name = "frmProgram"
        Me.Text = "Programs"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ComboPrgNo As ComboBox
    Friend WithEvents TextPrg As TextBox
    Friend WithEvents CmdLoadPrg, CmdSavePrg, CmdRunPrg, CmdStopPrg As Button
    Friend WithEvents LblPrgNo, LblPrgLine, StsLabel As Label
End Class
