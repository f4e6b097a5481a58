''' <summary>
''' Shows the memory-switch settings of one device in a two-column grid, reads them from and writes
''' them to that device, and loads or saves them as a text file. Grid row position is the item
''' number throughout: the load button reads rows 0 to 18 through std_InsideInformation into MS and
''' Dsp_MS copies MS into column 1, while cell validation, the save button and file opening all
''' check a row through Check_Item. The save button sends rows 4 onward to the device in row order
''' with the std_ calls and DevCtl, using the shared DevNo. The file menu handlers turn the three
''' controls off through Enable_Mode while a dialog is open and always turn them back on in Finally.
''' </summary>
Public Class frmMemorySw2
    ''' <summary>
    ''' Rows 0 to 3 hold identity values that are only read back. Rows 4 to MS_Cnt-1 are the
    ''' settings that can be edited, and the key table, Check_Item and every loop in this class
    ''' index rows by this same position.
    ''' </summary>
    Const MS_Cnt = 19 'DataGridView行数
    ''' <summary>
    ''' Only the first MS_Cnt of the 21 slots are used. The load button and cell validation fill
    ''' them, and Dsp_MS reads them.
    ''' </summary>
    Private MS(20) As String '最大項目数
    ''' <summary>
    ''' Device number passed to every device call. It changes only through the text box validation,
    ''' which enforces 1 to 99, and through opening a file.
    ''' </summary>
    Private DevNo As Integer    'デバイスNo

    '==========================================================================
    '   機能：画面ロード
    '--------------------------------------------------------------------------
    '   入力：sender  : オブジェクト
    '       ：e       : イベント
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Sub frmMemorySw2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        '変数初期化
        For i = 0 To MS_Cnt - 1
            ' Slots start as empty text rather than Nothing, so a later comparison or display
            ' never meets a null slot.
            MS(i) = ""
        Next i
        DevNo = 1
        ' Box and DevNo agree from the start, so the validation handler has a valid value to fall
        ' back on.
        TextBox_Device.Text = DevNo.ToString

        '言語切り替え
        If (Language = True) Then
            ' A True Language selects the Japanese captions and False selects English. The same
            ' switch picks the message text in every handler.
            Label_Device.Text = "デバイス№"
            CmdLoadMemorySw.Text = "設定内容呼出"
            CmdSaveMemorySw.Text = "設定内容書込"
            Me.Text = "設定"
            Label_Item.Text = "電源投入時項目"
            mnuFileOpen.Text = "開く(&O)..."
            mnuFileSave.Text = "保存(&S)..."
            mnuFileExit.Text = "閉じる(X)"
        Else
            Label_Device.Text = "Device №"
            CmdLoadMemorySw.Text = "Upload"
            CmdSaveMemorySw.Text = "Download"
            Me.Text = "Settings"
            Label_Item.Text = "Turn On Item"
            mnuFileOpen.Text = "Open(&O)..."
            mnuFileSave.Text = "Save(&S)..."
            mnuFileExit.Text = "Exit(X)"
        End If

        '行、列追加禁止
        DataGridView1.AllowUserToAddRows = False
        'サイズ変更時文字に合わせて文字解釈
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        ' 行、列サイズ変更禁止
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = False
        ' 削除操作の禁止
        DataGridView1.AllowUserToDeleteRows = False
        ' 見出し幅を指定
        DataGridView1.RowHeadersWidth = 240
        'セル入力許可
        DataGridView1.ReadOnly = False
        ' 複数選択を禁止する
        DataGridView1.MultiSelect = False

        '行数
        DataGridView1.RowCount = MS_Cnt
        ' 行ヘッダーチップ
        If (Language = True) Then
            ' Header order must match the key table in CmdLoadMemorySw_Click and the item numbers
            ' in Check_Item, because all of them address rows by index.
            DataGridView1.TopLeftHeaderCell.Value = "項目"
            DataGridView1.Rows(0).HeaderCell.Value = "ベンダ名"
            DataGridView1.Rows(1).HeaderCell.Value = "装置名"
            DataGridView1.Rows(2).HeaderCell.Value = "シリアル№"
            DataGridView1.Rows(3).HeaderCell.Value = "F.W.ﾊﾞｰｼﾞｮﾝ"
            DataGridView1.Rows(4).HeaderCell.Value = "ﾌﾞﾛｯｸ№,ﾃﾞﾊﾞｲｽ№"
            DataGridView1.Rows(5).HeaderCell.Value = "ﾛｰﾀﾘの1ｸﾘｯｸ当り移動量"
            DataGridView1.Rows(6).HeaderCell.Value = "励磁状態"
            DataGridView1.Rows(7).HeaderCell.Value = "移動速度(電源投入時)"
            DataGridView1.Rows(8).HeaderCell.Value = "原点復帰速度"
            DataGridView1.Rows(9).HeaderCell.Value = "原点復帰速度(電源投入時)"
            DataGridView1.Rows(10).HeaderCell.Value = "分割数"
            DataGridView1.Rows(11).HeaderCell.Value = "分割数(電源投入時)"
            DataGridView1.Rows(12).HeaderCell.Value = "移動方向"
            DataGridView1.Rows(13).HeaderCell.Value = "原点復帰方式"
            DataGridView1.Rows(14).HeaderCell.Value = "原点復帰方式(電源投入時)"
            DataGridView1.Rows(15).HeaderCell.Value = "原点ｵﾌｾｯﾄﾊﾟﾙｽ"
            DataGridView1.Rows(16).HeaderCell.Value = "原点ｵﾌｾｯﾄﾊﾟﾙｽ(電源投入時)"
            DataGridView1.Rows(17).HeaderCell.Value = "手動操作"
            DataGridView1.Rows(18).HeaderCell.Value = "LED点灯"
        Else
            DataGridView1.TopLeftHeaderCell.Value = "Item"
            DataGridView1.Rows(0).HeaderCell.Value = "Vender Name"
            DataGridView1.Rows(1).HeaderCell.Value = "Device Name"
            DataGridView1.Rows(2).HeaderCell.Value = "Serial №"
            DataGridView1.Rows(3).HeaderCell.Value = "F.W.Version"
            DataGridView1.Rows(4).HeaderCell.Value = "Block №,Device №"
            DataGridView1.Rows(5).HeaderCell.Value = "Rotary Amount of movement/click"
            DataGridView1.Rows(6).HeaderCell.Value = "Excitation"
            DataGridView1.Rows(7).HeaderCell.Value = "Speed(When turned on)"
            DataGridView1.Rows(8).HeaderCell.Value = "Origin Speed"
            DataGridView1.Rows(9).HeaderCell.Value = "OriginSpeed(When turned on)"
            DataGridView1.Rows(10).HeaderCell.Value = "Divide"
            DataGridView1.Rows(11).HeaderCell.Value = "Divide(When turned on)"
            DataGridView1.Rows(12).HeaderCell.Value = "Direction"
            DataGridView1.Rows(13).HeaderCell.Value = "Origin Mode"
            DataGridView1.Rows(14).HeaderCell.Value = "OriginMode(When turned on)"
            DataGridView1.Rows(15).HeaderCell.Value = "Origin Offset Pulse"
            DataGridView1.Rows(16).HeaderCell.Value = "Origin Offset Pulse(When turned on)"
            DataGridView1.Rows(17).HeaderCell.Value = "Manual Control"
            DataGridView1.Rows(18).HeaderCell.Value = "LED"
        End If

        '列数
        DataGridView1.ColumnCount = 2
        ' 列幅を指定
        DataGridView1.Columns(0).Width = 240
        ' Column 0 shows an example format and column 1 holds the live value. Every read and write
        ' in this class uses column 1.
        DataGridView1.Columns(1).Width = 120
        ' 列見出しテキストを指定
        If (Language = True) Then
            DataGridView1.Columns(0).HeaderText = "設定例"
            DataGridView1.Columns(1).HeaderText = "設定値"
        Else
            DataGridView1.Columns(0).HeaderText = "Example"
            DataGridView1.Columns(1).HeaderText = "Value"
        End If

        'セルの値設定
        DataGridView1(0, 0).Value = "EVMELIO"
        DataGridView1(0, 1).Value = "TORVOVIA00-00"
        DataGridView1(0, 2).Value = "00001"
        DataGridView1(0, 3).Value = "V1.00.001"
        DataGridView1(0, 4).Value = "1,1"
        DataGridView1(0, 5).Value = "1"
        DataGridView1(0, 6).Value = "0:OFF,1:ON"
        DataGridView1(0, 7).Value = "1000,10000,200"
        DataGridView1(0, 8).Value = "1000,10000,200"
        DataGridView1(0, 9).Value = "1000,10000,200"
        DataGridView1(0, 10).Value = "80"
        DataGridView1(0, 11).Value = "80"
        DataGridView1(0, 12).Value = "0:POS,1:NEG"
        DataGridView1(0, 13).Value = "0:OFF,1:NINI,2:MINI_PLUS,3:CENTER,4:ORGS"
        DataGridView1(0, 14).Value = "0:OFF,1:NINI,2:MINI_PLUS,3:CENTER,4:ORGS"
        DataGridView1(0, 15).Value = "0～60000"
        DataGridView1(0, 16).Value = "0～60000"
        DataGridView1(0, 17).Value = "0:Enable,1:Disable"
        DataGridView1(0, 18).Value = "0:Enable,1:Disable"
        'セル入力禁止
        DataGridView1.Columns(0).ReadOnly = True
        ' Besides the example column, the identity rows 0 to 3 and rows 8, 10, 13 and 15 cannot be
        ' edited. Only the power-on rows 9, 11, 14 and 16 beside them are sent by the save button.
        DataGridView1.Rows(0).ReadOnly = True
        DataGridView1.Rows(1).ReadOnly = True
        DataGridView1.Rows(2).ReadOnly = True
        DataGridView1.Rows(3).ReadOnly = True
        DataGridView1.Rows(8).ReadOnly = True
        DataGridView1.Rows(10).ReadOnly = True
        DataGridView1.Rows(13).ReadOnly = True
        DataGridView1.Rows(15).ReadOnly = True
        'セルの背景色
        DataGridView1.Columns(0).DefaultCellStyle.BackColor = Color.LightGray
        ' Gray marks the read-only rows. Row 13 is read-only but keeps the default colour.
        DataGridView1.Rows(0).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(1).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(2).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(3).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(8).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(10).DefaultCellStyle.BackColor = Color.LightGray
        DataGridView1.Rows(15).DefaultCellStyle.BackColor = Color.LightGray
        'セルの背景色
        DataGridView1(0, 7).Style.BackColor = Color.LightSalmon
        DataGridView1(0, 9).Style.BackColor = Color.LightSalmon
        DataGridView1(0, 11).Style.BackColor = Color.LightSalmon
        DataGridView1(0, 14).Style.BackColor = Color.LightSalmon
        DataGridView1(0, 16).Style.BackColor = Color.LightSalmon
        ' ヘッダーセル背景色を無効化する
        DataGridView1.EnableHeadersVisualStyles = False
        ' These row header colours show only because header visual styles were switched off on the
        ' line above.
        DataGridView1.Rows(7).HeaderCell.Style.BackColor = Color.LightSalmon
        DataGridView1.Rows(9).HeaderCell.Style.BackColor = Color.LightSalmon
        DataGridView1.Rows(11).HeaderCell.Style.BackColor = Color.LightSalmon
        DataGridView1.Rows(14).HeaderCell.Style.BackColor = Color.LightSalmon
        DataGridView1.Rows(16).HeaderCell.Style.BackColor = Color.LightSalmon
        ' すべての列のSortModeプロパティをNotSortableに設定する
        For Each c As DataGridViewColumn In DataGridView1.Columns
            ' With sorting disabled a row's index always equals its item number, which the load,
            ' save, validation and file handlers rely on.
            c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '選択されたセルなし
        DataGridView1.CurrentCell = Nothing
        '選択解除
        DataGridView1.ClearSelection()
    End Sub

    '==========================================================================
    '   機能：デバイス選択
    '--------------------------------------------------------------------------
    '   入力：sender  : オブジェクト
    '       ：e       : イベント
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Sub TextBox_Device_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Device.Validated
        ' The device number is committed only when it is numeric and within 1 to 99. Otherwise the
        ' box reverts to the last accepted DevNo. A decimal is rounded, so "3.7" becomes device 4.
        Dim intDev As Double
        If (TextBox_Device.Text Is Nothing) OrElse _
           (TextBox_Device.Text = "") OrElse _
           (IsNumeric(TextBox_Device.Text) = False) Then
            TextBox_Device.Text = DevNo.ToString
        Else
            intDev = Math.Round(CDbl(TextBox_Device.Text))
            '範囲内でない場合、元の値に戻す
            If intDev < 1 OrElse intDev > 99 Then
                TextBox_Device.Text = DevNo.ToString
            Else
                ' intDev is already a whole number after rounding, so storing it into the Integer
                ' loses nothing.
                DevNo = intDev
            End If
        End If
    End Sub

    '==========================================================================
    '   機能：設定呼出ボタン押下
    '--------------------------------------------------------------------------
    '   入力：sender  : オブジェクト
    '       ：e       : イベント
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Sub CmdLoadMemorySw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLoadMemorySw.Click
        Dim MS_cmd As String = ""
        Dim MS_Key As String = ""
        Dim i As Integer
        Dim MsgTmp As String = ""

        Try
            ' Rows are read in order and the first failure jumps to Catch with i still on the
            ' failing row, so the message names that row. For example, "(7)" means rows 0 to 6
            ' were read.
            For i = 0 To MS_Cnt - 1
                '読込スイッチデータ
                If (i = 0) Then         'ベンダ名
                    MS_Key = "VENDER"
                ElseIf (i = 1) Then     '装置名
                    MS_Key = "N"
                ElseIf (i = 2) Then     'シリアル番号
                    MS_Key = "SN"
                ElseIf (i = 3) Then     'F/Wバージョン
                    MS_Key = "V"
                ElseIf (i = 4) Then     'ブロックNo,デバイスNo
                    MS_Key = "B"
                ElseIf (i = 5) Then     'ローターリ1クリック当たり移動量
                    MS_Key = "CR"
                ElseIf (i = 6) Then     '励磁状態
                    MS_Key = "C"
                ElseIf (i = 7) Then     '移動速度
                    MS_Key = "DM"
                ElseIf (i = 8) Then     '原点復帰速度
                    MS_Key = "O"
                ElseIf (i = 9) Then     '原点復帰速度(電源投入時)
                    MS_Key = "OM"
                ElseIf (i = 10) Then    '分割数
                    MS_Key = "S"
                ElseIf (i = 11) Then    '分割数(電源投入時)
                    MS_Key = "SM"
                ElseIf (i = 12) Then    '移動方向
                    MS_Key = "RD"
                ElseIf (i = 13) Then    '原点復帰方式
                    MS_Key = "ORG"
                ElseIf (i = 14) Then    '原点復帰方式(電源投入時)
                    MS_Key = "ORGM"
                ElseIf (i = 15) Then    '原点オフセットパルス数
                    MS_Key = "OP"
                ElseIf (i = 16) Then    '原点オフセットパルス数(電源投入時)
                    MS_Key = "OPM"
                ElseIf (i = 17) Then    '手動操作
                    MS_Key = "MS"
                ElseIf (i = 18) Then    'LED点灯
                    MS_Key = "LD"
                Else
                    ' Reached only if MS_Cnt grows past the 19 keys listed above.
                    Throw New Exception     '異常
                End If

                'データの読込
                MS_cmd = std_InsideInformation(MS_Key, DevNo)
                If (MS_cmd Is Nothing) OrElse (MS_cmd = "") Then Throw New Exception
                ' Mid from position 5 drops the first four characters of the reply and keeps the
                ' rest as the row value. An eight-character reply leaves its last four.
                MS(i) = Mid(MS_cmd, 5)
                ' Waits 10 ms between the 19 sequential requests and lets the form process pending
                ' messages, so it keeps painting during the read.
                System.Threading.Thread.Sleep(10)
                Application.DoEvents()
            Next i
        Catch ex As Exception
            ' On failure the MS slots below i already hold new values, but the grid is left
            ' unchanged, since Dsp_MS runs only after a full pass.
            If (Language = True) Then
                MsgTmp = "設定内容の読込みが失敗しました(" + i.ToString + ")"
            Else
                MsgTmp = "Loading of Settings was failed. (" + i.ToString + ")"
            End If
            MessageBox.Show(MsgTmp, "MemorySwitch", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

        '読込データ表示
        Call Dsp_MS()

        If (Language = True) Then
            MsgTmp = "設定内容の読込みが成功しました"
        Else
            MsgTmp = "Loading of Settings was successful."
        End If
        MessageBox.Show(MsgTmp, "MemorySwitch", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '==========================================================================
    '   機能：画面表示
    '--------------------------------------------------------------------------
    '   入力：
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Function Dsp_MS() As Boolean
        Dim i As Integer

        Try
            'データ設定
            If (MS Is Nothing OrElse MS.Length < MS_Cnt) Then Throw New Exception
            ' Copies every slot into column 1. A row 4 value of "0,0" is shown as "0,0 (Initial
            ' State)", the exact text that the save button and file opening treat as nothing to
            ' send or check.
            For i = 0 To MS_Cnt - 1
                If (i <> 4) Then
                    DataGridView1(1, i).Value = MS(i)
                Else
                    '4個目
                    If (MS(i) = "0,0") Then
                        DataGridView1(1, i).Value = "0,0 (Initial State)"
                    Else
                        DataGridView1(1, i).Value = MS(i)
                    End If
                End If
            Next i
            ' Repaints at once so the new values show before the success message box blocks.
            Me.Refresh()
        Catch ex As Exception
            ' The load handler does not look at this result.
            Return False
        End Try
        Return True
    End Function

    '==========================================================================
    '   機能：設定書込ボタン押下
    '--------------------------------------------------------------------------
    '   入力：sender  : オブジェクト
    '       ：e       : イベント
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Sub CmdSaveMemorySw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveMemorySw.Click
        Dim i As Integer
        Dim Msg As String = ""
        Dim NewMs As String = ""
        Dim c1, c2, c3 As Integer

        Try
            ' Starting at 4 means the identity rows are never sent. Rows go to the device one at a
            ' time, and the first failure stops the loop with i in the message, with earlier rows
            ' already written.
            For i = 4 To MS_Cnt - 1
                NewMs = DataGridView1(1, i).Value
                ' Row 4 skips Check_Item. Any text other than the initial-state text is split on
                ' commas, and its first two parts are converted to integers for std_BS. A value
                ' with fewer than two parts raises an exception and is reported as a failure of
                ' row 4.
                If (i = 4) Then
                    If (NewMs <> "0,0 (Initial State)") Then
                        Dim ItemMs() As String
                        ItemMs = NewMs.Split(",")
                        c1 = ItemMs(0)
                        c2 = ItemMs(1)
                        If (std_BS(DevNo, c1, c2) = False) Then
                            Throw New Exception
                        End If
                    End If
                Else
                    'チェック
                    If (Check_Item(i, NewMs, Msg) = False) Then Throw New Exception
                End If

                If (i = 5) Then
                    c1 = NewMs
                    If (std_CR(DevNo, c1) = False) Then Throw New Exception
                ElseIf (i = 6) Then     '励磁状態
                    c1 = NewMs
                    Dim blnHold As Boolean
                    ' Check_Item allows only 0 or 1 here, so 1 asks DevCtl for hold and 0 for
                    ' free.
                    If (c1 = 1) Then
                        blnHold = True
                    Else
                        blnHold = False
                    End If
                    If (DevCtl(DevNo).FreeHold(blnHold) = False) Then Throw New Exception
                ElseIf (i = 7) Then     '移動速度
                    ' "1000,10000,200" gives c1 = 1000, c2 = 10000 and c3 = 200 for std_DM.
                    ' Check_Item has already guaranteed exactly three parts.
                    Dim ItemMs() As String
                    ItemMs = NewMs.Split(",")
                    c1 = CInt(ItemMs(0))
                    c2 = CInt(ItemMs(1))
                    c3 = CInt(ItemMs(2))
                    If (std_DM(DevNo, c1, c2, c3) = False) Then Throw New Exception
                ElseIf (i = 8) Then     '原点復帰速度
                ElseIf (i = 9) Then     '原点復帰速度(電源投入時)
                    ' Row 8 is checked above but its branch sends nothing, and the same holds for
                    ' rows 10, 13 and 15. Only the power-on row after each of them reaches the
                    ' device.
                    Dim ItemMs() As String
                    ItemMs = NewMs.Split(",")
                    c1 = CInt(ItemMs(0))
                    c2 = CInt(ItemMs(1))
                    c3 = CInt(ItemMs(2))
                    If (std_OM(DevNo, c1, c2, c3) = False) Then Throw New Exception
                ElseIf (i = 10) Then    '分割数
                ElseIf (i = 11) Then    '分割数(電源投入時)
                    ' Check_Item allows a single part only, so ItemMs(0) is the whole value.
                    Dim ItemMs() As String
                    ItemMs = NewMs.Split(",")
                    c1 = CInt(ItemMs(0))
                    If (std_SM(DevNo, c1) = False) Then Throw New Exception
                ElseIf (i = 12) Then    '移動方向
                    c1 = NewMs
                    If (std_RD(DevNo, c1) = False) Then Throw New Exception
                ElseIf (i = 13) Then    '原点復帰方式
                ElseIf (i = 14) Then    '原点復帰方式(電源投入時)
                    c1 = NewMs
                    If (std_ORGM(DevNo, c1) = False) Then Throw New Exception
                ElseIf (i = 15) Then    '原点オフセットパルス数
                ElseIf (i = 16) Then    '原点オフセットパルス数(電源投入時)
                    c1 = NewMs
                    If (std_OPM(DevNo, c1) = False) Then Throw New Exception
                ElseIf (i = 17) Then    '手動操作
                    c1 = NewMs
                    If (std_MS(DevNo, c1) = False) Then Throw New Exception
                ElseIf (i = 18) Then    'LED点灯
                    c1 = NewMs
                    If (std_LD(DevNo, c1) = False) Then Throw New Exception
                End If
                ' Same 10 ms pause and message pump as the load loop, between consecutive device
                ' writes.
                System.Threading.Thread.Sleep(10)
                Application.DoEvents()
            Next i

            'デバイス情報再取得
            DevInfo.DeviceNum = Dev_Num
            ' Device information is read again after every row has been sent. A failure here shows
            ' its own box, but the handler still goes on to the success message.
            If (DevInfo.IniInfo() = False) Then
                If (Language = True) Then
                    MsgBox("デバイスの情報が取得できませんでした。", MsgBoxStyle.Critical)
                Else
                    MsgBox("Device information could not be obtained.", MsgBoxStyle.Critical)
                End If
            End If

        Catch ex As Exception
            If (Language = True) Then
                ' i is the row that was being checked or sent when the failure happened.
                Msg = "設定内容の書込みが失敗しました(" + i.ToString + ")"
            Else
                Msg = "Saving of Settings was failed. (" + i.ToString + ")"
            End If
            MessageBox.Show(Msg, "MemorySwitch", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If (Language = True) Then
            Msg = "設定内容の書込みが成功しました"
        Else
            Msg = "Saving of Settings was successful."
        End If
        MessageBox.Show(Msg, "MemorySwitch", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '==========================================================================
    '   機能：設定入力チェック
    '--------------------------------------------------------------------------
    '   入力：sender  : オブジェクト
    '       ：e       : イベント
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim NewMs As String
        Dim ItemNo As Integer
        Dim Msg As String = ""

        Try
            ' Only a cell whose value was changed by editing is checked, so moving through
            ' unchanged cells raises no error.
            If e.RowIndex <> dgv.NewRowIndex AndAlso dgv.IsCurrentCellDirty Then
                ItemNo = e.RowIndex
                ' Rows 0 to 3 are never checked here. Check_Item would reject them as an item
                ' error.
                If (ItemNo > 3) AndAlso (ItemNo < MS_Cnt) Then
                    ' FormattedValue is the text as typed, before it is committed to the cell.
                    NewMs = e.FormattedValue.ToString
                    If (Check_Item(ItemNo, NewMs, Msg) = False) Then Throw New Exception
                    ' A value that passes goes into MS as well, so MS follows the edits and not
                    ' only device reads.
                    MS(ItemNo) = NewMs
                End If
            End If
        Catch ex As Exception
            ' Cancelling keeps the cell in edit mode with the rejected text, and Msg carries the
            ' reason from Check_Item.
            e.Cancel = True
            MessageBox.Show(Msg, "MemorySwitch", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '==========================================================================
    '   機能：設定値チェック
    '--------------------------------------------------------------------------
    '   入力：ItemNo  : 項目
    '       ：ItemStr : 設定値
    '       ：Msg     : メッセージ
    '--------------------------------------------------------------------------
    '   返値：
    '--------------------------------------------------------------------------
    '   機能：
    '==========================================================================
    Private Function Check_Item(ByVal ItemNo As Integer, ByVal ItemStr As String, ByRef Msg As String) As Boolean
        Dim intItemStr As String
        Dim intItemNo As Integer
        Dim ItemMs() As String
        Dim errMsg As String = ""

        Try
            'ソフト制限
            intItemNo = ItemNo
            intItemStr = ItemStr
            ' errMsg starts as the generic input error. It is replaced by a range message only
            ' just before a range check throws, so a format fault or an integer overflow in CInt
            ' shows the generic text.
            If (Language = True) Then
                errMsg = "入力エラー"
            Else
                errMsg = "Input error !"
            End If
            ' Nothing or empty text fails every item.
            If (intItemStr Is Nothing) OrElse (intItemStr = "") Then Throw New Exception
            Dim c1, c2, c3 As Integer
            If (intItemNo = 4) Then 'ブロックNo,デバイスNo
                ' Needs exactly two numeric parts, each from 0 to 99. "1,1" passes, while "1" or
                ' "1,2,3" fail on the count and "1,100" fails on the range.
                ItemMs = intItemStr.Split(",")
                If (ItemMs.Length <> 2) OrElse _
                   (IsNumeric(ItemMs(0)) = False) OrElse _
                   (IsNumeric(ItemMs(1)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                c2 = CInt(ItemMs(1))
                If (c1 < 0) OrElse (c1 > 99) OrElse (c2 < 0) OrElse (c2 > 99) Then
                    If (Language = True) Then
                        errMsg = "入力エラー:1～99,1～99"
                    Else
                        errMsg = "Input error :1-99,1-99"
                    End If
                    Throw New Exception
                End If
            ElseIf (intItemNo = 5) Then 'ローターリ1クリック当たり移動量
                ' A single non-negative number, bounded above only by what CInt accepts.
                ItemMs = intItemStr.Split(",")
                If (ItemMs.Length <> 1) OrElse _
                   (IsNumeric(ItemMs(0)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                If (c1 < 0) Then Throw New Exception
            ElseIf (intItemNo = 6) OrElse _
                   (intItemNo = 12) OrElse _
                   (intItemNo = 17) OrElse _
                   (intItemNo = 18) Then
                ' Rows 6, 12, 17 and 18 accept only 0 or 1. IsNumeric accepts a decimal and CInt
                ' rounds it, so "0.6" becomes 1 and passes.
                ItemMs = intItemStr.Split(",")
                If (ItemMs.Length <> 1) OrElse _
                   (IsNumeric(ItemMs(0)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                If (c1 = 0) OrElse (c1 = 1) Then    'OK
                Else
                    Throw New Exception
                End If
            ElseIf (intItemNo = 7) OrElse _
                   (intItemNo = 8) OrElse _
                   (intItemNo = 9) Then 'データ数
                ' Rows 7, 8 and 9 need three parts: the first two from 1 to 800000 and the third
                ' from 1 to 1000. "1000,10000,200" passes, and "0,10000,200" fails on the first
                ' part.
                ItemMs = intItemStr.Split(",")
                If (ItemMs.Length <> 3) OrElse _
                   (IsNumeric(ItemMs(0)) = False) OrElse _
                   (IsNumeric(ItemMs(1)) = False) OrElse _
                   (IsNumeric(ItemMs(2)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                c2 = CInt(ItemMs(1))
                c3 = CInt(ItemMs(2))
                If (c1 < 1) OrElse (c1 > 800000) OrElse _
                   (c2 < 1) OrElse (c2 > 800000) OrElse _
                   (c3 < 1) OrElse (c3 > 1000) Then
                    If (Language = True) Then
                        errMsg = "入力エラー:1～800000,1～800000,1～1000"
                    Else
                        errMsg = "Input error :1-800000,1-800000,1-1000"
                    End If
                    Throw New Exception
                End If
            ElseIf (intItemNo = 10) OrElse _
                   (intItemNo = 11) Then
                ' Rows 10 and 11 need one non-negative number.
                ItemMs = intItemStr.Split(",")
                If (ItemMs.Length <> 1) OrElse _
                   (IsNumeric(ItemMs(0)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                If (c1 < 0) Then Throw New Exception
            ElseIf (intItemNo = 13) OrElse _
                   (intItemNo = 14) Then
                '0:オフ
                '1:NINI
                '2:MINI_PLUS
                '3:CENTER
                '4:ORGS
                ItemMs = intItemStr.Split(",")
                ' Rows 13 and 14 take a single mode number from 0 to 4, as listed in the example
                ' column.
                If (ItemMs.Length <> 1) OrElse _
                   (IsNumeric(ItemMs(0)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                If (c1 < 0) OrElse (c1 > 4) Then
                    If (Language = True) Then
                        errMsg = "入力エラー :0～4"
                    Else
                        errMsg = "Input error :0-4"
                    End If
                    Throw New Exception
                End If
            ElseIf (intItemNo = 15) OrElse _
                   (intItemNo = 16) Then
                ' Rows 15 and 16 take a single count from 0 to 60000.
                ItemMs = intItemStr.Split(",")
                If (ItemMs.Length <> 1) OrElse _
                   (IsNumeric(ItemMs(0)) = False) Then Throw New Exception
                c1 = CInt(ItemMs(0))
                If (c1 < 0) OrElse (c1 > 60000) Then
                    If (Language = True) Then
                        errMsg = "入力エラー :0～60000"
                    Else
                        errMsg = "Input error :0-60000"
                    End If
                    Throw New Exception
                End If
            Else
                ' Any other row, including 0 to 3, is rejected with its number in the message.
                If (Language = True) Then
                    errMsg = "項目エラー :(" + intItemNo.ToString + ")"
                Else
                    errMsg = "Item error :(" + intItemNo.ToString + ")"
                End If
                Throw New Exception
            End If
        Catch ex As Exception
            ' The reason goes back through the ByRef Msg for the caller to show.
            Msg = errMsg
            Return False
        End Try

        ' Cleared on success, so the caller never keeps a message left over from an earlier
        ' failure.
        Msg = ""
        Return True
    End Function

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        Dim filePath As String = ""
        Dim line As String
        Dim reader As System.IO.StreamReader = Nothing
        Dim i As Integer = 0
        Dim Msg As String = ""
        Dim DlgOpen As New System.Windows.Forms.OpenFileDialog()

        Try
            'ダイアログが表示されている間、メニュー不可
            Call Enable_Mode(False)

            'オープンダイアログインスタンス作成
            Dim appPath As String = My.Application.Info.DirectoryPath & "\"

            'デフォルト
            Dim DlgStr As String
            Dim AllStr As String

            If (Language = True) Then
                DlgStr = "テキストファイル"
                AllStr = "すべてのファイル"
            Else
                DlgStr = "Text Files"
                AllStr = "All Files"
            End If

            'オープンダイアログの設定
            'ファイルの種類
            DlgOpen.Filter = DlgStr & "(*.CSV)|*.CSV|" & AllStr & "(*.*)|*.*"
            'ダイアログのタイトル
            If (Language = True) Then
                DlgOpen.Title = "開く"
            Else
                DlgOpen.Title = "Open"
            End If
            'カレントディレクトリ
            DlgOpen.InitialDirectory = appPath
            '拡張子
            DlgOpen.DefaultExt = "*.CSV"
            'ReadOnlyチェックを入れない
            DlgOpen.ShowReadOnly = False
            '存在しないファイルを指定時に警告する
            DlgOpen.CheckFileExists = True
            'パスが存在しない時に警告
            DlgOpen.CheckPathExists = True
            'デフォルトのファイル名
            DlgOpen.FileName = ""     '開くファイル

            'ダイアログを表示
            If DlgOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                filePath = DlgOpen.FileName
                ' Code page 932 is the same Shift_JIS encoding that the save handler names, so
                ' files it writes read back unchanged.
                Dim sjisEnc As System.Text.Encoding =
                    System.Text.Encoding.GetEncoding(932)
                reader = New System.IO.StreamReader(filePath, sjisEnc)

                ' Only the first 7 characters are compared, so text after the tag on this line is
                ' allowed.
                line = reader.ReadLine()        '1行目[MEMSW]
                If (line Is Nothing) OrElse (line = "") OrElse (Mid(line, 1, 7) <> "[MEMSW]") Then
                    If (Language = True) Then
                        MessageBox.Show("無効なファイルです。。" + vbCrLf + filePath, _
                                        "開く", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("It is invalid file." + vbCrLf + filePath, _
                                        "Open", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Throw New Exception
                End If

                line = reader.ReadLine()        '2行目[DeviceNo.]
                ' The device number follows the 11-character tag on the same line, as the save
                ' handler writes it.
                If (line Is Nothing) OrElse (line = "") OrElse (Mid(line, 1, 11) <> "[DeviceNo.]") Then
                    If (Language = True) Then
                        MessageBox.Show("無効なファイルです。。" + vbCrLf + filePath, _
                                        "開く", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("It is invalid file." + vbCrLf + filePath, _
                                        "Open", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Throw New Exception
                End If
                ' "[DeviceNo.]3" leaves "3".
                Dim DevString As String = Mid(line, 12)
                If (DevString = "") OrElse (IsNumeric(DevString)) = False Then
                    If (Language = True) Then
                        MessageBox.Show("無効なファイルです。。" + vbCrLf + filePath, _
                                        "開く", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("It is invalid file." + vbCrLf + filePath, _
                                        "Open", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Throw New Exception
                End If
                ' The numeric text is converted to the Integer DevNo, and the box is updated to
                ' match.
                DevNo = DevString
                TextBox_Device.Text = DevNo.ToString

                ' A file with fewer than 19 value lines stops early and leaves the remaining rows
                ' as they were.
                For i = 0 To MS_Cnt - 1
                    Application.DoEvents()
                    '最終行まで実行
                    line = reader.ReadLine()
                    If line Is Nothing Then
                        Exit For
                    End If

                    ' Lines for rows 0 to 3 are read only to keep the position, so identity rows
                    ' are never overwritten from a file. Each later row is checked before it goes
                    ' into the grid, so an invalid line stops the load with earlier rows already
                    ' replaced.
                    ' Row 4 may hold the initial-state text that a save writes as shown.
                    If (i > 3) Then
                        ' The initial-state text for row 4 skips the check, and every other line
                        ' must pass the same rule as editing the cell.
                        If (line <> "0,0 (Initial State)") AndAlso (Check_Item(i, line, Msg) = False) Then Throw New Exception
                        ' Only the grid is updated here, not MS.
                        DataGridView1(1, i).Value = line
                    End If
                Next i
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' After a header fault this box follows the invalid-file box. After a value fault, Msg
            ' carries Check_Item's reason.
            MessageBox.Show("Settings & MemorySwich Data Faild;" + vbCrLf + Msg + vbCrLf + ex.Message, _
                            "Open", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            If (reader IsNot Nothing) Then
                ' The reader is closed on every path, including a failed check part way through
                ' the file.
                reader.Close()
            End If
            DlgOpen.Dispose()
            'ダイアログが表示されている間、メニュー不可
            Call Enable_Mode(True)
        End Try
        MessageBox.Show("Settings & MemorySwich Data Opened;" + vbCrLf + DlgOpen.FileName, _
                        "Open", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        Dim DlgSave As New System.Windows.Forms.SaveFileDialog()
        Dim appPath As String
        Dim DlgStr, AllStr As String
        Dim FilePath As String = ""
        'テキストファイルの書き込みを行う
        ' 書き込むファイルが既に存在している場合は、上書きする
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim writer As System.IO.StreamWriter = Nothing

        Try
            'ダイアログが表示されている間、メニュー不可
            Call Enable_Mode(False)

            'デフォルト
            If (Language = True) Then
                DlgStr = "テキストファイル"
                AllStr = "すべてのファイル"
            Else
                DlgStr = "Text Files"
                AllStr = "All Files"
            End If

            '保存ダイアログの設定
            'ダイアログのタイトル
            If (Language = True) Then
                DlgSave.Title = "設定内容 & メモリスイッチ保存"
            Else
                DlgSave.Title = "Save Settings & MemorySwitch"
            End If
            'カレントディレクトリ
            appPath = My.Application.Info.DirectoryPath & "\"
            'デフォルトのファイル名
            DlgSave.FileName = ""     '保存ファイル
            'カレントディレクトリ
            DlgSave.InitialDirectory = appPath
            '拡張子
            DlgSave.DefaultExt = "*.CSV"
            '上書の場合警告
            DlgSave.OverwritePrompt = True
            'ファイルの種類
            DlgSave.Filter = DlgStr + "(*.CSV)|*.CSV|" + AllStr & "(*.*)|*.*"

            'ダイアログを表示
            If DlgSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                FilePath = DlgSave.FileName
            Else
                Exit Sub
            End If

            '指定されたファイル名で書き込む
            writer = New System.IO.StreamWriter(FilePath, False, enc)
            writer.Write("[MEMSW]")                     '1行目[MEMSW]
            writer.Write(vbCrLf)
            writer.Write("[DeviceNo.]")                 '2行目[DeviceNo.]
            ' The number goes on the same line as its tag, so device 3 is written as
            ' "[DeviceNo.]3", which the open handler reads back with Mid from position 12.
            writer.Write(DevNo.ToString)
            writer.Write(vbCrLf)
            Dim StrRec As String = ""
            Dim i As Integer
            'ファイルに書き込む
            For i = 0 To MS_Cnt - 1
                StrRec = DataGridView1(1, i).Value
                ' An empty cell becomes a blank line. For rows 4 onward, Check_Item rejects a
                ' blank line when the file is opened.
                If (StrRec Is Nothing) Then StrRec = ""
                writer.Write(StrRec)
                writer.Write(vbCrLf)
            Next i
        Catch ex As Exception
            MessageBox.Show("Settings & MemorySwich Data Faild;" + vbCrLf + ex.Message, _
                            "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            '閉じる
            If (writer IsNot Nothing) Then
                ' Closing flushes the written lines to the file.
                writer.Close()
            End If
            'ダイアログの破棄
            DlgSave.Dispose()
            'ダイアログが表示されている間、メニュー不可
            Call Enable_Mode(True)
        End Try

        MessageBox.Show("Settings & MemorySwich Data Saved;" + vbCrLf + DlgSave.FileName, _
                        "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        ' Closes the form without writing to the device or to a file.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Covers only the two device buttons and the device number box. The menu items stay enabled.
    ''' </summary>
    Private Sub Enable_Mode(ByVal Mode As Boolean)
        CmdLoadMemorySw.Enabled = Mode
        CmdSaveMemorySw.Enabled = Mode
        TextBox_Device.Enabled = Mode
    End Sub

End Class
