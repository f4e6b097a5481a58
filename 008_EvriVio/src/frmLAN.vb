' Dialog for editing the shared LAN connection settings: host, port and timeout. Load copies the
' shared variables into the text boxes. Each box's Validating handler rejects blank or
' out-of-range input. OK writes the values back to the variables and to LANobj. The change button
' opens a separate detail dialog, and any non-empty host or port it returns overwrites the boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmLAN
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Called only when Language is set, this sets GDI character set 128 on the form and its
	''' controls. Me.Controls holds only direct children, so controls inside frames keep their font,
	''' and On Error Resume Next skips any control that fails.
	''' </summary>
	Private Sub Set_Fontvalue()
        On Error Resume Next

        Dim objcontrol As System.Windows.Forms.Control

        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

        For Each objcontrol In Me.Controls
            objcontrol.Font = VB6.FontChangeGdiCharSet(objcontrol.Font, 128)
        Next objcontrol

    End Sub
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		Me.Close()
	End Sub

	Private Sub frmLAN_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Closing writes nothing, so a box that fails its check does not keep the dialog open.
		eventArgs.Cancel = False
	End Sub
	
	Private Sub CmdInitSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInitSet.Click
		
		' The host box is stored in LAN_MAIN_IP before the detail dialog opens, and Refresh paints
		' the message before ShowDialog blocks.
		LAN_MAIN_IP = TextHost.Text
		If Language Then
			LabelMsg.Text = "IP 確認中....."
		End If
		LabelMsg.Visible = True
		LabelMsg.Refresh()

        frmLANDetail.ShowDialog()

        LabelMsg.Visible = False
		
        ' An empty result from the detail dialog leaves the box and LAN_MAIN_IP unchanged.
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
            Me.Text = "通信設定"
            Frame1.Text = "ﾎｽﾄ名"
            Frame2.Text = "ﾎﾟｰﾄ"
            Frame6.Text = "ﾃﾞﾘﾐﾀ"
            Frame7.Text = "ﾀｲﾑｱｳﾄ時間"
            CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
            CmdInitSet.Text = "設定変更"
        End If
		
		If Language Then
			Set_Fontvalue()
		End If
		
		TextHost.Text = LAN_RemoteHost
		TextPort.Text = CStr(LAN_RemotePort)
		TextTimOut.Text = CStr(LAN_TimeOut)
		
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		
        LAN_RemoteHost = TextHost.Text
        ' CInt and CShort throw on non-numeric text. The Validating handlers allow only a numeric
        ' port of 0 to 65535 and a timeout of 0 to 600, which fits in a Short.
        LAN_RemotePort = CInt(TextPort.Text)
        LAN_TimeOut = CShort(TextTimOut.Text)
        ' The connection object is updated after the shared variables, so both hold the same
        ' values when the dialog closes.
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        Me.Close()
		
    End Sub
	
	Private Sub TextHost_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextHost.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If TextHost.Text = "" Then
			If Language Then
				MsgBox("ﾎｽﾄ名 (空白以外)", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Host (not blank)", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			' Cancel keeps focus in the box until the text is corrected.
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextPort_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextPort.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' OrElse stops at a failed IsNumeric, so CDbl never sees non-numeric text. For example,
		' 70000 fails the range test and 8080 passes.
		If Not IsNumeric(TextPort.Text) OrElse CDbl(TextPort.Text) < 0 OrElse CDbl(TextPort.Text) > 65535 Then
			If Language Then
				MsgBox("ﾎﾟｰﾄ (数値)", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("port (number)", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextTimOut_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextTimOut.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' Or evaluates every test, but Val returns 0 for text it cannot read, so the range checks
		' do not throw. For example, 700 is rejected and 600 is accepted.
		If Not IsNumeric(TextTimOut.Text) Or Val(TextTimOut.Text) < 0 Or Val(TextTimOut.Text) > 600 Then
			If Language Then
				MsgBox("ﾀｲﾑｱｳﾄ = 0 - 600", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("TimeOut = 0 - 600", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
End Class
