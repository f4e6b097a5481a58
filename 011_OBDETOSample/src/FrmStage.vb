''' <summary>
''' Stage control of OBDETO_Sample through the part's own IAxes (SHOT) or IAxesHIT (HIT): relative or
''' absolute move, origin, return to 0, set 0, stop, speed, hold/free and the positions of the ticked axes.
''' </summary>
Public Class FrmStage
    Dim LabelPos() As Label
    Dim LabelLimit() As Label
    Dim CheckAxis() As CheckBox
    Dim Busy As Boolean

    Private Sub FrmStage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelPos = {LabelPos1, LabelPos2, LabelPos3}
        LabelLimit = {LabelLimit1, LabelLimit2, LabelLimit3}
        CheckAxis = {CheckAxis1, CheckAxis2, CheckAxis3}
        If Mode_Ctl Then
            DevCtl_SHOT.CurPos = LabelPos
            DevCtl_SHOT.Limit = LabelLimit
        Else
            DevCtl_HIT.CurPos = LabelPos
            DevCtl_HIT.Limit = LabelLimit
        End If
        Text = "Stage control (" & If(Mode_Ctl, "SHOT", "HIT") & ")"
        ShowPositions()
    End Sub

    ''' <summary>The ticked axes as IAxes codes: 1-3 one axis, 4 = 1+2, 5 = 1+3, 6 = 2+3, 7 = all, 0 = none.</summary>
    Private Function AxisCode() As Integer
        Dim Bits As Integer = If(CheckAxis1.Checked, 1, 0) + If(CheckAxis2.Checked, 2, 0) + If(CheckAxis3.Checked, 4, 0)
        Return {0, 1, 2, 4, 3, 5, 6, 7}(Bits)
    End Function

    Private Sub ShowPositions()
        For i As Integer = 0 To 2
            LabelPos(i).Text = If(Mode_Ctl, DevCtl_SHOT.GetPosition(i + 1), DevCtl_HIT.GetPosition(i + 1)).ToString()
        Next
    End Sub

    ''' <summary>Runs one command on the ticked axes; a failure (False or an exception) is reported.</summary>
    Private Sub Run(Title As String, Action As Func(Of Integer, Boolean))
        If Busy Then Exit Sub
        Dim Code As Integer = AxisCode()
        If Code = 0 Then
            MessageBox.Show("Choose an axis.", Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Busy = True
        Dim Ok As Boolean
        Try
            Ok = Action(Code)
        Catch
            Ok = False
        Finally
            Busy = False
        End Try
        If Not Ok Then MessageBox.Show(Title & " Error !", Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ShowPositions()
    End Sub

    ''' <summary>The distance of each axis in pulses (the typed amount times Coeff), negated for the minus button.</summary>
    Private Function Distances(Sign As Integer) As Double()
        Dim d As Double
        If Not Double.TryParse(TextDist.Text, d) Then d = 0
        Return {Sign * d * Coeff, Sign * d * Coeff, Sign * d * Coeff}
    End Function

    Private Sub Move(Sign As Integer)
        Dim v() As Double = Distances(Sign)
        Run("Move", Function(c)
                        If RadioAbs.Checked Then
                            Return If(Mode_Ctl, DevCtl_SHOT.MoveAbs(c, v), DevCtl_HIT.MoveAbs(c, v))
                        End If
                        Return If(Mode_Ctl, DevCtl_SHOT.Move(c, v), DevCtl_HIT.Move(c, v))
                    End Function)
    End Sub

    Private Sub ButtonPlus_Click(sender As Object, e As EventArgs) Handles ButtonPlus.Click
        Move(1)
    End Sub

    Private Sub ButtonMinus_Click(sender As Object, e As EventArgs) Handles ButtonMinus.Click
        Move(-1)
    End Sub

    Private Sub ButtonOrigin_Click(sender As Object, e As EventArgs) Handles ButtonOrigin.Click
        Run("Return Origin", Function(c) If(Mode_Ctl, DevCtl_SHOT.ReturnOrigin(c), DevCtl_HIT.ReturnOrigin(c)))
    End Sub

    Private Sub ButtonReturn0_Click(sender As Object, e As EventArgs) Handles ButtonReturn0.Click
        Run("Return LogicalOrigin", Function(c) If(Mode_Ctl, DevCtl_SHOT.ReturnLogicalOrigin(c), DevCtl_HIT.ReturnLogicalOrigin(c)))
    End Sub

    Private Sub ButtonSet0_Click(sender As Object, e As EventArgs) Handles ButtonSet0.Click
        Run("Reset Position", Function(c) If(Mode_Ctl, DevCtl_SHOT.ResetPosition(c), DevCtl_HIT.ResetPosition(c)))
    End Sub

    ''' <summary>Stop is taken while a move runs: the wait loop of that move sends it.</summary>
    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        Dim Code As Integer = AxisCode()
        If Code = 0 Then Exit Sub
        If Mode_Ctl Then DevCtl_SHOT.StopStage(Code) Else DevCtl_HIT.StopStage(Code)
    End Sub

    Private Sub ButtonSpeed_Click(sender As Object, e As EventArgs) Handles ButtonSpeed.Click
        Dim s, f, r As Integer
        If Not (Integer.TryParse(TextS.Text, s) AndAlso Integer.TryParse(TextF.Text, f) AndAlso Integer.TryParse(TextR.Text, r)) Then
            MessageBox.Show("Set Speed Error !", "Set Speed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim Slow() As Integer = {s, s, s}, Fast() As Integer = {f, f, f}, Rate() As Integer = {r, r, r}
        Run("Set Speed", Function(c) If(Mode_Ctl, DevCtl_SHOT.SetSpeed(c, Slow, Fast, Rate), DevCtl_HIT.SetSpeed(c, Slow, Fast, Rate)))
    End Sub

    Private Sub CheckHold_Click(sender As Object, e As EventArgs) Handles CheckHold.Click
        Dim Hold As Boolean = CheckHold.Checked
        Run("Free/Hold", Function(c) If(Mode_Ctl, DevCtl_SHOT.FreeHold(c, Hold), DevCtl_HIT.FreeHold(c, Hold)))
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Close()
    End Sub
End Class
