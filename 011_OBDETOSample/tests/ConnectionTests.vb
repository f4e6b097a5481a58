' Communication settings and the connection test, which asks *IDN? and accepts OBDETO-203.
Public Class ConnectionTests

    <Fact>
    Public Sub ConnectionTestOpensTheFunctions()
        Using dev As New StandIn("OBDETO-203-HIT")
            Dim main = Session.Open(dev, False)
            Try
                Assert.False(Mode_Ctl)
                Assert.True(Session.Connect(main))
                ' The controller's IP address (?:I1 to ?:I4) shows with the connection.
                Assert.EndsWith("connected, IP 192.168.0.1", main.LabelState.Text)
                Assert.True(main.ButtonStage.Enabled)
                Assert.False(main.ButtonComm.Enabled)
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnotherControllerIsRefused()
        Using dev As New StandIn("PGC-04")
            Dim main = Session.Open(dev, True)
            Try
                Assert.False(Session.Connect(main))
                Assert.False(main.ButtonStage.Enabled)
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub
End Class
