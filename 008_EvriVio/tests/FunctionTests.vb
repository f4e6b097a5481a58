' The Functions tab's jobs besides the stage window: terminal, programs 0-9, memory switches.
Public Class FunctionTests
    Inherits Session

    <Fact>
    Public Sub TerminalShowsTheReplyAndReadsWorkAfterItCloses()
        Assert.True(ConnectTest())
        ' Closed by the title bar's X, then opened again and closed by its button: each ends the read at once.
        For Each byX In {True, False}
            Dim term As TerminalForm = Nothing
            Dim closed As Date
            [When](Of TerminalForm)(Sub(f)
                                        term = f
                                        f.SendText.Text = "?:N"
                                        Threading.Tasks.Task.Run(Sub()
                                                                     Threading.Thread.Sleep(800)
                                                                     f.BeginInvoke(New Action(Sub()
                                                                                                  closed = Now
                                                                                                  If byX Then f.Close() Else Raise(f, "Command1_Click")
                                                                                              End Sub))
                                                                     ' A read still running 2 s on is ended by the button, so the test fails, not hangs.
                                                                     Threading.Thread.Sleep(2000)
                                                                     If Not f.IsDisposed Then f.BeginInvoke(New Action(Sub() Raise(f, "Command1_Click")))
                                                                 End Sub)
                                        ' Enter and the close come through the dialog's own message loop (Mono ticks no timer inside it).
                                        f.BeginInvoke(New Action(Sub() Raise(f, "SendText_KeyDown", f.SendText, New KeyEventArgs(Keys.Enter))))
                                    End Sub)
            Raise(Start, "ButtonTerminal_Click")
            Assert.InRange((Now - closed).TotalSeconds, 0, 1)
            Assert.Contains("?:N" & vbCrLf & "EVNODOR-103", term.TemTextBox.Text)
        Next
        Assert.Equal("EVNODOR-103", mdlControl.std_InsideInformation(Mark204.xInsideInformation.xGetLSfunc))
    End Sub

    Private Function OpenPrograms() As frmProgram
        Assert.True(ConnectTest())
        Dim p = Global.EvriVio.My.MyProject.Forms.frmProgram
        p.Show()
        Return p
    End Function

    Private Shared Sub Row(p As frmProgram, r As Integer, ParamArray cells As String())
        For c = 0 To cells.Length - 1
            p.DGVGrid(c, r).Value = cells(c)
        Next
    End Sub

    <Fact>
    Public Sub ProgramDownloadUploadAndRun()
        Dim p = OpenPrograms()
        p.ComboPrgNo.SelectedIndex = 3
        Fire(p.CmdNewPrg)
        Row(p, 0, "1", "A", "100000", "200000")
        Row(p, 1, "2", "M", "-50000", "", "3000")
        Row(p, 2, "3", "Y")
        Fire(p.CmdSavePrg)
        Assert.Equal("Succeeded in downloading the program.", p.StsBar1.Items(0).Text)
        Fire(p.CmdNewPrg)
        Fire(p.CmdLoadPrg)
        Assert.Equal("Uploaded the program.", p.StsBar1.Items(0).Text)
        Assert.Equal(3, p.DGVGrid.RowCount)
        Assert.Equal("M", p.DGVGrid(1, 1).Value)
        Assert.Equal("-50000", p.DGVGrid(2, 1).Value)
        Assert.Equal("3000", p.DGVGrid(4, 1).Value)
        Fire(p.CmdRunPrg)
        Assert.Equal("Finished running the program.", p.StsBar1.Items(0).Text)
        Assert.Equal(50000L, Dev.Position(1))
        Assert.Equal(200000L, Dev.Position(2))
        Assert.Equal(3000L, Dev.Position(3))
        Assert.StartsWith("Program No.3", p.LblPrgNo.Text)
    End Sub

    <Fact>
    Public Sub ProgramDownloadEndsAtTheYLineAlsoPastLineNine()
        Dim p = OpenPrograms()
        Fire(p.CmdNewPrg)                                        ' ten rows
        For r = 0 To 8
            Row(p, r, CStr(r + 1), "A", "1000")
        Next
        Row(p, 9, "10", "Y")
        Raise(p, "mnuEditAdd_Click")
        Row(p, 10, "11", "A", "5000")
        Fire(p.CmdSavePrg)
        Assert.Equal("Succeeded in downloading the program.", p.StsBar1.Items(0).Text)
        Fire(p.CmdNewPrg)
        Fire(p.CmdLoadPrg)
        Assert.Equal(10, p.DGVGrid.RowCount)
        Assert.Equal("Y", p.DGVGrid(1, 9).Value)
    End Sub

    <Fact>
    Public Sub ProgramStopEndsARunUnderWay()
        Dim p = OpenPrograms()
        Dev.Ask("D:1,1000,100000,100")                           ' 1 mm/s: the 100 mm line runs long
        Fire(p.CmdNewPrg)
        Row(p, 0, "1", "M", "10000000")
        Fire(p.CmdSavePrg)
        After(500, Sub() Fire(p.CmdStopPrg))
        Fire(p.CmdRunPrg)
        Assert.Equal("Stopped the program.", p.StsBar1.Items(0).Text)
        Assert.InRange(Dev.Position(1), 1L, 200000L)
        Assert.Equal("0", Dev.Ask("?:L").Split(","c)(1))
    End Sub

    <Fact>
    Public Sub RunningAnEmptyProgramFails()
        Dim p = OpenPrograms()
        p.ComboPrgNo.SelectedIndex = 9
        Fire(p.CmdRunPrg)
        Assert.Contains(Messages, Function(m) m.Contains("Error occurred at running the program."))
        Assert.Equal("Failed to run the program.", p.StsBar1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub MemorySwitchesDownloadAndUpload()
        Assert.True(ConnectTest())
        Dim m = Global.EvriVio.My.MyProject.Forms.frmMemorySw
        m.Show()
        Assert.Equal(63, m.DGVSwitch.RowCount)
        For i = 0 To 62
            m.DGVSwitch.Rows(i).Cells(1).Value = CStr(i * 3 - 20)
        Next
        Fire(m.CmdDownload)
        Dim dev = Me.Dev.Ask("F:MU")
        Assert.StartsWith("-20,-17,-14,", dev)
        Assert.EndsWith(",166" & ChrW(26), dev)
        Me.Dev.Ask("F:MD")
        Me.Dev.Ask(String.Join(",", Enumerable.Range(1, 63)) & ChrW(26))
        Fire(m.CmdUpload)
        Assert.Equal("1", m.DGVSwitch.Rows(0).Cells(1).Value)
        Assert.Equal("63", m.DGVSwitch.Rows(62).Cells(1).Value)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub MemorySwitchEntryThatIsNoWholeNumberIsNotSent()
        Assert.True(ConnectTest())
        Dim m = Global.EvriVio.My.MyProject.Forms.frmMemorySw
        m.Show()
        ' Nothing uploaded or typed yet: nothing to download.
        Fire(m.CmdDownload)
        Assert.Contains(Messages, Function(x) x.Contains("Input error (No.1)"))
        Fire(m.CmdUpload)
        m.DGVSwitch.Rows(0).Cells(1).Value = "7"
        m.DGVSwitch.Rows(4).Cells(1).Value = "1.5"
        Fire(m.CmdDownload)
        Assert.Contains(Messages, Function(x) x.Contains("Input error (No.5)"))
        Assert.StartsWith("0,0,0,", Dev.Ask("F:MU"))
    End Sub

    <Fact>
    Public Sub ProgramCsvSavesAndOpensBack()
        Dim p = OpenPrograms()
        Dim file = Path.Combine(Dev.Dir, "plan.csv")
        Fire(p.CmdNewPrg)
        Row(p, 0, "1", "A", "1000", "2000", "3000")
        Row(p, 1, "2", "Y")
        AnswerFileDialog(file)
        p.mnuFileSave.PerformClick()
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal("[Plan]", lines(0))
        Assert.Equal("1,A,1000,2000,3000,,,,,,,,,,", lines(1))
        Fire(p.CmdNewPrg)
        AnswerFileDialog(file)
        p.mnuFileOpen.PerformClick()
        Assert.Equal("3000", p.DGVGrid(4, 0).Value)
        Assert.Equal("Y", p.DGVGrid(1, 1).Value)
        IO.File.WriteAllLines(file, {"1,A,5", "2,Y"})            ' no [Plan] header
        AnswerFileDialog(file)
        p.mnuFileOpen.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("It is invalid file."))
        Assert.Equal("3000", p.DGVGrid(4, 0).Value)              ' the grid keeps what it showed
        IO.File.WriteAllText(file, "")
        AnswerFileDialog(file)
        p.mnuFileOpen.PerformClick()
        Assert.Equal("3000", p.DGVGrid(4, 0).Value)
    End Sub
End Class
