Friend Class FrmLAN
    Inherits System.Windows.Forms.Form

    Private Sub CancelButton_Renamed_Click(sender As Object, eventArgs As EventArgs) Handles CancelButton_Renamed.Click

        Me.Close()

    End Sub

    Private Sub CmdInitSet_Click(sender As Object, eventArgs As EventArgs) Handles CmdInitSet.Click
        ' FrmLANDetail can see the current host only through this shared variable, so it must be
        ' set before ShowDialog.
        LAN_MAIN_IP = TextHost.Text
        If Language Then
            LabelMsg.Text = "IP 確認中....."
        End If
        LabelMsg.Visible = True
        ' Refresh paints the message now, because ShowDialog below blocks until the detail form
        ' closes.
        LabelMsg.Refresh() 'please wait'
        FrmLANDetail.ShowDialog()
        LabelMsg.Visible = False
        ' An empty result leaves the text box and LAN_MAIN_IP as they were.
        If FrmLANDetail.frmIP <> "" Then
            TextHost.Text = FrmLANDetail.frmIP
            LAN_MAIN_IP = FrmLANDetail.frmIP
        End If
        If FrmLANDetail.frmPort <> "" Then
            TextPort.Text = FrmLANDetail.frmPort
        End If

    End Sub

    Private Sub frmLAN_Load(sender As Object, eventArgs As EventArgs) Handles Me.Load

        If Language Then
            Me.Text = "通信設定"
            Frame1.Text = "ﾎｽﾄ名"
            Frame2.Text = "ﾎﾟｰﾄ"
            Frame6.Text = "ﾃﾞﾘﾐﾀ"
            Frame7.Text = "ﾀｲﾑｱｳﾄ時間"
            CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
            CmdInitSet.Text = "設定変更"
        End If

        'default'
        TextHost.Text = LANobj.Host
        ' The fields always start from LANobj, so edits that OK did not commit are lost on
        ' reopening.
        TextPort.Text = CStr(LANobj.PortNum)
        TextTimOut.Text = CStr(LANobj.TimeOut)

    End Sub

    Private Sub OKButton_Click(sender As Object, eventArgs As EventArgs) Handles OKButton.Click
        LAN_RemoteHost = TextHost.Text
        ' CShort fits the 0-600 range that TextTimOut_Validating accepts.
        LAN_RemotePort = CInt(TextPort.Text)
        LAN_TimeOut = CShort(TextTimOut.Text)

        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut

        Me.Close()

    End Sub

    Private Sub TextHost_Validating(sender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles TextHost.Validating

        ' Starting from the incoming Cancel keeps any earlier cancellation.
        Dim Cancel As Boolean = eventArgs.Cancel

        'check text for blank string'
        If TextHost.Text = "" Then
            'sorry, not blank'
            If Language Then
                Call MsgBox("ﾎｽﾄ名 (空白以外)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                Call MsgBox("Host (not blank)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub TextPort_Validating(sender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles TextPort.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        'check text for numeric'
        If Not IsNumeric(TextPort.Text) OrElse CDbl(TextPort.Text) < 0 OrElse CDbl(TextPort.Text) > 65535 Then
            'sorry, number'
            If Language Then
                Call MsgBox("ﾎﾟｰﾄ (数値)", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                Call MsgBox("port (number)", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub TextTimOut_Validating(sender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles TextTimOut.Validating

        Dim Cancel As Boolean = eventArgs.Cancel

        'check text for numeric and Range (0 - 600)'
        If Not IsNumeric(TextTimOut.Text) OrElse CDbl(TextTimOut.Text) < 0 OrElse CDbl(TextTimOut.Text) > 600 Then
            'sorry, number'
            If Language Then
                Call MsgBox("ﾀｲﾑｱｳﾄ = 0 - 600", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                Call MsgBox("TimeOut = 0 - 600", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        eventArgs.Cancel = Cancel

    End Sub

End Class
