' Handles edits and scrolling in the memory-switch grid DGVMem. A changed value in column 2 is
' checked by rules that depend on the selected controller; a failed check restores a fallback or
' stored value, and a passed one goes to WriteMemorySwitch with its switch number. For
' TORVORIO-02A, the handler first updates the Setup_value_15..20 caches, which
' InputChk_TORVORIO02A then reads. The flags CmbInputDispFlg, ReadMemFlg and
' DataGridViewCellChangeEventEnable suppress parts of the handling. DGVMem_CellValueChanged_need
' and Copy_of_SetIdx carry the switch number across the re-entry that an error restore causes.
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    '===============================================================================
    '   内部変数
    '===============================================================================

    '===============================================================================
    '
    '[フォーム] ｾﾙ内容が変更された
    '
    '===============================================================================
    Private Sub DGVMem_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVMem.CellValueChanged
        Dim i As Short
        Dim Res As Short
        Dim ErrReturn As Short
        Dim Idx As Short

        ' Only column 2 holds editable values, so changes in any other column are ignored.
        If e.ColumnIndex <> 2 Then Exit Sub
        ' No validation or write-back happens while CmbInputDispFlg or ReadMemFlg is set.
        If CmbInputDispFlg Then Exit Sub
        If ReadMemFlg Then Exit Sub

        ' The default switch number is the one-based row, so grid row 0 is switch 1.
        Idx = e.RowIndex + 1
        ' Setting a cell's Value raises CellValueChanged again, so the restores below re-enter
        ' this handler. After a TORVORIO-02A error, that re-entry reuses the switch number saved at the
        ' error instead of the row-based one.
        If DGVMem_CellValueChanged_need = True Then Idx = Copy_of_SetIdx

        Dim val As String = DGVMem.Item(e.ColumnIndex, e.RowIndex).Value

        Select Case Controller
            Case ctlName.PK_AID_02
                Select Case e.RowIndex
                    Case 0, 1
                        ' Rows 0 and 1 are checked as frequencies and rows 2 and 3 as degrees, and
                        ' other rows pass unchecked. A failure exits without restoring the cell or
                        ' writing anything.
                        If CheckFREQ_PKA(val) = False Then Exit Sub
                    Case 2, 3
                        If CheckDEGREE_PKA(val) = False Then Exit Sub
                End Select

            Case ctlName.PD_MID
                Select Case e.RowIndex
                    Case 0, 1, 2
                        ' A failed step value is replaced by a per-row fallback: 100 for row 0, 10
                        ' for row 1 and 1 for row 2. The re-entry caused by that assignment then
                        ' handles the fallback as a new edit.
                        If CheckSTEP_PDM(val) = False Then
                            Dim i_val As Integer
                            If e.RowIndex = 0 Then
                                i_val = 100
                            ElseIf e.RowIndex = 1 Then
                                i_val = 10
                            Else
                                i_val = 1
                            End If
                            DGVMem.Item(e.ColumnIndex, e.RowIndex).Value = i_val
                            Exit Sub
                        End If
                    Case 3
                        If CheckSPEED_PDM(val) = False Then
                            ' A failed speed value falls back to 1000.
                            DGVMem.Item(e.ColumnIndex, e.RowIndex).Value = 1000
                            Exit Sub
                        End If
                    ' Row 4 has no check here; its ON/OFF text is translated before the write
                    ' further down.
                    Case 4
                End Select

            Case ctlName.SHOT_702
                ' SHOT-702 maps the row to a switch number through RowToIdx and applies no range
                ' check here.
                Idx = RowToIdx(e.RowIndex + 1)
            Case ctlName.SHOT_702H
                Idx = RowToIdx_702H(e.RowIndex + 1)

                ' SHOT-702H checks the value against the mapped switch number, not against the
                ' grid row.
                If InputChk_SHOT702H(Idx, val) = False Then
                    Dim msg As String

                    If Langage = True Then
                        msg = "入力エラー !"
                    Else
                        msg = "Input error !"
                    End If
                    MessageBox.Show(msg, "MemorySwitch", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' Restores the value last held in MS_Data for that switch, as text.
                    DGVMem.Item(e.ColumnIndex, e.RowIndex).Value = CStr(MS_Data(Idx))
                    Exit Sub
                End If

            Case ctlName.TORVORIO_02A
                ' Only one-based rows 15 to 20 have setup caches. Rows outside that set leave the
                ' caches and SetupNumberWrite untouched.
                Select Case e.RowIndex + 1
                    Case 15
                        ' Rows 15-20 sit at grid rows 14-19. The cached Setup_value_N is updated
                        ' here, before the range loop below, because InputChk_TORVORIO02A compares
                        ' speeds against these caches. SetupNumberWrite marks only the setup
                        ' numbers whose value really changed.
                        If DGVMem.Item(2, 14).Value <> Setup_value_15 Then
                            SetupNumberWrite(15) = True
                            Setup_value_15 = DGVMem.Item(2, 14).Value
                        Else
                            SetupNumberWrite(15) = False
                        End If
                    Case 16
                        If DGVMem.Item(2, 15).Value <> Setup_value_16 Then
                            SetupNumberWrite(16) = True
                            Setup_value_16 = DGVMem.Item(2, 15).Value
                        Else
                            SetupNumberWrite(16) = False
                        End If
                    Case 17
                        If DGVMem.Item(2, 16).Value <> Setup_value_17 Then
                            SetupNumberWrite(17) = True
                            Setup_value_17 = DGVMem.Item(2, 16).Value
                        Else
                            SetupNumberWrite(17) = False
                        End If
                    Case 18
                        If DGVMem.Item(2, 17).Value <> Setup_value_18 Then
                            SetupNumberWrite(18) = True
                            Setup_value_18 = DGVMem.Item(2, 17).Value
                        Else
                            SetupNumberWrite(18) = False
                        End If
                    Case 19
                        If DGVMem.Item(2, 18).Value <> Setup_value_19 Then
                            SetupNumberWrite(19) = True
                            Setup_value_19 = DGVMem.Item(2, 18).Value
                        Else
                            SetupNumberWrite(19) = False
                        End If
                    Case 20
                        If DGVMem.Item(2, 19).Value <> Setup_value_20 Then
                            SetupNumberWrite(20) = True
                            Setup_value_20 = DGVMem.Item(2, 19).Value
                        Else
                            SetupNumberWrite(20) = False
                        End If
                End Select

        End Select


        '--------------------------------------------------------------
        '   TORVORIO-02A ﾛｰﾀﾘｴﾝｺｰﾀﾞｰ系
        '--------------------------------------------------------------
        If DataGridViewCellChangeEventEnable Then
            ' The loop rechecks every row from 15 to Copy_value_MyRows, not only the edited one,
            ' so an edit to speed 15 can flag speed 16. ErrReturn keeps the last positive code.
            ' For example, row 16 returning 2 and row 18 returning 1 gives 1, so only the range
            ' text is shown. When DataGridViewCellChangeEventEnable is False, this check, the
            ' switch-number remapping and the ON/OFF translation are all skipped.
            For i = 15 To Copy_value_MyRows
                ' Setup row i sits at grid index i - 1.
                Res = InputChk_TORVORIO02A(i, DGVMem.Item(2, i - 1).Value)
                If 0 < Res Then ErrReturn = Res
            Next

            If ErrReturn > 0 Then
                Dim msg As String
                ' Saving Idx with the flag makes the re-entry from the restore below use this
                ' switch number instead of the row-based one.
                DGVMem_CellValueChanged_need = True
                Copy_of_SetIdx = Idx

                If Langage = True Then
                    msg = "入力エラー !"
                Else
                    msg = "Input error !"
                End If

                ' Code 1 adds the min-max range text and code 2 adds the F < S ordering text. Only
                ' these two positive codes extend the message.
                If ErrReturn = 1 Then
                    If Langage = True Then
                        msg = msg + vbNewLine + " 【 速度設定において最大～最小の設定範囲外 】"
                    Else
                        msg = msg + vbNewLine + " 【 Out of range from Minimum to Maximum on speed. 】"
                    End If
                End If

                If ErrReturn = 2 Then
                    If Langage = True Then
                        msg = msg + vbNewLine + "　【 F < S [PPS] このような大小関係の値は速度設定にて設定できません 】"
                    Else
                        msg = msg + vbNewLine + "　【 F < S [PPS] It not allowed to set like relationship on speed. 】"

                    End If
                End If

                MessageBox.Show(msg, "Setup", MessageBoxButtons.OK, MessageBoxIcon.Error)

                ' For TORVORIO-02A the cell keeps the rejected value. Every other controller gets
                ' the MS_Data value back.
                If Controller = ctlName.TORVORIO_02A Then
                Else
                DGVMem.Item(e.ColumnIndex, e.RowIndex).Value = CStr(MS_Data(Idx))
                End If
                Beep()
                Exit Sub
            End If

            ' After the checks pass, the switch number is recomputed from the row. For PK_AID_02,
            ' rows 0 and 1 become switches 1 and 2, and rows 2 and 3 become 5 and 6.
            If Controller = ctlName.PK_AID_02 Then
                Select Case e.RowIndex
                    Case 0, 1
                        Idx = e.RowIndex + 1
                    Case 2, 3
                        Idx = e.RowIndex + 3
                End Select
            ElseIf Controller = ctlName.PD_MID Then
                ' For PD_MID, rows 0 to 2 map to switches 1 to 3, row 3 to 6, and row 4 to 14.
                Select Case e.RowIndex
                    Case 0, 1, 2
                        Idx = e.RowIndex + 1

                    Case 3
                        Idx = e.RowIndex + 3

                    Case 4
                        Idx = e.RowIndex + 10
                        ' Row 4 is shown as ON/OFF. "ON" is sent as "80" and any other text as
                        ' "100".
                        If val = "ON" Then
                            val = "80"
                        Else
                            val = "100"
                        End If
                End Select
            ElseIf Controller <> ctlName.SHOT_702 AndAlso Controller <> ctlName.SHOT_702H Then
                Idx = e.RowIndex + 1

            End If

            ' The re-entry flag is cleared only on the path that found no error.
            DGVMem_CellValueChanged_need = False
        End If


        '--------------------------------------------------------------
        '   データの変更をコントローラへ送信
        '--------------------------------------------------------------
        If val <> "" Then
            ' Empty values are never sent. TORVORIO-02A values are not written from here; their
            ' changes are only recorded in SetupNumberWrite.
            If Controller = ctlName.TORVORIO_02A Then
            Else
                WriteMemorySwitch(Idx, val)
            End If
        End If

    End Sub

    '===============================================================================
    '
    '[フォーム] フォーカスロスト
    '
    '===============================================================================
    Private Sub DGVMem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVMem.LostFocus
        ' While CmbInputDispFlg is set, losing focus leaves the selector visible.
        If CmbInputDispFlg Then Exit Sub
        ' 数値選択の非表示
        CmbInput.Visible = False
    End Sub


    '===============================================================================
    '
    '[フォーム] スクロール操作
    '
    '===============================================================================
    Private Sub DGVMem_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DGVMem.Scroll
        ' 数値選択の非表示
        CmbInput.Visible = False
    End Sub

    '===============================================================================
    '
    '[フォーム] 入力チェック ＠ SHOT-702H
    '
    '===============================================================================
    Private Function InputChk_SHOT702H(ByVal Id As Integer, ByRef Value As String) As Boolean
        ' Non-numeric text leaves val_i at 0, which fails every range here that starts at 1.
        Dim val_i As Integer

        '--------------------------------------------------------------
        '   数値へ変換
        '--------------------------------------------------------------
        If IsNumeric(Value) Then val_i = CInt(Value)

        '--------------------------------------------------------------
        '   チェック
        '--------------------------------------------------------------
        Select Case Id
            ' These switch numbers accept 1 to 500000.
            Case 2, 3, 5, 6, 8, 9, 11, 12, 31, 32, 34, 35
                If val_i >= 1 AndAlso val_i <= 500000 Then
                    Return True
                Else
                    Return False
                End If

            ' These switch numbers accept 1 to 1000.
            Case 4, 7, 10, 13, 33, 36
                If val_i >= 1 AndAlso val_i <= 1000 Then
                    Return True
                Else
                    Return False
                End If

            Case 19, 20
                If val_i >= 1 AndAlso val_i <= 1000 Then
                    Return True
                Else
                    Return False
                End If

            ' Zero is in range here, so non-numeric text is rejected explicitly instead of being
            ' read as 0.
            Case 37, 38
                If IsNumeric(Value) AndAlso val_i >= 0 AndAlso val_i <= 32000 Then
                    Return True
                Else
                    Return False
                End If

            Case Else
                ' Switch numbers not listed above are accepted without a check.
                Return True

        End Select

    End Function

    '================================================================================
    '
    '[モード] 入力チェック ＠ TORVORIO-02A ロータリエンコーダー系
    '
    '   0 = Ok
    '   1 = 最大から最小の設定範囲
    '   2 = F < S [PPS]
    '
    '================================================================================
    Private Function InputChk_TORVORIO02A(ByVal Id As Integer, ByRef Value As String) As Short
        Dim val_i As Integer
        Dim wk As Integer

        ' The result is 0 for valid, 1 for out of range, 2 for a speed ordering error, and -1 for
        ' a row with no rule. The caller treats only positive results as errors.
        InputChk_TORVORIO02A = 0

        '--------------------------------------------------------------
        '   数値へ変換
        '--------------------------------------------------------------
        If IsNumeric(Value) Then val_i = CInt(Value)


        Select Case Id
            ' spped
            Case 16, 19, 15, 18
                Select Case Id
                    Case 16
                        wk = Setup_value_15
                        ' Speed 16 must not be lower than the cached speed 15, and speed 19 not
                        ' lower than cached 18. For example, with Setup_value_15 = 500, a value of
                        ' 400 returns 2 and the range check is skipped.
                        If val_i < wk Then InputChk_TORVORIO02A = 2
                    Case 19
                        wk = Setup_value_18
                        If val_i < wk Then InputChk_TORVORIO02A = 2
                End Select
                ' The range check runs only when the ordering test passed. Speeds 15 and 18 get
                ' only this check, so 300001 returns 1.
                If InputChk_TORVORIO02A = 0 Then ' 速度設定が無問題の場合  
                    If val_i >= 1 AndAlso val_i <= 300000 Then
                        InputChk_TORVORIO02A = 0
                    Else
                        InputChk_TORVORIO02A = 1
                    End If
                End If

                ' acel. deceleration
            Case 17, 20
                ' Rows 17 and 20 accept acceleration or deceleration values from 1 to 1000.
                If val_i >= 1 AndAlso val_i <= 1000 Then
                    InputChk_TORVORIO02A = 0
                Else
                    InputChk_TORVORIO02A = 1
                End If

            Case Else
                ' Other rows return -1, which the caller's positive-only test ignores.
                InputChk_TORVORIO02A = -1
        End Select

    End Function
End Class
