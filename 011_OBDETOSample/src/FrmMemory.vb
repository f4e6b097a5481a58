''' <summary>
''' Memory switches of OBDETO_Sample: the nine tables of MS_Data2, uploaded from and downloaded to the
''' controller one entry at a time (MS:GET / MS:SET) between MS:ON and MS:OFF; values are edited in the grid.
''' </summary>
Public Class FrmMemory

    Private Sub FrmMemory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For t As Integer = 0 To MS_Item
            For n As Integer = 0 To UBound(MS_Data2.Data(t).Value)
                GridMemory.Rows.Add(t, n, ReadmemorySwitch2(t, n))
            Next
        Next
    End Sub

    Private Sub CmdUpload_Click(sender As Object, e As EventArgs) Handles CmdUpload.Click
        Dim Ok As Boolean = InMemorySwitchm() AndAlso GetMemorySwitch2()
        OutMemorySwitchm()
        For Each Row As DataGridViewRow In GridMemory.Rows
            Row.Cells(2).Value = ReadmemorySwitch2(CInt(Row.Cells(0).Value), CInt(Row.Cells(1).Value))
        Next
        StsLabel.Text = If(Ok, "Uploaded the memory switches.", "Failed to upload the memory switches.")
    End Sub

    Private Sub CmdDownload_Click(sender As Object, e As EventArgs) Handles CmdDownload.Click
        For Each Row As DataGridViewRow In GridMemory.Rows
            Dim v As Long
            If Not Long.TryParse(CStr(Row.Cells(2).Value), v) Then
                StsLabel.Text = "Table " & CStr(Row.Cells(0).Value) & " No. " & CStr(Row.Cells(1).Value) & ": not a number."
                Exit Sub
            End If
            WriteMemorySwitch2(CInt(Row.Cells(0).Value), CInt(Row.Cells(1).Value), v)
        Next
        Dim Ok As Boolean = InMemorySwitchm() AndAlso SetMemorySwitch2()
        OutMemorySwitchm()
        StsLabel.Text = If(Ok, "Downloaded the memory switches.", "Failed to download the memory switches.")
    End Sub

    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click
        Close()
    End Sub
End Class
