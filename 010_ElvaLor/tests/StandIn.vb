' Starts the device stand-in (stubs/DeviceStandIn) for one test and talks to it directly to check its state.
Public NotInheritable Class StandIn
    Implements IDisposable

    Public Shared ReadOnly Root As String = FindRoot()
    ReadOnly proc As Process
    Public Port As Integer
    Public ReadOnly Folder As String
    Dim probe As Net.Sockets.TcpClient

    Private Shared Function FindRoot() As String
        Dim d = Path.GetDirectoryName(GetType(StandIn).Assembly.Location)
        Do Until File.Exists(Path.Combine(d, "Directory.Build.props"))
            d = Path.GetDirectoryName(d)
        Loop
        Return d
    End Function

    ''' <summary>Starts the model with a free TCP port (and 9999 when menu is set); serial makes Folder/COM1.</summary>
    Public Sub New(model As String, Optional serial As Boolean = False, Optional menu As Boolean = False)
        Folder = Path.Combine(Path.GetTempPath(), "elvalor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim args = """" & Path.Combine(Root, "bin", "DeviceStandIn.exe") & """ --model " & model & " --tcp 0"
        If menu Then args &= " --tcp 9999"
        If serial Then args &= " --serial " & Path.Combine(Folder, "COM1")
        ' TCP 9999 may be held for a while by another test run on this machine: the start is tried again.
        Dim until = Now.AddSeconds(30)
        proc = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Do
            Dim l = proc.StandardOutput.ReadLine()
            If l Is Nothing AndAlso menu AndAlso Now < until Then
                Threading.Thread.Sleep(1000)
                Port = 0
                proc = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
                Continue Do
            End If
            If l Is Nothing OrElse Now > until Then Throw New Exception("stand-in did not start")
            If l.StartsWith("LISTEN ") AndAlso Port = 0 Then Port = CInt(l.Substring(7))
            If Not serial AndAlso Not menu AndAlso Port <> 0 Then Exit Do
            If l.StartsWith("SERIAL ") OrElse (menu AndAlso Not serial AndAlso l = "LISTEN 9999") Then Exit Do
        Loop
    End Sub

    ''' <summary>Sends one line on a connection of its own and returns the reply line.</summary>
    Public Function Ask(cmd As String) As String
        If probe Is Nothing Then
            probe = New Net.Sockets.TcpClient("127.0.0.1", Port)
            probe.ReceiveTimeout = 3000
        End If
        Dim b = Text.Encoding.ASCII.GetBytes(cmd & vbCrLf)
        probe.GetStream().Write(b, 0, b.Length)
        Return ReadLine()
    End Function

    ''' <summary>The next reply line on that connection (the rest of a listing).</summary>
    Public Function ReadLine() As String
        Dim s = probe.GetStream()
        Dim sb As New Text.StringBuilder
        Do
            Dim c = s.ReadByte()
            If c < 0 OrElse c = 10 Then Exit Do
            If c <> 13 Then sb.Append(ChrW(c))
        Loop
        Return sb.ToString()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If probe IsNot Nothing Then probe.Close()
            proc.StandardInput.Close()
            If Not proc.WaitForExit(3000) Then proc.Kill()
        Catch
        End Try
    End Sub
End Class
