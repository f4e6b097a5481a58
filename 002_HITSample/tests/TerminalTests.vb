''' <summary>Terminal (TerminalForm) from the Functions tab.</summary>
<Collection("HIT")>
Public Class TerminalTests

    <Fact>
    Public Sub TypedCommandIsSentAndItsReplyShownAndCloseOrXReturnsAtOnce()
        Using dev As New Device(serial:=True), d As New Dialogs
            ' LAN first, then RS-232C, each with the time-outs the program's settings dialogs show.
            For Each serial In {False, True}
                Connect(dev, d, serial)
                For Each sent In {"?:Z", "?:N"}
                    Dim shown As String = Nothing
                    Dim closed As Date
                    d.OnShown(Of TerminalForm)(Sub(t)
                                                   After(800, Sub()
                                                                  shown = t.TemTextBox.Text
                                                                  closed = Now
                                                                  ' Closed by the title bar's X, then (opened again) by its End button.
                                                                  If sent = "?:Z" Then t.Close() Else t.Command1.PerformClick()
                                                              End Sub)
                                                   t.SendText.Text = sent
                                                   Raise(t.SendText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                               End Sub)
                    Start.ButtonTerminal.PerformClick()
                    Assert.InRange((Now - closed).TotalSeconds, 0, 2)
                    Assert.EndsWith(sent & vbCrLf & If(sent = "?:Z", "1", "HIT-M") & vbCrLf, shown)
                Next
                ' The link reads again after the terminal.
                InStageControl(d, Sub(m)
                                      m.TextMove.Text = "500"
                                      m.CommandMoveR(0).PerformClick()
                                      Assert.Equal(CStr(AxesHit(1).GetPosition()), m.LabelCurpos.Text)
                                      Assert.NotEqual("0", m.LabelCurpos.Text)
                                  End Sub)
            Next
            Assert.Empty(d.Messages)
        End Using
    End Sub

End Class
