Imports System.IO

''' <summary>Jobs of the start form: the connection test and the settings file.</summary>
<Collection("HIT")>
Public Class StartTests

    <Fact>
    Public Sub SettingsFileSaveThenLoadRestoresValues()
        Dim f = Global.HITSample.My.MyProject.Forms.frmStart
        f.Show()
        Dim file = Path.Combine(Dialogs.Files, "hit_settings_" & Guid.NewGuid().ToString("N") & ".sgh")
        LAN_RemoteHost = "127.0.0.1" : LAN_RemotePort = 9123
        AxisSpeed(5).FastS(2) = 43210 : AxisDivide(7) = 125
        Using d As New Dialogs
            d.FileDialog(file)
            f.MnuFileSave.PerformClick()
        End Using
        Assert.Contains("[LAN_RemotePort]9123", IO.File.ReadAllText(file))
        LAN_RemotePort = 1 : AxisSpeed(5).FastS(2) = 1 : AxisDivide(7) = 1
        ' Loaded while connected, from the Functions tab (this file, then another program's that is refused): the link is
        ' left untested, so the window returns to the Settings tab.
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            f.TabControl1.SelectedIndex = 1
            d.FileDialog(file)
            f.MnuFileLoad.PerformClick()
            Assert.Equal(0, f.TabControl1.SelectedIndex)
        End Using
        Assert.Equal(9123, LAN_RemotePort)
        Assert.Equal(43210, AxisSpeed(5).FastS(2))
        Assert.Equal(125S, AxisDivide(7))
        ' Another program's settings file (its title in the header) is refused.
        Dim lines = IO.File.ReadAllLines(file)
        lines(0) = "[Program]PGC04Sample(Ver.1.0.0)"
        IO.File.WriteAllLines(file, lines.Select(Function(l) If(l.StartsWith("[LAN_RemotePort]"), "[LAN_RemotePort]1", l)))
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            f.TabControl1.SelectedIndex = 1
            d.FileDialog(file)
            f.MnuFileLoad.PerformClick()
            Assert.Contains("The form of the setting file is wrong.", d.Messages.First())
            Assert.Equal(0, f.TabControl1.SelectedIndex)
        End Using
        Assert.NotEqual(1, LAN_RemotePort)
    End Sub

    <Fact>
    Public Sub VersionBoxNamesTheProgram()
        Using d As New Dialogs
            Start.Show()
            Start.MnuVersion.PerformClick()
            Assert.Contains("HITSample Version", d.Messages.Single())
        End Using
    End Sub

End Class
