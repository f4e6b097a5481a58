' Edits a program as numbered lines in the DataGridView DGVGrid, and moves those lines between the
' grid, the controller and CSV files. The global Mode_Ctl picks the grid layout: 12 columns when
' it is set and 15 when it is not. CmdLoadPrg_Click, CmdSavePrg_Click, mnuFileOpen_Click and
' mnuFileSave_Click each branch on that same flag to map cells to comma-separated fields. The
' controller calls GetProgram, SetProgram and StartProgram all take PrgNo, the index chosen in
' ComboPrgNo. The buttons are turned off while a transfer or run is in progress and turned back on
' afterwards. The edit menus stay off from form load until the grid has been filled by a new,
' created, uploaded or opened program.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmProgram
	Inherits System.Windows.Forms.Form
	'--------------------------------------------------------------------------------
	'	エクセルデータ数
	'--------------------------------------------------------------------------------
	Const ROWH As Short = 320
	''' <summary>
	''' Field separator used to split lines read from the controller or from a file. The writers
	''' append literal commas instead, so this value has to stay a comma for both directions to
	''' agree.
	''' </summary>
	Const Delimiter As String = ","
	''' <summary>
	''' Zero-based index taken from ComboPrgNo. It is the program number passed to every controller
	''' call on this form.
	''' </summary>
	Dim PrgNo As Short
	''' <summary>
	''' Row limit for the grid. On this form only the add, insert and insert-paste handlers check
	''' it; loading, opening and CreatePrg size the grid without this check.
	''' </summary>
	Dim MaxRowCount As Short = 1024
	''' <summary>
	''' Applies GDI character set 128 to the form font and to the font of each of its controls. It
	''' is called from frmProgram_Load only when Language is set.
	''' </summary>
	Private Sub Set_Fontvalue()
		'　　Winのフォントの割り当てを変更
		Dim cTmpCtrl As System.Windows.Forms.Control
		
		' Any control whose font cannot be replaced raises an error that is skipped here, and the
		' loop goes on with the remaining controls.
		On Error Resume Next
		'　　フォームに対し、GDIのみ
		Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
		' Controls holds only the form's direct children, so controls nested inside containers
		' keep their fonts.
		For	Each cTmpCtrl In Controls
			cTmpCtrl.Font = VB6.FontChangeGdiCharSet((cTmpCtrl.Font), 128)
		Next 
	End Sub
    ''' <summary>
    ''' The modal dialog reports its choice through the shared frmCreatePrgFlg. A value of 1 builds
    ''' a program from PrgPrm, 2 gives 10 blank numbered rows, and any other value leaves the grid,
    ''' the menus and the save button as they were.
    ''' </summary>
    Private Sub CmdCreatePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCreatePrg.Click
        frmCreatePrg.ShowDialog()
		If frmCreatePrgFlg = 1 Then
			CreatePrg()
			If Language Then
				StsBar1.Items(0).Text = "プログラムを作成しました｡"
			Else
				StsBar1.Items(0).Text = "Created the program."
			End If
			CmdSavePrg.Enabled = True
		End If
		If frmCreatePrgFlg = 2 Then
			ReadyDGVGrid(10)
			If Language Then
				StsBar1.Items(0).Text = "プログラム編集欄を作成しました｡"
			Else
				StsBar1.Items(0).Text = "Created the lines to edit the program."
			End If
			CmdSavePrg.Enabled = True
		End If
		If (frmCreatePrgFlg = 1) Or (frmCreatePrgFlg = 2) Then
			mnuEdit.Enabled = True
			ContextMenuStripEdit.Enabled = True
		End If
    End Sub
    ''' <summary>
    ''' Reads program PrgNo from the controller as text and fills the grid one row per line, in two
    ''' passes: the first counts the lines and the second splits and places their fields.
    ''' </summary>
    Private Sub CmdLoadPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadPrg.Click
        ' Any runtime error jumps to ErrHandler. That handler re-enables the buttons and allows
        ' saving only when the grid still has rows.
        On Error GoTo ErrHandler
        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        If Language Then
            StsBar1.Items(0).Text = "プログラム呼出中..."
        Else
            StsBar1.Items(0).Text = "During the program upload ..."
        End If
        ' All four buttons are disabled before this call so that no other transfer or run can
        ' start while the text is fetched.
        Dim PrgData As String = GetProgram(PrgNo)
		Dim LineDelimiter As String
		Dim PrgLoadArray() As String
		Dim Line1 As String
        Dim dp As Integer
        Dim Fi As Short
        Dim CharLen As Short
        ' The line ending is picked by priority: CRLF, then a lone CR, then a lone LF. CharLen is
        ' its length, used to step past it. For "1,A\r\n2,Y\r\n", CRLF is chosen, CharLen is 2,
        ' and each step moves Index two characters beyond the found delimiter.
        If InStr(PrgData, vbCrLf) Then
            LineDelimiter = vbCrLf
			CharLen = 2
        ElseIf InStr(PrgData, vbCr) Then
            LineDelimiter = vbCr
			CharLen = 1
        ElseIf InStr(PrgData, vbLf) Then
            LineDelimiter = vbLf
			CharLen = 1
        Else
            ' Text with no line ending at all leaves the grid untouched and restores the buttons,
            ' with saving still disabled.
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = True
            Exit Sub
        End If
        Dim RowCount As Short = 0
        Dim Index As Integer
        Index = 1
        ' The first pass counts only delimiters, so text after the last delimiter is not a row.
        ' "1,A\r\n2,Y" counts 1 row, and "2,Y" is never loaded.
        Do While Index <= Len(PrgData)

            dp = InStr(Index, PrgData, LineDelimiter)
            If dp = 0 Then
                Exit Do
            End If
            RowCount = RowCount + 1
            Index = dp + CharLen
        Loop
        If RowCount = 0 Then
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = True
            Exit Sub
        End If
        ' The grid is cleared and sized to the counted rows. The second pass then walks the same
        ' text with the same delimiter, so it fills exactly rows 0 to RowCount - 1.
        ReadyDGVGrid(RowCount)
        RowCount = 0
        Index = 1
        Do While Index <= Len(PrgData)
            dp = InStr(Index, PrgData, LineDelimiter)
            If dp = 0 Then
                Exit Do
            End If
            ' The length dp - Index takes the characters before the delimiter and leaves the
            ' delimiter out.
            Line1 = Mid(PrgData, Index, dp - Index)
            PrgLoadArray = Split(Line1, Delimiter)
            ' The record layout here has 20 fields. Fields 0-5 go to columns 0-5, fields 10-13 to
            ' columns 6-9, and fields 18-19 to columns 10-11; fields 6-9 and 14-17 are skipped.
            ' This is the same layout CmdSavePrg_Click and mnuFileSave_Click write.
            If Mode_Ctl Then
                Fi = 0
                Dim k As Short
                For k = 0 To 5
                    ' A record shorter than the layout stops filling at its last field. The
                    ' remaining cells keep the empty strings set by ReadyDGVGrid.
                    If Fi <= UBound(PrgLoadArray) Then
                        DGVGrid(k, RowCount).Value = PrgLoadArray(Fi)
                        Fi = Fi + 1
                    End If
                Next
                Fi = 10
                For k = 6 To 9
                    If Fi <= UBound(PrgLoadArray) Then
                        DGVGrid(k, RowCount).Value = PrgLoadArray(Fi)
                        Fi = Fi + 1
                    End If
                Next
                Fi = 18
                For k = 10 To 11
                    If Fi <= UBound(PrgLoadArray) Then
                        DGVGrid(k, RowCount).Value = PrgLoadArray(Fi)
                        Fi = Fi + 1
                    End If
                Next
            Else
                ' Fields 0-12 go to the same-numbered columns. Columns 13 and 14 take fields 14
                ' and 15, which skips field 13 and matches the extra comma CmdSavePrg_Click
                ' inserts after column 12.
                For Fi = 0 To DGVGrid.ColumnCount - 1
                    If Fi <= UBound(PrgLoadArray) Then
                        If Fi = 13 Or Fi = 14 Then
                            If Fi + 1 <= UBound(PrgLoadArray) Then DGVGrid(Fi, RowCount).Value = PrgLoadArray(Fi + 1)
                        Else
                            DGVGrid(Fi, RowCount).Value = PrgLoadArray(Fi)
                        End If
                    End If
                Next
            End If

            RowCount = RowCount + 1
            Index = dp + CharLen
        Loop
        ' Success path: the grid now holds a program, so editing and saving are allowed.
        mnuEdit.Enabled = True
        ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True
        CmdNewPrg.Enabled = True
        CmdRunPrg.Enabled = True
        CmdLoadPrg.Enabled = True
        If Language Then
            StsBar1.Items(0).Text = "プログラムを取得しました｡"
        Else
            StsBar1.Items(0).Text = "Uploaded the program."
        End If
        Exit Sub
