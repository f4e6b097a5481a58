' The rules and error paths the jobs rest on: a reply the code rejects, a timeout, entries out of range, a type A device.
Imports System.ComponentModel

Public Class RuleTests
    Inherits Session

    <Fact>
    Public Sub LinkTest_FailsWhenNoPortAnswers_AndKeepsTheFunctionsClosed()
        File.Delete(Path.Combine(Dev.Dir, "COM1"))
        Assert.False(LinkTest())
        Assert.True(Main.ButtonSetPC.Enabled)
        Main.TabControl1.SelectedIndex = 1
        Assert.Equal(0, Main.TabControl1.SelectedIndex)
        Assert.Contains(Messages, Function(m) m.Contains("Connect communication."))
    End Sub

    <Fact>
    Public Sub Entries_OutOfRangeAreRefused()
        Dim moveCancel, timeoutCancel As Boolean, moveText As String = ""
        [When](Of CommDialog)(Sub(f)
                                  f.TxtCmdTimeout.Text = "0"
                                  Dim e As New CancelEventArgs()
                                  Raise(f, "TxtCmdTimeout_Validating", f.TxtCmdTimeout, e)
                                  timeoutCancel = e.Cancel
                                  f.TxtCmdTimeout.Text = "30"
                                  f.OKButton.PerformClick()
                              End Sub)
        Main.ButtonSetPC.PerformClick()
        Assert.True(timeoutCancel)
        Assert.Contains(Messages, Function(m) m.Contains("Command Timeout (1->600)"))

        Assert.True(LinkTest())
        Dim refused As New List(Of String)      ' box and text after a value too large for an Integer
        Dim tooLarge = Sub(box As TextBox, form As Form, handler As String)
                           Dim before = box.Text, c As New CancelEventArgs()
                           box.Text = "3000000000"
                           Try
                               Raise(form, handler, box, c)
                           Catch ex As Exception
                               box.Text = before            ' the handler threw: put the text back, so the dialogs still close
                           End Try
                           refused.Add(box.Name & If(c.Cancel, " refused ", " taken ") & box.Text)
                       End Sub
        [When](Of AxisCtlForm)(Sub(f)
                                   f.TextBox_Move_0.Text = "abc"
                                   Dim e As New CancelEventArgs()
                                   Raise(f, "TextBox_Move_Validating", f.TextBox_Move_0, e)
                                   moveCancel = e.Cancel
                                   moveText = f.TextBox_Move_0.Text
                                   tooLarge(f.TextBox_Move_0, f, "TextBox_Move_Validating")
                                   [When](Of frmSpeed)(Sub(s)
                                                           tooLarge(s.TextSpeed, s, "TextSpeed_Validating")
                                                           [When](Of frmSpeedDetail)(Sub(d)
                                                                                         tooLarge(d.TextS, d, "TextS_Validating")
                                                                                         tooLarge(d.TextF, d, "TextF_Validating")
                                                                                         d.ButtonCancel.PerformClick()
                                                                                     End Sub)
                                                           s.ButtonDetail.PerformClick()
                                                           s.ButtonCancel.PerformClick()
                                                       End Sub)
                                   Fire(f.Button_Speed_0)
                                   f.EndCmd.PerformClick()
                               End Sub)
        Main.ButtonControl.PerformClick()
        Assert.True(moveCancel)
        Assert.Equal("100", moveText)
        Assert.Contains(Messages, Function(m) m.Contains("The value is out of range."))
        Assert.Equal({"TextBox_Move_0 refused 100", "TextSpeed refused 5000", "TextS refused 500", "TextF refused 5000"}, refused)
    End Sub

    <Fact>
    Public Sub CommSettings_CancelAndCloseAreNotHeldByABadTimeout()
        Dim held, closed As Boolean, dialog As Form = Nothing
        [When](Of CommDialog)(Sub(f)
                                  f.Activate()
                                  f.TxtCmdTimeout.Focus()
                                  f.TxtCmdTimeout.Text = "0"
                                  After(2000, Sub()
                                                  held = Not f.IsDisposed
                                                  If held Then f.Dispose()
                                              End Sub)
                                  MouseClick(f.CancelButton_Renamed)
                              End Sub)
        Main.ButtonSetPC.PerformClick()
        [When](Of CommDialog)(Sub(f)
                                  dialog = f
                                  f.TxtStpTimeout.Text = "x"
                                  f.Close()
                                  closed = Not f.Visible
                                  If Not closed Then f.Dispose()
                              End Sub)
        Main.ButtonSetPC.PerformClick()
        dialog.Dispose()
        Assert.False(held)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub Move_TimesOutAfterTheCommandTimeout()
        Assert.True(LinkTest())
        CmdTimOut = 1
        Dim result As Boolean, busy As String = ""
        [When](Of AxisCtlForm)(Sub(f)
                                   f.TextBox_Move_0.Text = "100000"
                                   Raise(f, "TextBox_Move_Validating", f.TextBox_Move_0, New CancelEventArgs())
                                   Fire(f.Button_Right_0)
                                   busy = Dev.Ask("!:")
                                   Dev.Ask("L:E")
                                   f.EndCmd.PerformClick()
                               End Sub)
        Main.ButtonControl.PerformClick()
        Assert.Equal("B", busy)
        Assert.Contains(Messages, Function(m) m.Contains("Command is timeout."))
        Assert.Equal(Comm_Timeout * 1000, Main.SerialPort1.WriteTimeout)     ' a write the device does not take ends too
    End Sub

    <Fact>
    Public Sub StageControl_ASettingRefusedWhileTheAxisMovesIsAFailure()
        Assert.True(LinkTest())
        Dim results As New List(Of Boolean)
        [When](Of AxisCtlForm)(Sub(f)
                                   Dim ax = CType(GetType(AxisCtlForm).GetField("AxesCtl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), IAxes())(1)
                                   f.TextBox_Move_0.Text = "100000"
                                   Raise(f, "TextBox_Move_Validating", f.TextBox_Move_0, New CancelEventArgs())
                                   After(400, Sub()
                                                  results.Add(ax.SetSpeed(100, 1000, 100))
                                                  results.Add(ax.KTrackMode(True))
                                                  Fire(f.Button_Stop_0)
                                              End Sub)
                                   Fire(f.Button_Right_0)
                                   f.EndCmd.PerformClick()
                               End Sub)
        Main.ButtonControl.PerformClick()
        Assert.Equal({False, False}, results)
        Assert.Equal("S500F5000R200", Dev.Ask("?:D1"))
    End Sub

    <Fact>
    Public Sub Volt_AReplyThatIsNoNumberFailsAndLeavesTheAxisFree()
        Assert.True(LinkTest())
        SGobj = New VoltQuery()
        Dim ax As New IAxes()
        Assert.Equal("0", ax.GetVolt())         ' this device answers the query NG
        Assert.True(ax.Move(100))               ' the failed query has not left the axis held
        Assert.Equal(100L, Dev.Position(1))
    End Sub

    <Fact>
    Public Sub Setup_OriginSpeedWithFBelowSIsNotWritten()
        Assert.True(LinkTest())
        [When](Of frmMemorySw)(Sub(f)
                                   f.CmdLoadMemorySw.PerformClick()
                                   f.DGVMem.CurrentCell = f.DGVMem(2, 1)
                                   Raise(f, "DGVMem_CellClick", f.DGVMem, New DataGridViewCellEventArgs(2, 1))
                                   f.DGVMem(2, 15).Value = "100"          ' ORG F of axis 1 below its S of 500
                                   f.CmdSaveMemorySw.PerformClick()
                                   f.Close()
                               End Sub)
        Main.ButtonMemory.PerformClick()
        Assert.Contains(Messages, Function(m) m.Contains("Input error !") AndAlso m.Contains("F < S"))
        Assert.Equal("S500F5000R200", Dev.Ask("?:B1"))
    End Sub

    <Fact>
    Public Sub Setup_OnATypeADeviceOnlyTheSystemTypeIsRead()
        Dev.Ask("SYS:0")
        Assert.True(LinkTest())
        Dim cells As String = ""
        [When](Of frmMemorySw)(Sub(f)
                                   f.CmdLoadMemorySw.PerformClick()
                                   cells = f.DGVMem(2, 0).Value & "|" & f.DGVMem(2, 1).Value & "|" & f.DGVMem(2, 14).Value
                                   f.Close()
                               End Sub)
        Main.ButtonMemory.PerformClick()
        Assert.Equal(0S, GlobalVariables.System_type)
        Assert.Equal("A||", cells)
    End Sub
End Class

''' <summary>The device's commands with a voltage query added, as a controller that has one is driven.</summary>
Friend Class VoltQuery
    Inherits TORVORIO02A

    Public Function Volt(axis As Short) As String
        Return "V:" & axis
    End Function
End Class
