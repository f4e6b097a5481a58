' Memory switches over RS-232C: upload, edit, download; the screen needs the HIT command format.
Public Class MemorySwitchTests

    <Fact>
    Public Sub UploadEditDownloadOverSerial()
        Using dev As New StandIn("OBDETO-203-M2", serial:=True)
            Dim main = Session.OpenSerial(dev, ModeType.MODE_SHOT)
            Try
                Assert.True(Session.Connect(main), String.Join(" | ", Boxes))
                Assert.Equal("OK", dev.Ask("MS:SET,3,5,7"))
                Drive(Sub() main.ButtonMemory.PerformClick(),
                      Sub(f)
                          Dim m = CType(f, FrmMemorySw)
                          ' The screen switched the controller to its HIT format.
                          Assert.Equal("HIT", dev.Ask("?:FMT"))
                          m.CmdLoadMemorySw.PerformClick()
                          Assert.Equal("Uploaded MemorySwitch settings.", m.StsBar1.Items(0).Text)
                          Assert.Equal("7", ReadmemorySwitch3(3, 5))
                          ' Table 0, switch 1 from its list: the third choice.
                          m.DGV_0.CurrentCell = m.DGV_0(2, 1)
                          Raise(m.DGV_0, "OnCellClick", New DataGridViewCellEventArgs(2, 1))
                          Assert.True(m.CmbInput.Visible)
                          m.CmbInput.SelectedIndex = 2
                          ' Table 1, switch 2 is typed one above its stored value; text that is no number is not stored.
                          Dim stored = ReadmemorySwitch3(1, 2)
                          m.SSTab1.SelectedIndex = 1
                          m.DGV_1.CurrentCell = m.DGV_1(2, 2)
                          Raise(m.DGV_1, "OnCellClick", New DataGridViewCellEventArgs(2, 2))
                          m.DGV_1(2, 2).Value = "abc"
                          Assert.Equal(stored, ReadmemorySwitch3(1, 2))
                          m.DGV_1(2, 2).Value = "5"
                          m.CmdSaveMemorySw.PerformClick()
                          Assert.Equal("Succeeded in downloading MemorySwitch.", m.StsBar1.Items(0).Text)
                          Assert.Equal("2", dev.Ask("MS:GET,0,1"))
                          Assert.Equal("4", dev.Ask("MS:GET,1,2"))
                          Assert.Equal("7", dev.Ask("MS:GET,3,5"))
                          ' File save and open: [MEMSW] and one line per switch.
                          Dim file = Path.Combine(Path.GetTempPath(), "elvalor-" & Guid.NewGuid().ToString("N") & ".csv")
                          Drive(Sub() m.mnuFileSave.PerformClick(), Sub(d) FileDialogs.Answer(d, file))
                          Dim lines = IO.File.ReadAllLines(file)
                          Assert.Equal("[MEMSW]", lines(0))
                          Assert.Equal(260, lines.Length)
                          lines(2) = "1"
                          IO.File.WriteAllLines(file, lines)
                          Drive(Sub() m.mnuFileOpen.PerformClick(), Sub(d) FileDialogs.Answer(d, file))
                          Assert.Equal("1", ReadmemorySwitch3(0, 1))
                          Assert.Equal("MANUAL", CStr(m.DGV_0(2, 1).Value))
                      End Sub, limit:=60)
                ' Closing puts the controller back into the program's own format.
                Assert.Equal("SHOT_FC", dev.Ask("?:FMT"))
            Finally
                Session.Finish(main)
                Environment.CurrentDirectory = Path.GetTempPath()
            End Try
        End Using
    End Sub
End Class
