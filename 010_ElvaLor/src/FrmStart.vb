''' <summary>
''' Startup window that reads command-line switches, builds the connection objects and loads saved
''' settings, then opens the connection-test, terminal, program, memory-switch, axis-control and
''' unit windows as modal dialogs. State is shared through globals: Language, Mode_Ctl, the RSobj
''' and LANobj connection objects, the axis tables and std_IsTestable. After each dialog closes, the
''' window re-reads std_IsTestable to set the OK/NG/OFF pictures, the settings buttons and the tab.
''' Setting files are a line-per-value text format: WriteSetFile writes it and ReadSetFile parses it
''' through SeparateReadStr.
''' </summary>
Public Class FrmStart

    ''' <summary>
    ''' Full path of the current setting file; it starts as Setting.shr in the program folder and is
    ''' replaced after each successful Load or Save dialog, so the next dialog opens in that folder
    ''' with that name.
    ''' </summary>
    Dim SettingFile As String

    ''' <summary>
    ''' Load runs in a fixed order: reset unit tables, parse switches, build both connection
    ''' defaults, copy them into LANobj, then load settings and run the mode initialiser chosen by
    ''' Mode_Ctl.
    ''' </summary>
    Private Sub FrmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ss As String
        Dim Pos As Short
        Dim buf As String
        Dim LANWait As Short

        ' Indices 0 to 2 get unit type 0, ESP mode 0 and unit text "P" before anything is loaded.
        For i As Integer = 0 To 2
            Unittype(i) = 0
            UnitType_ESP_Mode(i) = 0
            UnitStr(i) = "P"
        Next

        ' The whole command line is upper-cased, so the switches match in any letter case; InStr
        ' returns a position, and any nonzero position counts as True.
        ss = Command()
        ss = UCase(ss)
        If InStr(ss, "/JP") Then
            Language = True
        Else
            Language = False
        End If

        If Language = True Then
            Set_Language()
        End If

        'check application mode
        Pos = InStr(ss, "/MID=")
        ' Without /MID= buf is forced to "47", so a plain start passes the check below; with it,
        ' the two characters after "=" are taken, e.g. "/MID=47" gives "47" and "/MID=4" gives
        ' "4", which fails.
        If Pos = 0 Then
            BelmeZoMode = False
            ButtonSetDrive.Visible = False
            buf = "47"
        Else
            BelmeZoMode = True
            ButtonSetDrive.Visible = True
            buf = Mid(ss, Pos + 5, 2)
        End If

        ' Any code other than "47" shows the error and ends the process with End, which stops at
        ' once, so FormClosing and its Save_Settings never run on this path.
        If buf <> "47" Then
            If Language = True Then
                MessageBox.Show("ソフトウェアを起動できません!", "Error", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
            End If
            End
        End If

        ' The three characters after "/LANWAIT=" are taken: "/LANWAIT=050" gives 50, "/LANWAIT=5"
        ' at the end of the line gives 5, "/LANWAIT=12X" is not numeric and falls back to 200.
        Pos = InStr(ss, "/LANWAIT=")
        If Pos = 0 Then
            buf = "200"
        Else
            buf = Mid(ss, Pos + 9, 3)
            If Not IsNumeric(buf) Then
                buf = "200"
            End If
        End If
        ' Numeric text can still be out of range: "-50" passes IsNumeric but fails the 0 to 999
        ' test, so LANWait becomes 200.
        If Val(buf) >= 0 And Val(buf) <= 999 Then
            LANWait = CShort(Val(buf))
        Else
            LANWait = 200
        End If

        If InStr(ss, "/MAKER") Then
            MSMaker = True
        Else
            MSMaker = False
        End If
        'default file set
        If Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            ' A folder path that already ends in a backslash, such as a drive root, gets the file
            ' name appended directly so the path never holds a doubled backslash.
            SettingFile = My.Application.Info.DirectoryPath & "Setting.shr"
        Else
            SettingFile = My.Application.Info.DirectoryPath & "\Setting.shr"
        End If

        ' Both connection defaults must exist before LANobj is filled from the LAN_ globals and
        ' before LAN_Wait overrides the value InitLANSetting produced.
        Init232CSetting()
        InitLANSetting()
        LAN_Wait = LANWait

        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        LANobj.Delimiter = LAN_Delimiter
        ' RS-232C is selected here, before InitCtlSetting and Load_Settings run.
        InterfaceType = IF_RS232C

        InitCtlSetting()
        Load_Settings()

        ' Exactly one of the four mode initialisers runs, picked by the Mode_Ctl that
        ' Load_Settings left; any other value runs none.
        If Mode_Ctl = ModeType.MODE_SHOT Then '0 then
            InitSHOTMode()
        ElseIf Mode_Ctl = ModeType.MODE_HIT Then
            InitHITMode()
        ElseIf Mode_Ctl = ModeType.MODE_ESP Then
            InitESPMode()
        ElseIf Mode_Ctl = ModeType.MODE_GCODE Then
            InitGCODEMode()
        End If

        ' The window always starts disconnected, so the functions tab stays blocked until a test
        ' succeeds.
        std_IsTestable = False

        MS_Init()
        MnuFile.Enabled = True
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = True

        SetToolTip()

    End Sub
    ''' <summary>
    ''' Every close, including the one issued after starting the other program, saves the current
    ''' settings.
    ''' </summary>
    Private Sub FrmStart_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Save_Settings()
    End Sub

    ''' <summary>
    ''' Rebuilds the MS_Data3 value table: 14 groups (indices 0 to 13), each sized by ReDim, where
    ''' Value(n) means n + 1 entries, e.g. group 3 holds 43 values.
    ''' </summary>
    Private Sub MS_Init()
        MS_Data3 = Nothing
        MS_Data3.Data = New MS_ValueString(13) {}
        'CTL
        ReDim MS_Data3.Data(0).Value(10)
        ReDim MS_Data3.Data(1).Value(9)
        ReDim MS_Data3.Data(2).Value(8)
        'SIO
        ReDim MS_Data3.Data(3).Value(42)
        ReDim MS_Data3.Data(4).Value(8)
        'LAN
        ReDim MS_Data3.Data(5).Value(5)
        ReDim MS_Data3.Data(6).Value(35)
        'TB
        ReDim MS_Data3.Data(7).Value(47)
        ReDim MS_Data3.Data(8).Value(11)
        ReDim MS_Data3.Data(9).Value(8)
        ReDim MS_Data3.Data(10).Value(17)
        ReDim MS_Data3.Data(11).Value(20)
        'MR,MW
        ReDim MS_Data3.Data(12).Value(8)
        ReDim MS_Data3.Data(13).Value(17)
    End Sub

    ''' <summary>
    ''' Only swaps captions when Language is True; otherwise the controls keep the texts they
    ''' already have.
    ''' </summary>
    Private Sub Set_Language()  ' ver2.22

        If Language = True Then
            ButtonControl.Text = "ステージ操作"
            ButtonTerminal.Text = "ターミナル"
            ButtonProgram.Text = "プログラム"
            ButtonMemory.Text = "メモリスイッチ"
            ButtonExcel.Text = "Excel指示"
            TabControl1.TabPages(0).Text = "設定"
            TabControl1.TabPages(1).Text = "機能"
            GroupBoxType.Text = "ｽﾃｯﾌﾟ1  機種選択"
            GroupBoxStage.Text = "ｽﾃｯﾌﾟ2  単位選択"
            GroupBoxPC.Text = "ｽﾃｯﾌﾟ3  通信設定"
            GroupBoxTest.Text = "ｽﾃｯﾌﾟ4  接続ﾃｽﾄ"
            ButtonSetDrive.Text = "選択"
            ButtonSetStage.Text = "選択"
            ButtonSetPC.Text = "設定"
            ButtonTest.Text = "テスト"
            ButtonEnd.Text = "終了"
            MnuFile.Text = "ファイル"
            MnuFileLoad.Text = "設定ファイルの読込"
            MnuFileSave.Text = "設定ファイルの保存"
            MnuVersion.Text = "バージョン"
            LabelStage.Text = "移動量の単位は、ｺﾝﾄﾛｰﾗのﾒﾓﾘｽｲｯﾁで設定してください"
        End If

    End Sub

    ''' <summary>
    ''' Loads a setting file chosen by the user, first resetting every setting to its default so
    ''' keys missing from the file do not keep earlier values.
    ''' </summary>
    Private Sub MnuFileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileLoad.Click

        Dim Pos As Short
        Dim Path As String
        Dim File As String

        ' SettingFile is split at its last backslash: "C:\App\Setting.shr" gives Pos 7, Path
        ' "C:\App\" and File "Setting.shr".
        Pos = InStrRev(SettingFile, "\")
        Path = Mid(SettingFile, 1, Pos)
        File = Mid(SettingFile, Pos + 1, Len(SettingFile) - Pos)
        With CommonDialog1Open
            If Language = True Then
                .Title = "設定ファイルの読込"
                .Filter = "設定ファイル(*.shr) | *.shr"
            Else
                .Title = "Load setting file"
                .Filter = "Setting file(*.shr) | *.shr"
            End If
            .InitialDirectory = Path
            .FileName = File
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                Me.Cursor = Cursors.WaitCursor
                ' The open connection is closed before its parameters are replaced.
                SGClose()
                Init232CSetting()

                InitLANSetting()

                InitCtlSetting()
                InitSHOTMode()

                ' The previous connection test no longer applies after new settings are loaded.
                std_IsTestable = False
                ' ReadSetFile reports its own errors and returns normally, so the steps below and
                ' the SettingFile update still run after a bad file.
                ReadSetFile(CommonDialog1Open.FileName)
                'ver2.40
                LANobj.Host = LAN_RemoteHost
                ' Only host and port are copied into LANobj here; timeout and delimiter keep the
                ' values given at startup.
                LANobj.PortNum = LAN_RemotePort

                ' The mode initialiser runs again for the Mode_Ctl read from the file, after the
                ' defaults set up by InitSHOTMode above.
                If Mode_Ctl = ModeType.MODE_SHOT Then '0 then
                    InitSHOTMode()
                ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                    InitHITMode()
                ElseIf Mode_Ctl = ModeType.MODE_ESP Then
                    InitESPMode()
                ElseIf Mode_Ctl = ModeType.MODE_GCODE Then
                    InitGCODEMode()
                End If


                OKPicture.Visible = False
                NGPicture.Visible = False
                OFFPicture.Visible = True
                ButtonSetPC.Enabled = True
                TabControl1.SelectedIndex = 0
                SettingFile = CommonDialog1Open.FileName
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    ''' <summary>
    ''' Parses a file written by WriteSetFile; the first line must be the "[Program]" header
    ''' containing the application title, and later lines may come in any order, with unknown tags
    ''' ignored.
    ''' </summary>
    Private Sub ReadSetFile(ByRef filename As String)

        ' Any conversion or read error jumps to ReadCatch; values assigned before the error stay
        ' in effect.
        On Error GoTo ReadCatch
        Dim FileNumber As Short
        FileNumber = CShort(FreeFile())
        FileOpen(FileNumber, filename, OpenMode.Input)

        Dim WkStr As String
        Dim ItemStr As String = ""
        Dim ValStr As String = ""
        WkStr = LineInput(FileNumber)
        SeparateReadStr(WkStr, ItemStr, ValStr)
        ' The header check uses InStr, so the title may be followed by anything, such as the
        ' "(Ver.1.0.0)" suffix written by WriteSetFile.
        If ItemStr <> "[Program]" Or InStr(ValStr, My.Application.Info.Title) = 0 Then
            If Language = True Then
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of the setting file is wrong.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            FileClose(FileNumber)
            Exit Sub
        End If

        ' Each line is split into a bracketed tag and the text after it, and the tag picks which
        ' global or connection property receives the value.
        Do Until EOF(FileNumber) = True

            WkStr = LineInput(FileNumber)
            SeparateReadStr(WkStr, ItemStr, ValStr)
            Select Case ItemStr

                Case "[Comm_Port]"
                    RSobj.CommPort = CShort(ValStr)

                Case "[Comm_Settings]"
                    Dim spd As String
                    Dim pos As Short
                    ' Only the speed before the first comma is kept: "9600,N,8,1" gives 9600; the
                    ' fixed ",N,8,1" part is not read back.
                    pos = InStr(1, ValStr, ",")
                    spd = Mid(ValStr, 1, pos - 1)
                    RSobj.Baudrate = Val(spd)

                Case "[Comm_Flow]"
                    RSobj.Handshaking = CShort(ValStr)

                Case "[Comm_Timeout]"
                    RSobj.TimeOut = CShort(ValStr)

                Case "[LAN_RemoteHost]"
                    LAN_RemoteHost = ValStr

                Case "[LAN_RemotePort]"
                    LAN_RemotePort = CInt(ValStr)

                Case "[LAN_TimeOut]"
                    LAN_TimeOut = CShort(ValStr)

                Case "[Interface]"
                    InterfaceType = CShort(ValStr)

                Case "[Mode_Ctl]"
                    ' Mode_Ctl is stored with CStr and read back by converting the text to
                    ' ModeType.
                    Mode_Ctl = CType(ValStr, ModeType)
                Case "[CmdTimOut]"
                    CmdTimOut = CInt(ValStr)

                Case "[StpTimOut]"
                    StpTimOut = CInt(ValStr)

                ' An axis number is followed by 13 lines belonging to that axis (12 speed entries
                ' and the divide), which this inner loop reads directly, so they never reach the
                ' outer Select.
                Case "[Axis]"
                    Dim axis As Short = CShort(ValStr)

                    For units As Short = 1 To 13
                        ' A file that ends inside an axis block stops the whole read loop; the
                        ' file is still closed below.
                        If EOF(FileNumber) Then Exit Do
                        WkStr = LineInput(FileNumber)
                        SeparateReadStr(WkStr, ItemStr, ValStr)
                        Select Case ItemStr

                            Case "[--SlowS(0)]"
                                AxisSpeed(axis).SlowS(0) = CInt(ValStr)

                            Case "[--FastS(0)]"
                                AxisSpeed(axis).FastS(0) = CInt(ValStr)

                            Case "[--RateS(0)]"
                                AxisSpeed(axis).RateS(0) = CInt(ValStr)

                            Case "[--SlowS(1)]"
                                AxisSpeed(axis).SlowS(1) = CInt(ValStr)

                            Case "[--FastS(1)]"
                                AxisSpeed(axis).FastS(1) = CInt(ValStr)

                            Case "[--RateS(1)]"
                                AxisSpeed(axis).RateS(1) = CInt(ValStr)

                            Case "[--SlowS(2)]"
                                AxisSpeed(axis).SlowS(2) = CInt(ValStr)

                            Case "[--FastS(2)]"
                                AxisSpeed(axis).FastS(2) = CInt(ValStr)

                            Case "[--RateS(2)]"
                                AxisSpeed(axis).RateS(2) = CInt(ValStr)

                            Case "[--SlowS(3)]"
                                AxisSpeed(axis).SlowS(3) = CInt(ValStr)

                            Case "[--FastS(3)]"
                                AxisSpeed(axis).FastS(3) = CInt(ValStr)

                            Case "[--RateS(3)]"
                                AxisSpeed(axis).RateS(3) = CInt(ValStr)

                            Case "[--AxisDivide]"
                                AxisDivide(axis) = CShort(ValStr)

                        End Select
                    Next

                Case "[LAN_l_ip]"
                    LAN_l_ip = ValStr

                Case "[LAN_mask]"
                    LAN_mask = ValStr

                Case "[LAN_gwip]"
                    LAN_gwip = ValStr

                Case "[LAN_l_pt]"
                    LAN_l_pt = ValStr

                Case "[LAN_ip(0)]"
                    LAN_ip(0) = ValStr

                Case "[LAN_ip(1)]"
                    LAN_ip(1) = ValStr

                Case "[LAN_ip(2)]"
                    LAN_ip(2) = ValStr

                Case "[LAN_ip(3)]"
                    LAN_ip(3) = ValStr

                Case "[LAN_ip(4)]"
                    LAN_ip(4) = ValStr

                Case "[LAN_ip(5)]"
                    LAN_ip(5) = ValStr

                Case "[LAN_ip(6)]"
                    LAN_ip(6) = ValStr

                Case "[LAN_ip(7)]"
                    LAN_ip(7) = ValStr
            End Select
        Loop
        FileClose(FileNumber)
        Exit Sub

