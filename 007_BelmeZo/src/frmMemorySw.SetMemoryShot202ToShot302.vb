' Converts the value column of the memory-switch grid DGVMem into integers and sends them one by
' one to the controller, with one routine per controller layout (SHOT202A/SHOT202AM, the
' MARK/KM50B family, and SHOT302). Each routine first calls SetMemoryAll and then walks a fixed
' range of grid rows starting at row 18. For each row it turns column 2 into a number and calls
' CtlModule.WriteMemorySwitch, using the row index plus one as the switch number. Rows that hold
' named settings go through a Select Case table that maps the text to a code, and the remaining
' rows are parsed with CInt. The routines share only the grid and the Controller value, which the
' MARK/KM routine tests to choose its extra rows.
Option Strict Off
Option Explicit On
Partial Friend Class frmMemorySw
	Inherits System.Windows.Forms.Form

	' メモリスイッチデータ設定（SHOT202A/SHOT202AM用）
    Private Sub SetMemorySHOT202AM()
        ' Declared once for the whole routine, so a row whose text matches none of the strings in
        ' its table leaves lngParam unchanged, and the previous row's code is written again to
        ' this row's switch.
        Dim lngParam As Integer

        'メモリスイッチ初期化
        SetMemoryAll()

        ' Rows 18 to 48 are read, and row i goes to memory switch i + 1, so row 18 becomes switch
        ' 19 and row 48 becomes switch 49.
        With DGVMem
            For i As Short = 18 To 48
                '文字列から数字に変換
                Select Case i
                    ' Both rows use the same table; for example, a cell reading "DEG" on row 19
                    ' sends 2 to switch 20.
                    Case 18, 19 'パルスモード/μモード/角度モード
                        Select Case .Item(2, i).Value
                            Case "PULSE"
                                lngParam = 0
                            Case "MICRO"
                                lngParam = 1
                            Case "DEG"
                                lngParam = 2
                        End Select
                    Case 24 'ホールド比較対象
                        Select Case .Item(2, i).Value
                            Case "HI"
                                lngParam = 0
                            Case "LO"
                                lngParam = 1
                        End Select
                    Case 25, 26 'リミットスイッチ接点
                        Select Case .Item(2, i).Value
                            Case "NC"
                                lngParam = 0
                            Case "NO"
                                lngParam = 1
                        End Select
                    Case 27, 28 'リミットスイッチ極性
                        Select Case .Item(2, i).Value
                            Case "POS"
                                lngParam = 0
                            Case "NEG"
                                lngParam = 1
                        End Select
                    Case 29 '出力クリア
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    ' The cell holds the scale as text, and the code sent is its position in the
                    ' list, not the number itself: "100" sends 1, not 100.
                    Case 30 'リモートスケール分解能
                        Select Case .Item(2, i).Value
                            Case "10"
                                lngParam = 0
                            Case "100"
                                lngParam = 1
                            Case "1000"
                                lngParam = 2
                        End Select
                    ' Seven modes map to 0 through 6 in the order listed; for example, "TEACH" on
                    ' row 31 sends 3 to switch 32.
                    Case 31 '制御形態
                        Select Case .Item(2, i).Value
                            Case "HOST"
                                lngParam = 0
                            Case "MANUAL"
                                lngParam = 1
                            Case "REMOTE"
                                lngParam = 2
                            Case "TEACH"
                                lngParam = 3
                            Case "EDIT"
                                lngParam = 4
                            Case "LOAD"
                                lngParam = 5
                            Case "TEST"
                                lngParam = 6
                        End Select
                    Case 32, 33 '制限カウンタ
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    ' Three input-pulse choices here; the fourth choice, "MIDDLE", is accepted
                    ' only by the SHOT302 routine.
                    Case 34, 35 '入力パルス
                        Select Case .Item(2, i).Value
                            Case "MARK"
                                lngParam = 0
                            Case "MINI"
                                lngParam = 1
                            Case "NOR"
                                lngParam = 2
                        End Select
                    ' In this layout the direction choice sits on row 46 (switch 47), while the
                    ' MARK/KM and SHOT302 routines place it on row 62 or 70.
                    Case 46 '旋回方向選択スイッチ
                        Select Case .Item(2, i).Value
                            Case "MAIN"
                                lngParam = 0
                            Case "SUB"
                                lngParam = 1
                        End Select
                    ' Rows without a table here (20 to 23, 36 to 45, 47 and 48) are read as
                    ' numbers. CInt raises an exception on text it cannot convert, which leaves
                    ' the loop with the earlier switches already written.
                    Case Else
                        lngParam = CInt(.Item(2, i).Value)
                End Select

                'メモリスイッチ書き込み
                CtlModule.WriteMemorySwitch(CShort(i + 1), lngParam)
            Next
        End With
    End Sub

	' メモリスイッチデータ設定（MARKマーチン204DE/KM50B用）
    Private Sub SetMemoryMark204Com()
        ' As in the other routines, an unmatched text reuses the last code. Because the variable
        ' also outlives the first loop, a miss on row 62 resends the value from row 61.
        Dim lngParam As Integer

        'メモリスイッチ初期化
        SetMemoryAll()

        With DGVMem
            ' Every model gets rows 18 to 61 (switches 19 to 62). Rows from 62 onward are written
            ' only by the model blocks below, each with its own range, so a model tested by none
            ' of those blocks gets only switches 19 to 62.
            For i As Short = 18 To 61
                '文字列から数字に変換
                Select Case i
                    Case 18 To 21 'パルスモード/μモード/角度モード/垂直設置時のセンサ類の検知
                        ' Only SHOT202AD accepts "SENSOR" (code 3). For the other models that text
                        ' matches nothing, and the previous row's value is kept.
                        If Controller = eControllerModel.SHOT202AD Then 'MARKマーチン-204DEの場合
                            Select Case .Item(2, i).Value
                                Case "PULSE"
                                    lngParam = 0
                                Case "MICRO"
                                    lngParam = 1
                                Case "DEG"
                                    lngParam = 2
                                Case "SENSOR"
                                    lngParam = 3
                            End Select
                        Else 'MARKマーチン-204DEMS/KM50Bの場合
                            Select Case .Item(2, i).Value
                                Case "PULSE"
                                    lngParam = 0
                                Case "MICRO"
                                    lngParam = 1
                                Case "DEG"
                                    lngParam = 2
                            End Select
                        End If
                    Case 30 'ホールド比較対象
                        Select Case .Item(2, i).Value
                            Case "HI"
                                lngParam = 0
                            Case "LO"
                                lngParam = 1
                        End Select
                    Case 31 To 34 'リミットスイッチ接点
                        Select Case .Item(2, i).Value
                            Case "NC"
                                lngParam = 0
                            Case "NO"
                                lngParam = 1
                        End Select
                    Case 35 To 38 'リミットスイッチ極性
                        Select Case .Item(2, i).Value
                            Case "POS"
                                lngParam = 0
                            Case "NEG"
                                lngParam = 1
                        End Select
                    Case 39 '出力クリア
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    Case 40 'リモートスケール分解能
                        Select Case .Item(2, i).Value
                            Case "10"
                                lngParam = 0
                            Case "100"
                                lngParam = 1
                            Case "1000"
                                lngParam = 2
                        End Select
                    Case 41 '制御形態
                        Select Case .Item(2, i).Value
                            Case "HOST"
                                lngParam = 0
                            Case "MANUAL"
                                lngParam = 1
                            Case "REMOTE"
                                lngParam = 2
                            Case "TEACH"
                                lngParam = 3
                            Case "EDIT"
                                lngParam = 4
                            Case "LOAD"
                                lngParam = 5
                            Case "TEST"
                                lngParam = 6
                        End Select
                    Case 42 To 45 '制限カウンタ
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    Case 46 To 49 '入力パルス
                        Select Case .Item(2, i).Value
                            Case "MARK"
                                lngParam = 0
                            Case "MINI"
                                lngParam = 1
                            Case "NOR"
                                lngParam = 2
                        End Select
                    ' Rows sent through CInt here are 22 to 29 and 50 to 61.
                    Case Else
                        lngParam = CInt(.Item(2, i).Value)
                End Select

                'メモリスイッチ書き込み
                CtlModule.WriteMemorySwitch(CShort(i + 1), lngParam)
            Next

            '旋回方向・エアー制御をSHOT202A/SHOT202AM/SHOT402AM制御の場合に書込
            If Controller = eControllerModel.SHOT202AM Or Controller = eControllerModel.SHOT202AD Then
                ' For SHOT202AM and SHOT202AD, row 62 (switch 63) takes the MAIN/SUB choice and
                ' rows 63 to 66 (switches 64 to 67) take the air valves. Rows 67 to 70 are
                ' numbers.
                For i As Short = 62 To 70
                    Select Case i
                        Case 62 '旋回方向選択スイッチ
                            Select Case .Item(2, i).Value
                                Case "MAIN"
                                    lngParam = 0
                                Case "SUB"
                                    lngParam = 1
                            End Select
                        Case 63 To 66 'ミストエアー/カバーエアー
                            Select Case .Item(2, i).Value
                                ' Here "OPEN" is 1 and "CLOSE" is 0, the reverse of the ON = 0 /
                                ' OFF = 1 order used for the on/off rows above.
                                Case "OPEN"
                                    lngParam = 1
                                Case "CLOSE"
                                    lngParam = 0
                            End Select
                        Case Else
                            lngParam = CInt(.Item(2, i).Value)

                    End Select

                    'メモリスイッチ書き込み
                    CtlModule.WriteMemorySwitch(CShort(i + 1), lngParam)
                Next
            End If

            'KM50B制御の場合に書込
            If Controller = eControllerModel.KM50B Then
                ' KM50B uses the same rows 62 to 70 but places the MAIN/SUB choice on the last
                ' row, 70 (switch 71). It reads rows 62 to 69 as plain numbers.
                For i As Short = 62 To 70
                    Select Case i
                        Case 70 '旋回方向選択スイッチ
                            Select Case .Item(2, i).Value
                                Case "MAIN"
                                    lngParam = 0
                                Case "SUB"
                                    lngParam = 1
                            End Select
                        Case Else
                            lngParam = CInt(.Item(2, i).Value)

                    End Select

                    'メモリスイッチ書き込み
                    CtlModule.WriteMemorySwitch(CShort(i + 1), lngParam)
                Next
            End If

            'KM101B制御の場合に書込
            If Controller = eControllerModel.KM101B Then
                ' KM101B extends the range to row 78 (switch 79). MAIN/SUB is again on row 70,
                ' rows 71 to 74 are OPEN/CLOSE valves, and rows 62 to 69 and 75 to 78 go through
                ' CInt.
                For i As Short = 62 To 78
                    Select Case i
                        Case 70 '旋回方向選択スイッチ
                            Select Case .Item(2, i).Value
                                Case "MAIN"
                                    lngParam = 0
                                Case "SUB"
                                    lngParam = 1
                            End Select
                        Case 71 To 74 'ミストエアー/カバーエアー/除塵エアー
                            Select Case .Item(2, i).Value
                                Case "OPEN"
                                    lngParam = 1
                                Case "CLOSE"
                                    lngParam = 0
                            End Select
                        Case Else
                            lngParam = CInt(.Item(2, i).Value)

                    End Select

                    'メモリスイッチ書き込み
                    CtlModule.WriteMemorySwitch(CShort(i + 1), lngParam)
                Next
            End If
        End With
    End Sub

	' メモリスイッチデータ設定（SHOT302用）
    Private Sub SetMemorySHOT302()
        ' Follows the same convert-then-write pattern as the routines above, with the same
        ' carry-over of the last code when a text is not matched.
        Dim lngParam As Integer

        'メモリスイッチ初期化
        SetMemoryAll()

        With DGVMem
            ' Rows 18 to 85 map to switches 19 to 86. Unlike the other two routines, many rows
            ' here are given fixed values, and their grid cells are never read.
            For i As Short = 18 To 85
                '文字列から数字に変換
                Select Case i
                    ' Both rows accept four choices, with "SENSOR" as 3, and they do so regardless
                    ' of the Controller value.
                    Case 18, 19 'パルスモード/μモード/角度モード/垂直設置時のセンサ類の検知
                        Select Case .Item(2, i).Value
                            Case "PULSE"
                                lngParam = 0
                            Case "MICRO"
                                lngParam = 1
                            Case "DEG"
                                lngParam = 2
                            Case "SENSOR"
                                lngParam = 3
                        End Select
                    ' Fixed values start here. Whatever the grid shows, rows 20 and 21 send 0, and
                    ' the same applies to every Case below that assigns a constant without reading
                    ' .Item(2, i).
                    Case 20, 21 '角度モードX方向記録/角度モードY方向記録
                        lngParam = 0
                    ' Rows 24 and 25 always send 2, and rows 28 and 29 below always send 20
                    ' (switches 25, 26, 29 and 30).
                    Case 24, 25 '角度分解能選択
                        lngParam = 2
                    Case 28, 29 '1ｲﾝﾊﾟﾙｽの移動距離
                        lngParam = 20
                    Case 30 'ホールド比較対象
                        Select Case .Item(2, i).Value
                            Case "HI"
                                lngParam = 0
                            Case "LO"
                                lngParam = 1
                        End Select
                    Case 31, 32 'リミットスイッチ接点
                        Select Case .Item(2, i).Value
                            Case "NC"
                                lngParam = 0
                            Case "NO"
                                lngParam = 1
                        End Select
                    Case 33, 34 '検知時位置
                        lngParam = 0
                    Case 35, 36 'リミットスイッチ極性
                        Select Case .Item(2, i).Value
                            Case "POS"
                                lngParam = 0
                            Case "NEG"
                                lngParam = 1
                        End Select
                    Case 37, 38 'カウンタリセット制限
                        lngParam = 0
                    Case 39 '出力クリア
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    Case 40 'リモートスケール分解能
                        Select Case .Item(2, i).Value
                            Case "10"
                                lngParam = 0
                            Case "100"
                                lngParam = 1
                            Case "1000"
                                lngParam = 2
                        End Select
                    Case 41 '制御形態
                        Select Case .Item(2, i).Value
                            Case "HOST"
                                lngParam = 0
                            Case "MANUAL"
                                lngParam = 1
                            Case "REMOTE"
                                lngParam = 2
                            Case "TEACH"
                                lngParam = 3
                            Case "EDIT"
                                lngParam = 4
                            Case "LOAD"
                                lngParam = 5
                            Case "TEST"
                                lngParam = 6
                        End Select
                    Case 42, 43 '制限カウンタ
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    Case 44, 45 'リニアエンコーダ分解能選択
                        lngParam = 0
                    Case 46, 47 '入力パルス
                        Select Case .Item(2, i).Value
                            Case "MARK"
                                lngParam = 0
                            Case "MINI"
                                lngParam = 1
                            Case "NOR"
                                lngParam = 2
                            ' Adds a fourth input-pulse choice, "MIDDLE" = 3, which the other two
                            ' routines do not map.
                            Case "MIDDLE"
                                lngParam = 3
                        End Select
                    Case 48, 49 '垂直軸原点設定連続
                        lngParam = 1
                    ' These rows pair up with a stride of three: 56 and 59 get 500, 57 and 60 get
                    ' 5000, and 58 and 61 get 200. Switches 57 to 62 are therefore always written
                    ' with these constants.
                    Case 56, 59 '旋回速度
                        lngParam = 500
                    Case 57, 60 '加速度
                        lngParam = 5000
                    Case 58, 61 '減速度
                        lngParam = 200
                    Case 62 '旋回方向選択スイッチ
                        Select Case .Item(2, i).Value
                            Case "MAIN"
                                lngParam = 0
                            Case "SUB"
                                lngParam = 1
                        End Select
                    ' Same CLOSE = 0 / OPEN = 1 coding as the air rows in the other routine. Rows
                    ' 65 and 66 below always send 1 without reading the grid.
                    Case 63, 64 'ミストエアー/カバーエアー
                        Select Case .Item(2, i).Value
                            Case "CLOSE"
                                lngParam = 0
                            Case "OPEN"
                                lngParam = 1
                        End Select
                    Case 65, 66 '除塵エアー
                        lngParam = 1
                    Case 69, 70 'チェックハンドマーク
                        lngParam = 4
                    ' These rows use OFF = 0 and ON = 1, the opposite of rows 39, 42, 43, 79 and
                    ' 80, where "ON" is 0. Row 83 also uses OFF = 0.
                    Case 71, 72 'ハンドショック検出時動作
                        Select Case .Item(2, i).Value
                            Case "OFF"
                                lngParam = 0
                            Case "ON"
                                lngParam = 1
                        End Select
                    Case 73, 74 '動作量原点位置設定
                        lngParam = 0
                    Case 75, 76 'ブレーキ切り替え時の旋回速度変化
                        ' The text must read "S CURVE" with the space. Any other spelling falls
                        ' through and keeps the previous row's code.
                        Select Case .Item(2, i).Value
                            Case "S CURVE"
                                lngParam = 0
                            Case "LINEAR"
                                lngParam = 1
                        End Select
                    Case 77, 78 'ミストタイマ
                        lngParam = 1
                    Case 79, 80 'パーツリンク
                        Select Case .Item(2, i).Value
                            Case "ON"
                                lngParam = 0
                            Case "OFF"
                                lngParam = 1
                        End Select
                    Case 81, 82 '垂直軸昇降速度
                        lngParam = 0
                    Case 83 '冷却水未供給時の加工停止機能
                        Select Case .Item(2, i).Value
                            Case "OFF"
                                lngParam = 0
                            Case "ON"
                                lngParam = 1
                        End Select
                    Case Else
                        ' The rows still sent through CInt here are 22, 23, 26, 27, 50 to 55, 67,
                        ' 68, 84 and 85. A non-numeric cell in any of them raises an exception
                        ' after the lower switches have been written.
                        lngParam = CInt(.Item(2, i).Value)
                End Select

                'メモリスイッチ書き込み
                CtlModule.WriteMemorySwitch(CShort(i + 1), lngParam)
            Next
        End With
    End Sub
End Class
