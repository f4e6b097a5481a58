' Acts as the main window: on load it reads the command line and the BelmeZo\IniData settings into
' shared module variables, chooses the controller id, sets every caption for the chosen language
' and configures SerialPort1 from the stored comm string. The setup tab steps through drive,
' stage, comm settings and a connection test. After Dsp_testDialog leaves std_IsTestable True,
' ButtonTest_Click moves to the function tab and locks the setup buttons. Menu items, CmdLabel
' entries and tab buttons all lead into the same Dsp_* display routines and dialogs. On close
' every setting is written back with SaveSetting and the process ends.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class MainForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by ButtonControl_Click and kept until the next click replaces it; it is separate
    ''' from SGobj, which MainForm_Load creates for id 45.
    ''' </summary>
    Private TORVORIO02A_object As Object

	''' <summary>
	''' Copies the box into Start_Wiz, which FormClosed saves and the next load reads to pre-check
	''' the box. Setting CheckS.CheckState at the end of MainForm_Load raises this handler whenever
	''' the state actually changes, writing the same value back.
	''' </summary>
	Private Sub CheckS_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckS.CheckStateChanged
		If CheckS.CheckState = System.Windows.Forms.CheckState.Checked Then
			Start_Wiz = True
		Else
			Start_Wiz = False
		End If
	End Sub
	
	
	''' <summary>
	''' Index is the clicked label's position in the CmdLabel control array. Each index calls the
	''' handler of the matching menu item, so a label and its menu item behave the same. Index 2
	''' does nothing, and any index above 5 matches no case.
	''' </summary>
	Private Sub CmdLabel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLabel.Click
		Dim Index As Short = CmdLabel.GetIndex(eventSender)

		Select Case Index
			Case 0	'通信制御
                FncCtl_Click(FncCtl, New System.EventArgs())
			Case 1	'ターミナル
                FncTerm_Click(FncTerm, New System.EventArgs())
			Case 2	'プログラム
			Case 3	'メモリースイッチ
                FncMem_Click(FncMem, New System.EventArgs())
			Case 4	'終了
                FileEnd_Click(FileEnd, New System.EventArgs())
			Case 5	'Excelインターフェース
                FncExcel_Click(FncExcel, New System.EventArgs())
		End Select
	End Sub
	
    ''' <summary>
    ''' Close raises MainForm_FormClosed, which saves all settings and ends the process; CmdLabel
    ''' index 4 reaches here too.
    ''' </summary>
    Public Sub FileEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also reached from CmdLabel index 0, which passes FncCtl as sender.
    ''' </summary>
    Public Sub FncCtl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FncCtl.Click
        ' For the ids in the first two branches nothing opens; every other id shows the axis
        ' control form. Unlike ButtonControl, no TORVORIO02A setup calls are made first.
        If Controller = 13 Or Controller = 11 Or Controller = 12 Or Controller = 19 Or Controller = 20 Or Controller = 21 Or Controller = 22 Or Controller = 30 Then
        ElseIf Controller = 26 Or Controller = 27 Then
            Exit Sub
        Else
            Dsp_AxisCtlForm()
        End If
    End Sub
	
    Public Sub FncExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FncExcel.Click
        Dsp_ExcelForm()
    End Sub

    Public Sub FncMem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FncMem.Click
        ' ShowDialog blocks until frmMemorySw closes; ButtonMemory_Click and CmdLabel index 3 show
        ' the same form.
        frmMemorySw.ShowDialog()
    End Sub

    Public Sub FncTerm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FncTerm.Click
        Dsp_TerminalForm()
    End Sub

	''' <summary>
	''' Order matters. Langage must be known before any caption or tooltip is read. Saved settings
	''' load before the command-line id replaces Controller. The id-45 overrides run after
	''' CheckControllerStage and before the serial port is configured, so the port uses them.
	''' </summary>
	Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Ret As Short
		Dim cl As Short
		Dim Msg As String
		Dim tmpCmd As String
		Dim CommaPos As Integer
		Dim OpeMode As String
		Dim jj As Short

		Msg = ""
		' Command() returns only the argument text, without the program path; upper-casing it lets
		' "/jp" and "/mid=" match the searches below.
		tmpCmd = Command()
		tmpCmd = UCase(tmpCmd)

		' Fewer than six characters cannot hold "/MID=" and a digit, so " /MID=45" is appended.
		' For example, an empty command line becomes " /MID=45", and "/JP" becomes "/JP /MID=45".
		' Both then start in ValteFenMode with id 45. A six-character "/MID=8" is left as is.
		If Len(tmpCmd) < 6 Then
            tmpCmd = tmpCmd & " /MID=45"
        End If

        ' "/JP" anywhere in the arguments selects Japanese; otherwise the form runs in English.
        If InStr(tmpCmd, "/JP") <> 0 Then
            Langage = True
        Else
            Langage = False
        End If

        ' ResId offsets every resource key: Japanese text lives at str<n>, English at str<1000+n>.
        ' For example, the File menu caption is read from str11 or str1011.
        If Langage Then
            GlobalVariables.ResId = 0
        Else
            GlobalVariables.ResId = 1000
        End If

        ' ResourceManager.GetString returns Nothing for a key it lacks, which leaves that caption
        ' empty instead of throwing.
        FileMnu.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 11))
        FileEnd.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 12))
        SetMnu.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 13))
        SetDrive.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 14))
        SetMode.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 15))
        SetEnv.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 16))
        SetTest.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 17))
        SetWiz.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 18))
        SetResolution.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 929))
        SetTimeout.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 201))
        FncMnu.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 19))
        FncCtl.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 20))
        FncTerm.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 21))
        FncPg.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 22))
        FncMem.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 23))
        FncExcel.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 26))
        InfoMnu.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 24))

        ' The CmdLabel captions reuse the keys of the matching menu items (20 to 23, 12 and 26),
        ' so a label and its menu item always show the same text.
        CmdLabel(0).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 20))
        CmdLabel(1).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 21))
        CmdLabel(2).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 22))
        CmdLabel(3).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 23))
        ' Replace changes the caption only when the resource text contains this exact word;
        ' otherwise the menu wording is kept.
        If Langage Then
            CmdLabel(3).Text = CmdLabel(3).Text.Replace("メモリスイッチ", "設定")
        Else
            CmdLabel(3).Text = CmdLabel(3).Text.Replace("MemorySwitch", "Setup")
        End If
        CmdLabel(4).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 12))
        CmdLabel(5).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 26))
        LabelS.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 25))

        ButtonControl.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 20))
        ButtonTerminal.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 21))
        ButtonProgram.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 22))
        ButtonMemory.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 23))
        ' ButtonMemory's text comes from CmdLabel(3), which was already shortened above. This
        ' replaces the str23 text set on the line before, and the Replace call finds nothing more
        ' to change.
        If Langage Then
            ButtonMemory.Text = CmdLabel(3).Text.Replace("メモリスイッチ", "設定")
        Else
            ButtonMemory.Text = CmdLabel(3).Text.Replace("MemorySwitch", "Setup")
        End If
        ButtonEnd.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 12))
        ButtonExcel.Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 26))

        TabControl1.TabPages.Item(0).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 13))
        TabControl1.TabPages.Item(1).Text = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 19))

        ' Only the Japanese path sets these captions, so English keeps the designer text. The
        ' ButtonEnd text loaded from the resources above is overwritten here in Japanese.
        If Langage Then
            GroupBoxType.Text = "ｽﾃｯﾌﾟ1  機種選択"
            GroupBoxStage.Text = "ｽﾃｯﾌﾟ2  ｽﾃｰｼﾞ選択"
            GroupBoxPC.Text = "ｽﾃｯﾌﾟ3  通信設定"
            GroupBoxTest.Text = "ｽﾃｯﾌﾟ4  接続ﾃｽﾄ"
            ButtonSetDrive.Text = "選択"
            ButtonSetStage.Text = "選択"
            ButtonSetPC.Text = "設定"
            ButtonTest.Text = "テスト"
            ButtonEnd.Text = "終了"
            MnuVersion.Text = "バージョン"
        End If
        ' SetToolTip picks its texts from Langage, so it must run after the language flag is set.
        SetToolTip()

        ' Runs before the saved axis arrays are read, so any array values it sets for indexes 1 to
        ' 4 are replaced by the GetSetting calls below.
        InitPulseSet()

        ' Each GetSetting returns the stored string, or the given default when the key is absent.
        ' With Option Strict Off the string is converted on assignment, so a stored value that
        ' cannot convert to the target type throws during load.
        Controller = GetSetting("BelmeZo", "IniData", "Controller", 23)
        Mode_ACK = GetSetting("BelmeZo", "IniData", "Mode_ACK", True)
        Mode_102 = GetSetting("BelmeZo", "IniData", "Mode_102", True)

        ' The port is stored zero-based and shifted up by one here. A stored 2 becomes COM3, and a
        ' stored negative or missing value becomes 1, which is COM1. FormClosed subtracts the one
        ' again.
        Comm_Port = GetSetting("BelmeZo", "IniData", "Comm_Port", Comm_Port)
        If Comm_Port < 1 Then Comm_Port = 0
        Comm_Port = Comm_Port + 1
        ' Expected form is baud,parity,databits,stopbits. The serial-port setup near the end of
        ' this handler slices it at fixed offsets from the first comma.
        Comm_Settings = GetSetting("BelmeZo", "IniData", "Comm_Settings", "9600,N,8,1")
        ' Holds a System.IO.Ports.Handshake value as a number; the default 2 is RequestToSend.
        Comm_Flow64 = CShort(GetSetting("BelmeZo", "IniData", "Comm_Flow", 2))
        ' The delimiter default is CR+LF; for id 45 it is forced back to CR+LF further down
        ' whatever was saved.
        Comm_Delimiter = GetSetting("BelmeZo", "IniData", "Comm_Delimiter", vbCrLf)
        Comm_Timeout = GetSetting("BelmeZo", "IniData", "Comm_Timeout", 30)
        Start_Wiz = GetSetting("BelmeZo", "IniData", "Start_Wiz", False)

        CmdTimOut = GetSetting("BelmeZo", "IniData", "CmdTimOut", 30)
        StpTimOut = GetSetting("BelmeZo", "IniData", "StpTimOut", 60)


        ' The four axes use indexes 1 to 4, each saved under a key that includes its index.
        ' FormClosed writes the same four keys.
        StageType(1) = GetSetting("BelmeZo", "IniData", "StageType(1)", 1)
        StageType(2) = GetSetting("BelmeZo", "IniData", "StageType(2)", 1)
        StageType(3) = GetSetting("BelmeZo", "IniData", "StageType(3)", 1)
        StageType(4) = GetSetting("BelmeZo", "IniData", "StageType(4)", 1)

        PulseType(1) = GetSetting("BelmeZo", "IniData", "PulseType(1)", 0)
        PulseType(2) = GetSetting("BelmeZo", "IniData", "PulseType(2)", 0)
        PulseType(3) = GetSetting("BelmeZo", "IniData", "PulseType(3)", 0)
        PulseType(4) = GetSetting("BelmeZo", "IniData", "PulseType(4)", 0)

        UnitDivide(1) = GetSetting("BelmeZo", "IniData", "UnitDivide(1)", 2)
        UnitDivide(2) = GetSetting("BelmeZo", "IniData", "UnitDivide(2)", 2)
        UnitDivide(3) = GetSetting("BelmeZo", "IniData", "UnitDivide(3)", 2)
        UnitDivide(4) = GetSetting("BelmeZo", "IniData", "UnitDivide(4)", 2)

        ' The default is 0.001 of movement per pulse for each axis; id 45 replaces it with 1
        ' below.
        MovePerPulse(1) = GetSetting("BelmeZo", "IniData", "MovePerPulse(1)", 1 / 1000)
        MovePerPulse(2) = GetSetting("BelmeZo", "IniData", "MovePerPulse(2)", 1 / 1000)
        MovePerPulse(3) = GetSetting("BelmeZo", "IniData", "MovePerPulse(3)", 1 / 1000)
        MovePerPulse(4) = GetSetting("BelmeZo", "IniData", "MovePerPulse(4)", 1 / 1000)

        UnitType(1) = GetSetting("BelmeZo", "IniData", "UnitType(1)", 1)
        UnitType(2) = GetSetting("BelmeZo", "IniData", "UnitType(2)", 1)
        UnitType(3) = GetSetting("BelmeZo", "IniData", "UnitType(3)", 1)
        UnitType(4) = GetSetting("BelmeZo", "IniData", "UnitType(4)", 1)


        ' cl keeps the saved id, so it is used when the command line carries no "/MID=".
        cl = Controller
        Ret = InStr(tmpCmd, "/MID=")
        ' Two characters are read after "/MID=", so a one-digit id matches the list below only
        ' when it ends the command line; "/MID=8/JP" yields "8/". Without "/MID=",
        ' ValteFenMode is False, and ButtonSetDrive then refreshes in place instead of
        ' relaunching ValteFen.exe.
        If Ret = 0 Then
            ValteFenMode = False
            OpeMode = CStr(cl)
        Else
            ValteFenMode = True
            OpeMode = Mid(tmpCmd, Ret + 5, 2)
        End If
        ' Matching is plain string comparison against the listed ids, so a slice such as "08" or
        ' "8/" matches none of them and shows the start error.
        Select Case OpeMode
            'メインメニューの機種を選択している場合
            '選択している機種で起動され、 ValteFenからBelmeZoが起動される場合
            Case "8", "23", "24", "29", "18", "9", "31", "30", "21", "28", "15", "17", "37", "41", "42", "45"
                'ok
            Case Else
                If Langage = True Then
                    MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK)
                Else
                    MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
                End If
        End Select

        ' From here on Controller holds the id chosen above, either from the command line or from
        ' the saved setting.
        Controller = OpeMode

        CheckControllerStage()

        ' For id 45, units, pulse settings and comm parameters are forced, overriding saved
        ' values. The loop bound comes from Number_of_Active_axis as it stands after
        ' CheckControllerStage. For example, a value of 1 resets axes 1 and 2.
        If Controller = 45 Then
            For jj = 1 To GlobalVariables.Number_of_Active_axis + 1
                PulseType(jj) = 1
                UnitDivide(jj) = 2
                MovePerPulse(jj) = 1
                UnitType(jj) = 0
                If Langage Then
                    UnitStr(jj) = "ﾊﾟﾙｽ"
                Else
                    UnitStr(jj) = "pulse"
                End If
                FullStep(jj) = 1
            Next jj
            ' Forcing these here means both the serial-port setup below and the save in FormClosed
            ' use "9600,N,8,1", CR+LF and RTS handshaking for id 45.
            Comm_Delimiter = vbCrLf
            Comm_Flow64 = IO.Ports.Handshake.RequestToSend
            Comm_Settings = "9600,N,8,1"
        End If

        SetControllerStr()
        LabelDrive.Text = ControllerStr

        SetStageDetail()
        ' Only stages 1 and 2 are listed at startup, while ButtonSetDrive_Click lists all four.
        ' The id branches below replace this text for fixed stage families.
        LabelStage.Text = "1: " & StageStr(1) & vbCrLf & "2: " & StageStr(2) & vbCrLf

        DispPictureMark() '操作対象アイコン

        '対象機種によってステージ選択を制限する
        If Controller = 21 Or Controller = 30 Then
            PictureStage_0.Visible = False
            PictureStage_1.Visible = True
            PictureStage_2.Visible = False
            PictureStage_3.Visible = False
            PictureStage_4.Visible = False
            PictureStage_5.Visible = False
            GroupBoxStage.Enabled = False
            LabelStage.Text = "SFS Series"
        ElseIf Controller = 28 Then
            PictureStage_0.Visible = False
            PictureStage_1.Visible = False
            PictureStage_2.Visible = True
            PictureStage_3.Visible = False
            PictureStage_4.Visible = False
            PictureStage_5.Visible = False
            GroupBoxStage.Enabled = False
            LabelStage.Text = "PKA Series"
        ElseIf Controller = 41 Then
            PictureStage_0.Visible = False
            PictureStage_1.Visible = False
            PictureStage_2.Visible = True
            PictureStage_3.Visible = False
            PictureStage_4.Visible = False
            PictureStage_5.Visible = True
            GroupBoxStage.Enabled = False
            LabelStage.Text = "PDM Series"
        ElseIf Controller = 14 Or Controller = 15 Or Controller = 16 Or Controller = 17 Then
            PictureStage_0.Visible = False
            PictureStage_1.Visible = False
            PictureStage_2.Visible = False
            PictureStage_3.Visible = True
            PictureStage_4.Visible = False
            PictureStage_5.Visible = False
            GroupBoxStage.Enabled = False
            LabelStage.Text = "SOM Series"
        ElseIf Controller = 37 Then
            PictureStage_0.Visible = False
            PictureStage_1.Visible = False
            PictureStage_2.Visible = False
            PictureStage_3.Visible = False
            PictureStage_4.Visible = True
            PictureStage_5.Visible = False
            GroupBoxStage.Enabled = False
            LabelStage.Text = "RMH Series"
        Else
            PictureStage_0.Visible = True
            PictureStage_1.Visible = False
            PictureStage_2.Visible = False
            PictureStage_3.Visible = False
            PictureStage_4.Visible = False
            PictureStage_5.Visible = False
            GroupBoxStage.Enabled = True
        End If

        ' The connection indicator starts at OFF; only ButtonTest_Click switches it to OK after a
        ' successful test.
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = True

        ' Example with "9600,N,8,1": CommaPos is 5, so baud is Mid(1,4) = "9600", parity is
        ' character 6 "N", data bits is character 8 "8", and stop bits is the text from character
        ' 10, "1". The fixed offsets assume one-character parity and data-bit fields. A string
        ' with no comma makes CommaPos 0, and the baud slice then fails.
        CommaPos = InStr(1, Comm_Settings, ",")
        ' Guards the port name against a value below 1; after the +1 on load this holds unless
        ' Comm_Port was changed elsewhere in between.
        If Comm_Port < 1 Then Comm_Port = 1
        SerialPort1.PortName = "COM" & Comm_Port
        SerialPort1.BaudRate = CInt(Mid(Comm_Settings, 1, CommaPos - 1))
        SerialPort1.DataBits = CInt(Mid(Comm_Settings, CommaPos + 3, 1))
        Msg = Mid(Comm_Settings, CommaPos + 1, 1)

        ' Parity letters M, E, O and S map to their Parity values in either case; any other
        ' letter, including "N", gives Parity.None.
        If UCase(Msg) = "M" Then
            SerialPort1.Parity = IO.Ports.Parity.Mark
        ElseIf UCase(Msg) = "E" Then
            SerialPort1.Parity = IO.Ports.Parity.Even
        ElseIf UCase(Msg) = "O" Then
            SerialPort1.Parity = IO.Ports.Parity.Odd
        ElseIf UCase(Msg) = "S" Then
            SerialPort1.Parity = IO.Ports.Parity.Space
        Else
            SerialPort1.Parity = IO.Ports.Parity.None
        End If

        ' Stop bits are the rest of the string after the data-bit field: "2" and "1.5" are
        ' recognised, and anything else falls back to one stop bit.
        Msg = Mid(Comm_Settings, CommaPos + 5)
        If Msg = "2" Then
            SerialPort1.StopBits = IO.Ports.StopBits.Two
        ElseIf Msg = "1.5" Then
            SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
        Else
            SerialPort1.StopBits = IO.Ports.StopBits.One
        End If

        ' Comm_Flow64 is compared with the Handshake enum values; a stored number outside
        ' RequestToSend, RequestToSendXOnXOff and XOnXOff selects no handshaking.
        If Comm_Flow64 = IO.Ports.Handshake.RequestToSend Then
            SerialPort1.Handshake = IO.Ports.Handshake.RequestToSend
        ElseIf Comm_Flow64 = IO.Ports.Handshake.RequestToSendXOnXOff Then
            SerialPort1.Handshake = IO.Ports.Handshake.RequestToSendXOnXOff
        ElseIf Comm_Flow64 = IO.Ports.Handshake.XOnXOff Then
            SerialPort1.Handshake = IO.Ports.Handshake.XOnXOff
        Else
            SerialPort1.Handshake = IO.Ports.Handshake.None
        End If

        ' SGobj is cleared, and among the listed ids only 45 creates a TORVORIO02A. Every other
        ' branch is empty and leaves it Nothing.
        SGobj = Nothing

        If Controller >= 3 And Controller <= 7 Then
        ElseIf Controller = 8 Then
        ElseIf Controller = 9 Then
        ElseIf Controller = 10 Then
        ElseIf Controller = 13 Then
        ElseIf Controller = 11 Then
        ElseIf Controller = 12 Then
        ElseIf Controller = 14 Or Controller = 15 Then
        ElseIf Controller = 16 Or Controller = 17 Then
        ElseIf Controller = 18 Then
        ElseIf Controller = 19 Then
        ElseIf Controller = 20 Then
        ElseIf Controller = 21 Then
        ElseIf Controller = 22 Then
        ElseIf Controller = 23 Then
        ElseIf Controller = 24 Then
        ElseIf Controller = 26 Then
        ElseIf Controller = 27 Then
        ElseIf Controller = 28 Then
        ElseIf Controller = 29 Then
        ElseIf Controller = 30 Then
        ElseIf Controller = 31 Then
        ElseIf Controller = 37 Then
        ElseIf Controller = 41 Then
        ElseIf Controller = 42 Then
        ElseIf Controller = 1 Then
        ElseIf Controller = 45 Then
            SGobj = New TORVORIO02A
        Else
        End If
        ' The form starts disconnected. FncMnu_Enable is passed the literal 9, not Controller, so
        ' with std_IsTestable False only ButtonExcel is enabled. Comm functions are disabled and
        ' the setup menus are enabled.
        std_IsTestable = False
        FncMnu_Enable(9)
        CommFnc_Enable(False)
        CommMnu_Enable(True)
        GrpNo = 1
        Me.Show()
        ' Restores the saved checkbox state; Wiz_Flg is set here only when the checkbox was saved
        ' as checked.
        If Start_Wiz Then
            CheckS.CheckState = System.Windows.Forms.CheckState.Checked
            Wiz_Flg = True
        Else
            CheckS.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Saves every setting with SaveSetting under BelmeZo\IniData, then runs End, which stops the
    ''' process at once, so nothing runs after this handler.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Values go back under the same keys MainForm_Load reads, so the next start restores them.
        SaveSetting("BelmeZo", "IniData", "Controller", Controller)
        SaveSetting("BelmeZo", "IniData", "Mode_ACK", Mode_ACK)
        SaveSetting("BelmeZo", "IniData", "Mode_102", Mode_102)

        ' The port is clamped to at least 1 and then saved minus one, the reverse of the +1 on
        ' load: COM3 is stored as 2.
        If Comm_Port < 1 Then Comm_Port = 1
        SaveSetting("BelmeZo", "IniData", "Comm_Port", Comm_Port - 1)
        SaveSetting("BelmeZo", "IniData", "Comm_Settings", Comm_Settings)
        SaveSetting("BelmeZo", "IniData", "Comm_Flow", Comm_Flow64)
        SaveSetting("BelmeZo", "IniData", "Comm_Delimiter", Comm_Delimiter)
        SaveSetting("BelmeZo", "IniData", "Comm_Timeout", Comm_Timeout)
        SaveSetting("BelmeZo", "IniData", "Start_Wiz", Start_Wiz)

        SaveSetting("BelmeZo", "IniData", "CmdTimOut", CmdTimOut)
        SaveSetting("BelmeZo", "IniData", "StpTimOut", StpTimOut)

        SaveSetting("BelmeZo", "IniData", "StageType(1)", StageType(1))
        SaveSetting("BelmeZo", "IniData", "StageType(2)", StageType(2))
        SaveSetting("BelmeZo", "IniData", "StageType(3)", StageType(3))
        SaveSetting("BelmeZo", "IniData", "StageType(4)", StageType(4))

        SaveSetting("BelmeZo", "IniData", "PulseType(1)", PulseType(1))
        SaveSetting("BelmeZo", "IniData", "PulseType(2)", PulseType(2))
        SaveSetting("BelmeZo", "IniData", "PulseType(3)", PulseType(3))
        SaveSetting("BelmeZo", "IniData", "PulseType(4)", PulseType(4))

        SaveSetting("BelmeZo", "IniData", "UnitDivide(1)", UnitDivide(1))
        SaveSetting("BelmeZo", "IniData", "UnitDivide(2)", UnitDivide(2))
        SaveSetting("BelmeZo", "IniData", "UnitDivide(3)", UnitDivide(3))
        SaveSetting("BelmeZo", "IniData", "UnitDivide(4)", UnitDivide(4))

        SaveSetting("BelmeZo", "IniData", "MovePerPulse(1)", MovePerPulse(1))
        SaveSetting("BelmeZo", "IniData", "MovePerPulse(2)", MovePerPulse(2))
        SaveSetting("BelmeZo", "IniData", "MovePerPulse(3)", MovePerPulse(3))
        SaveSetting("BelmeZo", "IniData", "MovePerPulse(4)", MovePerPulse(4))

        SaveSetting("BelmeZo", "IniData", "UnitType(1)", UnitType(1))
        SaveSetting("BelmeZo", "IniData", "UnitType(2)", UnitType(2))
        SaveSetting("BelmeZo", "IniData", "UnitType(3)", UnitType(3))
        SaveSetting("BelmeZo", "IniData", "UnitType(4)", UnitType(4))

        ' Prm_BS3XXGS fields are saved only for ids 26 and 27, and MainForm_Load does not read
        ' these keys.
        With Prm_BS3XXGS
            If Controller = 26 Or Controller = 27 Then
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.Resolution", .Resolution)
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XButtonAxis", .XButtonAxis)
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YButtonAxis", .YButtonAxis)
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XButtonDir", .XButtonDir)
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YButtonDir", .YButtonDir)
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XSpeed(0)", .XSpeed(0))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XSpeed(1)", .XSpeed(1))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XSpeed(2)", .XSpeed(2))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XSpeed(3)", .XSpeed(3))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YSpeed(0)", .YSpeed(0))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YSpeed(1)", .YSpeed(1))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YSpeed(2)", .YSpeed(2))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YSpeed(3)", .YSpeed(3))
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.XAcc", .XAcc)
                SaveSetting("BelmeZo", "IniData", "PRM_BS3XXGS.YAcc", .YAcc)
            End If
        End With

        End

    End Sub

    ''' <summary>
    ''' Only clears Wiz_Flg; opening this menu item shows nothing else.
    ''' </summary>
    Public Sub SetDrive_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetDrive.Click

        Wiz_Flg = False

    End Sub

    ''' <summary>
    ''' Wiz_Flg is cleared before the comm dialog opens, so the dialog runs outside wizard mode.
    ''' </summary>
    Public Sub SetEnv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetEnv.Click

        Wiz_Flg = False
        Dsp_CommDialog()

    End Sub

    ''' <summary>
    ''' While connected, opening the setup menu leaves the items unchanged. Otherwise SetMode is
    ''' disabled for the listed ids and enabled for every other id, which overrides what
    ''' CommMnu_Enable set.
    ''' </summary>
    Public Sub SetMnu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetMnu.Click
        If std_IsTestable = True Then Exit Sub
        If Controller = 9 Or Controller = 10 Or Controller = 14 Or Controller = 15 Or _
           Controller = 16 Or Controller = 17 Or Controller = 18 Or Controller = 28 Or _
           Controller = 31 Or Controller = 41 Then
            SetMode.Enabled = False
        Else
            SetMode.Enabled = True
        End If
    End Sub

    Public Sub SetMode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetMode.Click

        Wiz_Flg = False

    End Sub

    ''' <summary>
    ''' Only clears Wiz_Flg. CommMnu_Enable keeps this item enabled only for ids 26 and 27.
    ''' </summary>
    Public Sub SetResolution_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetResolution.Click
        Wiz_Flg = False
    End Sub
    ''' <summary>
    ''' Clears Wiz_Flg before showing the test dialog; unlike ButtonTest_Click, it does not update
    ''' the indicator pictures or tabs afterwards.
    ''' </summary>
    Public Sub SetTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetTest.Click

        Wiz_Flg = False

        Dsp_testDialog()

    End Sub

    ''' <summary>
    ''' The only menu handler that sets Wiz_Flg; the other setup items clear it.
    ''' </summary>
    Public Sub SetWiz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SetWiz.Click

        Wiz_Flg = True

    End Sub

    ''' <summary>
    ''' Only counts ticks in the shared Timer2Count; whatever reads the count also decides when to
    ''' reset it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        Timer2Count = Timer2Count + 1
    End Sub

    ''' <summary>
    ''' Turns the setup menu items on or off together. When enabling, SetResolution stays enabled
    ''' only for ids 26 and 27, matching the ids whose Prm_BS3XXGS values FormClosed saves.
    ''' </summary>
    Public Sub CommMnu_Enable(ByRef Mode As Boolean)

        SetDrive.Enabled = Mode
        SetMode.Enabled = Mode
        SetEnv.Enabled = Mode
        SetWiz.Enabled = Mode
        SetResolution.Enabled = Mode
        If Mode = True Then
            If Controller = 26 Or Controller = 27 Then
                SetResolution.Enabled = True
            Else
                SetResolution.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' First disables all five function buttons. Terminal and Control then depend only on
    ''' std_IsTestable, while Program, Memory and Excel follow cl. For example, cl 11 with
    ''' MajorVersion 1 enables Memory and Excel but not Program, and cl 45 enables Memory only.
    ''' </summary>
    Public Sub FncMnu_Enable(ByRef cl As Short)

        ButtonTerminal.Enabled = False
        ButtonControl.Enabled = False
        ButtonProgram.Enabled = False
        ButtonMemory.Enabled = False
        ButtonExcel.Enabled = False

        If std_IsTestable = True Then
            ButtonTerminal.Enabled = True
            ButtonControl.Enabled = True

        End If

        If cl >= 1 And cl <= 7 Then
            ButtonProgram.Enabled = True
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 11 Or cl = 12 Or cl = 13 Then
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
            If MajorVersion >= 2 Then ' ver2.0以降ならプログラムボタン有効
                ButtonProgram.Enabled = True
            Else
                ButtonProgram.Enabled = False
            End If
        ElseIf cl >= 14 And cl <= 18 Or cl = 31 Then
            ButtonExcel.Enabled = True
        ElseIf cl = 19 Or cl = 20 Or cl = 21 Or cl = 22 Or cl = 30 Then
            ButtonProgram.Enabled = True
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 23 Then
            ButtonProgram.Enabled = True
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 24 Then
            ButtonProgram.Enabled = True
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 25 Then
            ButtonProgram.Enabled = True
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 28 Then
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 29 Then
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 9 Then
            ButtonExcel.Enabled = True
        ElseIf cl = 8 Then
            ButtonExcel.Enabled = True
        ElseIf cl = 37 Then
            ButtonProgram.Enabled = False
            ButtonMemory.Enabled = False
            ButtonExcel.Enabled = True
        ElseIf cl = 41 Then
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 42 Then
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = True
        ElseIf cl = 45 Then
            ButtonMemory.Enabled = True
            ButtonExcel.Enabled = False
        Else
            ButtonProgram.Enabled = False
            ButtonMemory.Enabled = False
            ButtonExcel.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Applies id rules to the menu items and CmdLabel entries 2, 3 and 5 instead of the buttons.
    ''' It does not disable anything first, so items outside a branch keep their earlier state. For
    ''' ids 37 and 45 it enables both memory and spreadsheet items, where FncMnu_Enable enables only
    ''' one of them.
    ''' </summary>
    Public Sub FncMnu_Enable_OLD(ByRef cl As Short)
        If cl >= 1 And cl <= 7 Then
            FncPg.Enabled = True
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(2).Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 11 Or cl = 12 Or cl = 13 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
            If MajorVersion >= 2 Then ' ver2.0以降ならプログラムボタン有効
                FncPg.Enabled = True
                CmdLabel(2).Enabled = True
            Else
                FncPg.Enabled = False
                CmdLabel(2).Enabled = False
            End If
        ElseIf cl >= 14 And cl <= 18 Or cl = 31 Then
            FncExcel.Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 19 Or cl = 20 Or cl = 21 Or cl = 22 Or cl = 30 Then
            FncPg.Enabled = True
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(2).Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 23 Then
            FncPg.Enabled = True
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(2).Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 24 Then
            FncPg.Enabled = True
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(2).Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 25 Then
            FncPg.Enabled = True
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(2).Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 28 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 29 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 37 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 41 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 42 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        ElseIf cl = 45 Then
            FncMem.Enabled = True
            FncExcel.Enabled = True
            CmdLabel(3).Enabled = True
            CmdLabel(5).Enabled = True
        Else
            FncPg.Enabled = False
            FncMem.Enabled = False
            FncExcel.Enabled = False
            CmdLabel(2).Enabled = False
            CmdLabel(3).Enabled = False
            CmdLabel(5).Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Switches the axis-control and terminal entries in both the menu and the CmdLabel array,
    ''' keeping the two access routes in step.
    ''' </summary>
    Public Sub CommFnc_Enable(ByRef Mode As Boolean)

        FncCtl.Enabled = Mode
        FncTerm.Enabled = Mode
        CmdLabel(0).Enabled = Mode
        CmdLabel(1).Enabled = Mode

    End Sub

    ''' <summary>
    ''' Without /MID= on the command line, the labels, mark and stage limits are refreshed from the
    ''' current Controller. When started with /MID=, the form instead launches ValteFen.exe from
    ''' the program folder with the current id, adding /JP in Japanese. It then closes, which saves
    ''' the settings and ends the process.
    ''' </summary>
    Private Sub ButtonSetDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDrive.Click
        'ドライブ選択

        If ValteFenMode = False Then
            ' Refreshes from the Controller value already held; this method does not change
            ' Controller itself. CheckControllerStage runs before SetStageDetail, the same order
            ' as in MainForm_Load.
            SetControllerStr()
            LabelDrive.Text = ControllerStr
            DispPictureMark()

            CheckControllerStage()
            SetStageDetail()
            ' Lists all four stages, where MainForm_Load and ButtonSetStage_Click list two. The id
            ' branches below may replace the text.
            LabelStage.Text = "1: " & StageStr(1) & vbCrLf & "2: " & StageStr(2) & vbCrLf & "3: " & StageStr(3) & vbCrLf & "4: " & StageStr(4)


            ' Uses the same family rules as MainForm_Load. Outside the id-37 branch only
            ' PictureStage_0 to 3 are set, so PictureStage_4 and 5 keep whatever visibility they
            ' had.
            If Controller = 21 Or Controller = 30 Then
                PictureStage_0.Visible = False
                PictureStage_1.Visible = True
                PictureStage_2.Visible = False
                PictureStage_3.Visible = False
                GroupBoxStage.Enabled = False
                LabelStage.Text = "SFS Series"
            ElseIf Controller = 28 Then
                PictureStage_0.Visible = False
                PictureStage_1.Visible = False
                PictureStage_2.Visible = True
                PictureStage_3.Visible = False
                GroupBoxStage.Enabled = False
                LabelStage.Text = "PKA Series"
            ElseIf Controller = 14 Or Controller = 15 Or Controller = 16 Or Controller = 17 Then
                PictureStage_0.Visible = False
                PictureStage_1.Visible = False
                PictureStage_2.Visible = False
                PictureStage_3.Visible = True
                GroupBoxStage.Enabled = False
                LabelStage.Text = "SOM Series"
            ElseIf Controller = 41 Then
                PictureStage_0.Visible = False
                PictureStage_1.Visible = False
                PictureStage_2.Visible = True
                PictureStage_3.Visible = False
                GroupBoxStage.Enabled = False
                LabelStage.Text = "PDM Series"
            ElseIf Controller = 37 Then
                PictureStage_0.Visible = False
                PictureStage_1.Visible = False
                PictureStage_2.Visible = False
                PictureStage_3.Visible = False
                PictureStage_4.Visible = True
                PictureStage_5.Visible = False
                GroupBoxStage.Enabled = False
                LabelStage.Text = "RMH Series"
            Else
                PictureStage_0.Visible = True
                PictureStage_1.Visible = False
                PictureStage_2.Visible = False
                PictureStage_3.Visible = False
                GroupBoxStage.Enabled = True
            End If
        Else
            ' Any run-time error from here, such as Shell failing to find ValteFen.exe, jumps to
            ' ErrA. ErrA shows the start error and still closes the form.
            On Error GoTo ErrA
            Dim rtCode As Integer
            Dim OpeMode As String
            Dim Comd As String
            Dim Port As String

            ' The id becomes text for the command line. For example, id 23 in Japanese gives
            ' "<program folder>\ValteFen.exe /JP/MID=23", the same switches MainForm_Load parses.
            OpeMode = Controller

            Port = My.Application.Info.DirectoryPath
            Port = Port & "\ValteFen.exe"
            If Langage = False Then
                Comd = " /MID=" & OpeMode
            Else
                Comd = " /JP/MID=" & OpeMode
            End If
            ' Shell starts the program and returns without waiting for it; rtCode is not used
            ' afterwards.
            rtCode = Shell(Port & Comd, AppWinStyle.NormalFocus)

            ' Close raises FormClosed, which saves the settings and ends this process.
            Me.Close()
            Exit Sub
