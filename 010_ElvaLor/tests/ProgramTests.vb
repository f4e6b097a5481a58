' Programs in FrmProgram: create, download, upload, run with status, stop, init; ESP/G-code delete.
Public Class ProgramTests

    Private Shared Sub Programs(dev As StandIn, mode As ModeType, act As Action(Of FrmProgram))
        Dim main = Session.Connected(dev, mode)
        Try
            Drive(Sub() main.ButtonProgram.PerformClick(), Sub(f) act(CType(f, FrmProgram)))
        Finally
            Session.Finish(main)
        End Try
    End Sub

    ''' <summary>CreatePrg: length/pitch of axis 1 and the wait, typed into FrmCreatePrg.</summary>
    Private Shared Sub Create(f As FrmProgram, length As String, pitch As String, wait As String)
        Drive(Sub() f.CmdCreatePrg.PerformClick(),
              Sub(c)
                  Dim p = CType(c, FrmCreatePrg)
                  p.TxtInput(0).Text = length
                  p.TxtInput(1).Text = pitch
                  p.TxtInput(4).Text = wait
                  p.CmdDo.PerformClick()
              End Sub)
    End Sub

    <Fact>
    Public Sub CreateDownloadUploadRunAndInit()
        Using dev As New StandIn("OBDETO-203-M2")
            Programs(dev, ModeType.MODE_SHOT,
                Sub(f)
                    Create(f, "300", "100", "1")
                    f.ComboPrgNo.SelectedIndex = 2
                    f.CmdSavePrg.PerformClick()
                    Assert.Equal("Succeeded in downloading the program.", f.StsBar1.Items(0).Text)
                    Assert.Equal("OK", dev.Ask("P:P3"))
                    Assert.Equal("0,100,0,0M,3,1", dev.Ask("P:GET,2"))
                    Assert.Equal("99,0,0,0S,0,0", dev.Ask("P:GET,5"))
                    ' A new empty grid, then the program comes back from the controller.
                    f.CmdNewPrg.PerformClick()
                    f.CmdLoadPrg.PerformClick()
                    Assert.Equal("Uploaded the program.", f.StsBar1.Items(0).Text)
                    Assert.Equal("100", f.DGVGrid(2, 3).Value)
                    Assert.Equal("99", f.DGVGrid(1, 4).Value)
                    f.CmdRunPrg.PerformClick()
                    Assert.Equal("Finished running the program.", f.StsBar1.Items(0).Text)
                    Assert.StartsWith("P300,", dev.Ask("Q:SP"))
                    f.CmdIniPrg.PerformClick()
                    Assert.Equal("END", dev.Ask("P:GET,1"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub InsertPasteFillsTheNewRow()
        Using dev As New StandIn("OBDETO-203-M2")
            Programs(dev, ModeType.MODE_SHOT,
                Sub(f)
                    Create(f, "300", "100", "1")
                    Dim rows = f.DGVGrid.RowCount
                    Dim second = CStr(f.DGVGrid(1, 1).Value)
                    Clipboard.SetText("9" & ControlChars.Tab & "99")
                    ' Pasted above the second row: the copied line fills the new row, the second row moves down unchanged.
                    f.DGVGrid.CurrentCell = f.DGVGrid(1, 1)
                    f.mnuEditInPaste.PerformClick()
                    Assert.Equal(rows + 1, f.DGVGrid.RowCount)
                    Assert.Equal("99", CStr(f.DGVGrid(1, 1).Value))
                    Assert.Equal(second, CStr(f.DGVGrid(1, 2).Value))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramFileSaveAndOpen()
        Using dev As New StandIn("OBDETO-203-M2")
            Dim file = Path.Combine(Path.GetTempPath(), "elvalor-" & Guid.NewGuid().ToString("N") & ".csv")
            Programs(dev, ModeType.MODE_SHOT,
                Sub(f)
                    Create(f, "200", "100", "3")
                    Drive(Sub() f.mnuFileSave.PerformClick(), Sub(d) FileDialogs.Answer(d, file))
                    Assert.Equal("[Plan]", IO.File.ReadAllLines(file)(0))
                    Assert.StartsWith("2,0,100,0,0M,3,3", IO.File.ReadAllLines(file)(2))
                    f.CmdNewPrg.PerformClick()
                    Assert.Equal("", CStr(f.DGVGrid(2, 1).Value))
                    Drive(Sub() f.mnuFileOpen.PerformClick(), Sub(d) FileDialogs.Answer(d, file))
                    Assert.Equal("100", CStr(f.DGVGrid(2, 1).Value))
                    Assert.Equal("99", CStr(f.DGVGrid(1, 3).Value))
                    ' A file without the [Plan] line is refused.
                    IO.File.WriteAllText(file, "1,0,5" & vbCrLf & "2,0,5" & vbCrLf)
                    Boxes.Clear()
                    Drive(Sub() f.mnuFileOpen.PerformClick(), Sub(d) FileDialogs.Answer(d, file))
                    Assert.Contains(Boxes, Function(b) b.Contains("It is invalid file."))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RunShowsStatusAndStops()
        Using dev As New StandIn("OBDETO-203-M2-HIT")
            Programs(dev, ModeType.MODE_HIT,
                Sub(f)
                    Create(f, "600", "30", "2")
                    f.CmdSavePrg.PerformClick()
                    Dim seen As String = ""
                    Dim t = After(400, Sub()
                                           seen = f.LblPrgNo.Text & " " & f.LblPrgLine.Text
                                           f.CmdStopPrg.PerformClick()
                                       End Sub)
                    f.CmdRunPrg.PerformClick()
                    t.Dispose()
                    Assert.StartsWith("Program No.1 Line : ", seen)
                    Assert.Equal("Stopped the program.", f.StsBar1.Items(0).Text)
                    Dim p = CInt(dev.Ask("Q:").Split(","c)(0))
                    Assert.InRange(p, 30, 570)
                    Assert.StartsWith("1,0,", dev.Ask("?:L"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EspProgramIsErasedBeforeItIsWrittenAgain()
        Using dev As New StandIn("OBDETO-203-M2-ESP")
            Programs(dev, ModeType.MODE_ESP,
                Sub(f)
                    Assert.True(f.NumericUDPrgNo.Visible)
                    f.NumericUDPrgNo.Value = 12
                    f.CmdNewPrg.PerformClick()
                    f.DGVGrid(1, 0).Value = "1PR200"
                    f.DGVGrid(1, 1).Value = "2PA-50"
                    f.CmdSavePrg.PerformClick()
                    Assert.Equal("1PR200" & vbCr & vbLf & "2PA-50" & vbCr & vbLf & "END", AskAll(dev, "12LP", 3))
                    ' Written again without erasing: the controller refuses.
                    Boxes.Clear()
                    f.CmdSavePrg.PerformClick()
                    Assert.Contains(Boxes, Function(b) b.Contains("already been saved"))
                    f.CmdNewPrg.PerformClick()
                    f.CmdLoadPrg.PerformClick()
                    Assert.Equal("2PA-50", f.DGVGrid(1, 1).Value)
                    f.CmdRunPrg.PerformClick()
                    Assert.Equal("200.000,-50.000,0.000", dev.Ask("TP"))
                    f.CmdDelPrg.PerformClick()
                    Assert.Equal("END", dev.Ask("12LP"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GcodeProgramDownloadRunAndDelete()
        Using dev As New StandIn("OBDETO-203-M2-GCODE")
            Programs(dev, ModeType.MODE_GCODE,
                Sub(f)
                    f.NumericUDPrgNo.Value = 3
                    f.CmdNewPrg.PerformClick()
                    f.DGVGrid(1, 0).Value = "G91G01 X0.5 F10"
                    f.DGVGrid(1, 1).Value = "G91G01 Y-0.25 F10"
                    f.CmdSavePrg.PerformClick()
                    f.CmdRunPrg.PerformClick()
                    Assert.Equal("0.500000,-0.250000", String.Join(",", dev.Ask("Q:").Split(","c).Take(2)))
                    f.CmdDelPrg.PerformClick()
                    Assert.Equal("END", dev.Ask("PG:G3"))
                End Sub)
        End Using
    End Sub

    ''' <summary>Reads n reply lines to one command (a listing).</summary>
    Private Shared Function AskAll(dev As StandIn, cmd As String, n As Integer) As String
        Dim lines As New List(Of String) From {dev.Ask(cmd)}
        For i = 2 To n
            lines.Add(dev.ReadLine())
        Next
        Return String.Join(vbCrLf, lines)
    End Function
End Class
