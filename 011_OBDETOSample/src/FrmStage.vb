''' <summary>
''' Stage control of OBDETO_Sample through the part's own IAxes (SHOT) or IAxesHIT (HIT): relative or
''' absolute move, origin, return to 0, set 0, stop, speed, hold/free. The positions and limit labels are
''' the ones the axis classes write after each command; the speed and Free/Hold of each axis are read when
''' the screen opens and after a change.
''' </summary>
Public Class FrmStage
    Dim LabelPos() As Label
    Dim LabelLimit() As Label
    Dim Busy As Boolean

    Private Sub FrmStage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelPos = {LabelPos1, LabelPos2, LabelPos3}
        LabelLimit = {LabelLimit1, LabelLimit2, LabelLimit3}
        If Language Then
            Text = "ステージ操作"
            CheckAxis1.Text = "1軸"
            CheckAxis2.Text = "2軸"
            CheckAxis3.Text = "3軸"
            RadioRel.Text = "相対"
            RadioAbs.Text = "絶対"
            CheckHold.Text = "励磁"
            ButtonStop.Text = "停止"
            ButtonOrigin.Text = "原点復帰"
            ButtonReturn0.Text = "0位置へ"
            ButtonSet0.Text = "0設定"
            ButtonSpeed.Text = "速度設定"
            ButtonClose.Text = "閉じる"
        End If
        Text &= If(Mode_Ctl, " (SHOT)", " (HIT)")

        If Mode_Ctl Then
            DevCtl_SHOT.CurPos = LabelPos
            DevCtl_SHOT.Limit = LabelLimit
            DevCtl_SHOT.EndProc(7)
        Else
            DevCtl_HIT.CurPos = LabelPos
            DevCtl_HIT.Limit = LabelLimit
            ' The axes the controller has (?:AXIS, 0 X to 6 XYZ) go to Axis_Flg, as in 010's stage screen: a stop
            ' during a move stops those axes.
            Dim Cnt As Integer = DevCtl_HIT.GetAxisCnt()
            If Cnt >= 0 Then Axis_Flg = Cnt
            DevCtl_HIT.EndProc()
        End If
        ' EndProc has shown the positions and limits; the speed and Free/Hold follow.
        ShowSpeedHold()
    End Sub

    ''' <summary>Each axis's speed table (std_InsideInformation) and Free/Hold (GetFreeHold) as the controller has them.</summary>
    Private Sub ShowSpeedHold()
        Dim LabelSpeed() As Label = {LabelSpeed1, LabelSpeed2, LabelSpeed3}
        Dim LabelHold() As Label = {LabelHold1, LabelHold2, LabelHold3}
        Dim Hold() As String = Nothing
        Dim h As String
        Dim i As Integer

        ' HIT answers ?:C with all three axes, SHOT ?:C1 to ?:C3 with one.
        If Not Mode_Ctl Then Hold = DevCtl_HIT.GetFreeHold(0).Split(",")
        For i = 0 To 2
            LabelSpeed(i).Text = std_InsideInformation(Mark204.xInsideInformation.iSpeed, i + 1)
            h = ""
            If Mode_Ctl Then
                h = DevCtl_SHOT.GetFreeHold(i + 1).TrimEnd()
            ElseIf i < Hold.Length Then
                h = Hold(i)
            End If
            If h = "1" Then
                LabelHold(i).Text = "Hold"
            ElseIf h = "0" Then
                LabelHold(i).Text = "Free"
            Else
                LabelHold(i).Text = "----"
            End If
        Next
    End Sub

    ''' <summary>The ticked axes as IAxes codes: 1-3 one axis, 4 = 1+2, 5 = 1+3, 6 = 2+3, 7 = all, 0 = none.</summary>
    Private Function Ticked() As Integer
        Return New Integer() {0, 1, 2, 4, 3, 5, 6, 7}(If(CheckAxis1.Checked, 1, 0) + If(CheckAxis2.Checked, 2, 0) + If(CheckAxis3.Checked, 4, 0))
    End Function

    ''' <summary>The ticked axes for a command, 0 while another command runs or with none ticked; busy until Done.</summary>
    Private Function Start() As Integer
        If Busy Then Return 0
        If Ticked() = 0 Then
            MessageBox.Show(If(Language, "軸を選択してください。", "Choose an axis."), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End If
        Busy = True
        Return Ticked()
    End Function

    Private Sub Done(Ok As Boolean, Title As String)
        Busy = False
        If Not Ok Then MessageBox.Show(Title & " Error !", Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>Moves the ticked axes by (or to) the typed amount times Coeff, negated for the minus button.</summary>
    Private Sub MoveStage(Sign As Integer)
        Dim d As Double
        Dim c As Integer = Start()

        If c = 0 Then Exit Sub
        If Not Double.TryParse(TextDist.Text, d) Then d = 0
        Dim v() As Double = {Sign * d * Coeff, Sign * d * Coeff, Sign * d * Coeff}
        If RadioAbs.Checked Then
            Done(If(Mode_Ctl, DevCtl_SHOT.MoveAbs(c, v), DevCtl_HIT.MoveAbs(c, v)), "Move")
        Else
            Done(If(Mode_Ctl, DevCtl_SHOT.Move(c, v), DevCtl_HIT.Move(c, v)), "Move")
        End If
    End Sub

    Private Sub ButtonPlus_Click(sender As Object, e As EventArgs) Handles ButtonPlus.Click
        MoveStage(1)
    End Sub

    Private Sub ButtonMinus_Click(sender As Object, e As EventArgs) Handles ButtonMinus.Click
        MoveStage(-1)
    End Sub

    Private Sub ButtonOrigin_Click(sender As Object, e As EventArgs) Handles ButtonOrigin.Click
        Dim c As Integer = Start()
        If c = 0 Then Exit Sub
        Done(If(Mode_Ctl, DevCtl_SHOT.ReturnOrigin(c), DevCtl_HIT.ReturnOrigin(c)), "Return Origin")
    End Sub

    Private Sub ButtonReturn0_Click(sender As Object, e As EventArgs) Handles ButtonReturn0.Click
        Dim c As Integer = Start()
        If c = 0 Then Exit Sub
        Done(If(Mode_Ctl, DevCtl_SHOT.ReturnLogicalOrigin(c), DevCtl_HIT.ReturnLogicalOrigin(c)), "Return LogicalOrigin")
    End Sub

    Private Sub ButtonSet0_Click(sender As Object, e As EventArgs) Handles ButtonSet0.Click
        Dim c As Integer = Start()
        If c = 0 Then Exit Sub
        Done(If(Mode_Ctl, DevCtl_SHOT.ResetPosition(c), DevCtl_HIT.ResetPosition(c)), "Reset Position")
    End Sub

    ''' <summary>Stop is taken while a move runs: the wait loop of that move sends it.</summary>
    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        If Ticked() = 0 Then Exit Sub
        If Mode_Ctl Then DevCtl_SHOT.StopStage(Ticked()) Else DevCtl_HIT.StopStage(Ticked())
    End Sub

    Private Sub ButtonSpeed_Click(sender As Object, e As EventArgs) Handles ButtonSpeed.Click
        Dim s, f, r As Integer
        If Not (Integer.TryParse(TextS.Text, s) AndAlso Integer.TryParse(TextF.Text, f) AndAlso Integer.TryParse(TextR.Text, r)) Then
            MessageBox.Show("Set Speed Error !", "Set Speed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim Slow() As Integer = {s, s, s}, Fast() As Integer = {f, f, f}, Rate() As Integer = {r, r, r}
        Dim c As Integer = Start()
        If c = 0 Then Exit Sub
        Done(If(Mode_Ctl, DevCtl_SHOT.SetSpeed(c, Slow, Fast, Rate), DevCtl_HIT.SetSpeed(c, Slow, Fast, Rate)), "Set Speed")
        ShowSpeedHold()
    End Sub

    Private Sub CheckHold_Click(sender As Object, e As EventArgs) Handles CheckHold.Click
        Dim c As Integer = Start()
        If c = 0 Then
            ' Nothing was sent: the box goes back.
            CheckHold.Checked = Not CheckHold.Checked
            Exit Sub
        End If
        Done(If(Mode_Ctl, DevCtl_SHOT.FreeHold(c, CheckHold.Checked), DevCtl_HIT.FreeHold(c, CheckHold.Checked)), "Free/Hold")
        ShowSpeedHold()
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Close()
    End Sub
End Class
