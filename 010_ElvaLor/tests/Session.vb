' Opens the main window as the program starts it and makes the setup steps a user makes before the functions.
Friend Module Session
    ''' <summary>Starts FrmStart, sets dialect and LAN (127.0.0.1 and the stand-in's port) in FrmComm/FrmLAN.</summary>
    Public Function Open(dev As StandIn, mode As ModeType) As FrmStart
        Boxes.Clear()
        Dim main As New FrmStart
        main.Show()
        Drive(Sub() main.ButtonSetPC.PerformClick(),
              Sub(f)
                  Dim c = CType(f, FrmComm)
                  c.RadioButtonIF_1.PerformClick()
                  Pick(c, mode)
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

    ''' <summary>
    ''' Starts FrmStart with RS-232C COM1 (the stand-in's serial link, found in its folder, made the current folder)
    ''' set in FrmComm/RS232C_Settings.
    ''' </summary>
    Public Function OpenSerial(dev As StandIn, mode As ModeType) As FrmStart
        Boxes.Clear()
        Environment.CurrentDirectory = dev.Folder
        Dim main As New FrmStart
        main.Show()
        Drive(Sub() main.ButtonSetPC.PerformClick(),
              Sub(f)
                  Dim c = CType(f, FrmComm)
                  c.RadioButtonIF_0.PerformClick()
                  Pick(c, mode)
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

    Private Sub Pick(c As FrmComm, mode As ModeType)
        Select Case mode
            Case ModeType.MODE_SHOT : c.RadioButton_SHOT.PerformClick()
            Case ModeType.MODE_HIT : c.RadioButton_HIT.PerformClick()
            Case ModeType.MODE_ESP : c.RadioButton_ESP.PerformClick()
            Case Else : c.RadioButton_GCODE.PerformClick()
        End Select
    End Sub

    ''' <summary>Step 4: the connection test in FrmTest; True when it passed.</summary>
    Public Function Connect(main As FrmStart) As Boolean
        Drive(Sub() main.ButtonTest.PerformClick(),
              Sub(f)
                  CType(f, FrmTest).TestCommand.PerformClick()
                  CType(f, FrmTest).OKButton.PerformClick()
              End Sub)
        Return std_IsTestable
    End Function

    ''' <summary>Disconnect in FrmTest (a closed LAN connection is replaced by a new one, as FrmTest does).</summary>
    Public Sub Disconnect(main As FrmStart)
        main.TabControl1.SelectedIndex = 0
        Drive(Sub() main.ButtonTest.PerformClick(),
              Sub(f)
                  CType(f, FrmTest).ButtonDisconnect.PerformClick()
                  CType(f, FrmTest).OKButton.PerformClick()
              End Sub)
    End Sub

    ''' <summary>Open and Connect; the test fails when the connection does not pass.</summary>
    Public Function Connected(dev As StandIn, mode As ModeType) As FrmStart
        Dim main = Open(dev, mode)
        Assert.True(Connect(main), "connection test failed: " & String.Join(" | ", Boxes))
        Return main
    End Function

    ''' <summary>Ends the session: the connection is closed and the window closed (which saves the settings).</summary>
    Public Sub Finish(main As FrmStart)
        If Not main.IsDisposed Then Disconnect(main)
        If LANobj.IO_Open_State Then LANobj.SGIOClose()
        If RSobj.IO_Open_State Then RSobj.SGIOClose()
        std_IsTestable = False
        If Not main.IsDisposed Then main.Close()
        main.Dispose()
    End Sub
End Module
