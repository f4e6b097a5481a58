' Shows one shared drop-down, CmbInput, over the selected row of one of fourteen memory-switch
' grids so that row's setting can be picked from a fixed list. ReadyInputHIT gets the grid number
' and places the combo beside the current cell of that grid. It reads that grid and row's stored
' value through mdlControl.ReadmemorySwitch3 and loads the option list for the row. The stored
' value is used as a zero-based index into that list, so the order in which items are added must
' match how values are numbered. The combo is shown and focused only when the row has a list, and
' CmbInputDispFlg records that result.
Partial Class FrmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False at the start of each ReadyInputHIT call and to True only when that call leaves
    ''' CmbInput visible, so it tells whether the last prepared row had a drop-down.
    ''' </summary>
    Private CmbInputDispFlg As Boolean

    ''' <summary>
    ''' Prepares CmbInput for the current cell of grid number Idx, which must be 0 to 13. Any other
    ''' value throws IndexOutOfRangeException at the Dgvs lookup before anything on screen changes.
    ''' The chosen grid must have a CurrentCell, because its RowIndex is read for both the position
    ''' and the value lookup. Idx is only read and never assigned, so passing it ByRef has no effect
    ''' on the caller's variable.
    ''' </summary>
    Private Sub ReadyInputHIT(ByRef Idx As Short)
        Dim Val As String
        Dim Rowindex As Short
        Dim locY As Integer
        Dim Height As Integer
        ' Holds the fourteen grids in order so that Idx can reach the right grid's geometry
        ' without a separate branch for each grid. Element n is DGV_n, and this matches the Idx
        ' passed to ReadmemorySwitch3 in each branch below.
        Dim Dgvs(13) As DataGridView

        Dgvs(0) = DGV_0
        Dgvs(1) = DGV_1
        Dgvs(2) = DGV_2
        Dgvs(3) = DGV_3
        Dgvs(4) = DGV_4
        Dgvs(5) = DGV_5
        Dgvs(6) = DGV_6
        Dgvs(7) = DGV_7
        Dgvs(8) = DGV_8
        Dgvs(9) = DGV_9
        Dgvs(10) = DGV_10
        Dgvs(11) = DGV_11
        Dgvs(12) = DGV_12
        Dgvs(13) = DGV_13

        ' Despite its name, Height holds a row count: the number of rows between the top visible
        ' row and the current row. Subtracting FirstDisplayedScrollingRowIndex keeps the combo
        ' beside the row on screen after the grid has been scrolled.
        Height = (Dgvs(Idx).CurrentCell.RowIndex - Dgvs(Idx).FirstDisplayedScrollingRowIndex)
        ' Converts the row offset into a form Y coordinate. It assumes all rows have the current
        ' cell's height. For example, with the current row at 5, the first shown row at 2, a
        ' 22-pixel cell, grid Top 100 and header height 23: Height is 3 and locY = 22*3 + 100 + 23
        ' = 189.
        locY = Dgvs(Idx).CurrentCell.Size.Height * Height + Dgvs(Idx).Top + Dgvs(Idx).ColumnHeadersHeight
        ' The constant 54 is added to the grid-based Y, and Left is a fixed 234 whatever the grid
        ' or column, so the combo always appears in the same column of the form. In the example
        ' above, Top becomes 189 + 54 = 243.
        CmbInput.Top = locY + 54
        CmbInput.Left = 234
        ' Clears the list and hides the combo before any branch runs, so a row with no list never
        ' shows the previous row's options. The flag is reset for the same reason; only a branch
        ' that adds items sets Visible back to True.
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False

        ' Each branch reads the current row of its own grid, DGV_0 to DGV_13, and not Dgvs(Idx).
        ' The two refer to the same grid only because the array above was filled in the same
        ' order.
        Select Case Idx
            Case 0
                '電源系 メモリースイッチ3
                Rowindex = DGV_0.CurrentCell.RowIndex
                ' Val is the stored setting as a string. In the branches below CLng turns it into
                ' a list position, so it must be a whole number from 0 to the number of items
                ' minus one. A non-numeric string makes CLng throw, and a number outside that
                ' range makes the SelectedIndex assignment throw ArgumentOutOfRangeException.
                Val = mdlControl.ReadmemorySwitch3(0, Rowindex)
                Select Case Rowindex
                    Case 0
                        '  1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("1") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("2") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("3") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("1+2") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("1+3") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("2+3") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Items.Add("1+2+3") '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        ' The value is the position in the list just built. For example, a stored
                        ' "3" selects the fourth item, "1+2", and "6" selects "1+2+3".
                        CmbInput.SelectedIndex = CLng(Val)            '1機内直結ケーブルコネクタ#1使用時のRS-485CH#対応  
                        CmbInput.Visible = True
                    Case 1
                        '  1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("HOST") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("MANUAL") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("REMOTE") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("TEACHING") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("EDIT") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("LOAD") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Items.Add("TEST") '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        ' The seven mode names occupy positions 0 to 6, so a stored value of 4
                        ' shows "EDIT".
                        CmbInput.SelectedIndex = CLng(Val)            '1機内直結ケーブルコネクタ#1使用時のメモリースイッチCH#対応  
                        CmbInput.Visible = True
                    ' Rows 2 and 3 share one two-item list, so stored values 0 and 1 show OFF and
                    ' ON for either row.
                    Case 2, 3
                        '  1電源オフ後のDI有効遅延時間対応  
                        CmbInput.Items.Add("OFF") '1電源オフ後のDI有効遅延時間対応  
                        CmbInput.Items.Add("ON") '1電源オフ後のDI有効遅延時間対応  
                        CmbInput.SelectedIndex = CLng(Val)            '1電源オフ後のDI有効遅延時間対応  
                        CmbInput.Visible = True
                    Case 4, 5
                        '  1電源投入時の緊急停止電源出力制御時間のタスク対応  
                        CmbInput.Items.Add("1") '1電源投入時の緊急停止電源出力制御時間のタスク対応  
                        CmbInput.Items.Add("2") '1電源投入時の緊急停止電源出力制御時間のタスク対応  
                        CmbInput.Items.Add("3") '1電源投入時の緊急停止電源出力制御時間のタスク対応  
                        CmbInput.SelectedIndex = CLng(Val)            '1電源投入時の緊急停止電源出力制御時間のタスク対応  
                        CmbInput.Visible = True
                    Case 6
                        '  1自動動作モードHIT補正指令有効/無効設定  
                        CmbInput.Items.Add("SHOT/FC") '1自動動作モードHIT補正指令有効/無効設定  
                        CmbInput.Items.Add("HIT") '1自動動作モードHIT補正指令有効/無効設定  
                        CmbInput.Items.Add("ESP") '1自動動作モードHIT補正指令有効/無効設定  
                        CmbInput.Items.Add("GCODE") '1自動動作モードHIT補正指令有効/無効設定  
                        CmbInput.SelectedIndex = CLng(Val)            '1自動動作モードHIT補正指令有効/無効設定  
                        CmbInput.Visible = True
                    Case 7
                        '  2ファンクションキー機能対応  
                        CmbInput.Items.Add("HI") '2ファンクションキー機能対応  
                        CmbInput.Items.Add("LO") '2ファンクションキー機能対応  
                        CmbInput.SelectedIndex = CLng(Val)            '2ファンクションキー機能対応  
                        CmbInput.Visible = True
                    Case 8
                        '  2アナログメータモニタ電圧表示単位  
                        CmbInput.Items.Add("10") '2アナログメータモニタ電圧表示単位  
                        CmbInput.Items.Add("100") '2アナログメータモニタ電圧表示単位  
                        CmbInput.Items.Add("1000") '2アナログメータモニタ電圧表示単位  
                        CmbInput.SelectedIndex = CLng(Val)            '2アナログメータモニタ電圧表示単位  
                        CmbInput.Visible = True
                    ' Rows 9 and 10 have no original comment, but they follow the same pattern:
                    ' build the list, select by the stored value, then show the combo.
                    Case 9
                        CmbInput.Items.Add("OFF")
                        CmbInput.Items.Add("ON")
                        CmbInput.SelectedIndex = CLng(Val)
                        CmbInput.Visible = True
                    ' This list has four entries, so for this row the stored value must be 0 to 3.
                    Case 10
                        CmbInput.Items.Add("MILLI")
                        CmbInput.Items.Add("INCH")
                        CmbInput.Items.Add("S MILLI")
                        CmbInput.Items.Add("S INCH")
                        CmbInput.SelectedIndex = CLng(Val)
                        CmbInput.Visible = True
                End Select
            Case 1
                '制御系 メモリースイッチ3
                Rowindex = DGV_1.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(1, Rowindex)
                ' Row 2 of grid 1 has its own empty Case, so it matches but adds no items and the
                ' combo stays hidden. Rows not listed here, such as 4 to 7, behave the same way.
                Select Case Rowindex
                    Case 2
                    Case 0
                        '  1MSW2ホストコントローラーの種類と優先CHの設定  
                        CmbInput.Items.Add("USB") '1MSW2ホストコントローラーの種類と優先CHの設定  
                        CmbInput.Items.Add("ETHER") '1MSW2ホストコントローラーの種類と優先CHの設定  
                        CmbInput.Items.Add("GP-IB") '1MSW2ホストコントローラーの種類と優先CHの設定  
                        CmbInput.SelectedIndex = CLng(Val)            '1MSW2ホストコントローラーの種類と優先CHの設定  
                        CmbInput.Visible = True
                    Case 1
                        '  1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Items.Add("CR") '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Items.Add("LF") '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Items.Add("CRLF") '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Items.Add("CR,CRLF") '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Items.Add("LF,CRLF") '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Items.Add("EOI") '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.SelectedIndex = CLng(Val)            '1MSW1RS-232CH#ホストコントローラーのデリミタ  
                        CmbInput.Visible = True
                    ' Rows 3 and 9 are not next to each other but share the same OFF/ON list, so
                    ' both store 0 for OFF and 1 for ON.
                    Case 3, 9
                        '  1方向全インターロックを有効/無効に設定  
                        CmbInput.Items.Add("OFF") '1方向全インターロックを有効/無効に設定  
                        CmbInput.Items.Add("ON") '1方向全インターロックを有効/無効に設定  
                        CmbInput.SelectedIndex = CLng(Val)            '1方向全インターロックを有効/無効に設定  
                        CmbInput.Visible = True
                    ' Five entries, so for row 8 only stored values 0 to 4 can be shown.
                    Case 8
                        '  2電圧測定結果のモニタ対応  
                        CmbInput.Items.Add("MAIN") '2電圧測定結果のモニタ対応  
                        CmbInput.Items.Add("SUB") '2電圧測定結果のモニタ対応  
                        CmbInput.Items.Add("ECHO1") '2電圧測定結果のモニタ対応  
                        CmbInput.Items.Add("ECHO2") '2電圧測定結果のモニタ対応  
                        CmbInput.Items.Add("ECHO3") '2電圧測定結果のモニタ対応  
                        CmbInput.SelectedIndex = CLng(Val)            '2電圧測定結果のモニタ対応  
                        CmbInput.Visible = True
                End Select
            Case 2
                '制御系２
                Rowindex = DGV_2.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(2, Rowindex)
                Select Case Rowindex
                    ' Rows 0 through 8 of grid 2 all use the same two-item list. Rows after 8 get
                    ' no drop-down.
                    Case 0 To 8
                        '  1DO機能新規追加設定  
                        CmbInput.Items.Add("NORMAL CLOSE") '1DO機能新規追加設定  
                        CmbInput.Items.Add("NORMAL OPEN") '1DO機能新規追加設定  
                        ' Unlike the other branches, this one checks the value first. Comparing
                        ' the string Val with a number converts Val to a number, so "1" selects
                        ' NORMAL OPEN, and any other number such as "2" falls back to index 0,
                        ' NORMAL CLOSE, instead of being out of range. A non-numeric Val still
                        ' throws during the comparison.
                        If Val = 0 OrElse Val = 1 Then CmbInput.SelectedIndex = CLng(Val) Else CmbInput.SelectedIndex = 0 '1DO機能新規追加設定  
                        CmbInput.Visible = True
                End Select
            Case 3
                '軸系
                Rowindex = DGV_3.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(3, Rowindex)
                Select Case Rowindex
                    ' Grid 3 groups its rows in threes with the same list in each group, such as
                    ' 0–2, 6–8 and 9–11. Rows 3 to 5 are not listed, so they never get a
                    ' drop-down.
                    Case 0, 1, 2
                        '  1分解能対応  
                        CmbInput.Items.Add("LINEAR") '1分解能対応  
                        CmbInput.Items.Add("ROTATE") '1分解能対応  
                        CmbInput.Items.Add("GONIO") '1分解能対応  
                        CmbInput.SelectedIndex = CLng(Val)            '1分解能対応  
                        CmbInput.Visible = True
                    Case 6, 7, 8
                        '  1回転方向の論理反転対応  
                        CmbInput.Items.Add("POS") '1回転方向の論理反転対応  
                        CmbInput.Items.Add("NEG") '1回転方向の論理反転対応  
                        CmbInput.SelectedIndex = CLng(Val)            '1回転方向の論理反転対応  
                        CmbInput.Visible = True
                    Case 9, 10, 11
                        '  1起動モードの設定追加  
                        CmbInput.Items.Add("S CURVE") '1起動モードの設定追加  
                        CmbInput.Items.Add("LINEAR") '1起動モードの設定追加  
                        CmbInput.SelectedIndex = CLng(Val)            '1起動モードの設定追加  
                        CmbInput.Visible = True
                    ' This list has twenty-four unit names. The S-prefixed entries follow the
                    ' plain ones, so a stored 5 selects "S PULSE" and 17 selects "S INCH".
                    ' Inserting an item in the middle would shift the meaning of every stored
                    ' value after it.
                    Case 12, 13, 14
                        '  2単位A対応  
                        CmbInput.Items.Add("PULSE") '2単位A対応  
                        CmbInput.Items.Add("NANO") '2単位A対応  
                        CmbInput.Items.Add("MICRO") '2単位A対応  
                        CmbInput.Items.Add("MILLI") '2単位A対応  
                        CmbInput.Items.Add("DEG") '2単位A対応  
                        CmbInput.Items.Add("S PULSE") '2単位A対応  
                        CmbInput.Items.Add("S NANO") '2単位A対応  
                        CmbInput.Items.Add("S MICRO") '2単位A対応  
                        CmbInput.Items.Add("S MILLI") '2単位A対応  
                        CmbInput.Items.Add("S DEG") '2単位A対応  
                        CmbInput.Items.Add("INCH") '2単位A対応  
                        CmbInput.Items.Add("MILLI INCH") '2単位A対応  
                        CmbInput.Items.Add("MICRO INCH") '2単位A対応  
                        CmbInput.Items.Add("GRAD") '2単位A対応  
                        CmbInput.Items.Add("RAD") '2単位A対応  
                        CmbInput.Items.Add("MILLI RAD") '2単位A対応  
                        CmbInput.Items.Add("MICRO RAD") '2単位A対応  
                        CmbInput.Items.Add("S INCH") '2単位A対応  
                        CmbInput.Items.Add("S MILLI INCH") '2単位A対応  
                        CmbInput.Items.Add("S MICRO INCH") '2単位A対応  
                        CmbInput.Items.Add("S GRAD") '2単位A対応  
                        CmbInput.Items.Add("S RAD") '2単位A対応  
                        CmbInput.Items.Add("S MILLI RAD") '2単位A対応  
                        CmbInput.Items.Add("S MICRO RAD") '2単位A対応  
                        CmbInput.SelectedIndex = CLng(Val)            '2単位A対応  
                        CmbInput.Visible = True
                    ' These sixteen rows are not contiguous, but they share one OFF/ON list. Rows
                    ' missing from every Case in grid 3, such as 3 to 5, keep the combo hidden.
                    Case 15, 16, 17, 18, 22, 23, 24, 28, 29, 30, 31, 32, 33, 34, 35, 36
                        '  1方向SOF/EOF信号を有効/無効に設定  
                        CmbInput.Items.Add("OFF") '1方向SOF/EOF信号を有効/無効に設定  
                        CmbInput.Items.Add("ON") '1方向SOF/EOF信号を有効/無効に設定  
                        CmbInput.SelectedIndex = CLng(Val)            '1方向SOF/EOF信号を有効/無効に設定  
                        CmbInput.Visible = True
                    ' Thirty-five one-character entries, the digits 1 to 9 followed by A to Z.
                    ' Stored value 0 shows "1", 9 shows "A" and 34 shows "Z".
                    Case 19, 20, 21
                        '  1非常停止追加  
                        CmbInput.Items.Add("1") '1非常停止追加  
                        CmbInput.Items.Add("2") '1非常停止追加  
                        CmbInput.Items.Add("3") '1非常停止追加  
                        CmbInput.Items.Add("4") '1非常停止追加  
                        CmbInput.Items.Add("5") '1非常停止追加  
                        CmbInput.Items.Add("6") '1非常停止追加  
                        CmbInput.Items.Add("7") '1非常停止追加  
                        CmbInput.Items.Add("8") '1非常停止追加  
                        CmbInput.Items.Add("9") '1非常停止追加  
                        CmbInput.Items.Add("A") '1非常停止追加  
                        CmbInput.Items.Add("B") '1非常停止追加  
                        CmbInput.Items.Add("C") '1非常停止追加  
                        CmbInput.Items.Add("D") '1非常停止追加  
                        CmbInput.Items.Add("E") '1非常停止追加  
                        CmbInput.Items.Add("F") '1非常停止追加  
                        CmbInput.Items.Add("G") '1非常停止追加  
                        CmbInput.Items.Add("H") '1非常停止追加  
                        CmbInput.Items.Add("I") '1非常停止追加  
                        CmbInput.Items.Add("J") '1非常停止追加  
                        CmbInput.Items.Add("K") '1非常停止追加  
                        CmbInput.Items.Add("L") '1非常停止追加  
                        CmbInput.Items.Add("M") '1非常停止追加  
                        CmbInput.Items.Add("N") '1非常停止追加  
                        CmbInput.Items.Add("O") '1非常停止追加  
                        CmbInput.Items.Add("P") '1非常停止追加  
                        CmbInput.Items.Add("Q") '1非常停止追加  
                        CmbInput.Items.Add("R") '1非常停止追加  
                        CmbInput.Items.Add("S") '1非常停止追加  
                        CmbInput.Items.Add("T") '1非常停止追加  
                        CmbInput.Items.Add("U") '1非常停止追加  
                        CmbInput.Items.Add("V") '1非常停止追加  
                        CmbInput.Items.Add("W") '1非常停止追加  
                        CmbInput.Items.Add("X") '1非常停止追加  
                        CmbInput.Items.Add("Y") '1非常停止追加  
                        CmbInput.Items.Add("Z") '1非常停止追加  
                        CmbInput.SelectedIndex = CLng(Val)            '1非常停止追加  
                        CmbInput.Visible = True
                    ' Two entries, so rows 25 to 27 accept only stored values 0 and 1.
                    Case 25, 26, 27
                        '  2非常停止に対するプログラムの動作追加  
                        CmbInput.Items.Add("SD STOP") '2非常停止に対するプログラムの動作追加  
                        CmbInput.Items.Add("LM STOP") '2非常停止に対するプログラムの動作追加  
                        CmbInput.SelectedIndex = CLng(Val)            '2非常停止に対するプログラムの動作追加  
                        CmbInput.Visible = True
                End Select
            Case 4
                'インデックス
                Rowindex = DGV_4.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(4, Rowindex)
                Select Case Rowindex
                    ' The list is sorted by numeric value, but the stored number is the position,
                    ' not the value. A stored 2 shows "2.5" and 15 shows "500".
                    Case 0, 1, 2
                        '  1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("1") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("2") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("2.5") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("4") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("5") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("10") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("20") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("25") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("40") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("50") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("80") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("100") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("200") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("250") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("400") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Items.Add("500") '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.SelectedIndex = CLng(Val)            '1以下の速度X3の上限は1000の設定に対応するスルーレート表追加(ALFAモジュール世代には未適用)。  
                        CmbInput.Visible = True
                    Case 3, 4, 5
                        '  1加速時間基準を変更  
                        CmbInput.Items.Add("10") '1加速時間基準を変更  
                        CmbInput.Items.Add("20") '1加速時間基準を変更  
                        CmbInput.Items.Add("30") '1加速時間基準を変更  
                        CmbInput.Items.Add("40") '1加速時間基準を変更  
                        CmbInput.Items.Add("50") '1加速時間基準を変更  
                        CmbInput.Items.Add("60") '1加速時間基準を変更  
                        CmbInput.Items.Add("70") '1加速時間基準を変更  
                        CmbInput.Items.Add("80") '1加速時間基準を変更  
                        CmbInput.Items.Add("90") '1加速時間基準を変更  
                        CmbInput.Items.Add("100") '1加速時間基準を変更  
                        CmbInput.SelectedIndex = CLng(Val)            '1加速時間基準を変更  
                        CmbInput.Visible = True
                    Case 6, 7, 8
                        '  1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("0.2") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("0.35") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("0.5") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("0.6") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("0.75") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("1") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("1.2") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("1.4") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("1.5") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("1.7") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("1.8") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("2") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("2.2") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("2.3") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("2.4") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Items.Add("2.8") '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.SelectedIndex = CLng(Val)            '1モータ温度と許容モータ電流の関係を変更  
                        CmbInput.Visible = True
                End Select


            ' Grid 5 has a list only for row 0. Every other row reads its value but shows nothing.
            Case 5
                '基準位置検索系１
                Rowindex = DGV_5.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(5, Rowindex)
                Select Case Rowindex
                    Case 0
                        '  1原点復帰方法スパンカムA-A2用  
                        CmbInput.Items.Add("1") '1原点復帰方法スパンカムA-A2用  
                        CmbInput.Items.Add("2") '1原点復帰方法スパンカムA-A2用  
                        CmbInput.Items.Add("3") '1原点復帰方法スパンカムA-A2用  
                        CmbInput.Items.Add("4") '1原点復帰方法スパンカムA-A2用  
                        CmbInput.SelectedIndex = CLng(Val)            '1原点復帰方法スパンカムA-A2用  
                        CmbInput.Visible = True
                End Select
            Case 6
                '基準位置検索系２
                Rowindex = DGV_6.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(6, Rowindex)
            Case 7
                'リスタート系
                Rowindex = DGV_7.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(7, Rowindex)
            Case 8
                'チューニング
                Rowindex = DGV_8.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(8, Rowindex)
                Select Case Rowindex
                    Case 0, 1, 2
                        '  1チューニング実行設定  
                        CmbInput.Items.Add("MARK") '1チューニング実行設定  
                        CmbInput.Items.Add("MINI") '1チューニング実行設定  
                        CmbInput.Items.Add("MIDDLE") '1チューニング実行設定  
                        CmbInput.Items.Add("ORGS") '1チューニング実行設定  
                        CmbInput.Items.Add("NORMAL") '1チューニング実行設定  
                        CmbInput.Items.Add("HOME") '1チューニング実行設定  
                        CmbInput.Items.Add("EORG") '1チューニング実行設定  
                        CmbInput.Items.Add("LIMIT+") '1チューニング実行設定  
                        CmbInput.Items.Add("LIMIT-") '1チューニング実行設定  
                        CmbInput.Items.Add("OFF") '1チューニング実行設定  
                        CmbInput.SelectedIndex = CLng(Val)            '1チューニング実行設定  
                        CmbInput.Visible = True
                    Case 3, 4, 5
                        '  1完了D0のタイミング設定  
                        CmbInput.Items.Add("PLUSE") '1完了D0のタイミング設定  
                        CmbInput.Items.Add("MINUS") '1完了D0のタイミング設定  
                        CmbInput.SelectedIndex = CLng(Val)            '1完了D0のタイミング設定  
                        CmbInput.Visible = True
                End Select
            Case 9
                'ジョグリトライ系
                Rowindex = DGV_9.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(9, Rowindex)
            Case 10
                '目標位置
                Rowindex = DGV_10.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(10, Rowindex)
            Case 11
                '対A用外部同期制御
                Rowindex = DGV_11.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(11, Rowindex)
                Select Case Rowindex
                    ' Grid 11 groups its rows in threes. Rows 3 to 5 are skipped, and each group
                    ' has its own two- or three-item list.
                    Case 0, 1, 2
                        '  1D0同期信号反転の追加  
                        CmbInput.Items.Add("CLOSE") '1D0同期信号反転の追加  
                        CmbInput.Items.Add("OPEN") '1D0同期信号反転の追加  
                        CmbInput.SelectedIndex = CLng(Val)            '1D0同期信号反転の追加  
                        CmbInput.Visible = True
                    Case 6, 7, 8
                        '  1MSW34ポジションテーブル原点復帰方法  
                        CmbInput.Items.Add("NORMAL") '1MSW34ポジションテーブル原点復帰方法  
                        CmbInput.Items.Add("SHORT") '1MSW34ポジションテーブル原点復帰方法  
                        CmbInput.SelectedIndex = CLng(Val)            '1MSW34ポジションテーブル原点復帰方法  
                        CmbInput.Visible = True
                    Case 9, 10, 11
                        '  1外部同期制御時の追加機能  
                        CmbInput.Items.Add("NORMAL") '1外部同期制御時の追加機能  
                        CmbInput.Items.Add("AFTER") '1外部同期制御時の追加機能  
                        CmbInput.SelectedIndex = CLng(Val)            '1外部同期制御時の追加機能  
                        CmbInput.Visible = True
                    Case 12, 13, 14
                        '  1MSW4キャンセル動作  
                        CmbInput.Items.Add("NORMAL") '1MSW4キャンセル動作  
                        CmbInput.Items.Add("FAST") '1MSW4キャンセル動作  
                        CmbInput.SelectedIndex = CLng(Val)            '1MSW4キャンセル動作  
                        CmbInput.Visible = True
                        CmbInput.Visible = True
                    Case 15, 16, 17
                        '  1MTBIO16-19入力機能  
                        CmbInput.Items.Add("OFF") '1MTBIO16-19入力機能  
                        CmbInput.Items.Add("ON") '1MTBIO16-19入力機能  
                        CmbInput.SelectedIndex = CLng(Val)            '1MTBIO16-19入力機能  
                        CmbInput.Visible = True
                    ' Three entries, so rows 18 to 20 accept stored values 0 to 2, showing OFF,
                    ' TWO and MULT.
                    Case 18, 19, 20
                        '  1computererrordisplay  
                        CmbInput.Items.Add("OFF") '1computererrordisplay  
                        CmbInput.Items.Add("TWO") '1computererrordisplay  
                        CmbInput.Items.Add("MULT") '1computererrordisplay  
                        CmbInput.SelectedIndex = CLng(Val)            '1computererrordisplay  
                        CmbInput.Visible = True
                End Select
            Case 12
                '駆動軸
                Rowindex = DGV_12.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(12, Rowindex)
                Select Case Rowindex
                    ' Only rows 0 to 2 of grid 12 get the OFF/ON list. Other rows leave the combo
                    ' hidden.
                    Case 0, 1, 2
                        '  1ユーザー№14で指定する駆動軸の対象軸を変更  
                        CmbInput.Items.Add("OFF") '1ユーザー№14で指定する駆動軸の対象軸を変更  
                        CmbInput.Items.Add("ON") '1ユーザー№14で指定する駆動軸の対象軸を変更  
                        CmbInput.SelectedIndex = CLng(Val)            '1ユーザー№14で指定する駆動軸の対象軸を変更  
                        CmbInput.Visible = True
                End Select
            Case 13
                '駆動軸
                Rowindex = DGV_13.CurrentCell.RowIndex
                Val = mdlControl.ReadmemorySwitch3(13, Rowindex)
        End Select
        ' Visible is True here only if a branch above built a list and selected an item. Setting
        ' the flag and moving focus only in that case keeps hidden, empty combos from taking input
        ' focus.
        If CmbInput.Visible = True Then
            CmbInputDispFlg = True
            ' Focus is moved to the combo so the user can change the selection straight away with
            ' the keyboard or the drop-down, without clicking it first.
            CmbInput.Focus()
        End If

        Exit Sub
    End Sub

End Class
