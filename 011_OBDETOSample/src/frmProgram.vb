''' <summary>
''' Programs of OBDETO_Sample (1 to 8): upload, download, run with the status mdlControl writes to LblPrgNo
''' and LblPrgLine, and stop. Each line of the text is one program line without its line number.
''' </summary>
Public Class frmProgram

    Private Sub frmProgram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboPrgNo.SelectedIndex = 0
        LblPrgNo.Text = ""
        LblPrgLine.Text = ""
        CmdStopPrg.Enabled = False
        If Not InProgram() Then
            MsgBox("Could not switch to Program mode.", MsgBoxStyle.Critical, My.Application.Info.Title)
            Close()
        End If
    End Sub

    Private Sub frmProgram_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        OutProgram()
    End Sub

    Private ReadOnly Property PrgNo As Short
        Get
            Return CShort(ComboPrgNo.SelectedIndex + 1)
        End Get
    End Property

    Private Sub CmdLoadPrg_Click(sender As Object, e As EventArgs) Handles CmdLoadPrg.Click
        Dim Buf As String = ""
        Dim Ok As Boolean = ProgramNumber(PrgNo) AndAlso InEditProgram()
        If Ok Then Ok = GetProgram2(PrgNo, Buf) > 0
        OutEditProgram()
        If Not Ok Then
            StsLabel.Text = "Failed to upload the program."
            Exit Sub
        End If
        ' The controller ends the listing with END, which is not a program line.
        Dim Lines = Buf.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith("END")).ToArray()
        TextPrg.Text = String.Join(vbCrLf, Lines)
        StsLabel.Text = "Uploaded the program."
    End Sub

    Private Sub CmdSavePrg_Click(sender As Object, e As EventArgs) Handles CmdSavePrg.Click
        Dim Ok As Boolean = ProgramNumber(PrgNo) AndAlso InEditProgram() AndAlso SetProgram2(PrgNo, TextPrg.Text & vbCrLf)
        OutEditProgram()
        StsLabel.Text = If(Ok, "Succeeded in downloading the program.", "Failed to download the program.")
    End Sub

    Private Sub CmdRunPrg_Click(sender As Object, e As EventArgs) Handles CmdRunPrg.Click
        StopPrgFlg = False
        CmdRunPrg.Enabled = False
        CmdStopPrg.Enabled = True
        StsLabel.Text = "...Running the program"
        Dim Ok As Boolean = StartProgram2(PrgNo)
        ' StopPrgFlg set by CmdStopPrg ends the polling; the stop command is sent here.
        If Ok AndAlso StopPrgFlg Then
            Ok = StopProgram2()
            StsLabel.Text = If(Ok, "Stopped the program.", "Failed to stop the program.")
        Else
            StsLabel.Text = If(Ok, "Finished running the program.", "Failed to run the program.")
        End If
        StopPrgFlg = False
        CmdRunPrg.Enabled = True
        CmdStopPrg.Enabled = False
    End Sub

    Private Sub CmdStopPrg_Click(sender As Object, e As EventArgs) Handles CmdStopPrg.Click
        StopPrgFlg = True
    End Sub
End Class
