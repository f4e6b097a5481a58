' Routes edits and focus changes from the fourteen grids DGV_0 to DGV_13 to WriteMemorySwitch3,
' and controls when the single CmbInput control shared by all of them is hidden. Every grid has
' the same five handlers. A click in column 2 clears CmbInputDispFlg and calls ReadyInputHIT with
' the grid's number. Leaving a cell or the grid hides CmbInput unless CmbInputDispFlg is True, and
' scrolling always hides it. A changed column 2 value is passed on with the grid number, row and
' text only while CmbInputDispFlg and ReadMemFlg are both False; SSTab1_Selecting can block one
' tab page.
Imports ElvaLor.mdlControl
Partial Class FrmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a grid number and a zero-based row into one running number by adding a fixed offset
    ''' per grid. For example, Idx 4 with RW 3 gives 3 + 73 = 76, and Idx 0 with RW 0 gives 1.
    ''' Neither argument is changed, although both are ByRef.
    ''' </summary>
    Private Function ConvRowtoMSIdx(ByRef Idx As Short, ByRef RW As Short) As Short

        ' This 0 is returned when Idx is outside 0 to 13 and no Case matches. Idx 0 with RW = -1
        ' also gives 0, so a result of 0 does not by itself prove a bad Idx.
        ConvRowtoMSIdx = 0

        ' The offsets are not evenly spaced. The gaps between neighbouring grids are 10, 10, 9,
        ' 43, 9, 6, 36, 48, 12, 9, 18, 21 and 9, and any row at or past its grid's gap lands on
        ' the next grid's numbers. For example, grid 5 row 6 gives 88, the same as grid 6 row 0.
        Select Case Idx
            Case 0
                ConvRowtoMSIdx = RW + 1
            Case 1
                ConvRowtoMSIdx = RW + 11
            Case 2
                ConvRowtoMSIdx = RW + 21
            Case 3
                ConvRowtoMSIdx = RW + 30
            Case 4
                ConvRowtoMSIdx = RW + 73
            Case 5
                ConvRowtoMSIdx = RW + 82
            Case 6
                ConvRowtoMSIdx = RW + 88
            Case 7
                ConvRowtoMSIdx = RW + 124
            Case 8
                ConvRowtoMSIdx = RW + 172
            Case 9
                ConvRowtoMSIdx = RW + 184
            Case 10
                ConvRowtoMSIdx = RW + 193
            Case 11
                ConvRowtoMSIdx = RW + 211
            Case 12
                ConvRowtoMSIdx = RW + 232
            Case 13
                ConvRowtoMSIdx = RW + 241
        End Select

    End Function

    ''' <summary>
    ''' Resets CmbInputDispFlg on every click in any column before ReadyInputHIT can run. After a
    ''' click outside column 2 the flag therefore stays False, and the next CellLeave or LostFocus
    ''' hides CmbInput.
    ''' </summary>
    Private Sub DGV_0_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_0.CellClick

        CmbInputDispFlg = False
        ' Only column 2 prepares input, the same column CellValueChanged writes from; the argument
        ' 0 tells ReadyInputHIT which grid was clicked.
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(0)
        End If

    End Sub

    ''' <summary>
    ''' Hides CmbInput when the current cell is left, unless CmbInputDispFlg is True, in which case
    ''' CmbInput stays visible across the cell change.
    ''' </summary>
    Private Sub DGV_0_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_0.CellLeave

        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' DataGridView raises this for values set in code as well as for typed edits. The three nested
    ''' checks let a write through only for column 2 with both flags False, so values placed into
    ''' the grid while ReadMemFlg is True are never passed back to WriteMemorySwitch3.
    ''' </summary>
    Private Sub DGV_0_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_0.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    ' Value is an Object converted to String here. A cell holding Nothing gives
                    ' Nothing, which VB string comparison treats as equal to "", so the check
                    ' below skips it.
                    stInput = DGV_0.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 0
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    ' Empty text is never written, so clearing a cell sends nothing to
                    ' WriteMemorySwitch3.
                    If stInput <> "" Then
                        ' Passes the grid number, the zero-based row and the text exactly as read.
                        ' Nothing is trimmed or validated before the call in any grid except grid
                        ' 1 row 2.
                        WriteMemorySwitch3(0, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the CellLeave rule when the whole grid loses focus: CmbInput stays visible only
    ''' while CmbInputDispFlg is True.
    ''' </summary>
    Private Sub DGV_0_LostFocus(sender As Object, e As EventArgs) Handles DGV_0.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides CmbInput without looking at CmbInputDispFlg, so scrolling removes it even in cases
    ''' where leaving the cell would have kept it.
    ''' </summary>
    Private Sub DGV_0_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_0.Scroll
        CmbInput.Visible = False
    End Sub

    ''' <summary>
    ''' Grid 1 follows the same click rule as grid 0, passing 1 to ReadyInputHIT.
    ''' </summary>
    Private Sub DGV_1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_1.CellClick

        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(1)
        End If

    End Sub

    Private Sub DGV_1_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_1.CellLeave

        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' For grid 1, ConvRowtoMSIdx yields row + 11, so row 2 gives 13. Rows other than 2 pass their
    ''' text through unchanged, as in every other grid.
    ''' </summary>
    Private Sub DGV_1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_1.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_1.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 1
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    ' For row 2 of this grid only, the entered text is lowered by one before it is
                    ' written. For example, "5" is sent as "4". The other rows and the other grids
                    ' send the text unchanged. Text in this row that is not a number is not written,
                    ' because CInt raises an exception on text it cannot convert.
                    If stInput <> "" AndAlso (e.RowIndex <> 2 OrElse IsNumeric(stInput)) Then
                        '999UPD
                        If e.RowIndex = 2 Then stInput = CStr(CInt(stInput) - 1)

                        ' For row 2 the text sent is a whole number one lower than typed. "5.5"
                        ' arrives as "4", because CInt first rounds 5.5 to the even 6 and 6 - 1 =
                        ' 5... no: CInt gives 6, then 6 - 1 = 5, so "5"; likewise "0" arrives as
                        ' "-1".
                        WriteMemorySwitch3(1, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub DGV_1_LostFocus(sender As Object, e As EventArgs) Handles DGV_1.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Scrolling any grid always hides CmbInput, even when the input was started from a different
    ''' grid.
    ''' </summary>
    Private Sub DGV_1_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_1.Scroll
        CmbInput.Visible = False
    End Sub

    ''' <summary>
    ''' Grid 2 clears the flag and prepares input with argument 2, the same as the grids above.
    ''' </summary>
    Private Sub DGV_2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_2.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(2)
        End If
    End Sub

    Private Sub DGV_2_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_2.CellLeave


        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_2_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_2.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_2.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 2
                    ' For grid 2, ConvRowtoMSIdx yields row + 21; for example, row 5 gives 26.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(2, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub DGV_2_LostFocus(sender As Object, e As EventArgs) Handles DGV_2.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_2_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_2.Scroll
        CmbInput.Visible = False
    End Sub

    ''' <summary>
    ''' Grid 3 click handling is identical to the other grids, with argument 3.
    ''' </summary>
    Private Sub DGV_3_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_3.CellClick

        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(3)
        End If
    End Sub

    Private Sub DGV_3_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_3.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_3_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_3.CellValueChanged

        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_3.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 3
                    ' Grid 3's offset is 30, so its row 0 gives 30, whereas grids 0 to 2 start at
                    ' 1, 11 and 21.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(3, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub DGV_3_LostFocus(sender As Object, e As EventArgs) Handles DGV_3.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_3_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_3.Scroll
        CmbInput.Visible = False
    End Sub

    ''' <summary>
    ''' Grid 4 click handling passes 4 to ReadyInputHIT.
    ''' </summary>
    Private Sub DGV_4_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_4.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(4)
        End If
    End Sub

    Private Sub DGV_4_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_4.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_4_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_4.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_4.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 4
                    ' Grid 4 starts at 73, leaving a gap of 43 numbers after grid 3's start at 30.
                    ' For example, row 2 gives 75.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(4, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DGV_4_LostFocus(sender As Object, e As EventArgs) Handles DGV_4.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_4_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_4.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_5_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_5.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(5)
        End If
    End Sub

    Private Sub DGV_5_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_5.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 5 writes through WriteMemorySwitch3 with grid number 5 under the same flag and column
    ''' checks.
    ''' </summary>
    Private Sub DGV_5_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_5.CellValueChanged

        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_5.Item(e.ColumnIndex, e.RowIndex).Value
                    ' Grid 5 starts at 82 and grid 6 at 88, so only rows 0 to 5 map below 88
                    ' without overlapping grid 6.
                    Idx = 5
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(5, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub DGV_5_LostFocus(sender As Object, e As EventArgs) Handles DGV_5.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_5_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_5.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_6_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_6.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(6)
        End If
    End Sub

    Private Sub DGV_6_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_6.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 6 uses the same write path as the others, with grid number 6.
    ''' </summary>
    Private Sub DGV_6_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_6.CellValueChanged

        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_6.Item(e.ColumnIndex, e.RowIndex).Value
                    ' Grid 6 starts at 88, and grid 7 begins 36 numbers later at 124. For example,
                    ' row 10 gives 98.
                    Idx = 6
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(6, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub DGV_6_LostFocus(sender As Object, e As EventArgs) Handles DGV_6.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_6_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_6.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_7_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_7.CellClick

        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(7)
        End If

    End Sub

    Private Sub DGV_7_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_7.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Grid 7 writes with grid number 7; empty or Nothing text is skipped as in grid 0.
    ''' </summary>
    Private Sub DGV_7_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_7.CellValueChanged

        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_7.Item(e.ColumnIndex, e.RowIndex).Value
                    ' Grid 7 starts at 124, the widest gap, 48 numbers before grid 8 at 172.
                    Idx = 7
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(7, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If

    End Sub


    Private Sub DGV_7_LostFocus(sender As Object, e As EventArgs) Handles DGV_7.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_7_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_7.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_8_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_8.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(8)
        End If
    End Sub

    Private Sub DGV_8_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_8.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 8 writes with grid number 8 under the same three checks.
    ''' </summary>
    Private Sub DGV_8_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_8.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_8.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 8
                    ' Grid 8 starts at 172; rows 0 to 11 give 172 to 183, just below grid 9's 184.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(8, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DGV_8_LostFocus(sender As Object, e As EventArgs) Handles DGV_8.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_8_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_8.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_9_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_9.CellClick

        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(9)
        End If
    End Sub

    Private Sub DGV_9_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_9.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 9 writes with grid number 9 under the same three checks.
    ''' </summary>
    Private Sub DGV_9_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_9.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_9.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 9
                    ' Grid 9 starts at 184; rows 0 to 8 stay below grid 10's start at 193.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(9, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DGV_9_LostFocus(sender As Object, e As EventArgs) Handles DGV_9.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_9_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_9.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_10_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_10.CellClick

        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(10)
        End If
    End Sub

    Private Sub DGV_10_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_10.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 10 writes with grid number 10 under the same three checks.
    ''' </summary>
    Private Sub DGV_10_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_10.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_10.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 10
                    ' Grid 10 starts at 193; rows 0 to 17 give 193 to 210, below grid 11 at 211.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(10, e.RowIndex, stInput)
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub DGV_10_LostFocus(sender As Object, e As EventArgs) Handles DGV_10.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_10_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_10.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_11.CellClick

        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(11)
        End If


    End Sub

    Private Sub DGV_11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_11.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 11 writes with grid number 11 under the same three checks.
    ''' </summary>
    Private Sub DGV_11_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_11.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_11.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 11
                    ' Grid 11 starts at 211; rows 0 to 20 stay below grid 12 at 232.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(11, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DGV_11_LostFocus(sender As Object, e As EventArgs) Handles DGV_11.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_11_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_11.Scroll
        CmbInput.Visible = False
    End Sub

    Private Sub DGV_12_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_12.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(12)
        End If
    End Sub

    Private Sub DGV_12_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_12.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Grid 12 writes with grid number 12 under the same three checks.
    ''' </summary>
    Private Sub DGV_12_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_12.CellValueChanged
        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_12.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 12
                    ' Grid 12 starts at 232; rows 0 to 8 stay below grid 13 at 241.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)

                    If stInput <> "" Then
                        WriteMemorySwitch3(12, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DGV_12_LostFocus(sender As Object, e As EventArgs) Handles DGV_12.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    Private Sub DGV_12_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_12.Scroll

        CmbInput.Visible = False
    End Sub

    Private Sub DGV_13_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_13.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            ReadyInputHIT(13)
        End If
    End Sub

    Private Sub DGV_13_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_13.CellLeave
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Grid 13 writes with grid number 13 under the same three checks.
    ''' </summary>
    Private Sub DGV_13_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_13.CellValueChanged

        Dim stInput As String
        Dim Idx As Short
        If e.ColumnIndex = 2 Then
            If CmbInputDispFlg = False Then
                If ReadMemFlg = False Then
                    stInput = DGV_13.Item(e.ColumnIndex, e.RowIndex).Value
                    Idx = 13
                    ' Grid 13 has the last offset, 241, so its rows have no following grid to run
                    ' into; for example, row 20 gives 261.
                    Call ConvRowtoMSIdx(Idx, e.RowIndex)
                    If stInput <> "" Then
                        WriteMemorySwitch3(13, e.RowIndex, stInput)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub DGV_13_LostFocus(sender As Object, e As EventArgs) Handles DGV_13.LostFocus
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Grid 13, like every grid, hides CmbInput on any scroll regardless of CmbInputDispFlg.
    ''' </summary>
    Private Sub DGV_13_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV_13.Scroll
        CmbInput.Visible = False
    End Sub

    ''' <summary>
    ''' Runs before a tab page becomes selected, and setting Cancel keeps the current page. Only the
    ''' page at zero-based index 14, the fifteenth page, is guarded, and only while MSMaker is
    ''' False. Every other page, and page 14 once MSMaker is True, opens normally.
    ''' </summary>
    Private Sub SSTab1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles SSTab1.Selecting
        If e.TabPageIndex = 14 AndAlso MSMaker = False Then
            e.Cancel = True
        End If
    End Sub

End Class
