' A settings dialog edits the remote host, port and timeout kept in shared module variables, and
' OK copies them into LANobj. Validating handlers keep focus in a box until its host is non-empty,
' its port is 1 to 65535, or its timeout is 0 to 600. CmdInitSet takes a host and port back from
' frmLANDetail. CmdGet reads the device's current port either through Get_Current or over a telnet
' session on port 23. Every telnet path puts the user's port, the write delimiter and
' LAN_TelnetFlg back before leaving.
Option Strict Off
Option Explicit On

Friend Class frmLAN
	
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
		' Cancel saves nothing: it ends the dialog without Close, which would check every box first.
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub
	
    ''' <summary>
    ''' The typed host goes into LAN_MAIN_IP before the detail dialog opens. An empty frmIP or
    ''' frmPort afterwards leaves the matching box unchanged, and Frame3 is enabled only when an IP
    ''' comes back.
    ''' </summary>
    Private Sub CmdInitSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInitSet.Click

        LAN_MAIN_IP = TextHost.Text

        If Language Then
            LabelMsg.Text = "IP 確認中....."
        End If

        LabelMsg.Visible = True
        ' Refresh paints the message now, because the modal dialog that follows blocks the form
        ' until it closes.
        LabelMsg.Refresh()
        frmLANDetail.ShowDialog()
        LabelMsg.Visible = False

        If frmLANDetail.frmIP <> "" Then
            TextHost.Text = frmLANDetail.frmIP
            LAN_MAIN_IP = frmLANDetail.frmIP

            Frame3.Enabled = True
        End If

        If frmLANDetail.frmPort <> "" Then
            TextPort.Text = frmLANDetail.frmPort
        End If


    End Sub
	
	Private Sub frmLAN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Pressing Cancel does not check the box being left.
		CancelButton_Renamed.CausesValidation = False
		
		'language option 追加 2017.1.6
		
		If Language Then
            Me.Text = "通信設定"
            Frame1.Text = "ﾎｽﾄ名"
            Frame2.Text = "ﾎﾟｰﾄ"
            Frame6.Text = "ﾃﾞﾘﾐﾀ"
            Frame7.Text = "ﾀｲﾑｱｳﾄ時間"
            CancelButton_Renamed.Text = "ｷｬﾝｾﾙ"
            CmdInitSet.Text = "初期設定"
            CmdInitSet.Text = "設定変更"
            Frame3.Text = "現在値"
            Frame4.Text = "ﾎｽﾄ名"
            Frame5.Text = "ﾎﾟｰﾄ"
            CmdGet.Text = "ﾎﾟｰﾄ読込"
        End If
		
        'フォーム初期化
        TextHost.Text = CStr(LAN_RemoteHost)
        ' The boxes start from the module values, so cancelling the dialog leaves those values as
        ' they were.
        TextPort.Text = CStr(LAN_RemotePort)
        TextTimOut.Text = CStr(LAN_TimeOut)

        TextHostDisp.Text = ""
        TextPortDisp.Text = ""
        ' LAN_Select is cleared on each load, and CmdGet tests it for 1 right after Test_Connect
        ' to choose its path.
        LAN_Select = 0

	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		
        ' The module variables are written first and then copied into LANobj, so the two stay
        ' equal.
        LAN_RemoteHost = TextHost.Text
        LAN_RemotePort = CInt(TextPort.Text)
        LAN_TimeOut = CShort(TextTimOut.Text)

        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
		
		Me.Close()
		
	End Sub
	
	Private Sub TextHost_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextHost.Validating
		' The incoming Cancel is kept, so a cancel already set by another handler is not reset
		' here.
		Dim Cancel As Boolean = eventArgs.Cancel
		If TextHost.Text = "" Then
			
			If Language Then
				MsgBox("ﾎｽﾄ名 (空白以外)",MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			Else
				MsgBox("Host (not blank)",MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
			End If
			
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextPort_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextPort.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		' OrElse stops at IsNumeric, so CDbl only sees numeric text. For example, "0" and "70000"
		' are refused, while "80" passes.
		If Not IsNumeric(TextPort.Text) OrElse CDbl(TextPort.Text) < 1 OrElse CDbl(TextPort.Text) > 65535 Then
			
			If Language Then
				MsgBox("ﾎﾟｰﾄ (数値)",MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
            Else
                MsgBox("port (number)", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
            End If

            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TextTimOut_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextTimOut.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Both ends are allowed: "0" and "600" pass, and "601" is refused.
        If Not IsNumeric(TextTimOut.Text) OrElse CDbl(TextTimOut.Text) < 0 OrElse CDbl(TextTimOut.Text) > 600 Then

            If Language Then
                MsgBox("ﾀｲﾑｱｳﾄ = 0 - 600", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
            Else
                MsgBox("TimeOut = 0 - 600", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, My.Application.Info.Title)
            End If

            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    '------------------------------------------------------------------------------------------------
    '   機能 :  設定値の読込
    '   引数 :  なし
    '   戻値 :  なし
    '------------------------------------------------------------------------------------------------
    Private Sub CmdGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGet.Click
        Dim ComBuf, CmdStr, LcyMsg As String
        Dim TmpPortNo As Integer
	
	    TextHostDisp.Text = ""
	    TextPortDisp.Text = ""
	    
	    Cursor = System.Windows.Forms.Cursors.WaitCursor

	    ComBuf = ""
	    'エラーメッセージ
	    If Language Then
	        LcyMsg = "設定読込エラー"
	    Else
	        LcyMsg = "Get Setting error"
	    End If
	
	    'ホスト名
	    Dim lanchk = Test_Connect(TextHost.Text)
	    ' On this path the returned text is converted with CInt, so "502" shows as 502. An empty
	    ' or Nothing reply jumps to Err_FromMsg, which skips the restore because no port was
	    ' swapped on this path.
	    If LAN_Select = 1 Then
	        Dim lanport As String = Nothing
	    
	        lanport = Get_Current(TextHost.Text)
	        If lanport IsNot Nothing AndAlso lanport <> "" Then
	            TextPortDisp.Text = CInt(lanport)
	            Cursor = System.Windows.Forms.Cursors.Default
	            Exit Sub
	        End If
	        GoTo Err_FromMsg

	    Else
		
		    '変数初期化

		    LAN_TelnetFlg = True
		    ' Telnet uses port 23, so the user's port is saved here. Both the success path and
		    ' Err_Restore restore it.
		    TmpPortNo = mdlCommon.LAN_RemotePort		'退避
	        LAN_RemotePort = 23		'ポート番号の変更

		    ' The socket is opened only if it is closed. DoEvents and a 500 ms sleep give the open
		    ' time to finish before the state is checked again.
		    If LANobj.IO_Open_State = False Then
	            LANobj.PortNum = LAN_RemotePort
	            LANobj.SGIOOpen()
	            System.Windows.Forms.Application.DoEvents()
		        Sleep(500)
		        If LANobj.IO_Open_State = False Then
		            GoTo Err_Restore
		        End If
		    End If
            ' With the delimiter off, the write sends CmdStr exactly as built, including its own
            ' vbCrLf. Both exit paths set it back to True.
            LANobj.IO_WrtAddDelimiter = False


        '----- telnet connect
        If Telnet_Connect() = False Then
            MsgBox(LcyMsg & " (Connect)", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
            GoTo Err_Restore
        End If

        '----- Password
        If Telnet_Pass() = False Then
            MsgBox(LcyMsg & " (Password)", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
            GoTo Err_Restore
        End If
		
		'------------------------------------------------------------------------------------------
        LAN_bytesTotal = 0

        CmdStr = "l_pt" & vbCrLf
        LANobj.SGIOWrite(CmdStr)
        System.Windows.Forms.Application.DoEvents()

        '受信処理
        If RcvDataInfo(5, ComBuf) = False Then
            MsgBox(LcyMsg & " (l_pt)", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
		    GoTo Err_Restore
	    Else
		    TextPortDisp.Text = ComBuf
	    End If
	    
	    'ソケットクローズ
	    SGClose()
	    'ポート番号を元に戻す
	    mdlCommon.LAN_RemotePort = TmpPortNo
	    LANobj.PortNum = mdlCommon.LAN_RemotePort
	
	    LANobj.IO_WrtAddDelimiter = True
        LAN_TelnetFlg = False

        Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
    End If
	
' Err_Restore falls through into Err_FromMsg. Any failure after the port swap therefore restores
' the state and then shows the general error as well as the specific one.
Err_Restore: 
    '-----　エラー処理

        SGClose()
        'ポート番号を元に戻す
        mdlCommon.LAN_RemotePort = TmpPortNo
        LANobj.PortNum = mdlCommon.LAN_RemotePort
        LAN_TelnetFlg = False
        LANobj.IO_WrtAddDelimiter = True

Err_FromMsg: 
    If Language Then
            MsgBox("設定読込エラー", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox("Error occured in getting setting.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        Cursor = System.Windows.Forms.Cursors.Default

    End Sub

	''' <summary>
	''' RcvDataInfo polls every 500 ms until received bytes appear or wTime seconds pass. It then
	''' turns bytReceiveData into text with Chr and keeps only what lies between the first and last
	''' "&gt;". For example, "a&gt;502&gt;" becomes "502&gt;" after the first cut and "502" after
	''' the second.
	''' </summary>
	Private Function RcvDataInfo(ByRef wTime As Short, ByRef StrBuf As String) As Boolean
	    Dim d, i As Integer
	    Dim StartTime As Double
	
	    StartTime = DateAndTime.Timer              'タイム取得(単位は秒)
	
		' The Timer >= StartTime test also ends the wait if Timer restarts from zero at midnight.
		Do While DateAndTime.Timer >= StartTime AndAlso DateAndTime.Timer < StartTime + wTime
			System.Windows.Forms.Application.DoEvents()
			Sleep(500)
			System.Windows.Forms.Application.DoEvents()
			
			' A failed read ends the wait at once with False and leaves StrBuf unchanged.
			If LANobj.Telnet_Read() = False Then
				RcvDataInfo = False
				Exit Function
			End If
			
			If LAN_bytesTotal > 0 Then
				Exit Do
			End If
		Loop 
		
		' If no bytes arrived before the time ran out, the function returns False with StrBuf
		' unchanged.
		If LAN_bytesTotal = 0 Then
			RcvDataInfo = False
			Exit Function
		End If
		
		StrBuf = ""
		For d = 0 To LAN_bytesTotal - 1 Step 1
			StrBuf = StrBuf & Chr(bytReceiveData(d))
		Next 
		
		i = InStr(StrBuf, ">")
		If i <> 0 Then
			StrBuf = Mid(StrBuf, i + 1, Len(StrBuf) - i)
		End If
		
		i = InStrRev(StrBuf, ">")
		If i <> 0 Then
			StrBuf = Mid(StrBuf, 1, i - 1)
        End If
        ' The count is cleared so the next call starts from an empty buffer.
        LAN_bytesTotal = 0

        RcvDataInfo = True
    End Function

End Class
