<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmStage
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.CheckAxis1 = Check(1) : Me.CheckAxis2 = Check(2) : Me.CheckAxis3 = Check(3)
        Me.LabelPos1 = Lbl("LabelPos1", 120, 20) : Me.LabelPos2 = Lbl("LabelPos2", 120, 50) : Me.LabelPos3 = Lbl("LabelPos3", 120, 80)
        Me.LabelLimit1 = Lbl("LabelLimit1", 240, 20) : Me.LabelLimit2 = Lbl("LabelLimit2", 240, 50) : Me.LabelLimit3 = Lbl("LabelLimit3", 240, 80)
        Me.TextDist = Box("TextDist", "100", 20, 120, 100)
        Me.RadioRel = New RadioButton With {.Name = "RadioRel", .Text = "Relative", .Checked = True, .Location = New Point(130, 120), .Size = New Size(80, 22)}
        Me.RadioAbs = New RadioButton With {.Name = "RadioAbs", .Text = "Absolute", .Location = New Point(215, 120), .Size = New Size(80, 22)}
        Me.Controls.Add(Me.RadioRel) : Me.Controls.Add(Me.RadioAbs)
        Me.ButtonMinus = Btn("ButtonMinus", "-", 20, 155) : Me.ButtonPlus = Btn("ButtonPlus", "+", 110, 155)
        Me.ButtonStop = Btn("ButtonStop", "Stop", 200, 155)
        Me.ButtonOrigin = Btn("ButtonOrigin", "Origin", 20, 190) : Me.ButtonReturn0 = Btn("ButtonReturn0", "Return 0", 110, 190)
        Me.ButtonSet0 = Btn("ButtonSet0", "Set 0", 200, 190)
        Me.TextS = Box("TextS", "500", 20, 230, 60) : Me.TextF = Box("TextF", "5000", 85, 230, 60) : Me.TextR = Box("TextR", "200", 150, 230, 50)
        Me.ButtonSpeed = Btn("ButtonSpeed", "Speed set", 210, 228)
        Me.CheckHold = New CheckBox With {.Name = "CheckHold", .Text = "Hold", .Checked = True, .Location = New Point(300, 120), .Size = New Size(70, 22)}
        Me.Controls.Add(Me.CheckHold)
        Me.ButtonClose = Btn("ButtonClose", "Close", 290, 265)
        Me.ClientSize = New Size(390, 305)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Name = "FrmStage"
        Me.ResumeLayout(False)
    End Sub

    Private Function Check(n As Integer) As CheckBox
        Dim c As New CheckBox With {.Name = "CheckAxis" & n, .Text = "Axis " & n, .Checked = True, .Location = New Point(20, 20 + (n - 1) * 30), .Size = New Size(90, 22)}
        Me.Controls.Add(c)
        Return c
    End Function
    Private Function Lbl(name As String, x As Integer, y As Integer) As Label
        Dim l As New Label With {.Name = name, .Location = New Point(x, y + 3), .Size = New Size(110, 20)}
        Me.Controls.Add(l)
        Return l
    End Function
    Private Function Box(name As String, text As String, x As Integer, y As Integer, w As Integer) As TextBox
        Dim t As New TextBox With {.Name = name, .Text = text, .Location = New Point(x, y), .Size = New Size(w, 22)}
        Me.Controls.Add(t)
        Return t
    End Function
    Private Function Btn(name As String, text As String, x As Integer, y As Integer) As Button
        Dim b As New Button With {.Name = name, .Text = text, .Location = New Point(x, y), .Size = New Size(80, 28)}
        Me.Controls.Add(b)
        Return b
    End Function

    Friend WithEvents CheckAxis1, CheckAxis2, CheckAxis3, CheckHold As CheckBox
    Friend WithEvents LabelPos1, LabelPos2, LabelPos3, LabelLimit1, LabelLimit2, LabelLimit3 As Label
    Friend WithEvents TextDist, TextS, TextF, TextR As TextBox
    Friend WithEvents RadioRel, RadioAbs As RadioButton
    Friend WithEvents ButtonMinus, ButtonPlus, ButtonStop, ButtonOrigin, ButtonReturn0, ButtonSet0, ButtonSpeed, ButtonClose As Button
End Class
