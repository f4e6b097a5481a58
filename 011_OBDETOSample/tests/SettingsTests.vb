' Job 6: settings saved when the window closes and loaded at the next start, also when a key is missing.
Public Class SettingsTests

    <Fact>
    Public Sub SettingsSurviveARestartAndAMissingKey()
        Using dev As New StandIn("OBDETO-203-HIT")
            Dim main = Session.Open(dev, False)
            UnitStr(1) = "U"
            Session.Finish(main)
            Mode_Ctl = True : LANobj.PortNum = 1 : UnitStr(1) = ""
            ' The first run of an older setup has no parity saved; the keys after it still load.
            DeleteSetting("BelmeZo", "IniData", "OBDETO_Comm_Parity")
            Dim again As New FrmSample
            again.Show()
            Try
                Assert.False(Mode_Ctl)
                Assert.Equal(dev.Port, LANobj.PortNum)
                Assert.Equal("127.0.0.1", LANobj.Host)
                Assert.Equal("U", UnitStr(1))
                Assert.Contains("HIT / LAN 127.0.0.1:" & dev.Port, again.LabelState.Text)
                Assert.True(Session.Connect(again))
            Finally
                UnitStr(1) = ""
                Session.Finish(again)
            End Try
        End Using
    End Sub
End Class
