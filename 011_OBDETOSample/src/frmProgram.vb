''' <summary>
''' Programs of OBDETO_Sample (1 to 8) through the part's block transfers: the whole program is uploaded
''' (GetProgram, F:PnD) and downloaded (SetProgram, F:PnU) as numbered lines "line No.,code,...". Start runs it
''' with the status StartProgram writes to LblPrgNo and LblPrgLine; Stop sends StopProgram while it runs.
''' </summary>
Public Class frmProgram

    Private Sub frmProgram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Language Then
            Text = "プログラム"
            CmdLoadPrg.Text = "プログラム呼出"
            CmdSavePrg.Text = "プログラム送信"
            CmdRunPrg.Text = "プログラム実行"
            CmdStopPrg.Text = "プログラム停止"
        End If
        ComboPrgNo.SelectedIndex = 0
        LblPrgNo.Text = ""
        LblPrgLine.Text = ""
        StsLabel.Text = ""
        CmdStopPrg.Enabled = False
        If Not InProgram() Then
            MsgBox(If(Language, "プログラムモードへ移行できませんでした。", "Could not switch to Program mode."), MsgBoxStyle.Critical, My.Application.Info.Title)
            Close()
        End If
    End Sub

    Private Sub frmProgram_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        OutProgram()
    End Sub

    Private Sub CmdLoadPrg_Click(sender As Object, e As EventArgs) Handles CmdLoadPrg.Click
        ' GetProgram gives "" when the transfer fails and for an empty program.
        TextPrg.Text = GetProgram(ComboPrgNo.SelectedIndex + 1)
        If TextPrg.Text <> "" Then
            StsLabel.Text = If(Language, "プログラムを取得しました｡", "Uploaded the program.")
        Else
            StsLabel.Text = If(Language, "プログラムを取得できませんでした｡", "No program was uploaded.")
        End If
    End Sub

    Private Sub CmdSavePrg_Click(sender As Object, e As EventArgs) Handles CmdSavePrg.Click
        Dim Prg As String = TextPrg.Text
        ' SetProgram sends each line up to its CR/LF, so the last line needs one too.
        If Not Prg.EndsWith(vbCrLf) Then Prg &= vbCrLf
        If SetProgram(ComboPrgNo.SelectedIndex + 1, Prg) Then
            StsLabel.Text = If(Language, "プログラム送信に成功しました｡", "Succeeded in downloading the program.")
        Else
            StsLabel.Text = If(Language, "プログラム送信に失敗しました｡", "Failed to download the program.")
        End If
    End Sub

    Private Sub CmdRunPrg_Click(sender As Object, e As EventArgs) Handles CmdRunPrg.Click
        Dim Ok As Boolean

        CmdRunPrg.Enabled = False
        CmdStopPrg.Enabled = True
        StsLabel.Text = If(Language, "...プログラム実行中です｡", "...Running the program")
        ' StartProgram polls the status until the program ends, or until CmdStopPrg sets StopPrgFlg; the stop
        ' command goes out once the polling has ended.
        Try
            Ok = StartProgram(ComboPrgNo.SelectedIndex + 1)
        Catch ex As Exception
            Ok = False
        End Try
        If Not Ok Then
            StsLabel.Text = If(Language, "プログラム実行に失敗しました｡", "Failed to run the program.")
        ElseIf StopPrgFlg AndAlso StopProgram() Then
            StsLabel.Text = If(Language, "プログラム停止しました｡", "Stopped the program.")
        ElseIf StopPrgFlg Then
            StsLabel.Text = If(Language, "プログラム停止に失敗しました｡", "Failed to stop the program.")
        Else
            StsLabel.Text = If(Language, "プログラム実行を終了しました｡", "Finished running the program.")
        End If
        CmdRunPrg.Enabled = True
        CmdStopPrg.Enabled = False
    End Sub

    Private Sub CmdStopPrg_Click(sender As Object, e As EventArgs) Handles CmdStopPrg.Click
        StopPrgFlg = True
    End Sub
End Class
