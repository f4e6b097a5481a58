''' <summary>The LAN adapter's own settings (frmLAN, frmLANDetail) over its set-up port 9999.</summary>
<Collection("HIT")>
Public Class LanAdapterTests

    <Fact>
    Public Sub ReadPortAsksTheAdapterSetupMenu()
        Using dev As New Device(extraPort:=9999), d As New Dialogs
            Disconnected()
            Interface_Renamed = 3
            Dim shown As String = Nothing
            d.OnShown(Of frmComm)(Sub(c)
                                      d.OnShown(Of frmLAN)(Sub(l)
                                                               l.TextHost.Text = "127.0.0.1"
                                                               Raise(l.CmdGet, "OnClick", EventArgs.Empty)
                                                               shown = l.TextPortDisp.Text
                                                           End Sub)
                                      c.ButtonSet.PerformClick()
                                  End Sub)
            Start.ButtonSetPC.PerformClick()
            Assert.Equal("9004", shown)
        End Using
    End Sub

End Class
