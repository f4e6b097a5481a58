' Jobs 1, 3, 5 and 7 of the main window: choose controller, units, settings file and registry, version, end, terminal.
Public Class MainWindowTests

    <Fact>
    Public Sub ChooseControllerGoesBackToTheLauncher()
        ' A stand-in launcher in the program's folder (as the program sees it) records the arguments it was started with.
        Dim launcher = Path.Combine(ElvaLor.My.MyProject.Application.Info.DirectoryPath, "ValteFen.exe")
        Dim record = Path.Combine(Path.GetTempPath(), "elvalor-" & Guid.NewGuid().ToString("N") & ".txt")
        Dim existed = File.Exists(launcher)
        If Not existed Then
            File.WriteAllText(launcher, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & record & "'" & vbLf)
            Process.Start("chmod", "+x """ & launcher & """").WaitForExit()
        End If
        Try
            Boxes.Clear()
            Dim main As New FrmStart
            main.Show()
            ' As started by the launcher (/MID=47), which shows the button.
            main.ButtonSetDrive.Visible = True
            Drive(Sub() main.ButtonSetDrive.PerformClick())
            Assert.True(main.IsDisposed)
            Assert.DoesNotContain(Boxes, Function(b) b.Contains("Can not start"))
            If Not existed Then
                Assert.True(WaitFor(Function() File.Exists(record) AndAlso File.ReadAllText(record).Trim() <> ""))
                Assert.Equal("/MID=47", File.ReadAllText(record).Trim())
            End If
        Finally
            If Not existed Then File.Delete(launcher)
        End Try
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub UnitsChangeWhatAMoveSends(hit As Boolean)
        Using dev As New StandIn(If(hit, "OBDETO-203-M2-HIT", "OBDETO-203-M2"))
            Dim main = Session.Open(dev, If(hit, ModeType.MODE_HIT, ModeType.MODE_SHOT))
            Try
                Drive(Sub() main.ButtonSetStage.PerformClick(),
                      Sub(f)
                          Dim u = CType(f, FrmUnit)
                          u.ComboBox_Axis.SelectedIndex = 0
                          u.RadioButton_MIlli.PerformClick()
                          u.ComboBox_Axis.SelectedIndex = 2
                          u.RadioButton_URad.PerformClick()
                          u.Button1.PerformClick()
                      End Sub)
                Assert.Equal("M", UnitStr(0))
                Assert.Equal("V", UnitStr(2))
                ' Opened again, the screen shows what was chosen.
                Drive(Sub() main.ButtonSetStage.PerformClick(),
                      Sub(f)
                          Dim u = CType(f, FrmUnit)
                          u.ComboBox_Axis.SelectedIndex = 2
                          Assert.True(u.RadioButton_URad.Checked)
                          ' Two units of travel per pulse: a move sends half the amount, and positions show in the unit.
                          Type(u.TextBox_Pulse, "2")
                          u.Button1.PerformClick()
                      End Sub)
                Assert.True(Session.Connect(main))
                Drive(Sub() main.ButtonControl.PerformClick(),
                      Sub(f)
                          Dim a = CType(f, AxisCtlForm2)
                          Assert.Equal("mm", a.Label_PosiUnit_0.Text)
                          StageShotTests.OnlyAxis1(a)
                          a.TextBox_Dist_0.Text = "0.5"
                          a.Button_Right.PerformClick()
                          Assert.StartsWith("250,", dev.Ask(If(hit, "Q:", "Q:S")))
                          Assert.Equal("0.5", a.Label_Position_0.Text)
                      End Sub)
                ' Opened again, the window shows the position in the unit too.
                Drive(Sub() main.ButtonControl.PerformClick(),
                      Sub(f) Assert.Equal("0.5", CType(f, AxisCtlForm2).Label_Position_0.Text))
            Finally
                UnitStr(0) = "P" : UnitStr(2) = "P"
                AmountPerPulse = 1 : Coeff = 1
                Session.Finish(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UnitDialogKeepsTheEspCodeOfAPulseAxis()
        Using dev As New StandIn("OBDETO-203-M2-ESP")
            Dim main = Session.Open(dev, ModeType.MODE_ESP)
            Try
                Drive(Sub() main.ButtonSetStage.PerformClick(),
                      Sub(f)
                          Dim u = CType(f, FrmUnit)
                          u.ComboBox_Axis.SelectedIndex = 0
                          u.RadioButton_MIlli.PerformClick()
                          u.ComboBox_Axis.SelectedIndex = 1
                          u.NumericUpDown1.Value = 8
                          ' Back to axis 1 and again to axis 2, whose unit is pulse: its ESP code stays.
                          u.ComboBox_Axis.SelectedIndex = 0
                          u.ComboBox_Axis.SelectedIndex = 1
                          Assert.Equal(8D, u.NumericUpDown1.Value)
                          u.Button1.PerformClick()
                      End Sub)
                Assert.Equal(8, UnitType_ESP_Mode(1))
            Finally
                UnitStr(0) = "P" : Unittype(0) = 0 : UnitType_ESP_Mode(1) = 0
                Session.Finish(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SettingsFileRegistryVersionAndEnd()
        Using dev As New StandIn("OBDETO-203-M2")
            Dim file = Path.Combine(Path.GetTempPath(), "elvalor-" & Guid.NewGuid().ToString("N") & ".shr")
            Dim main = Session.Open(dev, ModeType.MODE_HIT)
            Dim write = GetType(FrmStart).GetMethod("WriteSetFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim read = GetType(FrmStart).GetMethod("ReadSetFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Saved through the menu's routine, changed, and read back.
            LAN_RemoteHost = "127.0.0.1" : LAN_RemotePort = dev.Port
            write.Invoke(main, {file})
            Assert.StartsWith("[Program]" & ElvaLor.My.MyProject.Application.Info.Title & "(Ver.", IO.File.ReadAllLines(file)(0))
            Assert.True(Session.Connect(main))
            Mode_Ctl = ModeType.MODE_ESP : LAN_RemotePort = 1
            ' Loaded through the menu while connected: the link is closed, and the window goes back to the Settings tab.
            Drive(Sub() main.MnuFileLoad.PerformClick(), Sub(d) FileDialogs.Answer(d, file))
            Assert.Equal(ModeType.MODE_HIT, Mode_Ctl)
            Assert.Equal(dev.Port, LAN_RemotePort)
            Assert.Equal(0, main.TabControl1.SelectedIndex)
            ' A file of another program is refused and changes nothing.
            IO.File.WriteAllText(file, "[Program]Other(Ver.1.0.0)" & vbCrLf & "[Mode_Ctl]3" & vbCrLf)
            Boxes.Clear()
            Drive(Sub() read.Invoke(main, {file}))
            Assert.Contains(Boxes, Function(b) b.Contains("The form of the setting file is wrong."))
            Assert.Equal(ModeType.MODE_HIT, Mode_Ctl)
            Drive(Sub() main.MnuVersion.PerformClick())
            Assert.Contains(Boxes, Function(b) b.Contains("ElvaLor Version 1.0.0"))
            ' End saves to the registry; the next start reads it back.
            main.ButtonEnd.PerformClick()
            Assert.True(main.IsDisposed)
            Mode_Ctl = ModeType.MODE_SHOT
            LANobj.PortNum = 1
            Dim again As New FrmStart
            again.Show()
            Try
                Assert.Equal(ModeType.MODE_HIT, Mode_Ctl)
                Assert.Equal(dev.Port, LANobj.PortNum)
                Drive(Sub() again.ButtonSetPC.PerformClick(),
                      Sub(f) Drive(Sub() CType(f, FrmComm).ButtonSet.PerformClick(),
                                   Sub(l) Assert.Equal(dev.Port.ToString(), CType(l, FrmLAN).TextPort.Text)))
            Finally
                Session.Finish(again)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TerminalSendsAndTheConnectionStaysUsable()
        Using dev As New StandIn("OBDETO-203-M2")
            Dim main = Session.Connected(dev, ModeType.MODE_SHOT)
            Try
                ' Closed by the title bar's X, then opened again and closed by its close button: each ends the read at once.
                For Each byX In {True, False}
                    Dim shown As String = ""
                    Dim closed As Date
                    Drive(Sub() main.ButtonTerminal.PerformClick(),
                          Sub(f)
                              Dim t = CType(f, TerminalForm)
                              ' Each Enter keeps reading replies until the terminal closes; the next line is typed meanwhile.
                              Dim typeLine = Sub(line As String)
                                                 t.SendText.Text = line
                                                 Raise(t.SendText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                             End Sub
                              Dim timers = {After(300, Sub() typeLine("G")), After(600, Sub() typeLine("*IDN?")),
                                            After(900, Sub()
                                                           shown = t.TemTextBox.Text
                                                           closed = Now
                                                           If byX Then t.Close() Else t.Command1.PerformClick()
                                                       End Sub)}
                              typeLine("M:1+P40")
                              For Each x In timers : x.Dispose() : Next
                          End Sub)
                    Assert.Contains("STANDIN,OBDETO-203-M2", shown)
                    Assert.Contains("OK", shown)
                    Assert.InRange((Now - closed).TotalSeconds, 0, 1)
                Next
                ' Later commands still read their replies.
                Drive(Sub() main.ButtonControl.PerformClick(),
                      Sub(f) Assert.Equal("80", CType(f, AxisCtlForm2).Label_Position_0.Text))
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub
End Class
