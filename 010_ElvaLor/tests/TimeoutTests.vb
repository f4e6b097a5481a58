' Rules the stage jobs rest on: a move that does not finish within CmdTimOut seconds (on RS-232C) is reported
' as a command timeout, after the whole time and not half of it, in the SHOT and the ESP wait loops.
Public Class TimeoutTests

    Private Shared Sub TimesOut(model As String, mode As ModeType)
        Using dev As New StandIn(model, serial:=True)
            Dim main = Session.OpenSerial(dev, mode)
            Dim saved = CmdTimOut
            Try
                Assert.True(Session.Connect(main), String.Join(" | ", Boxes))
                CmdTimOut = 2
                Drive(Sub() main.ButtonControl.PerformClick(),
                      Sub(f)
                          Dim a = CType(f, AxisCtlForm2)
                          StageShotTests.OnlyAxis1(a)
                          a.TextBox_Dist_0.Text = "50000"
                          Boxes.Clear()
                          Dim watch = Stopwatch.StartNew()
                          a.Button_Right.PerformClick()
                          Assert.InRange(watch.Elapsed.TotalSeconds, 1.8, 6)
                          Assert.Contains(Boxes, Function(b) b.Contains("Command is timeout."))
                          Assert.Contains(Boxes, Function(b) b.Contains("Move Error"))
                      End Sub)
            Finally
                CmdTimOut = saved
                Session.Finish(main)
                Environment.CurrentDirectory = Path.GetTempPath()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ShotMoveTimesOutAfterCmdTimOut()
        TimesOut("OBDETO-203-M2", ModeType.MODE_SHOT)
    End Sub

    <Fact>
    Public Sub EspMoveTimesOutAfterCmdTimOut()
        TimesOut("OBDETO-203-M2-ESP", ModeType.MODE_ESP)
    End Sub
End Class
