' Jobs 4 and 5: programs (upload, download, run with status, stop) and memory switches (upload, download), each
' through the block transfers of the part's own routines (F:PnD / F:PnU, F:MD / F:MU).
Public Class ProgramMemoryTests

    <Fact>
    Public Sub ProgramsDownloadUploadRunAndStop()
        Using dev As New StandIn("OBDETO-203")
            Dim main = Session.Connected(dev, True)
            Try
                Drive(Sub() main.ButtonProgram.PerformClick(),
                      Sub(f)
                          Dim p = CType(f, frmProgram)
                          ' A program with no lines does not run.
                          p.ComboPrgNo.SelectedIndex = 2
                          p.CmdRunPrg.PerformClick()
                          Assert.Equal("Failed to run the program.", p.StsLabel.Text)
                          ' Each line carries its line number, as the controller lists it.
                          p.ComboPrgNo.SelectedIndex = 1
                          p.TextPrg.Text = "1,0,100,0,0M,3,1" & vbCrLf & "2,0,0,50,0M,3,1" & vbCrLf & "3,99,0,0,0S,0,0"
                          p.CmdSavePrg.PerformClick()
                          Assert.Equal("Succeeded in downloading the program.", p.StsLabel.Text)
                          Assert.Equal("OK", dev.Ask("P:P2"))
                          Assert.Equal("0,0,50,0M,3,1", dev.Ask("P:GET,2"))
                          p.TextPrg.Text = ""
                          p.CmdLoadPrg.PerformClick()
                          Assert.Equal("1,0,100,0,0M,3,1" & vbCrLf & "2,0,0,50,0M,3,1" & vbCrLf & "3,99,0,0,0S,0,0" & vbCrLf, p.TextPrg.Text)
                          p.CmdRunPrg.PerformClick()
                          Assert.Equal("Finished running the program.", p.StsLabel.Text)
                          Assert.StartsWith("100,50,0,", dev.Ask("Q:S"))
                          ' A long program, stopped while it runs; the status shows where it is.
                          p.TextPrg.Text = String.Join(vbCrLf, Enumerable.Range(1, 20).Select(Function(n) n & ",0,20,0,0M,3,2"))
                          p.CmdSavePrg.PerformClick()
                          Dim seen = ""
                          Dim t = After(500, Sub()
                                                 seen = p.LblPrgNo.Text & " " & p.LblPrgLine.Text
                                                 p.CmdStopPrg.PerformClick()
                                             End Sub)
                          p.CmdRunPrg.PerformClick()
                          t.Dispose()
                          Assert.StartsWith("Program No.2 Line : ", seen)
                          Assert.Equal("Stopped the program.", p.StsLabel.Text)
                          Assert.StartsWith("2,0,", dev.Ask("?:L"))
                          Assert.InRange(CInt(dev.Ask("Q:S").Split(","c)(0)), 120, 480)
                      End Sub)
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MemorySwitchesUploadEditDownloadOverSerial()
        Using dev As New StandIn("OBDETO-203", serial:=True)
            Dim main = SerialSession.OpenSerial(dev, True)
            Try
                Assert.True(Session.Connect(main), String.Join(" | ", Boxes))
                Assert.Equal("OK", dev.Ask("MS:SET,5,39,12"))
                Drive(Sub() main.ButtonMemory.PerformClick(),
                      Sub(f)
                          Dim m = CType(f, FrmMemory)
                          m.CmdUpload.PerformClick()
                          Assert.Equal("Uploaded the memory switches.", m.StsLabel.Text)
                          ' The block holds the tables one after the other: table 5's No. 39 is value 111.
                          Assert.Equal(158, m.GridMemory.RowCount)
                          Assert.Equal("111", CStr(m.GridMemory(0, 110).Value))
                          Assert.Equal("12", CStr(m.GridMemory(1, 110).Value))
                          m.GridMemory(1, 0).Value = "3"
                          m.CmdDownload.PerformClick()
                          Assert.Equal("Downloaded the memory switches.", m.StsLabel.Text)
                          Assert.Equal("3", dev.Ask("MS:GET,0,0"))
                          Assert.Equal("12", dev.Ask("MS:GET,5,39"))
                          ' A value that is not a number is not sent.
                          m.GridMemory(1, 1).Value = "x"
                          m.CmdDownload.PerformClick()
                          Assert.Equal("No. 2: not a number.", m.StsLabel.Text)
                      End Sub, limit:=60)
            Finally
                Session.Finish(main)
                Environment.CurrentDirectory = Path.GetTempPath()
            End Try
        End Using
    End Sub
End Class
