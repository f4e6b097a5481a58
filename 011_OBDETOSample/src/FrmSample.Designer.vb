<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSample
    Inherits System.Windows.Forms.Form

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
        Dim Buttons() As Button = {ButtonComm, ButtonUnit, ButtonTest, ButtonStage, ButtonProgram, ButtonMemory, ButtonEnd}
        Dim Texts() As String = {"Communication", "Unit", "Connection test", "Stage control", "Programs", "Memory switches", "End"}
        For i As Integer = 0 To Buttons.Length - 1
            Buttons(i).Location = New System.Drawing.Point(20 + (i Mod 3) * 150, 20 + (i \ 3) * 50)
            Buttons(i).Size = New System.Drawing.Size(140, 40)
            Buttons(i).Name = "Button" & i
            Buttons(i).Text = Texts(i)
            Me.Controls.Add(Buttons(i))
        Next
        Me.LabelState.Location = New System.Drawing.Point(20, 175)
        Me.LabelState.Size = New System.Drawing.Size(440, 20)
        Me.LabelState.Name = "LabelState"
        Me.Controls.Add(Me.LabelState)
        Me.ClientSize = New System.Drawing.Size(480, 205)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmSample"
        Me.Text = "OBDETO_Sample"
        Me.ResumeLayout(False)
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
