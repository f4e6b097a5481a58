' Builds and fills a three-column memory-switch grid (row number, setting name, setting value) for
' whichever controller code is active, checks typed values against fixed ranges, and writes
' TORVORIO settings back into the grid. ReadyDispMemorySw must run first: it clears and resizes
' DGVMem, places the CmbInput editor over the value column, records the row count in
' Copy_value_MyRows and calls the label routine for the controller. SaveTorvorio02A later reads
' that row count, turns the Setup_value fields into text in column 2, and can print each row to an
' open file. Each Check function rejects a string with the same message box it uses for every
' failure, and returns True only for an in-range number.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    '-- Select Label
    Private Sub SetLabelSHOT702H()

        ' Writes names into column 1 of rows 0 to 45, so the grid needs at least 46 rows;
        ' ReadyDispMemorySw sizes it to 46 for controller 42 before calling this.
        With DGVMem
            .Item(1, 0).Value = "SPD SEL"
            .Item(1, 1).Value = "SPD1 S"
            .Item(1, 2).Value = "SPD1 F"
            .Item(1, 3).Value = "SPD1 R"
            .Item(1, 4).Value = "SPD2 S"
            .Item(1, 5).Value = "SPD2 F"
            .Item(1, 6).Value = "SPD2 R"
            .Item(1, 7).Value = "SPD3 S"
            .Item(1, 8).Value = "SPD3 F"
            .Item(1, 9).Value = "SPD3 R"
            .Item(1, 10).Value = "SPD4 S"
            .Item(1, 11).Value = "SPD4 F"
            .Item(1, 12).Value = "SPD4 R"
            .Item(1, 13).Value = "COM/ACK"
            .Item(1, 14).Value = "STG UT1"
            .Item(1, 15).Value = "STG UT2"
            .Item(1, 16).Value = "DIVIDE1"
            .Item(1, 17).Value = "DIVIDE2"
            .Item(1, 18).Value = "B RATE1"
            .Item(1, 19).Value = "B RATE2"
            .Item(1, 20).Value = "LS LVL1"
            .Item(1, 21).Value = "LS LVL2"
            .Item(1, 22).Value = "OS LVL1"
            .Item(1, 23).Value = "OS LVL2"
            .Item(1, 24).Value = "NS LVL1"
            .Item(1, 25).Value = "NS LVL2"
            .Item(1, 26).Value = "MOVE1"
            .Item(1, 27).Value = "MOVE2"
            .Item(1, 28).Value = "ORGSEL1"
            .Item(1, 29).Value = "ORGSEL2"
            .Item(1, 30).Value = "OSPD1 S"
            .Item(1, 31).Value = "OSPD1 F"
            .Item(1, 32).Value = "OSPD1 R"
            .Item(1, 33).Value = "OSPD2 S"
            .Item(1, 34).Value = "OSPD2 F"
            .Item(1, 35).Value = "OSPD2 R"
            .Item(1, 36).Value = "ORG OP1"
            .Item(1, 37).Value = "ORG OP2"
            .Item(1, 38).Value = "ACC CN1"
            .Item(1, 39).Value = "ACC CN2"
            .Item(1, 40).Value = "EMG EX1"
            .Item(1, 41).Value = "EMG EX2"
            .Item(1, 42).Value = "OUT LVL"
            .Item(1, 43).Value = "FLW CTL"
            .Item(1, 44).Value = "INTFACE"
            .Item(1, 45).Value = "EB OUT"
        End With

    End Sub

    '-- Select Label
    Private Sub SetLabelTORVORIO02A()
        With DGVMem
            ' Langage picks the language: False gives English text, True gives Japanese. Row 0 is
            ' always labelled. Rows 1 to 19 are labelled only while
            ' DataGridViewCellChangeEventEnable is True.
            If Not Langage Then
                .Item(1, 0).Value = "SYSTEM TYPE"
                ' Only the English branch loads selected_E_0 into cmb_selected_E_0; the Japanese
                ' branch adds nothing to that combo box.
                cmb_selected_E_0.Items.AddRange(selected_E_0)
                If DataGridViewCellChangeEventEnable Then
                    .Item(1, 1).Value = "Direction of travel on 1 axis"
                    .Item(1, 2).Value = "Direction of travel on 2 axis"
                    .Item(1, 3).Value = "Input logic for the limit sensor on 1 axis"
                    .Item(1, 4).Value = "Input logic for the limit sensor on 2 axis"
                    .Item(1, 5).Value = "Input logic the ORG sensor on 1 axis"
                    .Item(1, 6).Value = "Input logic the ORG sensor on 2 axis"
                    .Item(1, 7).Value = "Input logic for the NEAR sensor on 1 axis"
                    .Item(1, 8).Value = "Input logic for the NEAR sensor on 2 axis"
                    .Item(1, 9).Value = "Method of return to origin on 1 axis"
                    .Item(1, 10).Value = "Method of return to origin on 2 axis"
                    .Item(1, 11).Value = "Switch number of steps on 1 axis"
                    .Item(1, 12).Value = "Switch number of steps on 2 axis"
                    .Item(1, 13).Value = "Communication protocol"
                    .Item(1, 14).Value = "ORG S [pps] speed settings on 1 axis"
                    .Item(1, 15).Value = "ORG F [pps] speed settings on 1 axis"
                    .Item(1, 16).Value = "ORG R m[s]  speed settings on 1 axis"
                    .Item(1, 17).Value = "ORG S [pps] speed settings on 2 axis"
                    .Item(1, 18).Value = "ORG F [pps] speed settings on 2 axis"
                    .Item(1, 19).Value = "ORG R m[s]  speed settings on 2 axis"
                End If
            End If
            If Langage Then
                .Item(1, 0).Value = "システムタイプ"
                If DataGridViewCellChangeEventEnable Then
                    .Item(1, 1).Value = "移動方向設定 (1軸目)"
                    .Item(1, 2).Value = "移動方向設定 (2軸目)"
                    .Item(1, 3).Value = "リミットセンサ論理設定 (1軸目)"
                    .Item(1, 4).Value = "リミットセンサ論理設定 (2軸目)"
                    .Item(1, 5).Value = "原点センサ論理設定 (1軸目)"
                    .Item(1, 6).Value = "原点センサ論理設定 (2軸目)"
                    .Item(1, 7).Value = "原点近接センサ論理設定 (1軸目)"
                    .Item(1, 8).Value = "原点近接センサ論理設定 (2軸目)"
                    .Item(1, 9).Value = "原点復帰方式設定 (1軸目)"
                    .Item(1, 10).Value = "原点復帰方式設定 (2軸目)"
                    .Item(1, 11).Value = "分割数切替 (1軸目)"
                    .Item(1, 12).Value = "分割数切替 (2軸目)"
                    .Item(1, 13).Value = "コマンドに対する応答有無"
                    .Item(1, 14).Value = "原点復帰速度設定 S [pps](1軸目)"
                    .Item(1, 15).Value = "原点復帰速度設定 F [pps](1軸目)"
                    .Item(1, 16).Value = "原点復帰速度設定 R m[s] (1軸目)"
                    .Item(1, 17).Value = "原点復帰速度設定 S [pps](2軸目)"
                    .Item(1, 18).Value = "原点復帰速度設定 F [pps](2軸目)"
                    .Item(1, 19).Value = "原点復帰速度設定 R m[s] (2軸目)"
                End If
            End If
        End With
    End Sub

    '-- Select Label
    Private Sub SetLabelFINE01G()
        ' Fills rows 0 to 9 of column 1.
        With DGVMem
            .Item(1, 0).Value = "SPD SEL"
            .Item(1, 1).Value = "INTFACE"
            .Item(1, 2).Value = "BAURATE"
            .Item(1, 3).Value = "DELMTER"
            .Item(1, 4).Value = "MOD SEL"
            .Item(1, 5).Value = "COM/ACK"
            .Item(1, 6).Value = "SENSMOD"
            .Item(1, 7).Value = "DISP"
            .Item(1, 8).Value = "COUNT"
            .Item(1, 9).Value = "LCD_BLT"
        End With
    End Sub

    Private Sub ReadyDispMemorySw()
        Dim Smax As Short
        Dim myRows As Short
        Dim myColumns As Short
        Dim i As Short, j As Short

        ' Set before the grid is rebuilt and left set when this Sub ends; only CmbInputDispFlg is
        ' reset, at the end.
        ReadMemFlg = True

        ' Three columns: 0 holds the row number, 1 the setting name, 2 the value.
        Smax = 3

        ' Row counts must match the label routine for each controller. For example, 46 rows for 42
        ' fills rows 0–45 in SetLabelSHOT702H, and 20 rows for 45 matches rows 0–19 in
        ' SetLabelTORVORIO02A. Any controller not listed uses MemorySwitchCount.
        Select Case Controller
            Case 29
                myRows = 44
            Case 45
                myRows = 20
            Case 42
                myRows = 46
            Case 28
                myRows = 4
            Case 41
                myRows = 5
            Case Else
                myRows = MemorySwitchCount
        End Select

        ' Kept so SaveTorvorio02A loops over the same number of rows the grid was sized to.
        Copy_value_MyRows = myRows

        With DGVMem
            'Initialize
            For i = 0 To DGVMem.RowCount - 1
                For j = 0 To DGVMem.ColumnCount - 1
                    DGVMem.Item(j, i).Value = ""
                Next
            Next
            'Def 行ヘッダを非表示
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            '行追加禁止
            .AllowUserToAddRows = False
            ' 行が削除禁止
            .AllowUserToDeleteRows = False
            '列順序を固定にする
            .AllowUserToOrderColumns = False
            '行サイズ変更不可
            .AllowUserToResizeRows = False
            '列サイズ変更不可
            .AllowUserToResizeColumns = False
            ' 単一選択を許可する
            .MultiSelect = False
            ' ColumnCount and RowCount are set after the clearing loop, so rows added here are not
            ' touched by that loop.
            .ColumnCount = Smax
            .RowCount = myRows
            ' Controller 45 gets a wide name column for its long descriptions: 25 + 250 + 125 =
            ' 400 pixels. Every other controller uses 60 + 170 + 170 = 400.
            If Controller = 45 Then
                .Columns(0).Width = 25
                .Columns(1).Width = 250
                .Columns(2).Width = 125
            Else
                .Columns(0).Width = 60
                .Columns(1).Width = 170
                .Columns(2).Width = 170
            End If
            ' In VB "+" binds tighter than "&", so the key is "str" followed by ResId + 168. For
            ' example, ResId = 1000 gives "str1168". The three headers use consecutive ids.
            .Columns(0).HeaderText = My.Resources.ResourceManager.GetString("str" & ResId + 168)
            .Columns(1).HeaderText = My.Resources.ResourceManager.GetString("str" & ResId + 169)
            .Columns(2).HeaderText = My.Resources.ResourceManager.GetString("str" & ResId + 170)
            ' Column 0 numbers the rows from 1, so grid row i - 1 shows i. For example, with 20
            ' rows the numbers run from "1" to "20".
            For i = 1 To myRows
                DGVMem(0, i - 1).Value = CStr(i)
            Next i

            ' With the number and name columns read-only, column 2 is the only one the user can
            ' edit.
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = True

            .Item(1, 0).Selected = True

            '--- Change Combo-Box position
            If Controller = 45 Then
                CmbInput.Width = 125
                CmbInput.Left = 275
            Else
                ' Lines the combo box up with column 2. With the default widths, Left = grid.Left
                ' + 60 + 170 + 2 and Width = 170 - 2 = 168. Height is the current cell's height
                ' plus 2.
                CmbInput.Left = .Left + .Columns(0).Width + .Columns(1).Width + 2
                CmbInput.Width = .Columns(2).Width - 2
                CmbInput.Height = .CurrentCell.Size.Height + 2
            End If

        End With

        ' Chooses the routine that writes the setting names. Codes 4, 5, 6 and 7 share
        ' SetLabelMark204Com. Code 45 falls into a case with no call, so this Sub writes no names
        ' for it.
        Select Case Controller
            Case 2
                SetLabelMark202AM()
            Case 1
                SetLabelMark202SP()
            Case 4
                SetLabelMark204Com()
            Case 7
                SetLabelMark204Com()
            Case 3
                SetLabelMark204SP()
            Case 5, 6
                SetLabelMark204Com()
            Case 13
                SetLabelMark503()
            Case 11
                SetLabelMark501()
            Case 12
                SetLabelMark502()
            Case 19
                SetLabelFINE501()
            Case 20
                SetLabelFINE502()
            Case 21
                SetLabelFINE503()
            Case 22
                SetLabelFINE01()
            Case 23
                SetLabelSHOT302()
            Case 24
                SetLabelSHOT304()
            Case 25
                SetLabelSHOT202AM()
            Case 28
                SetLabelPKAID02()
            Case 41
                SetLabelPDMID02()
            Case 29
                SetLabelSHOT702()
            Case 42
                SetLabelSHOT702H()
            Case 30
                SetLabelFINE01G()
            Case 45
        End Select

        CmbInputDispFlg = False

    End Sub

    ''' <summary>
    ''' Rejects an empty string, then a non-numeric string, then a value outside 40 to 200, in that
    ''' order. Each rejection shows the same hint text and returns False. The empty and IsNumeric
    ''' tests run first because Val would turn such strings into 0.
    ''' </summary>
    Private Function CheckFREQ_PKA(ByVal ChkStr As String) As Boolean

        Dim Gmin As Double
        Dim Gmax As Double
        Dim Tmp_Str As String

        Tmp_Str = "FREQ (40 -> 200)"
        If ChkStr = "" Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckFREQ_PKA = False
            Exit Function
        End If
        If IsNumeric((ChkStr)) = False Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckFREQ_PKA = False
            Exit Function
        End If

        ' Val on literal strings yields plain Doubles, here 40 and 200.
        Gmin = Val("40")
        Gmax = Val("200")
        ' Both ends are inclusive and fractions are not rejected. For example, "40" and "40.5"
        ' pass, while "39" and "200.1" fail.
        If (Val(ChkStr) < Gmin Or Val(ChkStr) > Gmax) Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckFREQ_PKA = False
            Exit Function
        End If
        CheckFREQ_PKA = True
    End Function

    ''' <summary>
    ''' Same check sequence as CheckFREQ_PKA, with an inclusive range of 10 to 90. For example, "10"
    ''' passes and "9" fails.
    ''' </summary>
    Private Function CheckDUTY_PKA(ByVal ChkStr As String) As Boolean

        Dim Gmin As Double
        Dim Gmax As Double
        Dim Tmp_Str As String

        Tmp_Str = "DUTY (10 -> 90)"
        If ChkStr = "" Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDUTY_PKA = False
            Exit Function
        End If
        If IsNumeric((ChkStr)) = False Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDUTY_PKA = False
            Exit Function
        End If

        Gmin = Val("10")
        Gmax = Val("90")
        If (Val(ChkStr) < Gmin Or Val(ChkStr) > Gmax) Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDUTY_PKA = False
            Exit Function
        End If
        CheckDUTY_PKA = True
    End Function

    ''' <summary>
    ''' Same check sequence, with an inclusive range of 1 to 99.
    ''' </summary>
    Private Function CheckDUTY2_PKA(ByVal ChkStr As String) As Boolean

        Dim Gmin As Double
        Dim Gmax As Double
        Dim Tmp_Str As String

        Tmp_Str = "DUTY2 (1 -> 99)"
        If ChkStr = "" Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDUTY2_PKA = False
            Exit Function
        End If
        If IsNumeric((ChkStr)) = False Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDUTY2_PKA = False
            Exit Function
        End If

        Gmin = Val("1")
        Gmax = Val("99")
        If (Val(ChkStr) < Gmin Or Val(ChkStr) > Gmax) Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDUTY2_PKA = False
            Exit Function
        End If
        CheckDUTY2_PKA = True
    End Function

    ''' <summary>
    ''' Same check sequence, with an inclusive range of 1 to 179. For example, "180" fails.
    ''' </summary>
    Private Function CheckDEGREE_PKA(ByVal ChkStr As String) As Boolean

        Dim Gmin As Double
        Dim Gmax As Double
        Dim Tmp_Str As String

        Tmp_Str = "DEGREE (1 -> 179)"
        If ChkStr = "" Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDEGREE_PKA = False
            Exit Function
        End If
        If IsNumeric((ChkStr)) = False Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDEGREE_PKA = False
            Exit Function
        End If

        Gmin = Val("1")
        Gmax = Val("179")
        If (Val(ChkStr) < Gmin Or Val(ChkStr) > Gmax) Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckDEGREE_PKA = False
            Exit Function
        End If
        CheckDEGREE_PKA = True
    End Function

    ''' <summary>
    ''' Same check sequence, with an inclusive range of 1 to 999.
    ''' </summary>
    Private Function CheckSTEP_PDM(ByVal ChkStr As String) As Boolean
        Dim Gmin As Double
        Dim Gmax As Double
        Dim Tmp_Str As String


        Tmp_Str = "LOW STEP (1 -> 999)"
        If ChkStr = "" Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckSTEP_PDM = False
            Exit Function
        End If
        If IsNumeric((ChkStr)) = False Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckSTEP_PDM = False
            Exit Function
        End If

        Gmin = Val("1")
        Gmax = Val("999")
        If (Val(ChkStr) < Gmin Or Val(ChkStr) > Gmax) Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckSTEP_PDM = False
            Exit Function
        End If
        CheckSTEP_PDM = True
    End Function

    ''' <summary>
    ''' Same check sequence, with an inclusive range of 1 to 1500.
    ''' </summary>
    Private Function CheckSPEED_PDM(ByVal ChkStr As String) As Boolean
        Dim Gmin As Double
        Dim Gmax As Double
        Dim Tmp_Str As String


        Tmp_Str = "INI SPEED (1 -> 1500)"
        If ChkStr = "" Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckSPEED_PDM = False
            Exit Function
        End If
        If IsNumeric((ChkStr)) = False Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckSPEED_PDM = False
            Exit Function
        End If

        Gmin = Val("1")
        Gmax = Val("1500")
        If (Val(ChkStr) < Gmin Or Val(ChkStr) > Gmax) Then
            MsgBox(Tmp_Str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            CheckSPEED_PDM = False
            Exit Function
        End If
        CheckSPEED_PDM = True
    End Function

    ''' <summary>
    ''' Maps a grid row number to an index by adding an offset that grows in steps across the row
    ''' groups. Rows below 14 and above 44 pass through unchanged. For example, 14 gives 19, 17
    ''' gives 24, 29 gives 49, 36 gives 58, 37 gives 69 and 42 gives 78. RW is ByRef but is only
    ''' read.
    ''' </summary>
    Private Function RowToIdx(ByRef RW As Short) As Short
        Dim x As Short

        Select Case RW
            Case 14, 15, 16
                x = RW + 5
            Case 17, 18
                x = RW + 7
            Case 19, 20
                x = RW + 9
            Case 21, 22
                x = RW + 11
            Case 23, 24
                x = RW + 13
            Case 25, 26
                x = RW + 15
            Case 27, 28
                x = RW + 17
            Case 29, 30
                x = RW + 20
            Case 31, 32, 33, 34, 35, 36
                x = RW + 22
            Case 37, 38
                x = RW + 32
            Case 39, 40
                x = RW + 34
            Case 41, 42
                x = RW + 36
            ' Rows 43 and 44 map to the fixed values 86 and 88, not to a row-plus-offset value.
            Case 43
                x = 86
            Case 44
                x = 88
            Case Else
                x = RW
        End Select

        RowToIdx = x

    End Function

    ''' <summary>
    ''' Returns the row unchanged, so for this mapping the row number and the index are the same.
    ''' </summary>
    Private Function RowToIdx_702H(ByRef RW As Short) As Short
        Dim x As Short
        x = RW

        RowToIdx_702H = x
    End Function

    ''' <summary>
    ''' Loops over the row count that ReadyDispMemorySw stored, so that Sub must run first; with a
    ''' count of 0 the loop body never runs. For each row j, it reads the matching Setup_value field
    ''' and writes text into column 2 of grid row j - 1. Row 0 is the system type, rows 1 to 2 the
    ''' directions, rows 3 to 8 the sensor logic, rows 9 to 10 the origin method, rows 11 to 12 the
    ''' step setting and row 13 the protocol.
    ''' </summary>
    Private Sub SaveTorvorio02A(ByRef FileNum As Short, ByRef PrintEnable As Short)
        Dim j As Short
        Dim IdxText As Short

        For j = 1 To Copy_value_MyRows
            ' Only rows 1 to 14 have a source field. For j above 14, IdxText keeps the value from
            ' the previous pass.
            Select Case j
                Case 1
                    IdxText = Setup_value_1
                Case 2
                    IdxText = Setup_value_2
                Case 3
                    IdxText = Setup_value_3
                Case 4
                    IdxText = Setup_value_4
                Case 5
                    IdxText = Setup_value_5
                Case 6
                    IdxText = Setup_value_6
                Case 7
                    IdxText = Setup_value_7
                Case 8
                    IdxText = Setup_value_8
                Case 9
                    IdxText = Setup_value_9
                Case 10
                    IdxText = Setup_value_10
                Case 11
                    IdxText = Setup_value_11
                Case 12
                    IdxText = Setup_value_12
                Case 13
                    IdxText = Setup_value_13
                Case 14
                    IdxText = Setup_value_14
            End Select
            ' A code with no listed text leaves the cell as it was. For example, a value of 2 for
            ' row 12 writes nothing. In another example, j = 10 with IdxText = 3 writes "ORGS
            ' method" into grid row 9.
            Select Case j
                Case 1
                    ' For row 1, zero gives "A" and any other value gives "B".
                    If IdxText = 0 Then
                        DGVMem(2, j - 1).Value = "A"
                    Else
                        DGVMem(2, j - 1).Value = "B"
                    End If
                Case 2, 3
                    If IdxText = 0 Then
                        DGVMem(2, j - 1).Value = "POS"
                    Else
                        DGVMem(2, j - 1).Value = "NEG"
                    End If
                Case 4, 5, 6, 7, 8, 9
                    If IdxText = 0 Then
                        DGVMem(2, j - 1).Value = "Normal Close"
                    Else
                        DGVMem(2, j - 1).Value = "Normal Open"
                    End If
                Case 10, 11
                    If IdxText = 0 Then
                        DGVMem(2, j - 1).Value = "Not return origin"
                    ElseIf IdxText = 1 Then
                        DGVMem(2, j - 1).Value = "MINI method"
                    ElseIf IdxText = 2 Then
                        DGVMem(2, j - 1).Value = "CENTER method"
                    ElseIf IdxText = 3 Then
                        DGVMem(2, j - 1).Value = "ORGS method"
                    ElseIf IdxText = 4 Then
                        DGVMem(2, j - 1).Value = "NORM method"
                    ElseIf IdxText = 5 Then
                        DGVMem(2, j - 1).Value = "MARK method"
                    End If
                Case 12, 13
                    If IdxText = 0 Then
                        DGVMem(2, j - 1).Value = "1(Full step)"
                    ElseIf IdxText = 1 Then
                        DGVMem(2, j - 1).Value = "2(Half step)"
                    End If
                Case 14
                    If IdxText = 0 Then
                        DGVMem(2, j - 1).Value = "SUB(No response)"
                    ElseIf IdxText = 1 Then
                        DGVMem(2, j - 1).Value = "MAIN(Response)"
                    End If
            End Select
            ' When PrintEnable is 1, every row up to Copy_value_MyRows is written as a line to
            ' file number FileNum, including rows above 14 that this loop did not fill. That file
            ' number must already be open for output.
            If PrintEnable = 1 Then
                PrintLine(FileNum, DGVMem(2, j - 1).Value)
            End If
        Next j
    End Sub

End Class
