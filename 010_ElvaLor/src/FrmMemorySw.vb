' Lets the user view and edit memory switch settings as values in a tabbed set of fourteen grids.
' The tab index and the grid's current row identify each setting. A combo box supplies the new
' value: WriteMemorySwitch3 receives its selected index and the cell shows its text. The load
' button prepares the display and calls GetMemorySwitch3, then GetMemoryHit. Only a successful
' load enables the save button, which calls SetMemorySwitch3. The Language flag chooses Japanese
' or English for every status and error message.
Option Strict Off
Option Explicit On
Partial Friend Class FrmMemorySw
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' Drop-down used to pick a value for the current grid cell; the handlers below hide it after
    ''' Enter, load or save.
    ''' </summary>
    Public WithEvents CmbInput As System.Windows.Forms.ComboBox
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents StsBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents CmdSaveMemorySw As System.Windows.Forms.Button
	Friend WithEvents DGV_0 As System.Windows.Forms.DataGridView
	Friend WithEvents DGV_1 As System.Windows.Forms.DataGridView
	Friend WithEvents DGV_2 As System.Windows.Forms.DataGridView
	Friend WithEvents DGV_3 As System.Windows.Forms.DataGridView
	Friend WithEvents DGV_4 As System.Windows.Forms.DataGridView
	Friend WithEvents DGV_5 As System.Windows.Forms.DataGridView
	Friend WithEvents DGV_6 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox_IP As GroupBox
    Friend WithEvents Label_IP As Label
    Friend WithEvents _SSTab1_TabPage7 As TabPage
    Friend WithEvents _SSTab1_TabPage8 As TabPage
    Friend WithEvents DGV_7 As DataGridView
    Friend WithEvents DGV_8 As DataGridView
    Friend WithEvents _SSTab1_TabPage9 As TabPage
    Friend WithEvents _SSTab1_TabPage10 As TabPage
    Friend WithEvents _SSTab1_TabPage11 As TabPage
    Friend WithEvents _SSTab1_TabPage12 As TabPage
    Friend WithEvents _SSTab1_TabPage13 As TabPage
    Friend WithEvents DGV_9 As DataGridView
    Friend WithEvents DGV_10 As DataGridView
    Friend WithEvents DGV_11 As DataGridView
    Friend WithEvents DGV_12 As DataGridView
    Friend WithEvents DGV_13 As DataGridView
