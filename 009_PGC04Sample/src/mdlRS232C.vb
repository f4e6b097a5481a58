' Puts the serial object RSobj and the LAN object LANobj behind one set of open, write, read and
' close calls, picking the object by the global Interface_Renamed. SGRead polls the chosen object
' and gathers text until the delimiter appears, a minimum length is reached, the timeout passes or
' TerminalEnd_Flg is set. Closing the LAN side replaces LANobj with a new SGLAN that carries over
' the old connection settings. Errors appear in a message box in Japanese or English depending on
' Language, and the call returns False.
Option Strict Off
Option Explicit On
Module mdlRS232C
	''' <summary>
	''' Set from outside to abort a pending SGRead, which checks it at the start of each poll.
	''' Nothing in this module clears it.
	''' </summary>
	Public TerminalEnd_Flg As Boolean
	
	'=========================================================================
	' 機能  : ProtoWrite()内で送信する
	' 形式  : SGWrite (byVal コマンド文字列)
	' 戻り値: 成功=1 失敗=0
	' 機能  : 通信を開始する前に次の処理を行い送信の準備をする
	'		  1) 指定されたポートをオープンする。
	'		  2) 指定されたデータにコマンド用の終端文字を追加する。
	'         3) ポートにコマンドデータを出力する。(SGIOWrite)
	' 注意  : ポートのオープンは呼び出し元が行っておいて下さい。
	' 引数  : String Wcmd		... 送信するデータ
	'========================================================================
	Public Function SGWrite(ByRef Wcmd As String) As Boolean
		Dim StrMsg As String
		
		On Error GoTo Err_Trap
		
		' Only the Comm and LAN interfaces write anything here. For any other interface nothing is
		' sent, yet the function still returns True.
		If Interface_Renamed = SGInterface.Comm Then 
			'IO送信
			Call RSobj.SGIOWrite((Wcmd))
			
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			Call LANobj.SGIOWrite((Wcmd))
			Application.DoEvents()
		End If
		
		SGWrite = True
		Exit Function
		
