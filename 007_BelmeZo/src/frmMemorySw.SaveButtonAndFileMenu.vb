' Lets the user edit controller settings ("memory switches") in the DGVMem grid, where switch
' number i sits in row i-1 and column 2 holds its value. Load sets the captions and
' MemorySwitchCount for the current Controller code, and keeps the write button disabled. The File
' > Open command checks the "[Setup]" header, prepares the grid, fills it through a
' controller-specific setter and then enables the write button. The write button validates limits
' when OpenReadFromSetupFile_System_type is 1, sends the values, reports the result and clears the
' main form's serial receive buffer. Langage, ResId, Controller, ReadMemFlg and the grid are
' shared by all of these handlers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナによって生成されたコード "
#End Region

    '------------------------------------------------------------------
    '■メモリスイッチ書込ボタン処理
    '------------------------------------------------------------------
    Private Sub CmdSaveMemorySw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSaveMemorySw.Click
        ' The wait cursor stays on through validation and the transfer; both exits of this method,
        ' the validation abort and the normal end, set it back to Default.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If Langage Then
            StsBar1.Items(0).Text = "メモリスイッチ書き込み中..."
            ' The replacement turns the status text "メモリスイッチ書き込み中..." into "設定書き込み中..."; the
            ' English branch does the same, so "Downloading the memory switch..." becomes
            ' "Downloading the Setup...".
            StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("メモリスイッチ", "設定")
        Else
            StsBar1.Items(0).Text = "Downloading the memory switch..."
            StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("memory switch", "Setup")
        End If
        ' Repaints now so the new status text and cursor are visible before the blocking checks
        ' and serial transfer start.
        Refresh()

        Dim errMsg As String = ""
        ' Limit checking runs only for system type 1; for any other type the grid values go
        ' straight to the write routines below.
        If OpenReadFromSetupFile_System_type = 1 Then
            Dim i As Short
            ' Controllerのリミット値チェック
            Dim ret1 As Short = 0
            ' Checks switches 15 through Copy_value_MyRows, reading each from grid row i-1. If
            ' Copy_value_MyRows is below 15, the loop body never runs and nothing is checked.
            For i = 15 To Copy_value_MyRows
                ' A result of 0 accepts the row. A result of 1 or 2 adds a specific reason to the
                ' message. Any other positive result shows only the generic "Input error" header.
                ret1 = InputChk_TORVORIO02A((i), DGVMem(2, i - 1).Value)
                If ret1 > 0 Then
                    ' Set whenever a row fails; this method never sets it back to False.
                    DGVMem_CellValueChanged_need = True
                    If Langage Then
                        errMsg = "入力エラー !"
                    Else
                        errMsg = "Input error !"
                    End If
                    If ret1 = 1 Then
                        If Langage Then
                            errMsg &= vbCrLf & " 【 速度設定において最大～最小の設定範囲外 】"
                        Else
                            errMsg &= vbCrLf & " 【 Out of range from Minimum to Maximum on speed. 】"
                        End If
                    End If
                    If ret1 = 2 Then
                        If Langage Then
                            errMsg &= vbCrLf & "　【 F < S [PPS] このような大小関係の値は速度設定にて設定できません 】"
                        Else
                            errMsg &= vbCrLf & "　【 F < S [PPS] It not allowed to set like relationship on speed. 】"
                        End If
                    End If
                    ' The first failing row stops the whole write, so nothing is sent to the
                    ' controller and later rows are not checked.
                    MessageBox.Show(errMsg, "Setup", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Beep()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            Next
        End If

        '初期値設定
        errMsg = ""
        Dim msg, retMsg As String
        ' Controller 41 uses SetMemorySwitch_PDMID02 and shows the resource texts unchanged. Every
        ' other code uses SetMemorySwitch, and its texts have "MemorySwitch"/"メモリスイッチ" swapped for
        ' "Setup"/"設定".
        If Controller = 41 Then
            If Not SetMemorySwitch_PDMID02() Then
                'メモリスイッチ設定
                retMsg = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 166))
                msg = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902))
                MsgBox(retMsg, MsgBoxStyle.Critical, msg) '書込みが失敗しました。
                'メモリスイッチ
                StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 166))
                If Langage Then
                    errMsg = "書込みが失敗しました。"
                Else
                    errMsg = "Downloading the program is failed."
                End If
            Else
                'メモリスイッチ
                StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 167))
                If Langage Then
                    errMsg = "書込みが完了しました。"
                Else
                    errMsg = "Downloading the program is completed."
                End If
            End If
        Else
            If Not SetMemorySwitch() Then
                'メモリスイッチ設定
                retMsg = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 166))
                msg = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902))
                If Langage Then
                    retMsg = retMsg.Replace("メモリスイッチ", "設定")
                Else
                    ' The English replacement matches "MemorySwitch" with no space, unlike the
                    ' "memory switch" text used in the status line at the start of this method.
                    retMsg = retMsg.Replace("MemorySwitch", "Setup")
                End If
                MsgBox(retMsg, MsgBoxStyle.Critical, msg) '書込みが失敗しました。
                'メモリスイッチ
                StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 166))
                If Langage Then
                    StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("メモリスイッチ", "設定")
                    errMsg = "書込みが失敗しました。"
                Else
                    StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("MemorySwitch", "Setup")
                    errMsg = "Downloading the program is failed."
                End If
            Else
                'メモリスイッチ
                StsBar1.Items(0).Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 167))
                If Langage Then
                    StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("メモリスイッチ", "設定")
                    errMsg = "書込みが完了しました。"
                Else
                    StsBar1.Items(0).Text = StsBar1.Items(0).Text.Replace("MemorySwitch", "Setup")
                    errMsg = "Downloading the program is completed."
                End If
            End If
        End If
        ' This dialog appears on both success and failure. On failure it follows the critical
        ' MsgBox above, so the user sees two dialogs.
        If Langage Then
            MessageBox.Show(errMsg, "設定", MessageBoxButtons.OK)
        Else
            MessageBox.Show(errMsg, "Setup", MessageBoxButtons.OK)
        End If

        ' Drops whatever the main form's serial port still holds in its receive buffer after the
        ' write, whether the write succeeded or failed.
        MainForm.SerialPort1.DiscardInBuffer()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds every caption from resources offset by ResId, then applies the same word replacement
    ''' used by the write handler. Finally it picks the switch count for the current Controller
    ''' code.
    ''' </summary>
    Public Sub frmMemorySw_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '初期設定
        Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 161))

        mnuFile.Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 102)) 'ファイル
        mnuFileOpen.Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 103)) ' ファイル読込
        mnuFileSave.Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 104)) ' ファイル書出
        mnuFileExit.Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 105)) ' 終了

        CmdLoadMemorySw.Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 162)) '読込
        CmdSaveMemorySw.Text = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 163)) '書込
        ToolTip1.SetToolTip(CmdLoadMemorySw, My.Resources.ResourceManager.GetString("str" & CStr(ResId + 821))) 'コントローラ内の設定値をPCに読込みます。
        ToolTip1.SetToolTip(CmdSaveMemorySw, My.Resources.ResourceManager.GetString("str" & CStr(ResId + 822))) 'PCの設定値をコントローラに書込みます。

        ' Only the English branch reassigns the selected_E_* option lists. With Langage True,
        ' those lists keep whatever values they already hold.
        If Langage Then
            Text = Text.Replace("メモリスイッチ", "設定")
            CmdLoadMemorySw.Text = CmdLoadMemorySw.Text.Replace("メモリスイッチ", "設定")
            CmdSaveMemorySw.Text = CmdSaveMemorySw.Text.Replace("メモリスイッチ", "設定")

            ' These calls replace the tooltips set from resources 821 and 822 above. The new
            ' tooltip text is the button's own caption after replacement.
            ToolTip1.SetToolTip(CmdLoadMemorySw, CmdLoadMemorySw.Text.Replace("メモリスイッチ", "設定"))
            ToolTip1.SetToolTip(CmdSaveMemorySw, CmdSaveMemorySw.Text.Replace("メモリスイッチ", "設定"))

        Else
            Text = Text.Replace("MemorySwitch", "Setup")
            CmdLoadMemorySw.Text = CmdLoadMemorySw.Text.Replace("MemorySwitch", "Setup")
            CmdSaveMemorySw.Text = CmdSaveMemorySw.Text.Replace("MemorySwitch", "Setup")

            ToolTip1.SetToolTip(CmdLoadMemorySw, CmdLoadMemorySw.Text.Replace("MemorySwitch settings", "Setup"))
            ToolTip1.SetToolTip(CmdSaveMemorySw, CmdSaveMemorySw.Text.Replace("MemorySwitch", "Setup"))

            ' メモリスイッチの内容 TYPE
            selected_E_0 = New String() {"TYPE A", "TYPE B"}
            ' メモリスイッチの内容 ZPOS
            selected_E_1 = New String() {"POS", "NEG"}
            ' メモリスイッチの内容 SENS
            selected_E_2 = New String() {"POS", "NEG"}
            ' メモリスイッチの内容 Z-NC
            selected_E_3 = New String() {"Normal Close", "Normal Open"}
            ' メモリスイッチの内容 Y-NC
            selected_E_4 = New String() {"Normal Close", "Normal Open"}
            ' メモリスイッチの内容 X-NC
            selected_E_5 = New String() {"Normal Close", "Normal Open"}
            ' メモリスイッチの内容 4X-NC
            selected_E_6 = New String() {"Normal Close", "Normal Open"}
            ' メモリスイッチの内容 RP-NC
            selected_E_7 = New String() {"Normal Close", "Normal Open"}
            ' メモリスイッチの内容 RS-NC
            selected_E_8 = New String() {"Normal Close", "Normal Open"}
            ' メモリスイッチの内容 X-MFC
            selected_E_9 = New String() {"Not return origin", "MINI method", "CENTER method", "ORGS method", "NORM method", "MARK method"}
            ' メモリスイッチの内容 Y-MFC
            selected_E_10 = New String() {"Not return origin", "MINI method", "CENTER method", "ORGS method", "NORM method", "MARK method"}
            ' メモリスイッチの内容 REPLY
            selected_E_13 = New String() {"SUB(No response)", "MAIN(Response)"}

        End If

        ' Writing stays disabled until a file has been loaded, which enables it at the end of
        ' mnuFileOpen_Click. Reading depends only on std_IsTestable.
        CmdSaveMemorySw.Enabled = False
        If std_IsTestable Then
            CmdLoadMemorySw.Enabled = True
        Else
            CmdLoadMemorySw.Enabled = False
        End If

        StsBar1.Items(0).AutoSize = True

        ' Number of switches per Controller code. For example, code 3 gives 71 and code 41 gives
        ' 13. Codes not listed, such as 8, leave MemorySwitchCount at its previous value.
        Select Case Controller
            Case 1
                MemorySwitchCount = 47
            Case 2
                MemorySwitchCount = 47
            Case 3
                MemorySwitchCount = 71
            Case 4
                MemorySwitchCount = 71
            Case 5, 6
                MemorySwitchCount = 71
            Case 7
                MemorySwitchCount = 79
            Case 13
                MemorySwitchCount = 17
            Case 11
                MemorySwitchCount = 12
            Case 12
                MemorySwitchCount = 15
            Case 19
                MemorySwitchCount = 12
            Case 20
                MemorySwitchCount = 16
            Case 21
                MemorySwitchCount = 19
            Case 22
                MemorySwitchCount = 15
            Case 23
                MemorySwitchCount = 86
            Case 24
                MemorySwitchCount = 86
            Case 25
                MemorySwitchCount = 49
            Case 28
                MemorySwitchCount = 10
            Case 41
                MemorySwitchCount = 13
            Case 29
                MemorySwitchCount = 88
            Case 42
                MemorySwitchCount = 46
            Case 30
                MemorySwitchCount = 10
            Case 45
                MemorySwitchCount = 19
        End Select
        ' Marks that no values have been read from the controller yet in this form session.
        ReadMemFlg = False 'メモリスイッチ値の読込をしてない

    End Sub

    '------------------------------------------------------------------
    '■ファイルメニュー処理
    '------------------------------------------------------------------
    Public Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        ' Save is enabled only when the grid has more than one row and
        ' DataGridViewCellChangeEventEnable is True. The inner If overrides the assignment just
        ' above it.
        If DGVMem.RowCount > 1 Then
            mnuFileSave.Enabled = True
            If DataGridViewCellChangeEventEnable Then
                mnuFileSave.Enabled = True
            Else
                mnuFileSave.Enabled = False
            End If
        Else
            mnuFileSave.Enabled = False
        End If
    End Sub

    '------------------------------------------------------------------
    '■ファイルメニュー終了処理
    '------------------------------------------------------------------
    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    '------------------------------------------------------------------
    '■ファイルメニューファイル読込処理
    '------------------------------------------------------------------
    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        Dim fileName As String
        ' Makes sure the application directory ends with a backslash before it is used as the
        ' dialog's initial folder.
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            fileName = My.Application.Info.DirectoryPath
        Else
            fileName = My.Application.Info.DirectoryPath & "\"
        End If

        Dim csv As String = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 128))
        Dim allfile As String = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 129))

        With OpenFileDialog1
            .FileName = ""
            ' Builds a filter in the form "label(*.CSV)|*.CSV|label(*.*)|*.*". Because the CSV
            ' entry comes first, it is the default choice.
            .Filter = csv & "(*.CSV)|*.CSV|" & allfile & "(*.*)|*.*"
            .Title = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 130)) 'ダイアログボックスタイトル表示
            .InitialDirectory = fileName
            .DefaultExt = "*.CSV"
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            '計測データファイル選択
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'OK ボタンがクリックされた時の処理
            Else
                'キャンセルボタンが押されたら中止
                Exit Sub
            End If
        End With

        Dim LoadLine As String
        Dim LineCount As Short
        Dim fNumber As Short
        Dim title As String

        ' The handler is armed only after the dialog closes. Any runtime error from opening the
        ' file through the setter call jumps to mnuFileOpen_Click_Error, which closes fNumber and
        ' shows Err.Number and Err.Description.
        On Error GoTo mnuFileOpen_Click_Error

        fNumber = FreeFile()
        FileOpen(fNumber, OpenFileDialog1.FileName, OpenMode.Input)

        LoadLine = LineInput(fNumber)
        ' Only the first 7 characters are compared, so a first line such as "[Setup],x" also
        ' passes. On a mismatch the file is closed and the grid is left untouched.
        If VB.Mid(LoadLine, 1, 7) <> "[Setup]" Then
            Dim title2 As String = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 131)) 'ファイルフォーマットが違います。
            title = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902)) '設定
            MsgBox(title2, MsgBoxStyle.Critical, title)
            FileClose(fNumber)
            Exit Sub
        End If

        ' The grid must be prepared before row 0, column 2 can be selected and scrolled to below.
        ReadyDispMemorySw()

        'メモリスイッチの1項目目を選択
        DGVMem(2, 0).Selected = True
        DGVMem.FirstDisplayedScrollingRowIndex = 0
        DGVMem.Focus()

        ' LoadLine and LineCount are reset here but not read again in this method.
        LoadLine = ""
        LineCount = 0
        ' Only Controller 45 reads the rest of the file, passing the still-open file number to
        ' LoadTorvorio02A. For every other code only the header line is consumed.
        If Controller = 45 Then
            LoadTorvorio02A(fNumber)
        End If

        FileClose(fNumber)

        'メモリスイッチ値設定
        Select Case Controller
            Case 2
                SetMemoryMark202AM()
            Case 1
                SetMemoryMark202SP()
            Case 4
                SetMemoryMark204Com()
            Case 7
                SetMemoryMark204Com()
            Case 3
                SetMemoryMark204SP()
            Case 5, 6
                SetMemoryMark204Com()
            Case 13
                SetMemoryMark503()
            Case 11
                SetMemoryMark501()
            Case 12
                SetMemoryMark502()
            Case 19
                SetMemoryFINE501()
            Case 20
                SetMemoryFINE502()
            Case 21
                SetMemoryFINE503()
            Case 22
                SetMemoryFINE01()
            Case 23
                SetMemorySHOT302()
            Case 24
                SetMemorySHOT304()
            Case 25
                SetMemorySHOT202AM()
            Case 28
                SetMemoryPKAID02()
            Case 41
                SetMemoryPDMID02()
            Case 30
                SetMemoryFINE01G()
            Case 8
            Case 9
            Case 10
            Case 14
            Case 15
            Case 16
            Case 17
            Case 18
            Case 26
            Case 27
            Case 29

        End Select
        ' After a successful load the write button becomes usable, and ReadMemFlg records that the
        ' grid did not come from a controller read.
        CmdSaveMemorySw.Enabled = True
        ReadMemFlg = False 'メモリスイッチ値の読込をしてない
        Exit Sub

mnuFileOpen_Click_Error:
        FileClose(fNumber)
        title = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902)) '設定
        ' The message is prefixed with the form and handler name so the failing routine can be
        ' identified.
        MsgBox("[frmMemorySw mnuFileOpen_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, title)
    End Sub

    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        '---------------------------------------------------------------------------------------
        ' 関数名 : mnuFileSave_Click
        '
        ' 機能 : メモリスイッチのSAVE処理
        '
        ' 返り値 : なし
        '---------------------------------------------------------------------------------------
        Dim fileName As String
        Dim fileName2 As String
        Dim csv, allfile As String
        Dim fNumber As Short
        Dim write_pos As Integer = 4

        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            fileName = My.Application.Info.DirectoryPath
        Else
            fileName = My.Application.Info.DirectoryPath & "\"
        End If


        csv = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 128)) 'CSVファイル
        allfile = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 129)) 'すべてのファイル

        With SaveFileDialog1
            .FileName = ""
            .Filter = csv & "(*.CSV)|*.CSV|" & allfile & "(*.*)|*.*"
            .Title = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 132)) 'ダイアログボックスタイトル表示
            .InitialDirectory = fileName
            .DefaultExt = "*.CSV"
            ' Asks before replacing an existing file; the Output mode used below then truncates
            ' it.
            .OverwritePrompt = True
            '計測データファイル選択
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'OK ボタンがクリックされた時の処理
            Else
                'キャンセルボタンが押されたら中止
                Exit Sub
            End If
        End With

        On Error GoTo mnuFileSave_Click_Error
        fNumber = FreeFile()
        FileOpen(fNumber, SaveFileDialog1.FileName, OpenMode.Output)

        '書き込み
        PrintLine(fNumber, "[Setup]")
        ' The "[Setup]" header matches the check in mnuFileOpen_Click, so saved files can be
        ' reopened. Only Controller 45 writes a body, through SaveTorvorio02A with 1 as its second
        ' argument; for other codes the file contains just the header.
        If Controller = 45 Then
            SaveTorvorio02A(fNumber, 1)
        End If

        FileClose(fNumber)
        Exit Sub

mnuFileSave_Click_Error:
        ' Closes the file number even if FileOpen itself failed, then shows the error with this
        ' handler's name.
        FileClose(fNumber)
        fileName2 = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902)) '設定
        MsgBox("[frmMemorySw mnuFileSave_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, fileName2)

    End Sub

    '------------------------------------------------------------------
    '■メモリスイッチ内容の取得
    '------------------------------------------------------------------

    Private Sub GetMemoryAll()
        ' Fills grid rows 0–17 from ReadMemorySwitch(1..18). Switches 15, 16 and 17 are shown as
        ' text, and all others as the number itself. For example, switch 16 with value 2 puts
        ' "19200" in row 15. A code not listed for 15–17 leaves that cell unchanged.
        Dim i As Short
        For i = 1 To 18
            Select Case (i)
                Case 15
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "RS232C"
                        Case 1
                            DGVMem(2, i - 1).Value = "USB"
                        Case 2
                            DGVMem(2, i - 1).Value = "GP-IB"
                    End Select
                Case 16
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "4800"
                        Case 1
                            DGVMem(2, i - 1).Value = "9600"
                        Case 2
                            DGVMem(2, i - 1).Value = "19200"
                        Case 3
                            DGVMem(2, i - 1).Value = "38400"
                    End Select
                Case 17
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "CR"
                        Case 1
                            DGVMem(2, i - 1).Value = "LF"
                        Case 2
                            DGVMem(2, i - 1).Value = "CR+LF"
                        Case 3
                            DGVMem(2, i - 1).Value = "EOI"
                    End Select

                Case Else
                    DGVMem(2, i - 1).Value = CStr(ReadMemorySwitch(i))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Fills the common rows first through GetMemoryAll, then converts switches 19–47 to their text
    ''' forms using the same row = i-1 rule.
    ''' </summary>
    Private Sub GetMemoryMark202SP()
        '共通
        GetMemoryAll()

        Dim i As Short

        ' Each listed switch maps its raw code to a label. For example, switch 36 with value 3
        ' shows "TEACH" in row 35. Unlisted codes for those switches leave the cell unchanged, and
        ' unlisted switches show their number.
        For i = 19 To 47
            Select Case (i)
                Case 19, 20
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "PULSE"
                        Case 1
                            DGVMem(2, i - 1).Value = "MICRO"
                        Case 2
                            DGVMem(2, i - 1).Value = "DEG"
                    End Select
                Case 25, 26
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "M1"
                        Case 1
                            DGVMem(2, i - 1).Value = "M2"
                    End Select
                Case 29
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "HI"
                        Case 1
                            DGVMem(2, i - 1).Value = "LO"
                    End Select
                Case 30, 31
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "NC"
                        Case 1
                            DGVMem(2, i - 1).Value = "NO"
                    End Select
                Case 32, 33
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "POS"
                        Case 1
                            DGVMem(2, i - 1).Value = "NEG"
                    End Select
                Case 34
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "ON"
                        Case 1
                            DGVMem(2, i - 1).Value = "OFF"
                    End Select
                Case 35
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "10"
                        Case 1
                            DGVMem(2, i - 1).Value = "100"
                        Case 2
                            DGVMem(2, i - 1).Value = "1000"
                    End Select
                Case 36
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "HOST"
                        Case 1
                            DGVMem(2, i - 1).Value = "MANUAL"
                        Case 2
                            DGVMem(2, i - 1).Value = "REMOTE"
                        Case 3
                            DGVMem(2, i - 1).Value = "TEACH"
                        Case 4
                            DGVMem(2, i - 1).Value = "EDIT"
                        Case 5
                            DGVMem(2, i - 1).Value = "LOAD"
                        Case 6
                            DGVMem(2, i - 1).Value = "TEST"
                    End Select
                Case 37, 38
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "ON"
                        Case 1
                            DGVMem(2, i - 1).Value = "OFF"
                    End Select
                Case 39, 40
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "MARK"
                        Case 1
                            DGVMem(2, i - 1).Value = "MINI"
                        Case 2
                            DGVMem(2, i - 1).Value = "NOR"
                    End Select
                Case 47
                    Select Case ReadMemorySwitch(i)
                        Case 0
                            DGVMem(2, i - 1).Value = "MAIN"
                        Case 1
                            DGVMem(2, i - 1).Value = "SUB"
                    End Select

                ' Switches 21–24, 27, 28 and 41–46 have no text mapping, so their raw value is
                ' written as a string.
                Case Else
                    DGVMem(2, i - 1).Value = CStr(ReadMemorySwitch(i))
            End Select
        Next
    End Sub

End Class
