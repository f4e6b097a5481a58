' What the tests share: the TORVORIO-02A device stand-in (a serial link COM1 in a folder of the test's own, made the
' current folder because the program opens "COM1" there, and TCP to ask it directly), the main window loaded as the
' program starts it, and a watcher that closes the message boxes the code shows and acts on the dialogs it waits on.
Imports System.Net.Sockets
Imports System.Text

Public NotInheritable Class Device
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "torvorio-" & Guid.NewGuid().ToString("N"))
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

    Public Sub New(Optional model As String = "TORVORIO02A")
        Directory.CreateDirectory(Dir)
        Proc = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Root(), "bin", "DeviceStandIn.exe") & """ --model " & model &
                                                  " --tcp 0 --serial """ & Path.Combine(Dir, "COM1") & """") With
                             {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim line As String = Proc.StandardOutput.ReadLine()
        Do While line IsNot Nothing AndAlso Not line.StartsWith("SERIAL")
            If line.StartsWith("LISTEN ") AndAlso Port = 0 Then Port = Integer.Parse(line.Substring(7))
            line = Proc.StandardOutput.ReadLine()
        Loop
        Assert.True(line IsNot Nothing, "the device stand-in did not start")
    End Sub

    ''' <summary>Asks the stand-in directly over TCP, beside the program's own link, and returns its reply line.</summary>
    Public Function Ask(command As String) As String
        If Client Is Nothing Then
            Client = New TcpClient("127.0.0.1", Port) With {.ReceiveTimeout = 3000}
            Reader = New StreamReader(Client.GetStream(), Encoding.GetEncoding(28591))
        End If
        Dim bytes = Encoding.ASCII.GetBytes(command & vbCrLf)
        Client.GetStream().Write(bytes, 0, bytes.Length)
        Return Reader.ReadLine()
    End Function

    ''' <summary>The logical position of axis 1 or 2 as Q: reports it.</summary>
    Public Function Position(axis As Integer) As Long
        Return Long.Parse(Ask("Q:").Split(","c)(axis - 1).Trim())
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

''' <summary>One test's session: a fresh stand-in and the main window loaded from the given command line.</summary>
Public MustInherit Class Session
    Implements IDisposable

    Protected Dev As Device
    Friend Main As MainForm
    ''' <summary>Texts of the message boxes the code showed (each closed at once).</summary>
    Protected ReadOnly Messages As New List(Of String)
    ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ReadOnly Watcher As New Timer With {.Interval = 100}

    Protected Sub New(Optional commandLine As String = "/MID=45", Optional model As String = "TORVORIO02A")
        Dev = New Device(model)
        Environment.CurrentDirectory = Dev.Dir
        SetCommandLine(commandLine)
        std_IsTestable = False : Act_Flg = False : WR_Move_Stp = False : WR_Stp = False : WR_Doing = False
        AlreadyComListIndexSelected = False
        AddHandler Watcher.Tick, AddressOf Watch
        Watcher.Start()
        Main = Global.BelmeZo.My.MyProject.Forms.MainForm
        Main.Show()
        Application.DoEvents()
        Comm_Timeout = 2
    End Sub

    ''' <summary>
    ''' MainForm_Load reads the program's command line with Command(), which in a test is the runner's own. Mono's VB
    ''' runtime builds Command() from the process arguments through one cached converter; pointing it at ours makes
    ''' Command() return the given line, as when the launcher starts the program with it.
    ''' </summary>
    Shared Sub SetCommandLine(line As String)
        Dim closure = GetType(Microsoft.VisualBasic.Interaction).Assembly.GetType("Microsoft.VisualBasic.OnMono+_Closure$__")
        Dim first = Environment.GetCommandLineArgs()(1)
        closure.GetField("$I8-0", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).
            SetValue(Nothing, New Converter(Of String, String)(Function(a) If(a = first, line, "")))
        Assert.Equal(line, Trim(Microsoft.VisualBasic.Interaction.Command()))
    End Sub

    ''' <summary>Runs act on the next shown form of type T (a dialog the code opens and waits on).</summary>
    Protected Sub [When](Of T As Form)(act As Action(Of T))
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T))))
    End Sub

    ''' <summary>Answers the next file dialog with a path, as a user typing the name and pressing its OK.</summary>
    Protected Sub AnswerFileDialog(dialog As FileDialog, fileName As String)
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f.GetType().FullName.Contains("CommonDialog+DialogForm"),
            Sub(f)
                Dim field = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
                CType(field("fileNameComboBox"), ComboBox).Text = fileName
                CType(field("openSaveButton"), Button).PerformClick()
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
                ' Run from the form's message queue, not inside this tick: Mono ticks no timer again while its own
                ' handler runs, and the act may open message boxes that this watcher has to close.
                f.BeginInvoke(Sub() act(f))
                Return
            End If
        Next
    End Sub

    ''' <summary>Step 3 and step 4 as a user does them: the comm settings confirmed, then the link test's command test.</summary>
    Protected Function LinkTest() As Boolean
        [When](Of CommDialog)(Sub(f) f.OKButton.PerformClick())
        Main.ButtonSetPC.PerformClick()
        [When](Of TestDialog)(Sub(f)
                                  f.TestCommand.PerformClick()
                                  f.OKButton.PerformClick()
                              End Sub)
        Main.ButtonTest.PerformClick()
        Return std_IsTestable
    End Function

    ''' <summary>Calls an event handler of the form as the control's event does (sender, args).</summary>
    Public Shared Sub Raise(o As Object, handler As String, sender As Object, args As EventArgs)
        o.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, New Object() {sender, args})
    End Sub

    ''' <summary>Raises a control's own event (OnClick, OnMouseDown, OnMouseUp) as a user's press does, through whatever the code joined to it.</summary>
    Public Shared Sub Fire(c As Control, Optional onEvent As String = "OnClick")
        Dim args As EventArgs = If(onEvent.StartsWith("OnMouse"), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), EventArgs.Empty)
        GetType(Control).GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {args})
    End Sub

    ''' <summary>Clicks the middle of a control with the X server's mouse, as a user does (focus moves and validation
    ''' runs); the click arrives once the caller returns to the message loop.</summary>
    Protected Shared Sub MouseClick(c As Control)
        Dim p = c.PointToScreen(New Drawing.Point(c.Width \ 2, c.Height \ 2))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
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

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Watcher.Dispose()
        ' Disposing raises no FormClosed, so MainForm's End does not run.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        SGClose()
        std_IsTestable = False
        Dev.Dispose()
    End Sub
End Class
