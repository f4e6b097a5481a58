' The launcher's jobs, through frmMain as the program creates it. Each started program is a small script that writes
' its arguments to a file, standing where the launcher looks for the real exe (its own folder).
Public Class LauncherTests

    ReadOnly Folder As String = Path.GetDirectoryName(GetType(ValteFen.frmMain).Assembly.Location)

    Private Function FakeProgram(name As String) As String
        Dim record = Path.Combine(Path.GetTempPath(), "valtefen-" & Guid.NewGuid().ToString("N") & ".txt")
        Dim exe = Path.Combine(Folder, name)
        File.WriteAllText(exe, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & record & "'" & vbLf)
        Process.Start("chmod", "+x """ & exe & """").WaitForExit()
        Return record
    End Function

    Private Function WaitForFile(record As String) As String
        Dim until = Now.AddSeconds(10)
        Do Until File.Exists(record) AndAlso File.ReadAllText(record).Length > 0 OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        Return If(File.Exists(record), File.ReadAllText(record).Trim(), Nothing)
    End Function

    Private Function Control(Of T)(form As Form, name As String) As T
        Return CType(CObj(form.Controls.Find(name, True)(0)), T)
    End Function

    <Fact>
    Public Sub ClickedOptionIsWhatSelectStarts()
        Dim record = FakeProgram("RendaTor.exe")
        Dim form As New ValteFen.frmMain
        form.Show()
        Control(Of RadioButton)(form, "_OptionMark_42").PerformClick()
        Assert.True(Control(Of PictureBox)(form, "_PictureMark_42").Visible)
        Assert.False(Control(Of PictureBox)(form, "_PictureMark_22").Visible)
        Control(Of Button)(form, "ButtonNext").PerformClick()
        Assert.Equal("/MID=43", WaitForFile(record))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub TorvorioTwoAStartsBelmeZo()
        Dim record = FakeProgram("BelmeZo.exe")
        Dim form As New ValteFen.frmMain
        form.Show()
        Control(Of RadioButton)(form, "_OptionMark_44").PerformClick()
        Control(Of Button)(form, "ButtonNext").PerformClick()
        Assert.Equal("/MID=45", WaitForFile(record))
    End Sub

    <Fact>
    Public Sub ProgramThatCannotStartIsReported()
        File.Delete(Path.Combine(Folder, "TORVORIO-02C_Sample.exe"))
        Dim form As New ValteFen.frmMain
        form.Show()
        Control(Of RadioButton)(form, "_OptionMark_45").PerformClick()
        Dim shown = TextOfBoxShownBy(Sub() Control(Of Button)(form, "ButtonNext").PerformClick())
        Assert.Contains("Can not start the application !", shown)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub VersionShowsTheBoxAndEndCloses()
        Dim form As New ValteFen.frmMain
        form.Show()
        Dim menu = CType(form.Controls.Find("MenuStrip1", True)(0), MenuStrip)
        Assert.Contains("ValteFen Version", TextOfBoxShownBy(Sub() menu.Items("MnuVersion").PerformClick()))
        Control(Of Button)(form, "ButtonEnd").PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    ' Runs action, and returns the title and texts of the message box it shows (closed by a timer).
    Private Function TextOfBoxShownBy(action As Action) As String
        Dim shown As String = Nothing
        Dim owner = Application.OpenForms.Cast(Of Form).ToList()
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If Not owner.Contains(open) Then
                                            shown = open.Text & " " & String.Join(" ", open.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
                                                Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(open)))
                                            open.Close()
                                            closer.Stop()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        closer.Dispose()
        Return shown
    End Function

    <Fact>
    Public Sub CommandLineChoosesModelAndLanguage()
        ' The real program, started as its callers start it; Select is clicked with xdotool.
        Dim record = FakeProgram("ECC100Sample.exe")
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "ValteFen.exe") & """ /JP/MID=36") With {.UseShellExecute = False}
        Using launcher = Process.Start(info)
            ' The ECC100 and TORVOVIA options (designer 18, 47 and 18, 605 on the form) give where the form is and its scale;
            ' Select's centre is at 262, 312.
            Dim first = ScreenPoint("ECC100")
            Dim last = ScreenPoint("TORVOVIA")
            Dim scale = (last.Y - first.Y) / (605 - 47)
            XDoTool("mousemove " & CInt(first.X + (262 - 18) * scale) & " " & CInt(first.Y + (312 - 47) * scale) & " click 1")
            Dim args = WaitForFile(record)
            If Not launcher.WaitForExit(5000) Then launcher.Kill()
            Assert.Equal("/JP /MID=36", args)
        End Using
    End Sub

    Private Function ScreenPoint(optionText As String) As Drawing.Point
        Dim window As String = ""
        Dim until = Now.AddSeconds(20)
        Do While window = "" AndAlso Now < until
            Threading.Thread.Sleep(300)
            window = XDoTool("search --onlyvisible --name ^" & optionText & "$").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault()
        Loop
        Assert.False(String.IsNullOrEmpty(window), "the launcher's window did not open")
        XDoTool("mousemove --window " & window & " 0 0")
        Dim where = XDoTool("getmouselocation").Split(" "c)
        Return New Drawing.Point(CInt(where(0).Substring(2)), CInt(where(1).Substring(2)))
    End Function

    Private Function XDoTool(arguments As String) As String
        Dim info As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function
End Class
