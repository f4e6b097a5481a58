' Routes write, read, open, close and buffer-clear calls to the serial object RSobj when
' Interface_Renamed is 1, or to the LAN object LANobj when it is 3. For other values neither
' object is reached, and SGWrite, SGOpen and SGClose just return True. SGRead gathers chunks in a
' polling loop until one of four things happens: the interface's delimiter appears, a requested
' length is reached, the timeout passes, or TerminalEnd_Flg is set. Errors are shown in a message
' box whose language depends on Language, and they turn into a False result. Div_Port_Str splits
' comma-separated settings, and DelGarbage strips unwanted control characters.
Option Strict Off
Option Explicit On
Module mdlRS232C
	
	'端末制御と一般制御の終了確認フラグ
	Public TerminalEnd_Flg As Boolean
	
	''' <summary>
	''' After a LAN send the message loop is pumped once; only a raised error gives False.
	''' </summary>
	Public Function SGWrite(ByRef Wcmd As String) As Boolean
		'IOライトプロシジャ
		
		On Error GoTo InputError
		
		'送信ラインモジュールのIOライトプロシジャの実行
		If Interface_Renamed = 1 Then
			RSobj.SGIOWrite(Wcmd)
		ElseIf Interface_Renamed = 3 Then 
			LANobj.SGIOWrite(Wcmd)
			Application.DoEvents()
		End If
		
		SGWrite = True
		Exit Function
		
InputError: 
		MsgBox(IIf(Language, "送信時にエラーが発生しました。", "Error occurred at the transmission."), MsgBoxStyle.Critical, My.Application.Info.Title)
		SGWrite = False
		
	End Function
	
	''' <summary>
	''' Rcmd is assigned only when the loop stops. Rnum 0 disables the length test, and tmmsg False
	''' suppresses the timeout message. The function returns True only when the delimiter or length
	''' test ends the loop. A timeout or a TerminalEnd_Flg exit returns False, with the partial text
	''' in Rcmd.
	''' </summary>
	Public Function SGRead(ByRef Rcmd As String, Optional ByRef Rnum As Short = 0, Optional ByRef tmmsg As Boolean = True) As Boolean
		'IOリードプロシジャ
		
		Dim Rets As String
		Dim RetBuf As String
		Dim RetRead As Boolean
		Dim Endch As String
		Dim TimeOutTim As Short
		Dim EndFlg As Boolean
		Dim stTim As Object
		Dim TimeOutMsg As String
		
		EndFlg = True
		
		'エラーが発生した場合
		On Error GoTo InputError
		
		'リードバッファをクリアー
		Rets = ""
		
		'エンドコードのセット．入力デリミッタ毎に値を変える
		Endch = ""
		If Interface_Renamed = 1 Then
			Endch = Comm_Delimiter
			TimeOutTim = Comm_Timeout
		ElseIf Interface_Renamed = 2 Then 
			Endch = USB_Delimiter
			TimeOutTim = USB_TimeOut
		ElseIf Interface_Renamed = 3 Then 
			Endch = LAN_Delimiter
			TimeOutTim = LAN_TimeOut
		End If
		
		'タイムアウトの為の初期設定．開始時刻を記録する
		stTim = DateAndTime.Timer
		
		'データーの取りこみと目的のデーターの有無を調べる
		Do While EndFlg
			
			'トリガーがない時．つまり正常終了か補正もしくは緊急終了
			If TerminalEnd_Flg = True Then
				' Setting IO_Read_Stop and clearing Msg_Show halts the active reader. SGOpen
				' clears IO_Read_Stop again before the next use.
				If Interface_Renamed = 1 Then
					RSobj.IO_Read_Stop = True
					RSobj.Msg_Show = False
				ElseIf Interface_Renamed = 3 Then 
					LANobj.IO_Read_Stop = True
					LANobj.Msg_Show = False
				End If
				Rcmd = Rets
				Exit Function
			End If
			
			'データーが入ってきていればデーターの読みこみ
			If Interface_Renamed = 1 Then 
				
				RetBuf = ""
				' Each pass appends whatever text the read returned to Rets, so replies split
				' across several chunks are joined.
				RetRead = RSobj.SGIORead(RetBuf, 0)         'データーを読みこむ
				If RetBuf <> "" Then
					Rets = Rets & RetBuf
					RetBuf = ""
				End If
				
			ElseIf Interface_Renamed = 3 Then 
				
				RetBuf = ""
				RetRead = LANobj.SGIORead(RetBuf, 0)        'データーを読みこむ
				Application.DoEvents()
				If RetBuf <> "" Then
					Rets = Rets & RetBuf
					RetBuf = ""
				End If
				
			End If
			
			'事前に指定したエンドコードを持っていればデーターの取りこみ終了
			If Endch <> "" Then
				' InStr returns a position, and any nonzero value counts as True, so the delimiter
				' anywhere in the accumulated text ends the loop. Both tests can end the same
				' pass; for example, Rnum 5 with chunks "AB" then "CDE" stops on the second pass
				' by length.
				If InStr(1, Rets, Endch) Then
					Rcmd = Rets
					EndFlg = False
				End If
			End If
			
			'サイズの指定がある時その長さだけデーターを取り込めたか調べる
			If Rnum Then
				If Len(Rets) >= Rnum Then
					Rcmd = Rets
					EndFlg = False
				End If
			End If
			
			'タイムアウトが指定されている時の処理
			If TimeOutTim Then
				' Timer counts seconds, so with stTim 100.25 and a timeout of 3 the read gives up
				' once Timer passes 103.25. A timeout of 0 skips this check entirely.
				If DateAndTime.Timer > stTim + TimeOutTim Then
					TimeOutMsg = IIf(Language, "通信タイムアウトです。", "Communication is timeout.")
					If tmmsg Then
						MsgBox(TimeOutMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
					End If
					Rcmd = Rets
					Exit Function
				End If
			End If
		Loop 
		SGRead = True
		Exit Function
		
InputError: 
		MsgBox(IIf(Language, "受信時にエラーが発生しました。", "Error occurred at the reception."), MsgBoxStyle.Critical, My.Application.Info.Title)
		SGRead = False
		
	End Function
	
	Public Function SGOpen() As Boolean
		'OPENプロシジャ
		
		'エラーが発生した場合
		On Error GoTo InputError
		
		If Interface_Renamed = 1 Then
			' IO_Read_Stop is cleared first, so a read stopped by TerminalEnd_Flg can run again.
			' The open itself is skipped when the port is already open.
			RSobj.IO_Read_Stop = False
			If Not RSobj.IO_Open_State Then
				If Not RSobj.SGIOOpen Then GoTo InputError
			End If
		ElseIf Interface_Renamed = 3 Then 
			LANobj.IO_Read_Stop = False
			If Not LANobj.IO_Open_State Then
				If Not LANobj.SGIOOpen Then GoTo InputError
			End If
		End If
		SGOpen = True
		Exit Function
		
InputError: 
		MsgBox(IIf(Language, "デバイスOPEN時にエラーが発生しました。", "Error occurred at the device open."), MsgBoxStyle.Critical, My.Application.Info.Title)
		SGOpen = False
		
	End Function
	
	Public Function SGClose() As Boolean
		'CLOSEプロシジャ
		
		'エラーが発生した場合
		On Error GoTo InputError
		Dim Delbuf As String
		Dim iptoutbuf As Integer
		Dim Hostbuf As String
		Dim Portbuf As Integer
		
		Delbuf = ""
		Hostbuf = ""
		If Interface_Renamed = 1 Then
			RSobj.SGIOClose()
			RSobj.IO_Read_DoEvents = True
		ElseIf Interface_Renamed = 3 Then 
			' The LAN object is closed and replaced by a new SGLAN, with only Delimiter, TimeOut,
			' PortNum and Host copied across; every other setting starts from the new object's
			' defaults.
			Delbuf = LANobj.Delimiter
			iptoutbuf = LANobj.TimeOut
			Portbuf = LANobj.PortNum
			Hostbuf = LANobj.Host
			LANobj.SGIOClose()
			LANobj.IO_Read_DoEvents = True
			LANobj = New SGLAN
			LANobj.Delimiter = Delbuf
			LANobj.TimeOut = iptoutbuf
			LANobj.PortNum = Portbuf
			LANobj.Host = Hostbuf
		End If
		SGClose = True
		Exit Function
		
InputError: 
		MsgBox(IIf(Language, "デバイスCLOSE時にエラーが発生しました。", "Error occurred at the device close."), MsgBoxStyle.Critical, My.Application.Info.Title)
		SGClose = False
		
	End Function
	
	Public Function Div_Port_Str(ByRef Settings As String, ByRef Div As Short) As String
		Dim Pt As Short
		Dim SetSize As Short
		Dim Timbuf, Posbuf, Netbuf, InIObuf As String
		Dim pStart As Short
		
		'各デリミッタのサイズの読みとり
		SetSize = Len(Settings)
		
		pStart = 1
		' Each field runs from pStart up to the next comma; for "9600,N,8,1", Div 1 gives "9600",
		' 2 gives "N" and 3 gives "8". A missing comma makes InStr return 0, and the resulting
		' negative length makes Mid raise.
		Pt = InStr(pStart, Settings, ",")
		Timbuf = Mid(Settings, pStart, Pt - pStart)
		
		If Div = 1 Then 
			Div_Port_Str = Timbuf
			Exit Function
		End If
		
		pStart = Pt + 1
		Pt = InStr(pStart, Settings, ",")
		Posbuf = Mid(Settings, pStart, Pt - pStart)
		
		If Div = 2 Then 
			Div_Port_Str = Posbuf
			Exit Function
		End If
		
		pStart = Pt + 1
		Pt = InStr(pStart, Settings, ",")
		Netbuf = Mid(Settings, pStart, Pt - pStart)
		
		If Div = 3 Then 
			Div_Port_Str = Netbuf
			Exit Function
		End If
		
		pStart = Pt + 1
		' The fourth field takes everything after the third comma: with length 10 and Pt 9, the
		' length is 1, giving "1". A Div outside 1 to 4 returns an empty string after all four
		' fields are parsed.
		Pt = SetSize - Pt
		InIObuf = Mid(Settings, pStart, Pt)
		
		If Div = 4 Then 
			Div_Port_Str = InIObuf
			Exit Function
		End If
		
		Div_Port_Str = ""
		
	End Function
	
	Private Function DelGarbage(ByRef buf As String) As String
		Dim Bufsize As Short
		Dim I As Short
		Dim Tasc As Short
		
		'ゴミ文字の削除
		Bufsize = Len(buf)
		DelGarbage = ""
		' Keeps LF, CR, Ctrl-Z and printable ASCII 32 to 126 and drops every other character, so
		' "A" & vbTab & "B" becomes "AB".
		For I = 1 To Bufsize
			Tasc = Asc(Mid(buf, I, 1))
			'０Ｘ０Ａ改行
			If Tasc = 10 Then
				DelGarbage = DelGarbage & Mid(buf, I, 1)
				'０Ｘ０Ｄ キャリッジリターン
			ElseIf Tasc = 13 Then 
				DelGarbage = DelGarbage & Mid(buf, I, 1)
				'０Ｘ１Ａ Ctrl-Z
			ElseIf Tasc = 26 Then 
				DelGarbage = DelGarbage & Mid(buf, I, 1)
				'０Ｘ２０ ＳＰ
			ElseIf Tasc >= 32 And Tasc <= 126 Then 
				DelGarbage = DelGarbage & Mid(buf, I, 1)
			End If
		Next 
		
	End Function
	
	Public Sub RSBuf_Clear()
		
		' Only the serial object's input buffer is cleared; every other interface returns at once.
		If Interface_Renamed = 1 Then
			RSobj.InBufClear()
		Else
			Exit Sub
		End If
		
	End Sub
End Module
