' The stage window's jobs (moves with the speed slots, jog, stop, home, return to 0, set 0, speed presets, lamps, I/O,
' connect/disconnect/close) against the stand-in on the serial link, in the EVNODOR dialect (mm, device units 10 nm).
Public Class StageTests
    Inherits Session

    <Fact>
    Public Sub RelativeAndAbsoluteMovesGoTheEnteredMillimetres()
        Dim main = OpenStage()
        Assert.Equal("EVNODOR", main.LabelMode.Text)
        Assert.Equal("mm", main.Label_PosiUnit_0.Text)
        main.TextMove_0.Text = "1.5"
        Fire(main._CommandMoveR_0_0)
        Assert.Equal(150000L, Dev.Position(1))
        Assert.Equal("1.5", main.Label_Position_0.Text)
        main.TextMove_0.Text = "0.5"
        Fire(main._CommandMoveL_1_0)
        Assert.Equal(100000L, Dev.Position(1))
        main.ComboMove_2.SelectedIndex = 1                       ' absolute on axis 3
        main.TextMove_2.Text = "2"
        Fire(main._CommandMoveR_3_2)
        Assert.Equal(200000L, Dev.Position(3))
        Fire(main._CommandMoveL_0_2)                             ' absolute left goes to the negative target
        Assert.Equal(-200000L, Dev.Position(3))
        Assert.Equal(100000L, Dev.Position(1))
        Assert.True(Lit(main._ShapeReady_2))
    End Sub

    <Fact>
    Public Sub AMoveWithAnEmptyEntryLeavesThePanelUsable()
        Dim main = OpenStage()
        main.TextMove_0.Text = ""
        Fire(main._CommandMoveL_0_0)
        Assert.True(main._CommandMoveR_0_0.Enabled)
        main.TextMove_0.Text = "1"
        Fire(main._CommandMoveR_0_0)
        Assert.Equal(100000L, Dev.Position(1))
    End Sub

    <Fact>
    Public Sub JogRunsWhileHeldAndStopsOnRelease()
        Dim main = OpenStage()
        After(1000, Sub() Fire(main._CommandJogR_0_1, "OnMouseUp"))
        Fire(main._CommandJogR_0_1, "OnMouseDown")
        Dim p = Dev.Position(2)
        Assert.InRange(p, 100000L, 2000000L)
        Threading.Thread.Sleep(200)
        Assert.Equal(p, Dev.Position(2))
        Assert.Equal("0,0,0", Dev.Ask("!:"))
    End Sub

    <Fact>
    Public Sub StopHaltsAMoveUnderWay()
        Dim main = OpenStage()
        Dev.Ask("D:1,1000,100000,100") : Dev.Ask("M:+10000000,,")  ' 100 mm at 1 mm/s
        Fire(main.Button_Stop_0)
        Dim p = Dev.Position(1)
        Assert.InRange(p, 0L, 50000L)
    End Sub

    <Fact>
    Public Sub AStopAskedForWhileTheStopIsConfirmedIsASuccess()
        Dim main = OpenStage()
        main.BeginInvoke(Sub() mdlControl.WR_Stp = True)       ' runs in the wait's first DoEvents
        Assert.True(mdlControl.Wait_Stop())
    End Sub

    <Fact>
    Public Sub SetZeroReturnToZeroAndOrigin()
        Dim main = OpenStage()
        Dev.Ask("M:+300000,,")
        Assert.Equal(300000L, Dev.Position(1))
        Fire(main.Button_Set0_0)                                 ' logical zero here
        Assert.Equal(0L, Dev.Position(1))
        Dev.Ask("M:+70000,,")
        Assert.Equal(70000L, Dev.Position(1))
        Fire(main.Button_Return0_0)
        Assert.Equal(0L, Dev.Position(1))
        Fire(main.Button_Origin_0)                               ' mechanical origin: 3 mm back
        Assert.Equal(0L, Dev.Position(1))
        Dev.Ask("R:1,,")
        Dev.Ask("A:+0,,")
        Assert.Equal(0L, Dev.Position(1))
        Assert.Equal("0", main.Label_Position_0.Text)
    End Sub

    <Fact>
    Public Sub SpeedSlotsAreSetAndUsedByTheMove()
        Dim main = OpenStage()
        main._OptionSpeed_2.Checked = True
        Assert.Equal("3", main.TextSpeedF.Text)                  ' slot 2 shown in mm/s
        main._OptionSpeed_1.Checked = True
        main.TextSpeedS.Text = "1" : main.TextSpeedF.Text = "20" : main.TextSpeedR.Text = "100"
        Fire(main.CommandSpeed)
        Assert.Equal(2000000, mdlCommon.AxisSpeed(2).FastS(1))
        main.TextMove_1.Text = "1"
        Fire(main._CommandMoveR_1_1)
        Assert.Equal(100000L, Dev.Position(2))
        Assert.Equal("1000,20000,100", Dev.Ask("?:D2"))          ' what the controller keeps: um/s
        Assert.Equal("20", main._LabelSlaveSpeedF_1.Text)
    End Sub

    <Fact>
    Public Sub SpeedWithStartAboveTopIsRefused()
        Dim main = OpenStage()
        main.TextSpeedS.Text = "9" : main.TextSpeedF.Text = "8"
        Fire(main.CommandSpeed)
        Assert.Contains(Messages, Function(m) m.Contains("Speed error"))
        Assert.Equal(500000, mdlCommon.AxisSpeed(1).FastS(0))
    End Sub

    <Fact>
    Public Sub LimitLampLightsAtTheEndOfTravel()
        Dim main = OpenStage()
        main.TextSpeedS.Text = "1" : main.TextSpeedF.Text = "9999" : main.TextSpeedR.Text = "100"
        Fire(main.CommandSpeed)
        main.TextMove_0.Text = "1000"
        Fire(main._CommandMoveR_0_0)
        Assert.Equal("00,02,00,00", Dev.Ask("Q:S"))
        Assert.True(Lit(main._ShapeLimitP_0))
        Assert.False(Lit(main._ShapeLimitM_0))
        Assert.True(Lit(main._ShapeAlarm_0))
    End Sub

    <Fact>
    Public Sub OutputLightsItsLampsAndInputPollingFollows()
        Dim main = OpenStage()
        AnswerInputBox("5")
        main.MnuOutput.PerformClick()
        Assert.Equal("5", Dev.Ask("I:"))
        Assert.True(Lit(main._ShapeOUT_0)) : Assert.False(Lit(main._ShapeOUT_1)) : Assert.True(Lit(main._ShapeOUT_2))
        main.MnuInputOn.PerformClick()
        Assert.True(Lit(main._ShapeIN_0)) : Assert.True(Lit(main._ShapeIN_2)) : Assert.False(Lit(main._ShapeIN_3))
        Dev.Ask("O:8")                                           ' the loop-back input changes; polling follows
        Assert.True(PumpUntil(Function() Lit(main._ShapeIN_3) AndAlso Not Lit(main._ShapeIN_0)))
        main.TextMove_0.Text = "0.1"                             ' a move keeps the polling on
        Fire(main._CommandMoveR_0_0)
        Dev.Ask("O:1")
        Assert.True(PumpUntil(Function() Lit(main._ShapeIN_0)))
        main.MnuInputOff.PerformClick()
        Dev.Ask("O:2")
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        Assert.False(Lit(main._ShapeIN_1))
    End Sub

    <Fact>
    Public Sub OutputOutOfRangeIsRefused()
        Dim main = OpenStage()
        AnswerInputBox("16")
        main.MnuOutput.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Input error (0->15)"))
        Assert.Equal("0", Dev.Ask("I:"))
    End Sub

    <Fact>
    Public Sub DisconnectConnectAndClose()
        Dim main = OpenStage()
        Fire(main.Button_Disconnect)
        Assert.False(mdlCommon.std_IsTestable)
        Assert.False(mdlCommon.RSobj.PortOpen)
        Assert.Contains(Messages, Function(m) m.Contains("Communication is disconnected."))
        Fire(main.Button_Connect)
        Assert.True(mdlCommon.std_IsTestable)
        Assert.Contains(Messages, Function(m) m.Contains("Communication test OK"))
        Assert.True(main.GroupBox_Axis_0.Enabled)
        Fire(main.CmdEnd)
        Assert.True(main.IsDisposed OrElse Not main.Visible)
    End Sub

    <Fact>
    Public Sub ALostLinkDisconnectsFromThePositionTimer()
        Dim main = OpenStage()
        mdlCommon.std_IsTestable = False                         ' as a failed write leaves it
        Assert.True(PumpUntil(Function() Not mdlCommon.RSobj.PortOpen, 3000))
        Assert.False(main.GroupBox_Axis_0.Enabled)
    End Sub

    <Fact>
    Public Sub ShotDialectMovesInPulses()
        Dev.Ask("Z:0")
        Dim main = OpenStage()
        Assert.Equal("SHOT", main.LabelMode.Text)
        Assert.Equal("pulse", main.Label_PosiUnit_0.Text)
        main.TextMove_0.Text = "2000"
        Fire(main._CommandMoveR_0_0)
        Dev.Ask("Z:1")
        Assert.Equal(2000L, Dev.Position(1))
        Dev.Ask("Z:0")
        Assert.Equal("2000", main.Label_Position_0.Text)
        Assert.StartsWith("S", Dev.Ask("?:D1"))
        Fire(main.CmdEnd)                                        ' the default speeds pass the SHOT checks too
        Assert.True(main.IsDisposed OrElse Not main.Visible, String.Join("; ", Messages))
    End Sub
End Class
