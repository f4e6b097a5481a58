''' <summary>Terminal (TerminalForm) from the Functions tab.</summary>
<Collection("HIT")>
Public Class TerminalTests

    <Fact>
    Public Sub TypedCommandIsSentAndItsReplyShown()
        Using dev As New Device, d As New Dialogs
            ' The receive loop ends at its next read timeout after the terminal closes.
            Connect(dev, d)
            LAN_TimeOut = 1
            Dim shown As String = Nothing
            d.OnShown(Of TerminalForm)(Sub(t)
                                           After(800, Sub()
                                                          shown = t.TemTextBox.Text
                                                          t.Command1.PerformClick()
                                                      End Sub)
                                           t.SendText.Text = "?:Z"
                                           Raise(t.SendText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                       End Sub)
            Start.ButtonTerminal.PerformClick()
            Assert.Contains("?:Z", shown)
            Assert.Contains("1", shown.Replace("?:Z", ""))
            Assert.False(TerminalEnd_Flg)
            LAN_TimeOut = 20
        End Using
    End Sub

End Class
