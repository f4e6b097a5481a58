''' <summary>Steps 1 to 3 of the start form, and what the connection test refuses.</summary>
<Collection("HIT")>
Public Class CommTests

    <Fact>
    Public Sub LanSettingsFromStep3AreUsedByTheConnectionTest()
        Using dev As New Device, d As New Dialogs
            Disconnected()
            d.OnShown(Of frmComm)(Sub(c)
                                      c.RadioButtonIF_1.PerformClick()
                                      d.OnShown(Of frmLAN)(Sub(l)
                                                               l.TextHost.Text = "127.0.0.1"
                                                               l.TextPort.Text = CStr(dev.Port)
                                                               l.TextTimOut.Text = "5"
                                                               l.OKButton.PerformClick()
                                                           End Sub)
                                      c.ButtonSet.PerformClick()
                                  End Sub)
            Start.ButtonSetPC.PerformClick()
            Assert.Equal(3S, Interface_Renamed)
            Assert.Equal(dev.Port, LANobj.PortNum)
            d.OnShown(Of frmTest)(Sub(t) t.TestCommand.PerformClick())
            Start.ButtonTest.PerformClick()
            Assert.True(std_IsTestable)
            Assert.Equal(5S, LAN_TimeOut)
        End Using
    End Sub

    <Fact>
    Public Sub CancelClosesTheLanSettingsWhileAPortBoxIsWrong()
        Using d As New Dialogs
            Disconnected()
            d.OnShown(Of frmComm)(Sub(c)
                                      c.RadioButtonIF_1.PerformClick()
                                      d.OnShown(Of frmLAN)(Sub(l)
                                                               l.TextPort.Text = "abc"
                                                               l.TextPort.Focus()
                                                               l.CancelButton_Renamed.Focus()
                                                               l.CancelButton_Renamed.PerformClick()
                                                               ' A valid port, so that the dialog closes even if Cancel failed.
                                                               l.TextPort.Text = "9000"
                                                           End Sub)
                                      c.ButtonSet.PerformClick()
                                  End Sub)
            Start.ButtonSetPC.PerformClick()
            ' No error box: the wrong port was not checked.
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SerialSettingsFromStep3AreUsedByTheConnectionTest()
        Using dev As New Device(serial:=True), d As New Dialogs
            Disconnected()
            Interface_Renamed = 1
            d.OnShown(Of frmComm)(Sub(c)
                                      c.RadioButtonIF_0.PerformClick()
                                      d.OnShown(Of RS232C_Settings)(Sub(r)
                                                                        r.TextCommPort.Text = "1"
                                                                        r.RadioButton38400.Checked = True
                                                                        r.RSOKButton.PerformClick()
                                                                    End Sub)
                                      c.ButtonSet.PerformClick()
                                  End Sub)
            Start.ButtonSetPC.PerformClick()
            Assert.Equal(1S, Interface_Renamed)
            Assert.Equal(38400.0, RSobj.Baudrate)
            d.OnShown(Of frmTest)(Sub(t) t.TestCommand.PerformClick())
            Start.ButtonTest.PerformClick()
            Assert.True(std_IsTestable)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnectMenuOpenAndCloseTheLink()
        Using dev As New Device(serial:=True), d As New Dialogs
            Disconnected()
            dev.UseSerial()
            d.OnShown(Of frmTest)(Sub(t)
                                      t.TestConnect_Click(Nothing, EventArgs.Empty)
                                      Assert.True(RSobj.IO_Open_State)
                                      Assert.True(std_IsTestable)
                                      t.TestDisconnect_Click(Nothing, EventArgs.Empty)
                                      Assert.False(RSobj.IO_Open_State)
                                  End Sub)
            Start.ButtonTest.PerformClick()
            Assert.False(std_IsTestable)
        End Using
    End Sub

    <Fact>
    Public Sub AControllerThatIsNotAHitMFailsTheTest()
        Using dev As New Device(model:="PGC04"), d As New Dialogs
            Disconnected()
            dev.UseLan()
            d.OnShown(Of frmTest)(Sub(t)
                                      t.TestCommand.PerformClick()
                                      Assert.True(t.NGPicture.Visible)
                                  End Sub)
            Start.ButtonTest.PerformClick()
            Assert.False(std_IsTestable)
            Assert.Equal(0, Start.TabControl1.SelectedIndex)
            Assert.True(Start.ButtonSetPC.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NoControllerAtTheAddressFailsTheTest()
        Using d As New Dialogs
            Disconnected()
            Interface_Renamed = 3
            LANobj.Host = "127.0.0.1" : LANobj.PortNum = 1
            d.OnShown(Of frmTest)(Sub(t) t.TestCommand.PerformClick())
            Start.ButtonTest.PerformClick()
            Assert.False(std_IsTestable)
        End Using
    End Sub

    <Fact>
    Public Sub UnitChoiceSetsTheUnitType()
        Using d As New Dialogs
            Disconnected()
            d.OnShown(Of FrmUnit)(Sub(u)
                                      u.ComboBox1.SelectedIndex = 1
                                      u.Button1.PerformClick()
                                  End Sub)
            Start.ButtonSetStage.PerformClick()
            Assert.Equal(1S, Unittype)
            Unittype = 0
        End Using
    End Sub

End Class
