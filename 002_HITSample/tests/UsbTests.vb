Imports System.IO

''' <summary>The USB link (Interface 2) through the vendor class stand-in. No screen offers USB, so it is
''' reached as a user can: a settings file saved from the start form, with its interface line set to 2.</summary>
<Collection("HIT")>
Public Class UsbTests

    Private Shared Sub ConnectOverUsb(dev As Device, d As Dialogs)
        Dim file = Path.Combine(Dialogs.Files, "hit_usb_" & Guid.NewGuid().ToString("N") & ".sgh")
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
    End Sub

    <Fact>
    Public Sub ConnectionTestAndMoveOverUsb()
        Using dev As New Device, d As New Dialogs
            ConnectOverUsb(dev, d)
            InStageControl(d, Sub(m)
                                  m.TextMove.Text = "250"
                                  m.CommandMoveR(0).PerformClick()
                                  Assert.Equal("250", m.LabelCurpos.Text)
                              End Sub)
            Assert.Empty(d.Messages)
            SGClose()
        End Using
    End Sub

    <Fact>
    Public Sub ALinkLostAtTheLastMemorySwitchChunkKeepsTheDelimiter()
        Using dev As New Device, d As New Dialogs
            ConnectOverUsb(dev, d)
            Assert.True(GetMemorySwitch())
            ' The link is lost while the last chunk, which goes without a delimiter, waits to be sent.
            Dim cut As New Threading.Thread(Sub()
                                                Dim limit = Now.AddSeconds(20)
                                                Do Until USBobj.Delimiter = "" OrElse Now > limit
                                                    Threading.Thread.Sleep(1)
                                                Loop
                                                USBobj.SGIOClose()
                                            End Sub)
            cut.Start()
            Assert.False(SetMemorySwitch())
            cut.Join()
            ' Later commands go out with the delimiter again.
            Assert.Equal(vbCrLf, USBobj.Delimiter)
        End Using
    End Sub

End Class
