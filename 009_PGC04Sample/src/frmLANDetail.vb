' Edits and applies a device's LAN settings: local IP, subnet mask, default gateway, port and
' eight peer host addresses, all held in shared LAN_ variables. Load copies those variables into
' the text boxes, and each box is checked by a Validating handler when focus leaves it. OK writes
' the boxes back to the variables and picks a path by LAN_Select. When it is 1, Set_IP and
' Set_Port apply the values. Otherwise a telnet session on port 23 sends one "key=value" command
' per setting, RcvData confirms each reply, and a "save" follows. After a successful apply, a
' timestamped line is appended to IP_PGC04.txt in the application folder.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmLANDetail
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Filled in Load from the designer controls _LabelIP_0 to _LabelIP_7 and _TextIP_0 to
	''' _TextIP_7. Index n matches LAN_ip(n) and the device command ip0(n+1).
	''' </summary>
	Public LabelIP() As System.Windows.Forms.Label
	Public TextIP() As System.Windows.Forms.TextBox
	''' <summary>
	''' OKButton_Click sets frmIP and frmPort to the entered local IP and port before the device is
	''' written. Cancel empties them.
	''' </summary>
	Public frmIP As String
	Public frmPort As String
	
	
	''' <summary>
	''' Only frmIP and frmPort are cleared here. The shared LAN_ values are written by OK alone, so
	''' they stay as they were.
	''' </summary>
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		
		'! 2003.12.16 追加        -- From Here
		frmIP = ""
		frmPort = ""
		'! 2003.12.16 追加        -- End
		
		Me.Close()
	End Sub
	
	Private Sub frmLANDetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lngLoopCnt As Short
		Dim bRtn As Boolean
		
		' When Language is False the captions are set to English. Otherwise only the title is set,
		' and every other caption keeps its designer text.
		If Language = False Then
			Frame1.Text = "IP Address"
			Frame2.Text = "Subnet mask"
			Frame3.Text = "Default route gateway"
			Frame4.Text = "Port number"
			Label1.Text = "The IP address of the partner host who permits passive_open"
		Else
			Me.Text = "設定変更"
		End If
		
		' ReDim with an upper bound of 7 gives eight elements, indices 0 to 7, one per peer
		' address box.
		ReDim LabelIP(7)
		ReDim TextIP(7)
		
		'-- LabelIP,TextIPの参照設定
		LabelIP(0) = _LabelIP_0
		LabelIP(1) = _LabelIP_1
		LabelIP(2) = _LabelIP_2
		LabelIP(3) = _LabelIP_3
		LabelIP(4) = _LabelIP_4
		LabelIP(5) = _LabelIP_5
		LabelIP(6) = _LabelIP_6
		LabelIP(7) = _LabelIP_7
		
		TextIP(0) = _TextIP_0
		TextIP(1) = _TextIP_1
		TextIP(2) = _TextIP_2
		TextIP(3) = _TextIP_3
		TextIP(4) = _TextIP_4
		TextIP(5) = _TextIP_5
		TextIP(6) = _TextIP_6
		TextIP(7) = _TextIP_7
		
		' Handles cannot name array elements, so a single shared handler is attached to all eight
		' boxes. TextIP_Validating then finds the box that raised the event with Array.IndexOf.
		For lngLoopCnt = 0 To 7
			AddHandler TextIP(lngLoopCnt).Validating, AddressOf TextIP_Validating
		Next 
		
		' The boxes show the current shared values, and OKButton_Click writes their contents back
		' to the same variables.
		TextL_ip.Text = LAN_l_ip
		TextMask.Text = LAN_mask
		TextGwip.Text = LAN_gwip
		TextL_pt.Text = LAN_l_pt
		
		For lngLoopCnt = 0 To 7
			TextIP(lngLoopCnt).Text = LAN_ip(lngLoopCnt)
		Next 
		
		bRtn = Test_Connect(LAN_MAIN_IP)
		
		' LAN_Select also decides the path in OKButton_Click: 1 applies the values with Set_IP and
		' Set_Port, and any other value uses the telnet path.
		If LAN_Select = 1 Then
			Frame5.Visible = False
			
		Else
			Frame5.Visible = True
			
		End If
	End Sub
	
	'OKボタンクリック処理
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Dim sInitCommand As String
		Dim sErrMsg As String
		Dim nLoopCnt As Short
		Dim nReadMask As Short
		Dim lngOldPort As Integer
		Dim bRtn As Boolean
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		If Language = True Then
			Label2.Text = "設定中･･･"
		Else
			Label2.Text = "Now setting..."
		End If
		
		' The shared variables are overwritten before anything is applied, so they keep the new
		' entries even when applying fails.
		LAN_l_ip = TextL_ip.Text
		LAN_mask = TextMask.Text
		LAN_gwip = TextGwip.Text
		LAN_l_pt = TextL_pt.Text
		
		For nLoopCnt = 0 To 7
			LAN_ip(nLoopCnt) = TextIP(nLoopCnt).Text
		Next 
		
		'フラグ設定(マスク値計算) 2004-05-09
		Dim Ary_Mask() As String = Split(LAN_mask, ".")
		
		nReadMask = 0
		'2004-05-09
		For nLoopCnt = 0 To 3
			Select Case Ary_Mask(nLoopCnt)
				Case "255"
					nReadMask = nReadMask + 8
				Case "254"
					nReadMask = nReadMask + 7
				Case "252"
					nReadMask = nReadMask + 6
				Case "248"
					nReadMask = nReadMask + 5
				Case "240"
					nReadMask = nReadMask + 4
				Case "224"
					nReadMask = nReadMask + 3
				Case "192"
					nReadMask = nReadMask + 2
				Case "128"
					nReadMask = nReadMask + 1
				Case "0"
					nReadMask = nReadMask + 0
			End Select
		Next 
		frmIP = LAN_l_ip
		frmPort = LAN_l_pt
		
		If LAN_Select = 0 Then
			bRtn = Test_Connect(LAN_MAIN_IP)
		End If
		
		If LAN_Select = 1 Then
			
			' A failure on this path goes to IP_SET_ERR, which only resets the cursor and reports
			' the error, because no telnet state was changed.
			bRtn = Set_IP(LAN_l_ip, LAN_gwip, LAN_mask)
			If bRtn = False Then
				GoTo IP_SET_ERR
			End If
			
			System.Windows.Forms.Application.DoEvents()
			
			' Set_Port is tried only when the new address answers Test_Connect. If it does not
			' answer, the success message is still shown.
			If Test_Connect(LAN_l_ip) = True Then
				bRtn = Set_Port(LAN_l_ip, LAN_l_pt)
				If bRtn = False Then
					GoTo IP_SET_ERR
				End If
			End If
		Else
			' The telnet session targets LAN_MAIN_IP, not the newly entered local address.
			LANobj.Host = LAN_MAIN_IP
			If Language = False Then
				sErrMsg = "Setting error"
			Else
				sErrMsg = "設定エラー"
			End If
			
			'telnet処理
			LAN_TelnetFlg = True
			'-- Telnet接続ポート番号を変更するのでレジストリに登録しているポート番号を待避
			lngOldPort = LAN_RemotePort
			' The stored remote port is swapped for 23 for the telnet session. lngOldPort restores
			' it on both the success path and at IP_MODIFY_ERR.
			LAN_RemotePort = 23
			
			' The connection is opened only if it is not already open, then checked again after a
			' 500 ms wait.
			If LANobj.IO_Open_State = False Then
				LANobj.PortNum = LAN_RemotePort
				LANobj.SGIOOpen()
				System.Windows.Forms.Application.DoEvents()
				Sleep(500)
				If LANobj.IO_Open_State = False Then
					GoTo IP_MODIFY_ERR
				End If
			End If
			' Each command already ends with vbCrLf, so the automatic delimiter is turned off
			' here. Both exit paths turn it back on.
			LANobj.IO_WrtAddDelimiter = False
			
			'Telnetログオン処理
			If Telnet_Connect() = False Then
				MsgBox(sErrMsg & " (Connect)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			'Telnetパスワード入力処理
			If Telnet_Pass() = False Then
				MsgBox(sErrMsg & " (Password)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			
			'IPアドレス設定処理
			LAN_bytesTotal = 0
			' LAN_bytesTotal is reset before each command so that RcvData sees only the reply to
			' that command. RcvData(5) waits up to 5 seconds for a reply containing "OK".
			sInitCommand = "l_ip=" & LAN_l_ip & vbCrLf
			LANobj.SGIOWrite(sInitCommand)
			System.Windows.Forms.Application.DoEvents()
			If RcvData(5) = False Then
				MsgBox(sErrMsg & " (l_ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			
			'サブネットマスク設定処理
			LAN_bytesTotal = 0
			sInitCommand = "mask=" & CStr(nReadMask) & vbCrLf
			LANobj.SGIOWrite(sInitCommand)
			System.Windows.Forms.Application.DoEvents()
			If RcvData(5) = False Then
				MsgBox(sErrMsg & " (mask)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			
			'デフォルトルートゲートウェイ設定処理
			LAN_bytesTotal = 0
			sInitCommand = "gwip=" & LAN_gwip & vbCrLf
			LANobj.SGIOWrite(sInitCommand)
			System.Windows.Forms.Application.DoEvents()
			If RcvData(5) = False Then
				MsgBox(sErrMsg & " (gwip)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			
			'ポート番号設定コマンド
			LAN_bytesTotal = 0
			sInitCommand = "l_pt=" & LAN_l_pt & vbCrLf
			LANobj.SGIOWrite(sInitCommand)
			System.Windows.Forms.Application.DoEvents()
			If RcvData(5) = False Then
				MsgBox(sErrMsg & " (l_pt)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			
			'Passive_Openを許可する相手側ホストのIPアドレス設定コマンド
			For nLoopCnt = 0 To 7
				LAN_bytesTotal = 0
				' nLoopCnt + 1 numbers the commands ip01 to ip08, so TextIP(0) is sent as ip01.
				sInitCommand = "ip0" & CStr(nLoopCnt + 1) & "=" & LAN_ip(nLoopCnt) & vbCrLf
				LANobj.SGIOWrite(sInitCommand)
				System.Windows.Forms.Application.DoEvents()
				If RcvData(5) = False Then
					MsgBox(sErrMsg & " (ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
					GoTo IP_MODIFY_ERR
				End If
			Next 
			
			'データセーブコマンド
			LAN_bytesTotal = 0
			' The save command gets an extra one-second sleep before RcvData starts its own
			' 5-second wait.
			sInitCommand = "save" & vbCrLf
			LANobj.SGIOWrite(sInitCommand)
			System.Windows.Forms.Application.DoEvents()
			'１秒待つ
			Sleep(1000)
			System.Windows.Forms.Application.DoEvents()
			If RcvData(5) = False Then
				MsgBox(sErrMsg & " (save)", MsgBoxStyle.Critical, My.Application.Info.Title)
				GoTo IP_MODIFY_ERR
			End If
			
			'PGC-04クローズ処理
			SGClose()
			
			'-- 待避していたレジストリに登録されているポート番号設定
			LAN_RemotePort = lngOldPort
			LANobj.PortNum = LAN_RemotePort
			LANobj.IO_WrtAddDelimiter = True
			LAN_TelnetFlg = False
			
			Me.Cursor = System.Windows.Forms.Cursors.Default
			
			If Language = True Then
				Label2.Text = "設定OK"
				MsgBox("設定終了しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
			Else
				Label2.Text = "Setting OK"
				MsgBox("Finish setting.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
			End If
			
			' The log line is written only after the device has confirmed the save.
			IPInfoWrite(LAN_l_ip, LAN_mask, LAN_gwip, LAN_l_pt)
			
			Me.Close()
			Exit Sub
			
		End If
		
		
		' Only the LAN_Select = 1 path reaches this point, because the telnet branch ends with its
		' own Exit Sub.
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		If Language = True Then
			Label2.Text = "設定OK"
			MsgBox("設定終了しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
		Else
			Label2.Text = "Setting OK"
			MsgBox("Finish setting.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
		End If
		
		IPInfoWrite(LAN_l_ip, LAN_mask, LAN_gwip, LAN_l_pt)
		
		Me.Close()
		Exit Sub
		
' Every telnet-path failure arrives here, including a failed open. It closes the link and restores
' the saved port, the telnet flag and the delimiter. The form stays open so the values can be
' corrected.
IP_MODIFY_ERR: 
		'PGC-04クローズ処理
		SGClose()
		'Telnet時は待避していたレジストリに登録されているポート番号設定
		LAN_RemotePort = lngOldPort
		LANobj.PortNum = LAN_RemotePort
		LAN_TelnetFlg = False
		'-- IPアドレス設定時はコマンドの後に改行コードを付加するのを無効にしているので
		'-- 有効に戻す
		LANobj.IO_WrtAddDelimiter = True
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		If Language = True Then
			Label2.Text = "設定NG"
			MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			Label2.Text = "Setting NG"
			MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
		Exit Sub
		
' Reached only from the Set_IP path. The form stays open.
IP_SET_ERR: 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		If Language = True Then
			Label2.Text = "設定NG"
			MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
		Else
			Label2.Text = "Setting NG"
			MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
		End If
		
	End Sub
	
	'デフォルトルートゲートウェイ
	Private Sub TextGwip_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextGwip.Validating
		' Setting eventArgs.Cancel to True keeps focus in the box until it holds a valid address.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim b As Boolean
		Dim ChkStr As String
		
		ChkStr = TextGwip.Text
		b = CheckAddress(ChkStr)
		If b = False Then
			If Language = True Then
				MsgBox("デフォルトルートゲートウェイ　IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("IP address of default route gateway error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	'IPアドレス
	Private Sub TextIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim b As Boolean
		' Finds which of the eight boxes raised the event, since they all share this handler.
		Dim Index As Short = Array.IndexOf(TextIP, eventSender)
		
		Dim ChkStr As String
		With TextIP(Index)
			ChkStr = .Text
			b = CheckAddress(ChkStr)
			' CheckAddress takes ChkStr ByRef, so the text is written back afterwards. The shown
			' CheckAddress does not change the string.
			.Text = ChkStr
		End With
		If b = False Then
			If Language = True Then
				MsgBox("IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("IP address error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextL_ip_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextL_ip.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim b As Boolean
		Dim ChkStr As String
		
		ChkStr = TextL_ip.Text
		b = CheckAddress(ChkStr)
		If b = False Then
			If Language = True Then
				MsgBox("IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("IP address error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' The checks run one after another without stopping, so one bad entry can raise several boxes.
	''' An empty field gives two: it fails the empty check and then IsNumeric. Val of an empty
	''' string is 0, which passes the range check. "70000" fails only the range check.
	''' </summary>
	Private Sub TextL_pt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextL_pt.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If TextL_pt.Text = "" Then
			If Language = True Then
				MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		
		If IsNumeric(TextL_pt.Text) = False Then
			If Language = True Then
				MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		Dim dw As Double
		dw = Val(TextL_pt.Text)
		If dw < 0 Or dw > 65535 Then
			If Language = True Then
				MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		' Port 23 is refused because OKButton_Click uses that port for the telnet session.
		If dw = 23 Then
			If Language = True Then
				MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
	
	'サブネットマスク
	Private Sub TextMask_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextMask.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim b As Boolean
		Dim ChkStr As String
		
		ChkStr = TextMask.Text
		b = CheckMask(ChkStr)
		If b = False Then
			If Language = True Then
				MsgBox("サブネットマスクエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Subnet mask error", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Function CheckAddress(ByRef ChkStr As String) As Boolean
		
		Dim b As Boolean
		b = True
		If ChkStr = "" Then
			b = False
		Else
			Dim ii As Short
			Dim Ary() As String = Split(ChkStr, ".")
			
			If UBound(Ary) <> 3 Then
				b = False
			Else
				For ii = 0 To 3
					If IsNumeric(Ary(ii)) = False Then
						b = False
						' Exit Function skips the final assignment, so the function returns False,
						' the default for a Boolean.
						Exit Function
					End If
					If Val(Ary(ii)) < 0 Or Val(Ary(ii)) > 255 Then
						b = False
						Exit Function
					End If
				Next ii
			End If
		End If
		
		CheckAddress = b
	End Function
	
	Private Function CheckMask(ByRef ChkStr As String) As Boolean
		
		Dim b As Boolean
		b = True
		If ChkStr = "" Then
			b = False
		Else
			Dim ii As Short
			Dim Ary() As String = Split(ChkStr, ".")
			
			If UBound(Ary) <> 3 Then
				b = False
			Else
				' Each octet is checked against the nine allowed mask values, and an octet that
				' follows one other than 255 must be 0.
				For ii = 0 To 3
					If ii > 0 AndAlso Ary(ii - 1) <> "255" AndAlso Ary(ii) <> "0" Then
						b = False
						Exit Function
					End If
					Select Case Ary(ii)
						Case "255"
						Case "254"
						Case "252"
						Case "248"
						Case "240"
						Case "224"
						Case "192"
						Case "128"
						Case "0"
						Case Else
							b = False
							Exit Function
					End Select
				Next ii
			End If
		End If
		
		CheckMask = b
	End Function
	
	'送受信処理(StrucLan用)
	Private Function RcvData(ByRef wTime As Short) As Boolean
		Dim nLoopCnt As Integer
		Dim sReadMsg As String
		
		Dim fStart As Single
		fStart = Microsoft.VisualBasic.DateAndTime.Timer
		Do While Microsoft.VisualBasic.DateAndTime.Timer < fStart + wTime
			System.Windows.Forms.Application.DoEvents()
			Sleep(500)
			System.Windows.Forms.Application.DoEvents()
			'受信データがあるかチェック
			If LANobj.Telnet_Read() = False Then
				RcvData = False
				Exit Function
			End If
			If LAN_bytesTotal > 0 Then
				Exit Do
			End If
		Loop 
		
		If LAN_bytesTotal = 0 Then
			RcvData = False
			Exit Function
		End If
		
		sReadMsg = ""
		For nLoopCnt = 0 To LAN_bytesTotal - 1
			sReadMsg = sReadMsg & Chr(bytReceiveData(nLoopCnt))
		Next 
		
		'受信データをチェック
		If InStr(sReadMsg, "OK") <> 0 Then
			RcvData = True
		Else
			RcvData = False
		End If
		' Clears the byte count after a reply so that the next command starts from zero.
		LAN_bytesTotal = 0
	End Function
	
	''' <summary>
	''' Appends one line, "yyyy/MM/dd HH:mm:ss IP mask gateway port", to IP_PGC04.txt in the
	''' application folder, using the system default encoding. Opening in append mode creates the
	''' file if it is missing.
	''' </summary>
	Private Function IPInfoWrite(ByVal IP As String, ByVal SM As String, ByVal GW As String, ByVal PT As String) As Boolean
		Dim fn As String
		Dim PathFn As String
		Dim OutputText As String
		Dim DirPath As String
		Dim DT As String
		
		fn = "IP_PGC04.txt"
		DirPath = My.Application.Info.DirectoryPath.ToString
		PathFn = DirPath & "\" & fn
		Dim sw As New System.IO.StreamWriter(PathFn, True, System.Text.Encoding.Default)
		DT = Now.ToString("yyyy/MM/dd HH:mm:ss ")
		OutputText = DT
		OutputText = OutputText & IP & " " & SM & " " & GW & " " & PT
		sw.WriteLine(OutputText)
		sw.Close()
	End Function
End Class
