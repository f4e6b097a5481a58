''' <summary>The LAN adapter's own settings (frmLAN, frmLANDetail) over its set-up port 9999.</summary>
<Collection("HIT")>
Public Class LanAdapterTests

    <Fact>
    Public Sub SetupStoresTheAddressAndPortAndTheFirstTestPasses()
        Using dev As New Device(extraPort:=9999), d As New Dialogs
            Disconnected()
            Dim shown As String = Nothing
            d.OnShown(Of frmComm)(Sub(c)
                                      c.RadioButtonIF_1.PerformClick()
                                      d.OnShown(Of frmLAN)(Sub(l)
                                                               l.TextHost.Text = "127.0.0.1"
                                                               ' Cancel closes the set-up while its port box is wrong, with no error box.
                                                               d.OnShown(Of frmLANDetail)(Sub(s)
                                                                                              s.TextL_pt.Text = "23"
                                                                                              s.TextL_pt.Focus()
                                                                                              s.CancelButton_Renamed.Focus()
                                                                                              s.CancelButton_Renamed.PerformClick()
                                                                                              s.TextL_pt.Text = CStr(dev.Port)
                                                                                          End Sub)
                                                               l.CmdInitSet.PerformClick()
                                                               d.OnShown(Of frmLANDetail)(Sub(s)
                                                                                              s.TextL_ip.Text = "127.0.0.1"
                                                                                              s.TextL_pt.Text = CStr(dev.Port)
                                                                                              s.OKButton.PerformClick()
                                                                                          End Sub)
                                                               l.CmdInitSet.PerformClick()
                                                               Assert.Equal(CStr(dev.Port), l.TextPort.Text)
                                                               l.CmdGet.PerformClick()
                                                               shown = l.TextPortDisp.Text
                                                               l.OKButton.PerformClick()
                                                           End Sub)
                                      c.ButtonSet.PerformClick()
                                  End Sub)
            Start.ButtonSetPC.PerformClick()
            Assert.Equal(CStr(dev.Port), shown)
            Assert.Contains("Finish setting.", d.Messages.Single())
            ' The first connection test after the set-up.
            d.OnShown(Of frmTest)(Sub(t) t.TestCommand.PerformClick())
            Start.ButtonTest.PerformClick()
            Assert.True(std_IsTestable)
        End Using
    End Sub

End Class
