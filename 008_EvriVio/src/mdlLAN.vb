' Drives the Telnet start-up exchange over LANobj. Telnet_Connect repeatedly waits for received
' bytes and answers them through SetTelnetOption until a particular 11-byte sequence arrives.
' Telnet_Pass then answers through SetTelnetPass until a longer reply with a known 10-byte header
' arrives. Both loops clear the shared LAN_TelnetInfo_flg on entry and stop when a handler sets
' it, and all of them work on the shared bytReceiveData and bytSendData arrays. A failed read, a
' False handler result or a raised error ends a loop with False.
Option Strict Off
Option Explicit On
Module mdlLAN
	
	''' <summary>
	''' Yields to the message loop, pauses 500 ms, then returns what LANobj.Telnet_Read reports, so
	''' each pass of the caller loops costs at least half a second.
	''' </summary>
	Public Function Telnet_Wait() As Boolean
		
		Application.DoEvents()
		
		Sleep(500)
		
		If LANobj.Telnet_Read Then
			Telnet_Wait = True
		Else
			Telnet_Wait = False
		End If
	End Function
	
	Public Function Telnet_Connect() As Boolean
		
		Dim result As Boolean
		
		result = True
		
		LAN_TelnetInfo_flg = False
		' The flag is tested before the next read, so once SetTelnetOption recognises the ending
		' sequence the loop stops without reading again.
		Do 
			
			If LAN_TelnetInfo_flg = True Then
				Exit Do
			End If
			
			If Not Telnet_Wait Then
				result = False
				Exit Do
			End If
			
			If Not SetTelnetOption Then
				result = False
				Exit Do
			End If
		Loop 
		
		Telnet_Connect = result
		
	End Function
	
	Public Function Telnet_Pass() As Boolean
		
		Dim result As Boolean
		
		result = True
		
		LAN_TelnetInfo_flg = False
		' The handler runs before the first read, so it first sees whatever bytReceiveData holds
		' on entry, and can reply at once if that is already the 11-byte sequence it looks for.
		Do 
			
			If Not SetTelnetPass Then
				result = False
				Exit Do
			End If
			
			If LAN_TelnetInfo_flg = True Then
				Exit Do
			End If
			
			If Not Telnet_Wait Then
				result = False
				Exit Do
			End If
		Loop 
		
		Telnet_Pass = result
		
	End Function
	
	Public Function SetTelnetOption() As Boolean
		
		On Error GoTo ErrHandler
		
		Dim result As Boolean
		
		result = True
		
		' The branch is chosen only by received length: UBound 11 means 12 bytes, 2 means 3 bytes,
		' 10 means 11 bytes. Any other length sends nothing and returns True, so the caller simply
		' reads again. An unallocated array makes UBound raise, which lands in ErrHandler.
		If UBound(bytReceiveData) = 11 Then
			
			Erase bytSendData
			ReDim bytSendData(16)
			
			bytSendData(0) = 255
			bytSendData(1) = 251
			bytSendData(2) = 24
			
			bytSendData(3) = 255
			bytSendData(4) = 250
			bytSendData(5) = 24
			
			bytSendData(6) = 0
			bytSendData(7) = 86
			bytSendData(8) = 84
			bytSendData(9) = 49
			bytSendData(10) = 49
			bytSendData(11) = 48
			
			bytSendData(12) = 255
			bytSendData(13) = 240
			
			bytSendData(14) = 255
			bytSendData(15) = 253
			bytSendData(16) = 3
			
			If Not LANobj.TelnetByteWrite Then
				result = False
			End If
			
			Erase bytSendData
			
		ElseIf UBound(bytReceiveData) = 2 Then 
			
			Erase bytSendData
			ReDim bytSendData(2)
			
			bytSendData(0) = 255
			bytSendData(1) = 253
			bytSendData(2) = 1
			
			If Not LANobj.TelnetByteWrite Then
				result = False
			End If
			
			Erase bytSendData
			
		ElseIf UBound(bytReceiveData) = 10 Then 
			
			If bytReceiveData(0) = 13 And bytReceiveData(1) = 10 And bytReceiveData(2) = 80 And bytReceiveData(3) = 65 And bytReceiveData(4) = 83 And bytReceiveData(5) = 83 And bytReceiveData(6) = 87 And bytReceiveData(7) = 79 And bytReceiveData(8) = 82 And bytReceiveData(9) = 68 And bytReceiveData(10) = 58 Then
				
				ReDim bytSendData(2)
				
				bytSendData(0) = 255
				bytSendData(1) = 252
				bytSendData(2) = 1
				
				If Not LANobj.TelnetByteWrite Then
					result = False
				End If
				
				' Each of the two replies is followed by a 500 ms pause. The flag is set even when
				' a write failed, but result is then False, so the caller still stops with False.
				Application.DoEvents()
				Sleep(500)
				
				bytSendData(0) = 255
				bytSendData(1) = 254
				bytSendData(2) = 1
				
				If Not LANobj.TelnetByteWrite Then
					result = False
				End If
				
				Application.DoEvents()
				Sleep(500)
				
				LAN_TelnetInfo_flg = True
				
			End If
		End If
		
		SetTelnetOption = result
		Exit Function
		
ErrHandler: 
		MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		SetTelnetOption = False
		
	End Function
	
	Public Function SetTelnetPass() As Boolean
		
		On Error GoTo ErrHandler
		
		Dim result As Boolean
		
		result = True
		
		' A reply longer than 17 bytes that starts with this 10-byte header ends the password loop
		' without sending anything.
		If UBound(bytReceiveData) > 16 Then
			If bytReceiveData(0) = 13 And bytReceiveData(1) = 10 And bytReceiveData(2) = 13 And bytReceiveData(3) = 10 And bytReceiveData(4) = 82 And bytReceiveData(5) = 83 And bytReceiveData(6) = 50 And bytReceiveData(7) = 51 And bytReceiveData(8) = 50 And bytReceiveData(9) = 67 Then
				LAN_TelnetInfo_flg = True
				SetTelnetPass = result
				Exit Function
			End If
		End If
		
		' This is the same 11-byte sequence that ends Telnet_Connect, and it triggers sending the
		' text RAS followed by CR LF.
		If UBound(bytReceiveData) = 10 Then
			If bytReceiveData(0) = 13 And bytReceiveData(1) = 10 And bytReceiveData(2) = 80 And bytReceiveData(3) = 65 And bytReceiveData(4) = 83 And bytReceiveData(5) = 83 And bytReceiveData(6) = 87 And bytReceiveData(7) = 79 And bytReceiveData(8) = 82 And bytReceiveData(9) = 68 And bytReceiveData(10) = 58 Then
				LANobj.SGIOWrite("RAS" & vbCrLf)
			End If
		End If
		
		SetTelnetPass = result
		Exit Function
		
ErrHandler: 
		MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		SetTelnetPass = False
		
	End Function
End Module
