' Reads command-line switches at start-up, sets up the serial and LAN links, and serves as the hub
' that opens every other screen. Load turns /JP, /MID=, /USBWAIT=, /LANWAIT= and /MAKER into
' shared module state, then runs the Init* setup calls and builds the axis objects. Settings move
' between that shared state and a text file of "[Key]value" lines through ReadSetFile,
' WriteSetFile and SeparateReadStr, and SettingFile remembers the last path used. std_IsTestable,
' which this form only ever clears, gates the function tab and locks the setup buttons while a
' connection is live.
Imports Microsoft.VisualBasic.Compatibility

Public Class frmStart
    ''' <summary>
    ''' Full path of the current settings file. Load sets it to Setting.evnodor in the application
    ''' folder, and each successful Load or Save dialog replaces it, so the next dialog opens at
    ''' that folder and name.
    ''' </summary>
    Dim SettingFile As String

#Region " Font Setting "

    ''' <summary>
    ''' Applies GDI charset 128 to the form font and to each control font. Only direct children in
    ''' Me.Controls are walked, so controls nested inside group boxes or tab pages are not changed
    ''' by this loop.
    ''' </summary>
    Private Sub Set_Fontvalue()
        ' A control whose font cannot be changed does not stop the loop; the error is skipped and
        ' the next control is tried.
        On Error Resume Next
        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.Font = VB6.FontChangeGdiCharSet(ctl.Font, 128)
        Next ctl
    End Sub

