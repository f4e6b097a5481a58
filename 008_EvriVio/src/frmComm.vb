''' <summary>
''' A dialog that lets the user choose a communication interface and then open that interface's
''' settings screen. The shared value Interface_Renamed holds the choice: radio-button clicks write
''' it, and the Set button reads it. A value of 1 edits the serial settings held in RSobj, and 3
''' opens frmLAN. Serial values are copied into a settings dialog and copied back only when it
''' reports success.
''' </summary>
Public Class frmComm
    Private Sub frmComm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Language = True Then     '言語設定
            Me.Text = "通信設定"
            GroupBoxIF.Text = "インターフェイス"
            ButtonSet.Text = "通信設定"
            ButtonExit.Text = "閉じる"
        End If

        Call SetToolTip()

        ' Only the values 1 and 3 tick a radio button; any other value leaves both buttons as the
        ' designer set them.
        If Interface_Renamed = 1 Then
            RadioButtonIF_0.Checked = True
        ElseIf Interface_Renamed = 3 Then
            RadioButtonIF_1.Checked = True
        End If
    End Sub

    Private Sub RadioButtonIF_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_0.Click
        Interface_Renamed = 1
    End Sub

    Private Sub RadioButtonIF_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_1.Click
        Interface_Renamed = 3
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet.Click
        Dim obj As New RS232C_Settings

        If Interface_Renamed = 1 Then
            obj.CommPort = RSobj.CommPort
            obj.BaudRate = CInt(RSobj.Baudrate)
            obj.DataBits = RSobj.DataBit
            obj.StopBits = RSobj.StopBit
            obj.Parity = RSobj.Parity
            obj.Handshaking = RSobj.Handshaking
            obj.Delimiter = RSobj.Delimiter
            obj.TimeOut = RSobj.TimeOut
            obj.BinDlm = RSobj.BinDlm
            obj.InputMode = RSobj.IO_InputMode
            obj.ShowDialog()
            ' State True means the user confirmed, so cancelling leaves every RSobj field
            ' unchanged.
            If obj.State = True Then
                RSobj.CommPort = obj.CommPort
                RSobj.Baudrate = obj.BaudRate
                RSobj.DataBit = obj.DataBits
                RSobj.StopBit = obj.StopBits
                RSobj.Parity = obj.Parity
                RSobj.Handshaking = obj.Handshaking
                RSobj.Delimiter = obj.Delimiter
                RSobj.TimeOut = obj.TimeOut
                RSobj.BinDlm = obj.BinDlm
                ' An empty delimiter gives BinDlmVal 0. Otherwise the text is read as hex: "0D"
                ' becomes 13, and anything above FF makes CByte throw.
                If RSobj.BinDlm = "" Then
                    RSobj.BinDlmVal = 0
                Else
                    RSobj.BinDlmVal = CByte(Val("&H" + RSobj.BinDlm))
                End If
                RSobj.IO_InputMode = obj.InputMode

            End If
            ' This runs even after a cancel: 115200 sets the flag False and 128000 sets it True.
            If RSobj.Baudrate >= 128000 Then
                HighSpeedFlg = True     'ハイスピードモードセット
            Else
                HighSpeedFlg = False
            End If
        ElseIf Interface_Renamed = 3 Then
            My.Forms.frmLAN.ShowDialog()
        End If
        ' obj is created on every click, including the LAN case, so it is disposed here after
        ' whichever branch ran.
        obj.Dispose()
    End Sub

    Private Sub SetToolTip()
        ' Adding the tooltip to Me.components ties its disposal to the form's.
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        If Language = True Then     '言語設定
            ToolTip1.SetToolTip(GroupBoxIF, "通信インターフェイスを選択します")
            ToolTip1.SetToolTip(ButtonSet, "通信設定画面を表示します")
        Else
            ToolTip1.SetToolTip(GroupBoxIF, "Choose the communication interface.")
            ToolTip1.SetToolTip(ButtonSet, "Display the communication settings screen.")
        End If
    End Sub
End Class
