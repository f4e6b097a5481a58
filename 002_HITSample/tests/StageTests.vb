''' <summary>Stage Control (frmMain) in the HIT dialect; the SHOT dialect is in MemorySwitchTests.</summary>
<Collection("HIT")>
Public Class StageTests

    <Fact>
    Public Sub RelativeMoveRightAndLeft()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  Assert.Equal("HIT", m.LabelMode.Text)
                                  m.TextMove.Text = "500"
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.Equal("500", m.LabelCurpos.Text)
                                  m.TextMove.Text = "200"
                                  m.CommandMoveL(1).PerformClick()
                                  Assert.Equal("300", m.LabelCurpos.Text)
                              End Sub)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AMoveInMicrometresKeepsItsFraction()
        Using dev As New Device, d As New Dialogs
            Disconnected()
            d.OnShown(Of FrmUnit)(Sub(u)
                                      u.ComboBox1.SelectedIndex = 1
                                      u.Button1.PerformClick()
                                  End Sub)
            Start.ButtonSetStage.PerformClick()
            Try
                Connect(dev, d)
                InStageControl(d, Sub(m)
                                      m.TextMove.Text = "1.5"
                                      m.CommandMoveR(0).PerformClick()
                                      Assert.Equal("150", m.LabelCurpos.Text)
                                  End Sub)
            Finally
                Unittype = 0
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AMoveRefusedWhileNotTestableDoesNotBlockTheNextMove()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.TextMove.Text = "500"
                                  std_IsTestable = False
                                  m.CommandMoveR(0).PerformClick()
                                  std_IsTestable = True
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.Equal("500", m.LabelCurpos.Text)
                              End Sub)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AbsoluteMoveOnSecondAxisUsesThePresetSpeed()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.Option_CH(1).Checked = True
                                  Assert.Equal(2S, AxesNo)
                                  m.ComboMove.SelectedIndex = 1
                                  m.TextMove.Text = "300"
                                  m.CommandMoveL(3).PerformClick()
                                  Assert.Equal("-300", m.LabelCurpos.Text)
                                  Assert.Equal(CStr(AxisSpeed(2).FastS(3)), m._LabelSlaveSpeedF_1.Text)
                                  m.CommandMoveL(3).PerformClick()
                                  Assert.Equal("-300", m.LabelCurpos.Text)
                              End Sub)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ADivideThatIsNotANumberLeavesTheFormUsable()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.ComboDivide.Text = "abc"
                                  Raise(m.CommandDivide, "OnClick", EventArgs.Empty)
                                  Assert.True(m.CommandMoveR(0).Enabled)
                                  m.TextMove.Text = "500"
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.Equal("500", m.LabelCurpos.Text)
                              End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub JogRunsWhileTheButtonIsHeld()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  After(400, Sub() Raise(m.CommandJogR(0), "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                                  Raise(m.CommandJogR(0), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                  Dim p = CInt(m.LabelCurpos.Text)
                                  Assert.InRange(p, 1, 100000)
                                  Threading.Thread.Sleep(300)
                                  Assert.Equal(p, AxesHit(1).GetPosition())
                              End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ResetLogicalOriginAndOrigin()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.TextMove.Text = "500"
                                  m.CommandMoveR(0).PerformClick()
                                  m.CommandOrigin.PerformClick()
                                  Assert.Equal(0, AxesHit(1).GetPosition())
                                  m.CommandMoveR(0).PerformClick()
                                  m.CommandReset.PerformClick()
                                  Assert.Equal(0, AxesHit(1).GetPosition())
                                  m.TextMove.Text = "200"
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.Equal("200", m.LabelCurpos.Text)
                                  m.CommandLogicalOrigin.PerformClick()
                                  Assert.Equal(0, AxesHit(1).GetPosition())
                              End Sub)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsALongMove()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.TextMove.Text = "1000000"
                                  After(300, Sub() m.CommandStop.PerformClick())
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.InRange(AxesHit(1).GetPosition(), 1, 100000)
                              End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AStopAskedForWhileTheStopIsConfirmedIsASuccess()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            Start.BeginInvoke(Sub() WR_Stp = True)
            Assert.True(Wait_Stop())
        End Using
    End Sub

    <Fact>
    Public Sub SpeedPresetIsStoredAndAFastBelowTheStartIsRefused()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.OptionSpeed(2).Checked = True
                                  Assert.Equal(2S, SpeedNo)
                                  Assert.Equal(CStr(AxisSpeed(1).FastS(2)), m.TextSpeedF.Text)
                                  m.TextSpeedS.Text = "300" : m.TextSpeedF.Text = "7777" : m.TextSpeedR.Text = "100"
                                  m.CommandSpeed.PerformClick()
                                  Assert.Equal(7777, AxisSpeed(1).FastS(2))
                                  m.TextMove.Text = "100"
                                  m.CommandMoveR(2).PerformClick()
                                  Assert.Equal("7777", m._LabelSlaveSpeedF_0.Text)
                                  m.TextSpeedS.Text = "9000"
                                  m.CommandSpeed.PerformClick()
                                  Assert.Equal(300, AxisSpeed(1).SlowS(2))
                              End Sub)
            Assert.Single(d.Messages, Function(x) x.Contains("Speed error"))
        End Using
    End Sub

    <Fact>
    Public Sub TerminalBoxSendsTheLastLine()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  m.TextTerminal.Text = "?:N"
                                  Raise(m.TextTerminal, "OnKeyDown", New KeyEventArgs(Keys.Return))
                                  Assert.Contains("HIT-M", m.TextTerminal.Text)
                              End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OutputIsReadBackOnTheInputLamps()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            InStageControl(d, Sub(m)
                                  d.OnInput("5")
                                  m.MnuOutput.PerformClick()
                                  m.MnuInputOn.PerformClick()
                                  Dim lit = Function(l As Label) ColorTranslator.ToOle(l.BackColor) = &H80C0FF
                                  Assert.True(lit(m._ShapeIN_0) AndAlso Not lit(m._ShapeIN_1) AndAlso lit(m._ShapeIN_2) AndAlso Not lit(m._ShapeIN_3))
                              End Sub)
        End Using
    End Sub

End Class
