' Opens OBDETO_Sample's main window as the program starts it and makes the setup a user makes first.
Friend Module Session
    ''' <summary>Starts FrmSample, picks SHOT (True) or HIT and LAN 127.0.0.1 with the stand-in's port in FrmComm/FrmLAN.</summary>
    Public Function Open(dev As StandIn, shot As Boolean) As FrmSample
        Boxes.Clear()
        Dim main As New FrmSample
        main.Show()
        Drive(Sub() main.ButtonComm.PerformClick(),
              Sub(f)
                  Dim c = CType(f, FrmComm)
                  c.RadioButtonIF_1.PerformClick()
                  If shot Then c.RadioButton_SHOT.PerformClick() Else c.RadioButton_HIT.PerformClick()
                  Drive(Sub() c.ButtonSet.PerformClick(),
                        Sub(l)
                            Dim lan = CType(l, FrmLAN)
                            lan.TextHost.Text = "127.0.0.1"
                            lan.TextPort.Text = dev.Port.ToString()
                            lan.OKButton.PerformClick()
                        End Sub)
                  c.ButtonExit.PerformClick()
              End Sub)
        Return main
    End Function

    ''' <summary>The connection test in FrmTest; True when it passed.</summary>
    Public Function Connect(main As FrmSample) As Boolean
        Drive(Sub() main.ButtonTest.PerformClick(),
              Sub(f)
                  CType(f, FrmTest).TestCommand.PerformClick()
                  CType(f, FrmTest).OKButton.PerformClick()
              End Sub)
        Return std_IsTestable
    End Function

    Public Function Connected(dev As StandIn, shot As Boolean) As FrmSample
        Dim main = Open(dev, shot)
        Assert.True(Connect(main), "connection test failed: " & String.Join(" | ", Boxes))
        Return main
    End Function

    ''' <summary>Ends the session: Disconnect in FrmTest, then the window is closed (which saves the settings).</summary>
    Public Sub Finish(main As FrmSample)
        If Not main.IsDisposed Then
            Drive(Sub() main.ButtonTest.PerformClick(),
                  Sub(f)
                      CType(f, FrmTest).ButtonDisconnect.PerformClick()
                      CType(f, FrmTest).OKButton.PerformClick()
                  End Sub)
        End If
        If LANobj.IO_Open_State Then LANobj.SGIOClose()
        If RSobj.IO_Open_State Then RSobj.SGIOClose()
        std_IsTestable = False
        If Not main.IsDisposed Then main.Close()
        main.Dispose()
    End Sub
End Module

' Serial setup for OBDETO_Sample: RS-232C COM1 is the stand-in's link in its folder, made the current folder.
Friend Module SerialSession
    Public Function OpenSerial(dev As StandIn, shot As Boolean) As FrmSample
        Boxes.Clear()
        Environment.CurrentDirectory = dev.Folder
        Dim main As New FrmSample
        main.Show()
        Drive(Sub() main.ButtonComm.PerformClick(),
              Sub(f)
                  Dim c = CType(f, FrmComm)
                  c.RadioButtonIF_0.PerformClick()
                  If shot Then c.RadioButton_SHOT.PerformClick() Else c.RadioButton_HIT.PerformClick()
                  Drive(Sub() c.ButtonSet.PerformClick(),
                        Sub(r)
                            Dim rs = CType(r, RS232C_Settings)
                            ' COM1 is the dialog's default: OK takes it, and the dialog closes.
                            rs.RSOKButton.PerformClick()
                            Assert.False(rs.Visible, "the RS-232C settings dialog stayed open: " & String.Join(" | ", Boxes))
                        End Sub)
                  c.ButtonExit.PerformClick()
              End Sub)
        Return main
    End Function
End Module
