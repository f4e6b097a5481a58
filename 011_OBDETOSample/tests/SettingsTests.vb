' Settings saved when the window closes and loaded at the next start, also when a key is missing.
Public Class SettingsTests

    <Fact>
    Public Sub SettingsSurviveARestartAndAMissingKey()
        Using dev As New StandIn("OBDETO-203-HIT")
            Dim main = Session.Open(dev, False)
            Drive(Sub() main.ButtonUnit.PerformClick(),
                  Sub(f)
                      Dim u = CType(f, FrmUnit)
                      u.ComboBox_Axis.SelectedIndex = 0
                      u.RadioButton_MIlli.PerformClick()
                      u.ComboBox_Axis.SelectedIndex = 1
                      u.RadioButton_Micro.PerformClick()
                      u.Button1.PerformClick()
                  End Sub)
            Session.Finish(main)
            ' What a restart forgets, the unit dialog too.
            Mode_Ctl = True : LANobj.PortNum = 1 : UnitStr(0) = "" : UnitStr(1) = "" : Unittype(0) = 0 : Unittype(1) = 0
            Global.OBDETO_Sample.My.MyProject.Forms.FrmUnit = Nothing
            ' The first run of an older setup has no parity saved; the keys after it still load.
            DeleteSetting("BelmeZo", "IniData", "OBDETO_Comm_Parity")
            Dim again As New FrmSample
            again.Show()
            Try
                Assert.False(Mode_Ctl)
                Assert.Equal(dev.Port, LANobj.PortNum)
                Assert.Equal("127.0.0.1", LANobj.Host)
                Assert.Equal("M", UnitStr(0))
                ' The unit dialog shows axis 1 in millimetres and axis 2 in micrometres again, and keeps them.
                Drive(Sub() again.ButtonUnit.PerformClick(),
                      Sub(f)
                          Dim u = CType(f, FrmUnit)
                          Assert.True(u.RadioButton_MIlli.Checked)
                          u.ComboBox_Axis.SelectedIndex = 1
                          Assert.True(u.RadioButton_Micro.Checked)
                          u.Button1.PerformClick()
                      End Sub)
                Assert.Equal("M", UnitStr(0))
                Assert.Equal("U", UnitStr(1))
                Assert.Contains("HIT / LAN 127.0.0.1:" & dev.Port, again.LabelState.Text)
                Assert.True(Session.Connect(again))
            Finally
                UnitStr(0) = "" : UnitStr(1) = "" : Unittype(0) = 0 : Unittype(1) = 0
                Session.Finish(again)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ZeroAmountPerPulseKeepsConversionsFinite()
        Using dev As New StandIn("OBDETO-203-HIT")
            Dim main = Session.Open(dev, False)
            Try
                Drive(Sub() main.ButtonUnit.PerformClick(),
                      Sub(f)
                          Dim u = CType(f, FrmUnit)
                          Type(u.TextBox_Pulse, "0")
                          Assert.Equal("1", u.TextBox_Pulse.Text)
                          u.Button1.PerformClick()
                      End Sub)
                Assert.Equal(1.0, Coeff)
            Finally
                AmountPerPulse = 1 : Coeff = 1
                Session.Finish(main)
            End Try
        End Using
    End Sub
End Class
