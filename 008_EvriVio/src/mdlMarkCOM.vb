' Holds numeric codes for stage model, axis, range, trigger, divide, input, program, format and
' soft-limit settings. Alongside them are helpers that turn values into sign characters and pull
' single fields out of controller status strings. The 2-, 3- and 4-axis parsers read fixed-width
' text: each coordinate is 10 characters, starting every 11 positions (1, 12, 23, 34), and status
' characters sit at fixed positions after them. A reply shorter than the minimum length returns
' "0". The slave-status and 8-axis HIT parsers instead cut the reply at the current interface's
' delimiter and split it on commas.
Option Strict Off
Option Explicit On
Module mdlMarkCOM
	
	'MARK-ESプロパティ
	' Model-No.
	Public Const Sh204Ms As Short = 1
	Public Const ShHIT8 As Short = 2
	Public Const ShEVNODOR103 As Short = 3
	
	' AxisNo
	Public Const Ax1 As Short = 1, Ax2 As Short = 2, Ax3 As Short = 3, Ax4 As Short = 4, AxW As Short = 0
	' Range
	Public Const Rg1 As Short = 1, Rg2 As Short = 2
	' Trigger
	Public Const TrgTim As Short = 1, TrgPls As Short = 2, TrgStp As Short = 3, TrgOut As Short = 4
	' Divide
	Public Const Div1 As Short = 1, Div2 As Short = 2, Div4 As Short = 4, Div5 As Short = 5, Div8 As Short = 8, Div10 As Short = 10, Div20 As Short = 20, Div25 As Short = 25, Div40 As Short = 40, Div50 As Short = 50, Div80 As Short = 80, Div100 As Short = 100, Div125 As Short = 125, Div200 As Short = 200, Div250 As Short = 250
	
	' Input
	Public Const InV As Short = 1, InVS As Short = 2, InP As Short = 3, InS As Short = 4, InD As Short = 5, InB As Short = 6, InN As Short = 7, InZ As Short = 8, InL As Short = 9
	' Program
	Public Const PgR As Short = 1, PgH As Short = 2, PgP As Short = 3, PgS As Short = 4, PgE As Short = 5, PgU0 As Short = 6, PgU1 As Short = 7, PgC0 As Short = 8, PgC1 As Short = 9, PgT0 As Short = 10, PgT1 As Short = 11
	' Program
	Public Const PgN1 As Short = 1, PgN2 As Short = 2
	' Format
	Public Const fPg As Short = 1, fMe As Short = 2
	' SoftLimit
	Public Const UpL As Short = 0, DwL As Short = 1
	
	'Current Coordinate Value質問コマンド Qステータス判定用
	Public Function GetAxisDir(ByRef Value As Integer) As String
		' Zero counts as positive, so 0 gives "+"; only negative values give "-".
		If Value < 0 Then
			GetAxisDir = "-"
		Else
			GetAxisDir = "+"
		End If
	End Function
	
	'In-Position質問コマンド Qステータス判定用
	Public Function GetAxisDir2(ByRef Value As Boolean) As Object
		' False maps to "-" and True to "+"; the result comes back as an Object holding a String.
		If Value = False Then
			GetAxisDir2 = "-"
		Else
			GetAxisDir2 = "+"
		End If
	End Function
	
	'Offsetコマンド、Resetコマンド対応
	Public Function GetAxisDir3(ByRef Value As Double) As String
		' Same rule for a Double: -0.5 gives "-", while 0 and 0.5 give "+".
		If Value < 0 Then
			GetAxisDir3 = "-"
		Else
			GetAxisDir3 = "+"
		End If
	End Function
	
	'2軸用　Current Coordinate Value読みだしコマンド Qステータス解析
	Public Function in2Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		
		Dim Pos As Short
		Dim Ret As String
		
		'データが足りない場合は０をセット
		If Len(Qstatus) < 27 Then
			in2Get_Coordinate_Value = "0"
			Exit Function
		End If
		
		If Axes > 2 Then
			in2Get_Coordinate_Value = "0"
			Exit Function
		End If
		
		' Axis 2 reads characters 12 to 21. Axis 1, and also 0 or any negative axis, reads
		' characters 1 to 10.
		If Axes = 2 Then
			Pos = 12
		Else
			Pos = 1
		End If
		
		Ret = Mid(Qstatus, Pos, 10)
		in2Get_Coordinate_Value = Ret
		
	End Function
	
	'2軸用　In-Positionコマンド　Qステータス解析ロジック
	Public Function in2Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		Dim Pos As Short
		
		'データが足りない場合は０をセット
		If Len(Qstatus) < 27 Then
			in2Get_Stage_Status = "0"
			Exit Function
		End If
		
		' Position 27 is used for any ACKNumber other than 1 or 2; for example, ACKNumber 2
		' returns the single character at position 25.
		Pos = 27
		If ACKNumber = 1 Then
			Pos = 23
		ElseIf ACKNumber = 2 Then 
			Pos = 25
		End If
		
		in2Get_Stage_Status = Mid(Qstatus, Pos, 1)
		
	End Function
	
	'4軸用　Current Coordinate Value読みだしコマンド Qステータス解析
	Public Function in4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		' Uses the same 49-character minimum as in4Get_Stage_Status, which is longer than the
		' fourth coordinate field (34 to 43) alone needs.
		If Len(Qstatus) < 49 Then
			in4Get_Coordinate_Value = "0"
			Exit Function
		End If
		
		Dim Pos As Short
		Dim Ret As String
		
		' Any axis other than 2, 3 or 4, including 5 and above, falls back to the first field.
		If Axes = 4 Then
			Pos = 34
		ElseIf Axes = 3 Then 
			Pos = 23
		ElseIf Axes = 2 Then 
			Pos = 12
		Else
			Pos = 1
		End If
		
		Ret = Mid(Qstatus, Pos, 10)
		in4Get_Coordinate_Value = Ret
	End Function
	
	'4軸用　In-Positionコマンド　Qステータス解析ロジック
	Public Function in4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		Dim Pos As Short
		
		If Len(Qstatus) < 49 Then
			in4Get_Stage_Status = "0"
			Exit Function
		End If
		
		' The status characters sit two apart at 45, 47 and 49; ACKNumber values other than 1 or 2
		' read position 49.
		Pos = 49
		If ACKNumber = 1 Then
			Pos = 45
		ElseIf ACKNumber = 2 Then 
			Pos = 47
		End If
		
		in4Get_Stage_Status = Mid(Qstatus, Pos, 1)
	End Function
	
	'3軸　Current Coordinate Value読みだしコマンド Qステータス解析
	Public Function in3Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		' 32 is exactly where the third coordinate field ends: Mid(Qstatus, 23, 10) covers
		' characters 23 to 32.
		If Len(Qstatus) < 32 Then
			in3Get_Coordinate_Value = "0"
			Exit Function
		End If
		
		Dim Pos As Short
		Dim Ret As String
		
		If Axes = 3 Then
			Pos = 23
		ElseIf Axes = 2 Then 
			Pos = 12
		Else
			Pos = 1
		End If
		
		Ret = Mid(Qstatus, Pos, 10)
		in3Get_Coordinate_Value = Ret
	End Function
	
	'4軸用　マスター、スレーブ状態  Qステータス解析ロジック
	Public Function in4Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		
		Dim pos As Short
		Dim Ret() As String '//返値格納変数
		Dim Del As String '//解析用デリミタ
		Dim Deltmp As String '//解析用作業変数
		
		'//解析用デリミタセット
		If Interface_Renamed = 1 Then
			Del = Comm_Delimiter
		ElseIf Interface_Renamed = 2 Then 
			Del = USB_Delimiter
		ElseIf Interface_Renamed = 3 Then 
			Del = LAN_Delimiter
		Else
			Del = ""
		End If
		
		
		'//デリミタがない場合、データーは取り込まない
		If Qstatus = "" Then
			in4Get_SlaveStatus_Value = ""
			Exit Function
		End If
		
		'//データー抽出
		pos = InStr(Qstatus, Del)
		If pos = 0 Then
			Deltmp = Qstatus
		Else
			Deltmp = Mid(Qstatus, 1, pos - 1)
		End If
		
		'//デリミタコード(,)で分割
		Ret = Split(Deltmp, ",")
		
		'返値 (0)データー数
		If UBound(Ret) <> 3 Then
			in4Get_SlaveStatus_Value = ""
			Exit Function
		End If
		
		'//返値 (1)Xstate
		If Ret(0) <> "00" Then
			in4Get_SlaveStatus_Value = ""
			Exit Function
		End If
		
		'//返値 (2)Ystate
		in4Get_SlaveStatus_Value = Ret(Axis)
	End Function
	
	'8軸用　マスター、スレーブ状態  Qステータス解析ロジック
	Public Function in8Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		Dim pos As Short
		Dim Ret() As String '//返値格納変数
		Dim Del As String '//解析用デリミタ
		Dim Deltmp As String '//解析用作業変数
		
		'//解析用デリミタセット
		If Interface_Renamed = 1 Then
			Del = Comm_Delimiter
		ElseIf Interface_Renamed = 2 Then 
			Del = USB_Delimiter
		ElseIf Interface_Renamed = 3 Then 
			Del = LAN_Delimiter
		Else
			Del = ""
		End If
		
		'//デリミタがない場合、データーは取り込まない
		If Qstatus = "" Then
			in8Get_SlaveStatus_Value = ""
			Exit Function
		End If
		'//データー抽出
		pos = InStr(Qstatus, Del)
		If pos = 0 Then
			Deltmp = Qstatus
		Else
			Deltmp = Mid(Qstatus, 1, pos - 1)
		End If
		
		'//デリミタコード(,)で分割
		Ret = Split(Deltmp, ",")
		'(0)データー数
		If UBound(Ret) < 3 OrElse UBound(Ret) < Axis Then
			in8Get_SlaveStatus_Value = ""
			Exit Function
		End If
		'//返値 (1)Xstate
		If Ret(0) <> "00" Then
			in8Get_SlaveStatus_Value = ""
			Exit Function
		End If
		
		'//返値 (2)Ystate
		in8Get_SlaveStatus_Value = Ret(Axis)
	End Function
	
	'8軸用　Current Coordinate Value読みだしコマンド Qステータス解析ロジック
	Public Function in8Get_HITCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		
		Dim pos As Short
		Dim Ret() As String '//返値格納変数
		Dim Del As String '//解析用デリミタ
		Dim Deltmp As String '//解析用作業変数
		
		' The result starts as "0", so every exit below that does not find a value reports "0"
		' rather than an empty string.
		in8Get_HITCoordinate_Value = "0"
		
		'//解析用デリミタセット
		If Interface_Renamed = 1 Then
			Del = Comm_Delimiter
		ElseIf Interface_Renamed = 2 Then 
			Del = USB_Delimiter
		ElseIf Interface_Renamed = 3 Then 
			Del = LAN_Delimiter
		Else
			Del = ""
		End If
		
		'//デリミタがない場合、データーは取り込まない
		If Qstatus = "" Then
			in8Get_HITCoordinate_Value = "0"
			Exit Function
		End If
		'//データー抽出
		pos = InStr(Qstatus, Del)
		If pos = 0 Then
			Deltmp = Qstatus
		Else
			Deltmp = Mid(Qstatus, 1, pos - 1)
		End If
		
		'//デリミタコード(,)で分割
		Ret = Split(Deltmp, ",")
		'返値 (0)データー数
		If UBound(Ret) <> 2 Then
			in8Get_HITCoordinate_Value = "0"
			Exit Function
		End If
		'//返値 (1)Xstate
		If Ret(Axes - 1) = "" Then
			in8Get_HITCoordinate_Value = "0"
			Exit Function
		End If
		
		in8Get_HITCoordinate_Value = Ret(Axes - 1)
		
	End Function
	
	'8軸用　In-Positionコマンド　Qステータス解析ロジック
	Public Function in8Get_HITStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
		Dim pos As Short
		Dim Ret() As String '//返値格納変数
		Dim Del As String '//解析用デリミタ
		Dim Deltmp As String '//解析用作業変数
		
		in8Get_HITStage_ReadyBusy = "0"
		
		'//解析用デリミタセット
		If Interface_Renamed = 1 Then
			Del = Comm_Delimiter
		ElseIf Interface_Renamed = 2 Then 
			Del = USB_Delimiter
		ElseIf Interface_Renamed = 3 Then 
			Del = LAN_Delimiter
		Else
			Del = ""
		End If
		
		'//デリミタがない場合、データーは取り込まない
		If Status = "" Then
			in8Get_HITStage_ReadyBusy = "0"
			Exit Function
		End If
		
		'//データー抽出
		pos = InStr(Status, Del)
		If pos = 0 Then
			Deltmp = Status
		Else
			Deltmp = Mid(Status, 1, pos - 1)
		End If
		
		'//デリミタコード(,)で分割
		Ret = Split(Deltmp, ",")
		'(0)データー数
		If UBound(Ret) <> 2 Then
			in8Get_HITStage_ReadyBusy = "0"
			Exit Function
		End If
		
		'//返値 (2)Ystate
		If Ret(Axes - 1) = "" Then
			in8Get_HITStage_ReadyBusy = "0"
			Exit Function
		End If
		
		in8Get_HITStage_ReadyBusy = Ret(Axes - 1)
		
	End Function
	
End Module
