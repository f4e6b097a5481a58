' The program's jobs, from its start window as a user runs them, against the TORVOVIA stand-in (3 devices).
Public Class JobTests

    ''' <summary>The start window, shown as the program shows it, after a passed connection test.</summary>
    Private Function Start() As RendaTor.FrmStart
        Known()
        Dim w As New RendaTor.FrmStart
        w.Show()
        Modal(Sub() C(Of Button)(w, "ConnectionTest").PerformClick(),
              Sub(t)
                  C(Of Button)(t, "TestCommand").PerformClick()
                  Assert.True(C(Of PictureBox)(t, "OKPicture").Visible, "connection test failed")
              End Sub)
        Return w
    End Function

    ''' <summary>Opens the control window from the start window and runs inside(window).</summary>
    Private Sub Control(inside As Action(Of Form))
        Dim w = Start()
        ControlWindow(w, inside)
        w.Close()
    End Sub

    Private Shared Sub Validate(c As Control)
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Raise(c As Control, method As String)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Runs action after ms while the window goes on working (e.g. during a move).</summary>
    Private Shared Sub After(ms As Integer, action As Action, work As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               action()
                           End Sub
        t.Start()
        work()
        t.Dispose()
    End Sub

    Private Shared Function Menu(m As Form, name As String) As ToolStripMenuItem
        Return CType(m.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(m), ToolStripMenuItem)
    End Function

    ''' <summary>Types a file name into the file dialog and presses its Save/Open button.</summary>
    Private Shared Sub ChooseFile(dlg As Form, file As String, button As String)
        Dim all As New List(Of Control)
        Dim walk As Action(Of Control) = Sub(y)
                                              all.Add(y)
                                              For Each x As Control In y.Controls
                                                  walk(x)
                                              Next
                                          End Sub
        walk(dlg)
        all.OfType(Of ComboBox)().First(Function(x) x.Text = "").Text = file
        all.OfType(Of Button)().First(Function(x) x.Text = button).PerformClick()
    End Sub

    Private Shared Function Pos(dev As Integer) As Long
        Return CLng(Ask("Q:D," & dev).Split(","c)(2))
    End Function

    <Fact>
    Public Sub ConnectionTestCountsDevicesAndDisconnectCloses()
        Known()
        Dim w As New RendaTor.FrmStart
        w.Show()
        Modal(Sub() C(Of Button)(w, "ConnectionTest").PerformClick(),
              Sub(t)
                  C(Of Button)(t, "TestCommand").PerformClick()
                  Assert.True(C(Of PictureBox)(t, "OKPicture").Visible)
                  Assert.Equal(3, G("Dev_Num"))
                  Assert.Equal(4, CType(G("DevCtl"), Array).Length)
                  Assert.True(G("std_IsTestable"))
                  C(Of Button)(t, "ButtonDisconnect").PerformClick()
                  Assert.True(C(Of PictureBox)(t, "OFFPicture").Visible)
                  Assert.False(G("std_IsTestable"))
              End Sub)
        Assert.False(C(Of Button)(w, "StageControl").Enabled)
        w.Close()
    End Sub

    <Fact>
    Public Sub ControlWindowShowsEachDevice()
        StartDevice()
        Ask("C:D,2,0")
        Control(Sub(m)
                    Assert.Equal("S2000F20000R200", C(Of Label)(m, "Label_Speed_0").Text)
                    Assert.Equal("Hold", C(Of Label)(m, "Label_FreeHold_0").Text)
                    Assert.Equal("Free", C(Of Label)(m, "Label_FreeHold_1").Text)
                    For i = 0 To 2
                        Assert.Equal(Pos(i + 1).ToString, C(Of Label)(m, "Label_Position_" & i).Text)
                        Assert.Equal("Limit：-", C(Of Label)(m, "Label_Limit_" & i).Text)
                        Assert.True(C(Of GroupBox)(m, "GroupBox_" & (i + 1)).Enabled)
                    Next
                    Assert.False(C(Of GroupBox)(m, "GroupBox_4").Enabled)
                End Sub)
        Ask("C:D,2,1")
    End Sub

    <Fact>
    Public Sub StepMovesGoTheDistanceOfEachAxis()
        StartDevice()
        Control(Sub(m)
                    Dim p1 = Pos(1), p2 = Pos(2)
                    Dim d = C(Of TextBox)(m, "TextBox_Dist_0")
                    d.Text = "250"
                    Validate(d)
                    C(Of Button)(m, "Button_Right").PerformClick()
                    Assert.Equal(p1 + 250, Pos(1))
                    Assert.Equal(p2 + 100, Pos(2))
                    Assert.Equal((p1 + 250).ToString, C(Of Label)(m, "Label_Position_0").Text)
                    C(Of RadioButton)(m, "RadioButton_Abs").Checked = True
                    C(Of Button)(m, "Button_Left").PerformClick()
                    Assert.Equal(-250L, Pos(1))
                    Assert.Equal(-100L, Pos(2))
                    Assert.Equal("-250", C(Of Label)(m, "Label_Position_0").Text)
                    Assert.Equal("Limit：-", C(Of Label)(m, "Label_Limit_0").Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub JogRunsScaledWhileHeldAndRestoresTheSpeed()
        StartDevice()
        Control(Sub(m)
                    C(Of RadioButton)(m, "RadioButton_Jog").Checked = True
                    Dim p = Pos(1)
                    Dim during As String = Nothing
                    Dim b = C(Of Button)(m, "ButtonMoveL_05")
                    After(400, Sub()
                                   during = Ask("?:D,1,D")
                                   Raise(b, "OnMouseUp")
                               End Sub, Sub() Raise(b, "OnMouseDown"))
                    Assert.Equal("D,1,1000,10000,200", during)
                    Assert.Equal("D,1,2000,20000,200", Ask("?:D,1,D"))
                    Assert.True(Pos(1) < p)
                    Assert.Equal(Pos(1).ToString, C(Of Label)(m, "Label_Position_0").Text)
                    p = Pos(1)
                    b = C(Of Button)(m, "ButtonMoveR_2")
                    After(400, Sub()
                                   during = Ask("?:D,2,D")
                                   Raise(b, "OnMouseUp")
                               End Sub, Sub() Raise(b, "OnMouseDown"))
                    Assert.Equal("D,2,4000,40000,200", during)
                    Assert.Equal("D,2,2000,20000,200", Ask("?:D,2,D"))
                    Assert.True(Pos(1) > p)
                End Sub)
    End Sub

    <Fact>
    Public Sub OriginZeroReturnAndStop()
        StartDevice()
        Control(Sub(m)
                    C(Of Button)(m, "Button_Right").PerformClick()
                    C(Of Button)(m, "Button_Set0_0").PerformClick()
                    Assert.Equal(0L, Pos(1))
                    Assert.Equal("0", C(Of Label)(m, "Label_Position_0").Text)
                    C(Of Button)(m, "Button_Right").PerformClick()
                    Assert.Equal(100L, Pos(1))
                    C(Of Button)(m, "Button_Return0_0").PerformClick()
                    Assert.Equal(0L, Pos(1))
                    Assert.Equal("0", C(Of Label)(m, "Label_Position_0").Text)
                    C(Of Button)(m, "Button_Right").PerformClick()
                    C(Of Button)(m, "Button_Origin_0").PerformClick()
                    Assert.Equal(0L, Pos(1))
                    ' stop while moving: 100000 pulses take 5 s at 20000 pulses/s
                    Dim d = C(Of TextBox)(m, "TextBox_Dist_0")
                    d.Text = "100000"
                    Validate(d)
                    Dim sw = Stopwatch.StartNew()
                    After(500, Sub() C(Of Button)(m, "Button_Stop_0").PerformClick(),
                          Sub() C(Of Button)(m, "Button_Right").PerformClick())
                    Assert.True(sw.ElapsedMilliseconds < 4000)
                    Assert.InRange(Pos(1), 1L, 99999L)
                    Assert.Equal("D,1,R", Ask("!:D,1"))
                    Assert.Equal(Pos(1).ToString, C(Of Label)(m, "Label_Position_0").Text)
                    C(Of Button)(m, "Button_Stop_0").PerformClick()
                    Assert.Equal("D,1,R", Ask("!:D,1"))
                    ' Free/Hold pressed during a move, before and after Stop, is refused until the move has ended
                    Dim h = C(Of CheckBox)(m, "CheckBox_Hold_0")
                    Dim shown = Boxes(Sub() After(500, Sub()
                                                           h.Checked = False
                                                           h.Checked = True
                                                           C(Of Button)(m, "Button_Stop_0").PerformClick()
                                                           h.Checked = False
                                                       End Sub,
                                                 Sub() C(Of Button)(m, "Button_Right").PerformClick()))
                    Dim held = Ask("?:D,1,C")
                    Ask("C:A,1")
                    Assert.Empty(shown)
                    Assert.Equal("D,1,1", held)
                End Sub)
    End Sub

    <Fact>
    Public Sub HoldFreeSpeedAndSelection()
        StartDevice()
        Control(Sub(m)
                    C(Of CheckBox)(m, "CheckBoxEnable_2").Checked = False
                    C(Of CheckBox)(m, "CheckBox_Hold_0").Checked = False
                    Assert.Equal("D,1,0", Ask("?:D,1,C"))
                    Assert.Equal("D,2,0", Ask("?:D,2,C"))
                    Assert.Equal("D,3,1", Ask("?:D,3,C"))
                    C(Of CheckBox)(m, "CheckBox_Hold_0").Checked = True
                    Assert.Equal("D,1,1", Ask("?:D,1,C"))
                    For Each n In {"S", "F", "R"}
                        Dim t = C(Of TextBox)(m, "TextSpeed_" & n)
                        t.Text = If(n = "S", "3000", If(n = "F", "30000", "300"))
                        Validate(t)
                    Next
                    C(Of Button)(m, "Button_SpeedSet_0").PerformClick()
                    Assert.Equal("D,1,3000,30000,300", Ask("?:D,1,D"))
                    Assert.Equal("D,3,2000,20000,200", Ask("?:D,3,D"))
                    Assert.Equal("S3000F30000R300", C(Of Label)(m, "Label_Speed_0").Text)
                    Menu(m, "NoneToolStripMenuItem").PerformClick()
                    Assert.False(C(Of CheckBox)(m, "CheckBoxEnable_0").Checked)
                    Assert.False(C(Of CheckBox)(m, "CheckBoxEnable_1").Checked)
                    Menu(m, "AllToolStripMenuItem").PerformClick()
                    For i = 0 To 2
                        Assert.True(C(Of CheckBox)(m, "CheckBoxEnable_" & i).Checked)
                    Next
                    Assert.False(C(Of CheckBox)(m, "CheckBoxEnable_3").Checked)
                    C(Of Button)(m, "Button_SpeedSet_0").PerformClick()
                    Assert.Equal("D,3,3000,30000,300", Ask("?:D,3,D"))
                    Ask("D:A,2000,20000,200")
                End Sub)
    End Sub

    <Fact>
    Public Sub OperationTypeReaddressesTheDevices()
        StartDevice()
        Control(Sub(m)
                    Dim shown As Form = Nothing
                    Modal(Sub() Menu(m, "TypeToolStripMenuItem").PerformClick(),
                          Sub(dlg)
                              shown = dlg
                              C(Of ComboBox)(dlg, "ComboType").SelectedIndex = 0
                              C(Of NumericUpDown)(dlg, "NumID_0").Value = 2
                              C(Of NumericUpDown)(dlg, "NumID_1").Value = 1
                              C(Of Button)(dlg, "OK_Button").PerformClick()
                          End Sub)
                    Assert.Equal("2", C(Of TextBox)(m, "TextBox_ID_0").Text)
                    Assert.True(shown.IsDisposed)
                    Menu(m, "NoneToolStripMenuItem").PerformClick()
                    C(Of CheckBox)(m, "CheckBoxEnable_0").Checked = True
                    Dim p1 = Pos(1), p2 = Pos(2)
                    C(Of Button)(m, "Button_Right").PerformClick()
                    Assert.Equal(p2 + 100, Pos(2))
                    Assert.Equal(p1, Pos(1))
                    Modal(Sub() Menu(m, "TypeToolStripMenuItem").PerformClick(),
                          Sub(dlg)
                              C(Of ComboBox)(dlg, "ComboType").SelectedIndex = 1
                              For i = 0 To 2
                                  C(Of NumericUpDown)(dlg, "NumID_" & i).Value = 1001 + i
                              Next
                              C(Of Button)(dlg, "OK_Button").PerformClick()
                          End Sub)
                    Assert.Equal("SerialNo.:", C(Of Label)(m, "Label_Device_2").Text)
                    Assert.Equal("1003", C(Of TextBox)(m, "TextBox_ID_2").Text)
                    Dim p3 = Pos(3)
                    C(Of Button)(m, "Button_Left").PerformClick()
                    Assert.Equal(p3 - 100, Pos(3))
                    Assert.Equal("Limit：-", C(Of Label)(m, "Label_Limit_2").Text)
                    ' block devices: devices 1 and 2 put into block 2 as its devices 1 and 2
                    Ask("BS:D,1,2,1")
                    Ask("BS:D,2,2,2")
                    Modal(Sub() Menu(m, "TypeToolStripMenuItem").PerformClick(),
                          Sub(dlg)
                              C(Of ComboBox)(dlg, "ComboType").SelectedIndex = 2
                              C(Of NumericUpDown)(dlg, "NumBlock").Value = 2
                              For i = 0 To 2
                                  C(Of NumericUpDown)(dlg, "NumID_" & i).Value = If(i < 2, i + 1, 0)
                              Next
                              C(Of Button)(dlg, "OK_Button").PerformClick()
                          End Sub)
                    Assert.Equal("BlockDev.:", C(Of Label)(m, "Label_Device_0").Text)
                    C(Of CheckBox)(m, "CheckBoxEnable_2").Checked = False
                    p1 = Pos(1)
                    p2 = Pos(2)
                    C(Of Button)(m, "Button_Right").PerformClick()
                    Assert.Equal(p1 + 100, Pos(1))
                    Assert.Equal(p2 + 100, Pos(2))
                    Assert.Equal("Limit：-", C(Of Label)(m, "Label_Limit_1").Text)
                    ' whole block: block 2 (devices 1 and 2) as entered, with the block shown; a speed read after its speed set
                    Modal(Sub() Menu(m, "TypeToolStripMenuItem").PerformClick(),
                          Sub(dlg)
                              C(Of ComboBox)(dlg, "ComboType").SelectedIndex = 3
                              C(Of NumericUpDown)(dlg, "NumBlock").Value = 2
                              C(Of Button)(dlg, "OK_Button").PerformClick()
                          End Sub)
                    Assert.Equal("Block:", C(Of Label)(m, "Label_Device_0").Text)
                    Assert.Equal("2", C(Of TextBox)(m, "TextBox_ID_0").Text)
                    p1 = Pos(1)
                    p2 = Pos(2)
                    p3 = Pos(3)
                    Assert.Empty(Boxes(Sub() C(Of Button)(m, "Button_Right").PerformClick()))
                    Assert.Equal(p1 + 100, Pos(1))
                    Assert.Equal(p2 + 100, Pos(2))
                    Assert.Equal(p3, Pos(3))
                    ' after the move the groups are as Ini left them for this type: only the first axis can be ticked
                    Assert.True(C(Of GroupBox)(m, "GroupBox_1").Enabled)
                    Assert.False(C(Of GroupBox)(m, "GroupBox_2").Enabled)
                    Dim s = C(Of TextBox)(m, "TextSpeed_S")
                    s.Text = "3000"
                    Validate(s)
                    C(Of Button)(m, "Button_SpeedSet_0").PerformClick()
                    Assert.Equal("D,2,3000,20000,200", Ask("?:D,2,D"))
                    Assert.Equal("D,3,2000,20000,200", Ask("?:D,3,D"))
                    Assert.Equal("S3000F20000R200", C(Of Label)(m, "Label_Speed_0").Text)
                    Ask("D:A,2000,20000,200")
                    Ask("BC:A")
                End Sub)
    End Sub

    <Fact>
    Public Sub MemorySwitchesUploadDownloadAndFile()
        Dim w = Start()
        Dim file = Path.Combine(Folder, "ms.csv")
        Dim shown As Form = Nothing
        Modal(Sub() C(Of Button)(w, "MemorySwitch").PerformClick(),
              Sub(ms)
                  shown = ms
                  Dim grid = C(Of DataGridView)(ms, "DataGridView1")
                  Dim box = Boxes(Sub() C(Of Button)(ms, "CmdLoadMemorySw").PerformClick())
                  Assert.Contains("successful", box.Single())
                  Assert.Equal("EVMELIO", grid(1, 0).Value)
                  Assert.Equal("0,0 (Initial State)", grid(1, 4).Value)
                  Assert.Equal("2000,20000,200", grid(1, 7).Value)
                  grid(1, 12).Value = "1"
                  grid(1, 16).Value = "500"
                  grid(1, 6).Value = "0"
                  box = Boxes(Sub() C(Of Button)(ms, "CmdSaveMemorySw").PerformClick())
                  Assert.Contains("successful", box.Single())
                  Assert.Equal("D,1,1", Ask("?:D,1,RD"))
                  Assert.Equal("D,1,500", Ask("?:D,1,OPM"))
                  Assert.Equal("D,1,0", Ask("?:D,1,C"))
                  Ask("C:D,1,1")
                  ' Mono's file dialog window outlives the dialog; disposed here, it is not left to the finalizer
                  Dim dialogs As New List(Of Form)
                  Modal(Sub() Boxes(Sub() Menu(ms, "mnuFileSave").PerformClick()), Sub(dlg)
                                                                                     dialogs.Add(dlg)
                                                                                     ChooseFile(dlg, file, "Save")
                                                                                 End Sub)
                  Dim lines = IO.File.ReadAllLines(file)
                  Assert.Equal({"[MEMSW]", "[DeviceNo.]1", "EVMELIO"}, lines.Take(3).ToArray())
                  Assert.Equal(21, lines.Length)
                  Assert.Equal("1", lines(14))
                  grid(1, 12).Value = "0"
                  Dim opened As List(Of String) = Nothing
                  Modal(Sub() opened = Boxes(Sub() Menu(ms, "mnuFileOpen").PerformClick()), Sub(dlg)
                                                                                                 dialogs.Add(dlg)
                                                                                                 ChooseFile(dlg, file, "Open")
                                                                                             End Sub)
                  For Each d In dialogs
                      d.Dispose()
                  Next
                  Assert.Contains("Opened", opened.Single())
                  Assert.Equal("1", grid(1, 12).Value)
              End Sub)
        ' Left undisposed, the window and the message boxes it owns are finalized at exit, where un-owning them lays the
        ' window out again with fonts already finalized: GDI+ InvalidParameter, exit code 255.
        Assert.True(shown.IsDisposed)
        w.Close()
    End Sub

    <Fact>
    Public Sub TerminalShowsTheReplyAndLeavesReadsWorking()
        Known()
        Ask("A:D,1,777")
        Dim w = Start()
        Modal(Sub() C(Of Button)(w, "Terminal").PerformClick(),
              Sub(term)
                  Dim send = C(Of TextBox)(term, "SendText")
                  Dim shown = C(Of TextBox)(term, "TemTextBox")
                  send.Text = "Q:D,1"
                  After(100, Sub()
                                 WaitFor(Function() shown.Text.Contains("D,1,777"), 5)
                                 C(Of Button)(term, "Command1").PerformClick()
                             End Sub,
                        Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(send, {New KeyEventArgs(Keys.Enter)}))
                  Assert.Contains("Q:D,1" & vbCrLf & "D,1,777", shown.Text)
              End Sub)
        ' opened again and closed with nothing sent
        Modal(Sub() C(Of Button)(w, "Terminal").PerformClick(), Sub(term) C(Of Button)(term, "Command1").PerformClick())
        ControlWindow(w, Sub(m)
                  Assert.Equal("777", C(Of Label)(m, "Label_Position_0").Text)
                  Dim box = Boxes(Sub() C(Of Button)(m, "Button_Return0_0").PerformClick())
                  Assert.Empty(box)
                  Assert.Equal(0L, Pos(1))
              End Sub)
        w.Close()
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowsAndKeepsTheSettings()
        Dim w = Start()
        SetG("CtlType", 2)
        ControlWindow(w, Sub(m)
                  C(Of Button)(m, "Button_Exit").PerformClick()
                  Assert.False(m.Visible)
              End Sub)
        C(Of Button)(w, "End").PerformClick()
        Assert.True(w.IsDisposed)
        Assert.Equal("2", GetSetting("BelmeZo", "IniData", "TORVOVIA_CtlType"))
        Dim again As New RendaTor.FrmStart
        again.Show()
        Assert.Equal(2, G("CtlType"))
        again.Close()
    End Sub

End Class
