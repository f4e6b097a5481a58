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

End Class
