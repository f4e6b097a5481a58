''' <summary>The USB link (Interface 2, as frmMain's /USB menu picks it) through the vendor class stand-in.</summary>
<Collection("HIT")>
Public Class UsbTests

    <Fact>
    Public Sub ConnectionTestAndMoveOverUsb()
        Using dev As New Device, d As New Dialogs
            Environment.SetEnvironmentVariable("HIT_USB_PORT", CStr(dev.Port))
            Disconnected()
            Interface_Renamed = 2
            d.OnShown(Of frmComm)(Sub(c)
                                      d.OnShown(Of USB_Settings)(Sub(u)
                                                                     u.TimOutText.Text = "3"
                                                                     u.USBOKButton.PerformClick()
                                                                 End Sub)
                                      c.ButtonSet.PerformClick()
                                  End Sub)
            Start.ButtonSetPC.PerformClick()
            Assert.Equal(3, USBobj.TimeOut)
            d.OnShown(Of frmTest)(Sub(t) t.TestCommand.PerformClick())
            Start.ButtonTest.PerformClick()
            Assert.True(std_IsTestable)
            d.Messages.Clear()
            InStageControl(d, Sub(m)
                                  m.TextMove.Text = "250"
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.Equal("250", m.LabelCurpos.Text)
                              End Sub)
            Assert.Empty(d.Messages)
            SGClose()
            Interface_Renamed = 3
        End Using
    End Sub

End Class
