Imports System.Reflection

' The part's jobs through its own forms as MainForm opens them, against the in-process stand-in of the ECC100 library.
' The test keeps a handle of its own on the controller to look at its state.
Public Class ECC100Tests
    Implements IDisposable

    Private ReadOnly Main As MainForm
    Private Device As Integer

    Public Sub New()
        Language = False
        InitCtlSetting()
        Main = New MainForm
        Main.Show()
        ECC_Function.ECC_Connect(0, Device)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of AxisCtlForm).ToList()
            f.Dispose()
        Next
        AxisCtl_Flg = False
        Main.Close()
        std_IsTestable = False
        ECC_Function.ECC_Close(Device)
        Environment.SetEnvironmentVariable("ECC100_DEVICES", Nothing)
    End Sub

    Private Shared Function Find(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Pump(ms As Integer)
        Dim until = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Runs open (which shows a modal dialog of type T) and works the dialog from a timer; the dialog is closed afterwards.
    Private Shared Sub Drive(Of T As Form)(open As Action, work As Action(Of T))
        Dim done = False
        Dim failure As Exception = Nothing
        Dim tick As New Timer With {.Interval = 100}
        AddHandler tick.Tick, Sub()
                                  Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                  If f Is Nothing OrElse done Then Return
                                  done = True
                                  tick.Stop()
                                  Try
                                      work(f)
                                  Catch ex As Exception
                                      failure = ex
                                  End Try
                                  If Not f.IsDisposed Then f.Close()
                              End Sub
        tick.Start()
        open()
        tick.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the dialog", failure)
        Assert.True(done)
    End Sub

    ' Runs act, closing each message box it shows; returns their count.
    Private Shared Function Messages(act As Action) As Integer
        Dim count = 0
        Dim tick As New Timer With {.Interval = 100}
        AddHandler tick.Tick, Sub()
                                  For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                      If f.GetType().Name.Contains("MessageBox") AndAlso f.Visible Then
                                          count += 1
                                          f.Close()
                                      End If
                                  Next
                              End Sub
        tick.Start()
        act()
        Pump(300)
        tick.Dispose()
        Return count
    End Function

    ' Presses a button and lets it go after ms; whileHeld runs just before it is let go.
    Private Shared Sub Hold(b As Button, ms As Integer, Optional whileHeld As Action = Nothing)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Dim tick As New Timer With {.Interval = ms}
        AddHandler tick.Tick, Sub()
                                  tick.Stop()
                                  whileHeld?.Invoke()
                                  GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {args})
                              End Sub
        tick.Start()
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {args})
        tick.Dispose()
    End Sub

    Private Sub Connect()
        Drive(Of frmTest)(AddressOf Main.ButtonTest.PerformClick, Sub(f) Find(Of Button)(f, "TestCommand").PerformClick())
        Assert.True(std_IsTestable)
    End Sub

    Private Function OpenControl() As AxisCtlForm
        Main.ButtonControl.PerformClick()
        Return Application.OpenForms.OfType(Of AxisCtlForm)().Single()
    End Function

    ' Presses the control window's End, which closes it.
    Private Shared Sub EndControl(ctl As AxisCtlForm)
        Find(Of Button)(ctl, "EndCmd").PerformClick()
        Assert.True(ctl.IsDisposed)
    End Sub

    ' Types a value into a box of the control window and sends it with the box's Set button.
    Private Shared Sub SetValue(ctl As AxisCtlForm, box As String, value As String, button As String)
        Find(Of TextBox)(ctl, box).Text = value
        ctl.ValidateChildren()
        Find(Of Button)(ctl, button).PerformClick()
    End Sub

    Private Function Pos(ax As Integer) As Integer
        Dim nm As Integer
        Assert.Equal(0, ECC_Function.ECC_getPosition(Device, ax, nm))
        Return nm
    End Function

    Private Function Frequency(ax As Integer) As Integer
        Dim v As Integer
        ECC_Function.ECC_controlFrequency(Device, ax, v, 0)
        Return v
    End Function

    <Fact>
    Public Sub ConnectTestShowsOkDisconnectShowsOffAndEndClosesTheDevice()
        Environment.SetEnvironmentVariable("ECC100_DEVICES", "0")
        Drive(Of frmTest)(AddressOf Main.ButtonTest.PerformClick,
                          Sub(f)
                              Find(Of Button)(f, "TestCommand").PerformClick()
                              Assert.True(Find(Of PictureBox)(f, "NGPicture").Visible)
                              Assert.False(Find(Of PictureBox)(f, "OKPicture").Visible)
                          End Sub)
        Assert.False(std_IsTestable)
        Environment.SetEnvironmentVariable("ECC100_DEVICES", "1")
        Drive(Of frmTest)(AddressOf Main.ButtonTest.PerformClick,
                          Sub(f)
                              Find(Of Button)(f, "TestCommand").PerformClick()
                              Assert.True(Find(Of PictureBox)(f, "OKPicture").Visible)
                              Assert.True(std_IsTestable)
                              Find(Of Button)(f, "ButtonDisconnect").PerformClick()
                              Assert.True(Find(Of PictureBox)(f, "OFFPicture").Visible)
                              Assert.False(Find(Of PictureBox)(f, "OKPicture").Visible)
                          End Sub)
        Assert.False(std_IsTestable)
        Assert.False(ECCObj.IO_Open_State)
        Connect()
        Assert.True(ECCObj.IO_Open_State)
        Main.ButtonEnd.PerformClick()
        Assert.False(ECCObj.IO_Open_State)
    End Sub

    <Fact>
    Public Sub StopSettingsOkStoresThemAndCancelKeepsThem()
        Connect()
        Dim ctl = OpenControl()
        Drive(Of CommDialog)(AddressOf Main.ButtonComm.PerformClick,
                             Sub(f)
                                 Find(Of RadioButton)(f, "RadioStopType_1").PerformClick()
                                 Assert.True(Find(Of TextBox)(f, "TxtStpTimeout").Enabled)
                                 Find(Of TextBox)(f, "TxtStpTimeout").Text = "30"
                                 Find(Of TextBox)(f, "TextRange").Text = "2.5"
                                 Find(Of Button)(f, "OKButton").PerformClick()
                             End Sub)
        Assert.Equal(1, WaitStopType)
        Assert.Equal(30, StpTimOut)
        Assert.Equal(2500, InPosition)
        EndControl(ctl)
        ctl = OpenControl()
        Drive(Of CommDialog)(AddressOf Main.ButtonComm.PerformClick,
                             Sub(f)
                                 Assert.True(Find(Of RadioButton)(f, "RadioStopType_1").Checked)
                                 Assert.Equal("2.5", Find(Of TextBox)(f, "TextRange").Text)
                                 Find(Of RadioButton)(f, "RadioStopType_2").PerformClick()
                                 Find(Of TextBox)(f, "TxtStpTimeout").Text = "99"
                                 ' Cancel closes at once, with no error box, even while a box holds no number.
                                 Find(Of TextBox)(f, "TextRange").Text = "abc"
                                 Dim shown = Messages(AddressOf Find(Of Button)(f, "CancelButton_Renamed").PerformClick)
                                 Dim stillOpen = f.Visible
                                 Find(Of TextBox)(f, "TextRange").Text = "1" ' so that a dialog left open can still close
                                 Assert.Equal(0, shown)
                                 Assert.False(stillOpen)
                             End Sub)
        Assert.Equal(1, WaitStopType)
        Assert.Equal(30, StpTimOut)
        EndControl(ctl)
    End Sub

    <Fact>
    Public Sub StageTypeNoneDisablesThatAxisInTheControlWindow()
        Connect()
        Dim ctl = OpenControl()
        Drive(Of frmStage)(AddressOf Main.ButtonStage.PerformClick,
                           Sub(f)
                               Find(Of RadioButton)(f, "RadioStage_Ax1_0").Checked = True
                               Find(Of Button)(f, "ButtonCancel").PerformClick()
                           End Sub)
        Assert.Equal(1S, StageType(0))
        EndControl(ctl)
        ctl = OpenControl()
        Drive(Of frmStage)(AddressOf Main.ButtonStage.PerformClick,
                           Sub(f)
                               Find(Of RadioButton)(f, "RadioStage_Ax2_0").Checked = True
                               Find(Of RadioButton)(f, "RadioStage_Ax3_3").Checked = True
                               Find(Of Button)(f, "ButtonOK").PerformClick()
                           End Sub)
        Assert.Equal(0S, StageType(1))
        Assert.Equal(3S, StageType(2))
        EndControl(ctl)
        ctl = OpenControl()
        Assert.True(Find(Of GroupBox)(ctl, "GroupBox_Axis_0").Enabled)
        Assert.False(Find(Of GroupBox)(ctl, "GroupBox_Axis_1").Enabled)
        Assert.True(Find(Of GroupBox)(ctl, "GroupBox_Axis_2").Enabled)
    End Sub

    <Fact>
    Public Sub SpeedAndAmplitudeReachTheirAxis()
        Connect()
        Dim ctl = OpenControl()
        Dim other = Frequency(0)
        SetValue(ctl, "Text_Speed_1", "4000", "Button_Speed_1")
        SetValue(ctl, "Text_Volt_1", "40", "Button_Volt_1")
        Assert.Equal(4000000, Frequency(1))
        Assert.Equal(other, Frequency(0))
        Dim mV As Integer
        ECC_Function.ECC_controlAmplitude(Device, 1, mV, 0)
        Assert.Equal(40000, mV)
        ' While a jog holds the axis, a setting sent or read is refused, and that is reported as a failure.
        Dim shown As Integer
        Dim results As New List(Of Boolean)
        Hold(Find(Of Button)(ctl, "Button_RightFF_1"), 400,
             Sub()
                 shown = Messages(Sub() SetValue(ctl, "Text_Speed_1", "3000", "Button_Speed_1"))
                 Dim ax = CType(GetType(AxisCtlForm).GetField("AxesCtl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ctl), IAxes())(1)
                 Dim v As Integer
                 results.AddRange({ax.SetAmplitude(30), ax.GetFrequency(v), ax.GetAmplitude(v), ax.ControlOutput(1)})
             End Sub)
        Assert.Equal(1, shown)
        Assert.Equal(4000000, Frequency(1))
        Assert.Equal({False, False, False, False}, results)
        ECC_Function.ECC_controlAmplitude(Device, 1, mV, 0)
        Assert.Equal(40000, mV)
    End Sub

    <Fact>
    Public Sub RelativeMovesSetZeroGoToZeroAndTheLiveDisplay()
        Connect()
        Dim ctl = OpenControl()
        ' A move refused while disconnected leaves the buttons working after the next connect.
        Drive(Of frmTest)(AddressOf Main.ButtonTest.PerformClick, Sub(f) Find(Of Button)(f, "ButtonDisconnect").PerformClick())
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        Connect()
        SetValue(ctl, "Text_Speed_0", "5000", "Button_Speed_0")
        Find(Of TextBox)(ctl, "TextBox_Move_0").Text = "20"
        ctl.ValidateChildren()
        Dim start = CInt(Pos(0) / 1000) * 1000
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        Assert.InRange(Pos(0), start + 20000 - InPosition, start + 20000 + InPosition)
        Find(Of Button)(ctl, "Button_Left_0").PerformClick()
        Assert.InRange(Pos(0), start - InPosition, start + InPosition)
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        Find(Of Button)(ctl, "Button_Set0_0").PerformClick()
        Assert.Equal(0, Pos(0))
        Assert.Equal("0", Find(Of Label)(ctl, "Label_Position_0").Text)
        Find(Of Button)(ctl, "Button_Left_0").PerformClick()
        Find(Of Button)(ctl, "Button_Left_0").PerformClick()
        Assert.InRange(Pos(0), -40000 - InPosition, -40000 + InPosition)
        Pump(500)
        Assert.Equal(CStr(Pos(0) / 1000), Find(Of Label)(ctl, "Label_Position_0").Text)
        Find(Of Button)(ctl, "Button_Return0_0").PerformClick()
        Assert.InRange(Pos(0), -InPosition, InPosition)
        Assert.True(Find(Of Button)(ctl, "Button_Right_0").Enabled)
    End Sub

    <Fact>
    Public Sub OriginPutsZeroOnTheReferenceMark()
        Connect()
        Dim ctl = OpenControl()
        SetValue(ctl, "Text_Speed_0", "5000", "Button_Speed_0")
        SetValue(ctl, "Text_Volt_0", "45", "Button_Volt_0")
        Find(Of Button)(ctl, "Button_Origin_0").PerformClick()
        Find(Of TextBox)(ctl, "TextBox_Move_0").Text = "50"
        ctl.ValidateChildren()
        Find(Of Button)(ctl, "Button_Left_0").PerformClick()
        Find(Of Button)(ctl, "Button_Set0_0").PerformClick()
        Dim mark As Integer
        ECC_Function.ECC_getReferencePosition(Device, 0, mark)
        Assert.InRange(mark, 50000 - InPosition, 50000 + InPosition)
        Find(Of Button)(ctl, "Button_Origin_0").PerformClick()
        ECC_Function.ECC_getReferencePosition(Device, 0, mark)
        Assert.Equal(0, mark)
        Assert.InRange(Pos(0), -InPosition, InPosition)
        Assert.Equal(1, ECCObj.ECC_ReferenceFlg(0))
        ' The final move to the mark ends as any move does: its approach is switched off.
        Dim approach As Integer
        ECC_Function.ECC_controlMove(Device, 0, approach, 0)
        Assert.Equal(0, approach)
    End Sub

    <Fact>
    Public Sub StepsGoBothWays()
        Connect()
        Dim ctl = OpenControl()
        SetValue(ctl, "Text_Volt_0", "30", "Button_Volt_0")
        Find(Of TextBox)(ctl, "TextBox_Step_0").Text = "3"
        ctl.ValidateChildren()
        Dim start = Pos(0)
        Find(Of Button)(ctl, "Button_Step_0").PerformClick()
        Assert.Equal(start + 900, Pos(0))
        Find(Of RadioButton)(ctl, "Radio_StepDirM_0").PerformClick()
        Find(Of Button)(ctl, "Button_Step_0").PerformClick()
        Assert.Equal(start, Pos(0))
        ' A step the controller fails (it is unplugged) shows its error and leaves the window working and polling.
        ECC_Function.ECC_Close(CInt(GetType(ECC_Class).GetField("ECC_Handle", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ECCObj)))
        Dim polling As Boolean
        Assert.Equal(1, Messages(Sub()
                                     Find(Of Button)(ctl, "Button_Step_0").PerformClick()
                                     polling = ctl.Timer1.Enabled
                                 End Sub))
        Assert.True(polling)
        Assert.True(Find(Of Button)(ctl, "Button_Right_0").Enabled)
    End Sub

    <Fact>
    Public Sub HoldToJogFastAndSlow()
        Connect()
        Dim ctl = OpenControl()
        SetValue(ctl, "Text_Speed_0", "100", "Button_Speed_0")
        SetValue(ctl, "Text_Volt_0", "30", "Button_Volt_0")
        ' A jog that starts inside the in-position window of the last move still runs until the button is let go.
        InPosition = 5000
        Find(Of TextBox)(ctl, "TextBox_Move_0").Text = "1"
        ctl.ValidateChildren()
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        Dim start = Pos(0)
        Hold(Find(Of Button)(ctl, "Button_RightFF_0"), 400)
        ' 100 Hz x 300 nm = 30 um/s: held 400 ms, it runs well past the first 250 ms.
        Assert.True(Pos(0) - start > 7500)
        Dim whileHeld As Integer
        start = Pos(0)
        Hold(Find(Of Button)(ctl, "Button_LeftF_0"), 400, Sub() whileHeld = Frequency(0))
        Assert.True(Pos(0) < start)
        Assert.Equal(50000, whileHeld)
        Assert.Equal(100000, Frequency(0))
        Pump(300)
        Dim stillPos = Pos(0)
        Pump(300)
        Assert.Equal(stillPos, Pos(0))
    End Sub

    <Fact>
    Public Sub StopEndsAMoveEarly()
        Connect()
        Dim ctl = OpenControl()
        SetValue(ctl, "Text_Speed_0", "1000", "Button_Speed_0")
        SetValue(ctl, "Text_Volt_0", "30", "Button_Volt_0")
        Find(Of TextBox)(ctl, "TextBox_Move_0").Text = "3000"
        ctl.ValidateChildren()
        Dim start = Pos(0)
        Dim tick As New Timer With {.Interval = 400}
        AddHandler tick.Tick, Sub()
                                  tick.Stop()
                                  Find(Of Button)(ctl, "Button_Stop_0").PerformClick()
                              End Sub
        tick.Start()
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        tick.Dispose()
        Dim moved = Pos(0) - start
        Assert.InRange(moved, 1, 1000000)
        Pump(300)
        Assert.Equal(start + moved, Pos(0))
        Assert.True(Find(Of Button)(ctl, "Button_Right_0").Enabled)
    End Sub

    <Fact>
    Public Sub ControlWindowBeforeAConnectTestReportsAxisEnabledError()
        Dim ctl As AxisCtlForm = Nothing
        Assert.Equal(1, Messages(Sub() ctl = OpenControl()))
        Assert.False(Find(Of GroupBox)(ctl, "GroupBox_Axis_0").Enabled)
        Assert.False(Find(Of GroupBox)(ctl, "GroupBox_Axis_2").Enabled)
    End Sub

    <Fact>
    Public Sub EntriesOutOfRangeAreRefused()
        Connect()
        Dim ctl = OpenControl()
        SetValue(ctl, "Text_Speed_0", "1200", "Button_Speed_0")
        SetValue(ctl, "Text_Volt_0", "30", "Button_Volt_0")
        For Each entry In {({"Text_Speed_0", "5001", "1200"}), ({"Text_Volt_0", "46", "30"}), ({"TextBox_Step_0", "0", "10"}), ({"TextBox_Move_0", "abc", "1000"})}
            Find(Of TextBox)(ctl, entry(0)).Text = entry(1)
            Assert.Equal(1, Messages(Sub() ctl.ValidateChildren()))
            Assert.Equal(entry(2), Find(Of TextBox)(ctl, entry(0)).Text)
        Next
        Assert.Equal(1200000, Frequency(0))
        Drive(Of CommDialog)(AddressOf Main.ButtonComm.PerformClick,
                             Sub(f)
                                 Find(Of TextBox)(f, "TextRange").Text = "11"
                                 Assert.Equal(1, Messages(Sub() Assert.False(f.ValidateChildren())))
                                 Find(Of TextBox)(f, "TextRange").Text = "1,000"
                                 Assert.Equal(1, Messages(Sub() Assert.False(f.ValidateChildren())))
                                 Find(Of TextBox)(f, "TextRange").Text = "1"
                             End Sub)
    End Sub

    <Fact>
    Public Sub MoveAmountTooLargeForATargetLeavesTheWindowWorking()
        Connect()
        Dim ctl = OpenControl()
        Find(Of TextBox)(ctl, "TextBox_Move_0").Text = "9999999999"
        ctl.ValidateChildren()
        Record.Exception(Sub() Find(Of Button)(ctl, "Button_Right_0").PerformClick())
        Assert.True(Find(Of Button)(ctl, "Button_Left_0").Enabled)
        Find(Of TextBox)(ctl, "TextBox_Move_0").Text = "5"
        ctl.ValidateChildren()
        Dim start = Pos(0)
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        Assert.True(Pos(0) > start)
    End Sub

    <Fact>
    Public Sub TimeoutWaitEndsAMoveThatNeverArrives()
        Connect()
        Dim ctl = OpenControl()
        SetValue(ctl, "Text_Volt_0", "0", "Button_Volt_0")
        WaitStopType = 1
        StpTimOut = 1
        Dim start = Pos(0)
        Dim began = Now
        Find(Of Button)(ctl, "Button_Right_0").PerformClick()
        Assert.InRange((Now - began).TotalSeconds, 0.9, 3)
        Assert.Equal(start, Pos(0))
        Dim approach As Integer
        ECC_Function.ECC_controlMove(Device, 0, approach, 0)
        Assert.Equal(0, approach)
        SetValue(ctl, "Text_Volt_0", "30", "Button_Volt_0")
    End Sub
End Class
