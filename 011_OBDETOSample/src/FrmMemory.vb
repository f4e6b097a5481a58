''' <summary>
''' Memory switches of OBDETO_Sample: the MSHSC values of MS_Data, uploaded from the controller (GetMemorySwitch,
''' F:MD) and downloaded to it (SetMemorySwitch, F:MU) as one block; values are edited in the grid.
''' </summary>
Public Class FrmMemory

    Private Sub FrmMemory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Short

        If Language Then
            Text = "メモリスイッチ"
            CmdUpload.Text = "メモリスイッチ呼出"
            CmdDownload.Text = "メモリスイッチ送信"
            CmdClose.Text = "閉じる"
        End If
        For i = 1 To MSHSC
            GridMemory.Rows.Add(i, ReadMemorySwitch(i))
        Next
    End Sub

    Private Sub CmdUpload_Click(sender As Object, e As EventArgs) Handles CmdUpload.Click
        Dim i As Short
        Dim Ok As Boolean = GetMemorySwitch()

        For i = 1 To MSHSC
            GridMemory(1, i - 1).Value = ReadMemorySwitch(i)
        Next
        If Ok Then
            StsLabel.Text = If(Language, "メモリスイッチを取得しました｡", "Uploaded the memory switches.")
        Else
            StsLabel.Text = If(Language, "メモリスイッチの取得に失敗しました｡", "Failed to upload the memory switches.")
        End If
    End Sub

    Private Sub CmdDownload_Click(sender As Object, e As EventArgs) Handles CmdDownload.Click
        Dim i As Short
        Dim v As Integer

        For i = 1 To MSHSC
            If Not Integer.TryParse(CStr(GridMemory(1, i - 1).Value), v) Then
                StsLabel.Text = "No. " & i & If(Language, ": 数値ではありません｡", ": not a number.")
                Exit Sub
            End If
            WriteMemorySwitch(i, v)
        Next
        If SetMemorySwitch() Then
            StsLabel.Text = If(Language, "メモリスイッチ送信に成功しました｡", "Downloaded the memory switches.")
        Else
            StsLabel.Text = If(Language, "メモリスイッチ送信に失敗しました｡", "Failed to download the memory switches.")
        End If
    End Sub

    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click
        Close()
    End Sub
End Class
