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
        Using d As New Dialogs
            d.FileDialog(file)
            f.MnuFileLoad.PerformClick()
        End Using
        Assert.Equal(9123, LAN_RemotePort)
        Assert.Equal(43210, AxisSpeed(5).FastS(2))
        Assert.Equal(125S, AxisDivide(7))
    End Sub

    <Fact>
    Public Sub StageControlSavesThroughTheSameSettingsFile()
        Dim file = Path.Combine(Dialogs.Files, "hit_settings_" & Guid.NewGuid().ToString("N") & ".sgh")
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            AxisSpeed(3).SlowS(1) = 321
            InStageControl(d, Sub(m)
                                  d.FileDialog(file)
                                  m.mnuFileSave_Click(Nothing, EventArgs.Empty)
                              End Sub)
        End Using
        Assert.Contains("[--SlowS(1)]321", IO.File.ReadAllText(file))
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
