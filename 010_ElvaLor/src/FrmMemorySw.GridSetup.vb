' Builds the layout of every memory-switch grid on the form, DGV_0 through DGV_13, before any
' values are shown. Each grid goes through the same steps in the same order. First, structural
' editing by the user is locked and the grid is sized to three columns and its own row count.
' Every cell is then blanked, and widths and Japanese or English headers are set from the shared
' Language flag. After that, rows are numbered in column 0, the first two columns are made
' read-only, the first row's item-name cell is selected and sorting is disabled. Only the row
' counts differ between grids, and only DGV_0 also places the CmbInput combo box over its value
' column; ReadMemFlg is raised before any grid is touched and SetLabelHIT runs only after all
' fourteen are ready.
Imports ElvaLor.mdlCommon

Partial Class FrmMemorySw
    Inherits System.Windows.Forms.Form

    '【機能】　メモリスイッチタブのグリッド表示設定をする
    '【備考】　メソッド内の定数を入力値に変更して頂くことで各種自己診断アプリに流用できます
    Private Sub ReadyDispMemorySw()
        '画面初期表示用フラグ
        ReadMemFlg = True
        '概要 グリッドの列、行、セルサイズの指定
        'OPTION 1
        Dim ColCount As Int16       '列数
        ' RowCount is reassigned before each grid is sized, so its value only matters between that
        ' assignment and the .RowCount line that follows; Int16 is ample because the largest count
        ' used here is 48.
        Dim RowCount As Int16       '行数
        ' i serves as the column index in each clear loop and as the 1-based row number in each
        ' numbering loop.
        Dim i As Int16              'ループカウンタ
        ' j is only the row index of the clear loops; both counters are reused by every grid block
        ' below.
        Dim j As Int16              'ループカウンタ

        '----------------------------------------------------------------------------
        'DGV_0の設定
        'デフォルト設定
        With DGV_0
            ' Column 0 shows row numbers in place of the hidden row header; the CmbInput offset
            ' below adds only column widths, so it relies on nothing occupying space to the left
            ' of column 0.
            .RowHeadersVisible = False      '行ヘッダを表示しない
            ' Column headers must stay visible because the titles set from Language below are
            ' shown only there.
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            ' Without the new-record row, RowCount equals the number of data rows exactly, so the
            ' clear and numbering loops touch only real rows and never a trailing blank one.
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            ' Row deletion is off so the row count stays at the value set below and each row index
            ' stays tied to the number in its column 0.
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            ' Column order stays fixed because every index used here is hard-coded: 0 for the
            ' number, 1 for the item name and 2 for the value.
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            ' Row heights stay fixed, which keeps the combo box height taken from a DGV_0 cell
            ' below in step with the rows.
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            ' Fixed widths keep CmbInput aligned, since its position and width are computed once
            ' from the widths set below and are not recalculated here if those widths change.
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            ' With a single selection allowed, selecting the first row's item-name cell further
            ' down leaves exactly one selected cell.
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_0 gets 11 rows, so the numbering loop writes "1" through "11".
            RowCount = 11

            '行列数指定
            .ColumnCount = ColCount
            ' Columns are set before rows so each row is created with all three cells; if this
            ' method runs again with the same count, the existing rows and their values remain,
            ' which is why the clear loop follows.
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                ' The nested loop blanks every cell row by row, 11 × 3 = 33 cells for DGV_0;
                ' column 0 is overwritten with row numbers right afterwards.
                For i = 0 To .ColumnCount - 1
                    ' Every cell ends up holding an empty string, including column 2, which stays
                    ' editable.
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_0.Columns(0).Width = 60
        ' The three widths 60, 160 and 160 add up to 380 pixels of cell area.
        DGV_0.Columns(1).Width = 160
        ' Column 2's width also drives the combo box width, 160 − 2 = 158.
        DGV_0.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_0.Columns(0).HeaderText = "番号"
            ' The Japanese header set is used only when Language is True; any other value falls
            ' through to the English set.
            DGV_0.Columns(1).HeaderText = "項目名"
            DGV_0.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_0.Columns(0).HeaderText = "No."
            ' Both sets label the same three positions, so column indexes mean the same in either
            ' language and only the header text changes.
            DGV_0.Columns(1).HeaderText = "Setting"
            DGV_0.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_0.RowCount

            '設定
            DGV_0.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_0.Columns(0).ReadOnly = True
        ' With columns 0 and 1 read-only, column 2 is the only column a user can edit directly in
        ' the grid.
        DGV_0.Columns(1).ReadOnly = True


        '概要 グリッド(左上)を選択状態にする
        DGV_0.Item(1, 0).Selected = True

        '概要 値を書くためのコンボボックスの幅・位置設定
        CmbInput.Left = DGV_0.Left + DGV_0.Columns(0).Width + DGV_0.Columns(1).Width + 2
        ' Left is set above to DGV_0.Left + 60 + 160 + 2, i.e. DGV_0.Left + 222, so the box starts
        ' just inside column 2, and this width of 158 keeps it within that column; Top is not set
        ' here.
        CmbInput.Width = DGV_0.Columns(2).Width - 2
        ' Height is the height of DGV_0's current cell plus 2, so this line needs DGV_0 to have a
        ' current cell at this point.
        CmbInput.Height = DGV_0.CurrentCell.Size.Height + 2

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_0.Columns
            ' Header clicks cannot reorder rows, so each row's position keeps matching the number
            ' written in its column 0.
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        '----------------------------------------------------------------------------
        'DGV_1の設定
        'デフォルト設定
        With DGV_1
            ' DGV_1 repeats DGV_0's settings line for line; nothing shares them, so a change to
            ' one grid's behaviour has to be copied into every block.
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_1 has 10 rows: numbers "1" through "10" and 30 cells blanked.
            RowCount = 10

            '行列数指定
            .ColumnCount = ColCount
            ' Setting RowCount below a previous value removes rows from the end and setting it
            ' higher appends rows, so the grid always ends with exactly the count given above.
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_1.Columns(0).Width = 60
        ' DGV_1 keeps the same widths as DGV_0, but only DGV_0's widths feed the CmbInput
        ' position, so changing them here moves nothing else.
        DGV_1.Columns(1).Width = 160
        DGV_1.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_1.Columns(0).HeaderText = "番号"
            ' Header text for each grid is fixed by the value Language has at the moment this
            ' method runs.
            DGV_1.Columns(1).HeaderText = "項目名"
            DGV_1.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_1.Columns(0).HeaderText = "No."
            DGV_1.Columns(1).HeaderText = "Setting"
            DGV_1.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_1.RowCount

            '設定
            DGV_1.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_1.Columns(0).ReadOnly = True
        ' As with DGV_0, only column 2 stays editable.
        DGV_1.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_1.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_1.Columns
            ' Unlike DGV_0, no CmbInput placement follows for DGV_1, and the same holds for every
            ' later grid.
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_2の設定
        'デフォルト設定
        With DGV_2
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_2 has 9 rows: numbers "1" through "9" and 27 cells blanked.
            RowCount = 9

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_2.Columns(0).Width = 60
        DGV_2.Columns(1).Width = 160
        DGV_2.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_2.Columns(0).HeaderText = "番号"
            DGV_2.Columns(1).HeaderText = "項目名"
            DGV_2.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_2.Columns(0).HeaderText = "No."
            DGV_2.Columns(1).HeaderText = "Setting"
            DGV_2.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_2.RowCount

            '設定
            DGV_2.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_2.Columns(0).ReadOnly = True
        ' The item-name column is read-only even though it is the cell selected next, so selection
        ' there only highlights and does not start an edit.
        DGV_2.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_2.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_2.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_3の設定
        'デフォルト設定
        With DGV_3
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_3 has 43 rows, the second-largest count here: 129 cells blanked and numbers "1"
            ' through "43".
            RowCount = 43

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_3.Columns(0).Width = 60
        DGV_3.Columns(1).Width = 160
        DGV_3.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_3.Columns(0).HeaderText = "番号"
            DGV_3.Columns(1).HeaderText = "項目名"
            DGV_3.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_3.Columns(0).HeaderText = "No."
            DGV_3.Columns(1).HeaderText = "Setting"
            DGV_3.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_3.RowCount

            '設定
            DGV_3.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_3.Columns(0).ReadOnly = True
        DGV_3.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_3.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_3.Columns
            ' Sorting is disabled on all three columns, including the read-only ones, because a
            ' header click on any column would reorder the whole grid.
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_4の設定
        'デフォルト設定
        With DGV_4
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_4 has 9 rows, the same count as DGV_2, DGV_9 and DGV_12.
            RowCount = 9

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_4.Columns(0).Width = 60
        DGV_4.Columns(1).Width = 160
        DGV_4.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_4.Columns(0).HeaderText = "番号"
            DGV_4.Columns(1).HeaderText = "項目名"
            DGV_4.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_4.Columns(0).HeaderText = "No."
            DGV_4.Columns(1).HeaderText = "Setting"
            DGV_4.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_4.RowCount

            '設定
            DGV_4.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_4.Columns(0).ReadOnly = True
        DGV_4.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_4.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_4.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_5の設定
        'デフォルト設定
        With DGV_5
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_5 has the fewest rows, 6, so its clear loop visits only 18 cells.
            RowCount = 6

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_5.Columns(0).Width = 60
        DGV_5.Columns(1).Width = 160
        DGV_5.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_5.Columns(0).HeaderText = "番号"
            DGV_5.Columns(1).HeaderText = "項目名"
            DGV_5.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_5.Columns(0).HeaderText = "No."
            DGV_5.Columns(1).HeaderText = "Setting"
            DGV_5.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_5.RowCount

            '設定
            DGV_5.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_5.Columns(0).ReadOnly = True
        DGV_5.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_5.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_5.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_6の設定
        'デフォルト設定
        With DGV_6
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_6 has 36 rows: 108 cells blanked and numbers "1" through "36".
            RowCount = 36

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_6.Columns(0).Width = 60
        DGV_6.Columns(1).Width = 160
        DGV_6.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_6.Columns(0).HeaderText = "番号"
            DGV_6.Columns(1).HeaderText = "項目名"
            DGV_6.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_6.Columns(0).HeaderText = "No."
            DGV_6.Columns(1).HeaderText = "Setting"
            DGV_6.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_6.RowCount

            '設定
            DGV_6.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_6.Columns(0).ReadOnly = True
        DGV_6.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_6.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_6.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_7の設定
        'デフォルト設定
        With DGV_7
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_7 has the most rows, 48, giving 144 cells to blank; the Int16 counters stay far
            ' below their limit of 32767.
            RowCount = 48

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_7.Columns(0).Width = 60
        DGV_7.Columns(1).Width = 160
        DGV_7.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_7.Columns(0).HeaderText = "番号"
            DGV_7.Columns(1).HeaderText = "項目名"
            DGV_7.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_7.Columns(0).HeaderText = "No."
            DGV_7.Columns(1).HeaderText = "Setting"
            DGV_7.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_7.RowCount

            '設定
            DGV_7.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_7.Columns(0).ReadOnly = True
        DGV_7.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_7.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_7.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_8の設定
        'デフォルト設定
        With DGV_8
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_8 has 12 rows, numbered "1" through "12", with 36 cells blanked.
            RowCount = 12

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_8.Columns(0).Width = 60
        DGV_8.Columns(1).Width = 160
        DGV_8.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_8.Columns(0).HeaderText = "番号"
            DGV_8.Columns(1).HeaderText = "項目名"
            DGV_8.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_8.Columns(0).HeaderText = "No."
            DGV_8.Columns(1).HeaderText = "Setting"
            DGV_8.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_8.RowCount

            '設定
            DGV_8.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_8.Columns(0).ReadOnly = True
        DGV_8.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_8.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_8.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_9の設定
        'デフォルト設定
        With DGV_9
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_9 has 9 rows and 27 cells to blank.
            RowCount = 9

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_9.Columns(0).Width = 60
        DGV_9.Columns(1).Width = 160
        DGV_9.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_9.Columns(0).HeaderText = "番号"
            DGV_9.Columns(1).HeaderText = "項目名"
            DGV_9.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_9.Columns(0).HeaderText = "No."
            DGV_9.Columns(1).HeaderText = "Setting"
            DGV_9.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_9.RowCount

            '設定
            DGV_9.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_9.Columns(0).ReadOnly = True
        DGV_9.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_9.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_9.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_10の設定
        'デフォルト設定
        With DGV_10
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_10 has 18 rows, the same as DGV_13: 54 cells blanked.
            RowCount = 18

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_10.Columns(0).Width = 60
        DGV_10.Columns(1).Width = 160
        DGV_10.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_10.Columns(0).HeaderText = "番号"
            DGV_10.Columns(1).HeaderText = "項目名"
            DGV_10.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_10.Columns(0).HeaderText = "No."
            DGV_10.Columns(1).HeaderText = "Setting"
            DGV_10.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_10.RowCount

            '設定
            DGV_10.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_10.Columns(0).ReadOnly = True
        DGV_10.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_10.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_10.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_11の設定
        'デフォルト設定
        With DGV_11
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_11 has 21 rows: 63 cells blanked and numbers "1" through "21".
            RowCount = 21

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_11.Columns(0).Width = 60
        DGV_11.Columns(1).Width = 160
        DGV_11.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_11.Columns(0).HeaderText = "番号"
            DGV_11.Columns(1).HeaderText = "項目名"
            DGV_11.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_11.Columns(0).HeaderText = "No."
            DGV_11.Columns(1).HeaderText = "Setting"
            DGV_11.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_11.RowCount

            '設定
            DGV_11.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_11.Columns(0).ReadOnly = True
        DGV_11.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_11.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_11.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_12の設定
        'デフォルト設定
        With DGV_12
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_12 has 9 rows.
            RowCount = 9

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_12.Columns(0).Width = 60
        DGV_12.Columns(1).Width = 160
        DGV_12.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_12.Columns(0).HeaderText = "番号"
            DGV_12.Columns(1).HeaderText = "項目名"
            DGV_12.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_12.Columns(0).HeaderText = "No."
            DGV_12.Columns(1).HeaderText = "Setting"
            DGV_12.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_12.RowCount

            '設定
            DGV_12.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_12.Columns(0).ReadOnly = True
        DGV_12.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_12.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_12.Columns
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        ' =============================START 変更連
        '----------------------------------------------------------------------------
        'DGV_13の設定
        'デフォルト設定
        With DGV_13
            .RowHeadersVisible = False      '行ヘッダを表示しない
            .ColumnHeadersVisible = True    '列ヘッダを表示する
            .AllowUserToAddRows = False     'ユーザーによる行追加を許可しない
            .AllowUserToDeleteRows = False  'ユーザーによる行削除を許可しない
            .AllowUserToOrderColumns = False    'ユーザーによる列の入れ替えを許可しない
            .AllowUserToResizeRows = False      'ユーザーによる行のサイズ変更を許可しない
            .AllowUserToResizeColumns = False   'ユーザーによる列のサイズ変更を許可しない
            .MultiSelect = False        '複数行の同時選択を許可しない

            '依存関係
            ColCount = 3
            ' DGV_13 has 18 rows and is the last grid built before SetLabelHIT runs.
            RowCount = 18

            '行列数指定
            .ColumnCount = ColCount
            .RowCount = RowCount

            'データクリア
            For j = 0 To .RowCount - 1
                For i = 0 To .ColumnCount - 1
                    .Item(i, j).Value = ""
                Next i
            Next j
        End With

        '列幅の設定
        DGV_13.Columns(0).Width = 60
        DGV_13.Columns(1).Width = 160
        DGV_13.Columns(2).Width = 160
        '列名の設定
        If Language = True Then
            '概要 列タイトルの指定
            DGV_13.Columns(0).HeaderText = "番号"
            DGV_13.Columns(1).HeaderText = "項目名"
            DGV_13.Columns(2).HeaderText = "値"
        Else
            '概要 列タイトルの指定
            DGV_13.Columns(0).HeaderText = "No."
            DGV_13.Columns(1).HeaderText = "Setting"
            DGV_13.Columns(2).HeaderText = "Value"
        End If

        '行名の設定
        For i = 1 To DGV_13.RowCount

            '設定
            DGV_13.Item(0, i - 1).Value = CStr(i)

        Next

        '概要 列の読み取り専用(左側の列)指定
        DGV_13.Columns(0).ReadOnly = True
        DGV_13.Columns(1).ReadOnly = True

        '概要 グリッド(左上)を選択状態にする
        DGV_13.Item(1, 0).Selected = True

        '列がソートされないようにする
        For Each clmn As DataGridViewColumn In DGV_13.Columns
            ' DGV_13's sorting is disabled last, and SetLabelHIT is called only after this, once
            ' all fourteen grids have their rows, headers and selections in place.
            clmn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next clmn
        'OPTION 1
        ' =============================END 変更連

        SetLabelHIT()

    End Sub

End Class
