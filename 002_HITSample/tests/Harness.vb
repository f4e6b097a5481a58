Imports System.IO
Imports System.Reflection

''' <summary>
''' Starts the HIT-M device stand-in for a test and drives the program's modal dialogs and message
''' boxes from a timer, so no test waits on a person.
''' </summary>
Public Class Device
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly Folder As String
    Private ReadOnly Proc As Process

    Public Shared ReadOnly Property Root As String
        Get
            Dim d = Path.GetDirectoryName(GetType(Device).Assembly.Location)
            Do Until File.Exists(Path.Combine(d, "Directory.Build.props"))
                d = Path.GetDirectoryName(d)
            Loop
            Return d
        End Get
    End Property

    ''' <summary>serial: also link a pty as COM1 in a fresh folder, which becomes the current folder.</summary>
    Public Sub New(Optional serial As Boolean = False, Optional extraPort As Integer = 0, Optional model As String = "HITM")
        Folder = Path.Combine(Path.GetTempPath(), "hit" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Folder)
        Dim args = Path.Combine(Root, "bin", "DeviceStandIn.exe") & " --model " & model & " --tcp 0"
        If extraPort <> 0 Then args &= " --tcp " & extraPort
        If extraPort = 9999 Then args &= " --tcp 9004"
        If serial Then args &= " --serial " & Path.Combine(Folder, "COM1")
        Proc = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim wanted = If(serial, "SERIAL ", If(extraPort = 9999, "LISTEN 9004", If(extraPort <> 0, "LISTEN " & extraPort, "LISTEN ")))
        Do
            Dim l = Proc.StandardOutput.ReadLine()
            If l Is Nothing Then Throw New Exception("device stand-in did not start")
            If l.StartsWith("LISTEN ") AndAlso Port = 0 Then Port = CInt(l.Substring(7))
            If l.StartsWith(wanted) Then Exit Do
        Loop
        If serial Then Directory.SetCurrentDirectory(Folder)
    End Sub

    ''' <summary>Points the program's RS-232C link at the stand-in's COM1 (the current folder).</summary>
    Public Sub UseSerial()
        Interface_Renamed = 1
        RSobj.CommPort = 1
    End Sub

    ''' <summary>Points the program's LAN link at the stand-in.</summary>
    Public Sub UseLan()
        Interface_Renamed = 3
        LAN_RemoteHost = "127.0.0.1" : LAN_RemotePort = Port
        LANobj.Host = LAN_RemoteHost : LANobj.PortNum = Port
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            SGClose()
        Catch
        End Try
        Try
            Proc.StandardInput.Close()
            If Not Proc.WaitForExit(3000) Then Proc.Kill()
        Catch
        End Try
    End Sub
End Class

''' <summary>Acts on dialogs while the code under test waits in a modal loop.</summary>
Public Class Dialogs
    Implements IDisposable

    ''' <summary>A small folder of its own for the files the tests choose in a file dialog (a dialog on the
    ''' crowded temp folder takes long to list it).</summary>
    Public Shared ReadOnly Files As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "hit-files-" & Guid.NewGuid().ToString("N").Substring(0, 8))).FullName
    ''' <summary>Texts of the message boxes closed so far.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>What the dialog actions threw; Dispose throws the first.</summary>
    Public ReadOnly Errors As New List(Of Exception)
    Private ReadOnly Tick As New Timer With {.Interval = 50}
    Private ReadOnly Actions As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly Done As New HashSet(Of Form)

    Public Sub New()
        AddHandler Tick.Tick, AddressOf OnTick
        Tick.Start()
    End Sub

    ''' <summary>Runs action on the first form of type T that shows, then closes it.</summary>
    Public Sub OnShown(Of T As Form)(action As Action(Of T))
        Actions.Add(New KeyValuePair(Of String, Action(Of Form))(GetType(T).Name, Sub(f) action(CType(f, T))))
    End Sub

    ''' <summary>Answers the next open or save file dialog with the given path.</summary>
    Public Sub FileDialog(fileName As String)
        Actions.Add(New KeyValuePair(Of String, Action(Of Form))("DialogForm", Sub(f)
            Dim box = AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            box.Text = fileName
            CType(f.AcceptButton, Button).PerformClick()
        End Sub))
    End Sub

    ''' <summary>Answers the next input box (any other dialog with a text box) with text.</summary>
    Public Sub OnInput(text As String)
        Actions.Add(New KeyValuePair(Of String, Action(Of Form))("*", Sub(f)
            AllControls(f).OfType(Of TextBox)().First().Text = text
            CType(f.AcceptButton, Button).PerformClick()
        End Sub))
    End Sub

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Sub OnTick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Done.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Done.Add(f)
                Messages.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).
                    Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                f.Close()
                Continue For
            End If
            Dim i = Actions.FindIndex(Function(a) a.Key = f.GetType().Name OrElse
                (a.Key = "*" AndAlso f.GetType().Assembly IsNot GetType(frmStart).Assembly AndAlso AllControls(f).OfType(Of TextBox)().Any()))
            If i < 0 Then Continue For
            ' Acts only once the form's Load has finished and it has been shown.
            Dim shown = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
            If shown IsNot Nothing AndAlso Not CBool(shown.GetValue(f)) Then Continue For
            Dim act = Actions(i).Value
            Actions.RemoveAt(i)
            Done.Add(f)
            ' A form shown again (a default instance, a file dialog used twice) is acted on again.
            AddHandler f.VisibleChanged, Sub() If Not f.Visible Then Done.Remove(f)
            ' A timer does not tick again while its own tick runs, so a fresh one serves the
            ' dialogs the action opens.
            Dim nested As New Timer With {.Interval = 50}
            AddHandler nested.Tick, AddressOf OnTick
            nested.Start()
            Try
                act(f)
            Catch ex As Exception
                Errors.Add(ex)
            Finally
                nested.Dispose()
                If f.Visible AndAlso f.GetType().Name <> "DialogForm" Then f.Close()
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Stop()
        Tick.Dispose()
        If Errors.Count > 0 Then Throw New Exception("dialog action failed", Errors(0))
    End Sub
