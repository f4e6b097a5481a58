' The HIT, ESP and G-code dialects: the same stage screen drives each dialect's commands.
Public Class StageDialectTests

    Private Shared Function Field(reply As String, i As Integer) As String
        Return reply.Split(","c)(i)
    End Function

    <Fact>
    Public Sub HitMovesZeroesHomesAndSetsSpeed()
        Using dev As New StandIn("OBDETO-203-M2-HIT")
            StageShotTests.Stage(dev, ModeType.MODE_HIT,
                Sub(f)
                    Assert.Equal("HIT", f.Label_Mode.Text)
                    StageShotTests.OnlyAxis1(f)
                    f.TextBox_Dist_0.Text = "250"
                    f.Button_Right.PerformClick()
                    Assert.Equal("250,0,0", dev.Ask("Q:"))
                    Assert.Equal("250", f.Label_Position_0.Text)
                    StageShotTests.OnlyAxis1(f)
                    f.Button_Set0_0.PerformClick()
                    Assert.Equal("0,0,0", dev.Ask("Q:"))
                    f.CheckBoxEnable_2.Checked = True
                    f.RadioButton_Abs.PerformClick()
                    f.TextBox_Dist_2.Text = "40"
                    f.Button_Right.PerformClick()
                    Assert.Equal("250,0,40", dev.Ask("Q:"))
                    f.CheckBoxEnable_1.Checked = False
                    f.Button_Return0_0.PerformClick()
                    Assert.Equal("0,0,0", dev.Ask("Q:"))
                    StageShotTests.OnlyAxis1(f)
                    f.Button_Origin_0.PerformClick()
                    Assert.Equal("0,0,0", dev.Ask("Q:"))
                    Assert.Contains("ORG", f.Label_Limit_0.Text)
                    Type(f.TextSpeed_F, "8000")
                    StageShotTests.OnlyAxis1(f)
                    f.Button_SpeedSet_0.PerformClick()
                    Assert.StartsWith("500,8000,200,500,5000,200", dev.Ask("?:D"))
                    Assert.Equal("S500F8000R200", f.Label_Speed_0.Text)
                    ' Axes 2 and 3 (code 6) take their own entries; the entry of axis 1, left out, is 0.
                    Assert.True(DevCtl_HIT.SetSpeed(6, {0, 300, 400}, {0, 6000, 7000}, {0, 100, 150}))
                    Assert.Equal("500,8000,200,300,6000,100,400,7000,150", dev.Ask("?:D"))
                    ' Axis 2 alone freed: ?:C answers every axis, and its own field makes its label.
                    f.CheckBoxEnable_0.Checked = False
                    f.CheckBoxEnable_1.Checked = True
                    f.CheckBoxEnable_2.Checked = False
                    f.CheckBox_Hold_0.Checked = False
                    Assert.Equal("1,0,1", dev.Ask("?:C"))
                    Assert.Equal("Free", f.Label_FreeHold_1.Text)
                    Assert.Equal("Hold", f.Label_FreeHold_0.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HitStopWaitSucceedsWithoutAlarm()
        Using dev As New StandIn("OBDETO-203-M2-HIT")
            StageShotTests.Stage(dev, ModeType.MODE_HIT,
                Sub(f)
                    f.RadioButton_Abs.PerformClick()
                    f.TextBox_Dist_0.Text = "10"
                    f.TextBox_Dist_1.Text = "20"
                    f.TextBox_Dist_2.Text = "30"
                    f.Button_Right.PerformClick()
                    Assert.Equal("10,20,30", dev.Ask("Q:"))
                    ' No axis at a limit or at the origin: the stop wait reads no alarm.
                    Assert.True(DevCtl_HIT.Wait_Stop_HIT())
                End Sub)
        End Using
    End Sub

    ''' <summary>One axis runs fast onto its limit (status word &amp;H80000), the others stop off the origin.</summary>
    Private Shared Sub HitStopWaitNamesLimit(axis As Integer, absMove As String)
        Using dev As New StandIn("OBDETO-203-M2-HIT")
            StageShotTests.Stage(dev, ModeType.MODE_HIT,
                Sub(f)
                    Assert.Equal("OK", dev.Ask("D:" & axis & ",500,1000000,200"))
                    Assert.Equal("OK", dev.Ask(absMove))
                    Threading.Thread.Sleep(500)
                    Boxes.Clear()
                    Assert.False(DevCtl_HIT.Wait_Stop_HIT())
                    Assert.Contains(Boxes, Function(b) b.Contains("(0x80000)"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HitStopWaitNamesALimitAboveBit15()
        HitStopWaitNamesLimit(3, "A:+10,+20,+100000")
    End Sub

    <Fact>
    Public Sub HitStopWaitNamesALimitOnTheFirstAxis()
        HitStopWaitNamesLimit(1, "A:+100000,+20,+30")
    End Sub

    <Fact>
    Public Sub EspMovesZeroesHomesAndHolds()
        Using dev As New StandIn("OBDETO-203-M2-ESP")
            StageShotTests.Stage(dev, ModeType.MODE_ESP,
                Sub(f)
                    Assert.Equal("ESP", f.Label_Mode.Text)
                    Assert.Equal("S5000A45000", f.Label_Speed_0.Text)
                    Assert.Equal("Hold", f.Label_FreeHold_0.Text)
                    StageShotTests.OnlyAxis1(f)
                    f.TextBox_Dist_0.Text = "250"
                    f.Button_Right.PerformClick()
                    Assert.Equal("250.000,0.000,0.000", dev.Ask("TP"))
                    ' Two units a pulse (Step 2): the move sends the typed value, and the label shows the device's.
                    Assert.Equal("250", f.Label_Position_0.Text)
                    ' Axis code 0 moves all three axes.
                    Assert.True(DevCtl_ESP.Move(0, {10.0, 20.0, 30.0}))
                    Assert.Equal("260.000,20.000,30.000", dev.Ask("TP"))
                    StageShotTests.OnlyAxis1(f)
                    f.Button_Set0_0.PerformClick()
                    Assert.Equal("0.000", dev.Ask("1TP"))
                    StageShotTests.OnlyAxis1(f)
                    f.RadioButton_Abs.PerformClick()
                    f.Button_Left.PerformClick()
                    Assert.Equal("-250.000", dev.Ask("1TP"))
                    StageShotTests.OnlyAxis1(f)
                    f.Button_Return0_0.PerformClick()
                    Assert.Equal("0.000", dev.Ask("1TP"))
                    StageShotTests.OnlyAxis1(f)
                    f.Button_Origin_0.PerformClick()
                    Assert.Equal("0.000", dev.Ask("1TP"))
                    Assert.Contains("ORG", f.Label_Limit_0.Text)
                    Type(f.TextSpeed_S, "7000")
                    StageShotTests.OnlyAxis1(f)
                    f.Button_SpeedSet_0.PerformClick()
                    Assert.Equal("7000", dev.Ask("1VA?"))
                    ' Axes 2 and 3 (code 6) take their own entries; the entry of axis 1, left out, is 0.
                    Assert.True(DevCtl_ESP.SetSpeed(6, {0, 6000, 8000}, {0, 40000, 30000}))
                    Assert.Equal("6000,40000,8000,30000", String.Join(",", dev.Ask("2VA?"), dev.Ask("2AC?"), dev.Ask("3VA?"), dev.Ask("3AC?")))
                    StageShotTests.OnlyAxis1(f)
                    f.CheckBox_Hold_0.Checked = False
                    Assert.Equal("Free", f.Label_FreeHold_0.Text)
                    ' A move on an axis whose motor is off is refused before anything is sent.
                    Boxes.Clear()
                    StageShotTests.OnlyAxis1(f)
                    f.RadioButton_Rel.PerformClick()
                    f.Button_Right.PerformClick()
                    Assert.Contains(Boxes, Function(b) b.Contains("Move Error"))
                    Assert.Equal("0.000", dev.Ask("1TP"))
                End Sub, "2")
        End Using
    End Sub

    <Fact>
    Public Sub EspStopWaitStopsTheTickedAxis()
        Using dev As New StandIn("OBDETO-203-M2-ESP")
            StageShotTests.Stage(dev, ModeType.MODE_ESP,
                Sub(f)
                    ' Axis 2 alone (code 1) is on a long move when a stop is asked for in the stop wait.
                    Assert.Equal("0", dev.Ask("2PR50000"))
                    Axis_Flg = 1
                    DevCtl_ESP.WR_Move_Stp = True
                    DevCtl_ESP.Wait_Stop_ESP()
                    Dim stopped = dev.Ask("2TP")
                    Threading.Thread.Sleep(300)
                    Assert.Equal(stopped, dev.Ask("2TP"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GcodeMovesInMillimetresZeroesAndHomes()
        Using dev As New StandIn("OBDETO-203-M2-GCODE")
            StageShotTests.Stage(dev, ModeType.MODE_GCODE,
                Sub(f)
                    Assert.Equal("GCODE", f.Label_Mode.Text)
                    Assert.False(f.RadioButton_Jog.Enabled)
                    Assert.Equal("F120.00A45.00", f.Label_Speed_0.Text)
                    StageShotTests.OnlyAxis1(f)
                    f.TextBox_Dist_0.Text = "0.25"
                    f.Button_Right.PerformClick()
                    Assert.Equal("0.250000", Field(dev.Ask("Q:"), 0))
                    ' Half a unit a pulse (Step 2): the move sends the typed value, and the label shows the device's.
                    Assert.Equal("0.25", f.Label_Position_0.Text)
                    ' All three axes: XY block then Z block.
                    f.TextBox_Dist_1.Text = "0.5"
                    f.TextBox_Dist_2.Text = "1"
                    f.Button_Right.PerformClick()
                    Assert.Equal("0.500000,0.500000,1.000000", String.Join(",", dev.Ask("Q:").Split(","c).Take(3)))
                    f.Button_Set0_0.PerformClick()
                    Assert.Equal("0.000000,0.000000,0.000000", String.Join(",", dev.Ask("Q:").Split(","c).Take(3)))
                    f.RadioButton_Abs.PerformClick()
                    f.Button_Left.PerformClick()
                    Assert.Equal("-0.250000", Field(dev.Ask("Q:"), 0))
                    f.Button_Return0_0.PerformClick()
                    Assert.Equal("0.000000", Field(dev.Ask("Q:"), 0))
                    StageShotTests.OnlyAxis1(f)
                    f.Button_Origin_0.PerformClick()
                    Assert.Equal("0.000000", Field(dev.Ask("Q:"), 0))
                    Assert.Contains("ORG", f.Label_Limit_0.Text)
                End Sub, "0.5")
        End Using
    End Sub

    <Fact>
    Public Sub GcodeCommandsRefusedDuringAMoveLeaveTheRunningMoveItsGuard()
        Using dev As New StandIn("OBDETO-203-M2-GCODE")
            StageShotTests.Stage(dev, ModeType.MODE_GCODE,
                Sub(f)
                    StageShotTests.OnlyAxis1(f)
                    f.TextBox_Dist_0.Text = "2"
                    ' An absolute move while the relative one waits is refused, and so are queries after it.
                    Dim refused = False, counts As New List(Of Integer)
                    Dim t = After(300, Sub()
                                           Try
                                               DevCtl_GCode.MoveAbs(1, {1.0, 0, 0})
                                           Catch
                                               refused = True
                                           End Try
                                           counts.Add(DevCtl_GCode.GetAxisCnt())
                                           counts.Add(DevCtl_GCode.GetAxisCnt())
                                       End Sub)
                    f.Button_Right.PerformClick()
                    t.Dispose()
                    Assert.True(refused)
                    Assert.Equal({-1, -1}, counts)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub HitCommandsRefusedDuringAMoveLeaveTheRunningMoveItsGuard()
        Using dev As New StandIn("OBDETO-203-M2-HIT")
            StageShotTests.Stage(dev, ModeType.MODE_HIT,
                Sub(f)
                    StageShotTests.OnlyAxis1(f)
                    f.RadioButton_Abs.PerformClick()
                    f.TextBox_Dist_0.Text = "5000"
                    ' A zeroing or a position read while the absolute move waits is refused, and so are queries after it.
                    Dim zeroed = True, counts As New List(Of Integer), pos = -1.0
                    Dim t = After(300, Sub()
                                           zeroed = DevCtl_HIT.ResetPosition(1)
                                           counts.Add(DevCtl_HIT.GetAxisCnt())
                                           counts.Add(DevCtl_HIT.GetAxisCnt())
                                           pos = DevCtl_HIT.GetPosition(1)
                                           counts.Add(DevCtl_HIT.GetAxisCnt())
                                           counts.Add(DevCtl_HIT.GetAxisCnt())
                                       End Sub)
                    f.Button_Right.PerformClick()
                    t.Dispose()
                    Assert.False(zeroed)
                    Assert.Equal(0.0, pos)
                    Assert.Equal({-1, -1, -1, -1}, counts)
                    ' A query while a relative move waits is refused too.
                    StageShotTests.OnlyAxis1(f)
                    f.RadioButton_Rel.PerformClick()
                    counts.Clear()
                    t = After(300, Sub() counts.Add(DevCtl_HIT.GetAxisCnt()))
                    f.Button_Right.PerformClick()
                    t.Dispose()
                    Assert.Equal({-1}, counts)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EspCommandsRefusedDuringAReturnLeaveTheRunningReturnItsGuard()
        Using dev As New StandIn("OBDETO-203-M2-ESP")
            StageShotTests.Stage(dev, ModeType.MODE_ESP,
                Sub(f)
                    Assert.Equal("0", dev.Ask("1PR5000"))
                    StageShotTests.OnlyAxis1(f)
                    ' A zeroing or a position read while the return to zero waits is refused, and so are queries after it.
                    Dim zeroed = True, counts As New List(Of Integer), pos = -1.0
                    Dim t = After(300, Sub()
                                           zeroed = DevCtl_ESP.ResetPosition(1)
                                           counts.Add(DevCtl_ESP.GetAxisCnt())
                                           counts.Add(DevCtl_ESP.GetAxisCnt())
                                           pos = DevCtl_ESP.GetPosition(1)
                                           counts.Add(DevCtl_ESP.GetAxisCnt())
                                           counts.Add(DevCtl_ESP.GetAxisCnt())
                                       End Sub)
                    f.Button_Return0_0.PerformClick()
                    t.Dispose()
                    Assert.False(zeroed)
                    Assert.Equal(0.0, pos)
                    Assert.Equal({-1, -1, -1, -1}, counts)
                    Assert.Equal("0.000", dev.Ask("1TP"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GcodeFractionalMoveUnderACommaCulture()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Using dev As New StandIn("OBDETO-203-M2-GCODE")
            StageShotTests.Stage(dev, ModeType.MODE_GCODE,
                Sub(f)
                    Try
                        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                        StageShotTests.OnlyAxis1(f)
                        f.TextBox_Dist_0.Text = "0,25"
                        f.Button_Right.PerformClick()
                    Finally
                        Threading.Thread.CurrentThread.CurrentCulture = culture
                    End Try
                    Assert.Equal("0.250000", Field(dev.Ask("Q:"), 0))
                End Sub)
        End Using
    End Sub
End Class
