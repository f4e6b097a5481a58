' Sets up the main control window and handles its menus: at load it turns the designer's
' individually named controls into indexed arrays, hooks shared event handlers and parses
' command-line switches. It then links the serial and LAN objects, creates the axis objects, and
' locks the UI so that only the communication and file menus are usable. The chosen communication
' interface is stored as 1, 2 or 3 in Interface_Renamed, with three menu checkmarks mirroring it;
' the settings, load and test handlers branch on that value. Axis commands go to AxesCtl or
' AxesHit at index AxesNo, chosen by Mode_Ctl. They run only after std_IsTestable and Check2Act
' pass, and Actflg is cleared afterwards. Handlers that open modal dialogs or send output stop the
' I/O and position timers first and restart them when done.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The order matters here: the control arrays must be filled before the AddHandler calls index
	''' them, and the axis objects must exist before mode initialisation and any handler that
	''' indexes them by AxesNo.
	''' </summary>
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'   フォームのロード
		'   (入) なし
		'   (戻) なし

		Dim CmdArgs As String
		Dim IX As Short
		Dim wcomsw As String
		Dim comsw As Short
		Dim wLanWait As Short
		Dim k As Short

        '--- Command文
        CmdArgs = VB.Command()
		' CmdArgs is upper-cased so every switch test below ignores case, e.g. "/jp" matches
		' "/JP"; Work keeps the text as typed.
		Dim Work As String = CmdArgs
		CmdArgs = UCase(CmdArgs)

		'日本語の判定
		If InStr(CmdArgs, "/JP") <> 0 Then
			' Language True means Japanese text; when it is False, Set_Language is called below.
			Language = True
		Else
			Language = False
		End If

		' ----------------------------------------------
		'初期化
		' ----------------------------------------------

        ReDim FrameInfo(1)
        ' ReDim takes the upper bound, so (3) gives four slots 0..3 and (7) gives eight slots
        ' 0..7.
        ReDim Label1(3)
        ReDim Label2(3)
        ReDim LabelAlarmCode(7)
        ReDim LabelInfoAlarm(7)
        ReDim LabelInfoAxis(7)
        ReDim LabelInfoBusy(7)
        ReDim LabelInfoDivide(7)
        ReDim LabelInfoLimit(7)
        ReDim LabelInfoLimitM(7)
        ReDim LabelInfoLimitP(7)
        ReDim LabelInfoReady(7)
        ReDim LabelInfoSpeed(7)
        ReDim OptionSpeed(3)
        ReDim Option_CH(7)
        ReDim CommandJogL(3)
        ReDim CommandJogR(3)
        ReDim CommandMoveL(3)
        ReDim CommandMoveR(3)

        ' Each slot gets the designer control with the matching suffix, so code can reach the same
        ' control by index instead of by name.
        FrameInfo(0) = _FrameInfo_0
		FrameInfo(1) = _FrameInfo_1
		Label1(0) = _Label1_0
		Label1(1) = _Label1_1
		Label1(2) = _Label1_2
		Label1(3) = _Label1_3
		Label2(0) = _Label2_0
		Label2(1) = _Label2_1
		Label2(2) = _Label2_2
		Label2(3) = _Label2_3

        LabelAlarmCode(0) = _LabelAlarmCode_0
        LabelAlarmCode(1) = _LabelAlarmCode_1
        LabelAlarmCode(2) = _LabelAlarmCode_2
        LabelAlarmCode(3) = _LabelAlarmCode_3
        LabelAlarmCode(4) = _LabelAlarmCode_4
        LabelAlarmCode(5) = _LabelAlarmCode_5
        LabelAlarmCode(6) = _LabelAlarmCode_6
        LabelAlarmCode(7) = _LabelAlarmCode_7

        LabelInfoAlarm(0) = _LabelInfoAlarm_0
		LabelInfoAlarm(1) = _LabelInfoAlarm_1
		LabelInfoAlarm(2) = _LabelInfoAlarm_2
		LabelInfoAlarm(3) = _LabelInfoAlarm_3
		LabelInfoAlarm(4) = _LabelInfoAlarm_4
		LabelInfoAlarm(5) = _LabelInfoAlarm_5
		LabelInfoAlarm(6) = _LabelInfoAlarm_6
		LabelInfoAlarm(7) = _LabelInfoAlarm_7
		LabelInfoAxis(0) = _LabelInfoAxis_0
		LabelInfoAxis(1) = _LabelInfoAxis_1
		LabelInfoAxis(2) = _LabelInfoAxis_2
		LabelInfoAxis(3) = _LabelInfoAxis_3
        LabelInfoAxis(4) = _LabelInfoAxis_4
        LabelInfoAxis(5) = _LabelInfoAxis_5
        LabelInfoAxis(6) = _LabelInfoAxis_6
        LabelInfoAxis(7) = _LabelInfoAxis_7

        LabelInfoBusy(0) = _LabelInfoBusy_0
		LabelInfoBusy(1) = _LabelInfoBusy_1
		LabelInfoBusy(2) = _LabelInfoBusy_2
		LabelInfoBusy(3) = _LabelInfoBusy_3
		LabelInfoBusy(4) = _LabelInfoBusy_4
		LabelInfoBusy(5) = _LabelInfoBusy_5
		LabelInfoBusy(6) = _LabelInfoBusy_6
		LabelInfoBusy(7) = _LabelInfoBusy_7

        LabelInfoDivide(0) = _LabelInfoDivide_0
		LabelInfoDivide(1) = _LabelInfoDivide_1
		LabelInfoDivide(2) = _LabelInfoDivide_2
		LabelInfoDivide(3) = _LabelInfoDivide_3
		LabelInfoDivide(4) = _LabelInfoDivide_4
		LabelInfoDivide(5) = _LabelInfoDivide_5
		LabelInfoDivide(6) = _LabelInfoDivide_6
		LabelInfoDivide(7) = _LabelInfoDivide_7

        LabelInfoLimit(0) = _LabelInfoLimit_0
		LabelInfoLimit(1) = _LabelInfoLimit_1
		LabelInfoLimit(2) = _LabelInfoLimit_2
		LabelInfoLimit(3) = _LabelInfoLimit_3
		LabelInfoLimit(4) = _LabelInfoLimit_4
		LabelInfoLimit(5) = _LabelInfoLimit_5
		LabelInfoLimit(6) = _LabelInfoLimit_6
		LabelInfoLimit(7) = _LabelInfoLimit_7

        LabelInfoLimitM(0) = _LabelInfoLimitM_0
		LabelInfoLimitM(1) = _LabelInfoLimitM_1
		LabelInfoLimitM(2) = _LabelInfoLimitM_2
		LabelInfoLimitM(3) = _LabelInfoLimitM_3
		LabelInfoLimitM(4) = _LabelInfoLimitM_4
		LabelInfoLimitM(5) = _LabelInfoLimitM_5
		LabelInfoLimitM(6) = _LabelInfoLimitM_6
		LabelInfoLimitM(7) = _LabelInfoLimitM_7

        LabelInfoLimitP(0) = _LabelInfoLimitP_0
		LabelInfoLimitP(1) = _LabelInfoLimitP_1
		LabelInfoLimitP(2) = _LabelInfoLimitP_2
		LabelInfoLimitP(3) = _LabelInfoLimitP_3
		LabelInfoLimitP(4) = _LabelInfoLimitP_4
		LabelInfoLimitP(5) = _LabelInfoLimitP_5
		LabelInfoLimitP(6) = _LabelInfoLimitP_6
		LabelInfoLimitP(7) = _LabelInfoLimitP_7

        LabelInfoReady(0) = _LabelInfoReady_0
		LabelInfoReady(1) = _LabelInfoReady_1
		LabelInfoReady(2) = _LabelInfoReady_2
		LabelInfoReady(3) = _LabelInfoReady_3
		LabelInfoReady(4) = _LabelInfoReady_4
		LabelInfoReady(5) = _LabelInfoReady_5
		LabelInfoReady(6) = _LabelInfoReady_6
		LabelInfoReady(7) = _LabelInfoReady_7

        LabelInfoSpeed(0) = _LabelInfoSpeed_0
		LabelInfoSpeed(1) = _LabelInfoSpeed_1
		LabelInfoSpeed(2) = _LabelInfoSpeed_2
		LabelInfoSpeed(3) = _LabelInfoSpeed_3
		LabelInfoSpeed(4) = _LabelInfoSpeed_4
		LabelInfoSpeed(5) = _LabelInfoSpeed_5
		LabelInfoSpeed(6) = _LabelInfoSpeed_6
		LabelInfoSpeed(7) = _LabelInfoSpeed_7

        OptionSpeed(0) = _OptionSpeed_0
		OptionSpeed(1) = _OptionSpeed_1
		OptionSpeed(2) = _OptionSpeed_2
		OptionSpeed(3) = _OptionSpeed_3

        Option_CH(0) = _Option_CH_0
		Option_CH(1) = _Option_CH_1
		Option_CH(2) = _Option_CH_2
		Option_CH(3) = _Option_CH_3
		Option_CH(4) = _Option_CH_4
		Option_CH(5) = _Option_CH_5
		Option_CH(6) = _Option_CH_6
		Option_CH(7) = _Option_CH_7

        CommandJogL(0) = _CommandJogL_0
		CommandJogL(1) = _CommandJogL_1
		CommandJogL(2) = _CommandJogL_2
		CommandJogL(3) = _CommandJogL_3
		CommandJogR(0) = _CommandJogR_0
		CommandJogR(1) = _CommandJogR_1
		CommandJogR(2) = _CommandJogR_2
		CommandJogR(3) = _CommandJogR_3
		CommandMoveL(0) = _CommandMoveL_0
		CommandMoveL(1) = _CommandMoveL_1
		CommandMoveL(2) = _CommandMoveL_2
		CommandMoveL(3) = _CommandMoveL_3
		CommandMoveR(0) = _CommandMoveR_0
		CommandMoveR(1) = _CommandMoveR_1
		CommandMoveR(2) = _CommandMoveR_2
		CommandMoveR(3) = _CommandMoveR_3

		'言語セット
		If Language = False Then
			Set_Language()
		End If

		If Language = True Then
			'フォントの設定
			Set_Fontvalue()
		End If


        ' All four option buttons share one handler, which receives the button that changed as
        ' eventSender.
        AddHandler OptionSpeed(0).CheckedChanged, AddressOf OptionSpeed_CheckedChanged
        AddHandler OptionSpeed(1).CheckedChanged, AddressOf OptionSpeed_CheckedChanged
        AddHandler OptionSpeed(2).CheckedChanged, AddressOf OptionSpeed_CheckedChanged
        AddHandler OptionSpeed(3).CheckedChanged, AddressOf OptionSpeed_CheckedChanged
        ' Jog buttons are hooked on both press and release, while the Move buttons below react
        ' only to a full click.
        AddHandler CommandJogL(0).MouseDown, AddressOf CommandJogL_MouseDown
        AddHandler CommandJogL(1).MouseDown, AddressOf CommandJogL_MouseDown
        AddHandler CommandJogL(2).MouseDown, AddressOf CommandJogL_MouseDown
        AddHandler CommandJogL(3).MouseDown, AddressOf CommandJogL_MouseDown
        AddHandler CommandJogL(0).MouseUp, AddressOf CommandJogL_MouseUp
        AddHandler CommandJogL(1).MouseUp, AddressOf CommandJogL_MouseUp
        AddHandler CommandJogL(2).MouseUp, AddressOf CommandJogL_MouseUp
        AddHandler CommandJogL(3).MouseUp, AddressOf CommandJogL_MouseUp
        AddHandler CommandJogR(0).MouseDown, AddressOf CommandJogR_MouseDown
        AddHandler CommandJogR(1).MouseDown, AddressOf CommandJogR_MouseDown
        AddHandler CommandJogR(2).MouseDown, AddressOf CommandJogR_MouseDown
        AddHandler CommandJogR(3).MouseDown, AddressOf CommandJogR_MouseDown
        AddHandler CommandJogR(0).MouseUp, AddressOf CommandJogR_MouseUp
        AddHandler CommandJogR(1).MouseUp, AddressOf CommandJogR_MouseUp
        AddHandler CommandJogR(2).MouseUp, AddressOf CommandJogR_MouseUp
        AddHandler CommandJogR(3).MouseUp, AddressOf CommandJogR_MouseUp
        AddHandler CommandMoveL(0).Click, AddressOf CommandMoveL_Click
        AddHandler CommandMoveL(1).Click, AddressOf CommandMoveL_Click
        AddHandler CommandMoveL(2).Click, AddressOf CommandMoveL_Click
        AddHandler CommandMoveL(3).Click, AddressOf CommandMoveL_Click
        AddHandler CommandMoveR(0).Click, AddressOf CommandMoveR_Click
        AddHandler CommandMoveR(1).Click, AddressOf CommandMoveR_Click
        AddHandler CommandMoveR(2).Click, AddressOf CommandMoveR_Click
        AddHandler CommandMoveR(3).Click, AddressOf CommandMoveR_Click

        ' The loop bound 7 matches the eight slots of Option_CH.
        For IX = 0 To 7
			AddHandler Option_CH(IX).CheckedChanged, AddressOf Option_CH_CheckedChanged
		Next IX

		' ----------------------------------------------
		'USBが使用可能かどうかのチェック
		' ----------------------------------------------

		If InStr(CmdArgs, "/USB") <> 0 Then
			'USB
			USBUseFlg = True
		Else
			'USBではない
			USBUseFlg = False
		End If
		' Without /USB the USB interface item is hidden from the menu.
		If USBUseFlg = False Then
			Me.MnuCommIF_USB.Visible = False
		End If

		' ----------------------------------------------
        'USBの受信待ち時間の取得
		' ----------------------------------------------

		'/USBWAIT=は2文字
		k = InStr(CmdArgs, "/USBWAIT=")
		If k = 0 Then
			wcomsw = "20"
		Else
			' "/USBWAIT=" is nine characters, so k + 9 is the first character after "=", and two
			' characters are taken; "/USBWAIT=AB" fails IsNumeric and falls back to "20".
			wcomsw = Mid(CmdArgs, k + 9, 2)
			If IsNumeric(wcomsw) = False Then
				wcomsw = "20"
			End If
		End If
		' Only 10..30 is accepted; "/USBWAIT=50" gives 50, which is out of range, so comsw becomes
		' 20.
		If Val(wcomsw) >= 10 And Val(wcomsw) <= 30 Then
			comsw = CShort(Val(wcomsw))
		Else
			comsw = 20
		End If

		' ----------------------------------------------
        'LANの受信待ち時間の取得
		' ----------------------------------------------

		'/LANWAIT=は3文字
		k = InStr(CmdArgs, "/LANWAIT=")
		If k = 0 Then
			wcomsw = "200"
		Else
			' Three characters are taken after "/LANWAIT=", so "/LANWAIT=1500" yields "150" and a
			' wait of 150.
			wcomsw = Mid(CmdArgs, k + 9, 3)
			If IsNumeric(wcomsw) = False Then
				wcomsw = "200"
			End If
		End If
		' A sign passes IsNumeric, so "/LANWAIT=-50" gives -50, which fails the range check and
		' becomes 200; "1.5" passes, and CShort rounds it to 2.
		If Val(wcomsw) >= 0 And Val(wcomsw) <= 999 Then
			wLanWait = CShort(Val(wcomsw))
		Else
			wLanWait = 200
		End If

		'メーカーモード時の確認
		If InStr(CmdArgs, "/MAKER") <> 0 Then
			MSMaker = True
		Else
			MSMaker = False
		End If

        'モニタ更新しない
        If InStr(CmdArgs, "/NOMONITOR") <> 0 Then
            ' With /NOMONITOR, MonitorFlg is False and the two info frames and their children are
            ' disabled near the end of this method.
            MonitorFlg = False
        Else
            MonitorFlg = True
        End If


        '--- 設定ファイルのパス取得
        If VB.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            ' The check keeps exactly one backslash between the folder and the file name when the
            ' folder is a drive root such as "C:\".
            SettingFile = My.Application.Info.DirectoryPath & "Setting.sgh"
        Else
            SettingFile = My.Application.Info.DirectoryPath & "\Setting.sgh"
        End If
        'バージョンの表示
        Text = Text & " (Ver.2.1.7)"

        '項目名からオブジェクトを取得するためのテーブル
        SetObjTable()

        '--- USB関連
        USB_Success_Flg = False
        MainForm_hWnd = Me.Handle.ToInt32

        ' The USB read wait comes from /USBWAIT after range checking, 10..30 or the default 20.
        USBReadWait = CShort(comsw)

        '--- RS232C 関連 
        SerialPort1 = frmStart.SerialPort1
        ' The serial port object exposed by frmStart is shared by reference rather than a new port
        ' being opened.
        RSobj.RSobj = SerialPort1

        '--- LAN 関連
        LAN_Wait = wLanWait
        ' The LAN object copies the current LAN_ values; after a settings file is loaded, only
        ' Host and PortNum are copied again.
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        LANobj.Delimiter = LAN_Delimiter

        '--- 通信IF
        If Interface_Renamed = 1 Then
            ' The checkmarks follow Interface_Renamed; a value other than 1, 2 or 3 leaves all
            ' three as they are.
            MnuCommIF_RS232C.Checked = True
            MnuCommIF_USB.Checked = False
            MnuCommIF_LAN.Checked = False
        ElseIf Interface_Renamed = 2 Then
            MnuCommIF_RS232C.Checked = False
            MnuCommIF_USB.Checked = True
            MnuCommIF_LAN.Checked = False
        ElseIf Interface_Renamed = 3 Then
            MnuCommIF_RS232C.Checked = False
            MnuCommIF_USB.Checked = False
            MnuCommIF_LAN.Checked = True
        End If

        '--- コントローラユニットの制御用に割り当てられた軸オブジェクト generate
        For IX = 0 To 4
			' Five controller axis objects (0..4) and nine HIT axis objects (0..8) are created.
			AxesCtl(IX) = New IAxes
		Next IX

		'---  HITユニット主軸の制御用に割り当てられた軸オブジェクト generate
        For IX = 0 To 8
			AxesHit(IX) = New IAxesHIT
		Next IX

        ' Mode_Ctl picks the initialisation and, in the handlers, which of AxesCtl or AxesHit
        ' receives commands.
        If Mode_Ctl Then
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        DispSet()


        ' MnuInputOn_Click and MnuOutput_Click do nothing on the axes while std_IsTestable is
        ' False.
        std_IsTestable = True
        ChangeAxisFlg = False

        Dim ctl As Control
        ' The form starts locked: only the communication and file menus and the end button are
        ' enabled, and stop is disabled.
        CtlEnable(False)
        MenuEnable(False)
        MnuComm.Enabled = True
        MnuFile.Enabled = True

        CommandStop.Enabled = False
        CmdEnd.Enabled = True

        ' SelectedIndex 0 requires ComboMove to hold at least one item, otherwise it throws.
        ComboMove.SelectedIndex = 0

        'モニタしない
        If MonitorFlg = False Then
            FrameInfo(0).Enabled = False
            FrameInfo(1).Enabled = False

            ' Disabling the frame alone leaves the children's own Enabled flag True, so each child
            ' is also switched off.
            For Each ctl In _FrameInfo_0.Controls
                ctl.Enabled = False
            Next

            For Each ctl In _FrameInfo_1.Controls
                ctl.Enabled = False
            Next
        End If

        SetDivideFlg = False

        ' When StartLoad_Flg is set, the UI refresh that follows the settings test runs once at
        ' load.
        If StartLoad_Flg = True Then
            MnuCommTest_Sub()
        End If

	End Sub

    ''' <summary>
    ''' Cancel is written back unchanged, so this handler never stops the form from closing.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'フォームが閉じるとき

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Opening the menu re-syncs the three checkmarks with Interface_Renamed, using the same
    ''' mapping as at load.
    ''' </summary>
    Public Sub MnuCommIF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCommIF.Click
        '   通信インターフェイス
        If Interface_Renamed = 1 Then
            MnuCommIF_RS232C.Checked = True
            MnuCommIF_USB.Checked = False
            MnuCommIF_LAN.Checked = False
        ElseIf Interface_Renamed = 2 Then
            MnuCommIF_RS232C.Checked = False
            MnuCommIF_USB.Checked = True
            MnuCommIF_LAN.Checked = False
        ElseIf Interface_Renamed = 3 Then
            MnuCommIF_RS232C.Checked = False
            MnuCommIF_USB.Checked = False
            MnuCommIF_LAN.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Each interface item handler sets all three checks, so exactly one is ticked, and stores the
    ''' code (1 serial, 2 USB, 3 LAN) that the settings and load code branch on.
    ''' </summary>
    Public Sub MnuCommIF_RS232C_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCommIF_RS232C.Click
        '   通信インターフェイス　シリアル
        MnuCommIF_RS232C.Checked = True
        MnuCommIF_USB.Checked = False
        MnuCommIF_LAN.Checked = False

        Interface_Renamed = 1
		
	End Sub


    Public Sub MnuCommIF_USB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCommIF_USB.Click
        '   通信インターフェイス　USB
        MnuCommIF_RS232C.Checked = False
        MnuCommIF_USB.Checked = True
        MnuCommIF_LAN.Checked = False

        Interface_Renamed = 2

    End Sub


    Public Sub MnuCommIF_LAN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCommIF_LAN.Click
        '   通信インターフェイス LAN
        MnuCommIF_RS232C.Checked = False
        MnuCommIF_USB.Checked = False
        MnuCommIF_LAN.Checked = True

        Interface_Renamed = 3

    End Sub

    ''' <summary>
    ''' Both dialogs are built, but only the one matching Interface_Renamed is shown. Values are
    ''' copied in first and copied back only when State is True, so cancelling leaves RSobj or
    ''' USBobj as it was.
    ''' </summary>
    Public Sub MnuCommSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCommSet.Click
        '通信設定

        '   通信設定
        Dim fmRS As New RS232C_Settings()
        Dim fmUSB As New USB_Settings()

        If Interface_Renamed = 1 Then
            fmRS.CommPort = RSobj.CommPort
            fmRS.BaudRate = CInt(RSobj.Baudrate)
            fmRS.DataBits = RSobj.DataBit
            fmRS.StopBits = RSobj.StopBit
            fmRS.Parity = RSobj.Parity
            fmRS.Handshaking = RSobj.Handshaking
            fmRS.Delimiter = RSobj.Delimiter
            fmRS.TimeOut = RSobj.TimeOut
            fmRS.BinDlm = RSobj.BinDlm
            fmRS.InputMode = RSobj.IO_InputMode

            fmRS.ShowDialog()

            If fmRS.State = True Then
                RSobj.CommPort = fmRS.CommPort
                RSobj.Baudrate = fmRS.BaudRate
                RSobj.DataBit = fmRS.DataBits
                RSobj.StopBit = fmRS.StopBits
                RSobj.Parity = fmRS.Parity
                RSobj.Handshaking = fmRS.Handshaking
                RSobj.Delimiter = fmRS.Delimiter
                RSobj.TimeOut = fmRS.TimeOut
                RSobj.BinDlm = fmRS.BinDlm
                ' BinDlm is hex text: "1A" becomes Val("&H1A") = 26, empty gives 0, and text above
                ' FF makes CByte throw.
                If RSobj.BinDlm = "" Then
                    RSobj.BinDlmVal = 0
                Else
                    RSobj.BinDlmVal = CByte(Val("&H" & RSobj.BinDlm))
                End If
                RSobj.IO_InputMode = fmRS.InputMode
            End If
        ElseIf Interface_Renamed = 2 Then
            fmUSB.ID = CStr(USBobj.ID)
            fmUSB.TimeOut = USBobj.TimeOut
            fmUSB.Delimiter = USBobj.Delimiter

            fmUSB.ShowDialog()

            If fmUSB.State = True Then
                ' CInt of the ID text throws if the dialog returns something non-numeric.
                USBobj.ID = CInt(fmUSB.ID)
                USBobj.TimeOut = fmUSB.TimeOut
                USBobj.Delimiter = fmUSB.Delimiter
            End If
        ElseIf Interface_Renamed = 3 Then
            ' The LAN dialog is shown on its own; nothing is copied in or out here.
            frmLAN.ShowDialog()
        End If
	End Sub

    ''' <summary>
    ''' Menus, controls and both timers are stopped before the modal test. MnuCommTest_Sub then
    ''' shows the values the test may have changed, and only after that is the cursor restored.
    ''' </summary>
    Public Sub MnuCommTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuCommTest.Click
        '　設定確認

        Dim IX As Short
        Dim ctl As Control

        MenuEnable(False)
        CtlEnable(False)
        CommandStop.Enabled = False

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '再表示で表示タイマのリセット
        Call TimerIOEnable(False)
        Call TimerPositionEnable(False)

        frmTest.ShowDialog()

        '--- 設定確認で変更した値を UI へ再表示
        MnuCommTest_Sub()

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Public Sub MnuFileEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileEnd.Click
        '　終了
        Close()
    End Sub

    ''' <summary>
    ''' SettingFile is split at its last backslash, e.g. "C:\data\Setting.sgh" gives iChrp 8, Path
    ''' "C:\data\" and File "Setting.sgh". With no backslash, Path is empty and File is the whole
    ''' string.
    ''' </summary>
    Public Sub MnuFileLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileLoad.Click
        '　設定の読込

        Dim iChrp As Short
        Dim Path As String
        Dim File As String

        iChrp = InStrRev(SettingFile, "\")
        Path = Mid(SettingFile, 1, iChrp)
        File = Mid(SettingFile, (iChrp + 1), Len(SettingFile) - iChrp)

        With CommonDialog1Open
            If Language = True Then
                .Title = "設定ファイルの読込"
                .Filter = "設定ファイル(*.sgh) | *.sgh"
            Else
                .Title = "Load setting file"
                .Filter = "Setting file(*.sgh) | *.sgh"
            End If
            .InitialDirectory = Path
            .FileName = File
            .CheckFileExists = True
            .CheckPathExists = True

            'ダイアログを表示する
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'ＯＫボタンがクリックされたとき
            Else
                'キャンセルがクリックされたとき、何もしない
                Return
            End If
        End With

        ' Communication is closed and every setting is reset to defaults before reading, so values
        ' missing from the file do not carry over from the previous configuration.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '　RS232Cをクローズ
        SGClose()

        '--- 処理をわかりやすくするために一旦初期化する
        Init232CSetting()
        InitUSBSetting()
        InitLANSetting()
        InitCtlSetting()
        ' Mode initialisation runs here on the defaults and again after reading, using Mode_Ctl as
        ' it stands at that point.
        InitSHOTMode()

        ' Cleared so the I/O handlers refuse to talk to the axes until std_IsTestable is set True
        ' again.
        std_IsTestable = False

        MnuCommIF_RS232C.Checked = False
        MnuCommIF_USB.Checked = False
        MnuCommIF_LAN.Checked = False

        Dim SelFile As String = CommonDialog1Open.FileName
        ReadSetFile(SelFile)

        ' Only Host and PortNum are pushed to LANobj after reading; its TimeOut and Delimiter are
        ' not reassigned here.
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort

        If Mode_Ctl Then
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        ' The display is rebuilt from the loaded values, and the UI is then locked back to the
        ' communication and file menus, as at start-up.
        DispSet()
        DispAxisSet()

        '状態リセット
        CtlEnable(False)
        MenuEnable(False)

        MnuComm.Enabled = True
        MnuFile.Enabled = True
        MnuCommSet.Enabled = True
        MnuCommIF.Enabled = True

        'フォーム表示時の軸情報表示データ取得に使用
        SetDivideFlg = True

        '設定ファイル更新/読込をした場合は設定ファイルを置き換える
        SettingFile = CommonDialog1Open.FileName

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' The path is split as in MnuFileLoad_Click. After writing, SettingFile points at the chosen
    ''' file, so the next load or save dialog opens there.
    ''' </summary>
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileSave.Click
        '　設定の保存
        '   設定の保存
        Dim iChrp As Short
        Dim Path As String
        Dim File As String

        iChrp = InStrRev(SettingFile, "\")
        Path = Mid(SettingFile, 1, iChrp)
        File = Mid(SettingFile, (iChrp + 1), Len(SettingFile) - iChrp)

        With CommonDialog1Save
            If Language = True Then
                .Title = "設定ファイルの保存"
                .Filter = "設定ファイル(*.sgh) | *.sgh"
            Else
                .Title = "Save setting file"
                .Filter = "Setting file(*.sgh) | *.sgh"
            End If
            .InitialDirectory = Path
            .FileName = File
            .OverwritePrompt = True

            'ダイアログを表示する
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'ＯＫボタンがクリックされたとき
            Else
                'キャンセルがクリックされたとき、何もしない
                Return
            End If

        End With

        Dim SelFile As String = CommonDialog1Save.FileName
        Call WriteSetFile(SelFile)

        '設定ファイル更新/読込をした場合は設定ファイルを置き換える
        SettingFile = CommonDialog1Save.FileName

    End Sub

    ''' <summary>
    ''' Turning input off also stops TimerIO, so no further input polling happens.
    ''' </summary>
    Public Sub MnuInputOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInputOff.Click
        '   入力OFF
        MnuInputOn.Checked = False
        MnuInputOff.Checked = True
        IOInputFlg = False
        TimerIO.Enabled = False
    End Sub

    ''' <summary>
    ''' The checks and IOInputFlg change even when no read can be done; the read and TimerIO only
    ''' start if std_IsTestable and Check2Act both pass.
    ''' </summary>
    Public Sub MnuInputOn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuInputOn.Click
        '   入力ON
        Dim IOResult As String

        MnuInputOn.Checked = True
        MnuInputOff.Checked = False
        IOInputFlg = True

        If std_IsTestable = False Then
            Exit Sub
        End If
        If Not Check2Act() Then
            Exit Sub
        End If

        If Mode_Ctl Then
            IOResult = AxesCtl(AxesNo).IO_Input()
        Else
            IOResult = AxesHit(AxesNo).IO_Input()
        End If

        Actflg = False

        ' An empty reply is shown as 0; otherwise CShort parses the reply text, which throws if it
        ' is not numeric.
        If IOResult = "" Then
            DispInputCondition(0)
        Else
            DispInputCondition(CShort(IOResult))
        End If
        TimerIO.Enabled = True
    End Sub

    ''' <summary>
    ''' The I/O and position timers stay stopped while the modal memory-switch dialog is open and
    ''' resume when it closes.
    ''' </summary>
    Public Sub MnuMem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuMem.Click
        'メモリスイッチのモニタ

        'I/O、位置を止める
        Call TimerIOEnable(False)
        Call TimerPositionEnable(False)

        frmMemorySw.ShowDialog()

        'I/O、位置を働かせる
        Call TimerIOEnable(True)
        Call TimerPositionEnable(True)
    End Sub

	''' <summary>
	''' A cancelled or empty InputBox exits silently. Non-numeric text or values outside 0..15 jump
	''' to the L01 error message, and this check runs before std_IsTestable, so bad input is
	''' reported even when nothing can be sent.
	''' </summary>
	Public Sub MnuOutput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuOutput.Click
		'   出力
		Dim Values As String
		Dim tVal As Double

        If Language = True Then
			Values = InputBox("出力値を入力してください (0～15)", "I/O出力")
		Else
			Values = InputBox("Input value of output. (0->15)", "I/O")
		End If

		If Values = "" Then
			Exit Sub
		End If

		'   パラメータチェック
		If IsNumeric(Values) = False Then
			GoTo L01
		End If

		tVal = CDbl(Values)

		' tVal is a Double, so "2.5" passes the check and CShort later rounds it to 2.
		If tVal < 0 Or tVal > 15 Then
			GoTo L01
		End If

		If std_IsTestable = False Then
			Exit Sub
		End If
		If Not Check2Act() Then
			Exit Sub
		End If

		'I/O、位置を止める
		Call TimerIOEnable(False)
		Call TimerPositionEnable(False)

		If Mode_Ctl Then
			AxesCtl(AxesNo).IO_Output(CShort(Values))
		Else
			AxesHit(AxesNo).IO_Output(CShort(Values))
		End If
		Actflg = False

		'I/O、位置を働かせる
		Call TimerIOEnable(True)
		Call TimerPositionEnable(True)

		DispOutputCondition(CShort(Values))
		' Exit Sub keeps the success path from falling into the error message; L01 is reached only
		' through GoTo.
		Exit Sub
L01:
		If Language = True Then
			MsgBox("入力エラー (0～15)", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			MsgBox("Input error (0->15)", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If

	End Sub

    ''' <summary>
    ''' The I/O and position timers stay stopped while the modal program dialog is open and resume
    ''' when it closes.
    ''' </summary>
    Public Sub MnuPrg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuPrg.Click
        '　プログラム選択

        'I/O、位置を止める
        Call TimerIOEnable(False)
        Call TimerPositionEnable(False)

        frmProgram.ShowDialog()

        'I/O、位置を働かせる
        Call TimerIOEnable(True)
        Call TimerPositionEnable(True)
    End Sub


End Class
