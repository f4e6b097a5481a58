' Lets the user edit controller settings in a grid through a dropdown, and loads the whole set
' from the controller. A selection change in CmbInput, or Enter pressed in it, turns the chosen
' index into a value. That value goes through CtlModule.WriteMemorySwitch to a switch number taken
' from the current grid row, and the combo text then appears in the current cell. The controller
' type held in Controller decides which rows add 1 to the index and how rows map to switch
' numbers. TORVORIO_02A differs: its choices are kept in the Setup_value fields and flagged in
' SetupNumberWrite instead of being sent. The load button reads every setting into the grid while
' ReadMemFlg is True, and enables CmdSaveMemorySw only after the read and the fill succeed.
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each selection change of the dropdown. For every controller except TORVORIO_02A it writes
    ''' the chosen value to the controller at once and copies the combo text into the current cell.
    ''' DGVMem.CurrentCell must not be Nothing when this fires.
    ''' </summary>
    Private Sub CmbInput_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInput.SelectedIndexChanged

        ' The switch number is normally the grid row plus 1, and the value is SelectedIndex, plus
        ' 1 on a few rows chosen per controller type. For example, on PK_502 row 1 with the third
        ' item chosen (SelectedIndex 2) sends WriteMemorySwitch(2, 3), while row 5 with the same
        ' choice sends WriteMemorySwitch(6, 2). CmbInput_KeyDown repeats these row tables, so a
        ' change to one must be made in both.
        Select Case Controller
            Case ctlName.PK_502, ctlName.PK_503, ctlName.Fine_502, ctlName.Fine_503
                'write the current value and update the grid cell

                Dim row As Integer = DGVMem.CurrentCell.RowIndex
                Select Case row
                    Case 0, 1
                        ' On rows 0 and 1 the value is SelectedIndex plus 1, so the first item
                        ' sends 1 rather than 0.
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex + 1)
                        DGVMem.CurrentCell.Value = CmbInput.Text

                    Case Else
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex)
                        DGVMem.CurrentCell.Value = CmbInput.Text
                End Select

            ' This group adds 1 only on row 0, which is switch 1; every other row sends the raw
            ' index.
            Case ctlName.PK_501, ctlName.Fine_501, ctlName.FINE_01, ctlName.Fine_01G
                Select Case DGVMem.CurrentCell.RowIndex
                    Case 0
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex + 1)
                        DGVMem.CurrentCell.Value = CmbInput.Text

                    Case Else
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex)
                        DGVMem.CurrentCell.Value = CmbInput.Text
                End Select

            ' ML_302 and ML_304S add 1 on rows 0, 13, 84 and 85, that is switches 1, 14, 85 and
            ' 86; row 84 with SelectedIndex 0 sends WriteMemorySwitch(85, 1).
            Case ctlName.ML_302, ctlName.ML_304S
                Select Case DGVMem.CurrentCell.RowIndex
                    Case 0, 13, 84, 85
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex + 1)
                        DGVMem.CurrentCell.Value = CmbInput.Text

                    Case Else
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex)
                        DGVMem.CurrentCell.Value = CmbInput.Text
                End Select

            ' PK_AID_02 and PD_MID never add 1: every row sends the raw SelectedIndex to switch
            ' row plus 1.
            Case ctlName.PK_AID_02
                CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex)
                DGVMem.CurrentCell.Value = CmbInput.Text

            Case ctlName.PD_MID
                CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex)
                DGVMem.CurrentCell.Value = CmbInput.Text

            Case ctlName.SHOT_702
                ' For SHOT_702 the switch number is RowToIdx applied to the row plus 1, not the
                ' row plus 1 itself, so the grid order need not match the switch numbering.
                Dim iIndexNo As Short = DGVMem.CurrentCell.RowIndex + 1
                Dim idx As Short = RowToIdx(iIndexNo)
                ' Only row 0 adds 1 to the index for SHOT_702.
                If DGVMem.CurrentCell.RowIndex = 0 Then
                    CtlModule.WriteMemorySwitch(idx, CmbInput.SelectedIndex + 1)
                Else
                    CtlModule.WriteMemorySwitch(idx, CmbInput.SelectedIndex)
                End If
                DGVMem.CurrentCell.Value = CmbInput.Text


            ' SHOT_702H follows the same pattern as SHOT_702 but maps rows through its own table,
            ' RowToIdx_702H.
            Case ctlName.SHOT_702H
                Dim iIndexNo As Short = DGVMem.CurrentCell.RowIndex + 1
                Dim idx As Short = RowToIdx_702H(iIndexNo)
                If DGVMem.CurrentCell.RowIndex = 0 Then
                    CtlModule.WriteMemorySwitch(idx, CmbInput.SelectedIndex + 1)
                Else
                    CtlModule.WriteMemorySwitch(idx, CmbInput.SelectedIndex)
                End If
                DGVMem.CurrentCell.Value = CmbInput.Text

            ' For TORVORIO_02A nothing is sent to the controller, and apart from row 0 the grid is
            ' not changed by this handler.
            Case ctlName.TORVORIO_02A
                Dim row As Integer = DGVMem.CurrentCell.RowIndex
                Select Case row
                    Case 0
                        ' TORVORIO_02A rows are not written to the controller here. The choice is kept
                        ' in Setup_value_N, and SetupNumberWrite(N) marks whether it differs from
                        ' the value held so far, where N is the row plus 1.
                        If CmbInput.SelectedIndex <> Setup_value_1 Then
                            Setup_value_1 = CmbInput.SelectedIndex
                            SetupNumberWrite(1) = True
                        Else
                            SetupNumberWrite(1) = False
                        End If
                        Setup_value_1 = CmbInput.SelectedIndex

                        ' Row 0 also sets the cell in column 2 of row 0 to B when the stored index
                        ' is 1 and to A for any other index, instead of copying the combo text.
                        If Setup_value_1 = 1 Then
                            DGVMem(2, 0).Value = "B"
                        Else
                            DGVMem(2, 0).Value = "A"
                        End If
                    ' Each case value is the row number times the negated
                    ' DataGridViewCellChangeEventEnable. With that flag at -1, which is how VB
                    ' converts True, the product equals the row, so this case matches row 1. At 0
                    ' every product is 0, Case 0 above claims row 0 first, and rows 1 to 19 match
                    ' nothing.
                    Case 1 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_2 Then
                            Setup_value_2 = CmbInput.SelectedIndex
                            SetupNumberWrite(2) = True
                        Else
                            SetupNumberWrite(2) = False
                        End If
                        Setup_value_2 = CmbInput.SelectedIndex
                    Case 2 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_3 Then
                            Setup_value_3 = CmbInput.SelectedIndex
                            SetupNumberWrite(3) = True
                        Else
                            SetupNumberWrite(3) = False
                        End If
                        Setup_value_3 = CmbInput.SelectedIndex
                    Case 3 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_4 Then
                            Setup_value_4 = CmbInput.SelectedIndex
                            SetupNumberWrite(4) = True
                        Else
                            SetupNumberWrite(4) = False
                        End If
                        Setup_value_4 = CmbInput.SelectedIndex
                    Case 4 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_5 Then
                            Setup_value_5 = CmbInput.SelectedIndex
                            SetupNumberWrite(5) = True
                        Else
                            SetupNumberWrite(5) = False
                        End If
                        Setup_value_5 = CmbInput.SelectedIndex
                    Case 5 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_6 Then
                            Setup_value_6 = CmbInput.SelectedIndex
                            SetupNumberWrite(6) = True
                        Else
                            SetupNumberWrite(6) = False
                        End If
                        Setup_value_6 = CmbInput.SelectedIndex
                    Case 6 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_7 Then
                            Setup_value_7 = CmbInput.SelectedIndex
                            SetupNumberWrite(7) = True
                        Else
                            SetupNumberWrite(7) = False
                        End If
                        Setup_value_7 = CmbInput.SelectedIndex
                    Case 7 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_8 Then
                            Setup_value_8 = CmbInput.SelectedIndex
                            SetupNumberWrite(8) = True
                        Else
                            SetupNumberWrite(8) = False
                        End If
                        Setup_value_8 = CmbInput.SelectedIndex
                    Case 8 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_9 Then
                            Setup_value_9 = CmbInput.SelectedIndex
                            SetupNumberWrite(9) = True
                        Else
                            SetupNumberWrite(9) = False
                        End If
                        Setup_value_9 = CmbInput.SelectedIndex
                    Case 9 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_10 Then
                            Setup_value_10 = CmbInput.SelectedIndex
                            SetupNumberWrite(10) = True
                        Else
                            SetupNumberWrite(10) = False
                        End If
                        Setup_value_10 = CmbInput.SelectedIndex
                    Case 10 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_11 Then
                            Setup_value_11 = CmbInput.SelectedIndex
                            SetupNumberWrite(11) = True
                        Else
                            SetupNumberWrite(11) = False
                        End If
                        Setup_value_11 = CmbInput.SelectedIndex
                    Case 11 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_12 Then
                            Setup_value_12 = CmbInput.SelectedIndex
                            SetupNumberWrite(12) = True
                        Else
                            SetupNumberWrite(12) = False
                        End If
                        Setup_value_12 = CmbInput.SelectedIndex
                    Case 12 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_13 Then
                            Setup_value_13 = CmbInput.SelectedIndex
                            SetupNumberWrite(13) = True
                        Else
                            SetupNumberWrite(13) = False
                        End If
                        Setup_value_13 = CmbInput.SelectedIndex
                    Case 13 * -DataGridViewCellChangeEventEnable
                        If CmbInput.SelectedIndex <> Setup_value_14 Then
                            Setup_value_14 = CmbInput.SelectedIndex
                            SetupNumberWrite(14) = True
                        Else
                            SetupNumberWrite(14) = False
                        End If
                        Setup_value_14 = CmbInput.SelectedIndex
                    Case 14 * -DataGridViewCellChangeEventEnable
                        ' Rows 14 to 19 compare and store the grid value in column 2 rather than
                        ' the combo index, and leave SetupNumberWrite as it was when the values
                        ' match, whereas rows 0 to 13 reset it to False.
                        If DGVMem(2, 14).Value <> Setup_value_15 Then
                            Setup_value_15 = DGVMem(2, 14).Value
                            SetupNumberWrite(15) = True
                        End If
                    Case 15 * -DataGridViewCellChangeEventEnable
                        If DGVMem(2, 15).Value <> Setup_value_16 Then
                            Setup_value_16 = DGVMem(2, 15).Value
                            SetupNumberWrite(16) = True
                        End If
                    Case 16 * -DataGridViewCellChangeEventEnable
                        If DGVMem(2, 16).Value <> Setup_value_17 Then
                            Setup_value_17 = DGVMem(2, 16).Value
                            SetupNumberWrite(17) = True
                        End If
                    Case 17 * -DataGridViewCellChangeEventEnable
                        If DGVMem(2, 17).Value <> Setup_value_18 Then
                            Setup_value_18 = DGVMem(2, 17).Value
                            SetupNumberWrite(18) = True
                        End If
                    Case 18 * -DataGridViewCellChangeEventEnable
                        If DGVMem(2, 18).Value <> Setup_value_19 Then
                            Setup_value_19 = DGVMem(2, 18).Value
                            SetupNumberWrite(19) = True
                        End If
                    Case 19 * -DataGridViewCellChangeEventEnable
                        If DGVMem(2, 19).Value <> Setup_value_20 Then
                            Setup_value_20 = DGVMem(2, 19).Value
                            SetupNumberWrite(20) = True
                        End If
                End Select
            ' Controllers not named above add 1 on rows 0 and 13, that is switches 1 and 14, and
            ' send the raw index elsewhere.
            Case Else
                Select Case DGVMem.CurrentCell.RowIndex
                    Case 0, 13
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex + 1)
                        DGVMem.CurrentCell.Value = CmbInput.Text

                    Case Else
                        CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, CmbInput.SelectedIndex)
                        DGVMem.CurrentCell.Value = CmbInput.Text
                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Commits the dropdown on Enter. It recomputes the value with the same per-controller row
    ''' offsets as the selection handler and writes it again, even when that handler has already
    ''' sent the same value. It then copies the combo text into the current cell and hides CmbInput.
    ''' Any other key does nothing.
    ''' </summary>
    Private Sub CmbInput_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbInput.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            Dim iData As Short
            Select Case Controller
                ' Same rule as the selection handler: rows 0 and 1 send SelectedIndex plus 1.
                Case ctlName.PK_502, ctlName.PK_503, ctlName.Fine_502, ctlName.Fine_503
                    Dim row As Integer = DGVMem.CurrentCell.RowIndex
                    Select Case row
                        Case 0, 1
                            iData = (CmbInput.SelectedIndex + 1)
                        Case Else
                            iData = CmbInput.SelectedIndex
                    End Select

                Case ctlName.PK_501, ctlName.Fine_501, ctlName.FINE_01, ctlName.Fine_01G
                    Select Case DGVMem.CurrentCell.RowIndex
                        Case 0
                            iData = (CmbInput.SelectedIndex + 1)
                        Case Else
                            iData = (CmbInput.SelectedIndex + 0)
                    End Select

                ' Rows 0, 13, 84 and 85 add 1 here, matching the selection handler's table for
                ' these two controllers.
                Case ctlName.ML_302, ctlName.ML_304S
                    Select Case DGVMem.CurrentCell.RowIndex
                        Case 0, 13, 84, 85
                            iData = (CmbInput.SelectedIndex + 1)
                        Case Else
                            iData = (CmbInput.SelectedIndex + 0)
                    End Select

                Case ctlName.PK_AID_02
                    iData = (CmbInput.SelectedIndex + 0)

                Case ctlName.PD_MID
                    iData = (CmbInput.SelectedIndex + 0)

                Case ctlName.SHOT_702
                    Select Case DGVMem.CurrentCell.RowIndex
                        Case 0
                            iData = (CmbInput.SelectedIndex + 1)
                        Case Else
                            iData = (CmbInput.SelectedIndex + 0)
                    End Select

                Case ctlName.SHOT_702H
                    Select Case DGVMem.CurrentCell.RowIndex
                        Case 0
                            iData = (CmbInput.SelectedIndex + 1)
                        Case Else
                            iData = (CmbInput.SelectedIndex + 0)
                    End Select

                ' TORVORIO_02A has no case of its own and lands here, so it also gets an iData,
                ' but the write step below skips it.
                Case Else
                    Select Case DGVMem.CurrentCell.RowIndex
                        Case 0, 13
                            iData = (CmbInput.SelectedIndex + 1)
                        Case Else
                            iData = (CmbInput.SelectedIndex + 0)
                    End Select
            End Select

            ' The switch number is resolved after iData is chosen. SHOT_702 and SHOT_702H go
            ' through their row tables, TORVORIO_02A is not written here, and every other
            ' controller uses the row plus 1.
            If Controller = ctlName.SHOT_702 Then
                ' The row is mapped through RowToIdx after iData is chosen, so the offset depends
                ' on the grid row while the target depends on the table.
                Dim iIndexNo As Short = DGVMem.CurrentCell.RowIndex + 1
                Dim idx As Short = RowToIdx(iIndexNo)

                CtlModule.WriteMemorySwitch(idx, iData)
            ElseIf Controller = ctlName.SHOT_702H Then
                Dim iIndexNo As Short = DGVMem.CurrentCell.RowIndex + 1
                Dim idx As Short = RowToIdx_702H(iIndexNo)

                CtlModule.WriteMemorySwitch(idx, iData)
            ElseIf Controller = ctlName.TORVORIO_02A Then
                ' The setup value is kept by the selection handler and not written here.
            Else
                CtlModule.WriteMemorySwitch(DGVMem.CurrentCell.RowIndex + 1, iData)
            End If
            ' The cell gets the combo text for every controller, TORVORIO_02A included, though the
            ' selection handler leaves that controller's cells other than row 0 unchanged.
            DGVMem.CurrentCell.Value = CmbInput.Text
            CmbInput.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Reads the full setting set from the controller into the grid. ReadyDispMemorySw runs before
    ''' the buffer read, and the per-controller fill routine runs only when that read returned True.
    ''' A failed read stops the load after a message box.
    ''' </summary>
    Private Sub CmdLoadMemorySw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadMemorySw.Click

        Dim StrMsg As String
        Dim StrTitle As String

        Me.Cursor = Cursors.WaitCursor


        ' ReadMemFlg is True for the whole load, and each of the three exit paths below sets it
        ' back to False.
        ReadMemFlg = True

        ' A new TORVORIO02A is created on every load. Because TORVORIO02A_object is declared As Object,
        ' SetTo_System_type_by_command is bound at run time and is not checked when compiling.
        TORVORIO02A_object = New TORVORIO02A()
        ' The 1200 ms sleep blocks the UI thread before the setup command is sent, so the form
        ' neither repaints nor takes input during it.
        System.Threading.Thread.Sleep(1200)
        TORVORIO02A_object.SetTo_System_type_by_command()

        ' Langage True selects the Japanese text and False the English text, here and in every
        ' message below.
        If Langage Then
            StsBar1.Items(0).Text = "設定を取得中..."
        Else
            StsBar1.Items(0).Text = "Uploading the Setup..."
        End If
        ' Refresh repaints at once so the status text shows before the reads below block the UI
        ' thread.
        Me.Refresh()

        ReadyDispMemorySw()
        ' PD_MID has its own buffer read; every other controller uses GetMemorySwitch.
        If Controller = ctlName.PD_MID Then
            If GetMemorySwitch_PDMID02() = False Then     'Get Memory sw from buffer
                ' Resource keys are built as str followed by ResId plus an offset, so with ResId 0
                ' this reads str164 and the title reads str902.
                StrMsg = My.Resources.ResourceManager.GetString("str" & (ResId + 164)) ' メモリスイッチ読込み失敗
                StrTitle = My.Resources.ResourceManager.GetString("str" & (ResId + 902)) '異常検出
                ' The Replace calls reword the memory switch phrase in the resource text to setup
                ' for the active language, and leave the text as it is when the phrase is absent.
                If Langage Then StrMsg = StrMsg.Replace("メモリスイッチ", "設定")
                If Not Langage Then StrMsg = StrMsg.Replace("MemorySwitch", "Setup")
                MsgBox(StrMsg, vbOKOnly + vbCritical, StrTitle)
                ' In this branch the status bar shows the resource text without the rewording
                ' applied in the branch below.
                StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & (ResId + 164))
                ' This return, like the one below, clears ReadMemFlg and restores the cursor.
                ' CmdSaveMemorySw is enabled only at the end of a complete load.
                Me.Cursor = Cursors.Default
                ReadMemFlg = False
                Exit Sub
            End If
        Else
            If GetMemorySwitch() = False Then     'Get Memory sw from buffer
                StrMsg = My.Resources.ResourceManager.GetString("str" & (ResId + 164)) ' メモリスイッチ読込み失敗
                If Langage Then StrMsg = StrMsg.Replace("メモリスイッチ", "設定")
                If Not Langage Then StrMsg = StrMsg.Replace("MemorySwitch", "Setup")
                StrTitle = My.Resources.ResourceManager.GetString("str" & (ResId + 902)) '異常検出
                MsgBox(StrMsg, vbOKOnly + vbCritical, StrTitle)
                StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & (ResId + 164))  ' メモリスイッチ読込み失敗
                If Langage Then StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("メモリスイッチ", "設定")
                If Not Langage Then StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("MemorySwitch", "Setup")
                Me.Cursor = Cursors.Default
                ReadMemFlg = False
                Exit Sub
            End If
        End If

        ' Each controller has its own routine to fill the grid. SHOT_PK204COM, SHOT_PK204S, PK_204
        ' and PK204II share GetMemoryMark204Com. A controller not listed gets no fill step but
        ' still reaches the completion message.
        Select Case Controller
            Case ctlName.PK_202AM
                Call GetMemoryMark202AM()
            Case ctlName.PK_202SP
                Call GetMemoryMark202SP()
            Case ctlName.SHOT_PK204COM
                Call GetMemoryMark204Com()
            Case ctlName.SHOT_PK204S
                Call GetMemoryMark204Com()
            Case ctlName.SHOT_PK204SP
                Call GetMemoryMark204SP()
            Case ctlName.PK_204, ctlName.PK204II
                Call GetMemoryMark204Com()
            Case ctlName.PK_503
                Call GetMemoryMark503()
            Case ctlName.PK_501
                Call GetMemoryMark501()
            Case ctlName.PK_502
                Call GetMemoryMark502()
            Case ctlName.Fine_501
                Call GetMemoryFINE501()
            Case ctlName.Fine_502
                Call GetMemoryFINE502()
            Case ctlName.Fine_503
                Call GetMemoryFINE503()
            Case ctlName.FINE_01
                Call GetMemoryFINE01()
            Case ctlName.ML_302
                Call GetMemorySHOT302()
            Case ctlName.ML_304S
                Call GetMemorySHOT304()
            Case ctlName.SHOT_AM02
                Call GetMemorySHOT202AM()
            Case ctlName.PK_AID_02
                Call GetMemoryPKAID02()
            Case ctlName.PD_MID
                Call GetMemoryPDMID02()
            Case ctlName.SHOT_702
                Call GetMemorySHOT702()
            Case ctlName.SHOT_702H
                Call GetMemorySHOT702H()
            Case ctlName.Fine_01G
                Call GetMemoryFINE01G()
            Case ctlName.TORVORIO_02A
                ' TORVORIO_02A receives SetupNumber(1) to SetupNumber(20), twenty arguments, the
                ' same count as the Setup_value fields its selection handler keeps.
                Call GetSetupTORVORIO02A(SetupNumber(1), SetupNumber(2), SetupNumber(3), SetupNumber(4), SetupNumber(5), SetupNumber(6), SetupNumber(7), SetupNumber(8), SetupNumber(9), SetupNumber(10), SetupNumber(11), SetupNumber(12), SetupNumber(13), SetupNumber(14), SetupNumber(15), SetupNumber(16), SetupNumber(17), SetupNumber(18), SetupNumber(19), SetupNumber(20))
        End Select

        ' After the fill, column 2 of row 0 is selected, the grid is scrolled to the top and given
        ' focus, so editing starts from the first row.
        DGVMem.Item(2, 0).Selected = True
        DGVMem.FirstDisplayedScrollingRowIndex = 0
        DGVMem.Focus()

        Dim StrMsg1 As String
        If Langage Then
            StrMsg1 = "読込みが完了しました。"
        Else
            StrMsg1 = "Uploading is completed."
        End If
        ' The completion box is modal, so the status text, save button and cursor below change
        ' only after the user closes it.
        System.Windows.Forms.MessageBox.Show(StrMsg1,
                                     "Setup",
                                     System.Windows.Forms.MessageBoxButtons.OK)

        ' Offset 165 selects the completion status text, reworded the same way as the failure
        ' text.
        StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & (ResId + 165))
        If Langage Then
            StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("メモリスイッチ", "設定")
        Else
            StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("MemorySwitch", "Setup")
        End If

        ' Saving is enabled only here, after a full successful read, so the failure exits above
        ' leave the button in whatever state it had before.
        CmdSaveMemorySw.Enabled = True
        Me.Cursor = Cursors.Default

        ' ReadMemFlg is cleared here on the successful path.
        ReadMemFlg = False
    End Sub

End Class