#End Region

    ''' <summary>
    ''' Cleared only at the end of a successful load; the failure path exits before reaching that
    ''' assignment.
    ''' </summary>
    Private ReadMemFlg As Boolean


    ''' <summary>
    ''' Writes as soon as the selection changes, with no Enter needed, so a programmatic change of
    ''' SelectedIndex also triggers a write.
    ''' </summary>
    Private Sub CmbInput_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbInput.SelectedIndexChanged
        Dim p_iSetVal As Short
        Dim p_iRow As Integer
        ' The array position must equal the tab index, so tab i edits DGV_i; a selected tab index
        ' outside 0 to 13 would fall outside this array.
        Dim sDGV As DataGridView() = {DGV_0, DGV_1, DGV_2, DGV_3, DGV_4, DGV_5, DGV_6, DGV_7, DGV_8, DGV_9,
                                      DGV_10, DGV_11, DGV_12, DGV_13}


        'λέŒ»ÝÌƒJƒ‰ƒ€‚ð‚Æ‚é
        p_iSetVal = SSTab1.SelectedIndex()

        'ƒtƒH[ƒJƒXƒZƒ‹‚Ìs‚ð‚Æ‚é
        p_iRow = sDGV(p_iSetVal).CurrentCell.RowIndex

        '‘I‘ð‚³‚ê‚½Ý’è’l‚ð“o˜^‚·‚é
        WriteMemorySwitch3(p_iSetVal, p_iRow, CmbInput.SelectedIndex)

        '‘I‘ð‚³‚ê‚½Ý’è’l‚Ì‘å•¶Žš\Ž¦‚ð‚·‚é
        sDGV(p_iSetVal).CurrentCell.Value = CmbInput.Text
    End Sub

    ''' <summary>
    ''' Requires the selected tab's grid to have a current cell, because its RowIndex is read before
    ''' the key is checked.
    ''' </summary>
    Private Sub CmbInput_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbInput.KeyDown
        Dim iKeyCode As Short = eventArgs.KeyCode
        ' Integer division moves the modifier bits down to small flags, e.g. Ctrl+Shift+A gives
        ' KeyData &H30041, and &H30041 \ &H10000 = 3.
        Dim iShift As Short = eventArgs.KeyData \ &H10000
        Dim iSetVal As Short
        Dim p_iSetVal As Short
        Dim p_iRow As Integer
        Dim iCol As Short

        Dim sDGV As DataGridView() = {DGV_0, DGV_1, DGV_2, DGV_3, DGV_4, DGV_5, DGV_6, DGV_7, DGV_8, DGV_9,
                                      DGV_10, DGV_11, DGV_12, DGV_13}


        'ÝŒ»‚ÌƒJƒ‰ƒ€‚ð‚Æ‚é
        p_iSetVal = SSTab1.SelectedIndex()

        '•ÏX‚³‚ê‚éƒtƒH[ƒJƒXƒZƒ‹‚Ìs‚ð‚Æ‚é
        p_iRow = sDGV(p_iSetVal).CurrentCell.RowIndex

        'MSIŒŸõƒ‹[ƒ`ƒ“
        iCol = ConvRowtoMSIdx(p_iSetVal, p_iRow)

        '“ü—Í’l‚ðƒTƒ[ƒo‚É‘—‚é
        Select Case iKeyCode

            ' 13 is the Enter key; every other key falls through with nothing written and the list
            ' left visible.
            Case 13
                iSetVal = CmbInput.SelectedIndex
                ' The setting receives the list index, while the cell below receives the display
                ' text, so list order must match the value encoding.
                WriteMemorySwitch3(p_iSetVal, p_iRow, iSetVal)
                'u“ü—Í’lØ‘ÖƒŠƒXƒg‚ÌØ‘F‚Ì“ü—Í’è’l‚ð•\Ž¦
                sDGV(p_iSetVal).CurrentCell.Value = CmbInput.Text
                'u“ü—Í’lØ‘ÖƒŠƒXƒg‚Ì”ñ•\Ž¦
                CmbInput.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Order matters: the display is prepared before the switches are read, and GetMemoryHit runs
    ''' only after GetMemorySwitch3 has succeeded.
    ''' </summary>
    Private Sub CmdLoadMemorySw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadMemorySw.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Tab 0 is selected before ReadyDispMemorySw, so the display work starts from that tab.
        SSTab1.SelectedIndex = 0 'čBIPĚy[WÌ‚Ý“Ç‚Ýž‚Ý‚·é
        ReadyDispMemorySw()

        If Language = True Then
            StsBar1.Items(0).Text = "メモリスイッチ呼出中..."
        Else
            StsBar1.Items(0).Text = "During the MemorySwitch settings upload ..."
        End If

        'u“ü—ÍØ‘ÖƒŠƒXƒg‚Ì”ñ•\Ž¦
        CmbInput.Visible = False

        '“à•”ƒƒ‚ƒŠ‚ÌHit‚ð“Ç‚Ýž‚Ý‚·é
        If Not GetMemorySwitch3 Then
            ' On failure the cursor is restored and the handler exits early, so the save button
            ' and ReadMemFlg keep their earlier state.
            If Language = True Then
                MsgBox("メモリスイッチ呼び出しに失敗しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "メモリスイッチ呼び出しに失敗しました。"
            Else
                MsgBox("Failed to upload MemorySwitch", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "Failed to upload MemorySwitch"
            End If
            'ƒ}ƒEƒX˜gÝ’è‚©‚ç–ß‚·
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        Call GetMemoryHit()

        'ƒ}ƒ‹ƒ`Ý’è‚Ì‘Z‘à@SSTab1(0).Height == 200°¨440°@ƒNƒŠ[‚·‚é
        DGV_0.Item(2, 0).Selected = True
        ' Scrolls back to the top so the newly selected cell at column 2, row 0 is visible before
        ' the grid takes focus.
        DGV_0.FirstDisplayedScrollingRowIndex = 0
        DGV_0.Focus()

        If Language = True Then
            StsBar1.Items(0).Text = "メモリスイッチ内容を取得しました｡"
        Else
            StsBar1.Items(0).Text = "Uploaded MemorySwitch settings."
        End If

        ' Saving becomes possible only after at least one successful load.
        CmdSaveMemorySw.Enabled = True '#@#@10.00

        'ƒ}ƒEƒX˜gÝ’è‚©‚ç–ß‚·
        Me.Cursor = System.Windows.Forms.Cursors.Default

        '“Ç‚Ýž‚ÝIDŽ¸”s#@1.60@ ADD START
        ReadMemFlg = False
        '“Ç‚Ýž‚ÝIDŽ¸”s#@1.60@ ADD E N D

    End Sub


    ''' <summary>
    ''' Unlike loading, both outcomes fall through to the cursor reset, and the save button stays
    ''' enabled after a failed write.
    ''' </summary>
    Private Sub CmdSaveMemorySw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveMemorySw.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        If Language = True Then
            StsBar1.Items(0).Text = "メモリスイッチ書き込み中..."
        Else
            StsBar1.Items(0).Text = "During the MemorySwitch download ..."
        End If

        'u“ü—ÍØ‘ÖƒŠƒXƒg‚Ì”ñ•\Ž¦
        CmbInput.Visible = False

        '“à•”ƒƒ‚ƒŠ‚ÌHit‚ð“Ç‚Ýž‚Ý‚·é
        If Not SetMemorySwitch3() Then
            ' A failed write shows a critical message box and a status message; a successful write
            ' only updates the status bar.
            If Language = True Then
                MsgBox("メモリスイッチ書き込みに失敗しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "メモリスイッチ書き込みに失敗しました。"
            Else
                MsgBox("Failed to download MemorySwitch.", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "Failed to download MemorySwitch."

            End If
        Else

            If Language = True Then
                StsBar1.Items(0).Text = "メモリスイッチ内容の書き込みに成功しました｡"
            Else
                StsBar1.Items(0).Text = "Succeeded in downloading MemorySwitch."
            End If

        End If

        'ƒ}ƒEƒX˜gÝ’è‚©‚ç–ß‚·
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    
End Class
