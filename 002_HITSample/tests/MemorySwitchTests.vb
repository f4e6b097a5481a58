''' <summary>Memory switches (frmMemorySw), and the SHOT dialect the controller takes from them.</summary>
<Collection("HIT")>
Public Class MemorySwitchTests

    <Fact>
    Public Sub DownloadedSwitchesAreReadBackAndSwitchTheDialect()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            d.OnShown(Of frmMemorySw)(Sub(w)
                                          w.ButtonUpload.PerformClick()
                                          Assert.Equal("1", CStr(w.GridMS.Rows(0).Cells(1).Value))
                                          w.GridMS.Rows(0).Cells(1).Value = "0"
                                          w.GridMS.Rows(99).Cells(1).Value = "1234"
                                          w.ButtonDownload.PerformClick()
                                      End Sub)
            Start.ButtonMemory.PerformClick()
            Assert.Contains("MemorySwitch was downloaded.", d.Messages.Single())
            MS_Data(100) = 0
            Assert.True(GetMemorySwitch())
            Assert.Equal(1234, ReadMemorySwitch(100))
            InStageControl(d, Sub(m)
                                  Assert.Equal("SHOT", m.LabelMode.Text)
                                  Assert.False(m.Option_CH(4).Enabled)
                                  m.Option_CH(3).Checked = True
                                  m.TextMove.Text = "700"
                                  m.CommandMoveR(1).PerformClick()
                                  Assert.Equal("700", m.LabelCurpos.Text)
                                  m.ComboMove.SelectedIndex = 1
                                  m.TextMove.Text = "100"
                                  m.CommandMoveL(0).PerformClick()
                                  Assert.Equal("-100", m.LabelCurpos.Text)
                                  m.CommandOrigin.PerformClick()
                                  Assert.Equal(0, AxesCtl(4).GetPosition())
                              End Sub)
            Assert.Single(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AValueThatIsNotAWholeNumberIsNotDownloaded()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            d.OnShown(Of frmMemorySw)(Sub(w)
                                          ' Nothing uploaded or typed yet: nothing to download.
                                          w.ButtonDownload.PerformClick()
                                          Assert.Same(w.GridMS.Rows(0).Cells(1), w.GridMS.CurrentCell)
                                          w.ButtonUpload.PerformClick()
                                          w.GridMS.Rows(4).Cells(1).Value = "1.5"
                                          w.ButtonDownload.PerformClick()
                                          Assert.Same(w.GridMS.Rows(4).Cells(1), w.GridMS.CurrentCell)
                                      End Sub)
            Start.ButtonMemory.PerformClick()
            Assert.Equal(2, d.Messages.Count)
            Assert.Contains("MS1", d.Messages(0))
            Assert.Contains("MS5", d.Messages(1))
            Assert.True(GetMemorySwitch())
            Assert.Equal(1, ReadMemorySwitch(1))
            Assert.Equal(0, ReadMemorySwitch(5))
        End Using
    End Sub

End Class
