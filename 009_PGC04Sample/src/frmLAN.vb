' Edits the LAN connection settings (host, port and timeout). On load it copies them from shared
' variables into the text boxes, and on OK it writes them back both to those variables and to
' LANobj. Each box's Validating handler rejects bad input with a message box and keeps focus
' there. A second button opens frmLANDetail modally and takes back any non-empty IP or port it
' returns. The Language flag switches captions and messages to Japanese.
Option Strict Off
Option Explicit On
Friend Class frmLAN
	Inherits System.Windows.Forms.Form
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		
		
		Me.Close()
		
	End Sub

	Private Sub frmLAN_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Closing writes nothing, so a box that fails its check does not keep the dialog open.
		eventArgs.Cancel = False
	End Sub

    Private Sub CmdInitSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInitSet.Click
        ' The current host text is stored in LAN_MAIN_IP before the modal dialog opens.
        LAN_MAIN_IP = Me.TextHost.Text
        If Language Then
            LabelMsg.Text = "IP 確認中....."
        End If
        LabelMsg.Visible = True
        ' Refresh paints the label now, because ShowDialog blocks this form's message loop until
        ' the detail dialog closes.
        LabelMsg.Refresh()
        frmLANDetail.ShowDialog()

        LabelMsg.Visible = False
        ' An empty result leaves the host, and likewise the port, unchanged.
        If frmLANDetail.frmIP <> "" Then
            TextHost.Text = frmLANDetail.frmIP
            LAN_MAIN_IP = frmLANDetail.frmIP
        End If
        If frmLANDetail.frmPort <> "" Then
            TextPort.Text = frmLANDetail.frmPort
        End If
    End Sub

    Private Sub frmLAN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Language Then
            'ja
            Me.Text = "通信設定"
            Frame1.Text = "ﾎｽﾄ名"
            Frame2.Text = "ﾎﾟｰﾄ"
            Frame6.Text = "ﾃﾞﾘﾐﾀ"
            Frame7.Text = "ﾀｲﾑｱｳﾄ時間"
            CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
            CmdInitSet.Text = "設定変更"
        End If
        TextHost.Text = LAN_RemoteHost
        TextPort.Text = CStr(LAN_RemotePort)
        TextTimOut.Text = CStr(LAN_TimeOut)
    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        LAN_RemoteHost = TextHost.Text
        ' CInt relies on TextPort_Validating having accepted a number from 1 to 65535.
        LAN_RemotePort = CInt((TextPort.Text))
        LAN_TimeOut = (TextTimOut.Text)
        ' The same values go to LANobj so that the connection object and the shared variables
        ' agree.
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut

        Me.Close()


    End Sub
    Private Sub TextHost_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextHost.Validating
        ' Starting from the incoming Cancel means this handler can only set cancellation, never
        ' clear it.
        Dim Cancel As Boolean = eventArgs.Cancel
        With Me.TextHost
            If .Text = "" Then
                If Language Then
                    MsgBox("ﾎｽﾄ名 (空白以外)", vbCritical, My.Application.Info.Title)
                Else
                    MsgBox("Host (not blank)", vbCritical, My.Application.Info.Title)
                End If
                Cancel = True
            End If
        End With
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TextPort_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextPort.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        With Me.TextPort
            ' OrElse skips Val for non-numeric text; for example, "0" and "70000" are numeric but
            ' fall outside 1–65535, so both are rejected.
            If IsNumeric(.Text) = False OrElse Val(.Text) < 1 OrElse Val(.Text) > 65535 Then
                If Language Then
                    MsgBox("ﾎﾟｰﾄ (数値)", vbCritical, My.Application.Info.Title)
                Else
                    MsgBox("port (number)", vbCritical, My.Application.Info.Title)
                End If
                Cancel = True
            End If
        End With
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TextTimOut_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextTimOut.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        With Me.TextTimOut
            ' For example, "600" passes while "601" and "-1" are rejected.
            If IsNumeric(.Text) = False Or Val(.Text) < 0 Or Val(.Text) > 600 Then
                If Language Then
                    MsgBox("ﾀｲﾑｱｳﾄ = 0 - 600", vbCritical, My.Application.Info.Title)
                Else
                    MsgBox("TimeOut = 0 - 600", vbCritical, My.Application.Info.Title)
                End If
                Cancel = True
            End If
        End With
        eventArgs.Cancel = Cancel
    End Sub
End Class
