' The start window's set-up jobs: choose controller, comm settings (RS-232C, LAN, the LAN adapter's network set-up),
' settings file save/load, version, end.
Imports System.ComponentModel

Public Class SettingsTests
    Inherits Session

    <Fact>
    Public Sub SerialSettingsAreTakenOnlyOnOk()
        [When](Of frmComm)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                               Raise(f, "ButtonSet_Click")
                                                               Raise(f, "ButtonSet_Click")
                                                               Raise(f, "ButtonExit_Click")
                                                           End Sub)))
        [When](Of RS232C_Settings)(Sub(f)
                                       f.RadioButton9600.Checked = True
                                       f.TextCommPort.Text = "2"
                                       Raise(f, "TextCommPort_Validating", f.TextCommPort, New CancelEventArgs())
                                       Raise(f, "RSOKButton_Click")
                                   End Sub)
        [When](Of RS232C_Settings)(Sub(f)
                                       f.RadioButton19200.Checked = True
                                       Raise(f, "RSCancelButton_Click")
                                   End Sub)
        Raise(Start, "ButtonSetPC_Click")
        Assert.Equal(9600.0, mdlCommon.RSobj.Baudrate)
        Assert.Equal(2, mdlCommon.RSobj.CommPort)
        Assert.False(ConnectTest())                              ' COM2 is not there
    End Sub

    ''' <summary>LAN as a user with a settings file chooses it (the comm dialog's LAN choice is hidden, and the program
    ''' starts on RS-232C): File, Load setting file, a file with the LAN interface.</summary>
    Private Sub LoadLanFile(host As String, port As Integer)
        Dim file = Path.Combine(Dev.Dir, "lan.evnodor")
        IO.File.WriteAllLines(file, {"[Program]" & Global.EvriVio.My.MyProject.Application.Info.Title & "(Ver.1.0.0)", "[Interface]3", "[LAN_RemoteHost]" & host, "[LAN_RemotePort]" & port})
        AnswerFileDialog(file)
        Start.MnuFileLoad.PerformClick()
        Assert.True(mdlCommon.Interface_Renamed = 3, String.Join("; ", Messages))
    End Sub

    <Fact>
    Public Sub LanSettingsReachTheControllerOverTcp()
        LoadLanFile("10.0.0.9", 1)                               ' frmLAN then edits what the file gave
        [When](Of frmComm)(Sub(f)
                               Raise(f, "ButtonSet_Click")
                               Raise(f, "ButtonExit_Click")
                           End Sub)
        Dim shown As String = Nothing
        [When](Of frmLAN)(Sub(f)
                              shown = f.TextHost.Text
                              f.TextHost.Text = "127.0.0.1" : f.TextPort.Text = CStr(Dev.Port) : f.TextTimOut.Text = "5"
                              Raise(f, "OKButton_Click")
                          End Sub)
        Raise(Start, "ButtonSetPC_Click")
        Assert.Equal("10.0.0.9", shown)
        Assert.Equal(Dev.Port, mdlCommon.LANobj.PortNum)
        Dev.Ask("M:,+250000,")
        Dim main = OpenStage()
        Assert.Equal("2.5", main.Label_Position_1.Text)
    End Sub

    Private Sub SetUpAdapter()
        LoadLanFile("127.0.0.1", 9004)
        [When](Of frmComm)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                               Raise(f, "ButtonSet_Click")
                                                               Raise(f, "ButtonExit_Click")
                                                           End Sub)))
        [When](Of frmLAN)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                              Raise(f, "CmdInitSet_Click")
                                                              Raise(f, "OKButton_Click")
                                                          End Sub)))
        [When](Of frmLANDetail)(Sub(f)
                                    f.TextL_ip.Text = "127.0.0.1" : f.TextMask.Text = "255.255.0.0" : f.TextGwip.Text = "127.0.0.254"
                                    f.TextL_pt.Text = "9100" : f.TextIP(2).Text = "10.0.0.3"
                                    f.BeginInvoke(New Action(Sub() Raise(f, "OKButton_Click")))
                                End Sub)
        Raise(Start, "ButtonSetPC_Click")
    End Sub

    <Fact>
    Public Sub AdapterNetworkIsSetThroughItsSetupMenu()
        Dev.Dispose()
        Dev = New Device(extraPorts:="--tcp 9999")
        SetUpAdapter()
        Assert.Equal("127.0.0.1", mdlCommon.LAN_l_ip)
        Assert.Equal("9100", mdlCommon.LAN_l_pt)
    End Sub

    Private Shared Function Listening(port As Integer) As Boolean
        Try
            Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    <Fact>
    Public Sub AdapterNetworkIsSetOverTelnetWhenNoSetupMenuAnswers()
        Assert.True(PumpUntil(Function() Not Listening(9999), 5000),
                    "port 9999 must be free: the telnet set-up is used only when no set-up menu answers there")
        Dev.Dispose()
        Dev = New Device(extraPorts:="--tcp 23")
        SetUpAdapter()
        Assert.Contains(Messages, Function(m) m.Contains("Finish setting."))
        Assert.Equal("9100", mdlCommon.LAN_l_pt)
        Assert.Equal("10.0.0.3", mdlCommon.LAN_ip(2))
    End Sub

    <Fact>
    Public Sub SettingsFileSavesAndLoadsBack()
        Dim file = Path.Combine(Dev.Dir, "bench.evnodor")
        Assert.True(ConnectTest())
        mdlCommon.LAN_RemoteHost = "127.0.0.1" : mdlCommon.LAN_RemotePort = 9123
        mdlControl.CmdTimOut = 45
        AnswerFileDialog(file)
        Start.MnuFileSave.PerformClick()
        Assert.Contains("[Comm_Settings]38400,N,8,1", IO.File.ReadAllText(file))
        mdlCommon.LAN_RemoteHost = "10.1.1.1" : mdlCommon.LAN_RemotePort = 1 : mdlControl.CmdTimOut = 30
        AnswerFileDialog(file)
        Start.MnuFileLoad.PerformClick()
        Assert.Equal("127.0.0.1", mdlCommon.LANobj.Host)
        Assert.Equal(9123, mdlCommon.LANobj.PortNum)
        Assert.Equal(45, mdlControl.CmdTimOut)
        Assert.False(mdlCommon.std_IsTestable)                  ' a loaded file needs a new test
        Assert.Equal(0, Start.TabControl1.SelectedIndex)         ' so the window is back on its Settings tab
        Assert.False(mdlCommon.RSobj.PortOpen)
        Assert.True(ConnectTest())
    End Sub

    <Fact>
    Public Sub SettingsFileOfAnotherProgramIsRefused()
        Dim file = Path.Combine(Dev.Dir, "other.evnodor")
        IO.File.WriteAllLines(file, {"[Program]OtherTool(Ver.1.0.0)", "[Comm_Port]7"})
        AnswerFileDialog(file)
        Start.MnuFileLoad.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("The form of the setting file is wrong."))
        Assert.Equal(1, mdlCommon.RSobj.CommPort)
    End Sub

    <Fact>
    Public Sub VersionAndEnd()
        Start.MnuVersion.PerformClick()
        Assert.True(PumpUntil(Function() Messages.Any(Function(m) m.Contains("EvriVio Version 1.0.4"))))
        Raise(Start, "ButtonEnd_Click")
        Assert.True(Start.IsDisposed OrElse Not Start.Visible)
    End Sub

    <Fact>
    Public Sub ChooseControllerHandsOverToTheLauncher()
        ' The launcher goes beside the program as My.Application sees it (the runner's folder when the runner is the
        ' entry assembly), only for this test.
        Dim launcher = Path.Combine(Global.EvriVio.My.MyProject.Application.Info.DirectoryPath, "ValteFen.exe")
        Dim placed = Not IO.File.Exists(launcher)
        If placed Then IO.File.Copy(Path.Combine(Device.Root(), "bin", "ValteFen.exe"), launcher)
        Try
            Dim before = Process.GetProcesses().Select(Function(p) p.Id).ToList()
            Raise(Start, "ButtonSetDrive_Click")
            Assert.True(Start.IsDisposed OrElse Not Start.Visible)
            Dim launched As Integer = 0
            PumpUntil(Function()
                          For Each id In Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit))
                              If before.Contains(CInt(id)) Then Continue For
                              Try
                                  Dim cmd = IO.File.ReadAllText("/proc/" & id & "/cmdline").Replace(ChrW(0), " ")
                                  If cmd.Contains("ValteFen.exe") AndAlso cmd.Contains("/MID=35") Then launched = CInt(id)
                              Catch ex As IOException
                              End Try
                          Next
                          Return launched <> 0
                      End Function, 10000)
            Assert.True(launched <> 0, String.Join("; ", Messages))
            Process.GetProcessById(launched).Kill()
        Finally
            If placed Then IO.File.Delete(launcher)
        End Try
    End Sub
End Class
