' Stage moves through the part's own IAxes (SHOT) and IAxesHIT (HIT) in FrmStage.
Public Class StageTests

    ''' <summary>Stage control over RS-232C (the stand-in's serial link).</summary>
    Private Shared Sub Stage(dev As StandIn, shot As Boolean, act As Action(Of FrmStage))
        Dim main = SerialSession.OpenSerial(dev, shot)
        Try
            Assert.True(Session.Connect(main), String.Join(" | ", Boxes))
            Drive(Sub() main.ButtonStage.PerformClick(), Sub(f) act(CType(f, FrmStage)))
        Finally
            Session.Finish(main)
            Environment.CurrentDirectory = Path.GetTempPath()
        End Try
    End Sub

    Private Shared Sub OnlyAxis1(f As FrmStage)
        f.CheckAxis2.Checked = False
        f.CheckAxis3.Checked = False
    End Sub

    <Fact>
    Public Sub ShotMovesZeroesHomesAndStops()
        Using dev As New StandIn("OBDETO-203", serial:=True)
            Stage(dev, True,
                Sub(f)
                    ' The speed and Free/Hold of each axis, as the controller has them, show when the screen opens.
                    Assert.Equal("S500F5000R200", f.LabelSpeed1.Text)
                    Assert.Equal("Hold", f.LabelHold3.Text)
                    ' The axis count query gives the guard back, so the moves below still run.
                    Assert.Equal(6, DevCtl_SHOT.GetAxisCnt())
                    OnlyAxis1(f)
                    f.TextDist.Text = "250"
                    f.ButtonPlus.PerformClick()
                    Assert.StartsWith("250,0,0,", dev.Ask("Q:S"))
                    Assert.Equal("250", f.LabelPos1.Text)
                    ' The position read times a fractional Coeff (3 per pulse) is rounded, not lost as 0.
                    Coeff = 1 / 3
                    Try
                        Assert.Equal(83, DevCtl_SHOT.GetPosition(1))
                    Finally
                        Coeff = 1
                    End Try
                    f.RadioAbs.PerformClick()
                    f.TextDist.Text = "100"
                    f.ButtonMinus.PerformClick()
                    Assert.StartsWith("-100,0,0,", dev.Ask("Q:S"))
                    f.ButtonSet0.PerformClick()
                    Assert.StartsWith("0,0,0,", dev.Ask("Q:S"))
                    f.RadioRel.PerformClick()
                    f.ButtonPlus.PerformClick()
                    f.ButtonReturn0.PerformClick()
                    Assert.StartsWith("0,0,0,", dev.Ask("Q:S"))
                    f.ButtonOrigin.PerformClick()
                    Assert.StartsWith("0,K", dev.Ask("SRQ:"))
                    ' Speed and hold on the ticked axis only.
                    f.TextF.Text = "9000"
                    f.ButtonSpeed.PerformClick()
                    Assert.StartsWith("S500F9000R200,S500F5000R200", dev.Ask("?:D"))
                    Assert.Equal("S500F9000R200", f.LabelSpeed1.Text)
                    f.TextDist.Text = "50000"
                    Dim t = After(300, Sub() f.ButtonStop.PerformClick())
                    f.ButtonPlus.PerformClick()
                    t.Dispose()
                    Assert.InRange(CInt(dev.Ask("Q:S").Split(","c)(0)), 1, 49999)
                    Raise(f.CheckHold, "OnClick", EventArgs.Empty)
                    Assert.False(f.CheckHold.Checked)
                    Assert.Equal("0", dev.Ask("?:C1"))
                    Assert.Equal("1", dev.Ask("?:C2"))
                    Assert.Equal("Free", f.LabelHold1.Text)
                    Assert.Equal("Hold", f.LabelHold2.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ShotCommandsRefusedDuringAMoveLeaveTheMoveItsGuard()
        Using dev As New StandIn("OBDETO-203", serial:=True)
            Stage(dev, True,
                Sub(f)
                    OnlyAxis1(f)
                    f.TextDist.Text = "5000"
                    ' A position or status read while a move waits is refused, and the move still waits for the stage.
                    Dim read = -1, status = "-"
                    Dim poll = After(300, Sub()
                                              read = DevCtl_SHOT.GetPosition(1)
                                              status = DevCtl_SHOT.GetAxisStatus()
                                          End Sub)
                    f.ButtonPlus.PerformClick()
                    poll.Dispose()
                    Assert.Equal(0, read)
                    Assert.Equal("", status)
                    Assert.StartsWith("5000,0,0,", dev.Ask("Q:S"))
                    Assert.Equal("5000", f.LabelPos1.Text)
                    ' A second move or a position read while the first waits is refused, and so are queries after it.
                    Dim moved = True, counts As New List(Of Integer), pos = -1
                    Dim t = After(300, Sub()
                                           moved = DevCtl_SHOT.Move(1, {100.0, 0, 0})
                                           counts.Add(DevCtl_SHOT.GetAxisCnt())
                                           pos = DevCtl_SHOT.GetPosition(1)
                                           counts.Add(DevCtl_SHOT.GetAxisCnt())
                                       End Sub)
                    f.ButtonPlus.PerformClick()
                    t.Dispose()
                    Assert.False(moved)
                    Assert.Equal(0, pos)
                    Assert.Equal({-1, -1}, counts)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HitMovesZeroesAndReturns()
        Using dev As New StandIn("OBDETO-203-HIT", serial:=True)
            Stage(dev, False,
                Sub(f)
                    ' At the origin the limit label says so; speed and Free/Hold show as the controller has them.
                    Assert.Equal("Status: ORG", f.LabelLimit1.Text)
                    Assert.Equal("500,5000,200", f.LabelSpeed2.Text)
                    Assert.Equal("Hold", f.LabelHold1.Text)
                    OnlyAxis1(f)
                    f.TextDist.Text = "250"
                    f.ButtonPlus.PerformClick()
                    Assert.Equal("250,0,0", dev.Ask("Q:"))
                    Assert.Equal("Status: ----", f.LabelLimit1.Text)
                    Assert.Equal("250", f.LabelPos1.Text)
                    ' The position read times a fractional Coeff (3 per pulse) is rounded, not lost as 0.
                    Coeff = 1 / 3
                    Try
                        Assert.Equal(83, DevCtl_HIT.GetPosition(1))
                    Finally
                        Coeff = 1
                    End Try
                    ' Set 0 sets the counter to zero (R:), return 0 moves back to it (Z:).
                    f.ButtonSet0.PerformClick()
                    Assert.Equal("0,0,0", dev.Ask("Q:"))
                    f.ButtonPlus.PerformClick()
                    f.ButtonReturn0.PerformClick()
                    Assert.Equal("0,0,0", dev.Ask("Q:"))
                    f.CheckAxis3.Checked = True
                    f.RadioAbs.PerformClick()
                    f.TextDist.Text = "40"
                    f.ButtonPlus.PerformClick()
                    Assert.Equal("40,0,40", dev.Ask("Q:"))
                    Assert.Equal("40", f.LabelPos3.Text)
                    f.TextS.Text = "100" : f.TextF.Text = "7000" : f.TextR.Text = "50"
                    f.ButtonSpeed.PerformClick()
                    Assert.Equal("100,7000,50,500,5000,200,100,7000,50", dev.Ask("?:D"))
                    Assert.Equal("100,7000,50", f.LabelSpeed3.Text)
                    ' Axes 2 and 3 with zero speeds for axis 2: axis 3 alone takes its own speeds.
                    Assert.True(DevCtl_HIT.SetSpeed(6, {0, 0, 300}, {0, 0, 6000}, {0, 0, 100}))
                    Assert.Equal("100,7000,50,500,5000,200,300,6000,100", dev.Ask("?:D"))
                    ' A speed the controller refuses is reported.
                    Boxes.Clear()
                    f.TextS.Text = "9000" : f.TextF.Text = "10"
                    f.ButtonSpeed.PerformClick()
                    Assert.Contains(Boxes, Function(b) b.Contains("Set Speed Error"))
                    ' Stop during a move stops every axis the controller has, not only axis 1.
                    f.CheckAxis2.Checked = True
                    f.RadioRel.PerformClick()
                    f.TextDist.Text = "50000"
                    Dim t = After(300, Sub() f.ButtonStop.PerformClick())
                    f.ButtonPlus.PerformClick()
                    t.Dispose()
                    Assert.Equal("0,0,0", dev.Ask("!:"))
                    Assert.InRange(CInt(dev.Ask("Q:").Split(","c)(1)), 1, 49999)
                    ' An alarm reset that times out waiting for a jogging axis fails and gives the guard back.
                    Dim was = CmdTimOut
                    CmdTimOut = 1
                    Boxes.Clear()
                    Assert.Equal("OK", dev.Ask("J:+,,"))
                    Try
                        Assert.ThrowsAny(Of Exception)(Sub() DevCtl_HIT.ResetAlarm(1))
                    Finally
                        CmdTimOut = was
                        dev.Ask("L:1,1,1")
                    End Try
                    Assert.Contains(Boxes, Function(b) b.Contains("Command is timeout."))
                    Assert.StartsWith("1,1,1", DevCtl_HIT.GetFreeHold(0))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HitCommandsRefusedDuringAMoveLeaveTheMoveItsGuard()
        Using dev As New StandIn("OBDETO-203-HIT", serial:=True)
            Stage(dev, False,
                Sub(f)
                    OnlyAxis1(f)
                    f.RadioAbs.PerformClick()
                    f.TextDist.Text = "5000"
                    ' A position or status read while a move waits is refused, and the move still waits for the stage.
                    Dim read = -1, status = "-"
                    Dim poll = After(300, Sub()
                                              read = DevCtl_HIT.GetPosition(1)
                                              status = DevCtl_HIT.GetAxisStatus()
                                          End Sub)
                    f.ButtonPlus.PerformClick()
                    poll.Dispose()
                    Assert.Equal(0, read)
                    Assert.Equal("", status)
                    Assert.Equal("5000,0,0", dev.Ask("Q:"))
                    Assert.Equal("5000", f.LabelPos1.Text)
                    ' A second move or a position read while the first waits is refused, and so are queries after it.
                    f.TextDist.Text = "10000"
                    Dim moved = True, counts As New List(Of Integer), pos = -1
                    Dim t = After(300, Sub()
                                           moved = DevCtl_HIT.MoveAbs(1, {100.0, 0, 0})
                                           counts.Add(DevCtl_HIT.GetAxisCnt())
                                           pos = DevCtl_HIT.GetPosition(1)
                                           counts.Add(DevCtl_HIT.GetAxisCnt())
                                       End Sub)
                    f.ButtonPlus.PerformClick()
                    t.Dispose()
                    Assert.False(moved)
                    Assert.Equal(0, pos)
                    Assert.Equal({-1, -1}, counts)
                    ' So is a query while a relative move waits.
                    f.RadioRel.PerformClick()
                    t = After(300, Sub() counts.Add(DevCtl_HIT.GetAxisCnt()))
                    f.ButtonPlus.PerformClick()
                    t.Dispose()
                    Assert.Equal({-1, -1, -1}, counts)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HitStopWaitReadsEveryAxisAlarm()
        Using dev As New StandIn("OBDETO-203-HIT", serial:=True)
            Stage(dev, False,
                Sub(f)
                    For i = 1 To 3
                        Assert.Equal("OK", dev.Ask("D:" & i & ",1,1000000,1"))
                    Next
                    ' Off the origin and the limits, the stop wait reads no alarm.
                    Assert.Equal("OK", dev.Ask("A:+10,+20,+30"))
                    Threading.Thread.Sleep(300)
                    Assert.True(DevCtl_HIT.Wait_Stop_HIT())
                    ' An alarm word of 0x8000 or more (axis 3 at a limit) is shown, not lost.
                    Boxes.Clear()
                    Assert.Equal("OK", dev.Ask("A:+10,+20,+200000"))
                    Threading.Thread.Sleep(300)
                    Assert.False(DevCtl_HIT.Wait_Stop_HIT())
                    Assert.Contains(Boxes, Function(b) b.Contains("CCW limit(0x80000)"))
                    ' An alarm on axis 1 counts though axis 3 is clear.
                    Boxes.Clear()
                    Assert.Equal("OK", dev.Ask("A:+200000,+20,+30"))
                    Threading.Thread.Sleep(300)
                    Assert.False(DevCtl_HIT.Wait_Stop_HIT())
                    Assert.Contains(Boxes, Function(b) b.Contains("CCW limit(0x80000)"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UnitsChangeTheMoveAndThePosition()
        Using dev As New StandIn("OBDETO-203")
            Dim main = Session.Open(dev, True)
            Try
                Drive(Sub() main.ButtonUnit.PerformClick(),
                      Sub(f)
                          Dim u = CType(f, FrmUnit)
                          u.ComboBox_Axis.SelectedIndex = 0
                          u.RadioButton_MIlli.PerformClick()
                          u.Button1.PerformClick()
                      End Sub)
                Assert.Equal("M", UnitStr(0))
                Assert.True(Session.Connect(main))
                Drive(Sub() main.ButtonStage.PerformClick(),
                      Sub(f)
                          Dim s = CType(f, FrmStage)
                          OnlyAxis1(s)
                          s.TextDist.Text = "2.5"
                          s.ButtonPlus.PerformClick()
                          Assert.StartsWith("2500,", dev.Ask("Q:S"))
                          Assert.Equal("2.5", s.LabelPos1.Text)
                          ' With the same unit on all three axes, each axis's position shows without its unit letter.
                          UnitStr(1) = "M" : UnitStr(2) = "M"
                          s.CheckAxis3.Checked = True
                          s.ButtonPlus.PerformClick()
                          Assert.StartsWith("5000,0,2500,", dev.Ask("Q:S"))
                          Assert.Equal("5", s.LabelPos1.Text)
                          Assert.Equal("2.5", s.LabelPos3.Text)
                      End Sub)
            Finally
                UnitStr(0) = "P" : UnitStr(1) = "P" : UnitStr(2) = "P"
                Session.Finish(main)
            End Try
        End Using
    End Sub
End Class
