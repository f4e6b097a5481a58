' SHOT dialect: stage control in AxisCtlForm2 on the ticked axes, checked against the stand-in's state.
Public Class StageShotTests

    ''' <summary>Connects and opens the stage window; perPulse, when given, is typed in Step 2 (units) first.</summary>
    Friend Shared Sub Stage(dev As StandIn, mode As ModeType, act As Action(Of AxisCtlForm2), Optional perPulse As String = Nothing)
        Dim main = Session.Open(dev, mode)
        Try
            If perPulse IsNot Nothing Then
                Drive(Sub() main.ButtonSetStage.PerformClick(),
                      Sub(f)
                          Type(CType(f, FrmUnit).TextBox_Pulse, perPulse)
                          CType(f, FrmUnit).Button1.PerformClick()
                      End Sub)
            End If
            Assert.True(Session.Connect(main), "connection test failed: " & String.Join(" | ", Boxes))
            Drive(Sub() main.ButtonControl.PerformClick(), Sub(f) act(CType(f, AxisCtlForm2)))
        Finally
            AmountPerPulse = 1 : Coeff = 1
            Session.Finish(main)
        End Try
    End Sub

    Friend Shared Sub OnlyAxis1(f As AxisCtlForm2)
        f.CheckBoxEnable_1.Checked = False
        f.CheckBoxEnable_2.Checked = False
    End Sub

    <Fact>
    Public Sub RelativeAndAbsoluteMovesOnTheTickedAxis()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      Assert.Equal("SHOT", f.Label_Mode.Text)
                      OnlyAxis1(f)
                      f.TextBox_Dist_0.Text = "250"
                      f.TextBox_Dist_1.Text = "70"
                      f.Button_Right.PerformClick()
                      Assert.Equal("P250,P0,P0", String.Join(",", dev.Ask("Q:SP").Split(","c).Take(3)))
                      Assert.Equal("250", f.Label_Position_0.Text)
                      ' Each move ticks every axis again, so the user unticks before the next.
                      Assert.True(f.CheckBoxEnable_2.Checked)
                      OnlyAxis1(f)
                      f.RadioButton_Abs.PerformClick()
                      f.TextBox_Dist_0.Text = "100"
                      f.Button_Left.PerformClick()
                      Assert.StartsWith("P-100,P0,", dev.Ask("Q:SP"))
                      ' Both ticked axes move together.
                      f.CheckBoxEnable_2.Checked = False
                      f.RadioButton_Rel.PerformClick()
                      f.Button_Right.PerformClick()
                      Assert.StartsWith("P0,P70,P0,", dev.Ask("Q:SP"))
                      Assert.Equal("70", f.Label_Position_1.Text)
                  End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SetZeroReturnToZeroAndOrigin()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      OnlyAxis1(f)
                      f.TextBox_Dist_0.Text = "300"
                      f.Button_Right.PerformClick()
                      OnlyAxis1(f)
                      f.Button_Set0_0.PerformClick()
                      Assert.StartsWith("P0,", dev.Ask("Q:SP"))
                      OnlyAxis1(f)
                      f.Button_Right.PerformClick()
                      Assert.StartsWith("P300,", dev.Ask("Q:SP"))
                      OnlyAxis1(f)
                      f.Button_Return0_0.PerformClick()
                      Assert.StartsWith("P0,", dev.Ask("Q:SP"))
                      OnlyAxis1(f)
                      ' Origin goes back to the mechanical origin, 300 pulses below the zero set above.
                      f.Button_Origin_0.PerformClick()
                      Assert.StartsWith("P0,", dev.Ask("Q:SP"))
                      Assert.StartsWith("0,K", dev.Ask("SRQ:"))
                      OnlyAxis1(f)
                      f.Button_Right.PerformClick()
                      Assert.StartsWith("P300,", dev.Ask("Q:SP"))
                  End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsALongMove()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      OnlyAxis1(f)
                      f.TextBox_Dist_0.Text = "50000"
                      Dim t = After(400, Sub() f.Button_Stop_0.PerformClick())
                      Dim watch = Stopwatch.StartNew()
                      f.Button_Right.PerformClick()
                      t.Dispose()
                      Assert.True(watch.Elapsed.TotalSeconds < 5)
                      Dim p = CInt(dev.Ask("Q:S").Split(","c)(0))
                      Assert.InRange(p, 1, 49999)
                      Assert.Equal(p.ToString(), f.Label_Position_0.Text)
                  End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HoldClickedDuringAMoveLeavesTheMoveRunning()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      OnlyAxis1(f)
                      f.TextBox_Dist_0.Text = "5000"
                      ' Both clicks come while the move runs, so both are refused.
                      Dim t1 = After(300, Sub() f.CheckBox_Hold_0.Checked = Not f.CheckBox_Hold_0.Checked)
                      Dim t2 = After(600, Sub() f.CheckBox_Hold_0.Checked = Not f.CheckBox_Hold_0.Checked)
                      f.Button_Right.PerformClick()
                      t1.Dispose() : t2.Dispose()
                      Assert.Equal("5000", dev.Ask("Q:S").Split(","c)(0).Trim())
                      Assert.Equal("5000", f.Label_Position_0.Text)
                  End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CommandsRefusedDuringAMoveLeaveTheRunningMoveItsGuard()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      OnlyAxis1(f)
                      f.TextBox_Dist_0.Text = "5000"
                      ' A second move or a position read while the first waits is refused, and so are queries after it.
                      Dim refused = False, counts As New List(Of Integer), pos = -1.0
                      Dim t = After(300, Sub()
                                             Try
                                                 DevCtl_SHOT.Move(1, {100.0, 0, 0})
                                             Catch
                                                 refused = True
                                             End Try
                                             counts.Add(DevCtl_SHOT.GetAxisCnt())
                                             counts.Add(DevCtl_SHOT.GetAxisCnt())
                                             pos = DevCtl_SHOT.GetPosition(1)
                                             counts.Add(DevCtl_SHOT.GetAxisCnt())
                                             counts.Add(DevCtl_SHOT.GetAxisCnt())
                                         End Sub)
                      f.Button_Right.PerformClick()
                      t.Dispose()
                      Assert.True(refused)
                      Assert.Equal(0.0, pos)
                      Assert.Equal({-1, -1, -1, -1}, counts)
                  End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SpeedHoldAndLimitDisplay()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      Assert.Equal("S500F5000R200", f.Label_Speed_0.Text)
                      OnlyAxis1(f)
                      Type(f.TextSpeed_S, "1000")
                      Type(f.TextSpeed_F, "900000")
                      Type(f.TextSpeed_R, "100")
                      f.Button_SpeedSet_0.PerformClick()
                      Assert.StartsWith("S1000F900000R100,S500F5000R200", dev.Ask("?:D"))
                      Assert.Equal("S1000F900000R100", f.Label_Speed_0.Text)
                      ' A move past the end stops at the limit, which the status shows.
                      OnlyAxis1(f)
                      f.RadioButton_Abs.PerformClick()
                      f.TextBox_Dist_0.Text = "200000"
                      f.Button_Right.PerformClick()
                      Assert.Contains("LS", f.Label_Limit_0.Text)
                      OnlyAxis1(f)
                      f.CheckBox_Hold_0.Checked = False
                      Assert.Equal("0", dev.Ask("?:C1"))
                      Assert.Equal("Free", f.Label_FreeHold_0.Text)
                      ' A free axis refuses to move: the move is reported and nothing moves.
                      Boxes.Clear()
                      OnlyAxis1(f)
                      f.TextBox_Dist_0.Text = "0"
                      f.Button_Right.PerformClick()
                      Assert.Contains(Boxes, Function(b) b.Contains("Move Error"))
                      Assert.StartsWith("P100000,", dev.Ask("Q:SP"))
                  End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HoldToJogRunsWhileTheButtonIsDown()
        Using dev As New StandIn("OBDETO-203-M2")
            Stage(dev, ModeType.MODE_SHOT,
                  Sub(f)
                      ' A Speed Set first: the jog runs at the speed shown then.
                      OnlyAxis1(f)
                      Type(f.TextSpeed_F, "600")
                      f.Button_SpeedSet_0.PerformClick()
                      Assert.Equal("S500F600R200", f.Label_Speed_0.Text)
                      OnlyAxis1(f)
                      f.RadioButton_Jog.PerformClick()
                      Dim during = ""
                      Dim t = After(500, Sub()
                                             during = dev.Ask("?:D")
                                             Raise(f.ButtonMoveR_2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                         End Sub)
                      Raise(f.ButtonMoveR_2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                      t.Dispose()
                      ' Twice the shown speed while the button is down (1200 pulses/s for about half a second).
                      Assert.StartsWith("S1000F1200R200,", during)
                      Dim p = CInt(dev.Ask("Q:S").Split(","c)(0))
                      Assert.InRange(p, 200, 4000)
                      Assert.Equal("R", dev.Ask("Q:S").Split(","c)(6))
                      ' Let go, the shown speed is back.
                      Assert.StartsWith("S500F600R200,", dev.Ask("?:D"))
                  End Sub)
        End Using
    End Sub
End Class
