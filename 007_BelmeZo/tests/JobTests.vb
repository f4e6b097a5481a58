' One test a job of the main window, each from the program's start (/MID=45) against the TORVORIO-02A stand-in.
Imports System.ComponentModel

Public Class JobTests
    Inherits Session

    <Fact>
    Public Sub ChooseModel_RefreshesTheModelAndStageLabels()
        Assert.Equal("TORVORIO-02A", Main.LabelDrive.Text)
        ValteFenMode = False
        Main.LabelDrive.Text = ""
        Main.ButtonSetDrive.PerformClick()
        Assert.Equal("TORVORIO-02A", Main.LabelDrive.Text)
        Assert.StartsWith("1: ", Main.LabelStage.Text)
    End Sub

    <Fact>
    Public Sub ChooseStage_StoresTheStageAndTheUnitsOfAnAxis()
        [When](Of frmStage)(Sub(f)
                                f.RadioStage_Ax1_A_2.Checked = True
                                [When](Of frmPulseSet)(Sub(p)
                                                           p.ComboUnitType.SelectedIndex = 1
                                                           p.TextMovePerPulse.Text = "0.002"
                                                           p.ButtonOK.PerformClick()
                                                       End Sub)
                                f.ButtonSetmpp_Ax1.PerformClick()
                                f.ButtonOK.PerformClick()
                            End Sub)
        Main.ButtonSetStage.PerformClick()
        Assert.Equal(2S, StageType(1))
        Assert.Equal(1S, UnitType(1))
        Assert.Equal(0.002, MovePerPulse(1))
        Assert.StartsWith("1: " & StageStr(1), Main.LabelStage.Text)
    End Sub

    <Fact>
    Public Sub ChooseStage_KeepsADivideChosenForAnAxis()
        Dim failed As Boolean
        [When](Of frmStage)(Sub(f)
                                f.RadioStage_Ax1_A_2.Checked = True
                                [When](Of frmPulseSet)(Sub(p)
                                                           p.RadioPulseType_1.PerformClick()
                                                           p.TextDivide.Text = "4"
                                                           p.ButtonOK.PerformClick()
                                                       End Sub)
                                f.ButtonSetmpp_Ax1.PerformClick()
                                [When](Of frmPulseSet)(Sub(p)
                                                           Try
                                                               p.ButtonOK.PerformClick()   ' Set again, unchanged
                                                           Catch ex As Exception
                                                               failed = True
                                                               p.Close()
                                                           End Try
                                                       End Sub)
                                f.ButtonSetmpp_Ax1.PerformClick()
                                f.ButtonOK.PerformClick()
                            End Sub)
        Main.ButtonSetStage.PerformClick()
        Assert.False(failed)
        Assert.Equal(0S, PulseType(1))
        Assert.Equal(4S, UnitDivide(1))
    End Sub

    <Fact>
    Public Sub CommSettings_SetThePortAndTheLink()
        [When](Of CommDialog)(Sub(f)
                                  f.Spd4800.Checked = True
                                  f.DlmList.SelectedIndex = 1
                                  f.TimOut.Text = "3"
                                  f.OKButton.PerformClick()
                              End Sub)
        Main.ButtonSetPC.PerformClick()
        Assert.True(AlreadyComListIndexSelected)
        Assert.Equal("4800,N,8,1", Comm_Settings)
        Assert.Equal(vbCr, Comm_Delimiter)
        Assert.Equal(3S, Comm_Timeout)
        Assert.Equal(4800, Main.SerialPort1.BaudRate)
        Assert.Equal("COM1", Main.SerialPort1.PortName)
    End Sub

    <Fact>
    Public Sub LinkTest_PassesReadsTheDivisionAndOpensTheFunctions()
        Dev.Ask("S:11")
        Assert.True(LinkTest())
        Assert.Equal(1S, UnitDivide(1))
        Assert.Equal(2S, UnitDivide(2))
        Assert.Equal(1, Main.TabControl1.SelectedIndex)
        Assert.False(Main.ButtonSetPC.Enabled)
        Assert.Contains(Messages, Function(m) m.Contains("Divide was read"))
    End Sub

    <Fact>
    Public Sub LinkTest_ConnectAndDisconnectOpenAndCloseThePort()
        [When](Of CommDialog)(Sub(f) f.OKButton.PerformClick())
        Main.ButtonSetPC.PerformClick()
        Dim afterConnect, afterDisconnect As Boolean
        [When](Of TestDialog)(Sub(f)
                                  f.TestConnect_Click(f.TestConnect, EventArgs.Empty)
                                  afterConnect = Main.SerialPort1.IsOpen AndAlso std_IsTestable
                                  f.TestDisconnect_Click(f.TestDisconnect, EventArgs.Empty)
                                  afterDisconnect = Main.SerialPort1.IsOpen OrElse std_IsTestable
                                  f.OKButton.PerformClick()
                              End Sub)
        Main.ButtonTest.PerformClick()
        Assert.True(afterConnect)
        Assert.False(afterDisconnect)
    End Sub

    <Fact>
    Public Sub StageControl_MovesSetsZeroReturnsAndShowsThePosition()
        Assert.True(LinkTest())
        Dim seen As New List(Of Long), label As String = ""
        [When](Of AxisCtlForm)(Sub(f)
                                   f.TextBox_Move_0.Text = "250"
                                   Raise(f, "TextBox_Move_Validating", f.TextBox_Move_0, New CancelEventArgs())
                                   Fire(f.Button_Right_0)                  ' + 250
                                   seen.Add(Dev.Position(1))
                                   label = f.Label_Position_0.Text
                                   Fire(f.Button_Left_1)                   ' axis 2: - the default 100
                                   seen.Add(Dev.Position(2))
                                   Fire(f.Button_Set0_0)                   ' here is 0
                                   seen.Add(Dev.Position(1))
                                   Fire(f.Button_Right_0)
                                   Fire(f.Button_Return0_0)                ' back to 0
                                   seen.Add(Dev.Position(1))
                                   Fire(f.Button_Right_0)
                                   Fire(f.Button_Origin_0)                 ' to the mechanical origin
                                   seen.Add(Dev.Position(1))
                                   f.EndCmd.PerformClick()
                               End Sub)
        Main.ButtonControl.PerformClick()
        Assert.Equal({250L, -100L, 0L, 0L, 0L}, seen)
        Assert.Equal("250", label)
    End Sub

    <Fact>
    Public Sub StageControl_JogsWhileHeldAndStops()
        Assert.True(LinkTest())
        Dim fast, slow, stopped As Long, speedAfterSlow As String = ""
        [When](Of AxisCtlForm)(Sub(f)
                                   After(400, Sub() Fire(f.Button_RightFF_0, "OnMouseUp"))
                                   Fire(f.Button_RightFF_0, "OnMouseDown")
                                   fast = Dev.Position(1)
                                   After(400, Sub() Fire(f.Button_LeftF_0, "OnMouseUp"))
                                   Fire(f.Button_LeftF_0, "OnMouseDown")
                                   slow = fast - Dev.Position(1)
                                   speedAfterSlow = Dev.Ask("?:D1")
                                   f.TextBox_Move_0.Text = "100000"
                                   Raise(f, "TextBox_Move_Validating", f.TextBox_Move_0, New CancelEventArgs())
                                   Dim start = Dev.Position(1)
                                   After(400, Sub() Fire(f.Button_Stop_0))
                                   Fire(f.Button_Right_0)
                                   stopped = Dev.Position(1) - start
                                   f.EndCmd.PerformClick()
                               End Sub)
        Main.ButtonControl.PerformClick()
        Assert.InRange(fast, 500, 10000)          ' 5000 pulses/s for about 0.4 s
        Assert.InRange(slow, 200, 10000)
        Assert.Equal("S500F5000R200", speedAfterSlow)
        Assert.InRange(stopped, 500, 10000)
        Assert.Equal("R", Dev.Ask("!:"))
    End Sub

    <Fact>
    Public Sub StageControl_SpeedDialogSetsTheAxisSpeed()
        Assert.True(LinkTest())
        Dim shown As String = ""
        [When](Of AxisCtlForm)(Sub(f)
                                   [When](Of frmSpeed)(Sub(s)
                                                           s.TextSpeed.Text = "2000"
                                                           Raise(s, "TextSpeed_Validating", s.TextSpeed, New CancelEventArgs())
                                                           s.ButtonOK.PerformClick()
                                                       End Sub)
                                   Fire(f.Button_Speed_1)
                                   shown = f.Label_Speed_1.Text
                                   f.EndCmd.PerformClick()
                               End Sub)
        Main.ButtonControl.PerformClick()
        Assert.Equal("2000", shown)
        Assert.Matches("^S\d+F2000R\d+$", Dev.Ask("?:D2"))
        Assert.Equal("S200F2000R200", Dev.Ask("?:D2"))      ' the minimum is a tenth, as the slider sets it
        Assert.Equal("S500F5000R200", Dev.Ask("?:D1"))
    End Sub

    <Fact>
    Public Sub Terminal_SendsALineAndShowsTheReply()
        Assert.True(LinkTest())
        Dim shown As String = ""
        [When](Of TerminalForm)(Sub(f)
                                    f.SendText.Text = "?:N"
                                    After(600, Sub()
                                                   shown = f.TemTextBox.Text
                                                   f.Command1.PerformClick()
                                               End Sub)
                                    Raise(f, "SendText_KeyDown", f.SendText, New KeyEventArgs(Keys.Enter))
                                End Sub)
        Main.ButtonTerminal.PerformClick()
        Assert.Equal("?:N" & vbCrLf & "TORVORIO-02B" & vbCrLf, shown)
    End Sub

    <Fact>
    Public Sub Terminal_ShowsRepliesAgainAfterAFailedSend()
        Assert.True(LinkTest())
        Dim shown As String = "", terminal As Form = Nothing
        [When](Of TerminalForm)(Sub(f)
                                    terminal = f
                                    Main.SerialPort1.Close()
                                    f.MultiSend(0, "?:N")                ' the line is lost: this send fails
                                    Main.SerialPort1.Open()
                                    f.SendText.Text = "?:N"
                                    After(600, Sub()
                                                   shown = f.TemTextBox.Text
                                                   f.Command1.PerformClick()
                                               End Sub)
                                    Raise(f, "SendText_KeyDown", f.SendText, New KeyEventArgs(Keys.Enter))
                                End Sub)
        Main.ButtonTerminal.PerformClick()
        terminal.Dispose()
        Assert.EndsWith("?:N" & vbCrLf & "TORVORIO-02B" & vbCrLf, shown)
    End Sub

    <Fact>
    Public Sub Setup_ReadsEditsWritesAndKeepsAFile()
        Assert.True(LinkTest())
        Dim file = Path.Combine(Dev.Dir, "setup.csv")
        Dim read, reloaded As String
        [When](Of frmMemorySw)(Sub(f)
                                   f.CmdLoadMemorySw.PerformClick()
                                   read = f.DGVMem(2, 0).Value & " " & f.DGVMem(2, 1).Value & " " & f.DGVMem(2, 14).Value
                                   f.DGVMem.CurrentCell = f.DGVMem(2, 1)
                                   Raise(f, "DGVMem_CellClick", f.DGVMem, New DataGridViewCellEventArgs(2, 1))
                                   f.CmbInput.SelectedIndex = 1             ' direction of axis 1: NEG
                                   f.CmdSaveMemorySw.PerformClick()
                                   AnswerFileDialog(f.SaveFileDialog1, file)
                                   f.mnuFileSave.PerformClick()
                                   f.DGVMem(2, 1).Value = ""
                                   AnswerFileDialog(f.OpenFileDialog1, file)
                                   f.mnuFileOpen.PerformClick()
                                   reloaded = f.DGVMem(2, 1).Value
                                   f.Close()
                               End Sub)
        Main.ButtonMemory.PerformClick()
        Assert.Equal("B POS 500", read)
        Assert.Equal("1", Dev.Ask("?:DR1"))
        Assert.Equal("0", Dev.Ask("?:DR2"))
        Assert.Equal("NEG", reloaded)
        Assert.Equal("[Setup]", IO.File.ReadAllLines(file)(0))
    End Sub

    <Fact>
    Public Sub Version_ShowsTheProgramVersion()
        Main.MnuVersion.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("BelmeZo Version " & GetType(MainForm).Assembly.GetName().Version.ToString()))
    End Sub
End Class

Public Class JapaneseTests
    Inherits Session

    Public Sub New()
        MyBase.New("/JP /MID=45")
    End Sub

    <Fact>
    Public Sub JP_ShowsTheJapaneseTexts()
        Assert.Equal(0, GlobalVariables.ResId)
        Assert.Equal("終了", Main.FileEnd.Text)
        Assert.Equal("設定", Main.ButtonMemory.Text)
        Assert.Equal("ｽﾃｯﾌﾟ1  機種選択", Main.GroupBoxType.Text)
    End Sub
End Class

Public Class StoredControllerTests
    Inherits Session

    Public Sub New()
        MyBase.New("/DEBUG")
    End Sub

    <Fact>
    Public Sub Start_WithAnOptionButNoIdUsesTheStoredController()
        Assert.Equal(CShort(GetSetting("BelmeZo", "IniData", "Controller", 23)), Controller)
        Assert.NotEqual("", Main.LabelDrive.Text)
        Assert.Equal(ControllerStr, Main.LabelDrive.Text)
    End Sub
End Class
