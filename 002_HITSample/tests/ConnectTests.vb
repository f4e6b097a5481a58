''' <summary>Step 4: the connection test and the Connect/Disconnect menu of frmTest.</summary>
<Collection("HIT")>
Public Class ConnectTests

    <Fact>
    Public Sub ConnectionTestOverLanOpensFunctionsTab()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            Assert.Equal(1, Start.TabControl1.SelectedIndex)
            Assert.False(Start.ButtonSetPC.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnectMenuKeepAndCloseTheLanLink()
        Using dev As New Device, d As New Dialogs
            Disconnected()
            dev.UseLan()
            d.OnShown(Of frmTest)(Sub(t)
                                      t.TestConnect_Click(Nothing, EventArgs.Empty)
                                      Assert.True(LANobj.IO_Open_State)
                                      t.TestDisconnect_Click(Nothing, EventArgs.Empty)
                                      Assert.True(t.OFFPicture.Visible)
                                      ' A passed test leaves the link open; Connect then keeps it for Disconnect.
                                      t.TestCommand.PerformClick()
                                      Assert.True(t.OKPicture.Visible)
                                      t.TestConnect_Click(Nothing, EventArgs.Empty)
                                      Assert.True(LANobj.IO_Open_State)
                                      t.TestDisconnect_Click(Nothing, EventArgs.Empty)
                                      Assert.True(t.OFFPicture.Visible)
                                  End Sub)
            Start.ButtonTest.PerformClick()
            Assert.False(std_IsTestable)
        End Using
    End Sub

End Class
