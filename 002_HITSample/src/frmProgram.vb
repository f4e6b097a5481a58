' Edits a motion program in a grid and moves it between the grid and three places: the controller,
' through GetProgram, SetProgram, StartProgram and StopProgram for the number chosen in
' ComboPrgNo, a CSV file that starts with a "[Plan]" line, and rows built from PrgPrm. Every path
' that fills the grid first calls ReadyDGVGrid, which sets the row and column counts, so that call
' must come before any cell is written. Mode_Ctl chooses the layout. Without it, the 20 grid
' columns match the 20 fields of a line one to one. With it, only 12 columns are shown and they
' are mapped to and from fields 0-5, 10-13 and 18-19 of the same 20-field line. Button and menu
' states are switched by each handler so that Save, Edit and Stop are offered only when they
' apply.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Friend Class frmProgram
    Inherits System.Windows.Forms.Form
	
    '-------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑ表での行高さ
    '-------------------------------------------
    Private Const ROWH As Short = 320
	
    '-------------------------------------------
    'ﾌﾟﾛｸﾞﾗﾑ生成用　データの区切り文字
    '-------------------------------------------
    Private Const Delimiter As String = ","
	
    '-------------------------------------------
    ' 　　変数宣言
    '-------------------------------------------
    Private PrgNo As Short              '実行ﾌﾟﾛｸﾞﾗﾑ 0-9
    Private StopFlg As Boolean          '実行中断ﾌﾗｸﾞ
	
    '-------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑ生成  Sub
    '-------------------------------------------
    Private Sub CmdCreatePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCreatePrg.Click
        Dim RowCnt As Short

        ' ShowDialog blocks until the creation dialog closes, so frmCreatePrgFlg is read only
        ' after that. A value of 1 builds rows from PrgPrm, 2 prepares ten empty numbered rows,
        ' and any other value leaves the grid, the Save button and the Edit menu unchanged.
        frmCreatePrg.ShowDialog()

        If frmCreatePrgFlg = 1 Then
            ''''プロファイル設定からのプログラム生成
            CreatePrg()

            If Language Then
                StsBar1.Items(0).Text = "プログラムを作成しました｡"
            Else
                StsBar1.Items(0).Text = "Created the program."
            End If

            CmdSavePrg.Enabled = True
        End If

        If frmCreatePrgFlg = 2 Then
            ''''標準値からのプログラム生成
            RowCnt = 10
            ' ReadyDGVGrid sets the columns for the active layout, clears the cells and writes the
            ' numbers 1 to 10 into column 0.
            ReadyDGVGrid(RowCnt)

            If Language Then
                StsBar1.Items(0).Text = "プログラム編集欄を作成しました｡"
            Else
                StsBar1.Items(0).Text = "Created the lines to edit the program."
            End If

            CmdSavePrg.Enabled = True
        End If
		
        ' The Edit menu starts disabled at load and is opened only once the grid has been prepared
        ' by one of the two choices.
        If frmCreatePrgFlg = 1 Or frmCreatePrgFlg = 2 Then
            mnuEdit.Enabled = True
        End If
    End Sub
    '-------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑ呼出 Sub
    '-------------------------------------------
    Private Sub CmdLoadPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadPrg.Click
        Dim RcvStr As String	 '受信データ
        Dim StrBuf As String	 '演算用ﾊﾞｯﾌｧ
        Dim Pos As Short         '文字位置
        Dim RowCnt As Short	     '行数
        Dim Por1, Por2, Por4 As Integer
        Dim CRLF, Values As String
        Dim CRLFLen As Short
		
        ' A runtime error during the transfer or the parsing jumps to EndSub, which reports the
        ' number and the text and restores the cursor; rows already filled before the error stay
        ' in the grid.
        On Error GoTo EndSub
		
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
        If Language Then
            StsBar1.Items(0).Text = "プログラム呼出中..."
        Else
            StsBar1.Items(0).Text = "During the program upload ..."
        End If
		
        ' The whole program comes back as one string. The line terminator is detected below, with
        ' CR LF tried first so that CR LF text is not split on its CR alone; text with no
        ' terminator at all changes nothing.
        RcvStr = GetProgram(PrgNo) '受信処理
        '----------------------------------------
        '　行数取得
        '----------------------------------------
        If InStr(RcvStr, vbCrLf) Then
            CRLF = vbCrLf '改行コード
            CRLFLen = 2
        ElseIf InStr(RcvStr, vbCr) Then
            CRLF = vbCr '改行コード
            CRLFLen = 1
        ElseIf InStr(RcvStr, vbLf) Then
            CRLF = vbLf '改行コード
            CRLFLen = 1
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
		
        ' This first pass only counts terminated lines, so the grid can be sized before it is
        ' filled. Text after the last terminator has no end mark, InStr returns 0 and the loop
        ' stops, so that tail is neither counted nor shown. Example: "1,A,10" CRLF "2,N" CRLF
        ' gives 2 rows.
        RowCnt = 0
        Por1 = 1
        Do While Por1 <= Len(RcvStr)
            Por2 = InStr(Por1, RcvStr, CRLF)
            If Por2 = 0 Then Exit Do
            RowCnt = RowCnt + 1 '行数
            Por1 = Por2 + CRLFLen
        Loop
        If RowCnt = 0 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default '元に戻す
            Exit Sub
        End If
		
        '----------------------------------------
        ' プログラム表データクリア
        '----------------------------------------
        ReadyDGVGrid(RowCnt)  'Pass RowCnt Byref
		
        '----------------------------------------
        ' プログラム表にデータセット
        '----------------------------------------
        RowCnt = 0
        ' The second pass walks the same terminators, so grid row n receives the n-th line. Mid
        ' takes the text from the line start up to the terminator, without the terminator itself.
        Por1 = 1
        Do While Por1 <= Len(RcvStr)
            Por2 = InStr(Por1, RcvStr, CRLF)
            If Por2 = 0 Then Exit Do
            StrBuf = VB.Mid(RcvStr, Por1, Por2 - Por1) '行ﾃﾞｰﾀ作成
			
            Dim Str() As String
            Str = Split(StrBuf, Delimiter) '文字列分割

            ' The received line has 20 fields, but this grid has 12 columns. Fields 0-5 go to
            ' columns 0-5, fields 10-13 to columns 6-9 and fields 18-19 to columns 10-11, and
            ' fields 6-9 and 14-17 are dropped. Each copy stops once Pos passes the last field, so
            ' a short line such as "5,N" fills only columns 0 and 1.
            If Mode_Ctl Then
                ''''制御単位入れ替え
                Pos = 0
                For Por4 = 0 To 5
                    'Ch=0-5
                    If Pos <= UBound(Str) Then
                        DGVGrid.Item(Por4, RowCnt).Value = Str(Pos)
                        Pos = Pos + 1
                    End If
                Next Por4

                Pos = 10
                For Por4 = 6 To 9
                    'Ch=6-9
                    If Pos <= UBound(Str) Then
                        DGVGrid.Item(Por4, RowCnt).Value = Str(Pos)
                        Pos = Pos + 1
                    End If
                Next Por4

                Pos = 18
                For Por4 = 10 To 11
                    'Ou=0-1
                    If Pos <= UBound(Str) Then
                        DGVGrid.Item(Por4, RowCnt).Value = Str(Pos)
                        Pos = Pos + 1
                    End If
                Next Por4
            Else
                ' Field i goes to column i. Missing fields leave the cleared cells empty, and
                ' fields past the last column are ignored.
                Pos = 0
                For Por4 = 0 To DGVGrid.ColumnCount - 1
                    If Por4 <= UBound(Str) Then
                        DGVGrid.Item(Por4, RowCnt).Value = Str(Por4)
                    End If
                Next Por4
            End If

            RowCnt = RowCnt + 1 '行数
            Por1 = Por2 + CRLFLen
        Loop
		
        ' Download and editing become available once all lines have been placed.
        mnuEdit.Enabled = True
        CmdSavePrg.Enabled = True
		
        If Language Then
            StsBar1.Items(0).Text = "プログラムを取得しました｡"
        Else
            StsBar1.Items(0).Text = "Uploaded the program."
        End If
		
        Me.Cursor = System.Windows.Forms.Cursors.Default '元に戻す
		
        Exit Sub

EndSub: 
        MsgBox("[frmProgram CmdLoadPrg_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Me.Cursor = System.Windows.Forms.Cursors.Default '元に戻す
    End Sub
    '-------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑ新規作成  Sub
    '-------------------------------------------
    Private Sub CmdNewPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNewPrg.Click
        Dim RowCnt As Short

        ' A new program is ten blank rows numbered 1 to 10 in the active layout; ReadyDGVGrid
        ' clears any previous contents.
        RowCnt = 10
        ReadyDGVGrid(RowCnt) 'Pass RowCnt Byref
		
        mnuEdit.Enabled = True
        CmdSavePrg.Enabled = True
    End Sub
    '-------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑ実行  Sub
    '-------------------------------------------
    Private Sub CmdRunPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRunPrg.Click

        ' Every transfer and edit button except Stop is disabled while StartProgram runs, and the
        ' frame shows that a run is in progress.
        StopFlg = False

        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        CmdStopPrg.Enabled = True
        FramePrgRun.Visible = True
		
        If Language Then
            StsBar1.Items(0).Text = "...プログラム実行中です｡"
        Else
            StsBar1.Items(0).Text = "...Running the program"
        End If
		
        ' A False result is reported as a run error. In both outcomes the buttons and the frame
        ' return to the idle state, and only the message differs.
        If Not StartProgram(PrgNo) Then	 'プログラム実行
            If Language Then
                MsgBox("プログラム実行エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "プログラム実行に失敗しました｡"
            Else
                MsgBox("Error occurred at running the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "Failed to run the program."
            End If
			
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        Else
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
			
            If Language Then
                StsBar1.Items(0).Text = "プログラム実行を終了しました｡"
            Else
                StsBar1.Items(0).Text = "Finished running the program."
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑ停止  Sub
    '-----------------------------------------------------------------------------
    Private Sub CmdStopPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStopPrg.Click

        ' StopFlg is set before StopProgram is called. The idle button state is restored whether
        ' or not StopProgram returns True.
        StopFlg = True

        If Not StopProgram Then	 'プログラム停止
            If Language Then
                MsgBox("プログラム停止エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "プログラム停止に失敗しました｡"
            Else
                MsgBox("Error occurred at stopping the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "Failed to stop the program."
            End If

            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        Else
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False

            If Language Then
                StsBar1.Items(0).Text = "プログラム停止しました｡"
            Else
                StsBar1.Items(0).Text = "Stopped the program."
            End If
        End If

    End Sub
    '-------------------------------------------
    ' プログラム送信 Sub
    '-------------------------------------------
    Private Sub CmdSavePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSavePrg.Click
        Dim RowCnt, ColumnCnt As Short	 '行数,列数
        Dim Buffer As String	         '文字列行ﾊﾞｯﾌｧ
        Dim TxtBuf As String
        Dim TxtLen As Short
        Dim Str As String
        Dim Por As Short
		
        ' Rows are written back in the 20-field layout that the load and open paths read. Columns
        ' 2-5 become fields 2-5, then come four empty fields (6-9), columns 6-9 become fields
        ' 10-13, then come four more empty fields (14-17), and columns 10 and 11 become fields 18
        ' and 19.
        If Mode_Ctl Then
            ''''制御単位入れ替え
            Str = "" '文字列初期化
            For RowCnt = 0 To DGVGrid.RowCount - 1
                '-----------------------------------------------
                '  パラメータ設定値を文字列にセット
                '-----------------------------------------------

                TxtBuf = "" '文字列行ﾊﾞｯﾌｧ

                'Row LineNumber
                TxtBuf = TxtBuf & DGVGrid.Item(0, RowCnt).Value & Delimiter '行番号

                'Row Operating pattern
                With DGVGrid.Item(1, RowCnt)
                    TxtBuf = TxtBuf & UCase(.Value) '運転
                End With
                ' The pattern is upper-cased both when it is written and when the case is chosen,
                ' so a lower-case "a" is sent as "A" and still gets its data fields.
                Select Case UCase(DGVGrid(1, RowCnt).Value)
                    Case "A", "M", "H", "K", "E", "?", "C" '加減速運転、定速駆動運転、高速定速駆動運転、定速加減速運転、ねじ切り運転、不連続駆動運転
                        'データ3
                        TxtBuf = TxtBuf & Delimiter

                        '[0-5,6-9,10-11]
                        'move-x
                        For ColumnCnt = 2 To 5
                            TxtBuf = TxtBuf & DGVGrid.Item(ColumnCnt, RowCnt).Value & Delimiter

                        Next ColumnCnt
                        'ch-3
                        For Por = 1 To 4
                            TxtBuf = TxtBuf & Delimiter
                        Next Por
                        'ch-4-5 
                        For ColumnCnt = 6 To 9
                            TxtBuf = TxtBuf & DGVGrid.Item(ColumnCnt, RowCnt).Value & Delimiter
                        Next ColumnCnt
                        'ch-6-7
                        For Por = 1 To 4
                            TxtBuf = TxtBuf & Delimiter
                        Next Por
                        'ou-0
                        TxtBuf = TxtBuf & DGVGrid.Item(10, RowCnt).Value & Delimiter
                        'ou-1
                        TxtBuf = TxtBuf & DGVGrid.Item(11, RowCnt).Value

                    ' An F row keeps only column 2 as its single data field, giving for example
                    ' "2,F,30".
                    Case "F" '点動運

                        'データ3
                        TxtBuf = TxtBuf & Delimiter

                        '[2]
                        'move-y
                        TxtBuf = TxtBuf & DGVGrid.Item(2, RowCnt).Value

                    ' N and Y rows, and every other pattern including a blank one, are written as
                    ' line number and pattern only, such as "4,N", so values typed into their
                    ' other columns are not sent.
                    Case "N", "Y" '待ち運転（N:時間,Y:信号   データ=2)	
                        '[ALL]
                        'データなし

                    Case Else
                        'NOP命令等の場合
                        '[ALL]
                        'データなし

                End Select


                ' Each row ends with CR LF, which is the first terminator the load path looks for.
                Str = Str & TxtBuf & vbCrLf
            Next RowCnt
        Else
            '''' 従来の動作
            Str = "" '文字列初期化
            For RowCnt = 0 To DGVGrid.RowCount - 1
                '-----------------------------------------------
                '  パラメータ設定値を文字列にセット
                '-----------------------------------------------

                TxtBuf = "" '文字列行ﾊﾞｯﾌｧ

                'Row LineNumber
                TxtBuf = TxtBuf & DGVGrid.Item(0, RowCnt).Value & Delimiter '行番号

                'Row Operating pattern
                With DGVGrid.Item(1, RowCnt)
                    TxtBuf = TxtBuf & UCase(.Value) '運転
                End With

                Select Case UCase(DGVGrid(1, RowCnt).Value)
                    Case "A", "M", "H", "K", "E", "?", "C" '加減速運転、定速駆動運転、高速定速駆動運転、定速加減速運転、ねじ切り運転、不連続駆動運転
                        'データ4
                        TxtBuf = TxtBuf & Delimiter

                        ' The data columns are joined in order with no delimiter after the last
                        ' one, so a motion row in the 20-column layout always yields 20 fields,
                        ' with empty cells kept as empty fields.
                        For ColumnCnt = 2 To DGVGrid.ColumnCount - 1
                            TxtBuf = TxtBuf & DGVGrid.Item(ColumnCnt, RowCnt).Value

                            If ColumnCnt <> DGVGrid.ColumnCount - 1 Then '最後の列以外にセパレータを入れる
                                TxtBuf = TxtBuf & Delimiter
                            End If
                        Next ColumnCnt

                    Case "F" '点動運

                        'データ3
                        TxtBuf = TxtBuf & Delimiter

                        '[2]
                        'move-y
                        TxtBuf = TxtBuf & DGVGrid.Item(2, RowCnt).Value

                    Case "N", "Y" '待ち運転（N:時間,Y:信号   データ=2)	
                        '[ALL]
                        'データなし

                    Case Else
                        'NOP命令等の場合
                        '[ALL]
                        'データなし

                End Select

                Str = Str & TxtBuf & vbCrLf
            Next RowCnt
        End If

        ' The whole program is built before the cursor changes and is then sent in one SetProgram
        ' call for the selected number; a False result is reported as a download error.
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        If Language Then
            StsBar1.Items(0).Text = "プログラム送信中..."
        Else
            StsBar1.Items(0).Text = "During the program download ..."
        End If

        If Not SetProgram(PrgNo, Str) Then
            If Language Then
                MsgBox("プログラム送信エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "プログラム送信に失敗しました｡"
            Else
                MsgBox("Error occurred at downloading the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items(0).Text = "Failed to download the program."
            End If
        Else
            If Language Then
                StsBar1.Items(0).Text = "プログラム送信に成功しました｡"
            Else
                StsBar1.Items(0).Text = "Succeeded in downloading the program."
            End If
        End If

        Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    '-------------------------------------------
    ' ﾌﾟﾛｸﾞﾗﾑNo設定  Sub
    '-------------------------------------------
    Private Sub ComboPrgNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPrgNo.SelectedIndexChanged
        ' SelectedIndex is used directly as the program number, so the item at index 0 is program
        ' 0 and the combo order must follow the numbering.
        PrgNo = ComboPrgNo.SelectedIndex
    End Sub
	
    '-------------------------------------------
    '  【初期設定】 Sub
    '-------------------------------------------
    Private Sub frmProgram_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' When Language is 0 the captions are switched to English; otherwise they are left as they
        ' are. The same flag picks Japanese or English status text throughout this form.
        If Language = 0 Then
            Me.Text = "Programs"
            mnuFile.Text = "File"
            mnuFileOpen.Text = "Open"
            mnuFileSave.Text = "Save"
            mnuFileExit.Text = "Exit"
            mnuEdit.Text = "Edit"
            mnuEditAdd.Text = "Add"
            mnuEditInsert.Text = "Insert"
            mnuEditDelete.Text = "Cut"
            mnuEditCopy.Text = "Copy"
            mnuEditPaste.Text = "Paste"
            mnuEditInPaste.Text = "InsertPaste"
            mnuEditNumber.Text = "Numbering"
            CmdNewPrg.Text = "New program"
            CmdSavePrg.Text = "Download program"
            CmdLoadPrg.Text = "Upload program"
            CmdRunPrg.Text = "Start program"
            CmdStopPrg.Text = "Stop program"
            FramePrgRun.Text = "Program run"
        End If

        ' Setting the index raises SelectedIndexChanged when it changes, which sets PrgNo; PrgNo
        ' is 0 by default otherwise, so the selected program starts at 0 either way.
        ComboPrgNo.SelectedIndex = 0
        StopFlg = False

        CmdNewPrg.Enabled = True
        CmdSavePrg.Enabled = False
        ' Upload and Run are offered only when std_IsTestable is True. Save stays off until New,
        ' Create, Load or Open has prepared the grid, and Stop is on only during a run.
        If std_IsTestable = True Then
            CmdLoadPrg.Enabled = True
            CmdRunPrg.Enabled = True
        Else
            CmdLoadPrg.Enabled = False
            CmdRunPrg.Enabled = False
        End If

        mnuEdit.Enabled = False
        FramePrgRun.Visible = False
        StsBar1.Items(0).AutoSize = True
        CmdStopPrg.Enabled = False
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集」メニュークリック
    '-------------------------------------------
    Public Sub mnuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click
        DGVGrid.Focus()
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行追加」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditAdd.Click
        '指定列に行追加
        DGVGrid.Rows.Add()

        '列を選択
        DGVGrid.Item(0, DGVGrid.RowCount - 1).Selected = True
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行複写」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
        '行を選択
        DGVGrid.CurrentRow.Selected = True

        ' The current row is marked selected first so that GetClipboardContent copies that row.
        ' The clipboard text is tab-separated, which is what the paste handlers split on.
        Clipboard.SetDataObject(DGVGrid.GetClipboardContent())
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行削除」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click
        ' Cut copies the current row to the clipboard first and then removes the row at the
        ' current row's index, so the removed row can be pasted back.
        Dim idx As Integer
		
        ' With fewer than two rows the cut is skipped.
        If DGVGrid.RowCount <= 1 Then Exit Sub

        '行を選択
        DGVGrid.CurrentRow.Selected = True

        'クリップボードにコピー
        Clipboard.SetDataObject(DGVGrid.GetClipboardContent())

        'インデックス取得
        idx = DGVGrid.CurrentRow.Index

        '行削除
        DGVGrid.Rows.RemoveAt(idx)
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行挿入貼り付け」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditInPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInPaste.Click
        Dim Str As String
        Dim Strs() As String
        Dim i3, idx As Integer
		
        '選択中の行の前に行を挿入
        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
		
        ' 挿入した行の上の行を選択
        idx = DGVGrid.CurrentCell.RowIndex - 1

        ' Insert pushes the current row and its current cell down by one, so RowIndex - 1 is the
        ' new blank row. The pasted values fill that row starting at column 0.
        DGVGrid.Item(0, idx).Selected = True

        'クリップボードからデータを取り出す
        Str = Clipboard.GetText() 'クリップボード内のテキストを取得
        ' Tab-separated values are written from column 0 into the inserted row. A value past the
        ' last column throws.
        Strs = Split(Str, vbTab)

        For i3 = 0 To UBound(Strs)
            DGVGrid.Item(i3, idx).Value = Strs(i3)
        Next i3
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行挿入」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInsert.Click
        '選択中の行の前に行を挿入
        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)

        '挿入した行を選択
        DGVGrid.CurrentCell.Selected = True
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行番号整理」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditNumber.Click
        ' Column 0 is rewritten as 1 up to RowCount from top to bottom, so after inserts and cuts
        ' the line numbers are consecutive again; rows numbered 1, 2, 5 become 1, 2, 3.
        Dim RowCnt As Short

        For RowCnt = 1 To DGVGrid.RowCount
            DGVGrid.Item(0, RowCnt - 1).Value = CStr(RowCnt)
        Next RowCnt
    End Sub
	
    '-------------------------------------------
    ' 「プログラム編集／行貼り付け」メニュークリック
    '-------------------------------------------
    Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
        Dim Str As String
        Dim Strs() As String
        Dim i3 As Integer

        Str = Clipboard.GetText() 'クリップボード内のテキストを取得
        Strs = Split(Str, vbTab)

        ' The pasted fields overwrite the current row's cells from column 0 to the right, so a row
        ' copied with Copy or Cut lands in the same columns it came from.
        For i3 = 0 To UBound(Strs)
            DGVGrid.Item(i3, DGVGrid.CurrentCell.RowIndex).Value = Strs(i3)
        Next i3
    End Sub
	
    '-------------------------------------------
    ' 「ファイル」メニューの描画
    '-------------------------------------------
    Public Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        ' Save to file is offered only when the grid has more than one row.
        If DGVGrid.RowCount > 1 Then
            mnuFileSave.Enabled = True
        Else
            mnuFileSave.Enabled = False
        End If
    End Sub
	
    '-------------------------------------------
    ' 「閉じる」メニュークリック
    '-------------------------------------------
    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub
	
    '-------------------------------------------
    ' 「開く」メニュークリック
    '-------------------------------------------
    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        Dim App_Path, T1, T2 As String
        Dim FileNo, GridRow, GridCol, FieldNo As Short
        Dim TempStr As String
        Dim RowCnt As Short

        ' App_Path ends with exactly one backslash, and the file dialog starts in that application
        ' folder.
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            App_Path = My.Application.Info.DirectoryPath
        Else
            App_Path = My.Application.Info.DirectoryPath & "\"
        End If
		
        If Language Then
            T1 = "テキストファイル"
            T2 = "すべてのファイル"
        Else
            T1 = "Text Files"
            T2 = "All Files"
        End If
		
        With CDl1Open
            .FileName = ""
            .Filter = T1 & "(*.CSV)|*.CSV|" & T2 & "(*.*)|*.*"
            If Language Then
                .Title = "開く"
            Else
                .Title = "Open"
            End If
            .InitialDirectory = App_Path
            .DefaultExt = "*.CSV"
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ''' NOP
            Else
                Exit Sub
            End If
        End With
		
        On Error GoTo EndSub
		
        ' The file is read twice: once to count lines and size the grid, then again from the start
        ' to check the header and read the rows.
        FileNo = FreeFile()
        FileOpen(FileNo, CDl1Open.FileName, OpenMode.Input)
		
        RowCnt = 0
        Do Until EOF(FileNo)
            TempStr = LineInput(FileNo)
            RowCnt = RowCnt + 1
        Loop
        FileClose(FileNo)
        ' The first line is the "[Plan]" header, so the data rows number one less than the lines
        ' counted. A file holding only the header, or an empty file, leaves the grid as it was.
        RowCnt = RowCnt - 1
        If RowCnt <= 0 Then Exit Sub
		
        FileOpen(FileNo, CDl1Open.FileName, OpenMode.Input)
        TempStr = LineInput(FileNo)
        ' Only the first six characters are compared, so a header line with more text after
        ' "[Plan]" is still accepted.
        If Mid(TempStr, 1, 6) <> "[Plan]" Then
            If Language Then
                MsgBox("無効なファイルです。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("It is invalid file.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            FileClose(FileNo)
            Exit Sub
        End If
        ' The grid is resized and cleared after the header check, so a rejected file leaves the
        ' grid as it was.
        ReadyDGVGrid(RowCnt)
		
        GridRow = 0
        ' Rows are read until end of file, which matches the earlier count as long as the file
        ' does not change between the two passes.
        Do Until EOF(FileNo)
            TempStr = LineInput(FileNo)
            Dim Str() As String
            Str = Split(TempStr, Delimiter)
			
            ' The fields are mapped as in the upload path. Here fields 0-5, 10-13 and 18-19 fill
            ' the 12 columns, which undoes the padding written by Save; otherwise field i fills
            ' column i.
            If Mode_Ctl Then
                'ch[0-5]
                FieldNo = 0
                For GridCol = 0 To 5
                    If FieldNo <= UBound(Str) Then
                        DGVGrid.Item(GridCol, GridRow).Value = Str(FieldNo)
                        FieldNo = FieldNo + 1
                    End If
                Next GridCol

                'ch[6-9]
                FieldNo = 10
                For GridCol = 6 To 9
                    If FieldNo <= UBound(Str) Then
                        DGVGrid.Item(GridCol, GridRow).Value = Str(FieldNo)
                        FieldNo = FieldNo + 1
                    End If
                Next GridCol

                'ou[0-1]
                FieldNo = 18
                For GridCol = 10 To 11
                    If FieldNo <= UBound(Str) Then
                        DGVGrid.Item(GridCol, GridRow).Value = Str(FieldNo)
                        FieldNo = FieldNo + 1
                    End If
                Next GridCol
            Else
                FieldNo = 0
                For GridCol = 0 To DGVGrid.ColumnCount - 1
                    If GridCol <= UBound(Str) Then
                        DGVGrid.Item(GridCol, GridRow).Value = Str(FieldNo)
                        FieldNo = FieldNo + 1
                    End If
                Next GridCol
            End If
            GridRow = GridRow + 1
        Loop
        FileClose(FileNo)

        mnuEdit.Enabled = True
        CmdSavePrg.Enabled = True
		
        Exit Sub

EndSub: 
        ' The error path closes the file number before reporting; rows filled before the failure
        ' stay in the grid.
        FileClose(FileNo)
        MsgBox("[frmProgram mnuFileOpen_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
	
    '-------------------------------------------
    ' 「保存」メニュークリック
    '-------------------------------------------
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        Dim App_Path, T1, T2 As String
        Dim FileNo As Short
        Dim TRowCnt As Short
        Dim TempStr As String
        Dim TColumnCnt As Short
		
        ' Errors while the dialog is set up are passed over; only from the opening of the file
        ' onward are they reported through EndSub.
        On Error Resume Next
		
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            App_Path = My.Application.Info.DirectoryPath
        Else
            App_Path = My.Application.Info.DirectoryPath & "\"
        End If
		
        If Language Then
            T1 = "テキストファイル"
            T2 = "すべてのファイル"
        Else
            T1 = "Text Files"
            T2 = "All Files"
        End If
		
        With CDl1Save
            .FileName = ""
            .Filter = T1 & "(*.CSV)|*.CSV|" & T2 & "(*.*)|*.*"
            If Language Then
                .Title = "保存"
            Else
                .Title = "Save"
            End If
            .InitialDirectory = App_Path
            .DefaultExt = "*.CSV"
            .OverwritePrompt = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ''' NOP
            Else
                Exit Sub
            End If
        End With
		
        On Error GoTo EndSub
		
        FileNo = FreeFile()
        FileOpen(FileNo, CDl1Save.FileName, OpenMode.Output)
		
        ' This header line is what the Open handler checks in the first six characters of line
        ' one.
        PrintLine(FileNo, "[Plan]")
        For TRowCnt = 0 To DGVGrid.RowCount - 1
            TempStr = ""

            ' The 12 cells are padded with empty runs so that each value keeps its field position
            ' from the 20-column layout: speeds at fields 10-13, output at 18 and wait at 19. The
            ' result looks like "c0,...,c5,,,,,c6,...,c9,,,,,c10,c11".
            If Mode_Ctl Then
                '連装入れ替え
                For TColumnCnt = 0 To 5
                    TempStr = TempStr & DGVGrid.Item(TColumnCnt, TRowCnt).Value & ","
                Next TColumnCnt
                TempStr = TempStr & ",,,,"
                For TColumnCnt = 6 To 9
                    TempStr = TempStr & DGVGrid.Item(TColumnCnt, TRowCnt).Value & ","
                Next TColumnCnt
                TempStr = TempStr & ",,,,"
                TempStr = TempStr & DGVGrid.Item(10, TRowCnt).Value & ","
                TempStr = TempStr & DGVGrid.Item(11, TRowCnt).Value

            Else
                ' Every cell is written, with commas between them and none after the last; empty
                ' cells still produce their separators, so each line has as many fields as the
                ' grid has columns.
                For TColumnCnt = 0 To DGVGrid.ColumnCount - 1
                    TempStr = TempStr & DGVGrid.Item(TColumnCnt, TRowCnt).Value
                    If TColumnCnt <> DGVGrid.ColumnCount - 1 Then
                        TempStr = TempStr & ","
                    End If
                Next TColumnCnt
            End If

            PrintLine(FileNo, TempStr)
        Next 
        FileClose(FileNo)
		
        Exit Sub
		
EndSub: 
        FileClose(FileNo)
        MsgBox("[frmProgram mnuFileSave_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
    End Sub
	
    '-------------------------------------------
    ' プログラム編集表クリア処理  Sub
    '-------------------------------------------
    Private Sub ReadyDGVGrid(ByRef RowCnt As Short)

        ' Both variants clear the old cells, set the column count (12 with Mode_Ctl, 20 otherwise)
        ' and the row count, and number the rows from 1. RowCnt is passed by reference but is not
        ' changed.
        If Mode_Ctl Then
            ReadyDGVGrid_SHOT(RowCnt)
        Else
            ReadyDGVGrid_HIT(RowCnt)
        End If

    End Sub

    '-------------------------------------------
    ' プログラム編集表クリア処理  Sub [HIT]
    '-------------------------------------------
    Private Sub ReadyDGVGrid_HIT(ByRef RowCnt As Short)
        Dim Pos As Short
        Dim Increment As Short

        With DGVGrid
            '項目クリア
            For Increment = 0 To .RowCount - 1
                For Pos = 0 To .ColumnCount - 1
                    .Item(Pos, Increment).Value = ""
                Next Pos
            Next Increment

            'プロパティ設定
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            ' Users cannot add, delete or reorder rows directly in the grid; row changes go
            ' through the Edit menu handlers.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            'col:ColumnCnt row:RowCnt
            Dim mColumnCnt As Short = 20
            Dim mRowCnt As Short = RowCnt

            ' Columns are set before rows, and the width and header assignments below index all 20
            ' columns.
            .ColumnCount = mColumnCnt
            .RowCount = mRowCnt

            '列タイトル
            .Columns(0).Width = 73  '行番号
            .Columns(1).Width = 95  '運転
            For Increment = 2 To 9 '軸移動量
                .Columns(Increment).Width = 100
            Next Increment
            For Increment = 10 To 17 '軸速度
                .Columns(Increment).Width = 85
            Next Increment
            .Columns(18).Width = 100 '出力
            .Columns(19).Width = 100 '待ち時間
            ' Only the English captions double the height of the first row.
            If Language = 0 Then .Rows(0).Height = .RowTemplate.Height * 2

            If Language Then
                '日本語
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "運転"
                .Columns(2).HeaderText = "0軸移動量"
                .Columns(3).HeaderText = "1軸移動量"
                .Columns(4).HeaderText = "2軸移動量"
                .Columns(5).HeaderText = "3軸移動量"
                .Columns(6).HeaderText = "4軸移動量"
                .Columns(7).HeaderText = "5軸移動量"
                .Columns(8).HeaderText = "6軸移動量"
                .Columns(9).HeaderText = "7軸移動量"
                .Columns(10).HeaderText = "0軸速度"
                .Columns(11).HeaderText = "1軸速度"
                .Columns(12).HeaderText = "2軸速度"
                .Columns(13).HeaderText = "3軸速度"
                .Columns(14).HeaderText = "4軸速度"
                .Columns(15).HeaderText = "5軸速度"
                .Columns(16).HeaderText = "6軸速度"
                .Columns(17).HeaderText = "7軸速度"
                .Columns(18).HeaderText = "出力"
                .Columns(19).HeaderText = "待ち時間"
            Else
                '英語
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating pattern"
                .Columns(2).HeaderText = "0-axis coordinate"
                .Columns(3).HeaderText = "1-axis coordinate"
                .Columns(4).HeaderText = "2-axis coordinate"
                .Columns(5).HeaderText = "3-axis coordinate"
                .Columns(6).HeaderText = "4-axis coordinate"
                .Columns(7).HeaderText = "5-axis coordinate"
                .Columns(8).HeaderText = "6-axis coordinate"
                .Columns(9).HeaderText = "7-axis coordinate"
                .Columns(10).HeaderText = "0-axis speed"
                .Columns(11).HeaderText = "1-axis speed"
                .Columns(12).HeaderText = "2-axis speed"
                .Columns(13).HeaderText = "3-axis speed"
                .Columns(14).HeaderText = "4-axis speed"
                .Columns(15).HeaderText = "5-axis speed"
                .Columns(16).HeaderText = "6-axis speed"
                .Columns(17).HeaderText = "7-axis speed"
                .Columns(18).HeaderText = "Output instruction"
                .Columns(19).HeaderText = "Wait time"
            End If
            
            '行番号取得
            For Increment = 1 To RowCnt
                ' Column 0 gets the numbers 1 to RowCnt, so RowCnt 10 gives "1" to "10". Like
                ' every value this form writes into a cell, the number is stored as text.
                DGVGrid.Item(0, Increment - 1).Value = CStr(Increment)
            Next

            .Item(1, 0).Selected = True 'プログラム編集表の最上行を選択
            DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub

    '-------------------------------------------
    ' プログラム編集表クリア処理  Sub [SHOT]
    '-------------------------------------------
    Private Sub ReadyDGVGrid_SHOT(ByRef RowCnt As Short)
        Dim Pos As Short
        Dim Increment As Short

        With DGVGrid
            '項目クリア
            For Increment = 0 To .RowCount - 1
                For Pos = 0 To .ColumnCount - 1
                    .Item(Pos, Increment).Value = ""
                Next Pos
            Next Increment

            'プロパティ設定
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False


            ' The 12 columns hold the line number, pattern, four coordinates, four speeds, output
            ' and wait time; they correspond to fields 0-5, 10-13 and 18-19 of the 20-field line.
            Dim mColumnCnt As Short = 12
            Dim mRowCnt As Short = RowCnt

            .ColumnCount = mColumnCnt
            .RowCount = mRowCnt

            '列タイトル
            .Columns(0).Width = 73 '行番号
            .Columns(1).Width = 95 '運転
            For Increment = 2 To 5
                .Columns(Increment).Width = 100 '各軸移動量
            Next Increment
            For Increment = 6 To 9
                .Columns(Increment).Width = 85 '各軸速度
            Next Increment
            .Columns(10).Width = 100 '出力
            .Columns(11).Width = 100 '待ち時間

            If Language Then
                '日本語
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "運転"
                .Columns(2).HeaderText = "0軸移動量"
                .Columns(3).HeaderText = "1軸移動量"
                .Columns(4).HeaderText = "2軸移動量"
                .Columns(5).HeaderText = "3軸移動量"
                .Columns(6).HeaderText = "0軸速度"
                .Columns(7).HeaderText = "1軸速度"
                .Columns(8).HeaderText = "2軸速度"
                .Columns(9).HeaderText = "3軸速度"
                .Columns(10).HeaderText = "出力"
                .Columns(11).HeaderText = "待ち時間"
            Else
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating pattern"
                .Columns(2).HeaderText = "0-axis coordinate"
                .Columns(3).HeaderText = "1-axis coordinate"
                .Columns(4).HeaderText = "2-axis coordinate"
                .Columns(5).HeaderText = "3-axis coordinate"
                .Columns(6).HeaderText = "0-axis speed"
                .Columns(7).HeaderText = "1-axis speed"
                .Columns(8).HeaderText = "2-axis speed"
                .Columns(9).HeaderText = "3-axis speed"
                .Columns(10).HeaderText = "Output instruction"
                .Columns(11).HeaderText = "Wait time"
            End If

            '行番号取得
            For Increment = 1 To RowCnt
                DGVGrid.Item(0, Increment - 1).Value = CStr(Increment)
            Next

            .Item(1, 0).Selected = True 'プログラム編集表の最上行を選択
            DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub

    '-------------------------------------------
    ' プログラム編集表へデータセット  Sub
    '-------------------------------------------
    Private Sub CreatePrg()
        Dim Wait_Time As String
        Dim Length1, Length2 As Short
        Dim Count1, Count As Short
        Dim Row_Num As Short
        Dim Pos As Short
        Dim Pitch As String

        ' Length1 / Pitch1 and Length2 / Pitch2 give step counts. They are stored in Short
        ' variables and so are rounded to whole numbers, and a zero pitch leaves its count at 0.
        Wait_Time = CStr(PrgPrm.Wait)

        Length1 = 0
        Length2 = 0

        If (PrgPrm.Pitch1 <> 0) Then
            Length1 = PrgPrm.Length1 / PrgPrm.Pitch1
        End If

        If (PrgPrm.Pitch2 <> 0) Then
            Length2 = PrgPrm.Length2 / PrgPrm.Pitch2
        End If

        ' Each block needs one start row, its step rows and one end row. With both lengths set,
        ' the count covers the start row, the F row, Length1 steps, the return row, the Pitch2
        ' row, the N row, Length1 more steps and the end row.
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 = 0) Then
            Row_Num = 1 + Length1 + 1
        End If
        If (PrgPrm.Length1 = 0) And (PrgPrm.Length2 <> 0) Then
            Row_Num = 1 + Length2 + 1
        End If
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 <> 0) Then
            Row_Num = 2 + Length1 + 1 + 1 + 1 + Length1 + 1
        End If

        'プログラム編集表クリア
        ReadyDGVGrid(Row_Num)

        ' Row 0 is the same start row in every case. Only columns 1-6 of each row are written
        ' here, and the other cells stay as ReadyDGVGrid cleared them.
        Pos = 0

        DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
        DGVGrid.Item(2, Pos).Value = "0" 'X軸移動量：０
        DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
        DGVGrid.Item(4, Pos).Value = "0M" '速度
        DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
        DGVGrid.Item(6, Pos).Value = Wait_Time '待ち時間

        'Ｚ軸のみ（１ブロック）
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 = 0) Then
            Pitch = CStr(PrgPrm.Pitch1)
            ' Rows 1 to Length1 each carry Pitch1 in column 2. Length1 = 4 fills rows 1-4, and the
            ' end row lands at Row_Num - 1 = 5.
            For Count1 = 1 To Length1
                Pos = 0 + Count1

                DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
                DGVGrid.Item(2, Pos).Value = Pitch 'X軸移動量
                DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
                DGVGrid.Item(4, Pos).Value = "0M" '速度
                DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
                DGVGrid.Item(6, Pos).Value = Wait_Time '待ち時間

            Next
        End If

        '幅（１ブロック）
        If (PrgPrm.Length1 = 0) And (PrgPrm.Length2 <> 0) Then
            ' This has the same shape as the block above, with Pitch2 in column 3 instead of
            ' Pitch1 in column 2.
            Pitch = CStr(PrgPrm.Pitch2)
            For Count1 = 1 To Length2
                Pos = 0 + Count1

                DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
                DGVGrid.Item(2, Pos).Value = "0" 'X軸移動量：０
                DGVGrid.Item(3, Pos).Value = Pitch '各軸移動量
                DGVGrid.Item(4, Pos).Value = "0M" '速度
                DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
                DGVGrid.Item(6, Pos).Value = Wait_Time '待ち時間

            Next
        End If

        'Ｚ軸･幅（２ブロック）
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 <> 0) Then
            ' Trace with Length1 30, Pitch1 10, Length2 20, Pitch2 5: the step count is 3, Row_Num
            ' is 12 and the F row carries "4". The rows are 0 start, 1 F, 2-4 steps, 5 return, 6
            ' Pitch2 move, 7 N, 8-10 steps and 11 end.
            Pos = 1
            DGVGrid.Item(1, Pos).Value = "F" '運転:点動運転
            DGVGrid.Item(2, Pos).Value = CStr(Length2) 'y軸移動量:Length2
            DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
            DGVGrid.Item(4, Pos).Value = "0S" '速度
            DGVGrid.Item(5, Pos).Value = "0" '出力　　：０
            DGVGrid.Item(6, Pos).Value = "0" '待ち時間：０

            Pitch = CStr(PrgPrm.Pitch1)
            For Count1 = 1 To Length1
                Pos = Pos + 1

                DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
                DGVGrid.Item(2, Pos).Value = Pitch 'X軸移動量
                DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
                DGVGrid.Item(4, Pos).Value = "0M" '速度
                DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
                DGVGrid.Item(6, Pos).Value = Wait_Time '待ち時間

            Next

            Pos = Pos + 1

            DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
            ' After the Pitch1 steps, this row moves column 2 back by the full PrgPrm.Length1,
            ' written as negative text such as "-30".
            DGVGrid.Item(2, Pos).Value = "-" & CStr(PrgPrm.Length1) 'X軸移動量：－Length1
            DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
            DGVGrid.Item(4, Pos).Value = "0S" '速度
            DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
            DGVGrid.Item(6, Pos).Value = "0" '待ち時間：０

            Pos = Pos + 1

            DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
            DGVGrid.Item(2, Pos).Value = "0" 'X軸移動量：０
            DGVGrid.Item(3, Pos).Value = CStr(PrgPrm.Pitch2) '各軸移動量
            DGVGrid.Item(4, Pos).Value = "0M" '速度
            DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
            DGVGrid.Item(6, Pos).Value = Wait_Time '待ち時間

            Pos = Pos + 1

            DGVGrid.Item(1, Pos).Value = "N" '運転:時間待ち
            DGVGrid.Item(2, Pos).Value = "0" 'X軸移動量：０
            DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
            DGVGrid.Item(4, Pos).Value = "0S" '速度
            DGVGrid.Item(5, Pos).Value = "0" '出力　　：０
            DGVGrid.Item(6, Pos).Value = "0" '待ち時間：０

            Pitch = CStr(PrgPrm.Pitch1)
            For Count1 = 1 To Length1
                Pos = Pos + 1

                DGVGrid.Item(1, Pos).Value = "0" '運転:空駆動
                DGVGrid.Item(2, Pos).Value = Pitch 'X軸移動量
                DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
                DGVGrid.Item(4, Pos).Value = "0M" '速度
                DGVGrid.Item(5, Pos).Value = "3" '出力　　：３
                DGVGrid.Item(6, Pos).Value = Wait_Time '待ち時間

            Next
        End If


        ' The end row is placed from Row_Num rather than from Pos; in each branch that is the row
        ' right after the last step written above.
        Pos = Row_Num - 1
        DGVGrid.Item(1, Pos).Value = "99" '運転:終了
        DGVGrid.Item(2, Pos).Value = "0" 'X軸移動量：０
        DGVGrid.Item(3, Pos).Value = "0" '各軸移動量：０
        DGVGrid.Item(4, Pos).Value = "0S" '速度
        DGVGrid.Item(5, Pos).Value = "0" '出力　　：０
        DGVGrid.Item(6, Pos).Value = "0" '待ち時間：０
    End Sub

End Class
