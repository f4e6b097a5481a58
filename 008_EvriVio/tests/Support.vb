' What the tests share: the EVNODOR-103 device stand-in (TCP and a serial link named COM1 in a folder of the test's own),
' the start window as the program opens it, and a watcher that closes the message boxes the code shows and answers the
' dialogs it waits on.
Imports System.Net.Sockets
Imports System.Text

Public NotInheritable Class Device
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "evnodor-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer
    ReadOnly Proc As Process
    Dim Client As TcpClient
    Dim Reader As StreamReader

    Public Shared Function Root() As String
        Dim r = Path.GetDirectoryName(GetType(Device).Assembly.Location)
        Do Until File.Exists(Path.Combine(r, "Directory.Build.props"))
            r = Path.GetDirectoryName(r)
        Loop
        Return r
    End Function

    Public Sub New(Optional model As String = "EVNODOR103", Optional extraPorts As String = "")
        Directory.CreateDirectory(Dir)
        Proc = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Root(), "bin", "DeviceStandIn.exe") & """ --model " & model &
                                                  " --tcp 0 " & extraPorts & " --serial """ & Path.Combine(Dir, "COM1") & """") With
                             {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim line As String = Proc.StandardOutput.ReadLine()
        Do While line IsNot Nothing AndAlso Not line.StartsWith("SERIAL")
            If line.StartsWith("LISTEN ") AndAlso Port = 0 Then Port = Integer.Parse(line.Substring(7))
            line = Proc.StandardOutput.ReadLine()
        Loop
        Assert.True(line IsNot Nothing, "the device stand-in did not start")
    End Sub

    ''' <summary>Asks the stand-in directly (over TCP, beside the program's own link) and returns its reply line.</summary>
    Public Function Ask(command As String) As String
        If Client Is Nothing Then
            Client = New TcpClient("127.0.0.1", Port) With {.ReceiveTimeout = 3000}
            Reader = New StreamReader(Client.GetStream(), Encoding.GetEncoding(28591))
        End If
        Dim bytes = Encoding.ASCII.GetBytes(command & vbCrLf)
        Client.GetStream().Write(bytes, 0, bytes.Length)
        Return Reader.ReadLine()
    End Function

    ''' <summary>The logical position of an axis (1-3), once every axis is at rest.</summary>
    Public Function Position(axis As Integer) As Long
        Dim until = Now.AddSeconds(10)
        Do While Ask("!:") <> "0,0,0" AndAlso Now < until
            Threading.Thread.Sleep(20)
        Loop
        Return Long.Parse(Ask("Q:").Split(","c)(axis - 1))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Client IsNot Nothing Then Client.Close()
        Proc.StandardInput.Close()
        If Not Proc.WaitForExit(5000) Then Proc.Kill()
        Try
            Directory.Delete(Dir, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>One test's session: a fresh stand-in, the start window loaded, the serial port COM1 in the stand-in's folder.</summary>
Public MustInherit Class Session
    Implements IDisposable

    Protected Dev As Device
    Protected ReadOnly Start As frmStart
    ''' <summary>Texts of the message boxes the code showed (each closed at once).</summary>
    Protected ReadOnly Messages As New List(Of String)
    ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ReadOnly Watcher As New Timer With {.Interval = 100}

    Protected Sub New(Optional model As String = "EVNODOR103", Optional extraPorts As String = "")
        Dev = New Device(model, extraPorts)
        Environment.CurrentDirectory = Dev.Dir
        mdlControl.Act_Flg = False : mdlControl.WR_Move_Stp = False : mdlControl.WR_Stp = False
        mdlRS232C.TerminalEnd_Flg = False
        AddHandler Watcher.Tick, AddressOf Watch
        Watcher.Start()
        Start = Global.EvriVio.My.MyProject.Forms.frmStart
        Start.Show()
        Application.DoEvents()
        mdlCommon.RSobj.TimeOut = 3
    End Sub

    ''' <summary>Runs act on the next shown form of type T (a dialog the code opens and waits on).</summary>
    Protected Sub [When](Of T As Form)(act As Action(Of T))
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T))))
    End Sub

    ''' <summary>Types text into the next input box the code shows and presses its OK.</summary>
    Protected Sub AnswerInputBox(text As String)
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any(),
            Sub(f)
                f.Controls.OfType(Of TextBox)().First().Text = text
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End Sub))
    End Sub

    ''' <summary>Types a full path into the next file dialog the code shows and presses its Open/Save.</summary>
    Protected Sub AnswerFileDialog(file As String)
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().FullName.Contains("DialogForm"),
            Sub(f)
                f.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = file
                Dim b = f.Controls.OfType(Of Button)().First(Function(x) x.Text = "Open" OrElse x.Text = "Save")
                Fire(b)
            End Sub))
    End Sub

    Private Sub Watch(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If f.GetType().FullName.Contains("MessageBox") Then
                Messages.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
                    Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f))))
                f.Close()
                Return
            End If
            Dim i = Answers.FindIndex(Function(a) a.Key(f))
            If i >= 0 Then
                Dim act = Answers(i).Value
                Answers.RemoveAt(i)
                ' Run through the dialog's own message loop: Mono ticks no timer inside a tick, so a message box
                ' the action brings up can still be closed by the watcher.
                f.BeginInvoke(New Action(Sub() act(f)))
                Return
            End If
        Next
    End Sub

    ''' <summary>The connect test as the start window's Test button runs it; True when the link answered as EVNODOR-103.</summary>
    Protected Function ConnectTest() As Boolean
        [When](Of frmTest)(Sub(f)
                               Raise(f, "TestCommand_Click")
                               Raise(f, "OKButton_Click")
                           End Sub)
        Raise(Start, "ButtonTest_Click")
        Return mdlCommon.std_IsTestable
    End Function

    ''' <summary>The stage window as the start's Control button opens it (after a connect test), but modeless.</summary>
    Friend Function OpenStage() As frmMain
        Assert.True(ConnectTest(), "connect failed: " & String.Join("; ", Messages))
        Dim main = Global.EvriVio.My.MyProject.Forms.frmMain
        main.Show()
        Return main
    End Function

    Public Shared Function Invoke(o As Object, name As String, ParamArray args As Object()) As Object
        Return o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Function

    ''' <summary>Calls an event handler of the form as the control's event does (sender, args).</summary>
    Public Shared Sub Raise(o As Object, handler As String, Optional sender As Object = Nothing, Optional args As EventArgs = Nothing)
        Dim m = o.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If args Is Nothing Then
            args = If(m.GetParameters()(1).ParameterType Is GetType(MouseEventArgs), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), EventArgs.Empty)
        End If
        m.Invoke(o, New Object() {If(sender, o), args})
    End Sub

    ''' <summary>Raises a control's own event (Click, MouseDown, MouseUp) as a user's press does, through whatever the code joined to it.</summary>
    Public Shared Sub Fire(c As Control, Optional onEvent As String = "OnClick")
        Dim args As EventArgs = If(onEvent.StartsWith("OnMouse"), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), EventArgs.Empty)
        GetType(Control).GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {args})
    End Sub

    ''' <summary>Runs act after ms milliseconds, while the code under test pumps messages.</summary>
    Protected Shared Sub After(ms As Integer, act As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               act()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Pumps messages until cond holds or ms pass.</summary>
    Protected Shared Function PumpUntil(cond As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim until = Now.AddMilliseconds(ms)
        Do Until cond() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return cond()
    End Function

    Protected Shared Function Lit(l As Label) As Boolean
        Return ColorTranslator.ToOle(l.BackColor) <> ColorTranslator.ToOle(ColorTranslator.FromOle(&H8000000F))
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Watcher.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' The closed dialogs the program keeps as default instances go too, not left to the finalizer.
        Dim forms = Global.EvriVio.My.MyProject.Forms
        For Each fld In forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).
                Where(Function(x) GetType(Form).IsAssignableFrom(x.FieldType))
            Dim f = CType(fld.GetValue(forms), Form)
            If f IsNot Nothing Then f.Dispose()
        Next
        mdlRS232C.SGClose()
        mdlCommon.std_IsTestable = False
        mdlCommon.Interface_Renamed = 1
        Dev.Dispose()
    End Sub
End Class
