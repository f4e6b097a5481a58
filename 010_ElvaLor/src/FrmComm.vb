''' <summary>
''' Lets the user choose a communication interface (RS-232C or LAN) and one of four modes kept in
''' tMode_Ctl, and opens the matching settings dialog. On load it switches captions to Japanese when
''' Language is set, builds tooltips, and checks the radio buttons that match the shared
''' InterfaceType and tMode_Ctl. Radio button events write choices straight back to those values, so
''' tMode_Ctl must be set before the form loads for the preselection to take effect. The set button
''' copies the shared RSobj serial settings into an RS232C_Settings dialog and copies them back only
''' when the dialog's State is True.
''' </summary>
Public Class FrmComm
    Public tMode_Ctl As Integer

    Private Sub frmComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        If Language = True Then
            Me.Text = "通信設定"
            Me.GroupBoxIF.Text = "インターフェイス"
            Me.ButtonSet.Text = "通信設定"
            Me.ButtonExit.Text = "閉じる"
        End If

        SetToolTip()

        If InterfaceType = IF_RS232C Then
            Me.RadioButtonIF_0.Checked = True
        ElseIf InterfaceType = IF_LAN Then
            Me.RadioButtonIF_1.Checked = True
        End If

        ' A tMode_Ctl outside 0 to 3 leaves all four mode buttons unchecked.
        If tMode_Ctl = 0 Then
            RadioButton_SHOT.Checked = True

        ElseIf tMode_Ctl = 1 Then
            RadioButton_HIT.Checked = True

        ElseIf tMode_Ctl = 2 Then
            RadioButton_ESP.Checked = True

        ElseIf tMode_Ctl = 3 Then
            RadioButton_GCODE.Checked = True

        End If
    End Sub

    Private Sub RadioButtonIF_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_0.Click
        ' The shared InterfaceType changes on the click itself, before the settings button or
        ' Close is pressed.
        InterfaceType = IF_RS232C
    End Sub

    Private Sub RadioButtonIF_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_1.Click
        InterfaceType = IF_LAN
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet.Click
        If InterfaceType = IF_RS232C Then
            Dim fRS232C As New RS232C_Settings()

            fRS232C.CommPort = RSobj.CommPort
            fRS232C.BaudRate = CInt(RSobj.Baudrate)
            fRS232C.DataBits = RSobj.DataBit
            fRS232C.StopBits = RSobj.StopBit
            fRS232C.Parity = RSobj.Parity
            fRS232C.Handshaking = RSobj.Handshaking
            fRS232C.Delimiter = RSobj.Delimiter
            fRS232C.TimeOut = RSobj.TimeOut
            fRS232C.BinDlm = RSobj.BinDlm
            fRS232C.InputMode = RSobj.IO_InputMode

            ' ShowDialog blocks until the dialog closes, so the State check below sees the user's
            ' final choice.
            fRS232C.ShowDialog()

            If fRS232C.State = True Then
                RSobj.CommPort = fRS232C.CommPort
                RSobj.Baudrate = fRS232C.BaudRate
                RSobj.DataBit = fRS232C.DataBits
                RSobj.StopBit = fRS232C.StopBits
                RSobj.Parity = fRS232C.Parity
                RSobj.Handshaking = fRS232C.Handshaking
                RSobj.Delimiter = fRS232C.Delimiter
                RSobj.TimeOut = fRS232C.TimeOut
                RSobj.BinDlm = fRS232C.BinDlm
                ' BinDlm holds hex text, so "1A" becomes "&H1A" and then 26. An empty string gives
                ' 0.
                If RSobj.BinDlm = "" Then
                    RSobj.BinDlmVal = 0
                Else
                    RSobj.BinDlmVal = CByte(Val("&H" & RSobj.BinDlm))
                End If
                RSobj.IO_InputMode = fRS232C.InputMode
            End If
            ' This runs whether or not the dialog was accepted. For example, 115200 clears
            ' HighSpeedFlg and 128000 sets it.
            If RSobj.Baudrate >= 128000 Then
                HighSpeedFlg = True
            Else
                HighSpeedFlg = False
            End If
        ElseIf InterfaceType = IF_LAN Then
            My.Forms.FrmLAN.ShowDialog()
        End If
    End Sub

    Private Sub SetToolTip()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        If Language = True Then
            ToolTip1.SetToolTip(Me.GroupBoxIF, "通信インターフェイスを選択します")
            ToolTip1.SetToolTip(Me.ButtonSet, "通信設定画面を表示します")
        Else
            ToolTip1.SetToolTip(Me.GroupBoxIF, "Choose the communication interface.")
            ToolTip1.SetToolTip(Me.ButtonSet, "Display the communication settings screen.")
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button being unchecked as well as the one being checked. The
    ''' guard lets only the newly checked button write tMode_Ctl. Setting Checked in Load also fires
    ''' this, which writes the same value back.
    ''' </summary>
    Private Sub RadioButton_SHOT_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_SHOT.CheckedChanged
        If RadioButton_SHOT.Checked = True Then
            tMode_Ctl = 0
        End If
    End Sub

    Private Sub RadioButton_HIT_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_HIT.CheckedChanged
        If RadioButton_HIT.Checked = True Then
            tMode_Ctl = 1
        End If
    End Sub

    Private Sub RadioButton_ESP_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_ESP.CheckedChanged
        If RadioButton_ESP.Checked = True Then
            tMode_Ctl = 2
        End If
    End Sub

    Private Sub RadioButton_GCODE_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_GCODE.CheckedChanged
        If RadioButton_GCODE.Checked = True Then
            tMode_Ctl = 3
        End If
    End Sub

End Class
