' Comm settings (RS-232C, LAN, the adapter's set-up on TCP 9999), the model label, the terminal and the Japanese texts,
' each reached from the start window as a user reaches it.

Public Class CommTests
    Inherits Session

    <Fact>
    Public Sub SerialSettingsChoosePortSpeedAndTimeout()
        [When](Of RS232C_Settings)(Sub(rs)
                                       rs.TextCommPort.Text = "2" : Raise(rs, "TextCommPort_Validating", rs.TextCommPort, New CancelEventArgs())
                                       rs.TextTimeOut.Text = "1" : Raise(rs, "TextTimeOut_Validating", rs.TextTimeOut, New CancelEventArgs())
                                       rs.RadioButton9600.Checked = True
                                       rs.RSOKButton.PerformClick()
                                   End Sub)
        [When](Of frmComm)(Sub(c)
                               c.ButtonSet.PerformClick()
                               c.ButtonExit.PerformClick()
                           End Sub)
        Start.ButtonComm.PerformClick()
        Assert.Equal(2, mdlCommon.RSobj.CommPort)
        Assert.Equal(9600.0, mdlCommon.RSobj.Baudrate)
        Assert.Equal(1, mdlCommon.RSobj.TimeOut)
        Assert.False(CBool(Invoke(Start, "LinkReady")))        ' no COM2 here
        Assert.Contains(Messages, Function(m) m.Contains("Communication test error"))
        mdlCommon.RSobj.CommPort = 1
        Assert.True(CBool(Invoke(Start, "LinkReady")))
    End Sub

    <Fact>
    Public Sub UsbModelNamesItsInterface()
        mdlCommon.PGC04_Kind = 34
        Dim c = Global.PGC04Sample.My.MyProject.Forms.frmComm
        c.Show()
        Assert.Equal("USB(RS232C)", c.RadioButtonIF_0.Text)
        c.Dispose()
        mdlCommon.PGC04_Kind = 33
        c = Global.PGC04Sample.My.MyProject.Forms.frmComm
        c.Show()
        Assert.Equal("RS232C", c.RadioButtonIF_0.Text)
    End Sub

    <Fact>
    Public Sub LanSettingsThenStageOverTcp()
        [When](Of frmLAN)(Sub(l)
                              l.TextHost.Text = "127.0.0.1" : l.TextPort.Text = CStr(Dev.Port) : l.TextTimOut.Text = "5"
                              l.OKButton.PerformClick()
                          End Sub)
        [When](Of frmComm)(Sub(c)
                               c.RadioButtonIF_1.PerformClick()
                               c.ButtonSet.PerformClick()
                               c.ButtonExit.PerformClick()
                           End Sub)
        Start.ButtonComm.PerformClick()
        Assert.Equal(3S, mdlCommon.Interface_Renamed)
        Dim main = OpenStage()
        Assert.True(mdlCommon.LANobj.IO_Open_State)
        main.TextMove_3.Text = "300"
        main._CommandMoveR_0_3.PerformClick()
        Assert.Equal(300L, Dev.Position(4))
        Assert.Equal("300", main.Label_Position_3.Text)
    End Sub

    <Fact>
    Public Sub LanReplyTimeoutFailsTheConnect()
        Dim silent As New TcpListener(IPAddress.Loopback, 0)
        silent.Start()
        Try
            mdlCommon.Interface_Renamed = 3
            mdlCommon.LANobj.PortNum = CType(silent.LocalEndpoint, IPEndPoint).Port
            mdlCommon.LANobj.TimeOut = 1
            Dim t = Now
            Assert.False(CBool(Invoke(Start, "LinkReady")))
            Assert.True(Now - t < TimeSpan.FromSeconds(6))
            Assert.Contains(Messages, Function(m) m.Contains("Communication test error"))
        Finally
            silent.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub LanReplyEndingAfterATimeoutIsReadByTheNextRead()
        Dim peer As New TcpListener(IPAddress.Loopback, 0)
        peer.Start()
        Dim lan As New SGLAN With {.Host = "127.0.0.1", .PortNum = CType(peer.LocalEndpoint, IPEndPoint).Port, .TimeOut = 1, .Msg_Show = False}
        Try
            Assert.True(lan.SGIOOpen())
            Dim s = peer.AcceptTcpClient().GetStream()
            Dim slow As New Threading.Thread(Sub()
                                                  For Each c In "1234567"
                                                      s.WriteByte(CByte(AscW(c))) : Threading.Thread.Sleep(250)
                                                  Next
                                              End Sub)
            slow.Start()
            Threading.Thread.Sleep(100)
            Dim reply As Object = ""
            Assert.False(lan.SGIORead(reply))                   ' no delimiter within the time-out
            slow.Join()
            s.Write(Encoding.ASCII.GetBytes(vbCrLf), 0, 2)
            Assert.True(lan.SGIORead(reply))
            Assert.Equal("1234567" & vbCrLf, reply)
        Finally
            lan.SGIOClose()
            peer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AdapterSetupMenuTakesNewAddress()
        Dev.Dispose()
        For tries = 1 To 10                                    ' the adapter's set-up port is fixed: wait while another test holds it
            Using probe As New TcpClient()
                Try
                    probe.Connect("127.0.0.1", 9999)
                Catch ex As SocketException
                    Exit For
                End Try
            End Using
            Threading.Thread.Sleep(1000)
        Next
        Dev = New Device("PGC04", "--tcp 9999")
        Environment.CurrentDirectory = Dev.Dir
        Dim log = Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "IP_PGC04.txt")
        File.Delete(log)
        [When](Of frmLANDetail)(Sub(d)
                                    d.TextL_ip.Text = "127.0.0.2" : d.TextMask.Text = "255.255.0.0" : d.TextGwip.Text = "127.0.0.254"
                                    d.OKButton.PerformClick()
                                End Sub)
        [When](Of frmLAN)(Sub(l)
                              l.TextHost.Text = "127.0.0.1"
                              l.CmdInitSet.PerformClick()
                              Assert.Equal("127.0.0.2", l.TextHost.Text)
                              l.CancelButton_Renamed.PerformClick()
                          End Sub)
        [When](Of frmComm)(Sub(c)
                               c.RadioButtonIF_1.PerformClick()
                               c.ButtonSet.PerformClick()
                               c.ButtonExit.PerformClick()
                           End Sub)
        Start.ButtonComm.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Finish setting."))
        Using menu As New TcpClient("127.0.0.1", 9999)
            Dim s = menu.GetStream()
            s.Write(New Byte() {13}, 0, 1)
            Threading.Thread.Sleep(300)
            Dim buf(4095) As Byte
            Dim shown = System.Text.Encoding.ASCII.GetString(buf, 0, s.Read(buf, 0, buf.Length))
            Threading.Thread.Sleep(200)
            If s.DataAvailable Then shown &= System.Text.Encoding.ASCII.GetString(buf, 0, s.Read(buf, 0, buf.Length))
            Assert.Contains("IP addr 127.000.000.002, gateway 127.000.000.254, netmask bits 16", shown)
        End Using
        Assert.Contains("127.0.0.2 255.255.0.0 127.0.0.254", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub TerminalSendsAndShowsTheReplyThenLaterReadsStillWork()
        ' Closed by the title bar's X, then opened again and closed by its End button: each ends the read at once.
        For Each byX In {True, False}
            Dim shown As String = Nothing
            Dim closed As Date
            [When](Of TerminalForm)(Sub(t)
                                        t.SendText.Text = "?:N"
                                        After(800, Sub()
                                                       shown = t.TemTextBox.Text
                                                       closed = Now
                                                       If byX Then t.Close() Else t.Command1.PerformClick()
                                                   End Sub)
                                        Raise(t, "SendText_KeyDown", t.SendText, New KeyEventArgs(Keys.Enter))
                                    End Sub)
            Start.ButtonTerminal.PerformClick()
            Assert.InRange((Now - closed).TotalSeconds, 0, 1)
            Assert.EndsWith("?:N" & vbCrLf & "PGC-04" & vbCrLf, shown)
        Next
        Dev.Ask("Z:1")
        Dim main = OpenStage()
        Assert.Equal("PGC", main.LabelMode.Text)
    End Sub

    <Fact>
    Public Sub JapaneseOrEnglishTexts()
        mdlCommon.Language = True
        Dim main = OpenStage()
        Assert.Equal("入力", main.MnuInput.Text)
        Assert.Equal("ターミナル", main.MnuTerminal.Text)
        main.Dispose()
        mdlCommon.Language = False
        main = OpenStage()
        Assert.Equal("Input", main.MnuInput.Text)
        Assert.Equal("Terminal", main.MnuTerminal.Text)
    End Sub
End Class
