' The rules and error paths the jobs rest on: a port with nothing behind it, the wait timeout, entries out of
' range, replies the code rejects, and the limit state.
Public Class RuleTests

    Private Function Start() As RendaTor.FrmStart
        Known()
        Dim w As New RendaTor.FrmStart
        w.Show()
        Modal(Sub() C(Of Button)(w, "ConnectionTest").PerformClick(),
              Sub(t) C(Of Button)(t, "TestCommand").PerformClick())
        Return w
    End Function

    Private Shared Sub Validate(c As Control)
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ConnectionTestFailsOnAPortWithNothingBehind()
        StartDevice()
        G("IOobj").SGIOClose()
        SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Port", "2")
        Try
            Dim w As New RendaTor.FrmStart
            w.Show()
            Modal(Sub() C(Of Button)(w, "ConnectionTest").PerformClick(),
                  Sub(t)
                      Dim box = Boxes(Sub() C(Of Button)(t, "TestCommand").PerformClick())
                      Assert.Contains("SGIOOpen", box.Single())
                      Assert.True(C(Of PictureBox)(t, "NGPicture").Visible)
                  End Sub)
            Assert.False(C(Of Button)(w, "StageControl").Enabled)
            Assert.Equal(0, G("Dev_Num"))
            w.Close()
        Finally
            SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Port", "1")
        End Try
    End Sub

    <Fact>
    Public Sub ACallRefusedWhileTheConnectionTestRunsLeavesThatTestItsPort()
        Dim w = Start()
        Dim refused As Object = Nothing
        Modal(Sub() C(Of Button)(w, "ConnectionTest").PerformClick(),
              Sub(t)
                  ' a handler that the test's wait lets run calls the connection test again
                  Dim again As New Timer With {.Interval = 1}
                  AddHandler again.Tick, Sub()
                                             again.Stop()
                                             refused = App.GetType("RendaTor.StdModule").GetMethod("std_ConnectTest2").Invoke(Nothing, {G("IOobj"), Nothing})
                                         End Sub
                  again.Start()
                  C(Of Button)(t, "TestCommand").PerformClick()
                  again.Dispose()
                  Assert.Equal(False, refused)
                  Assert.True(C(Of PictureBox)(t, "OKPicture").Visible)
              End Sub)
        Assert.Equal(3, G("Dev_Num"))
        Assert.True(C(Of Button)(w, "StageControl").Enabled)
        w.Close()
    End Sub

    <Fact>
    Public Sub WaitGivesUpAfterTheTimeoutInSeconds()
        Dim w = Start()
        ControlWindow(w, Sub(m)
                  G("IOobj").TimeOut = 2
                  Dim d = C(Of TextBox)(m, "TextBox_Dist_0")
                  d.Text = "100000"
                  Validate(d)
                  Dim sw = Stopwatch.StartNew()
                  Dim box = Boxes(Sub() C(Of Button)(m, "Button_Right").PerformClick())
                  G("IOobj").TimeOut = 30
                  Assert.InRange(sw.ElapsedMilliseconds, 1800L, 4500L)
                  Assert.Contains(box, Function(b) b.Contains("Command is timeout."))
                  Assert.Contains(box, Function(b) b.Contains("Move Error !"))
                  Ask("L:A")
              End Sub)
        w.Close()
    End Sub

    <Fact>
    Public Sub ControlWindowRefusesBadEntriesAndRejectedReplies()
        Dim w = Start()
        ControlWindow(w, Sub(m)
                  Dim d = C(Of TextBox)(m, "TextBox_Dist_1")
                  d.Text = "134217728"
                  Validate(d)
                  Assert.Equal("100", d.Text)
                  Dim r = C(Of TextBox)(m, "TextSpeed_R")
                  r.Text = "1001"
                  Validate(r)
                  Assert.Equal("200", r.Text)
                  ' a number beyond the Integer range
                  Dim s = C(Of TextBox)(m, "TextSpeed_S")
                  s.Text = "99999999999"
                  Validate(s)
                  Assert.Equal("2000", s.Text)
                  ' speed set with no axis selected
                  For i = 0 To 2
                      C(Of CheckBox)(m, "CheckBoxEnable_" & i).Checked = False
                  Next
                  Assert.Contains("SetSpeed Error !", Boxes(Sub() C(Of Button)(m, "Button_SpeedSet_0").PerformClick()).Single())
                  ' an id that names no device: the device answers NG
                  Modal(Sub() CType(m.GetType().GetProperty("TypeToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(m), ToolStripMenuItem).PerformClick(),
                        Sub(dlg)
                            C(Of NumericUpDown)(dlg, "NumID_0").Value = 7
                            C(Of Button)(dlg, "OK_Button").PerformClick()
                        End Sub)
                  Dim p = Ask("Q:A")
                  Assert.Contains("Move Error !", Boxes(Sub() C(Of Button)(m, "Button_Right").PerformClick()).Single())
                  Assert.Equal(p, Ask("Q:A"))
              End Sub)
        w.Close()
    End Sub

    <Fact>
    Public Sub LimitShowsWhenTheStageReachesIt()
        Dim w = Start()
        ControlWindow(w, Sub(m)
                  Ask("D:D,1,2000,800000,200")
                  C(Of RadioButton)(m, "RadioButton_Abs").Checked = True
                  For i = 1 To 2
                      C(Of CheckBox)(m, "CheckBoxEnable_" & i).Checked = False
                  Next
                  Dim d = C(Of TextBox)(m, "TextBox_Dist_0")
                  d.Text = "2000000"
                  Validate(d)
                  C(Of Button)(m, "Button_Right").PerformClick()
                  Assert.Equal("Limit：CW", C(Of Label)(m, "Label_Limit_0").Text)
                  Assert.Equal("1000000", C(Of Label)(m, "Label_Position_0").Text)
                  d.Text = "0"
                  Validate(d)
                  C(Of Button)(m, "Button_Right").PerformClick()
                  Assert.Equal("Limit：-", C(Of Label)(m, "Label_Limit_0").Text)
                  Ask("D:A,2000,20000,200")
              End Sub)
        w.Close()
    End Sub

    <Fact>
    Public Sub MemorySwitchDownloadStopsAtABadRow()
        Dim w = Start()
        Modal(Sub() C(Of Button)(w, "MemorySwitch").PerformClick(),
              Sub(ms)
                  Dim grid = C(Of DataGridView)(ms, "DataGridView1")
                  Boxes(Sub() C(Of Button)(ms, "CmdLoadMemorySw").PerformClick())
                  grid(1, 5).Value = "7"
                  grid(1, 11).Value = "3"
                  Dim box = Boxes(Sub() C(Of Button)(ms, "CmdSaveMemorySw").PerformClick())
                  Assert.Contains("failed. (11)", box.Single())
                  Assert.Equal("D,1,7", Ask("?:D,1,CR"))
                  Assert.Equal("D,1,80", Ask("?:D,1,SM"))
                  Ask("CR:D,1,1")
              End Sub)
        w.Close()
    End Sub

End Class
