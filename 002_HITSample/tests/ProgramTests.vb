Imports System.IO

''' <summary>Programs (frmProgram): new, download, upload, run, stop, CSV files.</summary>
<Collection("HIT")>
Public Class ProgramTests

    Private Shared Sub Fill(p As frmProgram, row As Integer, ParamArray cells() As String)
        For i = 0 To cells.Length - 1
            p.DGVGrid.Item(i, row).Value = cells(i)
        Next
    End Sub

    <Fact>
    Public Sub DownloadUploadAndRunAProgram()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            d.OnShown(Of frmProgram)(Sub(p)
                                         p.ComboPrgNo.SelectedIndex = 3
                                         p.CmdNewPrg.PerformClick()
                                         Assert.Equal(10, p.DGVGrid.RowCount)
                                         Assert.Equal(20, p.DGVGrid.ColumnCount)
                                         Fill(p, 0, "1", "A", "400", "", "", "", "", "", "", "", "8000")
                                         Fill(p, 1, "2", "M", "-100", "250")
                                         p.CmdSavePrg.PerformClick()
                                         Assert.Equal("Succeeded in downloading the program.", p.StsBar1.Items(0).Text)
                                         p.CmdNewPrg.PerformClick()
                                         p.CmdLoadPrg.PerformClick()
                                         Assert.Equal("400", p.DGVGrid.Item(2, 0).Value)
                                         Assert.Equal("8000", p.DGVGrid.Item(10, 0).Value)
                                         Assert.Equal("250", p.DGVGrid.Item(3, 1).Value)
                                         p.CmdRunPrg.PerformClick()
                                         Assert.Equal("Finished running the program.", p.StsBar1.Items(0).Text)
                                         Assert.Equal(300, AxesHit(1).GetPosition())
                                         Assert.Equal(250, AxesHit(2).GetPosition())
                                     End Sub)
            Start.ButtonProgram.PerformClick()
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsARunningProgramOverRs232c()
        Using dev As New Device(serial:=True), d As New Dialogs
            Connect(dev, d, serial:=True)
            d.OnShown(Of frmProgram)(Sub(p)
                                         p.CmdNewPrg.PerformClick()
                                         Fill(p, 0, "1", "A", "1000000")
                                         p.CmdSavePrg.PerformClick()
                                         After(500, Sub() p.CmdStopPrg.PerformClick())
                                         p.CmdRunPrg.PerformClick()
                                         Assert.Equal("Finished running the program.", p.StsBar1.Items(0).Text)
                                         Assert.InRange(AxesHit(1).GetPosition(), 1, 100000)
                                     End Sub)
            Start.ButtonProgram.PerformClick()
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CsvSaveThenOpenKeepsTheLines()
        Dim file = Path.Combine(Dialogs.Files, "hit_prg_" & Guid.NewGuid().ToString("N") & ".csv")
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            d.OnShown(Of frmProgram)(Sub(p)
                                         p.CmdNewPrg.PerformClick()
                                         Fill(p, 0, "1", "A", "123")
                                         Fill(p, 1, "2", "N")
                                         d.FileDialog(file)
                                         p.mnuFileSave.PerformClick()
                                         p.CmdNewPrg.PerformClick()
                                         d.FileDialog(file)
                                         p.mnuFileOpen.PerformClick()
                                         Assert.Equal("123", p.DGVGrid.Item(2, 0).Value)
                                         Assert.Equal("N", p.DGVGrid.Item(1, 1).Value)
                                         ' A one-line program: opened from CSV, downloaded and uploaded back.
                                         IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Take(2))
                                         d.FileDialog(file)
                                         p.mnuFileOpen.PerformClick()
                                         Assert.Equal(1, p.DGVGrid.RowCount)
                                         p.CmdSavePrg.PerformClick()
                                         p.CmdNewPrg.PerformClick()
                                         p.CmdLoadPrg.PerformClick()
                                         Assert.Equal(1, p.DGVGrid.RowCount)
                                         Assert.Equal("123", p.DGVGrid.Item(2, 0).Value)
                                     End Sub)
            Start.ButtonProgram.PerformClick()
            Assert.Empty(d.Messages)
        End Using
        Assert.StartsWith("[Plan]", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub InsertPasteFillsTheInsertedRow()
        Using dev As New Device, d As New Dialogs
            Connect(dev, d)
            d.OnShown(Of frmProgram)(Sub(p)
                                         p.CmdNewPrg.PerformClick()
                                         Fill(p, 0, "1", "A", "200")
                                         Fill(p, 1, "2", "M", "-100")
                                         ' Row text as Copy puts it on the clipboard.
                                         Clipboard.SetText("3" & vbTab & "A" & vbTab & "400")
                                         p.DGVGrid.CurrentCell = p.DGVGrid.Item(0, 1)
                                         p.mnuEditInPaste.PerformClick()
                                         Assert.Equal("400", p.DGVGrid.Item(2, 1).Value)
                                         Assert.Equal("-100", p.DGVGrid.Item(2, 2).Value)
                                     End Sub)
            Start.ButtonProgram.PerformClick()
        End Using
    End Sub

End Class