' The message names this handler and shows the error number and description. Saving is then
' allowed only if rows exist.
ErrHandler:
        MsgBox("[frmProgram CmdLoadPrg_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CmdNewPrg.Enabled = True
        CmdRunPrg.Enabled = True
        CmdSavePrg.Enabled = DGVGrid.RowCount > 0
        CmdLoadPrg.Enabled = True

    End Sub
    ''' <summary>
    ''' Replaces the grid with 10 blank rows numbered 1 to 10 and enables editing and saving.
    ''' </summary>
    Private Sub CmdNewPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNewPrg.Click
        ReadyDGVGrid(10)
        mnuEdit.Enabled = True
        ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True

		StsBar1.Items(0).Text = ""
    End Sub
    ''' <summary>
    ''' Runs program PrgNo on the controller and sets buttons and status from the outcome.
    ''' FramePrgRun is shown before the call; CmdStopPrg is the only button left enabled.
    ''' </summary>
    Private Sub CmdRunPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRunPrg.Click
        ' Cleared before the run so that a stop request from an earlier run is not mistaken for
        ' one made during this run.
        StopPrgFlg = False
        '実行フラグ初期化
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
        ' A False result from StartProgram means the run could not be performed. The error is
        ' reported and the buttons are restored.
        If Not (StartProgram(PrgNo)) Then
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
        Else
            ' StopPrgFlg is read only after StartProgram has returned. If CmdStopPrg_Click set it,
            ' StopProgram is called and its result picks the stop message; otherwise the run
            ' counts as finished normally.
            If StopPrgFlg Then
                If Not (StopProgram) Then
                    If Language Then
                        MsgBox("プログラム停止エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        StsBar1.Items(0).Text = "プログラム停止に失敗しました｡"
                    Else
                        MsgBox("Error occurred at stopping the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                        StsBar1.Items(0).Text = "Failed to stop the program."
                    End If
                Else
                    If Language Then
                        StsBar1.Items(0).Text = "プログラム停止しました｡"
                    Else
                        StsBar1.Items(0).Text = "Stopped the program."
                    End If
                End If
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = True
                CmdLoadPrg.Enabled = True
                CmdStopPrg.Enabled = False
                FramePrgRun.Visible = False
                ' The flag is reset again after a stop is handled, so the next run starts with it
                ' cleared.
                StopPrgFlg = False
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
        End If
    End Sub
    ''' <summary>
    ''' Only records the request. CmdRunPrg_Click checks the flag and calls StopProgram.
    ''' </summary>
    Private Sub CmdStopPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStopPrg.Click
        StopPrgFlg = True
    End Sub
    ''' <summary>
    ''' Turns the grid into CRLF-separated lines, with trailing commas removed, and sends them with
    ''' SetProgram as program PrgNo. Sending ends at the first line that marks the end of the
    ''' program.
    ''' </summary>
    Private Sub CmdSavePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSavePrg.Click
        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        CmdStopPrg.Enabled = False
		Dim PrgSaveData As String
		Dim Vi, I As Short
		Dim Line_Data As String
		Dim Data_Max As Short
        ' Mode_Ctl layout: cells go to fields 0-5, 10-13 and 18-19, with empty fields 6-9 and
        ' 14-17 between them. Patterns A, M, H, K, E, ? and C get the full record.
        If Mode_Ctl Then
            PrgSaveData = ""
            For Vi = 0 To DGVGrid.RowCount - 1
                Line_Data = ""
                Line_Data = Line_Data & DGVGrid(0, Vi).Value & ","
                Line_Data = Line_Data & UCase(DGVGrid(1, Vi).Value)
                If UCase(DGVGrid(1, Vi).Value) = "A" _
                 Or UCase(DGVGrid(1, Vi).Value) = "M" _
                 Or UCase(DGVGrid(1, Vi).Value) = "H" _
                 Or UCase(DGVGrid(1, Vi).Value) = "K" _
                 Or UCase(DGVGrid(1, Vi).Value) = "E" _
                 Or UCase(DGVGrid(1, Vi).Value) = "?" _
                 Or UCase(DGVGrid(1, Vi).Value) = "C" Then
                    Line_Data = Line_Data & ","
                    For I = 2 To 5
                        Line_Data = Line_Data & DGVGrid(I, Vi).Value & ","
                    Next
                    For I = 1 To 4
                        Line_Data = Line_Data & ","
                    Next
                    For I = 6 To 9
                        Line_Data = Line_Data & DGVGrid(I, Vi).Value & ","
                    Next
                    For I = 1 To 4
                        Line_Data = Line_Data & ","
                    Next
                    Line_Data = Line_Data & DGVGrid(10, Vi).Value & ","
                    Line_Data = Line_Data & DGVGrid(11, Vi).Value
                ElseIf UCase(DGVGrid(1, Vi).Value) = "F" Then
                    Line_Data = Line_Data & ","
                    Line_Data = Line_Data & DGVGrid(2, Vi).Value
                ElseIf UCase(DGVGrid(1, Vi).Value) = "N" Or UCase(DGVGrid(1, Vi).Value) = "Y" Then

                End If
                ' Scans back from the end to the last non-comma character.
                ' "4,A,10,0,,,,,,,,,,,,,,,," keeps its first 8 characters and becomes "4,A,10,0".
                Data_Max = Len(Line_Data)
                For I = Data_Max To 1 Step -1
                    If Not Mid(Line_Data, I, 1) = "," Then
                        Exit For
                    End If
                Next
                Line_Data = Mid(Line_Data, 1, I)
                ' Every line, including the last, ends in CRLF, so CmdLoadPrg_Click counts every
                ' line when it reads the text back.
                PrgSaveData = PrgSaveData & Line_Data & vbCrLf
                ' Sending stops after the first line whose pattern is Y. Rows below that line are
                ' not sent.
                If UCase(DGVGrid(1, Vi).Value) = "Y" Then
                    Exit For
                End If
            Next
        Else
            PrgSaveData = ""
            For Vi = 0 To DGVGrid.RowCount - 1
                Line_Data = ""
                Line_Data = Line_Data & DGVGrid(0, Vi).Value & ","
                ' A blank pattern is sent as Y, which the end test below also checks.
                If DGVGrid(1, Vi).Value = "" Then
                    Line_Data = Line_Data & "Y"
                Else
                    Line_Data = Line_Data & UCase(DGVGrid(1, Vi).Value)
                End If
                ' Patterns A, M, H, K and E send columns 2 to the last column joined by commas.
                If UCase(DGVGrid(1, Vi).Value) = "A" _
                 Or UCase(DGVGrid(1, Vi).Value) = "M" _
                 Or UCase(DGVGrid(1, Vi).Value) = "H" _
                 Or UCase(DGVGrid(1, Vi).Value) = "K" _
                 Or UCase(DGVGrid(1, Vi).Value) = "E" Then
                    Line_Data = Line_Data & ","
                    For I = 2 To DGVGrid.ColumnCount - 1
                        Line_Data = Line_Data & DGVGrid(I, Vi).Value
                        If I <> DGVGrid.ColumnCount - 1 Then
                            Line_Data = Line_Data & ","
                            ' The extra comma after column 12 leaves field 13 empty, so columns 13
                            ' and 14 go out as fields 14 and 15. CmdLoadPrg_Click reads them back
                            ' from those positions.
                            If I = 12 Then
                                Line_Data = Line_Data & ","
                            End If
                        End If
                    Next
                ElseIf UCase(DGVGrid(1, Vi).Value) = "F" Or UCase(DGVGrid(1, Vi).Value) = "?" Or UCase(DGVGrid(1, Vi).Value) = "C" Then
                    Line_Data = Line_Data & ","
                    Line_Data = Line_Data & DGVGrid(2, Vi).Value
                ElseIf UCase(DGVGrid(1, Vi).Value) = "N" Or UCase(DGVGrid(1, Vi).Value) = "Y" Then

                End If
                Data_Max = Len(Line_Data)
                For I = Data_Max To 1 Step -1
                    If Not Mid(Line_Data, I, 1) = "," Then
                        Exit For
                    End If
                Next
                Line_Data = Mid(Line_Data, 1, I)
                PrgSaveData = PrgSaveData & Line_Data & vbCrLf
                If DGVGrid(1, Vi).Value = "" Or UCase(DGVGrid(1, Vi).Value) = "Y" Then
                    Exit For
                End If
            Next
        End If
        If Language Then
            StsBar1.Items(0).Text = "プログラム送信中..."
        Else
            StsBar1.Items(0).Text = "During the program download ..."
        End If
        ' SetProgram's Boolean result decides only the message and the status text.
        If Not (SetProgram(PrgNo, PrgSaveData)) Then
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
        ' Buttons are restored whether or not the send succeeded. The stop button stays off
        ' because no run is in progress.
        CmdNewPrg.Enabled = True
        CmdRunPrg.Enabled = True
        CmdSavePrg.Enabled = True
        CmdLoadPrg.Enabled = True
        CmdStopPrg.Enabled = False
    End Sub
    ''' <summary>
    ''' SelectedIndex is zero-based, so the first entry in the list selects program 0.
    ''' </summary>
    Private Sub ComboPrgNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPrgNo.SelectedIndexChanged
        PrgNo = ComboPrgNo.SelectedIndex
    End Sub
    ''' <summary>
    ''' Sets the shared CtsHoldingChkFlg, which frmProgram_Load clears, and then disposes the form.
    ''' </summary>
    Private Sub frmProgram_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CtsHoldingChkFlg = True
        Dispose()
    End Sub
    ''' <summary>
    ''' Labels the form for the selected language and sets the first enabled state of the buttons
    ''' and menus.
    ''' </summary>
    Private Sub frmProgram_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Language Then
            ToolTip1.SetToolTip(Me.CmdCreatePrg, "範囲・ピッチ指定に従いプログラムを作成します")
            ToolTip1.SetToolTip(Me.CmdSavePrg, "画面に表示しているプログラムを送信します")
            ToolTip1.SetToolTip(Me.CmdLoadPrg, "プログラムを呼び出します")
            ToolTip1.SetToolTip(Me.CmdRunPrg, "プログラムを実行します")
            ToolTip1.SetToolTip(Me.ComboPrgNo, "プログラム番号を指定します")
        Else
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
            ToolTip1.SetToolTip(Me.CmdCreatePrg, "Create the program according to movement range and pitch")
            ToolTip1.SetToolTip(Me.CmdSavePrg, "Download the program in the window")
            ToolTip1.SetToolTip(Me.CmdLoadPrg, "Upload the program")
            ToolTip1.SetToolTip(Me.CmdRunPrg, "Run the program")
            ToolTip1.SetToolTip(Me.ComboPrgNo, "Select the number of program")
        End If
        If Language Then
            Set_Fontvalue()
        End If
        ' Setting the index raises SelectedIndexChanged, which sets PrgNo to 0 before any
        ' controller call.
        ComboPrgNo.SelectedIndex = 0
        StopPrgFlg = False
        '実行フラグ初期化
        CmdNewPrg.Enabled = True
        CmdSavePrg.Enabled = False
        ' Upload and run are offered only when the shared std_IsTestable is set. New program stays
        ' available either way.
        If std_IsTestable Then
            CmdLoadPrg.Enabled = True
            CmdRunPrg.Enabled = True
        Else
            CmdLoadPrg.Enabled = False
            CmdRunPrg.Enabled = False
        End If
        mnuEdit.Enabled = False
        ContextMenuStripEdit.Enabled = False
        FramePrgRun.Visible = False
        StsBar1.Items(0).AutoSize = True
        StsBar1.Items(0).Text = ""

		CmdStopPrg.Enabled = False
        CtsHoldingChkFlg = False
    End Sub
    ''' <summary>
    ''' Moves focus to the grid whenever the Edit menu is clicked, so edit commands act on the
    ''' grid's current cell.
    ''' </summary>
    Public Sub mnuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click
        DGVGrid.Focus()
    End Sub
    ''' <summary>
    ''' Appends a blank row at the bottom and selects its first cell. The new row has no line number
    ''' until Numbering is run.
    ''' </summary>
    Public Sub mnuEditAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditAdd.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language Then
                MsgBox("これ以上行追加できません (最大" & MaxRowCount & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer add a line. (Max " & MaxRowCount & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        DGVGrid.Rows.Add()
        DGVGrid(0, DGVGrid.RowCount - 1).Selected = True
    End Sub
    ''' <summary>
    ''' Selecting the current row makes GetClipboardContent include it. The clipboard then receives
    ''' that content.
    ''' </summary>
    Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
        DGVGrid.CurrentRow.Selected = True
        Clipboard.SetDataObject(DGVGrid.GetClipboardContent())
    End Sub
    ''' <summary>
    ''' Puts the current row on the clipboard and then removes it from the grid.
    ''' </summary>
    Public Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click
		Dim DR As Integer
        ' Cut is refused when the grid has fewer than two rows. The row goes to the clipboard
        ' before it is removed, so a paste can restore it.
        If DGVGrid.RowCount <= 1 Then
            Exit Sub
        End If
        DGVGrid.CurrentRow.Selected = True

        Clipboard.SetDataObject(DGVGrid.GetClipboardContent())
        DR = DGVGrid.CurrentRow.Index
        DGVGrid.Rows.RemoveAt(DR)
    End Sub
    ''' <summary>
    ''' Inserts a blank row above the current row and fills it from tab-separated clipboard text,
    ''' with column 0 onward taken in order.
    ''' </summary>
    Public Sub mnuEditInPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInPaste.Click
		Dim Vi As Integer
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language Then
                MsgBox("これ以上行挿入できません (最大" & MaxRowCount & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & MaxRowCount & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        ' After the insert the current cell stays with its original row, one position lower.
        ' RowIndex - 1 is therefore the new blank row.
        Vi = DGVGrid.CurrentCell.RowIndex - 1
        DGVGrid(0, Vi).Selected = True

        Dim txt As String
        Dim data As String()

        txt = Clipboard.GetText()
        ' Each tab-separated piece goes to one column. The clipboard text must have no more pieces
        ' than the grid has columns, or indexing past the last column fails.
        data = Split(txt, vbTab)
        '選択されたセルに対応する行へのコピペを行う
        For Vi = 0 To UBound(data)
            DGVGrid(Vi, DGVGrid.CurrentCell.RowIndex - 1).Value = data(Vi)
        Next

    End Sub
    ''' <summary>
    ''' Inserts a blank, unnumbered row above the current row, refused once MaxRowCount is reached.
    ''' </summary>
    Public Sub mnuEditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInsert.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language Then
                MsgBox("これ以上行挿入できません (最大" & MaxRowCount & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & MaxRowCount & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        DGVGrid.CurrentCell.Selected = True
    End Sub
    ''' <summary>
    ''' Rewrites column 0 as 1, 2, 3 and so on in grid order. Rows that were added or inserted get
    ''' numbers only through this.
    ''' </summary>
    Public Sub mnuEditNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditNumber.Click
        Dim J As Short
        For J = 1 To DGVGrid.RowCount()
            DGVGrid(0, J - 1).Value = CStr(J)
        Next
    End Sub
    ''' <summary>
    ''' Overwrites the current row from column 0 with the clipboard's tab-separated pieces. Columns
    ''' past the last piece keep their values.
    ''' </summary>
    Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
		Dim Vi As Integer
        Dim txt As String
		Dim data() As String
        txt = Clipboard.GetText()
        data = Split(txt, vbTab)

        '選択されたセルに対応する行へのコピペを行う
        For Vi = 0 To UBound(data)
            DGVGrid(Vi, DGVGrid.CurrentCell.RowIndex).Value = data(Vi)
        Next
    End Sub
    ''' <summary>
    ''' Saving to a file is offered only when the grid has more than one row.
    ''' </summary>
    Public Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        If DGVGrid.RowCount > 1 Then
            mnuFileSave.Enabled = True
        Else
            mnuFileSave.Enabled = False
        End If
	End Sub
	Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub
	''' <summary>
	''' Loads a CSV file whose first line is "[Plan]" into the grid, one data line per row, using
	''' the same field mapping as CmdLoadPrg_Click except that without Mode_Ctl no field is skipped.
	''' </summary>
	Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
		Dim inputString As String
		Dim FieldArray() As String
		Dim Fi, FileNumber, Fpgmax, Fi2, Vi As Short
        Dim Filter_D01 As String
		Dim Msg(1) As String

        ' Makes sure the start folder ends with a backslash before the dialog uses it.
        If Not (Strings.Right(My.Application.Info.DirectoryPath, 1) = "\") Then
            Filter_D01 = My.Application.Info.DirectoryPath & "\"
        Else
            Filter_D01 = My.Application.Info.DirectoryPath
        End If
        If Language Then
            '日本語用
            Msg(0) = "テキストファイル"
            Msg(1) = "すべてのファイル"
        Else
            '英語用
            Msg(0) = "Text Files"
            Msg(1) = "All Files"
        End If
        With CDl1Open
            .FileName = ""
            .Filter = Msg(0) & "(*.CSV)|*.CSV|" & Msg(1) & "(*.*)|*.*"
            If Language Then
                .Title = "開く"
            Else
                .Title = "Open"
            End If
            .InitialDirectory = Filter_D01
            .DefaultExt = "*.CSV"
            .ShowReadOnly = False 'checkboxを表示しない
            .CheckFileExists = True '存在するファイル
            .CheckPathExists = True
            ' Cancelling the dialog leaves without touching the grid.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

            Else
                Exit Sub
            End If
        End With
        ' From here on, errors close the file number and report the handler name with the error.
        On Error GoTo ErrHandler
        FileNumber = FreeFile()
        FileOpen(FileNumber, CDl1Open.FileName, OpenMode.Input)
        Fpgmax = 0
        ' The first pass only counts lines so that the grid can be sized before any data is
        ' placed.
        Do While Not EOF(FileNumber)
            inputString = LineInput(FileNumber)
            Fpgmax = Fpgmax + 1
        Loop
        FileClose(FileNumber)
        ' One line is the header. A 4-line file gives 3 rows, and a file holding only the header,
        ' or nothing, ends here silently.
        Fpgmax = Fpgmax - 1
        If Fpgmax <= 0 Then
            Exit Sub
        End If
        ' The grid is cleared and resized after the header check below, so a file without the
        ' header leaves the grid as it was.

        FileOpen(FileNumber, CDl1Open.FileName, OpenMode.Input)
        inputString = LineInput(FileNumber)
        ' Only the first 6 characters are compared, so text after "[Plan]" on that line is
        ' allowed.
        If Not Mid(inputString, 1, 6) = "[Plan]" Then
            If Language Then
                MsgBox("無効なファイルです。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("It is invalid file.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            FileClose(FileNumber)
            Exit Sub
        End If
        ' Sized to the data lines counted above. The loop below then fills rows 0 to Fpgmax - 1 in
        ' file order.
        ReadyDGVGrid(Fpgmax)
        'ファイルに入っていたデータを表示

        Vi = 0
        Do While Not EOF(FileNumber)
            inputString = LineInput(FileNumber)
            '１行読み込み
            FieldArray = Split(inputString, Delimiter)
            ' Same 20-field Mode_Ctl mapping as CmdLoadPrg_Click: fields 0-5, 10-13 and 18-19 go
            ' to columns 0-11.
            If Mode_Ctl Then
                Fi = 0
                Dim k As Short
                For k = 0 To 5
                    If Fi <= UBound(FieldArray) Then
                        DGVGrid(k, Vi).Value = FieldArray(Fi)
                        Fi = Fi + 1
                    End If
                Next
                Fi = 10
                For k = 6 To 9
                    If Fi <= UBound(FieldArray) Then
                        DGVGrid(k, Vi).Value = FieldArray(Fi)
                        Fi = Fi + 1
                    End If
                Next
                Fi = 18
                For k = 10 To 11
                    If Fi <= UBound(FieldArray) Then
                        DGVGrid(k, Vi).Value = FieldArray(Fi)
                        Fi = Fi + 1
                    End If
                Next
            Else
                ' Fi2 advances together with Fi, so file field n lands in column n. This matches
                ' the 15 gap-free fields mnuFileSave_Click writes.
                Fi2 = 0
                For Fi = 0 To DGVGrid.ColumnCount - 1
                    If Fi <= UBound(FieldArray) Then
                        DGVGrid(Fi, Vi).Value = FieldArray(Fi2)
                        Fi2 = Fi2 + 1
                    End If
                Next
            End If

            Vi = Vi + 1
        Loop
        FileClose(FileNumber)

        mnuEdit.Enabled = True
        ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True
        Exit Sub
ErrHandler:
        FileClose(FileNumber)
        MsgBox("[frmProgram mnuFileOpen_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub
    ''' <summary>
    ''' Writes a "[Plan]" header and then one line per grid row, keeping every row and all of its
    ''' commas.
    ''' </summary>
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
		Dim outputString As String
		Dim FileNumber, Vi, I As Short
		Dim Filter_D01 As String
		Dim Msg(1) As String

        ' Errors while the dialog is set up and shown are ignored. Error handling switches to
        ' ErrHandler only once a file is about to be opened.
        On Error Resume Next

        If Not (Strings.Right(My.Application.Info.DirectoryPath, 1) = "\") Then
            Filter_D01 = My.Application.Info.DirectoryPath & "\"
        Else
            Filter_D01 = My.Application.Info.DirectoryPath
        End If
        If Language Then
            '日本語用
            Msg(0) = "テキストファイル"
            Msg(1) = "すべてのファイル"
        Else
            '英語用
            Msg(0) = "Text Files"
            Msg(1) = "All Files"
        End If
        With CDl1Save
            .FileName = ""
            .Filter = Msg(0) & "(*.CSV)|*.CSV|" & Msg(1) & "(*.*)|*.*"
            If Language Then
                .Title = "保存"
            Else
                .Title = "Save"
            End If
            .InitialDirectory = Filter_D01
            .DefaultExt = "*.CSV"
            .OverwritePrompt = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
        End With

        On Error GoTo ErrHandler
        FileNumber = FreeFile()
        FileOpen(FileNumber, CDl1Save.FileName, OpenMode.Output)
        ' mnuFileOpen_Click rejects any file whose first line does not start with this header.
        PrintLine(FileNumber, "[Plan]")

        For Vi = 0 To DGVGrid.RowCount - 1
            outputString = ""
            ' Same 20-field layout as the controller text: cells in fields 0-5, 10-13 and 18-19,
            ' with empty fields 6-9 and 14-17. Unlike CmdSavePrg_Click, this applies to every
            ' pattern and nothing is trimmed.
            If Mode_Ctl Then
                For I = 0 To 5
                    outputString = outputString & DGVGrid(I, Vi).Value & ","
                Next
                outputString = outputString & ",,,,"
                For I = 6 To 9
                    outputString = outputString & DGVGrid(I, Vi).Value & ","
                Next
                outputString = outputString & ",,,,"
                outputString = outputString & DGVGrid(10, Vi).Value & ","
                outputString = outputString & DGVGrid(11, Vi).Value
            Else
                ' Without Mode_Ctl the cells are joined in column order with no empty field after
                ' column 12, unlike the text sent to the controller.
                For I = 0 To DGVGrid.ColumnCount - 1
                    outputString = outputString & DGVGrid(I, Vi).Value
                    If I <> DGVGrid.ColumnCount - 1 Then
                        outputString = outputString & ","
                    End If
                Next
            End If
            PrintLine(FileNumber, outputString)
        Next
        FileClose(FileNumber)
        Exit Sub
ErrHandler:
        FileClose(FileNumber)
        MsgBox("[frmProgram mnuFileSave_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub
    ''' <summary>
    ''' Clears and rebuilds the grid for the current mode with RowCnt rows: the 12-column layout
    ''' when Mode_Ctl is set and the 15-column layout otherwise.
    ''' </summary>
    Private Sub ReadyDGVGrid(ByRef RowCnt As Short)
        If Mode_Ctl Then
            ReadyDGVGrid_SHOT(RowCnt)
        Else
            ReadyDGVGrid_HIT(RowCnt)
        End If
    End Sub
    ''' <summary>
    ''' Sets up the 15-column layout, numbers rows 1 to RowCnt in column 0 and selects cell (1, 0).
    ''' </summary>
    Private Sub ReadyDGVGrid_HIT(ByRef RowCnt As Short)
		Dim Vi As Short
		Dim Vj As Short
		Dim Vk As Short
		Dim column As DataGridViewColumn
		With DGVGrid
			' Existing cells are emptied before the column and row counts change. Rows that
			' survive the resize therefore start blank.
			For Vi = 0 To .RowCount - 1
				For Vj = 0 To .ColumnCount - 1
					.Item(Vj, Vi).Value = ""
				Next 
			Next 
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            Vj = 15
            Vk = RowCnt
            ' The column count is set before the row count. Because cell (1, 0) is selected at the
            ' end, RowCnt must be at least 1.
            .ColumnCount = Vj
            .RowCount = Vk

            .Columns(0).Width = 73
            .Columns(1).Width = 95
            For Vj = 2 To 9
                .Columns(Vj).Width = 100
            Next
            For Vj = 10 To 12
                .Columns(Vj).Width = 85
            Next

            For Each column In .Columns

                column.SortMode = DataGridViewColumnSortMode.NotSortable

            Next
            If Language Then
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "運転パターン"
                .Columns(2).HeaderText = "1軸指示値"
                .Columns(3).HeaderText = "2軸指示値"
                .Columns(4).HeaderText = "3軸指示値"
                .Columns(5).HeaderText = "補間指示値1"
                .Columns(6).HeaderText = "補間指示値2"
                .Columns(7).HeaderText = "補間指示値3"
                .Columns(8).HeaderText = "補間指示値4"
                .Columns(9).HeaderText = "補間指示値5"
                .Columns(10).HeaderText = "1軸速度"
                .Columns(11).HeaderText = "2軸速度"
                .Columns(12).HeaderText = "3軸速度"
                .Columns(13).HeaderText = "出力"
                .Columns(14).HeaderText = "待ち時間(0.1S)"
            Else
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating pattern"
                .Columns(2).HeaderText = "1-axis value"
                .Columns(3).HeaderText = "2-axis value"
                .Columns(4).HeaderText = "3-axis value"
                .Columns(5).HeaderText = "Interpolation 1"
                .Columns(6).HeaderText = "Interpolation 2"
                .Columns(7).HeaderText = "Interpolation 3"
                .Columns(8).HeaderText = "Interpolation 4"
                .Columns(9).HeaderText = "Interpolation 5"
                .Columns(10).HeaderText = "1-axis speed"
                .Columns(11).HeaderText = "2-axis speed"
                .Columns(12).HeaderText = "3-axis speed"
                .Columns(13).HeaderText = "Output instruction"
                .Columns(14).HeaderText = "Wait time (0.1S)"
            End If
            ' Line numbers are stored as strings, the same as those written by the Numbering
            ' commands.
            For Vi = 1 To Vk
                DGVGrid(0, Vi - 1).Value = CStr(Vi)
            Next
            DGVGrid(1, 0).Selected = True
            DGVGrid.FirstDisplayedScrollingRowIndex = 0
            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' Sets up the 12-column layout in the same way as ReadyDGVGrid_HIT: cells cleared, counts set,
    ''' rows numbered and cell (1, 0) selected.
    ''' </summary>
    Private Sub ReadyDGVGrid_SHOT(ByRef RowCnt As Short)
        Dim Vi, Vj, Vk As Short
        With DGVGrid
            For Vi = 0 To .RowCount - 1
                For Vj = 0 To .ColumnCount - 1
                    .Item(Vj, Vi).Value = ""
                Next
            Next
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            Vj = 12
            Vk = RowCnt
            .ColumnCount = Vj
            .RowCount = Vk

            .Columns(0).Width = 73
            .Columns(1).Width = 95
            For Vj = 2 To 5
                .Columns(Vj).Width = 100
            Next
            For Vj = 6 To 9
                .Columns(Vj).Width = 85
            Next
            .Columns(10).Width = 100
            .Columns(11).Width = 100
            If Language Then
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "運転パターン"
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
            For Vi = 1 To Vk
                DGVGrid(0, Vi - 1).Value = CStr(Vi)

            Next

            DGVGrid(1, 0).Selected = True
            DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With
    End Sub
    ''' <summary>
    ''' Builds a program in the grid from PrgPrm. A start row comes first, then step rows for one or
    ''' both lengths, and a final row with pattern "99" closes it.
    ''' </summary>
    Private Sub CreatePrg()
        Dim Vi, Vk As Short
        Dim Ti As String
        Dim Data_Max As Short
        'ウェイト
        Dim S_Wait As String
        S_Wait = CStr(PrgPrm.Wait)
        Dim Len1 As Short
        Dim Len2 As Short
        ' Each step count is Length / Pitch, rounded by CShort. A length of 10 with a pitch of 2
        ' gives 5; a length of 10 with a pitch of 4 gives 2.5, which rounds to even as 2. A zero
        ' pitch leaves the count at 0.
        If Not (PrgPrm.Pitch1 = 0) Then
            Len1 = CShort(PrgPrm.Length1 / PrgPrm.Pitch1)
        End If
        If Not (PrgPrm.Pitch2 = 0) Then
            Len2 = CShort(PrgPrm.Length2 / PrgPrm.Pitch2)
        End If
        ' The row count comes from which lengths are non-zero. With Len1 = 5 alone it is 1 + 5 + 1
        ' = 7; with Len1 = 5 and Len2 = 2 together it is 2 + 5 + 3 + 5 + 1 = 16. It is set only
        ' when at least one length is non-zero.
        If Not (PrgPrm.Length1 = 0) And PrgPrm.Length2 = 0 Then
            Vk = 1 + Len1 + 1
        End If
        If PrgPrm.Length1 = 0 And Not (PrgPrm.Length2 = 0) Then
            Vk = 1 + Len2 + 1
        End If
        If Not (PrgPrm.Length1 = 0) And Not (PrgPrm.Length2 = 0) Then
            Vk = 2 + Len1 + 1 + 1 + 1 + Len1 + 1
        End If
        Call ReadyDGVGrid(Vk)
        Data_Max = 0
        ' Row 0 is the starting row, filled in columns 1 to 6, and it is written in every case.
        DGVGrid(1, Data_Max).Value = "0"
        DGVGrid(2, Data_Max).Value = "0"
        DGVGrid(3, Data_Max).Value = "0"
        DGVGrid(4, Data_Max).Value = "0M"
        DGVGrid(5, Data_Max).Value = "3"
        DGVGrid(6, Data_Max).Value = S_Wait
        ' Only length 1: rows 1 to Len1 each put Pitch1 in column 2. With Len1 = 5, rows 1-5 are
        ' steps and row 6 is the end row.
        If Not (PrgPrm.Length1 = 0) And PrgPrm.Length2 = 0 Then
            Ti = PrgPrm.Pitch1
            For Vi = 1 To Len1
                Data_Max = 0 + Vi
                DGVGrid(1, Data_Max).Value = "0"
                DGVGrid(2, Data_Max).Value = Ti
                DGVGrid(3, Data_Max).Value = "0"
                DGVGrid(4, Data_Max).Value = "0M"
                DGVGrid(5, Data_Max).Value = "3"
                DGVGrid(6, Data_Max).Value = S_Wait
            Next
        End If
        If PrgPrm.Length1 = 0 And Not (PrgPrm.Length2 = 0) Then
            Ti = PrgPrm.Pitch2
            For Vi = 1 To Len2
                Data_Max = 0 + Vi
                DGVGrid(1, Data_Max).Value = "0"
                DGVGrid(2, Data_Max).Value = "0"
                DGVGrid(3, Data_Max).Value = Ti
                DGVGrid(4, Data_Max).Value = "0M"
                DGVGrid(5, Data_Max).Value = "3"
                DGVGrid(6, Data_Max).Value = S_Wait
            Next
        End If
        ' Both lengths: for Len1 = 5, row 1 is F with Len2 in column 2, and rows 2-6 step by
        ' Pitch1. Row 7 moves back by -Length1, row 8 steps by Pitch2, row 9 is N, rows 10-14 step
        ' by Pitch1, and row 15 is the end row.
        If Not (PrgPrm.Length1 = 0) And Not (PrgPrm.Length2 = 0) Then
            Data_Max = 1
            DGVGrid(1, Data_Max).Value = "F"
            DGVGrid(2, Data_Max).Value = CStr(Len2)
            DGVGrid(3, Data_Max).Value = "0"
            DGVGrid(4, Data_Max).Value = "0S"
            DGVGrid(5, Data_Max).Value = "0"
            DGVGrid(6, Data_Max).Value = "0"
            Ti = PrgPrm.Pitch1
            For Vi = 1 To Len1
                Data_Max = Data_Max + 1
                DGVGrid(1, Data_Max).Value = "0"
                DGVGrid(2, Data_Max).Value = Ti
                DGVGrid(3, Data_Max).Value = "0"
                DGVGrid(4, Data_Max).Value = "0M"
                DGVGrid(5, Data_Max).Value = "3"
                DGVGrid(6, Data_Max).Value = S_Wait
            Next
            Data_Max = Data_Max + 1
            DGVGrid(1, Data_Max).Value = "0"
            DGVGrid(2, Data_Max).Value = "-" & CStr(PrgPrm.Length1)
            DGVGrid(3, Data_Max).Value = "0"
            DGVGrid(4, Data_Max).Value = "0S"
            DGVGrid(5, Data_Max).Value = "3"
            DGVGrid(6, Data_Max).Value = "0"
            Data_Max = Data_Max + 1
            DGVGrid(1, Data_Max).Value = "0"
            DGVGrid(2, Data_Max).Value = "0"
            DGVGrid(3, Data_Max).Value = CStr(PrgPrm.Pitch2)
            DGVGrid(4, Data_Max).Value = "0M"
            DGVGrid(5, Data_Max).Value = "3"
            DGVGrid(6, Data_Max).Value = S_Wait
            Data_Max = Data_Max + 1
            DGVGrid(1, Data_Max).Value = "N"
            DGVGrid(2, Data_Max).Value = "0"
            DGVGrid(3, Data_Max).Value = "0"
            DGVGrid(4, Data_Max).Value = "0S"
            DGVGrid(5, Data_Max).Value = "0"
            DGVGrid(6, Data_Max).Value = "0"
            Ti = PrgPrm.Pitch1
            For Vi = 1 To Len1
                Data_Max = Data_Max + 1
                DGVGrid(1, Data_Max).Value = "0"
                DGVGrid(2, Data_Max).Value = Ti
                DGVGrid(3, Data_Max).Value = "0"
                DGVGrid(4, Data_Max).Value = "0M"
                DGVGrid(5, Data_Max).Value = "3"
                DGVGrid(6, Data_Max).Value = S_Wait
            Next
        End If

        ' The end row is always written at the last index, Vk - 1, whichever case filled the rows
        ' before it.
        Data_Max = Vk - 1
        DGVGrid(1, Data_Max).Value = "99"
        DGVGrid(2, Data_Max).Value = "0"
        DGVGrid(3, Data_Max).Value = "0"
        DGVGrid(4, Data_Max).Value = "0S"
        DGVGrid(5, Data_Max).Value = "0"
        DGVGrid(6, Data_Max).Value = "0"
    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditAdd_Click, with the same MaxRowCount check.
    ''' </summary>
    Private Sub ToolStripMenuItemEditAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditAdd.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language Then
                MsgBox("これ以上行追加できません (最大" & MaxRowCount & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer add a line. (Max " & MaxRowCount & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        DGVGrid.Rows.Add()
        DGVGrid(0, DGVGrid.RowCount - 1).Selected = True
    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditInsert_Click: inserts a blank row above the current one, checked
    ''' against MaxRowCount.
    ''' </summary>
    Private Sub ToolStripMenuItemEditInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditInsert.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language Then
                MsgBox("これ以上行挿入できません (最大" & MaxRowCount & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & MaxRowCount & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If
        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        DGVGrid.CurrentCell.Selected = True
    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditDelete_Click. The last remaining row cannot be cut.
    ''' </summary>
    Private Sub ToolStripMenuItemEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditDelete.Click
        Dim DR As Integer
        If DGVGrid.RowCount <= 1 Then
            Exit Sub
        End If
        DGVGrid.CurrentRow.Selected = True

        Clipboard.SetDataObject(DGVGrid.GetClipboardContent())
        DR = DGVGrid.CurrentRow.Index
        DGVGrid.Rows.RemoveAt(DR)
    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditCopy_Click: the current row goes to the clipboard.
    ''' </summary>
    Private Sub ToolStripMenuItemEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditCopy.Click
        DGVGrid.CurrentRow.Selected = True

        Clipboard.SetDataObject(DGVGrid.GetClipboardContent())

    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditPaste_Click. The tab-separated pieces overwrite the current row
    ''' from column 0, so there must be no more pieces than columns.
    ''' </summary>
    Private Sub ToolStripMenuItemEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditPaste.Click
        Dim Vi As Integer
        Dim txt As String
        Dim data() As String
        txt = Clipboard.GetText()
        data = Split(txt, vbTab)

        '選択されたセルに対応する行へのコピペを行う
        For Vi = 0 To UBound(data)
            DGVGrid(Vi, DGVGrid.CurrentCell.RowIndex).Value = data(Vi)
        Next
    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditInPaste_Click. The new row is filled at CurrentCell.RowIndex - 1
    ''' because the current cell moves down with its row.
    ''' </summary>
    Private Sub ToolStripMenuItemEditInPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditInPaste.Click
        Dim Vi As Integer
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language Then
                MsgBox("これ以上行挿入できません (最大" & MaxRowCount & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & MaxRowCount & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        Vi = DGVGrid.CurrentCell.RowIndex - 1
        DGVGrid(0, Vi).Selected = True

        Dim txt As String
        Dim data As String()

        txt = Clipboard.GetText()
        data = Split(txt, vbTab)
        '選択されたセルに対応する行へのコピペを行う
        For Vi = 0 To UBound(data)
            DGVGrid(Vi, DGVGrid.CurrentCell.RowIndex - 1).Value = data(Vi)
        Next
    End Sub

    ''' <summary>
    ''' Context-menu copy of mnuEditNumber_Click: column 0 is renumbered from 1 in grid order.
    ''' </summary>
    Private Sub ToolStripMenuItemEditNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEditNumber.Click
        Dim J As Short
        For J = 1 To DGVGrid.RowCount()
            DGVGrid(0, J - 1).Value = CStr(J)
        Next
    End Sub
End Class
