' Runs the opening of a telnet session over the LAN object. It waits for incoming bytes and
' answers with fixed replies, chosen by the size and content of the last received buffer.
' Telnet_Connect alternates Telnet_Wait and SetTelnetOption, and Telnet_Pass alternates
' SetTelnetPass and Telnet_Wait. Each loop ends when the shared flag LAN_TelnetInfo_flg is set or
' a wait or write fails. Received bytes come from the shared array bytReceiveData, and replies are
' staged in the shared array bytSendData before LANobj.TelnetByteWrite sends them.
Option Strict Off
Option Explicit On
Module mdlLAN
	'=========================================================================
	' 機能　: テルネット サーバに対する接続準備完了を待つ
	'========================================================================
	Public Function Telnet_Wait() As Boolean
		
		' DoEvents keeps the window responsive, then Sleep(500) gives the peer time to send before
		' the read. The result is simply whether LANobj.Telnet_Read reports success, and the bytes
		' it reads are left for the Set functions to inspect.
		Application.DoEvents()
		Call Sleep(500)
		If LANobj.Telnet_Read() Then
			Telnet_Wait = True
		Else
			Telnet_Wait = False
		End If
	End Function
	'=========================================================================
	' 機能　: telnetプロトコルで接続する
	'========================================================================
	Public Function Telnet_Connect() As Boolean
		
		'本関数がTrue以外を返したらタイムアウトの可能性があります。
		'クライアントを立ち上げて、telnetモードのslave stageとの間に通信路を開いてください。
		'そのご、呼び出し元の関数で本関数を呼び出してください。
		Telnet_Connect = True
		
		' The flag is shared across calls, so it must be cleared here. A True left over from an
		' earlier exchange would end the loop at once, before any negotiation.
		LAN_TelnetInfo_flg = False
		Do 
			
			'telnetオプションの交換が終わったら、exitしてください。
			If LAN_TelnetInfo_flg Then
				' This check comes before the wait. Once SetTelnetOption has recognised the prompt
				' and set the flag on the previous pass, no further read is attempted.
				Exit Do
			End If
			
			
			'クライアントからの受信データを待つ
			If Telnet_Wait() = False Then
				' A failed read ends negotiation with False. The loop has no count or time limit
				' of its own, so this, a failed write or the flag are the only exits.
				Telnet_Connect = False
				Exit Do
			End If
			
			'TelnetものオプションをSGへ送ります。
			If SetTelnetOption() = False Then
				Telnet_Connect = False
				Exit Do
			End If
		Loop 
	End Function
	'=========================================================================
	' 機能　: telnetプロトコルでパスワードを送る
	'========================================================================
	Public Function Telnet_Pass() As Boolean
		'本関数がTrue以外を返したらタイムアウトの可能性があります。
		'クライアントをついたくrてtelnetモードのslave stageとの間に通信路を開いてください。
		'そのご、呼び出し元の関数で本関数を呼び出してください。
		
		Telnet_Pass = True
		
		LAN_TelnetInfo_flg = False
		' Unlike Telnet_Connect, each pass first reacts to whatever bytReceiveData still holds
		' from the last read made before this call, and only then waits for new data.
		Do 
			
			'SGが受信待ちになるまで、呼び出し関数が本関数を呼び出します。
			
			'Telnetパスワードを送ります。
			If SetTelnetPass() = False Then
				Telnet_Pass = False
				Exit Do
			End If
			
			'パスワードの設定が完了し、MS-DOSの受信待ちになったら抜けます。
			If LAN_TelnetInfo_flg Then
				Exit Do
			End If
			
			'クライアントからの受信データを待つ
			If Telnet_Wait() = False Then
				Telnet_Pass = False
				Exit Do
			End If
			
		Loop 
	End Function
	
	
	'=========================================================================
	' 機能　: telnetプロトコルのオプションを設定を行います。
	'========================================================================
	Public Function SetTelnetOption() As Boolean
		'	フラッシュ書き込みGUIではTelnetプロトコルをTranperent-modeで
		'	使用している為、このモジュールではくRS-232Cとのゲートウェィとして作成してあります。
		'	従って、telnetオプションの交換は双方で行われていません。
		'	しかし、TCP/IPの仕組みではtelnetオプションの有無に関わらずデータの交換
		'	をする場合には、一度交換をしなければつながりません。
		'	その為、当社プログラムでもつながりませんでした。
		'	下記のモジュールは起動時にお互いのオプションを問い合わせる動作をしています。
		
		On Error GoTo Err_Trap
		
		' The result starts True. Each write failure below only sets it False and does not return,
		' so later writes in the same branch still run.
		SetTelnetOption = True
		
		' The branch is chosen by UBound of the last received buffer: 12 bytes, 3 bytes or 11
		' bytes each get their own reply. Any other length sends nothing and returns True, so the
		' caller simply waits again.
		If UBound(bytReceiveData) = 11 Then
			
			
			'クライアントにオプションを配送する
			bytSendData = Nothing
			' ReDim with upper bound 16 gives 17 elements (0 to 16), so the whole fixed reply goes
			' out in a single write.
			ReDim bytSendData(16)
			bytSendData(0) = &HFF
			bytSendData(1) = &HFB
			bytSendData(2) = &H18
			bytSendData(3) = &HFF
			bytSendData(4) = &HFA
			bytSendData(5) = &H18
			bytSendData(6) = &H0
			bytSendData(7) = &H56
			bytSendData(8) = &H54
			bytSendData(9) = &H31
			bytSendData(10) = &H31
			bytSendData(11) = &H30
			bytSendData(12) = &HFF
			bytSendData(13) = &HF0
			bytSendData(14) = &HFF
			bytSendData(15) = &HFD
			bytSendData(16) = &H3
			If LANobj.TelnetByteWrite = False Then
				SetTelnetOption = False
			End If
			bytSendData = Nothing
			
		ElseIf UBound(bytReceiveData) = 2 Then
			
			bytSendData = Nothing
			' Upper bound 2 gives the three elements written below.
			ReDim bytSendData(2)
			bytSendData(0) = &HFF
			bytSendData(1) = &HFD
			bytSendData(2) = &H1
			If LANobj.TelnetByteWrite = False Then
				SetTelnetOption = False
			End If
			bytSendData = Nothing
		ElseIf UBound(bytReceiveData) = 10 Then
			' Only an 11-byte buffer that matches this exact sequence is answered. Any other
			' 11-byte buffer falls through with no reply and no flag change.
			If bytReceiveData(0) = &HD And bytReceiveData(1) = &HA And bytReceiveData(2) = &H50 And bytReceiveData(3) = &H41 And bytReceiveData(4) = &H53 And bytReceiveData(5) = &H53 And bytReceiveData(6) = &H57 And bytReceiveData(7) = &H4F And bytReceiveData(8) = &H52 And bytReceiveData(9) = &H44 And bytReceiveData(10) = &H3A Then
				ReDim bytSendData(2)
				bytSendData(0) = &HFF
				bytSendData(1) = &HFC
				bytSendData(2) = &H1
				If LANobj.TelnetByteWrite = False Then
					SetTelnetOption = False
				End If
				' The second reply reuses the same three-element array, so the first one must
				' already be written before its bytes are overwritten. The pauses space out the
				' two writes.
				Application.DoEvents()
				Call Sleep(500)
				
				bytSendData(0) = &HFF
				bytSendData(1) = &HFE
				bytSendData(2) = &H1
				If LANobj.TelnetByteWrite = False Then
					SetTelnetOption = False
				End If
				Application.DoEvents()
				Call Sleep(500)
				
				' Setting the flag here is what ends Telnet_Connect's loop on its next pass.
				LAN_TelnetInfo_flg = True
			End If
			
			
		End If
		Exit Function
		
