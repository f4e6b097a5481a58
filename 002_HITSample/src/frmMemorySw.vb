''' <summary>
''' Shows the controller's memory switches 1 to MSHIT: Upload reads them (GetMemorySwitch),
''' the values can be edited in the grid, Download writes them back (SetMemorySwitch).
''' </summary>
Friend Class frmMemorySw

    Private Sub frmMemorySw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Language Then
            Text = "メモリスイッチ"
            ButtonUpload.Text = "読込"
            ButtonDownload.Text = "書込"
            ButtonClose.Text = "閉じる"
        End If
        GridMS.Rows.Clear()
        For i As Short = 1 To MSHIT
            ' Empty until uploaded or typed: Download refuses an empty value, so it writes only
            ' values the user has seen.
            GridMS.Rows.Add(CStr(i), "")
        Next
    End Sub

    Private Sub ButtonUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpload.Click
        Cursor = Cursors.WaitCursor
        Dim Ret As Boolean = GetMemorySwitch()
        Cursor = Cursors.Default
        If Not Ret Then
            MsgBox(IIf(Language, "メモリスイッチ呼び出しに失敗しました。", "Failed to upload MemorySwitch"), MsgBoxStyle.Critical, My.Application.Info.Title)
            Exit Sub
        End If
        For i As Short = 1 To MSHIT
            GridMS.Rows(i - 1).Cells(1).Value = CStr(ReadMemorySwitch(i))
        Next
    End Sub

    Private Sub ButtonDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownload.Click
        Dim Val As String
        For i As Short = 1 To MSHIT
            Val = CStr(GridMS.Rows(i - 1).Cells(1).Value)
            If Not IsNumeric(Val) OrElse Int(CDbl(Val)) <> CDbl(Val) Then
                GridMS.CurrentCell = GridMS.Rows(i - 1).Cells(1)
                MsgBox(IIf(Language, "MS" & i & " の値が正しくありません。", "The value of MS" & i & " is wrong."), MsgBoxStyle.Critical, My.Application.Info.Title)
                Exit Sub
            End If
        Next
        For i As Short = 1 To MSHIT
            WriteMemorySwitch(i, CInt(GridMS.Rows(i - 1).Cells(1).Value))
        Next
        Cursor = Cursors.WaitCursor
        Dim Ret As Boolean = SetMemorySwitch()
        Cursor = Cursors.Default
        If Ret Then
            MsgBox(IIf(Language, "メモリスイッチを書き込みました。", "MemorySwitch was downloaded."), MsgBoxStyle.Information, My.Application.Info.Title)
        Else
            MsgBox(IIf(Language, "メモリスイッチの書き込みに失敗しました。", "Failed to download MemorySwitch"), MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

End Class
