' Test support: the TORVOVIA device stand-in on a serial link in a temp folder (the program opens COM1 there),
' the program's module state through reflection, and driving the program's modal windows from a timer.
Friend Module Support

    Public ReadOnly App As Assembly = GetType(RendaTor.FrmStart).Assembly
    Private Device As Process
    Private DevicePort As Integer
    Public Folder As String

    ''' <summary>Starts the stand-in once (3 devices) with its link COM1 in a temp folder, which becomes the current folder.</summary>
    Public Sub StartDevice()
        If Device IsNot Nothing Then Return
        Dim root = Path.GetDirectoryName(App.Location)
        Do Until File.Exists(Path.Combine(root, "Directory.Build.props"))
            root = Path.GetDirectoryName(root)
        Loop
        Folder = Path.Combine(Path.GetTempPath(), "rendator-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(root, "bin", "DeviceStandIn.exe") & """ --model TORVOVIA --tcp 0 --serial """ & Path.Combine(Folder, "COM1") & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        info.EnvironmentVariables("TORVOVIA_DEVICES") = "3"
        info.EnvironmentVariables.Remove("LD_PRELOAD")
        Device = Process.Start(info)
        Do
            Dim line = Device.StandardOutput.ReadLine()
            If line Is Nothing OrElse line.StartsWith("SERIAL") Then Exit Do
            If line.StartsWith("LISTEN") Then DevicePort = CInt(line.Substring(7))
        Loop
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                            Try
                                                                Device.StandardInput.Close()
                                                                If Not Device.WaitForExit(2000) Then Device.Kill()
                                                            Catch
                                                            End Try
                                                        End Sub
        Environment.CurrentDirectory = Folder
    End Sub

    ''' <summary>Known settings for the start to load (COM1, device addressing, default speeds), and every device at rest.</summary>
    Public Sub Known()
        StartDevice()
        Dim limit = Now.AddSeconds(10)
        Do While Ask("!:A").Contains(",B") AndAlso Now < limit
            Threading.Thread.Sleep(50)
        Loop
        SaveSetting("BelmeZo", "IniData", "TORVOVIA_Comm_Port", "1")
        SaveSetting("BelmeZo", "IniData", "TORVOVIA_CtlType", "1")
        SaveSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(0)", "2000")
        SaveSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(1)", "20000")
        SaveSetting("BelmeZo", "IniData", "TORVOVIA_tSpeed(2)", "200")
    End Sub

    ''' <summary>Asks the stand-in directly (on its TCP port, beside the program's serial link) and returns its reply.</summary>
    Public Function Ask(cmd As String) As String
        Using client As New Net.Sockets.TcpClient("127.0.0.1", DevicePort)
            Dim s = client.GetStream()
            Dim b = Text.Encoding.ASCII.GetBytes(cmd & vbCrLf)
            s.Write(b, 0, b.Length)
            s.ReadTimeout = 2000
            Dim buf(4095) As Byte
            Dim n = s.Read(buf, 0, buf.Length)
            Return Text.Encoding.ASCII.GetString(buf, 0, n).TrimEnd()
        End Using
    End Function

    ''' <summary>A module-level variable of the program (StdModule).</summary>
    Public Function G(name As String) As Object
        Return App.GetType("RendaTor.StdModule").GetField(name).GetValue(Nothing)
    End Function

    Public Sub SetG(name As String, value As Object)
        App.GetType("RendaTor.StdModule").GetField(name).SetValue(Nothing, value)
    End Sub

    Public Function C(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Runs start, which opens a modal window, then inside(window) from a timer once ready(window) holds;
    ''' closes the window after. A failure inside is thrown again once the window has closed.</summary>
    Public Sub Modal(start As Action, inside As Action(Of Form), Optional seconds As Integer = 20, Optional ready As Func(Of Form, Boolean) = Nothing)
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim done = False
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 100}
        Dim limit = Now.AddSeconds(seconds)
        AddHandler t.Tick, Sub()
                               Dim w = Application.OpenForms.Cast(Of Form).Where(Function(f) Not before.Contains(f) AndAlso f.Visible).LastOrDefault()
                               If w Is Nothing OrElse (ready IsNot Nothing AndAlso Not ready(w)) Then
                                   If Now > limit Then t.Stop()
                                   Return
                               End If
                               t.Stop()
                               Try
                                   inside(w)
                               Catch ex As Exception
                                   failure = ex
                               Finally
                                   done = True
                                   If Not w.IsDisposed AndAlso w.Visible Then w.Close()
                               End Try
                           End Sub
        t.Start()
        start()
        t.Dispose()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(done, "the window did not open")
    End Sub

    ''' <summary>Opens the control window from the start window; inside runs once its start-up display is done.</summary>
    Public Sub ControlWindow(start As Form, inside As Action(Of Form))
        Modal(Sub() C(Of Button)(start, "StageControl").PerformClick(), inside,
              ready:=Function(m) CBool(m.GetType().GetField("LoadFlg", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m)))
    End Sub

    ''' <summary>Closes every message box that opens while action runs (a box blocks until closed) and returns their texts.</summary>
    Public Function Boxes(action As Action) As List(Of String)
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not before.Contains(f) AndAlso f.GetType().Name.Contains("MessageBox") Then
                                       ' the message itself is a field of the box, which draws it
                                       texts.Add(String.Join(" ", f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f))) & " " & f.Text)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Lets the window run until cond holds (at most seconds).</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim limit = Now.AddSeconds(seconds)
        Do Until cond() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return cond()
    End Function

End Module