ReadCatch:
        If Language = True Then
            MsgBox("設定ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf & "(ReadSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in reading the setting file." & vbCrLf & vbCrLf & "(ReadSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        FileClose(FileNumber)
    End Sub
    ''' <summary>
    ''' Splits a line at its first "[" and the first "]" after it: "[Comm_Port]3" gives Pos1 1, Pos2
    ''' 11, ItemStr "[Comm_Port]" and ValStr "3". A line with no brackets leaves both empty, so no
    ''' Case matches it; text before "[" is dropped.
    ''' </summary>
    Sub SeparateReadStr(ByRef WkStr As String, ByRef ItemStr As String, ByRef ValStr As String)
        Dim Pos1 As Short
        Dim Pos2 As Short
        ItemStr = ""
        ValStr = ""
        Pos1 = InStr(WkStr, "[")
        If Pos1 <> 0 Then
            Pos2 = InStr(CInt(Pos1), WkStr, "]")
            If Pos2 <> 0 Then
                ItemStr = Mid(WkStr, CInt(Pos1), CShort(Pos2 - Pos1) + 1)
                ValStr = Mid(WkStr, Pos2 + 1, Len(WkStr) - Pos2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes all settings in the layout ReadSetFile expects; OpenMode.Output creates the file or
    ''' replaces its contents.
    ''' </summary>
    Private Sub WriteSetFile(ByRef filename As String)
        'Error Exception
        On Error GoTo WriteCatch

        ' On a write error the message is shown, the file is closed and the method returns
        ' normally, so the caller cannot tell that saving failed.
        Dim FileNumber As Short
        'Create New File
        FileNumber = CShort(FreeFile())
        FileOpen(FileNumber, filename, OpenMode.Output)

        Dim WkStr As String

        ' The header must come first, because ReadSetFile checks only the first line for
        ' "[Program]" and the title.
        WkStr = "[Program]" & My.Application.Info.Title & "(Ver.1.0.0)"
        PrintLine(FileNumber, WkStr)

        WkStr = "[Comm_Port]" & CStr(RSobj.CommPort)
        PrintLine(FileNumber, WkStr)

        WkStr = "[Comm_Settings]" & CStr(RSobj.Baudrate) & ",N,8,1"
        PrintLine(FileNumber, WkStr)

        WkStr = "[Comm_Flow]" & CStr(RSobj.Handshaking)
        PrintLine(FileNumber, WkStr)

        WkStr = "[Comm_Timeout]" & CStr(RSobj.TimeOut)
        PrintLine(FileNumber, WkStr)

        WkStr = "[LAN_RemoteHost]" & CStr(LAN_RemoteHost)
        PrintLine(FileNumber, WkStr)

        WkStr = "[LAN_RemotePort]" & CStr(LAN_RemotePort)
        PrintLine(FileNumber, WkStr)

        WkStr = "[LAN_TimeOut]" & CStr(LAN_TimeOut)
        PrintLine(FileNumber, WkStr)

        WkStr = "[Interface]" & CStr(InterfaceType)
        PrintLine(FileNumber, WkStr)

        WkStr = "[Mode_Ctl]" & CStr(Mode_Ctl)
        PrintLine(FileNumber, WkStr)

        WkStr = "[CmdTimOut]" & CStr(CmdTimOut)
        PrintLine(FileNumber, WkStr)

        WkStr = "[StpTimOut]" & CStr(StpTimOut)
        PrintLine(FileNumber, WkStr)

        ' Axes 1 to 3 each write "[Axis]n" followed by exactly 13 lines, matching the 13 lines
        ' ReadSetFile reads after each axis tag.
        For i As Short = 1 To 3
            WkStr = "[Axis]" & CStr(i)
            PrintLine(FileNumber, WkStr)

            WkStr = "[--SlowS(0)]" & CStr(AxisSpeed(i).SlowS(0))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--FastS(0)]" & CStr(AxisSpeed(i).FastS(0))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--RateS(0)]" & CStr(AxisSpeed(i).RateS(0))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--SlowS(1)]" & CStr(AxisSpeed(i).SlowS(1))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--FastS(1)]" & CStr(AxisSpeed(i).FastS(1))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--RateS(1)]" & CStr(AxisSpeed(i).RateS(1))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--SlowS(2)]" & CStr(AxisSpeed(i).SlowS(2))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--FastS(2)]" & CStr(AxisSpeed(i).FastS(2))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--RateS(2)]" & CStr(AxisSpeed(i).RateS(2))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--SlowS(3)]" & CStr(AxisSpeed(i).SlowS(3))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--FastS(3)]" & CStr(AxisSpeed(i).FastS(3))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--RateS(3)]" & CStr(AxisSpeed(i).RateS(3))
            PrintLine(FileNumber, WkStr)

            WkStr = "[--AxisDivide]" & CStr(AxisDivide(i))
            PrintLine(FileNumber, WkStr)

        Next i

        WkStr = "[LAN_l_ip]" & CStr(LAN_l_ip)
        PrintLine(FileNumber, WkStr)

        WkStr = "[LAN_mask]" & CStr(LAN_mask)
        PrintLine(FileNumber, WkStr)

        WkStr = "[LAN_gwip]" & CStr(LAN_gwip)
        PrintLine(FileNumber, WkStr)

        WkStr = "[LAN_l_pt]" & CStr(LAN_l_pt)
        PrintLine(FileNumber, WkStr)

        ' The tag text is built from the index, giving "[LAN_ip(0)]" through "[LAN_ip(7)]" to
        ' match the eight read cases.
        For i As Short = 0 To 7
            WkStr = "[LAN_ip(" & CStr(i) & ")]" & CStr(LAN_ip(i))
            PrintLine(FileNumber, WkStr)
        Next i

        FileClose(FileNumber)
        Exit Sub

WriteCatch:
        If Language = True Then
            MsgBox("設定ファイルの保存でエラーが発生しました。" & vbCrLf & vbCrLf & "(WriteSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in writing the setting file." & vbCrLf & vbCrLf & "(WriteSetFile " & CStr(Err.Number) & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        FileClose(FileNumber)
    End Sub

    ''' <summary>
    ''' Saves the settings to a file chosen by the user, starting the dialog from the folder and
    ''' name held in SettingFile.
    ''' </summary>
    Private Sub MnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileSave.Click

        Dim Pos As Short
        Dim Path As String
        Dim File As String

        Pos = InStrRev(SettingFile, "\")
        Path = Mid(SettingFile, 1, Pos)
        File = Mid(SettingFile, Pos + 1, Len(SettingFile) - Pos)
        With CommonDialog1Save
            If Language = True Then
                .Title = "設定ファイルの保存"
                .Filter = "設定ファイル(*.shr) | *.shr"
            Else
                .Title = "Save setting file"
                .Filter = "Setting file(*.shr) | *.shr"
            End If
            .InitialDirectory = Path
            .FileName = File
            .OverwritePrompt = True
            ' OverwritePrompt makes the dialog confirm before an existing file is replaced.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                WriteSetFile(CommonDialog1Save.FileName)
                ' SettingFile takes the new name even if WriteSetFile hit an error, because that
                ' method returns normally.
                SettingFile = CommonDialog1Save.FileName

            End If
        End With

    End Sub
    ''' <summary>
    ''' FrmComm receives the current mode and hands back its tMode_Ctl after closing; the dialog
    ''' result is not checked, so the value is copied back however the dialog was closed.
    ''' </summary>
    Private Sub ButtonSetPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPC.Click
        Dim Comm = New FrmComm()
        With Comm
            .tMode_Ctl = Mode_Ctl
            .ShowDialog()
            Mode_Ctl = CType(.tMode_Ctl, ModeType)
        End With
    End Sub

    ''' <summary>
    ''' The test dialog decides std_IsTestable; a pass shows the OK picture, moves to the functions
    ''' tab and locks the three settings buttons, while a fail shows OFF and unlocks them.
    ''' </summary>
    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        Me.Cursor = Cursors.WaitCursor
        FrmTest.ShowDialog()
        If std_IsTestable = True Then
            OKPicture.Visible = True
            NGPicture.Visible = False
            OFFPicture.Visible = False
            TabControl1.SelectedIndex = 1
            ButtonSetPC.Enabled = False
            ButtonSetStage.Enabled = False
            ButtonSetDrive.Enabled = False
        Else
            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = True
            ButtonSetPC.Enabled = True
            ButtonSetStage.Enabled = True
            ButtonSetDrive.Enabled = True
        End If

        Me.Cursor = Cursors.Default

        ' While connected, the settings group boxes show a tooltip asking to disconnect first;
        ' otherwise those tooltips are cleared.
        If Language = True Then
            If std_IsTestable = True Then
                ToolTip1.SetToolTip(GroupBoxType, "通信切断してから設定してください")
                ToolTip1.SetToolTip(GroupBoxStage, "通信切断してから設定してください")
                ToolTip1.SetToolTip(GroupBoxPC, "通信切断してから設定してください")
            Else
                ToolTip1.SetToolTip(GroupBoxType, "")
                ToolTip1.SetToolTip(GroupBoxStage, "")
                ToolTip1.SetToolTip(GroupBoxPC, "")
            End If
        Else
            If std_IsTestable = True Then
                ToolTip1.SetToolTip(GroupBoxType, ("Please set it after cutting communication."))
                ToolTip1.SetToolTip(GroupBoxStage, ("Please set it after cutting communication."))
                ToolTip1.SetToolTip(GroupBoxPC, ("Please set it after cutting communication."))
            Else
                ToolTip1.SetToolTip(GroupBoxType, "")
                ToolTip1.SetToolTip(GroupBoxStage, "")
                ToolTip1.SetToolTip(GroupBoxPC, "")
            End If
        End If

    End Sub
    ''' <summary>
    ''' While not connected, every attempt to change tab shows the connect message, but only a move
    ''' to the functions tab (index 1) is cancelled.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting

        If std_IsTestable = False Then
            If Language = True Then
                MsgBox("通信接続してください", MsgBoxStyle.Critical)
            Else
                MsgBox("Connect communication.", MsgBoxStyle.Critical)
            End If
            If e.TabPageIndex = 1 Then
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each function window can change the connection state, so after it closes the pictures and
    ''' ButtonSetPC are refreshed and, if disconnected, the settings tab is shown again.
    ''' </summary>
    Private Sub ButtonProgram_Click(sender As System.Object, e As System.EventArgs) Handles ButtonProgram.Click

        FrmProgram.tMode_Ctl = Mode_Ctl
        FrmProgram.ShowDialog()
        If std_IsTestable = True Then
            OKPicture.Visible = True
            NGPicture.Visible = False
            OFFPicture.Visible = False
            ButtonSetPC.Enabled = False
        Else
            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = True
            ButtonSetPC.Enabled = True
        End If

        If std_IsTestable = False Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Asks the user to confirm the I/O terminal is unplugged; Cancel does nothing.
    ''' </summary>
    Private Sub ButtonMemory_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMemory.Click
        Dim stMsg As String
        Dim stTitle As String

        Dim buttonReturnValue As System.Windows.Forms.DialogResult

        If Language = True Then
            stMsg = "I/O端子は抜きましたか？"
            stTitle = "確認"
        Else
            stMsg = "Did you unplug the I/O terminal?"
            stTitle = "Confirmation"
        End If

        'I/O端子を抜いているかメッセージで通知
        buttonReturnValue = MessageBox.Show(stMsg, stTitle, MessageBoxButtons.OKCancel)
        If buttonReturnValue = Windows.Forms.DialogResult.OK Then

            ' The memory-switch form needs format 1: if GetFormat returns anything else,
            ' SetFormat(1) is tried, and a False result reports the failure and returns without
            ' opening the form.
            If GetFormat() <> 1 Then
                If SetFormat(1) = False Then
                    If Language = True Then
                        MsgBox("コマンドモードを切替できませんでした。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Failed to switch command mode.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    Exit Sub
                End If
            End If

            FrmMemorySw.tMode_Ctl = Mode_Ctl
            FrmMemorySw.ShowDialog()
            If std_IsTestable = True Then
                OKPicture.Visible = True
                NGPicture.Visible = False
                OFFPicture.Visible = False
                ButtonSetPC.Enabled = False
            Else
                OKPicture.Visible = False
                NGPicture.Visible = False
                OFFPicture.Visible = True
                ButtonSetPC.Enabled = True
            End If

            If std_IsTestable = False Then
                TabControl1.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the terminal closes, its end flag is reset and reads and messages are turned back on
    ''' for both connection objects, whichever one is in use.
    ''' </summary>
    Private Sub ButtonTerminal_Click(sender As System.Object, e As System.EventArgs) Handles ButtonTerminal.Click
        TerminalForm.ShowDialog()
        TerminalEnd_Flg = False
        ' The terminal's close stops reads on the connection; later commands need them again.
        RSobj.IO_Read_Stop = False
        LANobj.IO_Read_Stop = False
        RSobj.Msg_Show = True
        LANobj.Msg_Show = True
        If std_IsTestable = True Then
            OKPicture.Visible = True
            NGPicture.Visible = False
            OFFPicture.Visible = False
            ButtonSetPC.Enabled = False
        Else
            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = True
            ButtonSetPC.Enabled = True
        End If

        If std_IsTestable = False Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub
    Private Sub SetToolTip()  ' ver2.22
        ' A new ToolTip is created inside the form's components container and replaces ToolTip1,
        ' so the later SetToolTip calls in ButtonTest_Click act on this instance.
        ToolTip1 = New ToolTip(Me.components)
        If Language = True Then
            ToolTip1.SetToolTip(ButtonSetDrive, "使用する機種を選択します")
            ToolTip1.SetToolTip(ButtonSetPC, "通信設定を行います")
            ToolTip1.SetToolTip(ButtonTest, "通信テストを行います")
            ToolTip1.SetToolTip(ButtonControl, "ステージ操作画面を表示します")
            ToolTip1.SetToolTip(ButtonTerminal, "ターミナル画面を表示します")
            ToolTip1.SetToolTip(ButtonProgram, "プログラム画面を表示します")
            ToolTip1.SetToolTip(ButtonMemory, "メモリスイッチ画面を表示します")
            ToolTip1.SetToolTip(ButtonExcel, "Excel指示画面を表示します")
            ToolTip1.SetToolTip(ButtonEnd, "終了")
            MnuFileLoad.ToolTipText = "設定をファイルから読み込みます"
            MnuFileSave.ToolTipText = "設定をファイルに保存します"
        Else
            ToolTip1.SetToolTip(ButtonSetDrive, "Choose the controller/driver to be used")
            ToolTip1.SetToolTip(ButtonSetPC, "Perform the communication settings")
            ToolTip1.SetToolTip(ButtonTest, "Perform the communication test")
            ToolTip1.SetToolTip(ButtonControl, "Display the stage control screen")
            ToolTip1.SetToolTip(ButtonTerminal, "Display the terminal screen")
            ToolTip1.SetToolTip(ButtonProgram, "Display the program screen")
            ToolTip1.SetToolTip(ButtonMemory, "Display the memory switch screen")
            ToolTip1.SetToolTip(ButtonExcel, "Display the excel instruction screen")
            ToolTip1.SetToolTip(ButtonEnd, "End software")
            MnuFileLoad.ToolTipText = "Read settings from the file"
            MnuFileSave.ToolTipText = "Save settings to the file"
        End If
    End Sub
    Private Sub ButtonControl_Click(sender As System.Object, e As System.EventArgs) Handles ButtonControl.Click
        ' StartLoad_Flg is set before the axis form is created.
        StartLoad_Flg = True

        ' A new axis form is made on each click and disposed after it closes, so none of its state
        ' carries over to the next opening.
        Dim FrmAxisCtl As New AxisCtlForm2
        FrmAxisCtl.ShowDialog()
        FrmAxisCtl.Dispose()

        If std_IsTestable = True Then
            OKPicture.Visible = True
            NGPicture.Visible = False
            OFFPicture.Visible = False
            ButtonSetPC.Enabled = False
        Else
            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = True
            ButtonSetPC.Enabled = True
        End If

        If std_IsTestable = False Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts ValteFen with the same /MID=47 switch the load check expects and closes this
    ''' window. If Shell fails, the error is shown and the window closes anyway.
    ''' </summary>
    Private Sub ButtonSetDrive_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetDrive.Click
        'Call SG Sample Main
        On Error GoTo ExecuteCatch
        Dim pa As String
        Dim pa2 As String

        pa = My.Application.Info.DirectoryPath & "\" & "ValteFen.exe"
        If Language = True Then
            pa2 = " /JP/MID=47"
        Else
            pa2 = " /MID=47"
        End If
        Shell(pa & pa2, vbNormalFocus)
        ' Closing raises FormClosing, so the settings are saved before this window goes away.
        Close()
        Exit Sub

ExecuteCatch:
        If Language = True Then
            MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK)
        Else
            MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which saves the settings.
    ''' </summary>
    Private Sub ButtonEnd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEnd.Click
        Close()
    End Sub

    Private Sub MnuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuVersion.Click
        MsgBox("ElvaLor Version 1.0.0", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The unit window is opened as its default instance, so its state carries from one opening to
    ''' the next.
    ''' </summary>
    Private Sub ButtonSetStage_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSetStage.Click
        FrmUnit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens a new memory-switch form directly, without the unplug prompt, the format check or the
    ''' tMode_Ctl hand-off used by ButtonMemory_Click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FrmSet As New FrmMemorySw
        FrmSet.ShowDialog()
    End Sub
End Class