ErrA:
            If Langage = True Then
                MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
            End If
            Me.Close()

        End If
    End Sub
    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        '終了
        Me.Close()
    End Sub

    ''' <summary>
    ''' frmStage is modal; once it closes, only stages 1 and 2 are redrawn, and no id branch runs
    ''' here.
    ''' </summary>
    Private Sub ButtonSetStage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetStage.Click
        'ステージ選択
        frmStage.ShowDialog()

        SetStageDetail()
        LabelStage.Text = "1: " & StageStr(1) & vbCrLf & "2: " & StageStr(2) & vbCrLf
    End Sub

    ''' <summary>
    ''' Dsp_testDialog decides std_IsTestable. On success the OK picture shows, the function tab
    ''' opens and the setup buttons lock. On failure the OFF picture shows and the buttons unlock;
    ''' NGPicture stays hidden in both cases.
    ''' </summary>
    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        '通信テスト

        Dsp_testDialog()
        If std_IsTestable Then
            OKPicture.Visible = True
            NGPicture.Visible = False
            OFFPicture.Visible = False
            ' Changing SelectedIndex raises TabControl1_Selecting; std_IsTestable is already True
            ' here, so the switch is not cancelled.
            TabControl1.SelectedIndex = 1
            ButtonSetPC.Enabled = False
            ButtonSetDrive.Enabled = False
            ButtonSetStage.Enabled = False
        Else
            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = True
            ButtonSetPC.Enabled = True
            ButtonSetDrive.Enabled = True
            ButtonSetStage.Enabled = True
        End If
        ' While connected, the three setup groups get a tooltip asking to disconnect first;
        ' otherwise the tooltip text is cleared.
        If Langage = True Then
            If std_IsTestable Then
                ToolTip1.SetToolTip(Me.GroupBoxType, "通信切断してから設定してください")
                ToolTip1.SetToolTip(Me.GroupBoxStage, "通信切断してから設定してください")
                ToolTip1.SetToolTip(Me.GroupBoxPC, "通信切断してから設定してください")
            Else
                ToolTip1.SetToolTip(Me.GroupBoxType, "")
                ToolTip1.SetToolTip(Me.GroupBoxStage, "")
                ToolTip1.SetToolTip(Me.GroupBoxPC, "")
            End If
        Else
            If std_IsTestable Then
                ToolTip1.SetToolTip(Me.GroupBoxType, "Please set it after cutting communication.")
                ToolTip1.SetToolTip(Me.GroupBoxStage, "Please set it after cutting communication.")
                ToolTip1.SetToolTip(Me.GroupBoxPC, "Please set it after cutting communication.")
            Else
                ToolTip1.SetToolTip(Me.GroupBoxType, "")
                ToolTip1.SetToolTip(Me.GroupBoxStage, "")
                ToolTip1.SetToolTip(Me.GroupBoxPC, "")
            End If
        End If
    End Sub

    Private Sub ButtonSetPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPC.Click
        '通信設定
        Dsp_CommDialog()
    End Sub

    ''' <summary>
    ''' Ids 26 and 27 fall into an empty branch and open nothing, and id 37 exits. Every other id
    ''' gets a new TORVORIO02A, two setup commands and then the axis control form.
    ''' </summary>
    Private Sub ButtonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonControl.Click
        If Controller = 26 Or Controller = 27 Then
        ElseIf Controller = 37 Then
            Exit Sub
        Else
            ' A new TORVORIO02A replaces any earlier one on every click. TORVORIO02A_object is typed Object,
            ' so these calls bind at run time and a missing member fails only when it is called.
            TORVORIO02A_object = New TORVORIO02A
            ' DoEvents handles pending window messages before the two commands are sent, so the
            ' form stays responsive while they run.
            Application.DoEvents()
            TORVORIO02A_object.SetTo_System_type_by_command()
            TORVORIO02A_object.SetTo_Mode_ACK_by_command()
            Dsp_AxisCtlForm()
        End If

    End Sub

    Private Sub ButtonExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExcel.Click
        Dsp_ExcelForm()
    End Sub

    Private Sub ButtonMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemory.Click
        frmMemorySw.ShowDialog()
    End Sub

    Private Sub ButtonTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminal.Click
        Dsp_TerminalForm()
    End Sub
    ''' <summary>
    ''' Runs on every tab change, including a return to tab 0. While disconnected the message shows
    ''' each time, but only a switch to index 1 is cancelled.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        If std_IsTestable = False Then
            If Langage = True Then
                MsgBox("通信接続してください", MsgBoxStyle.Critical)
            Else
                MsgBox("Connect communication.", MsgBoxStyle.Critical)
            End If
            If e.TabPageIndex = 1 Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Every control in GroupBoxType needs a name of at least four characters, because Substring(0,
    ''' 4) throws on shorter names.
    ''' </summary>
    Private Sub DispPictureMark()

        Dim ctl As System.Windows.Forms.Control

        For Each ctl In GroupBoxType.Controls
            If ctl.Name.Substring(0, 4) = "_Pic" Then
                ctl.Visible = False
            End If
        Next

        ' The mark suffix is one less than the id for most ids (8 shows _PictureMark_7), but
        ' equals the id for 37, 41, 42 and 45. An id with no case leaves every mark hidden.
        Select Case Controller
            Case 8
                _PictureMark_7.Visible = True
            Case 23
                _PictureMark_22.Visible = True
            Case 24
                _PictureMark_23.Visible = True
            Case 29
                _PictureMark_28.Visible = True
            Case 18
                _PictureMark_17.Visible = True
            Case 9
                _PictureMark_8.Visible = True
            Case 31
                _PictureMark_30.Visible = True
            Case 30
                _PictureMark_29.Visible = True
            Case 21
                _PictureMark_20.Visible = True
            Case 28
                _PictureMark_27.Visible = True
            Case 15
                _PictureMark_14.Visible = True
            Case 17
                _PictureMark_16.Visible = True
            Case 37
                _PictureMark_37.Visible = True
            Case 41
                _PictureMark_41.Visible = True
            Case 42
                _PictureMark_42.Visible = True
            Case 45
                _PictureMark_45.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Assigns a new ToolTip owned by components, so it is disposed with the form. ButtonTest_Click
    ''' later changes the group tooltips on this same instance.
    ''' </summary>
    Private Sub SetToolTip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        If Langage = True Then
            ToolTip1.SetToolTip(Me.ButtonSetDrive, "使用する機種を選択します")
            ToolTip1.SetToolTip(Me.ButtonSetStage, "使用するステージを選択します")
            ToolTip1.SetToolTip(Me.ButtonSetPC, "通信設定を行います")
            ToolTip1.SetToolTip(Me.ButtonTest, "通信テストを行います")
            ToolTip1.SetToolTip(Me.ButtonControl, "ステージ操作画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonTerminal, "ターミナル画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonProgram, "プログラム画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonMemory, "メモリスイッチ画面を表示します")
            ToolTip1.SetToolTip(Me.ButtonExcel, "Excel指示画面を表示します")
        Else
            ToolTip1.SetToolTip(Me.ButtonSetDrive, "Choose the controller/driver to be used")
            ToolTip1.SetToolTip(Me.ButtonSetStage, "Choose the stages to be used")
            ToolTip1.SetToolTip(Me.ButtonSetPC, "Perform the communication settings")
            ToolTip1.SetToolTip(Me.ButtonTest, "Perform the communication")
            ToolTip1.SetToolTip(Me.ButtonControl, "Display the stage control screen")
            ToolTip1.SetToolTip(Me.ButtonTerminal, "Display the terminal screen")
            ToolTip1.SetToolTip(Me.ButtonProgram, "Display the program screen")
            ToolTip1.SetToolTip(Me.ButtonMemory, "Display the memory switch screen")
            ToolTip1.SetToolTip(Me.ButtonExcel, "Display the excel instruction screen")
        End If
    End Sub

    Private Sub MnuVersion_Click(sender As System.Object, e As System.EventArgs) Handles MnuVersion.Click
        ' Reads the assembly version, so the dialog shows whatever version the build carries.
        Dim versionString As String = My.Application.Info.Version.ToString

        MsgBox("BelmeZo Version " & versionString, MsgBoxStyle.Information)
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

End Class