Err_Trap: 
		If Language Then
			StrMsg = "送信時にエラーが発生しました。"
		Else
			StrMsg = "Error occurred at the transmission."
		End If
		MsgBox(StrMsg, MsgBoxStyle.Critical, My.Application.Info.Title)
		SGWrite = False
		
	End Function
	
	
	
	'=========================================================================
	' 機能  : ProtoRead()内で受信する
	' 形式  : SGRead ( rcmd, [rnum])
	' 戻り値: 成功=1 失敗=0
	' 機能  : データを受信し、引数にセットする
	'		  SGIORead() で受信を行うがポーリングのため受信スピードが速いため
	'		  いったんバッファに受信し、終端文字列の有無を確認してから、
	'		   rcmd(返信データ)に反映する。
	' 注意  : 本サンプルソースでは受信終了を待つためのポーリングの終了を終端文
	'		   字と待ち時間で判断している。よって状況に応じて変更して下さい。
	' 引数　: String Rcmd		... 返信データ
	'		  Integer Rnum		... 受信に必要な最小バイト数	省略可
	'								以上のものを指定するとその数を満たしたときに終了
	'								する。省略すると、"\n" を受け取るまで受信を繰り
	'								返す。また Rnum の値に関わらず、終端文字が存在す
	'								る場合もその時点で終了する。
	'								
	'		  Boolean tmmsg		timeoutメッセージ表示可否
	'							省略すると表示されます
	'							2010.09.23 追加
	'========================================================================
    Public Function SGRead(ByRef Rcmd As String, Optional ByRef Rnum As Short = 0, Optional ByRef tmmsg As Boolean = True) As Boolean
		Dim StrMsg, RcvData, tmprcmd As String
		Dim sgnret As Boolean
		Dim ftmout As Object
		Dim tout As Short
		
		On Error GoTo Err_Trap
		tmprcmd = ""
		Dim Delimiter As String
		Delimiter = ""
		
		'2010.09.29
		If Interface_Renamed = SGInterface.Comm Then 
			Delimiter = Comm_Delimiter
			tout = Comm_Timeout
		ElseIf Interface_Renamed = SGInterface.USB Then 
			Delimiter = USB_Delimiter
			tout = USB_TimeOut
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			Delimiter = LAN_Delimiter
			tout = LAN_TimeOut
		End If
		'end 2010.09.23
		
		SGRead = True
		
		' VB.Timer gives seconds since midnight, and the timeout below is measured against this
		' starting value.
		ftmout = VB.Timer
		
		' SGRead doubles as the loop condition and goes False when a stop condition is met. After
		' the loop it is reset to True, so the function returns False only on timeout or error.
		' For example, with Rnum 5, chunks "OK" and "123" end the loop on the second poll with
		' Rcmd "OK123".
		Do While (SGRead)
			' On a forced stop, the active object's read is flagged to stop and the loop exits.
			' The function returns True and leaves Rcmd unassigned.
			If TerminalEnd_Flg Then
				'強制終了
				If Interface_Renamed = SGInterface.Comm Then 
					RSobj.IO_Read_Stop = True
					RSobj.Msg_Show = False
				ElseIf Interface_Renamed = SGInterface.LAN Then 
					LANobj.IO_Read_Stop = True
					LANobj.Msg_Show = False
				End If
				
				Exit Do
			End If
			
			' 受信
			If Interface_Renamed = SGInterface.Comm Then 
				RcvData = ""
				' Each poll's chunk is appended to tmprcmd, so a reply split across several reads
				' is reassembled before the checks below.
				sgnret = RSobj.SGIORead(RcvData, 0)
				If RcvData <> "" Then
					tmprcmd = tmprcmd & RcvData
					RcvData = ""
				End If
			ElseIf Interface_Renamed = SGInterface.LAN Then 
				RcvData = ""
				sgnret = LANobj.SGIORead(RcvData, 0)
				Application.DoEvents()
				If RcvData <> "" Then
					tmprcmd = tmprcmd & RcvData
					RcvData = ""
				End If
			End If
			
			' 終端文字による終了判定
			If Delimiter <> "" Then
				' Rcmd receives the whole buffer, including the delimiter and anything after it in
				' the same chunk. The mdlMarkCOM parsers cut at the delimiter themselves.
				If InStr(1, tmprcmd, Delimiter) <> 0 Then
					' 終端文字が受信データに存在していればその時点で終了
					Rcmd = tmprcmd
					SGRead = False
				End If
			End If
			
			' 受信すべき文字数が規定時中の場合継続
			If Rnum <> 0 Then
				' An Rnum of 0 disables the length condition. Both the delimiter and length checks
				' run on every pass, and either one ends the loop.
				If Not (Len(tmprcmd) < Rnum) Then
					Rcmd = tmprcmd
					SGRead = False
				End If
			End If
			
			
			'タイムアウト制限時間を設定（秒）
			If tout <> 0 Then
				'        制限時間を経てば、ループを抜ける。
				If VB.Timer > (ftmout + tout) Then
					If tmmsg = True Then
						If Language Then
							StrMsg = "通信タイムアウトです。"
						Else
							StrMsg = "Communication is timeout."
						End If
						MsgBox(StrMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
					End If
					' On timeout, any partial text received so far is still returned in Rcmd,
					' while the result is False. For example, tout 3 with a start of 100.0 gives
					' up once Timer passes 103.0. A tout of 0 never times out.
					Rcmd = tmprcmd
					SGRead = False
					Exit Function
				End If
			End If
			
		Loop 
		' This also covers the forced-stop exit, which returns True.
		SGRead = True
		Exit Function
		
		
Err_Trap: 
		If Language Then
			StrMsg = "受信時にエラーが発生しました。"
		Else
			StrMsg = "Error occurred at the reception."
		End If
		MsgBox(StrMsg, MsgBoxStyle.Critical, My.Application.Info.Title)
		SGRead = False
        

	End Function
	
	
	'=========================================================================
	' 機能  : ポートオープン
	' 形式  : SGOpen(byval comport as integer ) 
	' 戻り値: 成功=1 失敗=0
	' 機能  : グローバルオブジェクトを作成し、通信をオープンする
	' 引数  : Integer Portnumber		... PC側で使用するポート番号を指定する。
	'									　配列で指定されたポート番号がマッチすれば
	'									　オープンする。
	'========================================================================
	Public Function SGOpen() As Boolean
		Dim LCmsg As String
		
		On Error GoTo Err_Trap
		
		' The Comm branch clears IO_Read_Stop so that a read stopped through TerminalEnd_Flg can
		' run again. Opening is skipped if the port is already open.
		If Interface_Renamed = SGInterface.Comm Then 
			RSobj.IO_Read_Stop = False
			If Not RSobj.IO_Open_State Then
				
				If Not RSobj.SGIOOpen() Then
					' A failed open jumps to the same handler as a runtime error, so both show the
					' open error message.
					GoTo Err_Trap
				End If
			End If
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			If Not LANobj.IO_Open_State Then
				
				If Not LANobj.SGIOOpen() Then
					GoTo Err_Trap
				End If
			End If
			
		End If
		
		SGOpen = True
		Exit Function
		
Err_Trap: 
		If Language Then
			LCmsg = "デバイスOPEN時にエラーが発生しました。"
		Else
			LCmsg = "Error occurred at the device open."
		End If
		MsgBox(LCmsg, MsgBoxStyle.Critical, My.Application.Info.Title)
		SGOpen = False
		
	End Function
	
	'=========================================================================
	' 機能  : ポートクロース
	' 形式  : Function SGClose() as Boolean
	' 戻り値: 成功=1 失敗=0
	' 機能  : グローバルオブジェクトを破壊し、通信をクローズする
	' 引数  : なし
	'========================================================================
	Public Function SGClose() As Boolean
		Dim LCmsg As String
		
		Dim Delimiter As String
		Delimiter = ""
		Dim TimeOut As Integer
		Dim PortNum As Integer
		Dim Host As String
		Host = ""
		On Error GoTo Err_Trap
		
		If Interface_Renamed = SGInterface.Comm Then 
			Call RSobj.SGIOClose()
			RSobj.IO_Read_DoEvents = True
			
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			
			' The settings are saved before closing because LANobj is replaced by a new SGLAN
			' below. Only these four values carry over; any other state of the old object is
			' dropped.
			Delimiter = LANobj.Delimiter
			TimeOut = LANobj.TimeOut
			PortNum = LANobj.PortNum
			Host = LANobj.Host
			
			Call LANobj.SGIOClose()
			LANobj.IO_Read_DoEvents = True
			
			LANobj = New SGLAN
			LANobj.Delimiter = Delimiter
			LANobj.TimeOut = TimeOut
			LANobj.PortNum = PortNum
			LANobj.Host = Host
			
			
		End If
		
		SGClose = True
		Exit Function
		
Err_Trap: 
		If Language Then
			LCmsg = "デバイスCLOSE時にエラーが発生しました。"
		Else
			LCmsg = "Error occurred at the device close."
		End If
		MsgBox(LCmsg, MsgBoxStyle.Critical, My.Application.Info.Title)
		SGClose = False
		
	End Function
	
	'=========================================================================
	' 機能　: ポート番号文字列を分解
	'========================================================================
	Public Function Div_Port_Str(ByRef Settings As String, ByRef Div As Short) As String
		' Returns the Div-th of four comma-separated fields. For example, "COM1,9600,8,N" with Div
		' 2 gives "9600", and Div 4 gives "N". A Div outside 1 to 4 gives "". Each field before
		' the wanted one must end in a comma, because a missing comma makes InStr return 0 and Mid
		' receive a negative length.
		Dim xCnt As Short
		Dim zCnt As Short
		Dim yCnt As Short
		Dim aCnt As Short
		Dim Md1, Md2, MD3, Md4 As String
		
		aCnt = Len(Settings)
		yCnt = 1
		zCnt = InStr(yCnt, Settings, ",")
		Md1 = Mid(Settings, yCnt, zCnt - yCnt)
		
		If Div = 1 Then
			Div_Port_Str = Md1
			Exit Function
		End If
		yCnt = zCnt + 1
		zCnt = InStr(yCnt, Settings, ",")
		Md2 = Mid(Settings, yCnt, zCnt - yCnt)
		
		If Div = 2 Then
			Div_Port_Str = Md2
			Exit Function
		End If
		yCnt = zCnt + 1
		zCnt = InStr(yCnt, Settings, ",")
		MD3 = Mid(Settings, yCnt, zCnt - yCnt)
		
		If Div = 3 Then
			Div_Port_Str = MD3
			Exit Function
		End If
		yCnt = zCnt + 1
		' The last field has no closing comma, so its length is the total length minus the
		' position of the third comma. For "COM1,9600,8,N", that is 13 - 12 = 1.
		xCnt = aCnt - zCnt
		Md4 = Mid(Settings, yCnt, xCnt)
		
		If Div = 4 Then
			Div_Port_Str = Md4
			Exit Function
		End If
		
		Div_Port_Str = ""
		
	End Function
	
	''' <summary>
	''' Keeps only LF, CR, &amp;H1A and printable characters &amp;H20 to &amp;H7E, and drops
	''' everything else. For example, "A" &amp; Chr(0) &amp; "B" &amp; vbCr becomes "AB" &amp; vbCr.
	''' </summary>
	Private Function DelGarbage(ByRef buf As String) As String
		'消費
		Dim Scount As Short
		Dim Slen As Short
		Dim Chbuf As String
		Dim nm As Short
		Dim Tmpbuf As String
		
		Slen = Len(buf)
		Tmpbuf = ""
		
		For Scount = 1 To Slen
			
			Chbuf = Mid(buf, Scount, 1)
			' Asc returns a code above &H7E for a character outside that range, so such a
			' character matches no branch and is dropped.
			nm = Asc(Chbuf)
			If nm = 10 Then
				Tmpbuf = Tmpbuf & Chbuf 
			ElseIf nm = 13 Then 
				Tmpbuf = Tmpbuf & Chbuf 
			ElseIf nm = &H1A Then 
				Tmpbuf = Tmpbuf & Chbuf 
			ElseIf nm >= &H20 And nm <= &H7E Then 
				Tmpbuf = Tmpbuf & Chbuf 
			End If
			
		Next Scount
		
		DelGarbage = Tmpbuf
		
	End Function
	
End Module
