' Runs the start window: it reads the command-line switches, prepares the serial, USB and LAN link
' objects and the shared axis state, and only opens the function tab once a connection test
' passes. Load picks the display language, rejects machine IDs it does not accept and checks the
' response waits before the Init routines run. Settings are kept in a text file of "[Key]value"
' lines. WriteSetFile writes that file, and ReadSetFile reads it back through SeparateReadStr. The
' shared flag std_IsTestable, read again after most child windows close, sets the status pictures,
' decides which setup buttons are enabled and decides whether the function tab may be opened.
Option Explicit On

Partial Public Class frmStart

    ''' <summary>
    ''' Full path of the settings file last loaded or saved. It starts as Setting.sgh in the
    ''' application directory, and both file dialogs take their initial folder and name from it.
    ''' </summary>
    Private SettingFile As String

    ''' <summary>
    ''' Each switch is matched in the uppercased command line, so "/jp" and "/JP" act alike. The
    ''' reads after "/MID=", "/USBWAIT=" and "/LANWAIT=" take exactly 2, 2 and 3 characters.
    ''' Language must be known before Set_Language and SetToolTip run. LAN_Wait must be copied from
    ''' LAxs before the axis loops reuse that variable.
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Strtmp1 As String
        Dim Strtmp2 As String
        Dim BackAddr As String
        Dim UsbWait As Short
        Dim LAxs As Short
        Dim LAddr As Short

        'HIT-Mがデフォルト
        Unittype = 0

        'プログラム起動パラメータの取得
        Strtmp1 = Microsoft.VisualBasic.Command
        Strtmp2 = UCase$(Strtmp1)

        '表示言語の判断
        If InStr(Strtmp2, "/JP") <> 0 Then
            Language = True             '日本語メッセージを表示する
        Else
            Language = False            '英語メッセージを表示する
        End If

        '最初に言語設定の読み込み
        If Language Then Set_Language()

        '変換タイプの判断
        LAddr = InStr(Strtmp2, "/MID=")
        ' Without "/MID=" the unit button is hidden and BackAddr is forced to "32", so the check
        ' below passes. With the switch, the two characters after it become the ID. For example,
        ' "/MID=40" sets HIT_Type to 1, relabels the drive and is then treated as "32", while
        ' "/MID=32" keeps HIT_Type at 0.
        If LAddr = 0 Then   'SG6000専用の場合
            BelmeZoMode = False
            ButtonSetDrive.Visible = False      'ユニット選択の無効化
            BackAddr = "32"
        Else                'SG6000専用でない場合
            BelmeZoMode = True
            ButtonSetDrive.Visible = True      'ユニット選択の有効化
            BackAddr = Mid$(Strtmp2, LAddr + 5, 2)  'Machine ID

            If BackAddr = "40" Then
                '応急処置。37系、80系対応
                HIT_Type = 1
                BackAddr = "32"
                LabelDrive.Text = "HIT-MV"
            Else
                HIT_Type = 0
                LabelDrive.Text = "HIT-M"
            End If

        End If

        ' Any other ID ends the program here with End, before the USB object or the settings path
        ' is created. For example, "/MID=45" leaves BackAddr as "45" and shows the error.
        If BackAddr <> "32" Then
            If Language Then
                MessageBox.Show("ソフトウェアを起動できません!", "Error", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
            End If
            End
        End If

        'USB utilityフラグ初期化
        USBUseFlg = False
        USBUseFlg = True

        'USBコントロールの応答タイマを設定
        LAddr = InStr(Strtmp2, "/USBWAIT=")
        ' The two characters after "/USBWAIT=" must be numeric and between 10 and 30, or else 20
        ' is used. For example, "/USBWAIT=25" gives 25, "/USBWAIT=99" is out of range and gives
        ' 20, and "/USBWAIT=AB" fails IsNumeric and gives 20.
        If LAddr = 0 Then
            BackAddr = "20"     '20秒
        Else
            BackAddr = Mid$(Strtmp2, LAddr + 9, 2)
            '数値でない場合
            If Not IsNumeric(BackAddr) Then
                BackAddr = "20"    '規定値は20秒
            End If
        End If

        If (Val(BackAddr) >= 10) And (Val(BackAddr) <= 30) Then
            UsbWait = CShort(Val(BackAddr))
        Else    '範囲外の時
            UsbWait = 20
        End If

        'LANコントロールの応答タイマを設定
        LAddr = InStr(Strtmp2, "/LANWAIT=")
        ' Any three digits fit 0 to 999, so the range test below only rejects text such as "-12".
        ' That text passes IsNumeric, but its value of -12 falls back to the 200 default.
        If LAddr = 0 Then
            BackAddr = "200"     '200微小時間
        Else
            BackAddr = Mid$(Strtmp2, LAddr + 9, 3)
            '数値でない場合
            If Not IsNumeric(BackAddr) Then
                BackAddr = "200"    '規定値は200微小時間
            End If
        End If

        If (Val(BackAddr) >= 0) And (Val(BackAddr) <= 999) Then
            LAxs = CShort(Val(BackAddr))
        Else    '範囲外の時
            LAxs = 200
        End If

        'メーカーの設定
        If InStr(Strtmp2, "/MAKER") <> 0 Then
            MSMaker = True     'MS Maker
        Else
            MSMaker = False
        End If

        '設定ファイル名
        If Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            SettingFile = My.Application.Info.DirectoryPath & "Setting.sgh"
        Else
            SettingFile = My.Application.Info.DirectoryPath & "\Setting.sgh"
        End If

        '他の初期化
        USB_Success_Flg = False
        ' A new USB object is built on every start, and its read wait comes from the checked
        ' /USBWAIT value a few lines below.
        USBobj = New sigma_usb_hit_1221.USBClass()      'USBの作成

        'USBコントロールの親ハンドルの設定
        MainForm_hWnd = Me.Handle.ToInt32

        USBReadWait = UsbWait
        InitUSBSetting()

        'シリアルポートのインスタンスの保持
        RSobj.RSobj = SerialPort1

        Init232CSetting()
        CtsHoldingChkFlg = True

        InitLANSetting()
        ' LAN_Wait is taken from LAxs here because the loops below reuse LAxs as their counter and
        ' overwrite it.
        LAN_Wait = LAxs

        'パラメータの設定
        LANobj.Host = LAN_RemoteHost
        ' The LAN object takes host, port, timeout and delimiter from the shared LAN values as
        ' they stand after InitLANSetting.
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        LANobj.Delimiter = LAN_Delimiter

        'インターフェイスの初期化
        Interface_Renamed = 1

        '軸状態の初期化
        For LAxs = 0 To 4
            ' Slots 0 to 4 each receive a new IAxes, so no earlier axis state survives.
            AxesCtl(LAxs) = New IAxes       '初期化
        Next LAxs

        '軸状態の初期化
        For LAxs = 0 To 8
            ' Slots 0 to 8 each receive a new IAxesHIT.
            AxesHit(LAxs) = New IAxesHIT       '初期化
        Next LAxs

        InitCtlSetting()

        ' Mode_Ctl, as it stands after InitCtlSetting, chooses the initialisation: True runs
        ' InitSHOTMode and False runs InitHITMode.
        If Mode_Ctl Then
            '通信初期化
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        ' Start-up always begins untested. TabControl1_Selecting keeps the function tab locked and
        ' the OFF picture shows until ButtonTest_Click records a passed test.
        std_IsTestable = False
        MnuFile.Enabled = True
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = True
        SetToolTip()

    End Sub

    ''' <summary>
    ''' Replaces captions with Japanese text only when Language is True. In English mode the
    ''' captions are left as they were.
    ''' </summary>
    Private Sub Set_Language()

        If Language Then

            ButtonControl.Text = "ステージ操作"
            ButtonTerminal.Text = "ターミナル"
            ButtonProgram.Text = "プログラム"
            ButtonMemory.Text = "メモリスイッチ"
            ButtonExcel.Text = "Excel指示"

            TabControl1.TabPages(0).Text = "設定"
            TabControl1.TabPages(1).Text = "機能"

            Text = "HIT Sample"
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

    ''' <summary>
    ''' Loading closes the current link and reruns every Init routine before the file is read. Items
    ''' missing from the file therefore keep those initial values, not the ones in use before
    ''' loading.
    ''' </summary>
    Private Sub MnuFileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileLoad.Click

        Dim LAddr As Short
        Dim WorkDir As String
        Dim WorkFile As String

        ' Splits the current path at its last backslash. For example, "C:\App\Setting.sgh" gives
        ' LAddr 7, WorkDir "C:\App\" and WorkFile "Setting.sgh".
        LAddr = InStrRev(SettingFile, "\")
        WorkDir = Mid$(SettingFile, 1, LAddr)
        WorkFile = Mid$(SettingFile, LAddr + 1, Len(SettingFile) - LAddr)
        With CommonDialog1Open
            If Language Then
                .Title = "設定ファイルの読込"
                .Filter = "設定ファイル(*.sgh) | *.sgh"
            Else
                .Title = "Load setting file"
                .Filter = "Setting file(*.sgh) | *.sgh"
            End If
            .InitialDirectory = WorkDir
            .FileName = WorkFile
            .CheckFileExists = True
            .CheckPathExists = True
        End With
        ' Display an Open dialog box.
        If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'OKが押された

        Else           '他のボタンが押された

            ' Cancel leaves the links, the settings and SettingFile untouched.
            Exit Sub

        End If

        Cursor = Cursors.WaitCursor

        'RS232Cのクローズ
        SGClose()

        '通信初期化
        Init232CSetting()
        InitUSBSetting()
        InitLANSetting()
        InitCtlSetting()

        '通信初期化
        InitSHOTMode()
        ' The link was just closed, so the test result is cleared and the user has to run the test
        ' again.
        std_IsTestable = False

        '設定のロード
        ReadSetFile(CommonDialog1Open.FileName)

        'パラメータの設定
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort

        ' The mode initialisation runs again with Mode_Ctl as read from the file.
        If Mode_Ctl Then
            '通信初期化
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = True
        ' The link settings are re-enabled and the view returns to the Settings tab because the load
        ' above leaves the connection untested.
        ButtonSetPC.Enabled = True
        TabControl1.SelectedIndex = 0

        'パス保存
        SettingFile = CommonDialog1Open.FileName
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The first line must be a "[Program]" item whose value contains the application title;
    ''' otherwise a message is shown and nothing else is read. Items with unknown names are skipped
    ''' because the Select Case has no Else. A conversion error, such as CShort on non-numeric text,
    ''' jumps to ReadSetFile_Err, so items read before the bad line stay applied and later ones are
    ''' not read.
    ''' </summary>
    Private Sub ReadSetFile(ByRef filename As String)

        Dim TempStr As String
        Dim LAxs As Short
        Dim LLop As Short
        Dim FileNumber As Short
        Dim ItemStr As String
        Dim ValStr As String
        Dim BaudRate As String
        Dim IntStr As String
        Dim CommaPos As Short

        On Error GoTo ReadSetFile_Err

        'FreeFile関数で未使用のファイル番号を取得して、あとで使用する
        FileNumber = FreeFile()

        'ファイルを開く
        FileOpen(FileNumber, filename, OpenMode.Input)

        ItemStr = ""
        ValStr = ""

        'バージョンのチェック
        TempStr = LineInput(FileNumber)
        SeparateReadStr(TempStr, ItemStr, ValStr)

        ' The header WriteSetFile writes, "[Program]" plus the title plus a version suffix, passes
        ' because its value still contains the title.
        If ItemStr = "[Program]" And InStr(ValStr, My.Application.Info.Title) <> 0 Then
            '大丈夫
        Else        'ファイルの型式が不明の時
            'エラーメッセージを出して終わる
            If Language Then
                MsgBox("設定ファイルの形式が正しくありません", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("The form of the setting file is wrong.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            'ファイルを閉じる
            Microsoft.VisualBasic.FileSystem.FileClose(FileNumber)
            Exit Sub
        End If

        Do Until EOF(FileNumber)

            TempStr = LineInput(FileNumber)
            SeparateReadStr(TempStr, ItemStr, ValStr)

            '設定項目の検出
            Select Case ItemStr

                Case "[Comm_Port]"                      'RS232Cのポート番号

                    RSobj.CommPort = CShort(ValStr)

                Case "[Comm_Settings]"                  'RS232Cの通信速度設定

                    IntStr = ValStr
                    ' Only the text before the first comma is kept, so "9600,N,8,1" gives 9600 and
                    ' the parity, data and stop fields are ignored. A value with no comma gives
                    ' Mid$ a length of -1, which raises an error and ends the read through the
                    ' handler.
                    CommaPos = InStr(1, IntStr, ",")
                    BaudRate = Mid$(IntStr, 1, CommaPos - 1)
                    RSobj.Baudrate = Val(BaudRate)

                Case "[Comm_Flow]"                      'RS232Cのフロー制御設定

                    RSobj.Handshaking = CShort(ValStr)

                Case "[Comm_Timeout]"                   'RS232Cのタイムアウト時間

                    RSobj.TimeOut = CShort(ValStr)

                Case "[USB_DeviceNo]"                   'USBのデバイスID

                    USBobj.ID = CShort(ValStr)

                Case "[USB_TimeOut]"                    'USBのタイムアウト時間

                    USBobj.TimeOut = CShort(ValStr)

                Case "[LAN_RemoteHost]"                 'LANの相手先アドレス

                    LAN_RemoteHost = ValStr

                Case "[LAN_RemotePort]"                 'LANの使用するポート番号

                    LAN_RemotePort = CType(ValStr, Integer)

                Case "[LAN_TimeOut]"                    'LANのタイムアウト時間

                    LAN_TimeOut = CShort(ValStr)

                Case "[Interface]"                      '通信インターフェイス

                    Interface_Renamed = CShort(ValStr)

                Case "[Mode_Ctl]"                      '通信モードの設定

                    ' CType to Boolean accepts the "True" or "False" text that CStr writes in
                    ' WriteSetFile.
                    Mode_Ctl = CType(ValStr, Boolean)

                Case "[CmdTimOut]"                      'コマンドタイムアウト値

                    CmdTimOut = CType(ValStr, Integer)

                Case "[StpTimOut]"                      'ステップタイムアウト値

                    StpTimOut = CType(ValStr, Integer)

                Case "[Axis]"                           '軸番号

                    ' An axis item starts a fixed block. The next 13 lines are consumed whatever
                    ' their names, and each is matched against the 13 speed keys, so the block
                    ' must keep the length WriteSetFile gives it or the top-level items after it
                    ' would be swallowed. AxisSpeed is indexed by the number read, which
                    ' WriteSetFile writes as 1 to 8.
                    LAxs = CShort(ValStr)

                    '軸ごとのスピード設定の読み込み
                    For LLop = 1 To 13

                        ' Reaching end of file inside a block leaves the outer loop at once, and
                        ' the file is closed below.
                        If EOF(FileNumber) Then Exit Do

                        TempStr = LineInput(FileNumber)
                        SeparateReadStr(TempStr, ItemStr, ValStr)

                        Select Case ItemStr

                            Case "[--SlowS(0)]"

                                AxisSpeed(LAxs).SlowS(0) = CType(ValStr, Integer)

                            Case "[--FastS(0)]"

                                AxisSpeed(LAxs).FastS(0) = CType(ValStr, Integer)

                            Case "[--RateS(0)]"

                                AxisSpeed(LAxs).RateS(0) = CType(ValStr, Integer)

                            Case "[--SlowS(1)]"

                                AxisSpeed(LAxs).SlowS(1) = CType(ValStr, Integer)

                            Case "[--FastS(1)]"

                                AxisSpeed(LAxs).FastS(1) = CType(ValStr, Integer)

                            Case "[--RateS(1)]"

                                AxisSpeed(LAxs).RateS(1) = CType(ValStr, Integer)

                            Case "[--SlowS(2)]"

                                AxisSpeed(LAxs).SlowS(2) = CType(ValStr, Integer)

                            Case "[--FastS(2)]"

                                AxisSpeed(LAxs).FastS(2) = CType(ValStr, Integer)

                            Case "[--RateS(2)]"

                                AxisSpeed(LAxs).RateS(2) = CType(ValStr, Integer)

                            Case "[--SlowS(3)]"

                                AxisSpeed(LAxs).SlowS(3) = CType(ValStr, Integer)

                            Case "[--FastS(3)]"

                                AxisSpeed(LAxs).FastS(3) = CType(ValStr, Integer)

                            Case "[--RateS(3)]"

                                AxisSpeed(LAxs).RateS(3) = CType(ValStr, Integer)

                            Case "[--AxisDivide]"

                                AxisDivide(LAxs) = CType(ValStr, Short)

                        End Select

                    Next LLop

                Case "[LAN_l_ip]"                      'LAN用端末のIPアドレス

                    LAN_l_ip = ValStr

                Case "[LAN_mask]"                      'LAN用端末のサブネットマスク

                    LAN_mask = ValStr

                Case "[LAN_gwip]"                      'LAN用端末のゲートウエイアドレス

                    LAN_gwip = ValStr

                Case "[LAN_l_pt]"                      'LAN用端末のポート番号

                    LAN_l_pt = ValStr

                Case "[LAN_ip(0)]"                       'IPアドレス番号0

                    LAN_ip(0) = ValStr

                Case "[LAN_ip(1)]"                       'IPアドレス番号1

                    LAN_ip(1) = ValStr

                Case "[LAN_ip(2)]"                       'IPアドレス番号2

                    LAN_ip(2) = ValStr

                Case "[LAN_ip(3)]"                       'IPアドレス番号3

                    LAN_ip(3) = ValStr

                Case "[LAN_ip(4)]"                       'IPアドレス番号4

                    LAN_ip(4) = ValStr

                Case "[LAN_ip(5)]"                       'IPアドレス番号5

                    LAN_ip(5) = ValStr

                Case "[LAN_ip(6)]"                       'IPアドレス番号6

                    LAN_ip(6) = ValStr

                Case "[LAN_ip(7)]"                       'IPアドレス番号7

                    LAN_ip(7) = ValStr

            End Select

        Loop

        'ファイルを閉じる
        Microsoft.VisualBasic.FileSystem.FileClose(FileNumber)
        Exit Sub

' After the message the file is closed and the Sub returns normally, so MnuFileLoad_Click carries
' on with whatever was read before the error.
ReadSetFile_Err:
        If Language Then
            MsgBox("設定ファイルの読み込みでエラーが発生しました。" & vbCrLf & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in reading the setting file." & vbCrLf & vbCrLf & "(ReadSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        'ファイルを閉じる
        Microsoft.VisualBasic.FileSystem.FileClose(FileNumber)

    End Sub

    ''' <summary>
    ''' Splits a line into its bracketed item, brackets included, and the rest of the line. For
    ''' example, "[Comm_Port]3" gives "[Comm_Port]" and "3". Text before the first "[" is dropped,
    ''' and the first "]" after it closes the item. A line missing either bracket gives two empty
    ''' strings, which match no Case in ReadSetFile. Both outputs are reset first, so nothing from
    ''' the previous line carries over.
    ''' </summary>
    Public Sub SeparateReadStr(ByRef WkStr As String, ByRef ItemStr As String, ByRef ValStr As String)

        Dim LAddr1 As Short
        Dim LAddr2 As Short

        'Separate item and value
        ItemStr = ""
        ValStr = ""
        LAddr1 = InStr(WkStr, "[")
        If LAddr1 <> 0 Then
            LAddr2 = InStr(CInt(LAddr1), WkStr, "]")
            If LAddr2 <> 0 Then
                ItemStr = Mid$(WkStr, CInt(LAddr1), CShort(LAddr2 - LAddr1) + 1)
                ' When "]" is the last character the length is 0 and ValStr stays empty.
                ValStr = Mid$(WkStr, LAddr2 + 1, Len(WkStr) - LAddr2)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Output mode creates the file or truncates an existing one. The line order and names mirror
    ''' ReadSetFile: the "[Program]" header comes first, then each "[Axis]" line for axes 1 to 8 is
    ''' followed by exactly the 13 lines its reader consumes.
    ''' </summary>
    Private Sub WriteSetFile(ByRef filename As String)

        Dim TempStr As String
        Dim LAddr As Short
        Dim FileNumber As Short

        On Error GoTo WriteSetFile_Err

        'FreeFile関数で未使用のファイル番号を取得して、あとで使用する
        FileNumber = FreeFile()

        'ファイルをオープン
        FileOpen(FileNumber, filename, OpenMode.Output)

        'プログラム名とバージョン
        TempStr = "[Program]" & My.Application.Info.Title & "(Ver.2.1.3)"
        PrintLine(FileNumber, TempStr)

        'RS232Cの設定をセーブ
        TempStr = "[Comm_Port]" & CStr(RSobj.CommPort)
        PrintLine(FileNumber, TempStr)

        ' The fixed ",N,8,1" suffix gives ReadSetFile the comma it splits on; only the baud rate
        ' part is read back.
        TempStr = "[Comm_Settings]" & CStr(RSobj.Baudrate) & ",N,8,1"
        PrintLine(FileNumber, TempStr)

        TempStr = "[Comm_Flow]" & CStr(RSobj.Handshaking)
        PrintLine(FileNumber, TempStr)

        TempStr = "[Comm_Timeout]" & CStr(RSobj.TimeOut)
        PrintLine(FileNumber, TempStr)

        TempStr = "[USB_DeviceNo]" & CStr(USBobj.ID)
        PrintLine(FileNumber, TempStr)

        TempStr = "[USB_TimeOut]" & CStr(USBobj.TimeOut)
        PrintLine(FileNumber, TempStr)

        'LANの設定をセーブ
        TempStr = "[LAN_RemoteHost]" & LAN_RemoteHost
        PrintLine(FileNumber, TempStr)

        TempStr = "[LAN_RemotePort]" & CStr(LAN_RemotePort)
        PrintLine(FileNumber, TempStr)

        TempStr = "[LAN_TimeOut]" & CStr(LAN_TimeOut)
        PrintLine(FileNumber, TempStr)

        'インターフェイス・ポートのセーブ
        TempStr = "[Interface]" & CStr(Interface_Renamed)
        PrintLine(FileNumber, TempStr)

        ' CStr of a Boolean writes "True" or "False", the text ReadSetFile converts back.
        TempStr = "[Mode_Ctl]" & CStr(Mode_Ctl)
        PrintLine(FileNumber, TempStr)

        TempStr = "[CmdTimOut]" & CStr(CmdTimOut)
        PrintLine(FileNumber, TempStr)

        TempStr = "[StpTimOut]" & CStr(StpTimOut)
        PrintLine(FileNumber, TempStr)

        '軸ごとのスピード設定をセーブ
        For LAddr = 1 To 8
            'スピードナンバーをセーブ
            TempStr = "[Axis]" & CStr(LAddr)
            PrintLine(FileNumber, TempStr)

            'スピードデータをセーブ
            TempStr = "[--SlowS(0)]" & CStr(AxisSpeed(LAddr).SlowS(0))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--FastS(0)]" & CStr(AxisSpeed(LAddr).FastS(0))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--RateS(0)]" & CStr(AxisSpeed(LAddr).RateS(0))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--SlowS(1)]" & CStr(AxisSpeed(LAddr).SlowS(1))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--FastS(1)]" & CStr(AxisSpeed(LAddr).FastS(1))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--RateS(1)]" & CStr(AxisSpeed(LAddr).RateS(1))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--SlowS(2)]" & CStr(AxisSpeed(LAddr).SlowS(2))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--FastS(2)]" & CStr(AxisSpeed(LAddr).FastS(2))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--RateS(2)]" & CStr(AxisSpeed(LAddr).RateS(2))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--SlowS(3)]" & CStr(AxisSpeed(LAddr).SlowS(3))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--FastS(3)]" & CStr(AxisSpeed(LAddr).FastS(3))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--RateS(3)]" & CStr(AxisSpeed(LAddr).RateS(3))
            PrintLine(FileNumber, TempStr)

            TempStr = "[--AxisDivide]" & CStr(AxisDivide(LAddr))
            PrintLine(FileNumber, TempStr)

        Next LAddr

        'LANの設定パラメータ
        TempStr = "[LAN_l_ip]" & LAN_l_ip
        PrintLine(FileNumber, TempStr)

        TempStr = "[LAN_mask]" & LAN_mask
        PrintLine(FileNumber, TempStr)

        TempStr = "[LAN_gwip]" & LAN_gwip
        PrintLine(FileNumber, TempStr)

        TempStr = "[LAN_l_pt]" & LAN_l_pt
        PrintLine(FileNumber, TempStr)

        For LAddr = 0 To 7

            ' The index is built into the key so that it matches the "[LAN_ip(n)]" cases in
            ' ReadSetFile.
            TempStr = "[LAN_ip(" & CStr(LAddr) & ")]" & LAN_ip(LAddr)
            PrintLine(FileNumber, TempStr)

        Next LAddr

        'ファイルを閉じる
        Microsoft.VisualBasic.FileSystem.FileClose(FileNumber)
        Exit Sub

' As in ReadSetFile, the error is reported, the file is closed and the caller continues, so
' MnuFileSave_Click still records the new path.
WriteSetFile_Err:
        If Language Then
            MsgBox("設定ファイルの保存でエラーが発生しました。" & vbCrLf & vbCrLf & "(WriteSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in writing the setting file." & vbCrLf & vbCrLf & "(WriteSetFile " & Err.Number & " " & Err.Description & ")", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        'ファイルを閉じる
        Microsoft.VisualBasic.FileSystem.FileClose(FileNumber)

    End Sub

    Private Sub MnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuFileSave.Click

        Dim LAddr As Short
        Dim WorkDir As String
        Dim WorkFile As String

        ' Splits the path as MnuFileLoad_Click does. Saving writes the current values only and
        ' neither closes nor re-initialises any link.
        LAddr = InStrRev(SettingFile, "\")
        WorkDir = Mid$(SettingFile, 1, LAddr)
        WorkFile = Mid$(SettingFile, LAddr + 1, Len(SettingFile) - LAddr)
        With CommonDialog1Save
            If Language Then
                .Title = "設定ファイルの保存"
                .Filter = "設定ファイル(*.sgh) | *.sgh"
            Else
                .Title = "Save setting file"
                .Filter = "Setting file(*.sgh) | *.sgh"
            End If
            .InitialDirectory = WorkDir
            .FileName = WorkFile
            ' The result of ShowDialog is compared with 1 further down; 1 is the value of
            ' DialogResult.OK.
            .OverwritePrompt = True
        End With

        ' Display a Save dialog box.
        If CommonDialog1Save.ShowDialog = 1 Then

            'OKが押された

        Else           '他のボタンが押された

            ' Cancel writes nothing and keeps SettingFile.
            Exit Sub

        End If

        'データ書き込みモジュールをコールする
        WriteSetFile(CommonDialog1Save.FileName)

        'パス保存
        SettingFile = CommonDialog1Save.FileName

    End Sub

    Private Sub ButtonSetPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPC.Click

        ' Opens the communication settings modally. A passed test disables this button, so it can
        ' only be used while untested.
        frmComm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The result is read from std_IsTestable after the modal test window closes. On success the
    ''' view moves to the function tab, which TabControl1_Selecting now allows, and the three setup
    ''' buttons are disabled. On failure they are enabled again and the OFF picture shows. The
    ''' group-box tooltips then either warn to disconnect before changing settings or are cleared.
    ''' </summary>
    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click

        Cursor = Cursors.WaitCursor

        frmTest.ShowDialog()

        If std_IsTestable Then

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

        Cursor = Cursors.Default

        If Language Then
            If std_IsTestable Then
                ToolTip1.SetToolTip(GroupBoxType, "通信切断してから設定してください")
                ToolTip1.SetToolTip(GroupBoxStage, "通信切断してから設定してください")
                ToolTip1.SetToolTip(GroupBoxPC, "通信切断してから設定してください")
            Else
                ToolTip1.SetToolTip(GroupBoxType, "")
                ToolTip1.SetToolTip(GroupBoxStage, "")
                ToolTip1.SetToolTip(GroupBoxPC, "")
            End If
        Else
            If std_IsTestable Then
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

    ''' <summary>
    ''' Cancels only a move to the function tab (index 1) while untested. The message appears on any
    ''' tab change while untested, so a handler below that returns to tab 0 after losing the
    ''' connection also shows it, without cancelling that move.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting

        If std_IsTestable = False Then
            If Language Then
                MsgBox("通信接続してください", MsgBoxStyle.Critical)
            Else
                MsgBox("Connect communication.", MsgBoxStyle.Critical)
            End If
            If e.TabPageIndex = 1 Then e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' After the modal program window closes, the status pictures and ButtonSetPC follow
    ''' std_IsTestable, and a lost connection sends the view back to the settings tab.
    ''' ButtonSetStage and ButtonSetDrive stay as ButtonTest_Click last set them.
    ''' </summary>
    Private Sub ButtonProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProgram.Click

        frmProgram.ShowDialog()

        If std_IsTestable Then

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
    ''' Does the same status refresh as ButtonProgram_Click once the memory switch window closes.
    ''' </summary>
    Private Sub ButtonMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemory.Click

        frmMemorySw.ShowDialog()

        If std_IsTestable Then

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
    ''' Does the same status refresh as ButtonProgram_Click, but only after the terminal flag and
    ''' the read-stop resets.
    ''' </summary>
    Private Sub ButtonTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminal.Click

        TerminalForm.ShowDialog()
        ' The terminal flag and the links' stop requests are cleared after the terminal screen
        ' closes, so the next opening and every later read start with them False.
        mdlRS232C.TerminalEnd_Flg = False
        RSobj.IO_Read_Stop = False : LANobj.IO_Read_Stop = False

        If std_IsTestable Then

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
    ''' Creates a new ToolTip in the components container and assigns it to ToolTip1. The tips set
    ''' here and the group-box tips set later by ButtonTest_Click all belong to this instance. Load
    ''' calls it last, after Language is fixed.
    ''' </summary>
    Private Sub SetToolTip()

        ToolTip1 = New ToolTip(components)

        If Language Then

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

    ''' <summary>
    ''' StartLoad_Flg is raised before frmMain opens. Disposing the default instance afterwards
    ''' means the next use of frmMain builds a new form, so each opening starts from a fresh Load.
    ''' </summary>
    Private Sub ButtonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonControl.Click

        StartLoad_Flg = True

        frmMain.ShowDialog()
        frmMain.Dispose()

        If std_IsTestable Then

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
    ''' Starts ValteFen.exe with "/MID=32" (and "/JP" when Japanese is selected) and then closes
    ''' this form. If Shell fails, for example because the file is missing, the error message is
    ''' shown and the form closes anyway.
    ''' </summary>
    Private Sub ButtonSetDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDrive.Click

        Dim LTask As Integer
        Dim WkPath As String
        Dim Strtmp As String

        On Error GoTo ButtonSetDrive_Err

        WkPath = My.Application.Info.DirectoryPath & "\ValteFen.exe"

        If Language Then
            Strtmp = " /JP/MID=32"
        Else
            Strtmp = " /MID=32"
        End If

        LTask = Shell(WkPath & Strtmp, AppWinStyle.NormalFocus)

        Me.Close()
        Exit Sub

ButtonSetDrive_Err:

        If Language Then
            MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK)
        Else
            MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
        End If

        Me.Close()
        Exit Sub

    End Sub

    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click

        Me.Close()

    End Sub

    Private Sub MnuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuVersion.Click

        MsgBox("HITSample Version 3.0.0", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Opens the stage selection modally. ButtonTest_Click disables this button after a passed test
    ''' and enables it again after a failed one.
    ''' </summary>
    Private Sub ButtonSetStage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetStage.Click

        FrmUnit.ShowDialog()

    End Sub

End Class