#End Region

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim USBWait As Short
        Dim LANWait As Short
        Dim WkCom As String
        Dim WkStr As String
        Dim pos_s As Short

        ' Command() returns the raw argument string. It is upper-cased so that the InStr switch
        ' tests below match in any letter case.
        WkCom = Command()
        WkStr = WkCom
        WkCom = UCase(WkCom)

        '言語
        If InStr(WkCom, "/JP") <> 0 Then
            ' "/JP" is found anywhere in the string by substring search, so a longer switch that
            ' starts with /JP also turns Japanese on.
            Language = True
        Else
            Language = False
        End If

        ' Japanese captions are applied before the font change, so the new texts get the changed
        ' charset.
        If Language = True Then
            Set_Language() '日本語化処理
        End If

        If Language = True Then
            Set_Fontvalue() 'フォント変換処理
        End If

        'マシンID
        pos_s = InStr(WkCom, "/MID=")
        ' Without /MID=, WkStr is forced to "35" so the check below passes; in that case the
        ' drive-select button is hidden and BelmeZoMode is False.
        If pos_s = 0 Then
            BelmeZoMode = False
            ButtonSetDrive.Visible = False
            WkStr = "35"
        Else
            BelmeZoMode = True
            ButtonSetDrive.Visible = True
            ' Takes the two characters right after "/MID=" (5 characters long). For example,
            ' "/MID=35" gives "35".
            WkStr = Mid$(WkCom, pos_s + 5, 2)
        End If

        ' Any machine ID other than "35" shows the error and ends the process before any
        ' communication is set up.
        If WkStr <> "35" Then
            If Language = True Then
                MessageBox.Show("ソフトウェアを起動できません!", "Error", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
            End If
            End
        End If

        USBUseFlg = False
        pos_s = InStr(WkCom, "/USBWAIT=")
        If pos_s = 0 Then
            WkStr = "20"
        Else
            ' "/USBWAIT=" is 9 characters long, so pos_s + 9 is the first digit, and two
            ' characters are taken.
            WkStr = Mid$(WkCom, pos_s + 9, 2)
            If IsNumeric(WkStr) = False Then WkStr = "20"
        End If
        ' Out-of-range values fall back to 20. For example, "/USBWAIT=5" gives "5", Val 5 is below
        ' 10, so USBWait = 20, while "/USBWAIT=15" keeps 15.
        If Val(WkStr) >= 10 And Val(WkStr) <= 30 Then
            USBWait = Val(WkStr)
        Else
            USBWait = 20
        End If

        pos_s = InStr(WkCom, "/LANWAIT=")
        If pos_s = 0 Then
            WkStr = "200"
        Else
            ' Up to three characters follow "/LANWAIT=". For example, "/LANWAIT=50" gives "50" and
            ' LANWait = 50, while "/LANWAIT=AB" fails IsNumeric and becomes 200.
            WkStr = Mid$(WkCom, pos_s + 9, 3)
            If IsNumeric(WkStr) = False Then WkStr = "200"
        End If
        If Val(WkStr) >= 0 And Val(WkStr) <= 999 Then
            LANWait = Val(WkStr)
        Else
            LANWait = 200
        End If

        If InStr(WkCom, "/MAKER") <> 0 Then
            MSMaker = True
        Else
            MSMaker = False
        End If

        '初期値設定
        If Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            ' Some DirectoryPath values, such as a drive root, already end in "\", so only the
            ' missing separator is added, which avoids a doubled "\\".
            SettingFile = My.Application.Info.DirectoryPath + "Setting.evnodor"
        Else
            SettingFile = My.Application.Info.DirectoryPath + "\Setting.evnodor"
        End If

        '初期化フラグ設定
        USB_Success_Flg = False

        '通信設定
        RSobj.RSobj = SerialPort1 ' Adapter Class is set

        ' The SerialPort1 adapter is attached to RSobj just above, before Init232CSetting runs, so
        ' the serial setup has a port to act on.
        Init232CSetting()

        '電源ＯＮの時の通信がどんな状態かは、わからない
        CtsHoldingChkFlg = True 'とりあえず電源ＯＮの時は通信している事にする

        'LAN設定 
        InitLANSetting()
        ' The /LANWAIT value is stored in LAN_Wait only after InitLANSetting, so the LAN defaults
        ' do not overwrite it.
        LAN_Wait = LANWait

        ' These copy the LAN values that InitLANSetting leaves in shared state into LANobj.
        ' Changing the order would hand LANobj values from before the init call.
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        LANobj.Delimiter = LAN_Delimiter

        ' Interface selector starts at 1 here; a loaded settings file can replace it through its
        ' [Interface] key.
        Interface_Renamed = 1
        Dim i As Short

        ' Five axis objects for each mode, indices 0 to 4, are created before InitCtlSetting and
        ' the mode init calls that follow.
        For i = 0 To 4
            AxesCtl(i) = New IAxes
        Next
        For i = 0 To 4
            AxesHit(i) = New IAxesHIT
        Next

        '初期化フラグ設定
        InitCtlSetting()

        ' Mode_Ctl selects which of the two mode init calls sets up the screens.
        If Mode_Ctl = True Then
            InitSHOTMode()
        Else
            InitHITMode()
        End If
        ' Start-up always counts as not connected: the function tab is blocked by
        ' TabControl1_Selecting and the indicator shows OFF until a test succeeds.
        std_IsTestable = False
        MnuFile.Enabled = True

        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = True

        '--- ToolTip
        SetToolTip()
    End Sub

    '******************************************************************************
    '* 関数名  ：Set_Language()
    '* 戻り値  ：
    '* 機能    ：日本語化処理関数
    '* 説明    ：日本語処理に関する関数
    '******************************************************************************

    Private Sub Set_Language()
        ' Only captions are set here, so none of the control state set in Load is affected.
        If Language = True Then '日本語
            ButtonControl.Text = "ステージ操作"
            ButtonTerminal.Text = "ターミナル"
            ButtonProgram.Text = "プログラム"
            ButtonMemory.Text = "メモリスイッチ"
            ButtonExcel.Text = "Excel指示"

            TabControl1.TabPages(0).Text = "設定"
            TabControl1.TabPages(1).Text = "機能"

            Me.Text = "EvriVio"
            GroupBoxType.Text = "ｽﾃｯﾌﾟ1  機種選択"
            GroupBoxStage.Text = "ｽﾃｯﾌﾟ2  ｽﾃｰｼﾞ選択"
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

            LabelStage.Text = "1ﾊﾟﾙｽ当り移動量は、ｺﾝﾄﾛｰﾗのﾒﾓﾘｽｲｯﾁで設定してください"
        End If
    End Sub

    Private Sub MnuFileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileLoad.Click
        Dim FilePosition As Short
        Dim mPath As String
        Dim mFileName As String

        '設定ファイル名は\が含まれている
        FilePosition = InStrRev(SettingFile, "\")
        ' Splits at the last "\". For example, "C:\App\Setting.evnodor" gives "C:\App\" and
        ' "Setting.evnodor". With no "\", the path is empty and the whole string is the name.
        mPath = Mid$(SettingFile, 1, FilePosition)
        ' Length is the remainder after the last "\". For example, a 22-character path with "\" at
        ' position 7 gives Mid(path, 8, 15).
        mFileName = Mid$(SettingFile, FilePosition + 1, Len(SettingFile) - FilePosition)
        With CommonDialog1Open
            If Language = True Then
                .Title = "設定ファイルの読込"
                .Filter = "設定ファイル(*.evnodor) | *.evnodor"
            Else
                .Title = "Load setting file"
                .Filter = "Setting file(*.evnodor) | *.evnodor"
            End If
            .InitialDirectory = mPath
            .FileName = mFileName
            ' Both checks make the dialog refuse a name that does not exist, so ReadSetFile gets
            ' an existing path.
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End With

        Me.Cursor = Cursors.WaitCursor

        '--- 通信を閉じる
        Call SGClose()

        '--- 初期化
        Call Init232CSetting()
        ' Everything is reset to defaults before reading, so keys missing from the file keep
        ' default values rather than the previous ones.
        Call InitUSBSetting()
        Call InitLANSetting()
        Call InitCtlSetting()

        Call InitSHOTMode()
        std_IsTestable = False
        ' ReadSetFile reports its own errors and returns nothing, so the steps below run whether
        ' or not the file was read in full.
        ReadSetFile(Me.CommonDialog1Open.FileName)

        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort

        ' Mode init runs again after reading, because the file can change Mode_Ctl through its
        ' [Mode_Ctl] key.
        If Mode_Ctl = True Then
            Call InitSHOTMode()
        Else
            Call InitHITMode()
        End If
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = True

        ' std_IsTestable was cleared above, so the indicator returns to OFF, the settings button
        ' is enabled again, and the first tab is shown.
        ButtonSetPC.Enabled = True
        TabControl1.SelectedIndex = 0

        SettingFile = Me.CommonDialog1Open.FileName

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ReadSetFile(ByRef filename As String)
        On Error GoTo ReadSetFileErr
        Dim rcvDat As String
        Dim wk As String, DevicePositon As Short, DevStr As String
        Dim FN As Short

        ' FreeFile returns the next unused file number. FN is kept so that each exit path, the
        ' error handler included, closes that number.
        FN = FreeFile()
        FileOpen(FN, filename, OpenMode.Input) 'データファイル=read
        Dim ItemStr As String = ""
        Dim ValStr As String = ""
        rcvDat = LineInput(FN)
        SeparateReadStr(rcvDat, ItemStr, ValStr)
        ' The first line must be "[Program]" and its value must contain the application title.
        ' WriteSetFile writes its header that way, so files it saves pass this check.
        If ItemStr = "[Program]" And InStr(ValStr, My.Application.Info.Title) <> 0 Then 'OK
        Else
            If Language = True Then '日本語
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of the setting file is wrong.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            FileClose(FN)
            Exit Sub
        End If

        ' Each line is split by SeparateReadStr. Keys not listed below, including lines with no
        ' brackets, are ignored, and a repeated key leaves its last value.
        While Not EOF(FN)     'ファイルの終わりまで
            rcvDat = LineInput(FN)  'データを１行読み込む
            SeparateReadStr(rcvDat, ItemStr, ValStr)

            Select Case ItemStr
                Case "[Comm_Port]"
                    RSobj.CommPort = ValStr
                Case "[Comm_Settings]"
                    With RSobj
                        wk = ValStr
                        ' Only the number before the first comma is used.
                        ' "[Comm_Settings]115200,N,8,1" gives DevStr "115200" and HighSpeedFlg
                        ' False, because 115200 is below 128000. A value with no comma makes Mid
                        ' get length -1, which raises an error and jumps to ReadSetFileErr.
                        DevicePositon = InStr(1, wk, ",")
                        DevStr = Mid(wk, 1, DevicePositon - 1)
                        .Baudrate = Val(DevStr)
                        If .Baudrate >= 128000 Then
                            HighSpeedFlg = True
                        Else
                            HighSpeedFlg = False
                        End If
                    End With
                Case "[Comm_Flow]"
                    With RSobj
                        .Handshaking = ValStr
                    End With
                Case "[Comm_Timeout]"
                    With RSobj
                        .TimeOut = ValStr
                    End With
                Case "[LAN_RemoteHost]"
                    LAN_RemoteHost = ValStr
                Case "[LAN_RemotePort]"
                    LAN_RemotePort = ValStr
                Case "[LAN_TimeOut]"
                    LAN_TimeOut = ValStr
                Case "[Interface]"
                    Interface_Renamed = ValStr
                Case "[Mode_Ctl]"
                    Mode_Ctl = ValStr
                Case "[CmdTimOut]"
                    CmdTimOut = ValStr
                Case "[StpTimOut]"
                    StpTimOut = ValStr
                Case "[LAN_l_ip]"
                    LAN_l_ip = ValStr
                Case "[LAN_mask]"
                    LAN_mask = ValStr
                Case "[LAN_gwip]"
                    LAN_gwip = ValStr
                Case "[LAN_l_pt]"
                    LAN_l_pt = ValStr
                ' Slots 0 to 7 match the loop in WriteSetFile, which writes the same eight keys.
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
        End While

        'ﾌｧｲﾙを閉じる
        FileClose(FN)
        Exit Sub

' An error in any read or conversion ends the loop here. Values applied before the failing line
' remain in place.
ReadSetFileErr:
        If Language = True Then '日本語
            MsgBox("設定ファイルの読み込みでエラーが発生しました。" & vbCrLf _
                   & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in reading the setting file." & vbCrLf _
                   & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        'ﾌｧｲﾙを閉じる
        FileClose(FN)
    End Sub

    ''' <summary>
    ''' Splits a line at its first "[" and the first "]" after it. "[Comm_Timeout]500" has 17
    ''' characters and KeyEnd 14, giving ItemStr "[Comm_Timeout]" and ValStr = Mid(15, 3) = "500".
    ''' Text before "[" is dropped, and a line with no matching "]" returns two empty strings.
    ''' </summary>
    Public Sub SeparateReadStr(ByRef WkStr As String, ByRef ItemStr As String, ByRef ValStr As String)
        Dim KeyStart As Short
        Dim KeyEnd As Short
        ItemStr = ""
        ValStr = ""
        ' [Key.]
        KeyStart = InStr(WkStr, "[")
        If KeyStart <> 0 Then
            KeyEnd = InStr(KeyStart, WkStr, "]")
            If KeyEnd <> 0 Then
                ItemStr = Mid$(WkStr, KeyStart, KeyEnd - KeyStart + 1)
                ValStr = Mid$(WkStr, KeyEnd + 1, Len(WkStr) - KeyEnd)
            End If
        End If
    End Sub

    Private Sub WriteSetFile(ByRef filename As String)
        On Error GoTo WriteSetFileErr
        Dim SettingLine As String
        Dim FN As Short

        'ファイルを開く
        FN = FreeFile()
        ' OpenMode.Output creates the file or empties an existing one, so the file always holds
        ' only what this method writes.
        FileOpen(FN, filename, OpenMode.Output)

        ' This header is what ReadSetFile checks on its first line; the title is followed by the
        ' version numbers in parentheses.
        SettingLine = "[Program]" & My.Application.Info.Title & "(Ver." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & ")"
        PrintLine(FN, SettingLine)

        SettingLine = "[Comm_Port]" & RSobj.CommPort
        PrintLine(FN, SettingLine)

        ' ",N,8,1" is fixed text added after the baud rate. ReadSetFile reads back only the number
        ' before the first comma.
        SettingLine = "[Comm_Settings]" & RSobj.Baudrate & ",N,8,1"
        PrintLine(FN, SettingLine)

        SettingLine = "[Comm_Flow]" & RSobj.Handshaking
        PrintLine(FN, SettingLine)

        SettingLine = "[Comm_Timeout]" & RSobj.TimeOut
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_RemoteHost]" & LAN_RemoteHost
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_RemotePort]" & LAN_RemotePort
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_TimeOut]" & LAN_TimeOut
        PrintLine(FN, SettingLine)

        SettingLine = "[Interface]" & Interface_Renamed
        PrintLine(FN, SettingLine)

        SettingLine = "[Mode_Ctl]" & Mode_Ctl
        PrintLine(FN, SettingLine)

        SettingLine = "[CmdTimOut]" & CmdTimOut
        PrintLine(FN, SettingLine)

        SettingLine = "[StpTimOut]" & StpTimOut
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_l_ip]" & LAN_l_ip
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_mask]" & LAN_mask
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_gwip]" & LAN_gwip
        PrintLine(FN, SettingLine)

        SettingLine = "[LAN_l_pt]" & LAN_l_pt
        PrintLine(FN, SettingLine)

        Dim i As Short
        ' Writes LAN_ip slots 0 to 7 as "[LAN_ip(i)]value", the keys ReadSetFile matches.
        For i = 0 To 7
            SettingLine = "[LAN_ip(" & i & ")]" & LAN_ip(i)
            PrintLine(FN, SettingLine)
        Next

        'Close file
        FileClose(FN)
        Exit Sub

' The file number is closed even on error, so a failed save does not leave FN in use.
WriteSetFileErr:

        If Language = True Then '日本語
            MsgBox("設定ファイルの保存でエラーが発生しました。" & vbCrLf _
                   & vbCrLf & "(WriteSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in writing the setting file." & vbCrLf _
                   & vbCrLf & "(WriteSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        'ﾌｧｲﾙを閉じる
        FileClose(FN)
    End Sub

    Private Sub MnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileSave.Click
        Dim FilePosition As Short
        Dim mPath As String
        Dim mFileName As String

        '設定ファイル名は\が含まれている
        FilePosition = InStrRev(SettingFile, "\")
        mPath = Mid$(SettingFile, 1, FilePosition)
        mFileName = Mid$(SettingFile, FilePosition + 1, Len(SettingFile) - FilePosition)
        With CommonDialog1Save
            If Language = True Then
                .Title = "設定ファイルの保存"
                .Filter = "設定ファイル(*.evnodor) | *.evnodor"
            Else
                .Title = "Save setting file"
                .Filter = "Setting file(*.evnodor) | *.evnodor"
            End If
            .InitialDirectory = mPath
            .FileName = mFileName
            ' The dialog asks before replacing an existing file, because WriteSetFile empties it
            ' without asking.
            .OverwritePrompt = True
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End With
        WriteSetFile(Me.CommonDialog1Save.FileName)

        ' SettingFile takes the chosen name even if WriteSetFile hit an error, because that method
        ' reports errors itself and does not return a result.
        SettingFile = Me.CommonDialog1Save.FileName

    End Sub

    Private Sub ButtonSetPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPC.Click
        ' frmComm edits the communication settings; the main form reads no result back from it.
        frmComm.ShowDialog()
    End Sub

    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        Me.Cursor = Cursors.WaitCursor
        frmTest.ShowDialog()
        ' std_IsTestable as it stands after frmTest closes decides the state. On success the
        ' function tab opens and the setup buttons are locked until the link is dropped.
        If std_IsTestable = True Then
            OKPicture.Visible = True
            NGPicture.Visible = False
            OFFPicture.Visible = False
            TabControl1.SelectedIndex = 1
            ButtonSetPC.Enabled = False
            ButtonSetDrive.Enabled = False

        Else
            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = True

            ButtonSetPC.Enabled = True
            ButtonSetDrive.Enabled = True

        End If

        Me.Cursor = Cursors.Default
        ' The group-box hints appear only while connected and are cleared otherwise, in whichever
        ' language is active.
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
                ToolTip1.SetToolTip(GroupBoxType, "Please set it after cutting communication.")
                ToolTip1.SetToolTip(GroupBoxStage, "Please set it after cutting communication.")
                ToolTip1.SetToolTip(GroupBoxPC, "Please set it after cutting communication.")
            Else
                ToolTip1.SetToolTip(GroupBoxType, "")
                ToolTip1.SetToolTip(GroupBoxStage, "")
                ToolTip1.SetToolTip(GroupBoxPC, "")

            End If
        End If


    End Sub

    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting

        ' Until a test has succeeded, a message is shown and a switch to tab 1 is cancelled.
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

    Private Sub ButtonProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProgram.Click
        frmProgram.ShowDialog()
        ' The dialog can change std_IsTestable, so the indicator and the settings button are
        ' refreshed from it afterwards.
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
        ' If the link was lost inside the dialog, the view returns to the settings tab.
        If std_IsTestable <> True Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub

    Private Sub ButtonMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemory.Click
        frmMemorySw.ShowDialog()
        ' Same refresh as after the program screen: the indicator and button follow
        ' std_IsTestable, and a lost link returns the view to the settings tab.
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
        If std_IsTestable <> True Then
            TabControl1.SelectedIndex = 0
        End If

    End Sub
    Private Sub ButtonTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminal.Click
        '--- Terminal

        TerminalForm.ShowDialog()
        ' Disposing the default instance makes the next access create a fresh terminal form, not
        ' reuse the closed one.
        TerminalForm.Dispose()
        ' The terminal end flag is cleared here so the next terminal session does not start with
        ' it already set.
        TerminalEnd_Flg = False
        RSobj.IO_Read_Stop = False : LANobj.IO_Read_Stop = False    ' reads work again after the terminal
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
        If std_IsTestable <> True Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub

    Private Sub SetToolTip()
        ' The ToolTip is created in the form's components container, so it is disposed along with
        ' the form.
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        If Language = True Then
            ToolTip1.SetToolTip(Me.ButtonSetDrive, "使用する機種を選択します")
            ToolTip1.SetToolTip(Me.ButtonSetPC, "通信設定を行います")
            ToolTip1.SetToolTip(Me.ButtonTest, "通信テストを行います")
            ToolTip1.SetToolTip(Me.ButtonControl, "ステージ操作画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonTerminal, "ターミナル画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonProgram, "プログラム画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonMemory, "メモリスイッチ画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonExcel, "Excel指示画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonEnd, "終了")
            MnuFileLoad.ToolTipText = "設定をファイルから読み込みます"
            MnuFileSave.ToolTipText = "設定をファイルに保存します"
        Else
            ToolTip1.SetToolTip(Me.ButtonSetDrive, "Choose the controller/driver to be used")
            ToolTip1.SetToolTip(Me.ButtonSetPC, "Perform the communication settings")
            ToolTip1.SetToolTip(Me.ButtonTest, "Perform the communication test")
            ToolTip1.SetToolTip(Me.ButtonControl, "Display the stage control screen")
            ToolTip1.SetToolTip(Me.ButtonTerminal, "Display the terminal screen")
            ToolTip1.SetToolTip(Me.ButtonProgram, "Display the program screen")
            ToolTip1.SetToolTip(Me.ButtonMemory, "Display the memory switch screen")
            ToolTip1.SetToolTip(Me.ButtonExcel, "Display the excel instruction screen")
            ToolTip1.SetToolTip(Me.ButtonEnd, "End software")
            MnuFileLoad.ToolTipText = "Read settings from the file"
            MnuFileSave.ToolTipText = "Save settings to the file"
        End If
    End Sub

    Private Sub ButtonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonControl.Click
        frmMain.ShowDialog()
        ' Disposing the default frmMain means the next click builds a new stage-control screen.
        frmMain.Dispose()
        ' After the stage screen closes, the indicator and settings button follow std_IsTestable,
        ' and a lost link returns the view to tab 0.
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
        If std_IsTestable <> True Then
            TabControl1.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Hands over to ValteFen.exe in the application folder with the same language and
    ''' machine-ID switches, then closes this form. Style 1 opens it in a normal window with focus.
    ''' If the launch raises an error, a message is shown and the form still closes.
    ''' </summary>
    Private Sub ButtonSetDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDrive.Click
        On Error GoTo ButtonSetDriveErr
        'Execute Program
        Dim FilePath As String
        Dim Wk As String
        FilePath = My.Application.Info.DirectoryPath & "\ValteFen.exe"

        If Language = True Then
            ' The machine-ID switch passed on is the same value that Load requires.
            Wk = " /JP" & "/MID=35"
        Else
            Wk = " /MID=35"
        End If
        ' Me.Close runs only if Shell returns without error; otherwise control jumps to the
        ' handler below, which also closes the form.
        Call Shell(FilePath & Wk, 1)
        Me.Close()
        Exit Sub
ButtonSetDriveErr:
        If Language = True Then '日本語
            MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK)

        Else
            MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
        End If
        Me.Close()
    End Sub

    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        Me.Close()
    End Sub

    Private Sub MnuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuVersion.Click
        ' The version text is fixed here, while the settings-file header in WriteSetFile is built
        ' from the assembly version numbers.
        MsgBox("EvriVio Version 1.0.4", MsgBoxStyle.Information)
    End Sub
End Class
