' Prepares the in-place dropdown editor for the memory-switch grid DGVMem, with one routine per
' controller model, and writes the fixed parameter names into the grid's second column. Each
' ReadyInput routine moves CmbInput down to the selected row, empties and hides it, and clears
' CmbInputDispFlg. It then reads the current value through ReadMemorySwitch and fills a
' row-specific option list whose position matches the stored value. Only rows that get a list make
' the combo visible, and only then is the flag raised and focus moved to the combo. The
' TORVORIO-02A routine also fixes the combo's left edge and width, and may call SaveTorvorio02A.
Option Strict Off
Option Explicit On
#Disable Warning BC42105 ' Function から値に到達できるコード パスがありません
#Disable Warning BC42105 ' Function から値に到達できるコード パスがありません
#Disable Warning BC42105 ' Function から値に到達できるコード パスがありません
#Disable Warning BC42105 ' Function から値に到達できるコード パスがありません
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    '*-----------------------------------------------
    '*    プルダウンボタン制御　データセット
    '*------------------------------------------------
    '===============================================================================
    '   機能    メモリスイッチ　値読み込み（型式　FINE01）
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputFINE01()
        ' Rows are zero-based while the switch read uses RowIndex + 1, so row n reads switch n+1.
        ' Each branch below turns the value read into a list position. Setting SelectedIndex
        ' outside -1 to Count-1 throws, so the stored value must fit the list built for that row.
        Dim cou As Integer
        Dim colNo As Integer
        Dim val As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        ' The combo's top edge is the grid's top plus the header band plus one row height for each
        ' visible row above the current one. For example, current row 5 with row 2 scrolled to the
        ' top, 22-pixel rows, Top 40 and a 23-pixel header gives 3*22+40+23 = 129. The current
        ' cell's height stands in for every row above it.
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        ' プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        ' Starting hidden with the flag cleared means a row not listed in the Select below ends
        ' with no dropdown and no leftover items from the previously selected row.
        CmbInputDispFlg = False

        ' 現在値を取得
        val = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
        ' Rows missing from this Select, such as row 7 and any row past 14, fall through with the
        ' combo still hidden.
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0  'ストップモーション出力元
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                ' Row 0 stores 1 to 4 rather than a position, so 1 is subtracted. A stored 3
                ' selects "3" at index 2, and a stored 0 gives -1, which leaves nothing selected.
                CmbInput.SelectedIndex = val - 1
                CmbInput.Visible = True

            Case 1  'インターフェース
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                ' From this row on, the stored value is the zero-based list position. For example,
                ' 1 selects "USB".
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 2  'ボーレート
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                ' A stored 2 selects "19200". Valid stored values are 0 to 3.
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 3  'デリミタ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 4  '原点復帰
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("EDIT")
                CmbInput.Items.Add("REMOTE")
                CmbInput.Items.Add("LOAD")
                ' Five sources, so the stored value must be 0 to 4.
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 5  'モータリリース
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 6  'オートテンション
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' Row 8 follows the same position encoding. Row 7, between rows 6 and 8, has no case
            ' and shows no dropdown.
            Case 8  'テンションコントロール
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 9  'テンションゲイン
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("300")
                CmbInput.Items.Add("400")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 10 'テンションモード
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 11 'トルクフリーコントロール
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                ' Row 11 lists ON before OFF, so a stored 0 means ON here.
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 12 'オーバーライド
                CmbInput.Items.Add("OFF")
                CmbInput.Items.Add("ON")
                ' Row 12 lists OFF first, the reverse of row 11, so the same stored 0 selects OFF
                ' on this row.
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' Both status-monitor rows share one ON/OFF list with ON at position 0.
            Case 13, 14 'ステータスモニタ(BUSY/ALARM)
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

        End Select

        ' Only a row that received a list raises CmbInputDispFlg and takes focus, so keyboard
        ' input goes straight to the combo.
        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub
    '===============================================================================
    '   機能    メモリスイッチ　値読み込み（型式　PKAID02）
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputPKAID02()
        ' Switch numbers here skip ahead after row 1. Rows 0 and 1 read switches 1 and 2, and rows
        ' 2 and 3 read switches 5 and 6 (row 2 + 3 = 5). Any other row leaves idx at its default
        ' 0.
        Dim cou As Integer
        Dim colNo As Integer
        Dim val As Integer
        Dim idx As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        ' プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        CmbInputDispFlg = False

        Select Case DGVMem.CurrentCell.RowIndex
            Case 0, 1
                idx = DGVMem.CurrentCell.RowIndex + 1
            Case 2, 3
                idx = DGVMem.CurrentCell.RowIndex + 3
        End Select

        ' 現在値を取得
        val = ReadMemorySwitch(idx)

        ' Nothing after the hide step above adds items or sets Visible, so this check leaves
        ' CmbInputDispFlg False and focus where it was.
        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub

    '===============================================================================
    '   機能    メモリスイッチ　値読み込み（型式　PDAID02）
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputPDAID02()
        ' Offsets vary by row: rows 0 to 2 read switches 1 to 3, row 3 reads switch 6 (3 + 3), and
        ' row 4 reads switch 14 (4 + 10). Other rows keep idx at 0.
        Dim val As Integer
        Dim cou As Integer
        Dim colNo As Integer
        Dim idx As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        ' プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        CmbInputDispFlg = False

        Select Case DGVMem.CurrentCell.RowIndex
            Case 0, 1, 2
                idx = DGVMem.CurrentCell.RowIndex + 1
            Case 3
                idx = DGVMem.CurrentCell.RowIndex + 3
            Case 4
                ' Row 4 is the only row with a dropdown, and it reads its value inside the case
                ' because the selection depends on it.
                idx = DGVMem.CurrentCell.RowIndex + 10

                ' 現在値を取得
                val = ReadMemorySwitch(idx)

                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                ' The switch counts as ON only when it holds exactly 80. Any other value,
                ' including 0, selects OFF at position 1.
                If (val = 80) Then
                    CmbInput.SelectedIndex = 0
                Else
                    CmbInput.SelectedIndex = 1
                End If

                CmbInput.Visible = True
        End Select

        ' 現在値を取得
        val = ReadMemorySwitch(idx)


        ' Only row 4 reaches here with the combo visible, so it is the only row that raises the
        ' flag and takes focus.
        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub

    '===============================================================================
    '   機能    メモリスイッチ　値読み込み
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputSHOT702()
        ' Rows don't map one-to-one onto switches here. RowToIdx converts the one-based row number
        ' into the switch index before the value is read.
        Dim val As Integer
        Dim cou As Integer
        Dim colNo As Integer
        Dim idx As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        ' プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        CmbInputDispFlg = False

        ' 現在値を取得
        idx = RowToIdx((DGVMem.CurrentCell.RowIndex + 1))
        val = ReadMemorySwitch(idx)

        Select Case DGVMem.CurrentCell.RowIndex
            Case 0  'ストップモーション出力元
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                ' As on the other models, row 0 stores 1 to 4, so subtracting 1 gives the list
                ' position, and a stored 0 leaves nothing selected.
                CmbInput.SelectedIndex = val - 1
                CmbInput.Visible = True

            Case 13 'エンコーダASEL
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' The two R/TYPE rows share one three-item list, so valid stored values are 0 to 2.
            Case 14, 15 'エンコーダR/TYPE
                CmbInput.Items.Add("PULSE")
                CmbInput.Items.Add("MICRO")
                CmbInput.Items.Add("DEG")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 16, 17 'エンコーダ分解能
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("4")
                CmbInput.Items.Add("5")
                CmbInput.Items.Add("8")
                CmbInput.Items.Add("10")
                CmbInput.Items.Add("20")
                CmbInput.Items.Add("25")
                CmbInput.Items.Add("40")
                CmbInput.Items.Add("50")
                CmbInput.Items.Add("80")
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("125")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("250")
                ' There are fifteen resolutions, so valid stored values are 0 to 14. For example,
                ' 6 selects "20" and 14 selects "250".
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' Six limit-signal rows share this open/close choice. A stored 0 means Normal Open.
            Case 20, 21, 22, 23, 24, 25 'リミットSIG
                CmbInput.Items.Add("Normal Open")
                CmbInput.Items.Add("Normal Close")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 26, 27 'ORG
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 28, 29 'ORGモード
                CmbInput.Items.Add("MINI")
                CmbInput.Items.Add("MARK")
                CmbInput.Items.Add("NORM")
                CmbInput.Items.Add("CENTER")
                CmbInput.Items.Add("OFF")
                ' Five origin modes, so the stored value must be 0 to 4. Here 4 selects "OFF".
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 38, 39 'アクセルカーブ
                CmbInput.Items.Add("Linear")
                CmbInput.Items.Add("S Curve")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' On comes first, so a stored 0 selects On for both sensor rows.
            Case 40, 41 'センサ
                CmbInput.Items.Add("On")
                CmbInput.Items.Add("Off")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' Row 42 alone uses a low/high polarity choice, while rows 40, 41 and 43 are On/Off.
            Case 42 'センサ
                CmbInput.Items.Add("Normal Low")
                CmbInput.Items.Add("Normal High")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 43 'センサ
                CmbInput.Items.Add("On")
                CmbInput.Items.Add("Off")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

        End Select

        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub

    '===============================================================================
    '   機能    メモリスイッチ　値読み込み
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputSHOT702H()
        ' Uses the same rows and value encoding as ReadyInputSHOT702, but finds switches with
        ' RowToIdx_702H and uses upper-case abbreviated labels. Rows 44 and 45 get dropdowns only
        ' on this model.
        Dim val As Integer
        Dim cou As Integer
        Dim colNo As Integer
        Dim idx As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        'プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        CmbInputDispFlg = False

        ' 現在値を取得
        idx = RowToIdx_702H((DGVMem.CurrentCell.RowIndex + 1))
        ' The switch index comes from RowToIdx_702H, so the same grid row can read a different
        ' switch than on SHOT-702.
        val = ReadMemorySwitch(idx)

        'プルダウンを表示
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0  'ストップモーション出力元
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = val - 1
                CmbInput.Visible = True

            Case 13 'エンコーダASEL
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 14, 15 'エンコーダR/TYPE
                CmbInput.Items.Add("PULSE")
                CmbInput.Items.Add("MICRO")
                CmbInput.Items.Add("DEG")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 16, 17 'エンコーダ分解能
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("4")
                CmbInput.Items.Add("5")
                CmbInput.Items.Add("8")
                CmbInput.Items.Add("10")
                CmbInput.Items.Add("20")
                CmbInput.Items.Add("25")
                CmbInput.Items.Add("40")
                CmbInput.Items.Add("50")
                CmbInput.Items.Add("80")
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("125")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("250")
                ' Same fifteen resolutions as SHOT-702: stored values 0 to 14 map to 1 through
                ' 250.
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 20, 21, 22, 23, 24, 25 'リミットSIG
                CmbInput.Items.Add("NM OPEN")
                CmbInput.Items.Add("NM CLOSE")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 26, 27 'ORG
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 28, 29 'ORGモード
                CmbInput.Items.Add("MINI")
                CmbInput.Items.Add("MARK")
                CmbInput.Items.Add("NORM")
                CmbInput.Items.Add("CENTER")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 38, 39 'アクセルカーブ
                CmbInput.Items.Add("LINEAR")
                CmbInput.Items.Add("S CURVE")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 40, 41 'センサー
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 42 'センサー
                ' Row 42 keeps the low/high polarity choice under shorter names, with the same
                ' position encoding.
                CmbInput.Items.Add("NM LOW")
                CmbInput.Items.Add("NM HIGH")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 43
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True
            ' Row 44 picks the interface: 0 is RS232C and 1 is USB.
            Case 44
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True
            Case 45
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True
        End Select

        ' Rows outside the listed cases, such as 1 to 12 or 30 to 37, reach here hidden, so the
        ' flag stays False.
        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub
    '===============================================================================
    '   機能    メモリスイッチ　値読み込み（型式　FINE01G）
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputFINE01G()
        ' Uses the same switch numbering as FINE01 (row n reads switch n+1), but the rows are
        ' packed. Tension control moves to row 7, torque-free control to row 8 with OFF first, and
        ' a single status-monitor row 9 ends the list.
        Dim cou As Integer
        Dim colNo As Integer
        Dim val As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        ' プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        CmbInputDispFlg = False

        ' 現在値を取得
        val = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0  'ストップモーション出力元
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = val - 1
                CmbInput.Visible = True

            Case 1  'インターフェース
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 2  'ボーレート
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 3  'デリミタ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' There are three origin-return sources here, against five on FINE01, so valid stored
            ' values are 0 to 2.
            Case 4  '原点復帰
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("ANALOG")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 5  'モータリリース
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 6  'オートテンション
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 7  'テンションコントロール
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            ' OFF is position 0 here, the reverse of row 9's ON/OFF order.
            Case 8  'トルクフリーコントロール
                CmbInput.Items.Add("OFF")
                CmbInput.Items.Add("ON")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

            Case 9 'ステータスモニタ(BUSY/ALARM)
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = val
                CmbInput.Visible = True

        End Select

        ' Rows past 9 have no case, so they arrive here hidden and leave the flag False.
        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub
    '===============================================================================
    '   機能    メモリスイッチ　値読み込み（型式　TORVORIO-02A)
    '   返り値
    '   機能説明    プルダウンリスト作成
    '   備考
    '
    '
    '===============================================================================
    Private Sub ReadyInputTORVORIO02A()
        ' TORVORIO-02A: every row is preset from a Setup_value_n field, not from the switch value read
        ' below.
        Dim cou As Integer
        Dim val As Integer
        Dim idx As Integer

        ' 縦の位置を計算
        cou = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Dim colNo As Integer
        colNo = DGVMem.CurrentCell.Size.Height * cou + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = colNo

        'プルダウンリストを消去
        CmbInput.Items.Clear()

        ' プルダウンを消す
        CmbInput.Visible = False
        CmbInputDispFlg = False

        ' 現在値を取得
        If (Controller = 45) Then
        Else
            ' Controller 45 skips the switch read entirely, which leaves idx and val at 0. Other
            ' controllers locate the switch with the same mapping as SHOT-702H.
            idx = RowToIdx_702H((DGVMem.CurrentCell.RowIndex + 1))
            val = ReadMemorySwitch(idx)
        End If
        'プルダウンを表示
        CmbInput.Width = 125
        ' Left and Width are set only in this routine. After a TORVORIO-02A row is shown, the other
        ' models reuse these values.
        CmbInput.Left = 275

        ' The flag is 1 only when Setup_value_1 is exactly 1. Every other value, such as 0 or 2,
        ' gives 0.
        If (Setup_value_1 = 1) Then
            OpenReadFromSetupFile_System_type = 1
        Else
            OpenReadFromSetupFile_System_type = 0
        End If
        ' Every case after the first multiplies a negative row number by
        ' DataGridViewCellChangeEventEnable. When that holds True, which converts to -1, -k * True
        ' equals row k. When it is False, every such expression is 0, so only Case 0 can match.
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0
                CmbInput.Items.Add("A")
                CmbInput.Items.Add("B")
                ' System type A is position 0 and B is position 1, so Setup_value_1 must be 0 or
                ' 1.
                CmbInput.SelectedIndex = Setup_value_1      'SYSTEM　TYPE
                CmbInput.Visible = True

            ' Worked case: with the flag True, -1 * True is 1, so this branch handles row 1, the
            ' axis-1 return direction. With the flag False this branch can't match.
            Case -1 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = Setup_value_2        'Axis1　Direction　of　Return　to　Orign
                CmbInput.Visible = True

            Case -2 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = Setup_value_3        'Axis2　Direction　of　Return　to　Orign
                CmbInput.Visible = True

            ' Rows 3 to 8 share this close/open list, each preset from its own Setup_value field.
            ' Position 0 means Normal Close.
            Case -3 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Normal Close")
                CmbInput.Items.Add("Normal Open")
                CmbInput.SelectedIndex = Setup_value_4        'Analog　Remote　Input　Control
                CmbInput.Visible = True

            Case -4 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Normal Close")
                CmbInput.Items.Add("Normal Open")
                CmbInput.SelectedIndex = Setup_value_5        'Shot　Input　Control　1
                CmbInput.Visible = True

            Case -5 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Normal Close")
                CmbInput.Items.Add("Normal Open")
                CmbInput.SelectedIndex = Setup_value_6        'Shot　Input　Control　2
                CmbInput.Visible = True

            Case -6 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Normal Close")
                CmbInput.Items.Add("Normal Open")
                CmbInput.SelectedIndex = Setup_value_7        'Release　SW　Input　Control
                CmbInput.Visible = True

            Case -7 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Normal Close")
                CmbInput.Items.Add("Normal Open")
                CmbInput.SelectedIndex = Setup_value_8        'Free　State　SW　Input　Control
                CmbInput.Visible = True

            Case -8 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Normal Close")
                CmbInput.Items.Add("Normal Open")
                CmbInput.SelectedIndex = Setup_value_9      'Origin　Input　Control
                CmbInput.Visible = True

            ' There are six origin methods, so Setup_value_10 must be 0 to 5. A value of 0 means
            ' the axis does not return to origin.
            Case -9 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Not return origin")
                CmbInput.Items.Add("MINI method")
                CmbInput.Items.Add("CENTER method")
                CmbInput.Items.Add("ORGS method")
                CmbInput.Items.Add("NORM method")
                CmbInput.Items.Add("MARK method")      'ORG　M1
                CmbInput.SelectedIndex = Setup_value_10
                CmbInput.Visible = True

            Case -10 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("Not return origin")
                CmbInput.Items.Add("MINI method")
                CmbInput.Items.Add("CENTER method")
                CmbInput.Items.Add("ORGS method")
                CmbInput.Items.Add("NORM method")
                CmbInput.Items.Add("MARK method")      'ORG　M2
                CmbInput.SelectedIndex = Setup_value_11
                CmbInput.Visible = True

            Case -11 * DataGridViewCellChangeEventEnable
                ' Position 0 is full step and 1 is half step, so the setting must be 0 or 1.
                CmbInput.Items.Add("1(Full step)")
                CmbInput.Items.Add("2(Half step)")
                CmbInput.SelectedIndex = Setup_value_12        'Step　Resolution
                CmbInput.Visible = True

            Case -12 * DataGridViewCellChangeEventEnable
                CmbInput.Items.Add("1(Full step)")
                CmbInput.Items.Add("2(Half step)")
                CmbInput.SelectedIndex = Setup_value_13        'Sensor　Resolution　Value
                CmbInput.Visible = True
                CmbInput.Visible = True

            Case -13 * DataGridViewCellChangeEventEnable
                ' Position 0 is SUB with no response and 1 is MAIN with response.
                CmbInput.Items.Add("SUB(No response)")
                CmbInput.Items.Add("MAIN(Response)")
                CmbInput.SelectedIndex = Setup_value_14       'BUSY　Response
                CmbInput.Visible = True

            ' Rows past 13, and every row but 0 while the flag is False, leave the combo hidden.
            Case Else
        End Select

        ' SaveTorvorio02A(0, 0) runs after the list is built and only while cell-change events are
        ' enabled. Preparing a row while events are suppressed doesn't call it.
        If (GlobalVariables.DataGridViewCellChangeEventEnable = True) Then
            SaveTorvorio02A(0, 0)
        End If

        ' Only a row that received a list raises CmbInputDispFlg and takes focus.
        If (CmbInput.Visible = True) Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Writes the 18 common parameter names into column 1, rows 0 to 17. The grid must already
    ''' contain these rows, because the Item indexer throws for a missing row.
    ''' </summary>
    Private Sub SetLabelAll()

        With DGVMem
            .Item(1, 0).Value = "SPEED SEL"
            .Item(1, 1).Value = "SPEED1 (S)"
            .Item(1, 2).Value = "SPEED1 (F)"
            .Item(1, 3).Value = "SPEED1 (R)"
            .Item(1, 4).Value = "SPEED2 (S)"
            .Item(1, 5).Value = "SPEED2 (F)"
            .Item(1, 6).Value = "SPEED2 (R)"
            .Item(1, 7).Value = "SPEED3 (S)"
            .Item(1, 8).Value = "SPEED3 (F)"
            .Item(1, 9).Value = "SPEED3 (R)"
            .Item(1, 10).Value = "SPEED4 (S)"
            .Item(1, 11).Value = "SPEED4 (F)"
            .Item(1, 12).Value = "SPEED4 (R)"
            .Item(1, 13).Value = "AXIS"
            .Item(1, 14).Value = "INTERFACE"
            .Item(1, 15).Value = "BAUDRATE"
            .Item(1, 16).Value = "DELIMIT"
            .Item(1, 17).Value = "GP-IB ADDR"
        End With
    End Sub
    Private Sub SetLabelMark202SP()
        ' The common labels are written first, so this model's names continue from row 18 through
        ' row 46. The grid therefore needs at least 47 rows.
        Call SetLabelAll()
        With DGVMem
            ' Most parameters come in axis pairs on consecutive rows, such as STAGE1/STAGE2 UNIT
            ' on rows 18 and 19. Rows 28, 33, 34, 35 and 46 hold single settings.
            .Item(1, 18).Value = "STAGE1 UNIT"
            .Item(1, 19).Value = "STAGE2 UNIT"
            .Item(1, 20).Value = "DIVIDE1 M1"
            .Item(1, 21).Value = "DIVIDE1 M2"
            .Item(1, 22).Value = "DIVIDE2 M1"
            .Item(1, 23).Value = "DIVIDE2 M2"
            .Item(1, 24).Value = "STEP1"
            .Item(1, 25).Value = "STEP2"
            .Item(1, 26).Value = "BASE RATE1"
            .Item(1, 27).Value = "BASE RATE2"
            .Item(1, 28).Value = "TRG/LEV"
            .Item(1, 29).Value = "LS/LEV1"
            .Item(1, 30).Value = "LS/LEV2"
            .Item(1, 31).Value = "MOVE1"
            .Item(1, 32).Value = "MOVE2"
            .Item(1, 33).Value = "POSOUT"
            .Item(1, 34).Value = "TRG WIDTH"
            .Item(1, 35).Value = "MODE SEL"
            .Item(1, 36).Value = "ORIGIN1"
            .Item(1, 37).Value = "ORIGIN2"
            .Item(1, 38).Value = "ORG1 SEL"
            .Item(1, 39).Value = "ORG2 SEL"
            .Item(1, 40).Value = "ORG1 (S)"
            .Item(1, 41).Value = "ORG1 (F)"
            .Item(1, 42).Value = "ORG1 (R)"
            .Item(1, 43).Value = "ORG2 (S)"
            .Item(1, 44).Value = "ORG2 (F)"
            .Item(1, 45).Value = "ORG2 (R)"
            .Item(1, 46).Value = "COMM/ACK"
        End With
    End Sub
End Class
#Enable Warning BC42105 ' Function から値に到達できるコード パスがありません
#Enable Warning BC42105 ' Function から値に到達できるコード パスがありません
#Enable Warning BC42105 ' Function から値に到達できるコード パスがありません
#Enable Warning BC42105 ' Function から値に到達できるコード パスがありません