End Class

''' <summary>Ways in to the program the way a user gets there.</summary>
Friend Module Drive
    Public ReadOnly Property Start As frmStart
        Get
            Return Global.HITSample.My.MyProject.Forms.frmStart
        End Get
    End Property

    ''' <summary>Shows the start form as a fresh start leaves it: disconnected, on the Settings tab.</summary>
    Public Sub Disconnected()
        Start.Show()
        SGClose()
        InitCtlSetting()
        InitHITMode()
        Start.TabControl1.SelectedIndex = 0
        std_IsTestable = False
        Start.ButtonSetPC.Enabled = True
        Start.ButtonSetStage.Enabled = True
    End Sub

    ''' <summary>Shows the start form, points Step 3 at the stand-in over LAN (or RS-232C, COM1) with the
    ''' program's own time-outs and passes Step 4.</summary>
    Public Sub Connect(dev As Device, d As Dialogs, Optional serial As Boolean = False)
        Disconnected()
        d.OnShown(Of frmComm)(Sub(c)
                                  If serial Then
                                      c.RadioButtonIF_0.PerformClick()
                                      d.OnShown(Of RS232C_Settings)(Sub(r)
                                                                        r.TextCommPort.Text = "1"
                                                                        r.RSOKButton.PerformClick()
                                                                    End Sub)
                                  Else
                                      c.RadioButtonIF_1.PerformClick()
                                      d.OnShown(Of frmLAN)(Sub(l)
                                                               l.TextHost.Text = "127.0.0.1"
                                                               l.TextPort.Text = CStr(dev.Port)
                                                               l.OKButton.PerformClick()
                                                           End Sub)
                                  End If
                                  c.ButtonSet.PerformClick()
                              End Sub)
        Start.ButtonSetPC.PerformClick()
        d.OnShown(Of frmTest)(Sub(t) t.TestCommand.PerformClick())
        Start.ButtonTest.PerformClick()
        Assert.True(std_IsTestable)
        d.Messages.Clear()
    End Sub

    ''' <summary>Opens Stage Control from the Functions tab and runs action in it.</summary>
    Public Sub InStageControl(d As Dialogs, action As Action(Of frmMain))
        d.OnShown(Of frmMain)(action)
        Start.ButtonControl.PerformClick()
    End Sub

    ''' <summary>Raises a protected event method of a control, as a mouse or key would.</summary>
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Runs action once, after ms milliseconds, from the message loop.</summary>
    Public Sub After(ms As Integer, action As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Pumps messages until done() or the time is up.</summary>
    Public Function WaitFor(done As Func(Of Boolean), Optional ms As Integer = 3000) As Boolean
        Dim limit = Now.AddMilliseconds(ms)
        Do Until done()
            If Now > limit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function
End Module
