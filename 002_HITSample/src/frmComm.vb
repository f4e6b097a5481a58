''' <summary>
''' Lets the user choose a communication interface and edit its settings, keeping the choice in the
''' shared Interface_Renamed code (1 RS232C, 3 LAN, 2 USB). On load it sets Japanese captions when
''' Language is True, registers tooltips and checks the radio button that matches the current code.
''' Clicking a radio button overwrites the code. ButtonSet_Click then opens the settings dialog for
''' that code, copying values from RSobj or USBobj into it and writing them back only when the
''' dialog's State is True.
''' </summary>
Public Class frmComm
    Private Sub frmComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Language = True Then    ' 日本語の場合
            Me.Text = "通信設定"    ' タイトル
            GroupBoxIF.Text = "インターフェイス"            ' インターフェイス GroupBox
            ButtonSet.Text = "通信設定"            ' 通信設定ボタン
            ButtonExit.Text = "閉じる"     ' 閉じるボタン
        End If

        SetToolTip()   ' ツールチップの登録

        ' USB使用フラグ
        If USBUseFlg = True Then
            Me.RadioButtonIF_2.Visible = True
        Else
            Me.RadioButtonIF_2.Visible = False
        End If

        If Interface_Renamed = 1 Then         ' インターフェイスがRS232Cの場合
            Me.RadioButtonIF_0.Checked = True
        ElseIf Interface_Renamed = 3 Then           ' インターフェイスがLANの場合
            Me.RadioButtonIF_1.Checked = True
        ElseIf Interface_Renamed = 2 Then           ' インターフェイスがUSBの場合
            Me.RadioButtonIF_2.Checked = True
        End If

        If HIT_Type = 1 Then                   ' 機種タイプが1の場合
            Me.RadioButtonIF_2.Visible = False
            ' For model type 1 the serial choice is labelled as USB(RS232C).
            RadioButtonIF_0.Text = "USB(RS232C)"
        End If
        ' Whatever the steps above set, the USB choice always ends up hidden.
        RadioButtonIF_2.Visible = False    ' USBはサポートしない
    End Sub

    Private Sub RadioButtonIF_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_0.Click
        ' インターフェイス設定
        Interface_Renamed = 1
    End Sub

    Private Sub RadioButtonIF_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_1.Click
        ' インターフェイス設定
        Interface_Renamed = 3
    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, this one runs on CheckedChanged, so it also fires when the
    ''' load step checks this button for code 2.
    ''' </summary>
    Private Sub RadioButtonIF_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_2.CheckedChanged
        Interface_Renamed = 2   ' インターフェイス設定
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()              ' Closeボタンを押すと終了
    End Sub

    Private Sub ButtonSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet.Click
        ' Both dialogs are created whichever branch runs, so the two Dispose calls at the end
        ' always have an object to release.
        Dim RS232C_Stng As New RS232C_Settings()
        Dim USB_Stng As New USB_Settings

        If Interface_Renamed = 1 Then
            RS232C_Stng.CommPort = RSobj.CommPort
            RS232C_Stng.BaudRate = CInt(RSobj.Baudrate)
            RS232C_Stng.DataBits = RSobj.DataBit
            RS232C_Stng.StopBits = RSobj.StopBit
            RS232C_Stng.Parity = RSobj.Parity
            RS232C_Stng.Handshaking = RSobj.Handshaking
            RS232C_Stng.Delimiter = RSobj.Delimiter
            RS232C_Stng.TimeOut = RSobj.TimeOut
            RS232C_Stng.BinDlm = RSobj.BinDlm
            RS232C_Stng.InputMode = RSobj.IO_InputMode

            RS232C_Stng.ShowDialog()

            If RS232C_Stng.State = True Then
                RSobj.CommPort = RS232C_Stng.CommPort
                RSobj.Baudrate = RS232C_Stng.BaudRate
                RSobj.DataBit = RS232C_Stng.DataBits
                RSobj.StopBit = RS232C_Stng.StopBits
                RSobj.Parity = RS232C_Stng.Parity
                RSobj.Handshaking = RS232C_Stng.Handshaking
                RSobj.Delimiter = RS232C_Stng.Delimiter
                RSobj.TimeOut = RS232C_Stng.TimeOut
                RSobj.BinDlm = RS232C_Stng.BinDlm
                ' Binary宣言の取込 2011.04.27
                If RSobj.BinDlm = "" Then
                    RSobj.BinDlmVal = 0
                Else
                    ' Turns the hex text into a byte, for example "0D" becomes Val("&H0D") = 13.
                    ' An empty string gives 0.
                    RSobj.BinDlmVal = CByte(Val("&H" & RSobj.BinDlm))
                End If
                RSobj.IO_InputMode = RS232C_Stng.InputMode
            End If

            ' The flag is recomputed even when the dialog is cancelled. For example, 115200 gives
            ' False and 128000 gives True.
            If RSobj.Baudrate >= 128000 Then
                HighSpeedFlg = True
            Else
                HighSpeedFlg = False
            End If
        ElseIf Interface_Renamed = 2 Then
            ' The dialog takes the ID as text, and CInt converts it back to a number when it is
            ' saved.
            USB_Stng.ID = CStr(USBobj.ID)
            USB_Stng.TimeOut = USBobj.TimeOut
            USB_Stng.Delimiter = USBobj.Delimiter

            USB_Stng.ShowDialog()

            If USB_Stng.State = True Then
                USBobj.ID = CInt(USB_Stng.ID)
                USBobj.TimeOut = USB_Stng.TimeOut
                USBobj.Delimiter = USB_Stng.Delimiter
            End If
        ElseIf Interface_Renamed = 3 Then
            ' LAN settings are edited in the default frmLAN instance, so nothing is copied in or
            ' out here.
            My.Forms.frmLAN.ShowDialog()
        End If
        RS232C_Stng.Dispose()
        USB_Stng.Dispose()
    End Sub

    ' ツールチップの設定
    Private Sub SetToolTip()
        ' Passing components ties the tooltip to the form's container, so it is disposed along
        ' with the form.
        ToolTip1 = New ToolTip(components)
        If Language = True Then
            ToolTip1.SetToolTip(GroupBoxIF, "通信インターフェイスを選択します")
            ToolTip1.SetToolTip(ButtonSet, "通信設定画面を表示します")
        Else
            ToolTip1.SetToolTip(GroupBoxIF, "Choose the communication interface.")
            ToolTip1.SetToolTip(ButtonSet, "Display the communication settings screen.")
        End If
    End Sub
End Class
