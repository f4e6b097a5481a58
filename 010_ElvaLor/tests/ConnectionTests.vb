' Step 4 of the main window: the connection test asks *IDN? in the chosen dialect and accepts only OBDETO-203-M2.
Public Class ConnectionTests

    <Fact>
    Public Sub ConnectionTestOverLanOpensTheFunctions()
        Using dev As New StandIn("OBDETO-203-M2")
            Dim main = Session.Open(dev, ModeType.MODE_SHOT)
            Try
                Assert.True(Session.Connect(main))
                Assert.Equal(1, main.TabControl1.SelectedIndex)
                Assert.False(main.ButtonSetPC.Enabled)
                ' Disconnect closes the connection; the functions need a new test.
                Session.Disconnect(main)
                Assert.False(std_IsTestable)
                Assert.False(LANobj.IO_Open_State)
                Assert.True(Session.Connect(main))
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AnotherControllerIsRefused()
        Using dev As New StandIn("OBDETO-203")
            Dim main = Session.Open(dev, ModeType.MODE_SHOT)
            Try
                Assert.False(Session.Connect(main))
                Assert.True(main.OFFPicture.Visible)
                Assert.True(main.ButtonSetPC.Enabled)
            Finally
                Session.Finish(main)
            End Try
        End Using
    End Sub
End Class
