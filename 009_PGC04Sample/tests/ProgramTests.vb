' Programs 0-9: download, upload, run and stop, through frmProgram as the start's Program button opens it.
Public Class ProgramTests
    Inherits Session

    Friend Function OpenPrograms() As frmProgram
        Assert.True(CBool(Invoke(Start, "LinkReady")))
        Dim f = Global.PGC04Sample.My.MyProject.Forms.frmProgram
        f.Show()
        Return f
    End Function

    Private Shared Sub Row(f As frmProgram, r As Integer, ParamArray cells As String())
        For c = 0 To cells.Length - 1
            f.DGVGrid.Item(c, r).Value = cells(c)
        Next
    End Sub

    <Fact>
    Public Sub DownloadUploadAndRun()
        Dim f = OpenPrograms()
        f.ComboPrgNo.SelectedIndex = 3
        f.CmdNewPrg.PerformClick()
        Row(f, 0, "1", "M", "1000", "0", "0", "0")
        Row(f, 1, "2", "M", "500", "-200", "", "")
        Row(f, 2, "3", "Y")
        f.CmdSavePrg.PerformClick()
        Assert.Contains("download", f.StsBar1.Items(0).Text.ToLower())
        Assert.DoesNotContain("Failed", f.StsBar1.Items(0).Text)
        Assert.Equal("1,M,1000,0,0,0|2,M,500,-200|3,Y|" & ChrW(26), Dev.AskLines("F:P3U", ChrW(26)))
        f.CmdNewPrg.PerformClick()
        f.CmdLoadPrg.PerformClick()
        Assert.Equal("500", CStr(f.DGVGrid.Item(2, 1).Value))
        Assert.Equal("-200", CStr(f.DGVGrid.Item(3, 1).Value))
        f.CmdRunPrg.PerformClick()
        Assert.Equal("Finished running the program.", f.StsBar1.Items(0).Text)
        Assert.Equal(1500L, Dev.Position(1))
        Assert.Equal(-200L, Dev.Position(2))
    End Sub

    <Fact>
    Public Sub StopEndsARunningProgram()
        Dim f = OpenPrograms()
        f.CmdNewPrg.PerformClick()
        Row(f, 0, "1", "M", "100000", "", "", "")
        Row(f, 1, "2", "Y")
        f.CmdSavePrg.PerformClick()
        After(500, Sub() f.CmdStopPrg.PerformClick())
        f.CmdRunPrg.PerformClick()
        Assert.Equal("Stopped the program.", f.StsBar1.Items(0).Text)
        Assert.Equal("0,0,0,0", Dev.Ask("?:L"))
        Assert.InRange(Dev.Position(1), 1000L, 10000L)
    End Sub

    <Fact>
    Public Sub RunningAnEmptyProgramIsReported()
        Dim f = OpenPrograms()
        f.ComboPrgNo.SelectedIndex = 9
        f.CmdRunPrg.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Error occurred at running the program."))
        Assert.Equal("Failed to run the program.", f.StsBar1.Items(0).Text)
        Assert.False(f.FramePrgRun.Visible)
    End Sub
End Class
