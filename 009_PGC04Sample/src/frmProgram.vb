' Lets the user build, edit, transfer and run a numbered motion program shown in a DataGridView,
' one program line per grid row. The grid's layout depends on Mode_Ctl: 12 columns via
' ReadyDGVGrid_SHOT or 16 via ReadyDGVGrid_HIT. Each path that rebuilds the grid calls
' ReadyDGVGrid first to size and clear it: new, generate, load from the device and open file.
' Program text is a set of comma-separated lines. GetProgram and SetProgram exchange it for the
' program number PrgNo chosen in ComboPrgNo, and the File menu stores it in a CSV file headed
' "[Plan]". In Mode_Ctl the twelve columns map to fields 0–5, 10–13 and 18–19 of a 20-field line,
' with the gaps left empty, and buttons are disabled while a transfer or run is in progress.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmProgram
	Inherits System.Windows.Forms.Form

    Private Const ROWH As Short = 320
    ''' <summary>
    ''' Field separator used to split program lines read from the device or from a file; the writers
    ''' in this form append a literal "," to match it.
    ''' </summary>
    Private Const Delimiter As String = ","

    ''' <summary>
    ''' Program number passed to GetProgram, SetProgram and StartProgram; it is the zero-based
    ''' SelectedIndex of ComboPrgNo, so it starts at 0 and follows every selection change.
    ''' </summary>
    Private PrgNo As Short
    ''' <summary>
    ''' Row limit enforced by the add, insert and insert-paste handlers, each of which refuses to
    ''' grow the grid once RowCount reaches it.
    ''' </summary>
    Private MaxRowCount As Short = 1024

	'=========================================================================================
    Private Sub CmdCreatePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCreatePrg.Click
        frmCreatePrg.ShowDialog()

        If frmCreatePrgFlg = 1 Then
            '入力されたパラメータでプログラムを作成
            CreatePrg()
            If Language = True Then
                StsBar1.Items.Item(0).Text = "プログラムを作成しました｡"
            Else
                StsBar1.Items.Item(0).Text = "Created the program."
            End If
            CmdSavePrg.Enabled = True
        End If

        If frmCreatePrgFlg = 2 Then
            '「編集欄を作成」の場合は行数を行数の指定画面で指定
            ReadyDGVGrid(10)
            If Language = True Then
                StsBar1.Items.Item(0).Text = "プログラム編集欄を作成しました｡"
            Else
                StsBar1.Items.Item(0).Text = "Created the lines to edit the program."
            End If
            CmdSavePrg.Enabled = True
        End If

        'プログラム作成時には編集・保存が可能
        If frmCreatePrgFlg = 1 Or frmCreatePrgFlg = 2 Then
            mnuEdit.Enabled = True
            ContextMenuStripEdit.Enabled = True
        End If

	End Sub

    ''' <summary>
    ''' Reads program PrgNo from the device with GetProgram and shows it, one text line per grid
    ''' row. Two passes over the same string are needed: the first counts lines so ReadyDGVGrid can
    ''' size the grid, the second splits the lines and places the fields. Any error jumps to
    ''' EventErrorTrap, which re-enables New, Run and Load and reports the error number and text;
    ''' Save stays disabled on that path.
    ''' </summary>
    Private Sub CmdLoadPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadPrg.Click

        On Error GoTo EventErrorTrap
	
        ' All four buttons are off during the transfer; every exit path below turns New, Run and
        ' Load back on.
        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
		
        If Language = True Then
            StsBar1.Items.Item(0).Text = "プログラム呼出中..."
        Else
            StsBar1.Items.Item(0).Text = "During the program upload ..."
        End If
		
		Dim PrgData As String = GetProgram(PrgNo)

		Dim TmpStr As String
        Dim RowCnt As Short
        Dim I As Short, J As Integer, K As Integer
        Dim NewLineChar As String
        Dim NewLineLen As Short

        ' CRLF is tested before a lone CR or LF because CRLF text also contains both single
        ' characters; testing vbCr first would leave an LF at the start of every following line.
        ' Text with no line break at all is treated as empty and leaves the grid untouched.
        If InStr(PrgData, vbCrLf) Then
            NewLineChar = vbCrLf
            NewLineLen = 2
        Else
            If InStr(PrgData, vbCr) Then
                NewLineChar = vbCr
                NewLineLen = 1
            Else
                If InStr(PrgData, vbLf) Then
                    NewLineChar = vbLf
                    NewLineLen = 1
                Else
                    '改行がない場合は終了
                    CmdNewPrg.Enabled = True
                    CmdRunPrg.Enabled = True
                    CmdSavePrg.Enabled = False
                    CmdLoadPrg.Enabled = True
                    Exit Sub
                End If
            End If
        End If

        RowCnt = 0

        ' Counts only terminated lines, so text after the last separator is neither counted nor
        ' shown. For "1,A" CRLF "2,Y" CRLF "3" the count is 2 and "3" is ignored. J skips past
        ' each separator by NewLineLen characters.
        J = 1
        Do While J <= Len(PrgData)
            K = InStr(J, PrgData, NewLineChar)
            If K = 0 Then Exit Do
            RowCnt = RowCnt + 1
            J = K + NewLineLen
        Loop

        If RowCnt = 0 Then
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = True
            Exit Sub
        End If
		
		ReadyDGVGrid(RowCnt)
		
		'プログラムを表示
        RowCnt = 0

        ' This second pass walks the string exactly as the counting pass did, so row RowCnt
        ' receives the line that was counted for it.
        J = 1
        Do While J <= Len(PrgData)
            K = InStr(J, PrgData, NewLineChar)
            If K = 0 Then Exit Do
            TmpStr = VB.Mid(PrgData, J, K - J)

            Dim TmpStrArray() As String
            TmpStrArray = VB.Split(TmpStr, Delimiter)

            ' In Mode_Ctl a line has the 20-field form written by CmdSavePrg_Click and
            ' mnuFileSave_Click. Fields 0–5 go to columns 0–5, fields 10–13 to columns 6–9 and
            ' fields 18–19 to columns 10–11, while fields 6–9 and 14–17 are skipped. A short line
            ' stops at its last field, leaving the remaining cells as ReadyDGVGrid left them.
            If Mode_Ctl = True Then

                Dim u As Short
                u = 0
                For I = 0 To 5
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next

                u = 10
                For I = 6 To 9
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next


                u = 18
                For I = 10 To 11
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next

            Else
                ' In the 16-column layout fields map one-to-one onto columns in order; fields past
                ' the last column are ignored and missing ones leave their cells unset.
                Dim u As Short
                u = 0
                For I = 0 To DGVGrid.ColumnCount - 1
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next
            End If

            RowCnt = RowCnt + 1
            J = K + NewLineLen
        Loop
		
		'プログラム内容の確認・編集が可能
        mnuEdit.Enabled = True
        ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True
		
		'一連の動作終了
		CmdNewPrg.Enabled = True
		CmdRunPrg.Enabled = True
		CmdLoadPrg.Enabled = True
		
		If Language = True Then
			StsBar1.Items.Item(0).Text = "プログラムを取得しました｡"
		Else
			StsBar1.Items.Item(0).Text = "Uploaded the program."
		End If
		Exit Sub

EventErrorTrap: 

        CmdNewPrg.Enabled = True
        CmdRunPrg.Enabled = True
        CmdLoadPrg.Enabled = True

        MsgBox("[frmProgram CmdLoadPrg_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' Replaces the grid contents with 10 blank, numbered rows, enables editing and sending, and
    ''' clears the status text.
    ''' </summary>
    Private Sub CmdNewPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNewPrg.Click
        ReadyDGVGrid(10)

        'プログラム内容の確認・編集・保存が可能
        mnuEdit.Enabled = True
        ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True

        StsBar1.Items.Item(0).Text = ""
    End Sub

    ''' <summary>
    ''' Runs program PrgNo through StartProgram with every button except Stop disabled and the run
    ''' frame shown. StopPrgFlg is read here only after StartProgram returns. If Stop was clicked
    ''' meanwhile, StopProgram is called and its result reported; otherwise True counts as a normal
    ''' finish and False as a run error. All three outcomes restore the same button state and hide
    ''' FramePrgRun.
    ''' </summary>
    Private Sub CmdRunPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRunPrg.Click
        ' Cleared before the run so that only a Stop click made during this run leads to the
        ' StopProgram branch below.
        StopPrgFlg = False
        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        CmdStopPrg.Enabled = True
        FramePrgRun.Visible = True

        If Language = True Then
            StsBar1.Items.Item(0).Text = "...プログラム実行中です｡"
        Else
            StsBar1.Items.Item(0).Text = "...Running the program"
        End If

        If StartProgram(PrgNo) = False Then
            If Language = True Then
                MsgBox("プログラム実行エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items.Item(0).Text = "プログラム実行に失敗しました｡"
            Else
                MsgBox("Error occurred at running the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items.Item(0).Text = "Failed to run the program."
            End If
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        Else
            If StopPrgFlg = True Then
                '停止信号が1のままプログラムが終了した場合
                If StopProgram() = False Then
                    If Language = True Then
                        MsgBox("プログラム停止エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                        StsBar1.Items.Item(0).Text = "プログラム停止に失敗しました｡"
                    Else
                        MsgBox("Error occurred at stopping the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                        StsBar1.Items.Item(0).Text = "Failed to stop the program."
                    End If
                Else
                    If Language = True Then
                        StsBar1.Items.Item(0).Text = "プログラム停止しました｡"
                    Else
                        StsBar1.Items.Item(0).Text = "Stopped the program."
                    End If
                End If
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = True
                CmdLoadPrg.Enabled = True
                CmdStopPrg.Enabled = False
                FramePrgRun.Visible = False
                StopPrgFlg = False
            Else
                '正常終了
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = True
                CmdLoadPrg.Enabled = True
                CmdStopPrg.Enabled = False
                FramePrgRun.Visible = False
                If Language = True Then
                    StsBar1.Items.Item(0).Text = "プログラム実行を終了しました｡"
                Else
                    StsBar1.Items.Item(0).Text = "Finished running the program."
                End If
            End If
        End If
	End Sub
    ''' <summary>
    ''' Only raises StopPrgFlg; CmdRunPrg_Click acts on it once StartProgram has returned.
    ''' </summary>
    Private Sub CmdStopPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStopPrg.Click
        StopPrgFlg = True
    End Sub

    ''' <summary>
    ''' Serialises the grid into CRLF-separated program lines and sends them to program PrgNo with
    ''' SetProgram. Each line starts with the line number and the upper-cased pattern from column 1,
    ''' and the pattern decides which other columns follow. Trailing commas are trimmed from every
    ''' line, and building stops after the first line whose third character is "Y", so rows below it
    ''' are not sent.
    ''' </summary>
    Private Sub CmdSavePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSavePrg.Click

        Dim I As Short, J As Short
        Dim TmpStr As String
        Dim PrgData As String
        Dim DataLen2 As Short

        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        CmdStopPrg.Enabled = False

        ' For patterns A, M, H, K, E, ? and C, Mode_Ctl lines have 20 fields in the layout that
        ' CmdLoadPrg_Click and mnuFileOpen_Click unpack. The order is columns 2–5, four empty
        ' fields, columns 6–9, four empty fields, then columns 10 and 11. F sends column 2 only;
        ' N, Y and any other pattern, including the digits CreatePrg writes, send just the number
        ' and the pattern.
        If Mode_Ctl = True Then

            PrgData = ""

            For I = 0 To DGVGrid.RowCount - 1
                TmpStr = ""

                TmpStr = TmpStr & DGVGrid.Item(0, I).Value & ","

                TmpStr = TmpStr & VB.UCase(DGVGrid.Item(1, I).Value)

                Select Case VB.UCase(DGVGrid.Item(1, I).Value)
                    Case "A", "M", "H", "K", "E", "?", "C"
                        TmpStr = TmpStr & ","
                        For J = 2 To 5
                            TmpStr = TmpStr & DGVGrid.Item(J, I).Value & ","
                        Next J
                        For J = 1 To 4
                            TmpStr = TmpStr & ","
                        Next

                        For J = 6 To 9
                            TmpStr = TmpStr & DGVGrid.Item(J, I).Value & ","
                        Next J
                        For J = 1 To 4
                            TmpStr = TmpStr & ","
                        Next

                        TmpStr = TmpStr & DGVGrid.Item(10, I).Value & ","
                        TmpStr = TmpStr & DGVGrid.Item(11, I).Value

                    Case "F"
                        TmpStr = TmpStr & ","
                        TmpStr = TmpStr & DGVGrid.Item(2, I).Value

                    Case "N", "Y"
                End Select

                DataLen2 = Len(TmpStr)

                ' Walks back from the end to the last non-comma character. For example, row 3 with
                ' pattern "a", column 2 = 10 and columns 3–11 empty is built as "3,A,10" plus
                ' seventeen commas and sent as "3,A,10". An all-comma line leaves J at 0, and Mid
                ' then returns an empty string.
                For J = DataLen2 To 1 Step -1
                    If Not VB.Mid(TmpStr, J, 1) = "," Then Exit For
                Next J

                TmpStr = VB.Mid(TmpStr, 1, J)

                PrgData = PrgData & TmpStr & vbCrLf

                ' Position 3 holds the pattern letter when the line number is one character long,
                ' as in "7,Y", and such a line ends the program text.
                If VB.Mid(TmpStr, 3, 1) = "Y" Then Exit For

            Next I

        Else

            PrgData = ""

            For I = 0 To DGVGrid.RowCount - 1
                TmpStr = ""
                TmpStr = TmpStr & DGVGrid.Item(0, I).Value & ","

                If DGVGrid.Item(1, I).Value = "" Then
                    TmpStr = TmpStr & "Y"
                Else
                    TmpStr = TmpStr & VB.UCase(DGVGrid.Item(1, I).Value)
                End If

                ' In the 16-column layout, A, M, H, K and E send columns 2–15 joined by commas,
                ' while F, ? and C send column 2 only.
                Select Case VB.UCase(DGVGrid.Item(1, I).Value)

                    Case "A", "M", "H", "K", "E"
                        TmpStr = TmpStr & ","
                        For J = 2 To (DGVGrid.ColumnCount - 1) Step 1
                            TmpStr = TmpStr & DGVGrid.Item(J, I).Value
                            If J <> DGVGrid.ColumnCount - 1 Then
                                TmpStr = TmpStr & ","
                            End If
                        Next J

                    Case "F", "?", "C"
                        TmpStr = TmpStr & ","
                        TmpStr = TmpStr & DGVGrid.Item(2, I).Value

                    Case "N", "Y"
                End Select

                DataLen2 = Len(TmpStr)
                For J = DataLen2 To 1 Step -1
                    If Not VB.Mid(TmpStr, J, 1) = "," Then Exit For
                Next J
                TmpStr = VB.Mid(TmpStr, 1, J)

                PrgData = PrgData & TmpStr & vbCrLf

                If VB.Mid(TmpStr, 3, 1) = "Y" Then Exit For

            Next I

        End If

        If Language = True Then
            StsBar1.Items.Item(0).Text = "プログラム送信中..."
        Else
            StsBar1.Items.Item(0).Text = "During the program download ..."
        End If

        ' SetProgram's Boolean result only chooses the message; the grid is left as it is either
        ' way, and all buttons except Stop are re-enabled afterwards.
        If SetProgram(PrgNo, PrgData) = False Then
            If Language = True Then
                MsgBox("プログラム送信エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items.Item(0).Text = "プログラム送信に失敗しました｡"
            Else
                MsgBox("Error occurred at downloading the program.", MsgBoxStyle.Critical, My.Application.Info.Title)
                StsBar1.Items.Item(0).Text = "Failed to download the program."
            End If
        Else
            If Language = True Then
                StsBar1.Items.Item(0).Text = "プログラム送信に成功しました｡"
            Else
                StsBar1.Items.Item(0).Text = "Succeeded in downloading the program."
            End If
        End If

        '各種ボタンを有効化
        CmdNewPrg.Enabled = True
        CmdRunPrg.Enabled = True
        CmdSavePrg.Enabled = True
        CmdLoadPrg.Enabled = True
        CmdStopPrg.Enabled = False

    End Sub

	Private Sub ComboPrgNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPrgNo.SelectedIndexChanged
        PrgNo = ComboPrgNo.SelectedIndex
	End Sub
	
	Private Sub frmProgram_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' CtsHoldingChkFlg is False while this form is loaded and stays False after it closes.
        CtsHoldingChkFlg = False
        MyBase.Dispose()
	End Sub
	
	''' <summary>
	''' When Language is False, captions and tooltips are switched to English; otherwise only the
	''' Japanese tooltips are set. It then selects program 0 and sets the starting button state. New
	''' is always available, Load and Run only when std_IsTestable is True, and Save and the Edit
	''' menus stay off until a grid has been prepared.
	''' </summary>
	Private Sub frmProgram_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		If Language = True Then
            ToolTip1.SetToolTip(CmdCreatePrg, "範囲・ピッチ指定に従いプログラムを作成します")
            ToolTip1.SetToolTip(CmdSavePrg, "画面に表示しているプログラムを送信します")
            ToolTip1.SetToolTip(CmdLoadPrg, "プログラムを呼び出します")
            ToolTip1.SetToolTip(CmdRunPrg, "プログラムを実行します")
            ToolTip1.SetToolTip(ComboPrgNo, "プログラム番号を指定します")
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
            ToolTip1.SetToolTip(CmdCreatePrg, "Create the program according to movement range and pitch")
            ToolTip1.SetToolTip(CmdSavePrg, "Download the program in the window")
            ToolTip1.SetToolTip(CmdLoadPrg, "Upload the program")
            ToolTip1.SetToolTip(CmdRunPrg, "Run the program")
            ToolTip1.SetToolTip(ComboPrgNo, "Select the number of program")
		End If
		
		' Selecting index 0 raises SelectedIndexChanged when the index actually changes, which
		' sets PrgNo; PrgNo is 0 by default either way.
		ComboPrgNo.SelectedIndex = 0
        StopPrgFlg = False

        'ボタンを初期設定
        CmdNewPrg.Enabled = True
        CmdSavePrg.Enabled = False     '送信はpgが読めているときのみ可能
		If std_IsTestable = True Then
			CmdLoadPrg.Enabled = True
			CmdRunPrg.Enabled = True
		Else
			CmdLoadPrg.Enabled = False
			CmdRunPrg.Enabled = False
		End If
		
        mnuEdit.Enabled = False
        ContextMenuStripEdit.Enabled = False

        FramePrgRun.Visible = False

        StsBar1.Items.Item(0).AutoSize = True
		StsBar1.Items.Item(0).Text = ""
		
		CmdStopPrg.Enabled = False
		
		CtsHoldingChkFlg = False
		
	End Sub
	
	''' <summary>
	''' Opening the Edit menu focuses the grid, whose CurrentCell and CurrentRow the edit commands
	''' act on.
	''' </summary>
	Sub mnuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click
        DGVGrid.Focus()
	End Sub

    ''' <summary>
    ''' Appends one blank row at the bottom and selects its first cell, refusing once RowCount
    ''' reaches MaxRowCount (1024). The new row gets no line number; Numbering fills column 0 again.
    ''' </summary>
    Sub mnuEditAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditAdd.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language = True Then
                MsgBox("これ以上行追加できません (最大" & CInt(MaxRowCount) & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer add a line. (Max " & CInt(MaxRowCount) & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Add()
        DGVGrid.Item(0, DGVGrid.RowCount - 1).Selected = True
    End Sub

    ''' <summary>
    ''' Marks the current row selected and puts the grid's selected content on the clipboard; the
    ''' paste handlers read it back as text split on tabs.
    ''' </summary>
    Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
        DGVGrid.CurrentRow.Selected = True
        Clipboard.SetDataObject(DGVGrid.GetClipboardContent)
    End Sub

    ''' <summary>
    ''' Always removes the current row, and the remaining line numbers are not renumbered
    ''' afterwards.
    ''' </summary>
    Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click

        ' Cutting is refused when two rows or fewer remain. The row is copied to the clipboard
        ' before removal, so it can be pasted back.
        If DGVGrid.RowCount <= 2 Then Exit Sub


        DGVGrid.CurrentRow.Selected = True

        Clipboard.SetDataObject(DGVGrid.GetClipboardContent)

        Dim MyRow As Integer
        MyRow = DGVGrid.CurrentRow.Index
        DGVGrid.Rows.RemoveAt(MyRow)

    End Sub

    ''' <summary>
    ''' Within the MaxRowCount limit, inserts a blank row at the current cell's row index, then
    ''' selects the first cell one row above the current cell's index. It then writes the clipboard
    ''' text, split on tabs, into the row of CurrentCell starting at column 0.
    ''' </summary>
    Sub mnuEditInPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInPaste.Click

        If DGVGrid.RowCount >= MaxRowCount Then
            If Language = True Then
                MsgBox("これ以上行挿入できません (最大" & CInt(MaxRowCount) & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CInt(MaxRowCount) & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        DGVGrid.Item(0, DGVGrid.CurrentCell.RowIndex - 1).Selected = True

        Dim TmpStr As String
        Dim TmpStrArray() As String
        Dim I As Integer

        TmpStr = Clipboard.GetText()

        TmpStrArray = VB.Split(TmpStr, vbTab)

        For I = 0 To UBound(TmpStrArray) Step 1
            DGVGrid.Item(I, DGVGrid.CurrentCell.RowIndex).Value = TmpStrArray(I)
        Next I

    End Sub

    ''' <summary>
    ''' Inserts one blank row at the current cell's row index, pushing that row and the ones below
    ''' it down, within the MaxRowCount limit; line numbers are not updated.
    ''' </summary>
    Sub mnuEditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInsert.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language = True Then
                MsgBox("これ以上行挿入できません (最大" & CInt(MaxRowCount) & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CInt(MaxRowCount) & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        DGVGrid.CurrentCell.Selected = True
    End Sub

    ''' <summary>
    ''' Rewrites column 0 as 1, 2, 3, ... for every row in order, so line numbers follow the current
    ''' row order after adds, inserts and cuts.
    ''' </summary>
    Sub mnuEditNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditNumber.Click

        Dim I As Short
		
        For I = 1 To DGVGrid.RowCount Step 1
            DGVGrid.Item(0, I - 1).Value = CStr(I)
        Next I
	End Sub

    ''' <summary>
    ''' Writes the clipboard text, split on tabs, into the current cell's row starting at column 0.
    ''' The first field therefore lands in the line-number column, and cells past the last field
    ''' keep their values.
    ''' </summary>
    Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click

        Dim TmpStr As String
        Dim TmpStrArray() As String
        Dim I As Integer

        TmpStr = Clipboard.GetText()

        TmpStrArray = VB.Split(TmpStr, vbTab)

        For I = 0 To UBound(TmpStrArray) Step 1
            DGVGrid.Item(I, DGVGrid.CurrentCell.RowIndex).Value = TmpStrArray(I)
        Next I

    End Sub

    ''' <summary>
    ''' Save is offered only when the grid has more than one row; this check runs each time the File
    ''' menu is clicked.
    ''' </summary>
    Sub mnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        If DGVGrid.RowCount > 1 Then
            'ファイル(&F) = Enabled
            mnuFileSave.Enabled = True
        Else
            'ファイル(&F) = Disabled
            mnuFileSave.Enabled = False
        End If
    End Sub

    Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
		' 終了
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a CSV written by mnuFileSave_Click into the grid. The file is read twice: once to
    ''' count lines so the grid can be sized, and again to fill it. The first line must begin with
    ''' "[Plan]", and each later line is split on commas and mapped to columns exactly as
    ''' CmdLoadPrg_Click does. On success editing and sending are enabled; errors close the file and
    ''' report the error number and text.
    ''' </summary>
    Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click

		Dim InitializeFileName As String

        ' Makes sure the initial directory ends with a backslash whether or not DirectoryPath
        ' already has one.
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            InitializeFileName = My.Application.Info.DirectoryPath
        Else
            InitializeFileName = My.Application.Info.DirectoryPath & "\"
        End If

        Dim TextStr As String
        Dim TextStr2 As String

        If Language = True Then
            TextStr = "テキストファイル"
            TextStr2 = "すべてのファイル"
        Else
            TextStr = "Text Files"
            TextStr2 = "All Files"
        End If

        With CDl1Open
            .FileName = ""
            .Filter = TextStr & "(*.CSV)|*.CSV|" & TextStr2 & "(*.*)|*.*"
            If Language = True Then
                .Title = "開く"
            Else
                .Title = "Open"
            End If
            .InitialDirectory = InitializeFileName
            .DefaultExt = "*.CSV"
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True
            ' Cancelling returns before any file is opened or the grid is touched.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End With

        Dim TmpStr As String
        Dim TmpFileNo, RowCnt As Short
        Dim I As Short

        On Error GoTo EventErrorTrap

        ' FreeFile gives an unused file number, and the same number is reused for the second open
        ' after the first FileClose.
        TmpFileNo = FreeFile()

        FileOpen(TmpFileNo, CDl1Open.FileName, OpenMode.Input)

        RowCnt = 0
        Do While Not EOF(TmpFileNo)
            TmpStr = LineInput(TmpFileNo)
            RowCnt = RowCnt + 1
        Loop

        FileClose(TmpFileNo)

        ' One line is the "[Plan]" header, so a file with the header and 5 program lines gives 5
        ' rows; a header-only file gives 0 and returns with the grid unchanged.
        RowCnt = RowCnt - 1

        If RowCnt = 0 Then Exit Sub

        '行数分のテーブルを作成
        ReadyDGVGrid(RowCnt)

        ' Reopened to read from the start again; the header line is read and checked before any
        ' data line.
        FileOpen(TmpFileNo, CDl1Open.FileName, OpenMode.Input)
        TmpStr = LineInput(TmpFileNo)

        If Not VB.Mid(TmpStr, 1, 6) = "[Plan]" Then
            '無効なファイル
            If Language = True Then
                MsgBox("無効なファイルです。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("It is invalid file.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            FileClose(TmpFileNo)
            Exit Sub
        End If

        RowCnt = 0

        ' RowCnt restarts at 0 and indexes grid rows while lines are read until EOF; the counting
        ' pass sized the grid to one row per line after the header.
        Do While Not EOF(TmpFileNo)

            TmpStr = LineInput(TmpFileNo)

            Dim TmpStrArray() As String
            TmpStrArray = VB.Split(TmpStr, Delimiter)

            If Mode_Ctl = True Then

                Dim u As Short
                u = 0
                For I = 0 To 5
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next

                u = 10
                For I = 6 To 9
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next

                u = 18
                For I = 10 To 11
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next

            Else
                Dim u As Short
                u = 0
                For I = 0 To DGVGrid.ColumnCount - 1
                    If u > UBound(TmpStrArray) Then
                        Exit For
                    Else
                        DGVGrid.Item(I, RowCnt).Value = TmpStrArray(u)
                    End If
                    u = u + 1
                Next
            End If

            RowCnt = RowCnt + 1

        Loop

        FileClose(TmpFileNo)

        mnuEdit.Enabled = True
        ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True

        Exit Sub

EventErrorTrap:

        FileClose(TmpFileNo)

        MsgBox("[frmProgram mnuFileOpen_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' Writes the grid to the CSV file chosen in the save dialog: a "[Plan]" header line, which
    ''' mnuFileOpen_Click requires, then one line per row. Unlike CmdSavePrg_Click, every row is
    ''' written, trailing empty fields are kept, and columns are not selected by pattern.
    ''' </summary>
    Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click

        On Error Resume Next
		
		Dim InitializeFileName As String
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            InitializeFileName = My.Application.Info.DirectoryPath
        Else
            InitializeFileName = My.Application.Info.DirectoryPath & "\"
        End If

        Dim TextStr As String
        Dim TextStr2 As String
        If Language = True Then
            TextStr = "テキストファイル"
            TextStr2 = "すべてのファイル"
        Else
            TextStr = "Text Files"
            TextStr2 = "All Files"
        End If

        With CDl1Save
            .FileName = ""
            .Filter = TextStr & "(*.CSV)|*.CSV|" & TextStr2 & "(*.*)|*.*"
            If Language = True Then
                .Title = "保存"
            Else
                .Title = "Save"
            End If
            .InitialDirectory = InitializeFileName
            .DefaultExt = "*.CSV"
            .OverwritePrompt = True 
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End With

        Dim TmpStr As String
        Dim TmpFileNo As Short
        Dim I As Short, J As Short
		
		' From here on, errors close the file and show the error number and text instead of being
		' ignored as they were during dialog setup.
		On Error GoTo EventErrorTrap
		
		TmpFileNo = FreeFile()
		
		FileOpen(TmpFileNo, CDl1Save.FileName, OpenMode.Output) ' TmpFileNo 番号でファイルを出力用に開く

        PrintLine(TmpFileNo, "[Plan]")

        For I = 0 To DGVGrid.RowCount - 1 Step 1
            TmpStr = ""
            ' Mode_Ctl rows use the same 20-field layout as CmdSavePrg_Click, with fields 6–9 and
            ' 14–17 empty, so loading maps every column back to the same place. Rows in the other
            ' layout join all columns with commas.
            If Mode_Ctl = True Then
                For J = 0 To 5
                    TmpStr = TmpStr & DGVGrid.Item(J, I).Value & ","
                Next J
                TmpStr = TmpStr & ",,,,"
                For J = 6 To 9
                    TmpStr = TmpStr & DGVGrid.Item(J, I).Value & ","
                Next J
                TmpStr = TmpStr & ",,,,"
                TmpStr = TmpStr & DGVGrid.Item(10, I).Value & ","
                TmpStr = TmpStr & DGVGrid.Item(11, I).Value

            Else

                For J = 0 To DGVGrid.ColumnCount - 1
                    TmpStr = TmpStr & DGVGrid.Item(J, I).Value
                    If J <> DGVGrid.ColumnCount - 1 Then
                        TmpStr = TmpStr & ","
                    End If
                Next J

            End If

            PrintLine(TmpFileNo, TmpStr)
        Next I
		
		FileClose(TmpFileNo)
		Exit Sub
		
EventErrorTrap: 

        FileClose(TmpFileNo)
		
		MsgBox("[frmProgram mnuFileSave_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' Picks the grid layout for the current mode: 12 columns through ReadyDGVGrid_SHOT when
    ''' Mode_Ctl is True, 16 columns through ReadyDGVGrid_HIT otherwise. RowCnt is passed on
    ''' unchanged.
    ''' </summary>
    Private Sub ReadyDGVGrid(ByRef RowCnt As Short)
        If Mode_Ctl = True Then
            ReadyDGVGrid_SHOT(RowCnt)
        Else
            ReadyDGVGrid_HIT(RowCnt)
        End If
    End Sub

    ''' <summary>
    ''' Sets up the 16-column layout with RowCnt rows. Existing values are blanked before the
    ''' resize, because rows kept by the new RowCount would otherwise still show old data. Column 0
    ''' is numbered 1 to RowCnt and cell (1, 0) is selected, so RowCnt must be at least 1.
    ''' </summary>
    Private Sub ReadyDGVGrid_HIT(ByRef RowCnt As Short)

        Dim H As Short
        Dim ColMax As Short
        Dim I As Short, J As Short

        With DGVGrid

            For I = 0 To .RowCount - 1
                For J = 0 To .ColumnCount - 1
                    .Item(J, I).Value = ""
                Next J
            Next I

            ' Users cannot add, delete, reorder or resize rows and columns directly; changes to
            ' the row count go through the Edit commands.
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False


            ColMax = 16
            H = RowCnt
            .ColumnCount = ColMax
            .RowCount = H
            .Columns(0).Width = 73
            .Columns(1).Width = 95
            For I = 2 To 9
                .Columns(I).Width = 100
            Next I
            For I = 10 To 13
                .Columns(I).Width = 85
            Next I
            .Columns(14).Width = 100
            .Columns(15).Width = 100

            ' Sorting is turned off so that clicking a header cannot reorder program lines.
            For Each HCol As DataGridViewColumn In .Columns
                HCol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            If Language = True Then
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "運転パターン"
                .Columns(2).HeaderText = "1軸指示値"
                .Columns(3).HeaderText = "2軸指示値"
                .Columns(4).HeaderText = "3軸指示値"
                .Columns(5).HeaderText = "4軸指示値"
                .Columns(6).HeaderText = "補間指示値1"
                .Columns(7).HeaderText = "補間指示値2"
                .Columns(8).HeaderText = "補間指示値3"
                .Columns(9).HeaderText = "補間指示値4"
                .Columns(10).HeaderText = "1軸速度"
                .Columns(11).HeaderText = "2軸速度"
                .Columns(12).HeaderText = "3軸速度"
                .Columns(13).HeaderText = "4軸速度"
                .Columns(14).HeaderText = "出力"
                .Columns(15).HeaderText = "待ち時間(0.1S)"
            Else
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating pattern"
                .Columns(2).HeaderText = "1-axis value"
                .Columns(3).HeaderText = "2-axis value"
                .Columns(4).HeaderText = "3-axis value"
                .Columns(5).HeaderText = "4-axis value"
                .Columns(6).HeaderText = "Interpolation 1"
                .Columns(7).HeaderText = "Interpolation 2"
                .Columns(8).HeaderText = "Interpolation 3"
                .Columns(9).HeaderText = "Interpolation 4"
                .Columns(10).HeaderText = "1-axis speed"
                .Columns(11).HeaderText = "2-axis speed"
                .Columns(12).HeaderText = "3-axis speed"
                .Columns(13).HeaderText = "4-axis speed"
                .Columns(14).HeaderText = "Output instruction"
                .Columns(15).HeaderText = "Wait time (0.1S)"
            End If

            For I = 1 To H
                DGVGrid.Item(0, I - 1).Value = CStr(I)
            Next I

            DGVGrid.Item(1, 0).Selected = True
            DGVGrid.FirstDisplayedScrollingRowIndex = 0
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Same setup as ReadyDGVGrid_HIT but with 12 columns: line number, pattern, four axis values,
    ''' four speeds, output and wait time. Sort mode is not changed in this layout.
    ''' </summary>
    Private Sub ReadyDGVGrid_SHOT(ByRef RowCnt As Short)

        Dim H As Short
        Dim ColMax As Short
        Dim I As Short, J As Short

        With DGVGrid
            For I = 0 To .RowCount - 1
                For J = 0 To .ColumnCount - 1
                    .Item(J, I).Value = ""
                Next J
            Next I

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False

            ColMax = 12
            H = RowCnt
            .ColumnCount = ColMax
            .RowCount = H
            .Columns(0).Width = 73
            .Columns(1).Width = 95
            For I = 2 To 5
                .Columns(I).Width = 100
            Next I
            For I = 6 To 9
                .Columns(I).Width = 85
            Next I
            .Columns(10).Width = 100
            .Columns(11).Width = 100

            If Language = True Then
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

            For I = 1 To H
                DGVGrid.Item(0, I - 1).Value = CStr(I)
            Next I

            DGVGrid.Item(1, 0).Selected = True
            DGVGrid.FirstDisplayedScrollingRowIndex = 0
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Generates a program in the grid from PrgPrm. Pitch1Cnt and Pitch2Cnt are the step counts
    ''' Length / Pitch, and stay 0 when the pitch is 0. The quotient is converted to Short on
    ''' assignment, which rounds rather than truncates. Every generated line puts its pattern in
    ''' column 1 and its values in columns 2–6, and the last row always gets "99".
    ''' </summary>
    Private Sub CreatePrg()

        Dim TmpStr As String
        Dim I As Short
        Dim String0 As String
        Dim Pitch1Cnt, Pitch2Cnt As Short
        Dim lRowCnt As Short
        lRowCnt = 0

        ' PrgPrm.Wait as text, reused in column 6 of the start row and of every stepping row.
        TmpStr = CType(PrgPrm.Wait, String)

        If PrgPrm.Pitch1 <> 0 Then
            Pitch1Cnt = PrgPrm.Length1 / PrgPrm.Pitch1
        End If

        If PrgPrm.Pitch2 <> 0 Then
            Pitch2Cnt = PrgPrm.Length2 / PrgPrm.Pitch2
        End If

        ' One start row, Pitch1Cnt step rows and the closing row. For example, Length1 = 100 and
        ' Pitch1 = 10 give Pitch1Cnt = 10 and lRowCnt = 12: row 0 start, rows 1–10 steps, row 11
        ' closing "99".
        If PrgPrm.Length1 <> 0 And PrgPrm.Length2 = 0 Then
            lRowCnt = 1 + Pitch1Cnt + 1
        End If

        If PrgPrm.Length1 = 0 And PrgPrm.Length2 <> 0 Then
            lRowCnt = 1 + Pitch2Cnt + 1
        End If

        ' With both lengths set, the rows are: start, "F", Pitch1Cnt steps, return, one Pitch2
        ' step, "N", Pitch1Cnt steps, and the closing row, i.e. 2 × Pitch1Cnt + 6. For Pitch1Cnt =
        ' 3 that is 12 rows: 0, 1, 2–4, 5, 6, 7, 8–10 and 11.
        If PrgPrm.Length1 <> 0 And PrgPrm.Length2 <> 0 Then
            lRowCnt = 2 + Pitch1Cnt + 1 + 1 + 1 + Pitch1Cnt + 1
        End If

        '行数分のテーブルを作成
        ReadyDGVGrid(lRowCnt)

        Dim RowCnt As Short

        ' Row 0 is the same in every case: pattern "0", zeros in columns 2 and 3, "0M", "3" and
        ' the wait value.
        RowCnt = 0
        DGVGrid.Item(1, RowCnt).Value = "0"
        DGVGrid.Item(2, RowCnt).Value = "0"
        DGVGrid.Item(3, RowCnt).Value = "0"
        DGVGrid.Item(4, RowCnt).Value = "0M"
        DGVGrid.Item(5, RowCnt).Value = "3"
        DGVGrid.Item(6, RowCnt).Value = TmpStr

        If PrgPrm.Length1 <> 0 And PrgPrm.Length2 = 0 Then

            String0 = CType(PrgPrm.Pitch1, String)

            ' Rows 1 to Pitch1Cnt each carry Pitch1 in column 2 and 0 in column 3.
            For I = 1 To Pitch1Cnt Step 1
                RowCnt = 0 + I
                DGVGrid.Item(1, RowCnt).Value = "0"
                DGVGrid.Item(2, RowCnt).Value = String0
                DGVGrid.Item(3, RowCnt).Value = "0"
                DGVGrid.Item(4, RowCnt).Value = "0M"
                DGVGrid.Item(5, RowCnt).Value = "3"
                DGVGrid.Item(6, RowCnt).Value = TmpStr

            Next I

        End If

        If PrgPrm.Length1 = 0 And PrgPrm.Length2 <> 0 Then

            String0 = CType(PrgPrm.Pitch2, String)

            ' Same as the Length1-only block, but with Pitch2 in column 3 and 0 in column 2.
            For I = 1 To Pitch2Cnt Step 1
                RowCnt = 0 + I
                DGVGrid.Item(1, RowCnt).Value = "0"
                DGVGrid.Item(2, RowCnt).Value = "0"
                DGVGrid.Item(3, RowCnt).Value = String0
                DGVGrid.Item(4, RowCnt).Value = "0M"
                DGVGrid.Item(5, RowCnt).Value = "3"
                DGVGrid.Item(6, RowCnt).Value = TmpStr
            Next I

        End If

        If PrgPrm.Length1 <> 0 And PrgPrm.Length2 <> 0 Then

            ' Row 1 holds "F" with Pitch2Cnt in column 2, and the first block of Pitch1 rows
            ' follows from row 2.
            RowCnt = 1
            DGVGrid.Item(1, RowCnt).Value = "F"
            DGVGrid.Item(2, RowCnt).Value = CType(Pitch2Cnt, String)
            DGVGrid.Item(3, RowCnt).Value = "0"
            DGVGrid.Item(4, RowCnt).Value = "0S"
            DGVGrid.Item(5, RowCnt).Value = "0"
            DGVGrid.Item(6, RowCnt).Value = "0"


            String0 = CType(PrgPrm.Pitch1, String)
            For I = 1 To Pitch1Cnt Step 1
                RowCnt = RowCnt + 1
                DGVGrid.Item(1, RowCnt).Value = "0"
                DGVGrid.Item(2, RowCnt).Value = String0
                DGVGrid.Item(3, RowCnt).Value = "0"
                DGVGrid.Item(4, RowCnt).Value = "0M"
                DGVGrid.Item(5, RowCnt).Value = "3"
                DGVGrid.Item(6, RowCnt).Value = TmpStr
            Next I

            ' Return row: column 2 is minus Length1 written as text, for example "-100", with "0S"
            ' and a wait of "0".
            RowCnt = RowCnt + 1
            DGVGrid.Item(1, RowCnt).Value = "0"
            DGVGrid.Item(2, RowCnt).Value = "-" + CType(PrgPrm.Length1, String)
            DGVGrid.Item(3, RowCnt).Value = "0"
            DGVGrid.Item(4, RowCnt).Value = "0S"
            DGVGrid.Item(5, RowCnt).Value = "3"
            DGVGrid.Item(6, RowCnt).Value = "0"

            ' One Pitch2 row in column 3, then an "N" row and a second block of Pitch1 rows;
            ' RowCnt keeps counting on from the first block.
            RowCnt = RowCnt + 1
            DGVGrid.Item(1, RowCnt).Value = "0"
            DGVGrid.Item(2, RowCnt).Value = "0"
            DGVGrid.Item(3, RowCnt).Value = CType(PrgPrm.Pitch2, String)
            DGVGrid.Item(4, RowCnt).Value = "0M"
            DGVGrid.Item(5, RowCnt).Value = "3"
            DGVGrid.Item(6, RowCnt).Value = TmpStr

            RowCnt = RowCnt + 1
            DGVGrid.Item(1, RowCnt).Value = "N"
            DGVGrid.Item(2, RowCnt).Value = "0"
            DGVGrid.Item(3, RowCnt).Value = "0"
            DGVGrid.Item(4, RowCnt).Value = "0S"
            DGVGrid.Item(5, RowCnt).Value = "0"
            DGVGrid.Item(6, RowCnt).Value = "0"
            String0 = CType(PrgPrm.Pitch1, String)
            For I = 1 To Pitch1Cnt Step 1
                RowCnt = RowCnt + 1
                DGVGrid.Item(1, RowCnt).Value = "0"
                DGVGrid.Item(2, RowCnt).Value = String0
                DGVGrid.Item(3, RowCnt).Value = "0"
                DGVGrid.Item(4, RowCnt).Value = "0M"
                DGVGrid.Item(5, RowCnt).Value = "3"
                DGVGrid.Item(6, RowCnt).Value = TmpStr

            Next I

        End If

        ' The closing row is addressed from lRowCnt rather than RowCnt, so it is the final grid
        ' row whichever case ran.
        RowCnt = lRowCnt - 1
        DGVGrid.Item(1, RowCnt).Value = "99"
        DGVGrid.Item(2, RowCnt).Value = "0"
        DGVGrid.Item(3, RowCnt).Value = "0"
        DGVGrid.Item(4, RowCnt).Value = "0S"
        DGVGrid.Item(5, RowCnt).Value = "0"
        DGVGrid.Item(6, RowCnt).Value = "0"

    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditAdd_Click, with the same MaxRowCount check and the new row left
    ''' unnumbered.
    ''' </summary>
    Private Sub ToolStripMenuItemEditAdd_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditAdd.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language = True Then
                MsgBox("これ以上行追加できません (最大" & CInt(MaxRowCount) & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer add a line. (Max " & CInt(MaxRowCount) & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Add()
        DGVGrid.Item(0, DGVGrid.RowCount - 1).Selected = True
    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditInsert_Click: inserts a blank row at the current cell's row
    ''' index within the MaxRowCount limit.
    ''' </summary>
    Private Sub ToolStripMenuItemEditInsert_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditInsert.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language = True Then
                MsgBox("これ以上行挿入できません (最大" & CInt(MaxRowCount) & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CInt(MaxRowCount) & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        DGVGrid.CurrentCell.Selected = True
    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditDelete_Click, with the same two-row floor and the row copied to
    ''' the clipboard before it is removed.
    ''' </summary>
    Private Sub ToolStripMenuItemEditDelete_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditDelete.Click
        If DGVGrid.RowCount <= 2 Then Exit Sub


        DGVGrid.CurrentRow.Selected = True

        Clipboard.SetDataObject(DGVGrid.GetClipboardContent)

        Dim MyRow As Integer
        MyRow = DGVGrid.CurrentRow.Index
        DGVGrid.Rows.RemoveAt(MyRow)
    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditCopy_Click.
    ''' </summary>
    Private Sub ToolStripMenuItemEditCopy_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditCopy.Click
        DGVGrid.CurrentRow.Selected = True
        Clipboard.SetDataObject(DGVGrid.GetClipboardContent)
    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditPaste_Click: tab-separated clipboard fields go into the current
    ''' cell's row from column 0.
    ''' </summary>
    Private Sub ToolStripMenuItemEditPaste_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditPaste.Click
        Dim TmpStr As String
        Dim TmpStrArray() As String
        Dim I As Integer

        TmpStr = Clipboard.GetText()
        TmpStrArray = VB.Split(TmpStr, vbTab)

        For I = 0 To UBound(TmpStrArray) Step 1
            DGVGrid.Item(I, DGVGrid.CurrentCell.RowIndex).Value = TmpStrArray(I)
        Next I
    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditInPaste_Click, with the same MaxRowCount check, insertion and
    ''' paste into the row of CurrentCell.
    ''' </summary>
    Private Sub ToolStripMenuItemEditInPaste_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditInPaste.Click
        If DGVGrid.RowCount >= MaxRowCount Then
            If Language = True Then
                MsgBox("これ以上行挿入できません (最大" & CInt(MaxRowCount) & "行)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CInt(MaxRowCount) & " lines)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        DGVGrid.Rows.Insert(DGVGrid.CurrentCell.RowIndex)
        DGVGrid.Item(0, DGVGrid.CurrentCell.RowIndex - 1).Selected = True

        Dim TmpStr As String
        Dim TmpStrArray() As String
        Dim I As Integer

        TmpStr = Clipboard.GetText()
        TmpStrArray = VB.Split(TmpStr, vbTab)

        For I = 0 To UBound(TmpStrArray) Step 1
            DGVGrid.Item(I, DGVGrid.CurrentCell.RowIndex).Value = TmpStrArray(I)
        Next I
    End Sub

    ''' <summary>
    ''' Context-menu twin of mnuEditNumber_Click: renumbers column 0 from 1 in row order.
    ''' </summary>
    Private Sub ToolStripMenuItemEditNumber_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditNumber.Click
        Dim I As Short

        For I = 1 To DGVGrid.RowCount Step 1
            DGVGrid.Item(0, I - 1).Value = CStr(I)
        Next I
    End Sub

End Class
