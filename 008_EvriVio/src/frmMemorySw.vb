Option Strict Off
Option Explicit On

''' <summary>
''' Memory switch screen: the controller's 63 switches (MSHSC) are read with GetMemorySwitch,
''' edited in the grid, and written back with SetMemorySwitch through MS_Data.
''' </summary>
Public Class frmMemorySw

    Private Sub frmMemorySw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        If Language = True Then
            Me.Text = "メモリスイッチ"
            CmdUpload.Text = "読込み"
            CmdDownload.Text = "書込み"
            CmdClose.Text = "閉じる"
            ColValue.HeaderText = "設定値"
        End If
        DGVSwitch.Rows.Clear()
        ' Empty until uploaded or typed: Download refuses an empty value, so it writes only
        ' values the user has seen.
        For i = 1 To MSHSC
            DGVSwitch.Rows.Add(CStr(i), "")
        Next i
    End Sub

    ' コントローラからすべてのスイッチを読み込んで表示
    Private Sub CmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdUpload.Click
        Dim i As Short
        If std_IsTestable = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If GetMemorySwitch() = False Then
            Me.Cursor = Cursors.Default
            MsgBox(IIf(Language, "メモリスイッチ読込みエラー", "Error occurred at uploading the memory switches."), MsgBoxStyle.Critical, My.Application.Info.Title)
            Exit Sub
        End If
        For i = 1 To MSHSC
            DGVSwitch.Rows(i - 1).Cells(1).Value = CStr(ReadMemorySwitch(i))
        Next i
        Me.Cursor = Cursors.Default
    End Sub

    ' 表示中の値をすべてコントローラへ書き込む (整数でない値があれば送らない)
    Private Sub CmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDownload.Click
        Dim i As Short
        Dim v As String
        If std_IsTestable = False Then Exit Sub
        For i = 1 To MSHSC
            v = CStr(DGVSwitch.Rows(i - 1).Cells(1).Value)
            If Not IsNumeric(v) OrElse CDbl(v) <> Int(CDbl(v)) OrElse Math.Abs(CDbl(v)) > Integer.MaxValue Then
                MsgBox(IIf(Language, "入力エラー (No." & i & ")", "Input error (No." & i & ")"), MsgBoxStyle.Critical, My.Application.Info.Title)
                DGVSwitch.CurrentCell = DGVSwitch.Rows(i - 1).Cells(1)
                Exit Sub
            End If
        Next i
        For i = 1 To MSHSC
            WriteMemorySwitch(i, CInt(DGVSwitch.Rows(i - 1).Cells(1).Value))
        Next i
        Me.Cursor = Cursors.WaitCursor
        If SetMemorySwitch() = False Then
            Me.Cursor = Cursors.Default
            MsgBox(IIf(Language, "メモリスイッチ書込みエラー", "Error occurred at downloading the memory switches."), MsgBoxStyle.Critical, My.Application.Info.Title)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
End Class
