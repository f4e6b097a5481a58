' Edits device programs as rows of a grid. It uploads a program from the connected device into the
' grid, sends the grid back, starts, stops, initializes and erases programs, and reads and writes
' the grid as a comma-separated file with a "[Plan]" header. Every device action is dispatched on
' tMode_Ctl to one of three dialects: ESP, G_CODE, or any other value, which takes the SHOT/HIT
' routines. PrgNo is the program number every transfer, run, init and erase call receives. Before
' filling, each grid-building path sizes and clears the grid through ReadyDGVGrid. Device actions
' disable the action buttons on entry and re-enable them on exit, and the form's load and close
' move SHOT/HIT devices into and out of program mode.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Relies on module-level state that is shown here only through its use: Language picks Japanese or
''' English text, StopPrgFlg carries a stop request into a running method, frmCreatePrgFlg and
''' PrgPrm carry the create dialog's result, and Act_Flg is reset after every init and erase.
''' </summary>
Friend Class FrmProgram
    Inherits System.Windows.Forms.Form

    'プログラム行枚数
    Const ROWH As Short = 320
    'プログラム行間区切り
    Const Delimiter As String = ","

    ''' <summary>
    ''' Load sets this to 1. After that, ComboPrgNo sets it to SelectedIndex + 1 for ENSO100 and
    ''' HIT, and NumericUDPrgNo sets it to its value for ESP and G_CODE.
    ''' </summary>
    Dim PrgNo As Short
    ''' <summary>
    ''' Upper bound checked by the Add, Insert and insert-paste handlers of both menus: once
    ''' RowCount reaches 1024 they show a message and add nothing.
    ''' </summary>
    Dim MaxRowCount As Short = 1024

    ''' <summary>
    ''' Read by every dispatcher and by ReadyDGVGrid. eCarType.ESP and eCarType.G_CODE get their own
    ''' routines and grid layout, and any other value takes the SHOT/HIT path. Load already reads
    ''' it, so it has to be set before the form is shown.
    ''' </summary>
    Public tMode_Ctl As Integer

    ''' <summary>
    ''' Shows the range dialog modally and then acts on the shared frmCreatePrgFlg it leaves behind:
    ''' 1 builds a stepping program through CreatePrg, 2 prepares ten blank rows, and any other
    ''' value changes nothing on the form.
    ''' </summary>
    Private Sub CmdCreatePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCreatePrg.Click
        'プログラム範囲設定フォームをモーダル表示
        frmCreatePrg.ShowDialog()

        If (frmCreatePrgFlg = 1) Then
            'プログラム範囲設定のOKが押されたときは
            CreatePrg()
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラムを作成しました｡"
            Else
                Me.StsBar1.Items(0).Text = "Created the program."
            End If
            Me.CmdSavePrg.Enabled = True
        End If

        If (frmCreatePrgFlg = 2) Then
            Dim tRowCnt As Short
            'プログラム範囲設定の行新規作成のOKが押されたときは
            tRowCnt = 10
            ' Ten rows, the same count the New button uses; ReadyDGVGrid numbers them 1 to 10 in
            ' column 0 and leaves the other cells empty.
            ReadyDGVGrid(tRowCnt)
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム編集欄を作成しました｡"
            Else
                Me.StsBar1.Items(0).Text = "Created the lines to edit the program."
            End If
            Me.CmdSavePrg.Enabled = True
        End If

        ' The Edit menu and its context menu stay locked until the grid has been built by one of
        ' the two OK outcomes.
        If (frmCreatePrgFlg = 1) Or (frmCreatePrgFlg = 2) Then
            'プログラム範囲設定のOKもしくは行新規作成のOKが押されたときは
            Me.mnuEdit.Enabled = True
            Me.ContextMenuStripEdit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads program PrgNo from a SHOT/HIT device into the grid. The program number is set and edit
    ''' mode entered before GetProgram2 is called. Finally leaves edit mode on every exit path,
    ''' including when entering it failed.
    ''' </summary>
    Private Sub CmdLoadPrg_SHOT_HIT()
        Dim ProData As String
        Dim StrBuf() As String, vCol As Short

        ProData = ""
        Try
            ' The four action buttons are disabled while the device is busy, so no second command
            ' can start; Finally turns them all back on.
            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False

            'プログラム番号を設定する
            If Not ProgramNumber(PrgNo) Then
                ' Each failure shows its own message and then throws. The Catch block therefore
                ' adds a second, generic error box, and the success text at the end of the method
                ' is skipped.
                If (Language = True) Then
                    MsgBox("プログラム番号を設定できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not set the program-number.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
                Throw New Exception()
            End If

            If Not InEditProgram() Then
                If (Language = True) Then
                    MsgBox("編集モードへ移行できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not switch to Edit mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
                Throw New Exception()
            End If

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム呼出中..."
            Else
                Me.StsBar1.Items(0).Text = "During the program upload ..."
            End If
            '編集モードから現在のEnso100 RobotのプログラムをPCへ転送する
            Call GetProgram2(PrgNo, ProData)

            '行数数え
            Dim tCrlf As String
            Dim tCrlfLen As Short
            Dim tCnt As Short
            Dim tInStr As Integer
            Dim tStr As Integer
            ' The line break is the first kind found: CRLF wins, then a lone CR, then a lone LF,
            ' so "A,1" & vbLf & "B,2" & vbLf uses LF with length 1. With no break at all the
            ' method leaves early. That Exit Sub still passes through Finally, which re-enables
            ' every button including Save and leaves edit mode, and no success text is shown.
            If InStr(ProData, vbCrLf) <> 0 Then
                tCrlf = vbCrLf
                tCrlfLen = 2
            ElseIf (InStr(ProData, vbCr) <> 0) Then
                tCrlf = vbCr
                tCrlfLen = 1
            ElseIf (InStr(ProData, vbLf) <> 0) Then
                tCrlf = vbLf
                tCrlfLen = 1
            Else
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = False
                CmdLoadPrg.Enabled = True
                Exit Sub
            End If

            ' The first pass only counts breaks, so the grid can be sized before it is filled.
            ' Text after the last break is neither counted nor loaded: "A" & vbCrLf & "B" gives
            ' one row holding A.
            tCnt = 0
            tInStr = 1
            Do While (tInStr <= Len(ProData))
                tStr = InStr(tInStr, ProData, tCrlf)
                If (tStr = 0) Then Exit Do
                tCnt = tCnt + 1
                tInStr = tStr + tCrlfLen
            Loop
            If (tCnt = 0) Then
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = False
                CmdLoadPrg.Enabled = True
                Exit Sub
            End If

            ' ReadyDGVGrid clears and resizes the grid to exactly one row per counted line and
            ' writes 1, 2, 3 and so on into column 0.
            Call ReadyDGVGrid(tCnt)

            ' The second pass walks the same breaks again, and tCnt now serves as the target row
            ' index, starting at row 0.
            tCnt = 0
            tInStr = 1
            Do While (tInStr <= Len(ProData))
                tStr = InStr(tInStr, ProData, tCrlf)
                If (tStr = 0) Then Exit Do
                ' Each line is split on commas, and its fields go into columns 1 onward, so the
                ' line number in column 0 stays. For "M,10,20", columns 1 to 3 get M, 10 and 20.
                ' Fields beyond the last column are dropped, and columns past the field count stay
                ' empty from ReadyDGVGrid.
                StrBuf = Split(Mid(ProData, tInStr, tStr - tInStr), Delimiter)
                For vCol = 0 To Me.DGVGrid.ColumnCount - 2
                    If (vCol <= UBound(StrBuf)) Then
                        Me.DGVGrid(vCol + 1, tCnt).Value = StrBuf(vCol)
                    End If
                Next
                tCnt = tCnt + 1
                tInStr = tStr + tCrlfLen
            Loop
        Catch ex As Exception
            ' Inside a VB Catch block, Err reflects the caught exception, so the box shows its
            ' number and description. The label reads CmdLoadPrg_Click in all three loaders.
            MsgBox("[frmProgram CmdLoadPrg_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Exit Sub
        Finally
            ' Runs after success, after each early Exit Sub and after the Catch, so the editing
            ' menus and all four action buttons end enabled whatever the outcome.
            Me.mnuEdit.Enabled = True
            Me.ContextMenuStripEdit.Enabled = True
            CmdSavePrg.Enabled = True
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdLoadPrg.Enabled = True

            '編集モード終了
            If Not OutEditProgram() Then
                If (Language = True) Then
                    MsgBox("編集モードを終了できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not exit Edit mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
            End If

        End Try

        ' Reached only when the Try block runs to its end; every Exit Sub above leaves the method
        ' before this point.
        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを取得しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Uploaded the program."
        End If
    End Sub

    ''' <summary>
    ''' ESP loader. It neither sets the program number nor enters edit mode; it passes PrgNo
    ''' straight to GetProgram2_ESP, and its Finally only restores the controls. Parsing is the same
    ''' two-pass count-then-fill scheme as in the SHOT/HIT loader.
    ''' </summary>
    Private Sub CmdLoadPrg_ESP()
        Dim ProData As String
        Dim StrBuf() As String, vCol As Short

        ProData = ""
        Try
            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム呼出中..."
            Else
                Me.StsBar1.Items(0).Text = "During the program upload ..."
            End If
            '編集モードから現在のプログラムをPCへ転送する
            Call GetProgram2_ESP(PrgNo, ProData)

            '行数数え
            Dim tCrlf As String
            Dim tCrlfLen As Short
            Dim tCnt As Short
            Dim tInStr As Integer
            Dim tStr As Integer
            ' Same break choice as in the SHOT/HIT loader. The early exit when no break is found
            ' still runs Finally, so Save and the menus end enabled.
            If InStr(ProData, vbCrLf) <> 0 Then
                tCrlf = vbCrLf
                tCrlfLen = 2
            ElseIf (InStr(ProData, vbCr) <> 0) Then
                tCrlf = vbCr
                tCrlfLen = 1
            ElseIf (InStr(ProData, vbLf) <> 0) Then
                tCrlf = vbLf
                tCrlfLen = 1
            Else
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = False
                CmdLoadPrg.Enabled = True
                Exit Sub
            End If

            ' Counting pass. A found break guarantees at least one iteration counts it, and
            ' anything after the last break is ignored.
            tCnt = 0
            tInStr = 1
            Do While (tInStr <= Len(ProData))
                tStr = InStr(tInStr, ProData, tCrlf)
                If (tStr = 0) Then Exit Do
                tCnt = tCnt + 1
                tInStr = tStr + tCrlfLen
            Loop
            If (tCnt = 0) Then
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = False
                CmdLoadPrg.Enabled = True
                Exit Sub
            End If

            ' For ESP, ReadyDGVGrid builds the layout with eDataGridViewColumns.ESP columns, so
            ' that count limits how many fields per line are kept.
            Call ReadyDGVGrid(tCnt)

            tCnt = 0
            tInStr = 1
            Do While (tInStr <= Len(ProData))
                tStr = InStr(tInStr, ProData, tCrlf)
                If (tStr = 0) Then Exit Do
                ' Fields fill columns 1 onward, exactly as in the SHOT/HIT loader; column 0 keeps
                ' the number ReadyDGVGrid wrote.
                StrBuf = Split(Mid(ProData, tInStr, tStr - tInStr), Delimiter)
                For vCol = 0 To Me.DGVGrid.ColumnCount - 2
                    If (vCol <= UBound(StrBuf)) Then
                        Me.DGVGrid(vCol + 1, tCnt).Value = StrBuf(vCol)
                    End If
                Next
                tCnt = tCnt + 1
                tInStr = tStr + tCrlfLen
            Loop
        Catch ex As Exception
            ' The label still names CmdLoadPrg_Click; Err carries the caught exception's number
            ' and description.
            MsgBox("[frmProgram CmdLoadPrg_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Exit Sub
        Finally
            ' No edit mode is left here because the ESP loader never entered one.
            Me.mnuEdit.Enabled = True
            Me.ContextMenuStripEdit.Enabled = True
            CmdSavePrg.Enabled = True
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdLoadPrg.Enabled = True
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを取得しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Uploaded the program."
        End If
    End Sub
    ''' <summary>
    ''' G_CODE loader. Apart from calling GetProgram2_GCODE and getting the G_CODE grid layout from
    ''' ReadyDGVGrid, it matches the ESP loader step for step.
    ''' </summary>
    Private Sub CmdLoadPrg_GCODE()
        Dim ProData As String
        Dim StrBuf() As String, vCol As Short

        ProData = ""
        Try
            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム呼出中..."
            Else
                Me.StsBar1.Items(0).Text = "During the program upload ..."
            End If
            '編集モードから現在のプログラムをPCへ転送する
            Call GetProgram2_GCODE(PrgNo, ProData)

            '行数数え
            Dim tCrlf As String
            Dim tCrlfLen As Short
            Dim tCnt As Short
            Dim tInStr As Integer
            Dim tStr As Integer
            ' Break detection and the early-exit behaviour are the same as in the other two
            ' loaders.
            If InStr(ProData, vbCrLf) <> 0 Then
                tCrlf = vbCrLf
                tCrlfLen = 2
            ElseIf (InStr(ProData, vbCr) <> 0) Then
                tCrlf = vbCr
                tCrlfLen = 1
            ElseIf (InStr(ProData, vbLf) <> 0) Then
                tCrlf = vbLf
                tCrlfLen = 1
            Else
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = False
                CmdLoadPrg.Enabled = True
                Exit Sub
            End If

            tCnt = 0
            tInStr = 1
            Do While (tInStr <= Len(ProData))
                tStr = InStr(tInStr, ProData, tCrlf)
                If (tStr = 0) Then Exit Do
                tCnt = tCnt + 1
                tInStr = tStr + tCrlfLen
            Loop
            If (tCnt = 0) Then
                CmdNewPrg.Enabled = True
                CmdRunPrg.Enabled = True
                CmdSavePrg.Enabled = False
                CmdLoadPrg.Enabled = True
                Exit Sub
            End If

            ' For G_CODE, ReadyDGVGrid uses eDataGridViewColumns.GCODE as the column count.
            Call ReadyDGVGrid(tCnt)

            tCnt = 0
            tInStr = 1
            Do While (tInStr <= Len(ProData))
                tStr = InStr(tInStr, ProData, tCrlf)
                If (tStr = 0) Then Exit Do
                StrBuf = Split(Mid(ProData, tInStr, tStr - tInStr), Delimiter)
                For vCol = 0 To Me.DGVGrid.ColumnCount - 2
                    If (vCol <= UBound(StrBuf)) Then
                        Me.DGVGrid(vCol + 1, tCnt).Value = StrBuf(vCol)
                    End If
                Next
                tCnt = tCnt + 1
                tInStr = tStr + tCrlfLen
            Loop
        Catch ex As Exception
            ' A thrown exception ends here; the grid keeps whatever rows were filled before the
            ' failure.
            MsgBox("[frmProgram CmdLoadPrg_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Exit Sub
        Finally
            ' Buttons and menus are restored on every path; G_CODE loading has no edit mode to
            ' leave.
            Me.mnuEdit.Enabled = True
            Me.ContextMenuStripEdit.Enabled = True
            CmdSavePrg.Enabled = True
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdLoadPrg.Enabled = True
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを取得しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Uploaded the program."
        End If
    End Sub
    ''' <summary>
    ''' Any tMode_Ctl other than ESP or G_CODE, including ENSO100 and HIT, uses the SHOT/HIT loader.
    ''' </summary>
    Private Sub CmdLoadPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLoadPrg.Click
        If (tMode_Ctl = eCarType.ESP) Then
            CmdLoadPrg_ESP()
        ElseIf (tMode_Ctl = eCarType.G_CODE) Then
            CmdLoadPrg_GCODE()
        Else
            CmdLoadPrg_SHOT_HIT()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with ten numbered blank rows in the current dialect's layout, unlocks
    ''' editing and Save, and clears the status text. Nothing is sent to the device.
    ''' </summary>
    Private Sub CmdNewPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNewPrg.Click
        Dim tRowCnt As Short

        tRowCnt = 10

        ReadyDGVGrid(tRowCnt)

        Me.mnuEdit.Enabled = True
        Me.ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True

        Me.StsBar1.Items(0).Text = ""
    End Sub

    ''' <summary>
    ''' Starts program PrgNo on a SHOT/HIT device and reports how the run ended. StopPrgFlg is
    ''' cleared first so that a request left over from an earlier run is not taken as one made
    ''' during this run.
    ''' </summary>
    Private Sub CmdRunPrg_SHOT_HIT()
        StopPrgFlg = False

        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        ' Stop is the only action button left enabled. Its handler only sets StopPrgFlg, which is
        ' examined once StartProgram2 returns.
        CmdStopPrg.Enabled = True
        FramePrgRun.Visible = True

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "...プログラム実行中です｡"
        Else
            Me.StsBar1.Items(0).Text = "...Running the program"
        End If
        ' A false return means the run could not be started: the buttons are restored, Stop is
        ' disabled again and the method leaves.
        If Not StartProgram2(PrgNo) Then
            If (Language = True) Then
                MsgBox("プログラム実行エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "プログラム実行に失敗しました｡"
            Else
                MsgBox("Error occurred at running the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "Failed to run the program."
            End If
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            Exit Sub
        End If

        ' A stop requested during the run is acted on here by sending StopProgram2. Buttons, the
        ' run frame and the flag are reset whether that call succeeds or fails; only the status
        ' text differs.
        If (StopPrgFlg) Then
            If Not StopProgram2() Then
                If (Language = True) Then
                    MsgBox("プログラム停止エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                    Me.StsBar1.Items(0).Text = "プログラム停止に失敗しました｡"
                Else
                    MsgBox("Error occurred at stopping the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                    Me.StsBar1.Items(0).Text = "Failed to stop the program."
                End If
            Else
                If (Language = True) Then
                    Me.StsBar1.Items(0).Text = "プログラム停止しました｡"
                Else
                    Me.StsBar1.Items(0).Text = "Stopped the program."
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
            ' No stop was requested, so the run is reported as finished.
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム実行を終了しました｡"
            Else
                Me.StsBar1.Items(0).Text = "Finished running the program."
            End If
        End If
    End Sub

    ''' <summary>
    ''' ESP counterpart of the SHOT/HIT run, using StartProgram2_ESP and StopProgram2_ESP with the
    ''' same flag handling and button states.
    ''' </summary>
    Private Sub CmdRunPrg_ESP()
        StopPrgFlg = False

        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        CmdStopPrg.Enabled = True
        FramePrgRun.Visible = True


        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "...プログラム実行中です｡"
        Else
            Me.StsBar1.Items(0).Text = "...Running the program"
        End If
        ' Failure to start restores the buttons and leaves; the stop flag is not consulted.
        If Not StartProgram2_ESP(PrgNo) Then
            If (Language = True) Then
                MsgBox("プログラム実行エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "プログラム実行に失敗しました｡"
            Else
                MsgBox("Error occurred at running the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "Failed to run the program."
            End If
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            Exit Sub
        End If

        ' The stop request is checked only after StartProgram2_ESP has returned.
        If (StopPrgFlg) Then
            If Not StopProgram2_ESP() Then
                If (Language = True) Then
                    MsgBox("プログラム停止エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                    Me.StsBar1.Items(0).Text = "プログラム停止に失敗しました｡"
                Else
                    MsgBox("Error occurred at stopping the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                    Me.StsBar1.Items(0).Text = "Failed to stop the program."
                End If
            Else
                If (Language = True) Then
                    Me.StsBar1.Items(0).Text = "プログラム停止しました｡"
                Else
                    Me.StsBar1.Items(0).Text = "Stopped the program."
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
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム実行を終了しました｡"
            Else
                Me.StsBar1.Items(0).Text = "Finished running the program."
            End If
        End If
    End Sub
    ''' <summary>
    ''' G_CODE counterpart of the run, using StartProgram2_GCODE and StopProgram2_GCODE with the
    ''' same sequence.
    ''' </summary>
    Private Sub CmdRunPrg_GCODE()
        StopPrgFlg = False

        CmdNewPrg.Enabled = False
        CmdRunPrg.Enabled = False
        CmdSavePrg.Enabled = False
        CmdLoadPrg.Enabled = False
        CmdStopPrg.Enabled = True
        FramePrgRun.Visible = True


        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "...プログラム実行中です｡"
        Else
            Me.StsBar1.Items(0).Text = "...Running the program"
        End If
        ' Failure to start restores the buttons and leaves without checking for a stop request.
        If Not StartProgram2_GCODE(PrgNo) Then
            If (Language = True) Then
                MsgBox("プログラム実行エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "プログラム実行に失敗しました｡"
            Else
                MsgBox("Error occurred at running the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "Failed to run the program."
            End If
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            Exit Sub
        End If

        ' If Stop was pressed, StopProgram2_GCODE is sent and the flag is cleared afterwards.
        If (StopPrgFlg) Then
            If Not StopProgram2_GCODE() Then
                If (Language = True) Then
                    MsgBox("プログラム停止エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                    Me.StsBar1.Items(0).Text = "プログラム停止に失敗しました｡"
                Else
                    MsgBox("Error occurred at stopping the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                    Me.StsBar1.Items(0).Text = "Failed to stop the program."
                End If
            Else
                If (Language = True) Then
                    Me.StsBar1.Items(0).Text = "プログラム停止しました｡"
                Else
                    Me.StsBar1.Items(0).Text = "Stopped the program."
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
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム実行を終了しました｡"
            Else
                Me.StsBar1.Items(0).Text = "Finished running the program."
            End If
        End If
    End Sub
    ''' <summary>
    ''' Dispatch on tMode_Ctl; ENSO100, HIT and any other value not listed take the SHOT/HIT run.
    ''' </summary>
    Private Sub CmdRunPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRunPrg.Click
        If (tMode_Ctl = eCarType.ESP) Then
            CmdRunPrg_ESP()
        ElseIf (tMode_Ctl = eCarType.G_CODE) Then
            CmdRunPrg_GCODE()
        Else
            CmdRunPrg_SHOT_HIT()
        End If
    End Sub

    ''' <summary>
    ''' Only records the request. The running method reads StopPrgFlg after its start call returns
    ''' and then sends its dialect's stop command.
    ''' </summary>
    Private Sub CmdStopPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStopPrg.Click
        StopPrgFlg = True
    End Sub

    ''' <summary>
    ''' Sends the grid to a SHOT/HIT device as program PrgNo. Rows become comma-separated lines
    ''' ending in CR LF until a stop row is met, and the whole text goes out in one
    ''' SetProgram2_SHOT_HIT call while the device is in edit mode.
    ''' </summary>
    Private Sub CmdSavePrg_SHOT_HIT()
        ' StrBuf is a Short that is never assigned, so it stays 0 and the stop test below reads
        ' column 0.
        Dim ProData As String, PrgLine As Short, StrBuf As Short, GetSub As Short

        Try
            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False

            'プログラム番号を設定する
            If Not ProgramNumber(PrgNo) Then
                If (Language = True) Then
                    MsgBox("プログラム番号を設定できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not set the program-number.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
                Throw New Exception()
            End If

            If Not InEditProgram() Then
                If (Language = True) Then
                    MsgBox("編集モードへ移行できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not switch to Edit mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
                Throw New Exception()
            End If

            '編集モードに現在のPCのプログラムをEnso100 Robotへ転送する
            Dim StrTmp As String

            ProData = ""
            ' Each line starts with column 0 and the upper-cased column 1, joined by a comma, so
            ' row 3 with "m" gives "3,M".
            For PrgLine = 0 To Me.DGVGrid.RowCount - 1
                StrTmp = ""
                StrTmp = StrTmp & Me.DGVGrid(0, PrgLine).Value & ","
                StrTmp = StrTmp & UCase(Me.DGVGrid(1, PrgLine).Value)
                ' The first row whose column 0 is empty, a single space or END ends the program,
                ' and neither that row nor any below it is sent. A grid whose first row has an
                ' empty column 0 sends an empty text.
                If (UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "END" Or _
                    UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "" Or _
                    UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = " ") Then
                    Exit For
                End If
                ' Parameters from column 2 on are appended, each after a comma, up to the first
                ' empty or single-space cell; later cells in the row are ignored even if filled.
                ' Row 3 with M, 10, an empty cell and 20 gives "3,M,10".
                For GetSub = 2 To Me.DGVGrid.ColumnCount - 1
                    If (Me.DGVGrid(GetSub, PrgLine).Value = "" Or _
                    Me.DGVGrid(GetSub, PrgLine).Value = " ") Then
                        Exit For
                    End If
                    StrTmp = StrTmp & ","
                    StrTmp = StrTmp & Me.DGVGrid(GetSub, PrgLine).Value
                Next GetSub
                Dim i As Short
                ' Trailing commas are removed by scanning back to the last non-comma character. An
                ' empty column 1 leaves one, so "3," becomes "3". A line made only of commas ends
                ' the scan with i at 0 and becomes empty.
                For i = Len(StrTmp) To 1 Step -1
                    If Mid(StrTmp, i, 1) <> "," Then
                        Exit For
                    End If
                Next i
                StrTmp = Mid(StrTmp, 1, i)

                ' Every line, the last one included, ends in CR LF, the break the loaders look for
                ' first.
                ProData = ProData & StrTmp & Chr(13) & Chr(10)
            Next PrgLine
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム送信中..."
            Else
                Me.StsBar1.Items(0).Text = "During the program download ..."
            End If

            ' A false return is turned into an exception so that the Catch block reports the send
            ' failure.
            If Not SetProgram2_SHOT_HIT(PrgNo, ProData) Then
                Throw New Exception()
            End If

        Catch ex As Exception
            ' Every failure ends here, including the program-number and edit-mode failures that
            ' already showed their own box. Finally runs before the Exit Sub takes effect, and the
            ' success text is skipped.
            If (Language = True) Then
                MsgBox("プログラム送信エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "プログラム送信に失敗しました｡"
            Else
                MsgBox("Error occurred at downloading the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "Failed to download the program."
            End If
            Exit Sub
        Finally
            ' The buttons come back on every path, and OutEditProgram is sent even when entering
            ' edit mode failed.
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False

            '編集モード終了
            If Not OutEditProgram() Then
                If (Language = True) Then
                    MsgBox("編集モードを終了できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not exit Edit mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
            End If
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラム送信に成功しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Succeeded in downloading the program."
        End If
    End Sub

    ''' <summary>
    ''' ESP send. InEditProgram_ESP takes the program number itself, and its failure is reported as
    ''' the program already being stored. Only the upper-cased column 1 of each row is sent.
    ''' </summary>
    Private Sub CmdSavePrg_ESP()
        ' StrBuf is never assigned here either, so the stop test reads column 0.
        Dim ProData As String, PrgLine As Short, StrBuf As Short

        Try
            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False

            ' A false return shows the already-saved message and throws, so the generic send-error
            ' box follows in Catch.
            If Not InEditProgram_ESP(PrgNo) Then
                If (Language = True) Then
                    MsgBox("すでにプログラムが保存されているため、保存に失敗しました。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Saving failed because the program has already been saved.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
                Throw New Exception()
            End If


            '編集モードに現在のPCのプログラムをCARへ転送する
            Dim StrTmp As String

            ProData = ""
            For PrgLine = 0 To Me.DGVGrid.RowCount - 1
                StrTmp = ""
                ' Column 0's line number is not part of the line, so a row with "5" and "g01"
                ' sends "G01".
                StrTmp = StrTmp & UCase(Me.DGVGrid(1, PrgLine).Value)
                ' Same stop rule as the SHOT/HIT sender: a column 0 that is empty, a single space
                ' or END ends the text before that row.
                If (UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "END" Or _
                    UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "" Or _
                    UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = " ") Then
                    Exit For
                End If

                Dim i As Short
                ' Trailing commas are trimmed from the code text; a cell holding only commas
                ' becomes an empty line.
                For i = Len(StrTmp) To 1 Step -1
                    If Mid(StrTmp, i, 1) <> "," Then
                        Exit For
                    End If
                Next i
                StrTmp = Mid(StrTmp, 1, i)

                ' Lines end in CR LF, matching the break the ESP loader prefers.
                ProData = ProData & StrTmp & Chr(13) & Chr(10)
            Next PrgLine
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム送信中..."
            Else
                Me.StsBar1.Items(0).Text = "During the program download ..."
            End If
            ' Any false return becomes an exception handled by the shared send-error reporting.
            If Not SetProgram2_ESP(PrgNo, ProData) Then
                Throw New Exception()
            End If

        Catch ex As Exception
            If (Language = True) Then
                MsgBox("プログラム送信エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "プログラム送信に失敗しました｡"
            Else
                MsgBox("Error occurred at downloading the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "Failed to download the program."
            End If
            Exit Sub
        Finally
            ' OutEditProgram_ESP is sent on every path, even when InEditProgram_ESP failed.
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False

            '編集モード終了
            If Not OutEditProgram_ESP() Then
                If (Language = True) Then
                    MsgBox("編集モードを終了できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not exit Edit mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
            End If
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラム送信に成功しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Succeeded in downloading the program."
        End If
    End Sub

    ''' <summary>
    ''' G_CODE send. It is the same as the ESP send except for the edit-mode calls,
    ''' SetProgram2_GCODE and a different stop rule.
    ''' </summary>
    Private Sub CmdSavePrg_GCODE()
        Dim ProData As String, PrgLine As Short, StrBuf As Short

        Try
            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False

            ' Failure is reported with the same already-saved message as in the ESP sender.
            If Not InEditProgram_GCODE(PrgNo) Then
                If (Language = True) Then
                    MsgBox("すでにプログラムが保存されているため、保存に失敗しました。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Saving failed because the program has already been saved.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
                Throw New Exception()
            End If


            '編集モードに現在のPCのプログラムをCARへ転送する
            Dim StrTmp As String

            ProData = ""
            For PrgLine = 0 To Me.DGVGrid.RowCount - 1
                StrTmp = ""
                StrTmp = StrTmp & UCase(Me.DGVGrid(1, PrgLine).Value)
                ' Column 0 ends the text when it is empty, a single space or "%". A "%" in row 0
                ' does not stop the loop: with "%" in column 0 of rows 0 and 4, rows 0 to 3 are
                ' sent. An empty column 0 in row 0 sends nothing.
                If (UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "" Or _
                    UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = " " Or
                    UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "%") Then
                    ' The "%" exemption applies only when PrgLine is 0; the empty and single-space
                    ' cases end the text on any row.
                    If Not (UCase(Me.DGVGrid(StrBuf, PrgLine).Value) = "%" AndAlso PrgLine = 0) Then
                        Exit For
                    End If
                End If

                Dim i As Short
                For i = Len(StrTmp) To 1 Step -1
                    If Mid(StrTmp, i, 1) <> "," Then
                        Exit For
                    End If
                Next i
                StrTmp = Mid(StrTmp, 1, i)

                ProData = ProData & StrTmp & Chr(13) & Chr(10)
            Next PrgLine
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラム送信中..."
            Else
                Me.StsBar1.Items(0).Text = "During the program download ..."
            End If
            ' The whole text is sent in one SetProgram2_GCODE call; a false return is reported in
            ' Catch.
            If Not SetProgram2_GCODE(PrgNo, ProData) Then
                Throw New Exception()
            End If

        Catch ex As Exception
            If (Language = True) Then
                MsgBox("プログラム送信エラー", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "プログラム送信に失敗しました｡"
            Else
                MsgBox("Error occurred at downloading the program.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Me.StsBar1.Items(0).Text = "Failed to download the program."
            End If
            Exit Sub
        Finally
            ' OutEditProgram_GCODE is sent on every path after the buttons are restored.
            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False

            '編集モード終了
            If Not OutEditProgram_GCODE() Then
                If (Language = True) Then
                    MsgBox("編集モードを終了できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                Else
                    MsgBox("Could not exit Edit mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
                End If
            End If
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラム送信に成功しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Succeeded in downloading the program."
        End If
    End Sub
    ''' <summary>
    ''' Dispatch on tMode_Ctl; values other than ESP or G_CODE use the SHOT/HIT sender.
    ''' </summary>
    Private Sub CmdSavePrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSavePrg.Click
        If (tMode_Ctl = eCarType.ESP) Then
            CmdSavePrg_ESP()
        ElseIf (tMode_Ctl = eCarType.G_CODE) Then
            CmdSavePrg_GCODE()
        Else
            CmdSavePrg_SHOT_HIT()
        End If
    End Sub

    ''' <summary>
    ''' Only ENSO100 and HIT take the number from the combo, whose first entry is program 1, so
    ''' SelectedIndex 4 gives PrgNo 5.
    ''' </summary>
    Private Sub ComboPrgNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPrgNo.SelectedIndexChanged
        If (tMode_Ctl = eCarType.ENSO100 OrElse tMode_Ctl = eCarType.HIT) Then
            PrgNo = ComboPrgNo.SelectedIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' Disposes the form from its own FormClosing event, so a closed instance cannot be shown
    ''' again.
    ''' </summary>
    Private Sub FrmProgram_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Sets language text, the initial program number and control states, then switches SHOT/HIT
    ''' devices into program mode. If that switch fails, the form closes itself.
    ''' </summary>
    Private Sub FrmProgram_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If (Language = True) Then
            ToolTip1.SetToolTip(CmdCreatePrg, "範囲・ピッチ指定に従いプログラムを作成します")
            ToolTip1.SetToolTip(CmdSavePrg, "画面に表示しているプログラムを送信します")
            ToolTip1.SetToolTip(CmdLoadPrg, "プログラムを呼び出します")
            ToolTip1.SetToolTip(CmdRunPrg, "プログラムを実行します")
            ' The tooltip choice follows Mode_Ctl, the same variable that picks visible controls
            ' below, while every device action follows tMode_Ctl.
            If (Mode_Ctl = ModeType.MODE_ENSO100) OrElse (Mode_Ctl = ModeType.MODE_HIT) Then
                ToolTip1.SetToolTip(ComboPrgNo, "プログラム番号を指定します")
            Else
                ToolTip1.SetToolTip(NumericUDPrgNo, "プログラム番号を指定します")
            End If
        Else
            Me.Text = "Programs"
            Me.mnuFile.Text = "File"
            Me.mnuFileOpen.Text = "Open"
            Me.mnuFileSave.Text = "Save"
            Me.mnuFileExit.Text = "Exit"
            Me.mnuEdit.Text = "Edit"
            Me.mnuEditAdd.Text = "Add"
            Me.mnuEditInsert.Text = "Insert"
            Me.mnuEditDelete.Text = "Cut"
            Me.mnuEditCopy.Text = "Copy"
            Me.mnuEditPaste.Text = "Paste"
            Me.mnuEditInPaste.Text = "InsertPaste"
            Me.mnuEditNumber.Text = "Numbering"
            Me.CmdNewPrg.Text = "New program"
            Me.CmdSavePrg.Text = "Download program"
            Me.CmdLoadPrg.Text = "Upload program"
            Me.CmdRunPrg.Text = "Start program"
            Me.CmdStopPrg.Text = "Stop program"
            Me.CmdDelPrg.Text = "Erase program"
            Me.FramePrgRun.Text = "Program run"
            ToolTip1.SetToolTip(CmdCreatePrg, "Create the program according to movement range and pitch")
            ToolTip1.SetToolTip(CmdSavePrg, "Download the program in the window")
            ToolTip1.SetToolTip(CmdLoadPrg, "Upload the program")
            ToolTip1.SetToolTip(CmdRunPrg, "Run the program")
            If (Mode_Ctl = ModeType.MODE_ENSO100) OrElse (Mode_Ctl = ModeType.MODE_HIT) Then
                ToolTip1.SetToolTip(ComboPrgNo, "Select the number of program")
            Else
                ToolTip1.SetToolTip(NumericUDPrgNo, "Select the number of program")
            End If
        End If

        ' These assignments may raise the change handlers, which set PrgNo only for their own
        ' dialect; the direct assignment below sets 1 for every dialect.
        Me.ComboPrgNo.SelectedIndex = 0
        Me.NumericUDPrgNo.Value = 1
        PrgNo = 1

        StopPrgFlg = False

        '各ボタンの有効・無効制御
        CmdNewPrg.Enabled = True
        CmdSavePrg.Enabled = False
        ' When std_IsTestable is false, Upload and Start start disabled. The Finally blocks of the
        ' device actions later set both to enabled.
        If (std_IsTestable = True) Then
            CmdLoadPrg.Enabled = True
            CmdRunPrg.Enabled = True
        Else
            '実験不可のときは強制的にボタンを無効にする
            CmdLoadPrg.Enabled = False
            CmdRunPrg.Enabled = False
        End If
        ' The editing menus stay locked until a grid is created, loaded, opened or started new.
        Me.mnuEdit.Enabled = False
        Me.ContextMenuStripEdit.Enabled = False
        FramePrgRun.Visible = False
        StsBar1.Items(0).AutoSize = True
        StsBar1.Items(0).Text = ""
        CmdStopPrg.Enabled = False

        ' ENSO100 and HIT pick the program from the combo and can generate a program. Other modes
        ' use the spinner and get the Erase button.
        If (Mode_Ctl = ModeType.MODE_ENSO100) OrElse (Mode_Ctl = ModeType.MODE_HIT) Then
            ComboPrgNo.Visible = True
            NumericUDPrgNo.Visible = False
            CmdDelPrg.Visible = False
            ' CreatePrg fills the SHOT/HIT grid layout only; Init is offered in every dialect.
            CmdCreatePrg.Visible = True
            CmdIniPrg.Visible = True
        Else
            ComboPrgNo.Visible = False
            NumericUDPrgNo.Visible = True
            CmdDelPrg.Visible = True
            CmdCreatePrg.Visible = False
            CmdIniPrg.Visible = True
        End If

        'ホストモードからプログラムモードへ移行する
        If (tMode_Ctl <> eCarType.ESP) AndAlso (tMode_Ctl <> eCarType.G_CODE) AndAlso (InProgram() = False) Then
            If (Language = True) Then
                MsgBox("プログラムモードへ移行できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("Could not switch to Program mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            ' Only SHOT/HIT dialects reach this point; ESP and G_CODE never switch modes on open
            ' or close.
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Load: SHOT/HIT devices are returned to host mode on close. A failure only shows a
    ''' message; e.Cancel is left unset, so the form still closes.
    ''' </summary>
    Private Sub FrmProgram_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If (tMode_Ctl <> eCarType.ESP) AndAlso tMode_Ctl <> eCarType.G_CODE AndAlso (OutProgram() = False) Then
            If (Language = True) Then
                MsgBox("ホストモードへ移行できませんでした。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("Could not switch to Host mode.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            ' Leaving here has no effect on the close; the message is the only result of the
            ' failure.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves keyboard focus to the grid when the Edit menu is clicked.
    ''' </summary>
    Public Sub MnuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click
        Me.DGVGrid.Focus()
    End Sub

    ''' <summary>
    ''' Appends one blank row at the bottom and selects its column 0. The row gets no line number
    ''' until Numbering is used.
    ''' </summary>
    Public Sub MnuEditAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditAdd.Click
        If (Me.DGVGrid.RowCount >= MaxRowCount) Then
            If (Language = True) Then
                MsgBox("これ以上行追加できません (最大" & CStr(MaxRowCount) & "行)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("You can no longer add a line. (Max " & CStr(MaxRowCount) & " lines)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        ' AllowUserToAddRows is false, so the added row is a real row that counts toward RowCount
        ' and is saved.
        Me.DGVGrid.Rows.Add()

        Me.DGVGrid(0, Me.DGVGrid.RowCount - 1).Selected = True
    End Sub

    ''' <summary>
    ''' Selects the whole current row and puts the grid's selection on the clipboard, the text that
    ''' Paste and insert-paste later split on tabs.
    ''' </summary>
    Public Sub MnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
        Me.DGVGrid.CurrentRow.Selected = True

        System.Windows.Forms.Clipboard.SetDataObject(Me.DGVGrid.GetClipboardContent)
    End Sub

    Public Sub MnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click
        Dim i As Integer

        ' Nothing is cut while the grid holds only one row. Otherwise the current row is
        ' copied to the clipboard first and then removed, so it can be pasted back.
        If (Me.DGVGrid.RowCount = 1) Then
        Else
            ' Selecting the current row makes GetClipboardContent capture exactly that row before
            ' it is removed.
            Me.DGVGrid.CurrentRow.Selected = True

            System.Windows.Forms.Clipboard.SetDataObject(Me.DGVGrid.GetClipboardContent)

            ' The index is read after copying, because RemoveAt needs the position of the row that
            ' was copied.
            i = Me.DGVGrid.CurrentRow.Index

            Me.DGVGrid.Rows.RemoveAt(i)
        End If
    End Sub

    ''' <summary>
    ''' Inserts a blank row above the current one and fills it from the clipboard. It is subject to
    ''' the same 1024-row cap as Add.
    ''' </summary>
    Public Sub MnuEditInPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInPaste.Click
        If (Me.DGVGrid.RowCount >= MaxRowCount) Then
            If (Language = True) Then
                MsgBox("これ以上行挿入できません (最大" & CStr(MaxRowCount) & "行)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CStr(MaxRowCount) & " lines)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        Dim StrBuf() As String
        Dim sCol As Integer, tRow As Integer

        ' The new row goes in at the current index, and the code relies on the current cell moving
        ' down with its row. With the current cell in row 3, the blank row lands at 3, the old row
        ' becomes 4, and tRow is 3.
        Me.DGVGrid.Rows.Insert(Me.DGVGrid.CurrentCell.RowIndex)
        tRow = Me.DGVGrid.CurrentCell.RowIndex - 1
        Me.DGVGrid(0, tRow).Selected = True

        ' The clipboard text is split on tabs and written from column 0 onward into the new
        ' row. An empty clipboard gives a single empty field, which clears only column 0.
        StrBuf = Split(System.Windows.Forms.Clipboard.GetText, vbTab)

        ' Fields are written from column 0, so the clipboard must not hold more tab-separated
        ' fields than the grid has columns.
        For sCol = 0 To UBound(StrBuf)
            Me.DGVGrid.Item(sCol, tRow).Value = StrBuf(sCol)
        Next
    End Sub

    ''' <summary>
    ''' Inserts a blank row at the current position, pushing the current row down one place; the cap
    ''' check comes first.
    ''' </summary>
    Public Sub MnuEditInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditInsert.Click
        If (Me.DGVGrid.RowCount >= MaxRowCount) Then
            If (Language = True) Then
                MsgBox("これ以上行挿入できません (最大" & CStr(MaxRowCount) & "行)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CStr(MaxRowCount) & " lines)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        ' Numbers in column 0 are not shifted; Numbering rewrites them afterwards if needed.
        Me.DGVGrid.Rows.Insert(Me.DGVGrid.CurrentCell.RowIndex)
        Me.DGVGrid.CurrentCell.Selected = True
    End Sub

    ''' <summary>
    ''' Rewrites column 0 with 1 to RowCount in grid order, so numbers are consecutive again after
    ''' inserts and deletes: five rows get 1 to 5.
    ''' </summary>
    Public Sub MnuEditNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditNumber.Click
        Dim i As Short
        '行番号を再設定する
        For i = 1 To Me.DGVGrid.RowCount
            Me.DGVGrid(0, i - 1).Value = CStr(i)
        Next i
    End Sub

    ''' <summary>
    ''' Overwrites the current row from column 0 with the tab-separated clipboard text. It adds no
    ''' row, so no cap check is needed.
    ''' </summary>
    Public Sub MnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
        Dim StrBuf() As String
        Dim sCol As Integer

        ' An empty clipboard splits into one empty field, which clears only column 0 of the
        ' current row.
        StrBuf = Split(System.Windows.Forms.Clipboard.GetText, vbTab)

        For sCol = 0 To UBound(StrBuf)
            Me.DGVGrid.Item(sCol, Me.DGVGrid.CurrentCell.RowIndex).Value = StrBuf(sCol)
        Next
    End Sub

    ''' <summary>
    ''' Runs when the File menu opens: Save is offered only when the grid holds more than one row.
    ''' </summary>
    Public Sub MnuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFile.Click
        If Me.DGVGrid.RowCount > 1 Then
            Me.mnuFileSave.Enabled = True
        Else
            Me.mnuFileSave.Enabled = False
        End If
    End Sub

    Public Sub MnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the grid from a file. The first line must begin with "[Plan]", and each later line
    ''' becomes one row split on commas into columns from 0, so column 0 comes from the file rather
    ''' than being renumbered.
    ''' </summary>
    Public Sub MnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        Dim DefaultDir As String
        ' Makes the starting folder end in exactly one backslash, whether or not the application
        ' path already has one.
        If (VB.Right(My.Application.Info.DirectoryPath, 1) = "\") Then
            DefaultDir = My.Application.Info.DirectoryPath
        Else
            DefaultDir = My.Application.Info.DirectoryPath & "\"
        End If
        Dim Filter_String As String
        Dim Filter_String_all As String
        If (Language = True) Then
            Filter_String = "テキストファイル"
            Filter_String_all = "すべてのファイル"
        Else
            Filter_String = "Text Files"
            Filter_String_all = "All Files"
        End If

        Dim hFile As Short, LineIn As String, RowCnt As Short
        Dim ColCnt As Short, StrBuf() As String, CopyCol As Short

        With Me.CDl1Open
            .FileName = ""
            ' The first filter entry lists .CSV files and the second lists all files.
            .Filter = Filter_String & "(*.CSV)|*.CSV|" & Filter_String_all & "(*.*)|*.*"
            If (Language = True) Then
                .Title = "開く"
            Else
                .Title = "Open"
            End If
            .InitialDirectory = DefaultDir
            .DefaultExt = "*.CSV"
            .ShowReadOnly = False
            .CheckFileExists = True
            .CheckPathExists = True


            ' Cancel leaves before any file is touched, so the grid is unchanged.
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' OK button was pressed.
            Else
                Exit Sub
            End If
        End With

        ' From here on, any runtime error jumps to the handler, which closes the file number and
        ' shows the error.
        On Error GoTo mnuFileOpen_Err
        hFile = FreeFile()
        FileOpen(hFile, Me.CDl1Open.FileName, OpenMode.Input)

        '行数数え
        RowCnt = 0
        ' The first pass counts every line, the header included, then closes the file so it can be
        ' reopened from the start.
        Do While (Not EOF(hFile))
            LineInput(hFile)
            RowCnt = RowCnt + 1
        Loop
        FileClose(hFile)
        ' The header is not a row: "[Plan]" plus three lines gives RowCnt 3. A file holding only
        ' the header returns here without a message.
        RowCnt = RowCnt - 1
        If RowCnt = 0 Then Exit Sub

        ' The grid is resized before the header is checked, so an invalid file still leaves the
        ' grid cleared to the file's row count.
        Call ReadyDGVGrid(RowCnt)

        FileOpen(hFile, Me.CDl1Open.FileName, OpenMode.Input)
        LineIn = LineInput(hFile)
        ' Only the first six characters are compared, so a header such as "[Plan] extra" also
        ' passes.
        If (Mid(LineIn, 1, 6) <> "[Plan]") Then
            If (Language = True) Then
                MsgBox("無効なファイルです。", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("It is invalid file.", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            FileClose(hFile)
            Exit Sub
        End If
        RowCnt = 0
        Do While (Not EOF(hFile))
            LineIn = LineInput(hFile)
            ' Fields fill columns from 0: "7,M,10" sets columns 0 to 2, and fields beyond the last
            ' column are dropped. CopyCol advances with ColCnt, so the two always match when used.
            StrBuf = Split(LineIn, ",")
            CopyCol = 0
            For ColCnt = 0 To Me.DGVGrid.ColumnCount - 1
                If (ColCnt <= UBound(StrBuf)) Then
                    Me.DGVGrid(ColCnt, RowCnt).Value = StrBuf(CopyCol)
                    CopyCol = CopyCol + 1
                End If
            Next
            RowCnt = RowCnt + 1
        Loop
        FileClose(hFile)
        ' Editing and Save unlock only after a successful read, not after an invalid header.
        Me.mnuEdit.Enabled = True
        Me.ContextMenuStripEdit.Enabled = True
        CmdSavePrg.Enabled = True
        Exit Sub

' Reached from any runtime error after the dialog. The same file number is closed before the error
' is shown.
mnuFileOpen_Err:
        FileClose(hFile)
        MsgBox("[frmProgram mnuFileOpen_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + 0, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' Writes the grid in the format Open reads: a "[Plan]" line, then every row with all its
    ''' columns joined by commas, empty cells included.
    ''' </summary>
    Public Sub MnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        ' Errors while setting up the dialog are skipped. Resume Next is replaced by the handler
        ' once a file has been chosen.
        On Error Resume Next
        Dim hFile As Short, LineOut As String
        Dim ColCnt As Short, RowCnt As Short
        Dim DefaultDir As String
        If (VB.Right(My.Application.Info.DirectoryPath, 1) = "\") Then
            DefaultDir = My.Application.Info.DirectoryPath
        Else
            DefaultDir = My.Application.Info.DirectoryPath & "\"
        End If
        Dim Filter_String As String
        Dim Filter_String_all As String
        If (Language = True) Then
            Filter_String = "テキストファイル"
            Filter_String_all = "すべてのファイル"
        Else
            Filter_String = "Text Files"
            Filter_String_all = "All Files"
        End If
        With CDl1Save
            .FileName = ""
            .Filter = Filter_String & "(*.CSV)|*.CSV|" & Filter_String_all & "(*.*)|*.*"
            If (Language = True) Then
                .Title = "保存"
            Else
                .Title = "Save"
            End If
            .InitialDirectory = DefaultDir
            .DefaultExt = "*.CSV"
            .OverwritePrompt = True
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' ShowDialog returns OK if user selects a valid file.
            Else
                Exit Sub
            End If
        End With

        ' From here a failure closes the file and reports the error instead of being skipped.
        On Error GoTo mnuFileSave_Err

        ' Commits an edit still in progress, so the value being typed is written to the file
        ' rather than the old one.
        If (Me.DGVGrid.IsCurrentCellDirty) Then
            'データを確定する
            Me.DGVGrid.CommitEdit( _
                    DataGridViewDataErrorContexts.Commit)
        End If

        hFile = FreeFile()
        ' OpenMode.Output replaces any existing file; the dialog's OverwritePrompt has already
        ' asked the user.
        FileOpen(hFile, CDl1Save.FileName, OpenMode.Output)

        PrintLine(hFile, "[Plan]")

        ' Every row is written, with no stop at an END or empty row. A three-column row with 2, M
        ' and an empty cell becomes "2,M,".
        For RowCnt = 0 To Me.DGVGrid.RowCount - 1
            LineOut = ""
            For ColCnt = 0 To Me.DGVGrid.ColumnCount - 1
                LineOut = LineOut & Me.DGVGrid(ColCnt, RowCnt).Value
                If (ColCnt <> Me.DGVGrid.ColumnCount - 1) Then
                    LineOut = LineOut & ","
                End If
            Next ColCnt
            PrintLine(hFile, LineOut)
        Next RowCnt

        FileClose(hFile)
        Exit Sub

mnuFileSave_Err:
        FileClose(hFile)
        MsgBox("[frmProgram mnuFileSave_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + 0, My.Application.Info.Title)
    End Sub

    ''' <summary>
    ''' Every controller except ESP and G_CODE gets the 17-column OBDETO layout. RowCnt must be at
    ''' least 1 in every layout because row 0 is selected after the resize.
    ''' </summary>
    Private Sub ReadyDGVGrid(ByRef RowCnt As Short)
        If (tMode_Ctl = eCarType.ESP) Then
            ReadyDGVGrid_OBDETO_M2_ESP(RowCnt)
        ElseIf (tMode_Ctl = eCarType.G_CODE) Then
            ReadyDGVGrid_OBDETO_M2_GCODE(RowCnt)
        Else
            ReadyDGVGrid_OBDETO(RowCnt)
        End If
    End Sub
    ''' <summary>
    ''' Builds a 15-column layout with Japanese or English headers, using the same clear, resize and
    ''' number sequence as the other layouts.
    ''' </summary>
    Private Sub ReadyDGVGrid_HIT(ByRef RowCnt As Short)
        Dim vCol As Short, vRow As Short, ColCnt As Short, RowRowCnt As Short

        With (DGVGrid)
            ' Cells of the old grid are blanked before resizing, so rows kept under the new
            ' RowCount start empty instead of holding the previous program.
            For vRow = 0 To .RowCount - 1
                For vCol = 0 To .ColumnCount - 1
                    .Item(vCol, vRow).Value = ""
                Next vCol
            Next vRow

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            ' Rows can be added or removed only through the form's menus, which apply the
            ' MaxRowCount cap. Column reordering and resizing are also off.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            ColCnt = 15
            RowRowCnt = RowCnt
            ' RowCount can be set only once columns exist, so the column count is set first.
            .ColumnCount = ColCnt
            .RowCount = RowRowCnt
            ' Widths are set for columns 0 to 12; columns 13 and 14 keep the default width.
            .Columns(0).Width = 73
            .Columns(1).Width = 95

            For vCol = 2 To 9
                .Columns(vCol).Width = 100
            Next
            For vCol = 10 To 12
                .Columns(vCol).Width = 85
            Next

            ' Header clicks never sort, so grid order stays the row order that sending, saving and
            ' numbering walk.
            For Each C As DataGridViewColumn In .Columns
                C.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            If (Language = True) Then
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

            ' Column 0 is numbered 1 to RowCnt; every other cell stays empty from the clearing
            ' loop.
            For vRow = 1 To RowRowCnt
                Me.DGVGrid(0, vRow - 1).Value = CStr(vRow)
            Next

            ' Selecting cell (1, 0) needs at least one row, and the view is then scrolled back to
            ' the top.
            Me.DGVGrid(1, 0).Selected = True

            Me.DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub
    ''' <summary>
    ''' Builds a 12-column layout; unlike the 15-column one, every column gets an explicit width.
    ''' </summary>
    Private Sub ReadyDGVGrid_SHOT(ByRef RowCnt As Short)
        Dim vCol As Short, vRow As Short, ColCnt As Short, RowRowCnt As Short

        With (DGVGrid)
            For vRow = 0 To .RowCount - 1
                For vCol = 0 To .ColumnCount - 1
                    .Item(vCol, vRow).Value = ""
                Next vCol
            Next vRow

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            ' Twelve columns: line number, pattern, four axis amounts, four axis speeds, output
            ' and wait time.
            ColCnt = 12
            RowRowCnt = RowCnt
            .ColumnCount = ColCnt
            .RowCount = RowRowCnt
            .Columns(0).Width = 73
            .Columns(1).Width = 95

            ' Widths: 73 and 95 for the first two columns, 100 for columns 2 to 5, 85 for columns
            ' 6 to 9, and 100 for the last two.
            For vCol = 2 To 5
                .Columns(vCol).Width = 100
            Next
            For vCol = 6 To 9
                .Columns(vCol).Width = 85
            Next
            .Columns(10).Width = 100
            .Columns(11).Width = 100

            If (Language = True) Then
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
            For vRow = 1 To RowRowCnt
                Me.DGVGrid(0, vRow - 1).Value = CStr(vRow)
            Next

            Me.DGVGrid(1, 0).Selected = True

            Me.DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub
    ''' <summary>
    ''' Builds the 17-column layout that ReadyDGVGrid uses for every dialect except ESP and G_CODE,
    ''' and that CreatePrg fills.
    ''' </summary>
    Private Sub ReadyDGVGrid_OBDETO(ByRef RowCnt As Short)
        Dim vCol As Short, vRow As Short, ColCnt As Short, RowRowCnt As Short

        With (DGVGrid)
            For vRow = 0 To .RowCount - 1
                For vCol = 0 To .ColumnCount - 1
                    .Item(vCol, vRow).Value = ""
                Next vCol
            Next vRow

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            ' Seventeen columns: line number, operating pattern and fifteen parameters, which
            ' matches the SHOT/HIT sender appending columns 2 onward.
            ColCnt = 17
            RowRowCnt = RowCnt
            .ColumnCount = ColCnt
            .RowCount = RowRowCnt
            ' Widths are set for columns 0 to 11 only; columns 12 to 16 keep the default width.
            .Columns(0).Width = 73
            .Columns(1).Width = 95

            For vCol = 2 To 5
                .Columns(vCol).Width = 100
            Next
            For vCol = 6 To 9
                .Columns(vCol).Width = 85
            Next
            .Columns(10).Width = 100
            .Columns(11).Width = 100

            If (Language = True) Then
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "運転パターン"
                .Columns(2).HeaderText = "ﾊﾟﾗﾒｰﾀ1"
                .Columns(3).HeaderText = "ﾊﾟﾗﾒｰﾀ2"
                .Columns(4).HeaderText = "ﾊﾟﾗﾒｰﾀ3"
                .Columns(5).HeaderText = "ﾊﾟﾗﾒｰﾀ4"
                .Columns(6).HeaderText = "ﾊﾟﾗﾒｰﾀ5"
                .Columns(7).HeaderText = "ﾊﾟﾗﾒｰﾀ6"
                .Columns(8).HeaderText = "ﾊﾟﾗﾒｰﾀ7"
                .Columns(9).HeaderText = "ﾊﾟﾗﾒｰﾀ8"
                .Columns(10).HeaderText = "ﾊﾟﾗﾒｰﾀ9"
                .Columns(11).HeaderText = "ﾊﾟﾗﾒｰﾀ10"
                .Columns(12).HeaderText = "ﾊﾟﾗﾒｰﾀ11"
                .Columns(13).HeaderText = "ﾊﾟﾗﾒｰﾀ12"
                .Columns(14).HeaderText = "ﾊﾟﾗﾒｰﾀ13"
                .Columns(15).HeaderText = "ﾊﾟﾗﾒｰﾀ14"
                .Columns(16).HeaderText = "ﾊﾟﾗﾒｰﾀ15"

            Else
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating pattern"
                .Columns(2).HeaderText = "Parameter1"
                .Columns(3).HeaderText = "Parameter2"
                .Columns(4).HeaderText = "Parameter3"
                .Columns(5).HeaderText = "Parameter4"
                .Columns(6).HeaderText = "Parameter5"
                .Columns(7).HeaderText = "Parameter6"
                .Columns(8).HeaderText = "Parameter7"
                .Columns(9).HeaderText = "Parameter8"
                .Columns(10).HeaderText = "Parameter9"
                .Columns(11).HeaderText = "Parameter10"
                .Columns(12).HeaderText = "Parameter11"
                .Columns(13).HeaderText = "Parameter12"
                .Columns(14).HeaderText = "Parameter13"
                .Columns(15).HeaderText = "Parameter14"
                .Columns(16).HeaderText = "Parameter15"
            End If
            For vRow = 1 To RowRowCnt
                Me.DGVGrid(0, vRow - 1).Value = CStr(vRow)
            Next

            Me.DGVGrid(1, 0).Selected = True

            Me.DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub
    ''' <summary>
    ''' Builds the ESP layout, whose column count comes from eDataGridViewColumns.ESP; headers are
    ''' written for columns 0 and 1 only.
    ''' </summary>
    Private Sub ReadyDGVGrid_OBDETO_M2_ESP(ByRef RowCnt As Short)
        Dim vCol As Short, vRow As Short, ColCnt As Short, RowRowCnt As Short

        With (DGVGrid)
            For vRow = 0 To .RowCount - 1
                For vCol = 0 To .ColumnCount - 1
                    .Item(vCol, vRow).Value = ""
                Next vCol
            Next vRow

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            ' Headers are written for columns 0 and 1, so this count must be at least 2.
            ColCnt = eDataGridViewColumns.ESP
            RowRowCnt = RowCnt
            .ColumnCount = ColCnt
            .RowCount = RowRowCnt
            ' The line-number column gets a fifth of the grid width and the code column four
            ' fifths minus 2. With Option Strict Off the Double results are rounded to whole
            ' pixels: a grid width of 503 gives 101 and 400.
            .Columns(eDataGridViewColumn.LineNum).Width = .Width / 5
            .Columns(eDataGridViewColumn.OpeCode).Width = (.Width / 5 * 4) - 2

            If (Language = True) Then
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "コード"

            Else
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating code"
            End If
            For vRow = 1 To RowRowCnt
                Me.DGVGrid(0, vRow - 1).Value = CStr(vRow)
            Next

            Me.DGVGrid(1, 0).Selected = True

            Me.DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub
    ''' <summary>
    ''' Builds the G_CODE layout in the same way as the ESP one, taking its column count from
    ''' eDataGridViewColumns.GCODE.
    ''' </summary>
    Private Sub ReadyDGVGrid_OBDETO_M2_GCODE(ByRef RowCnt As Short)
        Dim vCol As Short, vRow As Short, ColCnt As Short, RowRowCnt As Short

        With (DGVGrid)
            For vRow = 0 To .RowCount - 1
                For vCol = 0 To .ColumnCount - 1
                    .Item(vCol, vRow).Value = ""
                Next vCol
            Next vRow

            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .MultiSelect = False
            ' Headers and widths are written for the two named columns only, so this count must be
            ' at least 2.
            ColCnt = eDataGridViewColumns.GCODE
            RowRowCnt = RowCnt
            .ColumnCount = ColCnt
            .RowCount = RowRowCnt
            ' Same width split as ESP: one fifth for line numbers, four fifths minus 2 for codes.
            .Columns(eDataGridViewColumn.LineNum).Width = .Width / 5
            .Columns(eDataGridViewColumn.OpeCode).Width = (.Width / 5 * 4) - 2

            If (Language = True) Then
                .Columns(0).HeaderText = "行番号"
                .Columns(1).HeaderText = "コード"

            Else
                .Columns(0).HeaderText = "Line number"
                .Columns(1).HeaderText = "Operating code"
            End If
            For vRow = 1 To RowRowCnt
                Me.DGVGrid(0, vRow - 1).Value = CStr(vRow)
            Next

            Me.DGVGrid(1, 0).Selected = True

            Me.DGVGrid.FirstDisplayedScrollingRowIndex = 0

            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Generates a stepping program from the shared PrgPrm range settings into columns 1 to 6 of a
    ''' freshly built grid: a start row, one row per pitch step along X and/or Y, and a final "99"
    ''' row.
    ''' </summary>
    Private Sub CreatePrg()
        Dim vPitch As Short, Pitch1 As Short, Pitch2 As Short, PitchC As Short
        Dim Wait_Time_str As String

        ' The wait time is written as text into column 6 of every stepping row; return and marker
        ' rows get "0".
        Wait_Time_str = CStr(PrgPrm.Wait)

        ' Each step count is length divided by pitch, converted by CShort, which rounds halves to
        ' even: 10/3 gives 3 and 10/4 = 2.5 gives 2. A zero pitch leaves the count at 0.
        If (PrgPrm.Pitch1 <> 0) Then
            Pitch1 = CShort(PrgPrm.Length1 / PrgPrm.Pitch1)
        End If
        If (PrgPrm.Pitch2 <> 0) Then
            Pitch2 = CShort(PrgPrm.Length2 / PrgPrm.Pitch2)
        End If

        ' Rows needed for one axis: a start row, the steps and a closing row. For two axes: a
        ' start row, an F row, two sweeps of Pitch1 steps, the X return, the Y step, an N row and
        ' the closing row. Length1 10 with pitch 2 gives 2 + 5 + 1 + 1 + 1 + 5 + 1 = 16 rows. With
        ' both lengths 0, PitchC stays 0.
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 = 0) Then
            PitchC = 1 + Pitch1 + 1
        End If
        If (PrgPrm.Length1 = 0) And (PrgPrm.Length2 <> 0) Then
            PitchC = 1 + Pitch2 + 1
        End If
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 <> 0) Then
            PitchC = 2 + Pitch1 + 1 + 1 + 1 + Pitch1 + 1
        End If

        ' The grid is built in the current dialect's layout, and the values below go into columns
        ' 1 to 6 of it.
        Call ReadyDGVGrid(PitchC)

        Dim Pitch As String
        Dim DataLine As Short, ReadPurse As Short

        ' Row 0 is the start row: pattern 0, no movement, "0M", "3" and the wait time.
        ReadPurse = 0
        Me.DGVGrid(1, ReadPurse).Value = "0"
        Me.DGVGrid(2, ReadPurse).Value = "0"
        Me.DGVGrid(3, ReadPurse).Value = "0"
        Me.DGVGrid(4, ReadPurse).Value = "0M"
        Me.DGVGrid(5, ReadPurse).Value = "3"
        Me.DGVGrid(6, ReadPurse).Value = Wait_Time_str

        ' X only: rows 1 to Pitch1 each step column 2 by the pitch, so Length1 10 with pitch 2
        ' fills rows 1 to 5 with "2".
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 = 0) Then
            '   +Xの方向へ 確認
            Pitch = CStr(PrgPrm.Pitch1)

            For vPitch = 1 To Pitch1
                DataLine = 0 + vPitch

                Me.DGVGrid(1, DataLine).Value = "0"
                Me.DGVGrid(2, DataLine).Value = Pitch
                Me.DGVGrid(3, DataLine).Value = "0"
                Me.DGVGrid(4, DataLine).Value = "0M"
                Me.DGVGrid(5, DataLine).Value = "3"
                Me.DGVGrid(6, DataLine).Value = Wait_Time_str

            Next
        End If
        ' Y only: the same as the X case, but the pitch goes into column 3, so Length2 6 with
        ' pitch 2 fills rows 1 to 3.
        If (PrgPrm.Length1 = 0) And (PrgPrm.Length2 <> 0) Then
            '   +Yの方向へ 確認
            Pitch = CStr(PrgPrm.Pitch2)
            For vPitch = 1 To Pitch2
                DataLine = 0 + vPitch

                Me.DGVGrid(1, DataLine).Value = "0"
                Me.DGVGrid(2, DataLine).Value = "0"
                Me.DGVGrid(3, DataLine).Value = Pitch
                Me.DGVGrid(4, DataLine).Value = "0M"
                Me.DGVGrid(5, DataLine).Value = "3"
                Me.DGVGrid(6, DataLine).Value = Wait_Time_str

            Next
        End If
        ' Both axes, traced with Length1 10 / pitch 2 and Length2 6 / pitch 3: F at row 1, X steps
        ' at rows 2 to 6, X return at row 7, Y step at row 8, N at row 9, X steps at rows 10 to
        ' 14.
        If (PrgPrm.Length1 <> 0) And (PrgPrm.Length2 <> 0) Then
            'new一括案
            ReadPurse = 1
            ' Column 2 of the F row holds the Y step count rather than a distance: Length2 6 with
            ' pitch 3 writes "2".
            Me.DGVGrid(1, ReadPurse).Value = "F"
            Me.DGVGrid(2, ReadPurse).Value = CStr(Pitch2)
            Me.DGVGrid(3, ReadPurse).Value = "0"
            Me.DGVGrid(4, ReadPurse).Value = "0S"
            Me.DGVGrid(5, ReadPurse).Value = "0"
            Me.DGVGrid(6, ReadPurse).Value = "0"

            ' The first sweep writes the same X pitch into column 2 of each step row, starting
            ' right after the F row.
            Pitch = CStr(PrgPrm.Pitch1)

            For vPitch = 1 To Pitch1
                ReadPurse = ReadPurse + 1
                Me.DGVGrid(1, ReadPurse).Value = "0"
                Me.DGVGrid(2, ReadPurse).Value = Pitch
                Me.DGVGrid(3, ReadPurse).Value = "0"
                Me.DGVGrid(4, ReadPurse).Value = "0M"
                Me.DGVGrid(5, ReadPurse).Value = "3"
                Me.DGVGrid(6, ReadPurse).Value = Wait_Time_str

            Next

            '   -Xの方向へ 確認
            ReadPurse = ReadPurse + 1
            Me.DGVGrid(1, ReadPurse).Value = "0"
            ' X is returned by the whole Length1 in one row, written as "-" & Length1, for example
            ' "-10".
            Me.DGVGrid(2, ReadPurse).Value = "-" & CStr(PrgPrm.Length1)
            Me.DGVGrid(3, ReadPurse).Value = "0"
            Me.DGVGrid(4, ReadPurse).Value = "0S"
            Me.DGVGrid(5, ReadPurse).Value = "3"
            Me.DGVGrid(6, ReadPurse).Value = "0"

            '   +Yの方向へ
            ReadPurse = ReadPurse + 1
            Me.DGVGrid(1, ReadPurse).Value = "0"
            Me.DGVGrid(2, ReadPurse).Value = "0"
            ' A single Y move of one pitch, with the normal wait time.
            Me.DGVGrid(3, ReadPurse).Value = CStr(PrgPrm.Pitch2)
            Me.DGVGrid(4, ReadPurse).Value = "0M"
            Me.DGVGrid(5, ReadPurse).Value = "3"
            Me.DGVGrid(6, ReadPurse).Value = Wait_Time_str

            '   -Xの方向へ
            'new一括案
            ReadPurse = ReadPurse + 1
            ' The N row carries no movement; it separates the Y step from the second X sweep.
            Me.DGVGrid(1, ReadPurse).Value = "N"
            Me.DGVGrid(2, ReadPurse).Value = "0"
            Me.DGVGrid(3, ReadPurse).Value = "0"
            Me.DGVGrid(4, ReadPurse).Value = "0S"
            Me.DGVGrid(5, ReadPurse).Value = "0"
            Me.DGVGrid(6, ReadPurse).Value = "0"

            Pitch = CStr(PrgPrm.Pitch1)

            ' The second sweep repeats the first, continuing ReadPurse from the N row.
            For vPitch = 1 To Pitch1
                ReadPurse = ReadPurse + 1
                Me.DGVGrid(1, ReadPurse).Value = "0"
                Me.DGVGrid(2, ReadPurse).Value = Pitch
                Me.DGVGrid(3, ReadPurse).Value = "0"
                Me.DGVGrid(4, ReadPurse).Value = "0M"
                Me.DGVGrid(5, ReadPurse).Value = "3"
                Me.DGVGrid(6, ReadPurse).Value = Wait_Time_str
            Next

        End If

        ' The closing "99" row is the last grid row, PitchC - 1. In the 16-row example it is row
        ' 15, right after the second sweep ends at row 14; for one axis it follows the last step
        ' row.
        ReadPurse = PitchC - 1
        Me.DGVGrid(1, ReadPurse).Value = "99"
        Me.DGVGrid(2, ReadPurse).Value = "0"
        Me.DGVGrid(3, ReadPurse).Value = "0"
        Me.DGVGrid(4, ReadPurse).Value = "0S"
        Me.DGVGrid(5, ReadPurse).Value = "0"
        Me.DGVGrid(6, ReadPurse).Value = "0"
    End Sub

    ''' <summary>
    ''' Context-menu twin of MnuEditAdd_Click, with the same 1024-row cap and the same selection of
    ''' the new row's column 0.
    ''' </summary>
    Private Sub ToolStripMenuItemEditAdd_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditAdd.Click
        If (Me.DGVGrid.RowCount >= MaxRowCount) Then
            If (Language = True) Then
                MsgBox("これ以上行追加できません (最大" & CStr(MaxRowCount) & "行)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("You can no longer add a line. (Max " & CStr(MaxRowCount) & " lines)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        Me.DGVGrid.Rows.Add()

        Me.DGVGrid(0, Me.DGVGrid.RowCount - 1).Selected = True
    End Sub

    ''' <summary>
    ''' Context-menu twin of MnuEditInsert_Click: inserts a blank row above the current one after
    ''' the cap check.
    ''' </summary>
    Private Sub ToolStripMenuItemEditInsert_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditInsert.Click
        If (Me.DGVGrid.RowCount >= MaxRowCount) Then
            If (Language = True) Then
                MsgBox("これ以上行挿入できません (最大" & CStr(MaxRowCount) & "行)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CStr(MaxRowCount) & " lines)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        Me.DGVGrid.Rows.Insert(Me.DGVGrid.CurrentCell.RowIndex)
        Me.DGVGrid.CurrentCell.Selected = True
    End Sub

    ''' <summary>
    ''' Context-menu twin of the Cut handler: with more than one row, it copies the current row to
    ''' the clipboard and then removes it; a single remaining row is kept.
    ''' </summary>
    Private Sub ToolStripMenuItemEditDelete_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditDelete.Click
        Dim i As Integer

        If (Me.DGVGrid.RowCount = 1) Then
        Else
            Me.DGVGrid.CurrentRow.Selected = True

            System.Windows.Forms.Clipboard.SetDataObject(Me.DGVGrid.GetClipboardContent)

            i = Me.DGVGrid.CurrentRow.Index

            Me.DGVGrid.Rows.RemoveAt(i)
        End If
    End Sub

    ''' <summary>
    ''' Context-menu twin of Copy: selects the current row and places the grid selection on the
    ''' clipboard.
    ''' </summary>
    Private Sub ToolStripMenuItemEditCopy_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditCopy.Click
        Me.DGVGrid.CurrentRow.Selected = True

        System.Windows.Forms.Clipboard.SetDataObject(Me.DGVGrid.GetClipboardContent)
    End Sub

    ''' <summary>
    ''' Context-menu twin of Paste: overwrites the current row from column 0 with the tab-separated
    ''' clipboard fields.
    ''' </summary>
    Private Sub ToolStripMenuItemEditPaste_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditPaste.Click
        Dim StrBuf() As String
        Dim sCol As Integer

        StrBuf = Split(System.Windows.Forms.Clipboard.GetText, vbTab)
        For sCol = 0 To UBound(StrBuf)
            Me.DGVGrid.Item(sCol, Me.DGVGrid.CurrentCell.RowIndex).Value = StrBuf(sCol)
        Next
    End Sub

    ''' <summary>
    ''' Context-menu twin of insert-paste. The code relies on the current cell moving down with its
    ''' row, so RowIndex - 1 is the newly inserted row.
    ''' </summary>
    Private Sub ToolStripMenuItemEditInPaste_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditInPaste.Click
        If (Me.DGVGrid.RowCount >= MaxRowCount) Then
            If (Language = True) Then
                MsgBox("これ以上行挿入できません (最大" & CStr(MaxRowCount) & "行)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            Else
                MsgBox("You can no longer insert a line. (Max " & CStr(MaxRowCount) & " lines)", MsgBoxStyle.Critical + 0, My.Application.Info.Title)
            End If
            Exit Sub
        End If

        Dim StrBuf() As String
        Dim sCol As Integer, tRow As Integer

        Me.DGVGrid.Rows.Insert(Me.DGVGrid.CurrentCell.RowIndex)
        tRow = Me.DGVGrid.CurrentCell.RowIndex - 1
        Me.DGVGrid(0, tRow).Selected = True

        StrBuf = Split(System.Windows.Forms.Clipboard.GetText, vbTab)

        For sCol = 0 To UBound(StrBuf)
            Me.DGVGrid.Item(sCol, tRow).Value = StrBuf(sCol)
        Next
    End Sub

    ''' <summary>
    ''' Context-menu twin of Numbering: column 0 becomes 1 to RowCount in grid order.
    ''' </summary>
    Private Sub ToolStripMenuItemEditNumber_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditNumber.Click
        Dim i As Short
        '行番号を再設定する
        For i = 1 To Me.DGVGrid.RowCount
            Me.DGVGrid(0, i - 1).Value = CStr(i)
        Next i
    End Sub

    ''' <summary>
    ''' Initializes the SHOT/HIT device's program store with one write and one read. Any failure
    ''' leaves a failure status, and Finally restores the buttons and clears Act_Flg on every path.
    ''' </summary>
    Private Sub CmdIniPrg_SHOT_HIT()
        Try
            StopPrgFlg = False

            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "...プログラム初期化です｡"
            Else
                Me.StsBar1.Items(0).Text = "...Initializing the program"
            End If

            ' Check_2Act must succeed before any command is written; if it fails, no command is
            ' sent and Act_Flg is still reset in Finally.
            If Not Check_2Act() Then
                Throw New Exception()
            End If
            ' This command carries no program number.
            Dim wStr As String = "P:INIT"
            If Not SGWrite(wStr) Then
                Throw New Exception()
            End If
            ' Waits 10 ms between writing the command and reading the reply.
            System.Threading.Thread.Sleep(10)

            Dim rStr As String = ""
            Dim dataLength As Short = 0
            Dim TxRxFlg As Boolean = False
            ' A failed read becomes an exception, which gives the same status as a negative reply.
            If Not SGRead(rStr, dataLength, TxRxFlg) Then
                Throw New Exception()
            End If
            ' Success needs a reply starting with OK in either case; an empty or shorter reply
            ' fails.
            If (Mid(rStr, 1, 2).ToUpper() <> "OK") Then
                Throw New Exception()
            End If
        Catch ex As Exception
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラムを初期化できませんでした｡"
            Else
                Me.StsBar1.Items(0).Text = "Could not initialize the program."
            End If
            Exit Sub
        Finally
            ' Runs after success and after the Catch's Exit Sub, so the flag and buttons are reset
            ' either way.
            Act_Flg = False

            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを初期化しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Initialized the program."
        End If
    End Sub

    ''' <summary>
    ''' ESP initialize. It has the same write, 10 ms wait and read sequence, with a numbered command
    ''' and a single-character acknowledgement.
    ''' </summary>
    Private Sub CmdIniPrg_ESP()
        Try
            StopPrgFlg = False

            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "...プログラム初期化です｡"
            Else
                Me.StsBar1.Items(0).Text = "...Initializing the program"
            End If

            If Not Check_2Act() Then
                Throw New Exception()
            End If
            ' The command is the program number followed by "XX", so PrgNo 3 sends "3XX".
            Dim wStr As String = PrgNo.ToString() & "XX"
            If Not SGWrite(wStr) Then
                Throw New Exception()
            End If
            System.Threading.Thread.Sleep(10)

            Dim rStr As String = ""
            Dim dataLength As Short = 0
            Dim TxRxFlg As Boolean = False
            If Not SGRead(rStr, dataLength, TxRxFlg) Then
                Throw New Exception()
            End If
            ' ESP acknowledges with a reply whose first character is "0"; anything else, including
            ' an empty reply, fails.
            If (Mid(rStr, 1, 1).ToUpper() <> "0") Then
                Throw New Exception()
            End If
        Catch ex As Exception
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラムを初期化できませんでした｡"
            Else
                Me.StsBar1.Items(0).Text = "Could not initialize the program."
            End If
            Exit Sub
        Finally
            Act_Flg = False

            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを初期化しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Initialized the program."
        End If
    End Sub
    ''' <summary>
    ''' G_CODE initialize, using the OK-reply convention of the SHOT/HIT variant but with a numbered
    ''' command.
    ''' </summary>
    Private Sub CmdIniPrg_GCODE()
        Try
            StopPrgFlg = False

            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "...プログラム初期化です｡"
            Else
                Me.StsBar1.Items(0).Text = "...Initializing the program"
            End If

            If Not Check_2Act() Then
                Throw New Exception()
            End If
            ' The program number is appended to the command, so PrgNo 3 sends "PG:I3".
            Dim wStr As String = "PG:I" & PrgNo.ToString()
            If Not SGWrite(wStr) Then
                Throw New Exception()
            End If
            System.Threading.Thread.Sleep(10)

            Dim rStr As String = ""
            Dim dataLength As Short = 0
            Dim TxRxFlg As Boolean = False
            If Not SGRead(rStr, dataLength, TxRxFlg) Then
                Throw New Exception()
            End If
            ' Only a reply starting with OK, in either case, counts as success.
            If (Mid(rStr, 1, 2).ToUpper() <> "OK") Then
                Throw New Exception()
            End If
        Catch ex As Exception
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラムを初期化できませんでした｡"
            Else
                Me.StsBar1.Items(0).Text = "Could not initialize the program."
            End If
            Exit Sub
        Finally
            Act_Flg = False

            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを初期化しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Initialized the program."
        End If
    End Sub

    ''' <summary>
    ''' CmdIniPrg is visible in every mode, so this dispatch covers ESP, G_CODE and everything else
    ''' as SHOT/HIT.
    ''' </summary>
    Private Sub CmdIniPrg_Click(sender As Object, e As EventArgs) Handles CmdIniPrg.Click
        If (tMode_Ctl = eCarType.ESP) Then
            CmdIniPrg_ESP()
        ElseIf (tMode_Ctl = eCarType.G_CODE) Then
            CmdIniPrg_GCODE()
        Else
            CmdIniPrg_SHOT_HIT()
        End If
    End Sub

    ''' <summary>
    ''' Only ESP and G_CODE take the number from the spinner; with Option Strict Off, its Decimal
    ''' value is converted to Short implicitly.
    ''' </summary>
    Private Sub NumericUDPrgNo_ValueChanged(sender As Object, e As EventArgs) Handles NumericUDPrgNo.ValueChanged
        If (tMode_Ctl = eCarType.ESP) OrElse (tMode_Ctl = eCarType.G_CODE) Then
            PrgNo = NumericUDPrgNo.Value
        End If
    End Sub

    ''' <summary>
    ''' ESP erase. It sends the same PrgNo &amp; "XX" command and expects the same "0" reply as ESP
    ''' initialize, and differs only in its status texts.
    ''' </summary>
    Private Sub CmdDelPrg_ESP()
        Try
            StopPrgFlg = False

            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "...プログラム消去中です｡"
            Else
                Me.StsBar1.Items(0).Text = "...Erasing the program"
            End If

            If Not Check_2Act() Then
                Throw New Exception()
            End If
            ' For PrgNo 3 this sends "3XX", the same text as the ESP initialize command.
            Dim wStr As String = PrgNo.ToString() & "XX"
            If Not SGWrite(wStr) Then
                Throw New Exception()
            End If
            System.Threading.Thread.Sleep(10)

            Dim rStr As String = ""
            Dim dataLength As Short = 0
            Dim TxRxFlg As Boolean = False
            If Not SGRead(rStr, dataLength, TxRxFlg) Then
                Throw New Exception()
            End If
            ' The first character of the reply must be "0", or the erase is reported as failed.
            If (Mid(rStr, 1, 1).ToUpper() <> "0") Then
                Throw New Exception()
            End If
        Catch ex As Exception
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラムを消去できませんでした｡"
            Else
                Me.StsBar1.Items(0).Text = "Could not erase the program."
            End If
            Exit Sub
        Finally
            Act_Flg = False

            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを消去しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Erased the program."
        End If

    End Sub

    ''' <summary>
    ''' G_CODE erase takes two command rounds, each a write, a 10 ms wait and a read that must start
    ''' with OK.
    ''' </summary>
    Private Sub CmdDelPrg_GCODE()
        Try
            StopPrgFlg = False

            CmdNewPrg.Enabled = False
            CmdRunPrg.Enabled = False
            CmdSavePrg.Enabled = False
            CmdLoadPrg.Enabled = False
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False

            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "...プログラム消去中です｡"
            Else
                Me.StsBar1.Items(0).Text = "...Erasing the program"
            End If

            If Not Check_2Act() Then
                Throw New Exception()
            End If
            ' The first round sends the same numbered command as G_CODE initialize, for example
            ' "PG:I3".
            Dim wStr As String = "PG:I" & PrgNo.ToString()
            If Not SGWrite(wStr) Then
                Throw New Exception()
            End If
            System.Threading.Thread.Sleep(10)

            Dim rStr As String = ""
            Dim dataLength As Short = 0
            Dim TxRxFlg As Boolean = False
            If Not SGRead(rStr, dataLength, TxRxFlg) Then
                Throw New Exception()
            End If
            If (Mid(rStr, 1, 2).ToUpper() <> "OK") Then
                Throw New Exception()
            End If
            ' After that round succeeds, "PG:F" is sent and must also be answered OK; a failure on
            ' either round reports the erase as failed.
            wStr = "PG:F"
            If Not SGWrite(wStr) Then
                Throw New Exception()
            End If
            System.Threading.Thread.Sleep(10)

            rStr = ""
            dataLength = 0
            TxRxFlg = False
            If Not SGRead(rStr, dataLength, TxRxFlg) Then
                Throw New Exception()
            End If
            If (Mid(rStr, 1, 2).ToUpper() <> "OK") Then
                Throw New Exception()
            End If
        Catch ex As Exception
            If (Language = True) Then
                Me.StsBar1.Items(0).Text = "プログラムを消去できませんでした｡"
            Else
                Me.StsBar1.Items(0).Text = "Could not erase the program."
            End If
            Exit Sub
        Finally
            Act_Flg = False

            CmdNewPrg.Enabled = True
            CmdRunPrg.Enabled = True
            CmdSavePrg.Enabled = True
            CmdLoadPrg.Enabled = True
            CmdStopPrg.Enabled = False
            FramePrgRun.Visible = False
        End Try

        If (Language = True) Then
            Me.StsBar1.Items(0).Text = "プログラムを消去しました｡"
        Else
            Me.StsBar1.Items(0).Text = "Erased the program."
        End If
    End Sub
    ''' <summary>
    ''' Only ESP and G_CODE erase; any other tMode_Ctl does nothing. Load hides this button when
    ''' Mode_Ctl is ENSO100 or HIT.
    ''' </summary>
    Private Sub CmdDelPrg_Click(sender As Object, e As EventArgs) Handles CmdDelPrg.Click
        If (tMode_Ctl = eCarType.ESP) Then
            CmdDelPrg_ESP()
        ElseIf (tMode_Ctl = eCarType.G_CODE) Then
            CmdDelPrg_GCODE()
        End If
    End Sub

End Class
