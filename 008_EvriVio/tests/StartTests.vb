' The start window's connection test and the test dialog's disconnect.
Public Class StartTests
    Inherits Session

    <Fact>
    Public Sub ConnectTestNamesTheControllerAndOpensTheFunctions()
        Assert.True(ConnectTest(), String.Join("; ", Messages))
        Assert.Equal(1, Start.TabControl1.SelectedIndex)
        Assert.False(Start.ButtonSetPC.Enabled)
        [When](Of frmTest)(Sub(f)
                               Raise(f, "ButtonDisconnect_Click")
                               Raise(f, "OKButton_Click")
                           End Sub)
        Raise(Start, "ButtonTest_Click")
        Assert.False(mdlCommon.std_IsTestable)
        Assert.False(mdlCommon.RSobj.PortOpen)
        Assert.True(Start.ButtonSetPC.Enabled)
    End Sub

    <Fact>
    Public Sub ConnectTestRefusesAnotherController()
        Dev.Dispose()
        Dev = New Device("PGC04")                               ' answers ?:N with its own name
        Environment.CurrentDirectory = Dev.Dir
        Assert.False(ConnectTest())
        Assert.False(mdlCommon.RSobj.PortOpen)
        Assert.Equal(0, Start.TabControl1.SelectedIndex)
    End Sub
End Class
