' What the tests share: the PGC-04 device stand-in (TCP and a serial link in a folder of the test's own), the start
' window as the program opens it, and a watcher that closes the message boxes the code shows and answers its dialogs.

Public NotInheritable Class Device
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "pgc04-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer
    ReadOnly Proc As Process
    Dim Client As TcpClient
    Dim Reader As StreamReader

    Public Sub New(Optional model As String = "PGC04", Optional extraPorts As String = "")
        Dim root = Path.GetDirectoryName(GetType(Device).Assembly.Location)
        Do Until File.Exists(Path.Combine(root, "Directory.Build.props"))
            root = Path.GetDirectoryName(root)
        Loop
        Directory.CreateDirectory(Dir)
        Proc = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(root, "bin", "DeviceStandIn.exe") & """ --model " & model &
                                                  " --tcp 0 " & extraPorts & " --serial """ & Path.Combine(Dir, "COM1") & """") With
                             {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim line As String = Proc.StandardOutput.ReadLine()
        Do While line IsNot Nothing AndAlso Not line.StartsWith("SERIAL")
            If line.StartsWith("LISTEN ") AndAlso Port = 0 Then Port = Integer.Parse(line.Substring(7))
            line = Proc.StandardOutput.ReadLine()
        Loop
        Assert.True(line IsNot Nothing, "the device stand-in did not start")
    End Sub

    ''' <summary>Asks the stand-in directly (over TCP, beside the program's link) and returns its reply line.</summary>
    Public Function Ask(command As String) As String
        If Client Is Nothing Then
            Client = New TcpClient("127.0.0.1", Port) With {.ReceiveTimeout = 3000}
            Reader = New StreamReader(Client.GetStream(), Encoding.GetEncoding(28591))
        End If
        Dim bytes = Encoding.ASCII.GetBytes(command & vbCrLf)
        Client.GetStream().Write(bytes, 0, bytes.Length)
        Return Reader.ReadLine()
    End Function

    ''' <summary>Asks and reads reply lines up to the one holding endMark, joined by "|".</summary>
    Public Function AskLines(command As String, endMark As String) As String
        Dim lines As New List(Of String) From {Ask(command)}
        Do Until lines.Last().Contains(endMark)
            lines.Add(Reader.ReadLine())
        Loop
        Return String.Join("|", lines)
    End Function

    ''' <summary>The logical position of an axis (1-4) the stand-in reports, once every axis is at rest.</summary>
    Public Function Position(axis As Integer) As Long
        Dim q = Ask("Q:")
        Dim until = Now.AddSeconds(10)
        Do While q.EndsWith("B") AndAlso Now < until
            Threading.Thread.Sleep(20)
            q = Ask("Q:")
        Loop
        Return Long.Parse(q.Substring((axis - 1) * 11, 10).Trim())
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

''' <summary>One test's session: a fresh stand-in, the start window loaded, the serial port in the stand-in's folder.</summary>
Public MustInherit Class Session
    Implements IDisposable

    Protected Dev As Device
    Protected ReadOnly Start As frmStart
    ''' <summary>Texts of the message boxes the code showed (each closed at once).</summary>
    Protected ReadOnly Messages As New List(Of String)
    ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ReadOnly Watcher As New Timer With {.Interval = 100}

    Protected Sub New(Optional model As String = "PGC04", Optional extraPorts As String = "")
        Dev = New Device(model, extraPorts)
        Environment.CurrentDirectory = Dev.Dir
        mdlControl.Act_Flg = False : mdlControl.WR_Move_Stp = False : mdlControl.WR_Stp = False
        mdlRS232C.TerminalEnd_Flg = False
        AddHandler Watcher.Tick, AddressOf Watch
        Watcher.Start()
        Start = New frmStart()
        Start.Show()
        mdlCommon.Language = False
        mdlCommon.RSobj.TimeOut = 3
        mdlCommon.LANobj.Host = "127.0.0.1"
        mdlCommon.LANobj.PortNum = Dev.Port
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
                After(10, Sub() act(f))                        ' off this tick, so a dialog it opens gets answered too
                Return
            End If
        Next
    End Sub

    ''' <summary>The stage window as the start's Stage button opens it (connect test first), but modeless.</summary>
    Friend Function OpenStage() As frmMain
        Assert.True(CBool(Invoke(Start, "LinkReady")), "connect failed: " & String.Join("; ", Messages))
        Dim main = Global.PGC04Sample.My.MyProject.Forms.frmMain
        main.Show()
        Return main
    End Function

    Public Shared Function [Get](Of T)(o As Object, name As String) As T
        Return CType(o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o), T)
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

    ''' <summary>Runs act on the UI thread after ms milliseconds, while the code under test pumps messages. It is posted, not
    ''' a timer tick: Mono fires no timer while another timer's tick runs.</summary>
    Protected Sub After(ms As Integer, act As Action)
        Dim t As Threading.Timer = Nothing
        t = New Threading.Timer(Sub()
                                    t.Dispose()
                                    Try
                                        Start.BeginInvoke(act)
                                    Catch ex As Exception                ' the test has ended
                                    End Try
                                End Sub, Nothing, ms, Threading.Timeout.Infinite)
        Pending.Add(t)
    End Sub
    ReadOnly Pending As New List(Of Threading.Timer)

    ''' <summary>Pumps messages until cond holds or ms pass.</summary>
    Protected Shared Function PumpUntil(cond As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim until = Now.AddMilliseconds(ms)
        Do Until cond() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return cond()
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Watcher.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        mdlRS232C.SGClose()
        mdlCommon.std_IsTestable = False
        Dev.Dispose()
    End Sub
End Class