Err_Trap: 
		' Any runtime error shows its number and description and returns False, which ends the
		' calling loop.
		MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		SetTelnetOption = False
		
	End Function
	'=========================================================================
	' 機能  : telnetプロトコルでパスワードを送る
	'	パスワード設定直後にSLAVE Stageから受信するデータに合わせて
	'	パスワードの送信処理します。
	'========================================================================
	Public Function SetTelnetPass() As Boolean
		
		
		On Error GoTo Err_Trap
		
		SetTelnetPass = True
		
		
		' This is checked first. A buffer of at least 18 bytes that starts with this 10-byte
		' prefix sets the flag and returns without sending anything, which ends Telnet_Pass.
		If UBound(bytReceiveData) > 16 Then
			'ログイン画面のユーザー名入力待ちとパスワード入力待ちのメッセージに対応する。
			If bytReceiveData(0) = 13 And bytReceiveData(1) = 10 And bytReceiveData(2) = 13 And bytReceiveData(3) = 10 And bytReceiveData(4) = &H52 And bytReceiveData(5) = &H53 And bytReceiveData(6) = &H32 And bytReceiveData(7) = &H33 And bytReceiveData(8) = &H32 And bytReceiveData(9) = &H43 Then
				LAN_TelnetInfo_flg = True
				Exit Function
			End If
		End If
		
		' This is the same 11-byte pattern that SetTelnetOption checks, but here the answer is a
		' text line sent through SGIOWrite with vbCrLf appended.
		If UBound(bytReceiveData) = 10 Then
			If bytReceiveData(0) = &HD And bytReceiveData(1) = &HA And bytReceiveData(2) = &H50 And bytReceiveData(3) = &H41 And bytReceiveData(4) = &H53 And bytReceiveData(5) = &H53 And bytReceiveData(6) = &H57 And bytReceiveData(7) = &H4F And bytReceiveData(8) = &H52 And bytReceiveData(9) = &H44 And bytReceiveData(10) = &H3A Then
				Call LANobj.SGIOWrite("RAS" & vbCrLf)
			End If
		End If
		Exit Function
		
Err_Trap: 
		MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		' Errors are reported the same way as in SetTelnetOption, and the False result ends
		' Telnet_Pass.
		SetTelnetPass = False
		
	End Function
End Module
