' LAN: FrmLANDetail changes the controller's own network settings through the LAN adapter's set-up menu
' on TCP 9999 (of the host typed in FrmLAN), and hands the new address and port back to FrmLAN.
Public Class LanSettingsTests

    ''' <summary>The settings the adapter's menu shows on 9999 (read the way a user at a telnet client would).</summary>
    Private Shared Function MenuSettings() As String
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 9999)
            c.ReceiveTimeout = 3000
            Dim s = c.GetStream()
            Dim b(4095) As Byte
            s.Read(b, 0, b.Length)
            s.Write({13}, 0, 1)
            Threading.Thread.Sleep(300)
            Dim n = s.Read(b, 0, b.Length)
            s.Write(Text.Encoding.ASCII.GetBytes("8" & vbCr), 0, 2)
            Return Text.Encoding.ASCII.GetString(b, 0, n)
        End Using
    End Function

    <Fact>
    Public Sub DetailSettingsAreWrittenToTheAdapter()
        Using dev As New StandIn("OBDETO-203-M2", menu:=True)
            Dim main As New FrmStart
            main.Show()
            Try
                Dim host As String = "", port As String = ""
                Drive(Sub() main.ButtonSetPC.PerformClick(),
                      Sub(f)
                          Dim c = CType(f, FrmComm)
                          c.RadioButtonIF_1.PerformClick()
                          Drive(Sub() c.ButtonSet.PerformClick(),
                                Sub(l)
                                    Dim lan = CType(l, FrmLAN)
                                    lan.TextHost.Text = "127.0.0.1"
                                    Drive(Sub() lan.CmdInitSet.PerformClick(),
                                          Sub(d)
                                              Dim detail = CType(d, FrmLANDetail)
                                              ' The adapter answered on 9999, so its own menu is used.
                                              Assert.False(detail.Frame5.Visible)
                                              detail.TextL_ip.Text = "127.0.0.1"
                                              detail.TextMask.Text = "255.255.0.0"
                                              detail.TextGwip.Text = "127.0.0.254"
                                              detail.TextL_pt.Text = "9100"
                                              detail.OKButton.PerformClick()
                                          End Sub, limit:=60)
                                    host = lan.TextHost.Text
                                    port = lan.TextPort.Text
                                    lan.CancelButton_Renamed.PerformClick()
                                End Sub, limit:=90)
                          c.ButtonExit.PerformClick()
                      End Sub, limit:=120)
                Assert.Contains(Boxes, Function(b) b.Contains("Finish setting."))
                Assert.Equal("127.0.0.1", host)
                Assert.Equal("9100", port)
                Dim shown = MenuSettings()
                Assert.Contains("IP addr 127.000.000.001, gateway 127.000.000.254, netmask bits 16", shown)
                Assert.Contains("Port 9100", shown)
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub
End Class
