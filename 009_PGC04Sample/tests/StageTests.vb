' The stage window's jobs (connect, moves, jog, stop, home, set 0, speed table, I/O, polling) against the stand-in
' on the serial link, in both dialects.
Public Class StageTests
    Inherits Session

    Private Shared Function Lit(l As Label) As Boolean
        Return ColorTranslator.ToOle(l.BackColor) <> ColorTranslator.ToOle(ColorTranslator.FromOle(&H8000000F))
    End Function

    <Fact>
    Public Sub ConnectReadsTheDialectAndDisconnectCloses()
        Dev.Ask("Z:1")
        Dim main = OpenStage()
        Assert.Equal("PGC", main.LabelMode.Text)
        Assert.Equal("mm", main.Label_PosiUnit_0.Text)
        main.Button_Disconnect.PerformClick()
        Assert.False(mdlCommon.std_IsTestable)
        Assert.False(mdlCommon.RSobj.PortOpen)
        Dev.Ask("Z:0")
        main.Button_Connect.PerformClick()
        Assert.True(mdlCommon.std_IsTestable)
        Assert.Equal("SHOT", main.LabelMode.Text)
        Assert.Equal("pulse", main.Label_PosiUnit_0.Text)
        Assert.Contains(Messages, Function(m) m.Contains("Communication test OK"))
    End Sub

    <Fact>
    Public Sub RelativeMovesGoTheEnteredPulsesLeftNegates()
        Dim main = OpenStage()
        main.TextMove_0.Text = "2000"
        main._CommandMoveR_0_0.PerformClick()
        Assert.Equal(2000L, Dev.Position(1))
        Assert.Equal("2000", main.Label_Position_0.Text)
        main.TextMove_0.Text = "500"
        main._CommandMoveL_1_0.PerformClick()
        Assert.Equal(1500L, Dev.Position(1))
        Assert.Equal(0L, Dev.Position(2))
    End Sub

    <Fact>
    Public Sub AMoveWithTextForItsAmountLeavesTheWindowUsable()
        Dim main = OpenStage()
        main.TextMove_0.Text = "abc"
        Try
            main._CommandMoveR_0_0.PerformClick()
        Catch ex As InvalidCastException
        End Try
        main.TextMove_0.Text = "100"
        main._CommandMoveR_0_0.PerformClick()
        Assert.Equal(100L, Dev.Position(1))
        Assert.Equal("100", main.Label_Position_0.Text)
    End Sub

    <Fact>
    Public Sub SpeedTableThenAbsoluteMoveInMillimetres()
        Dev.Ask("Z:1")
        Dim main = OpenStage()
        main._OptionSpeed_2.Checked = True
        Assert.Equal("0.1", main.TextSpeedF.Text)              ' slot 2 loaded, shown in mm/s
        main._OptionSpeed_0.Checked = True
        main.TextSpeedS.Text = "1" : main.TextSpeedF.Text = "20" : main.TextSpeedR.Text = "100"
        main.CommandSpeed.PerformClick()
        Assert.Equal(2000000, mdlCommon.AxisSpeed(2).FastS(0))
        main.ComboMove_1.SelectedIndex = 1
        main.TextMove_1.Text = "1.5"
        main._CommandMoveR_0_1.PerformClick()
        Assert.Equal(150000L, Dev.Position(2))
        Assert.Equal("1.5", main.Label_Position_1.Text)
        Assert.Equal("1000,20000,100", Dev.Ask("?:D2"))          ' device units: um/s
        main._CommandMoveR_0_1.PerformClick()                 ' absolute again: already there
        Assert.Equal(150000L, Dev.Position(2))
        Assert.Equal("20", main._LabelSlaveSpeedF_1.Text)
    End Sub

    <Fact>
    Public Sub SpeedEntryWithStartAboveTopIsRefused()
        Dim main = OpenStage()
        main.TextSpeedS.Text = "9000" : main.TextSpeedF.Text = "8000"
        main.CommandSpeed.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Speed error"))
        Assert.Equal(50000, mdlCommon.AxisSpeed(1).FastS(0))
    End Sub

    <Fact>
    Public Sub JogRunsWhileHeldAndStopsOnRelease()
        Dim main = OpenStage()
        After(1000, Sub() Raise(main, "CommandJogR_0_MouseUp", main._CommandJogR_0_2))
        Raise(main, "CommandJogR_0_MouseDown", main._CommandJogR_0_2)
        Dim p = Dev.Position(3)
        Assert.InRange(p, 1000L, 100000L)
        Threading.Thread.Sleep(200)
        Assert.Equal(p, Dev.Position(3))
        Assert.True(Lit(main._ShapeReady_2))
    End Sub

    <Fact>
    Public Sub StopHaltsAMoveStartedElsewhere()
        Dim main = OpenStage()
        Dev.Ask("D:4S100F1000R100") : Dev.Ask("M:4+P100000") : Dev.Ask("G:")
        main.Button_Stop_3.PerformClick()
        Dim p = Dev.Position(4)
        Assert.InRange(p, 0L, 5000L)
    End Sub

    <Fact>
    Public Sub ARefusedReadLeavesTheRunningMoveWaiting()
        OpenStage()
        After(300, Sub() mdlCommon.AxesCtl(1).GetPosition())
        After(600, Sub() mdlCommon.AxesCtl(1).GetPosition())
        Assert.True(mdlCommon.AxesCtl(1).Move(5000))
        Assert.Equal("0,0,0,0", Dev.Ask("!:"))
    End Sub

    <Fact>
    Public Sub SetZeroReturnToZeroAndHome()
        Dim main = OpenStage()
        Dev.Ask("M:1+P3000") : Dev.Ask("G:")
        Assert.Equal(3000L, Dev.Position(1))
        main.Button_Set0_0.PerformClick()                      ' logical zero here
        Assert.Equal(0L, Dev.Position(1))
        Dev.Ask("M:1+P700") : Dev.Ask("G:")
        Assert.Equal(700L, Dev.Position(1))
        main.Button_Return0_0.PerformClick()
        Assert.Equal(0L, Dev.Position(1))
        Dev.Ask("M:1+P700") : Dev.Ask("G:")
        Assert.Equal(700L, Dev.Position(1))
        main.Button_Origin_0.PerformClick()                    ' mechanical origin, which becomes zero again
        Assert.Equal(0L, Dev.Position(1))
        Assert.Equal("0", main.Label_Position_0.Text)
    End Sub

    <Fact>
    Public Sub OutputLightsItsLampsAndInputPollingShowsIt()
        Dim main = OpenStage()
        AnswerInputBox("5")
        Raise(main, "MnuOutput_Click")
        Assert.Equal("5", Dev.Ask("I:"))
        Assert.True(Lit(main._ShapeOUT_0)) : Assert.False(Lit(main._ShapeOUT_1)) : Assert.True(Lit(main._ShapeOUT_2))
        main.MnuInputOn.PerformClick()
        Assert.True(Lit(main._ShapeIN_0)) : Assert.True(Lit(main._ShapeIN_2)) : Assert.False(Lit(main._ShapeIN_3))
        Dev.Ask("O:8")                                         ' the loop-back input changes; polling follows
        Assert.True(PumpUntil(Function() Lit(main._ShapeIN_3) AndAlso Not Lit(main._ShapeIN_0)))
        main.TextMove_0.Text = "10"
        main._CommandMoveR_0_0.PerformClick()
        Assert.True(main.TimerIO.Enabled)                      ' input polling resumes after a move
    End Sub

    <Fact>
    Public Sub OutputOutOfRangeIsRefused()
        Dim main = OpenStage()
        AnswerInputBox("16")
        Raise(main, "MnuOutput_Click")
        Assert.Contains(Messages, Function(m) m.Contains("Input error"))
        Assert.Equal("0", Dev.Ask("I:"))
    End Sub

    <Fact>
    Public Sub PositionPollingFollowsTheDevice()
        Dim main = OpenStage()
        Dev.Ask("M:1-P1234") : Dev.Ask("G:")
        Assert.True(PumpUntil(Function() main.Label_Position_0.Text = "-1234", 3000))
    End Sub

    <Fact>
    Public Sub ConnectToAnotherControllerFails()
        Dev.Dispose()
        Dev = New Device("GIP101")
        Environment.CurrentDirectory = Dev.Dir
        Assert.False(CBool(Invoke(Start, "LinkReady")))
        Assert.Contains(Messages, Function(m) m.Contains("Communication test error"))
        Assert.False(mdlCommon.std_IsTestable)
    End Sub
End Class
