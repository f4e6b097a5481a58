Imports System.IO

''' <summary>The USB link (Interface 2) through the vendor class stand-in. No screen offers USB, so it is
''' reached as a user can: a settings file saved from the start form, with its interface line set to 2.</summary>
<Collection("HIT")>
Public Class UsbTests

    <Fact>
    Public Sub ConnectionTestAndMoveOverUsb()
        Dim file = Path.Combine(Dialogs.Files, "hit_usb_" & Guid.NewGuid().ToString("N") & ".sgh")
        Using dev As New Device, d As New Dialogs
            Environment.SetEnvironmentVariable("HIT_USB_PORT", CStr(dev.Port))
            Disconnected()
            d.FileDialog(file)
            Start.MnuFileSave.PerformClick()
            IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Select(Function(l) If(l.StartsWith("[Interface]"), "[Interface]2", l)))
            d.FileDialog(file)
            Start.MnuFileLoad.PerformClick()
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
        End Using
    End Sub

End Class
