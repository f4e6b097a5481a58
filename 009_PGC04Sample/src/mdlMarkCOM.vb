' Holds shared numeric constants for models, axes, triggers, divisions and command codes, plus
' helpers that pull fields out of device reply strings. The parsers come in two styles.
' Fixed-position parsers cut columns from a reply of a known minimum length. Split-based parsers
' drop everything from the first interface delimiter onward, split the rest on commas and check
' the field count. The delimiter is picked from the global Interface_Renamed, so one parser serves
' serial, USB and LAN replies. Short or malformed input yields the fallback "0" or "" instead of
' an error.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module mdlMarkCOM
	
	'機種　Mark-203MS,HIT8
	Public Const Sh204Ms As Short = 1
	Public Const ShHIT8 As Short = 2
	
	' 軸指定定数（３軸用）
	Public Const Ax1 As Short = 1
	Public Const Ax2 As Short = 2
	Public Const Ax3 As Short = 3
	Public Const Ax4 As Short = 4
	Public Const AxW As Short = 0 ' Lens Stage
	' 軸指定定数
	Public Const Rg1 As Short = 1
	Public Const Rg2 As Short = 2
	
	' トリガ指定定数
	Public Const TrgTim As Short = 1
	Public Const TrgPls As Short = 2
	Public Const TrgStp As Short = 3 '2003.08.19
	Public Const TrgOut As Short = 4 '2003.08.19
	
	' 分解能指定定数
	Public Const Div1 As Short = 1
	Public Const Div2 As Short = 2
	Public Const Div4 As Short = 4
	Public Const Div5 As Short = 5
	Public Const Div8 As Short = 8
	Public Const Div10 As Short = 10
	Public Const Div20 As Short = 20
	Public Const Div25 As Short = 25
	Public Const Div40 As Short = 40
	Public Const Div50 As Short = 50
	Public Const Div80 As Short = 80
	Public Const Div100 As Short = 100
	Public Const Div125 As Short = 125
	Public Const Div200 As Short = 200
	Public Const Div250 As Short = 250
	
	'HIT変更'+20080526 追加ここから
	Public Const InV As Short = 1
	Public Const InVS As Short = 2
	Public Const InP As Short = 3
	Public Const InS As Short = 4
	Public Const InD As Short = 5
	Public Const InB As Short = 6
	Public Const InN As Short = 7
	Public Const InZ As Short = 8
	Public Const InL As Short = 9 'Add '+20080521
	
	Public Const PgR As Short = 1
	Public Const PgH As Short = 2
	Public Const PgP As Short = 3
	Public Const PgS As Short = 4
	Public Const PgE As Short = 5
	Public Const PgU0 As Short = 6
	Public Const PgU1 As Short = 7
	Public Const PgC0 As Short = 8
	Public Const PgC1 As Short = 9
	Public Const PgT0 As Short = 10
	Public Const PgT1 As Short = 11
	
	'HIT変更'+20080526 追加ここまで
	
	'追加'+20080602ここから
	Public Const PgN1 As Short = 1
	Public Const PgN2 As Short = 2
	
	Public Const fPg As Short = 1
	Public Const fMe As Short = 2
	
	'HIT変更'+20080526 追加ここまで
	Public Const UpL As Short = 0 '+20081226
	Public Const DwL As Short = 1 '+20081226
	
	
	''' <summary>
	''' Zero counts as positive: GetAxisDir(0) gives "+" and GetAxisDir(-5) gives "-". Value is
	''' ByRef but is only read.
	''' </summary>
	Public Function GetAxisDir(ByRef Value As Integer) As String
		'---------------------------------------------------------------
		' 機能  : 座標値から方向 + -を取得
		' 仕様  : 戻り値:String
		'---------------------------------------------------------------
		If Value < 0 Then
			GetAxisDir = "-"
		Else
			GetAxisDir = "+"
		End If
	End Function
	
	''' <summary>
	''' Maps True to "+" and False to "-". The result is a String carried in an Object return type.
	''' </summary>
	Public Function GetAxisDir2(ByRef Value As Boolean) As Object
		'---------------------------------------------------------------
		' 機能  : 座標値から方向 + -を取得
		' 仕様  : 戻り値:String
		'---------------------------------------------------------------
		If Not Value Then
			GetAxisDir2 = "-"
		Else
			GetAxisDir2 = "+"
		End If
	End Function
	
	''' <summary>
	''' This is the Double form of GetAxisDir. Since -0.0 &lt; 0 is false, a negative zero also
	''' gives "+".
	''' </summary>
	Public Function GetAxisDir3(ByRef Value As Double) As String
		'---------------------------------------------------------------
		' 機能  : 座標値から方向 + -を取得
		' 仕様  : 戻り値:String
		'---------------------------------------------------------------
		If Value < 0 Then
			GetAxisDir3 = "-"
		Else
			GetAxisDir3 = "+"
		End If
	End Function
	
	
	''' <summary>
	''' The reply must be at least 27 characters long. X is taken from characters 1 to 10 and Y from
	''' 12 to 21, because Mid is 1-based. Axes above 2 gives "0", and Axes of 1, 0 or below reads
	''' the X field.
	''' </summary>
	Public Function in2Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		
		Dim Get_Data As String
		'Qコマンドの結果からステージ座標の値を返す関数
		'Qstatus = Qコマンドの返信値
		'Axes=1  Ｘ軸
		'    2  Ｙ軸
		
		If VB.Len(Qstatus) < 27 Then
			in2Get_Coordinate_Value = "0"
			Exit Function
		End If
		If Axes > 2 Then
			in2Get_Coordinate_Value = "0"
		Else
			If Axes = 2 Then
				Get_Data = VB.Mid(Qstatus, 12, 10)
			Else
				Get_Data = VB.Mid(Qstatus, 1, 10)
			End If
			in2Get_Coordinate_Value = Get_Data
		End If
	End Function
	
	''' <summary>
	''' The status flags are single characters at positions 23, 25 and 27, and the length check
	''' guarantees position 27 exists. Any ACKNumber other than 1 or 2 reads position 27.
	''' </summary>
	Public Function in2Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		
		Dim Get_Data As String
		'Qコマンドの状態からステージ１の状態を返す関数
		'Qstatus=Qコマンドの返信値
		'ACKNumber=1  X座標
		'         2  Y座標
		'         3  装置の状態
		If VB.Len(Qstatus) < 27 Then
			in2Get_Stage_Status = "0"
			Exit Function
		End If
		If ACKNumber = 1 Then
			Get_Data = VB.Mid(Qstatus, 23, 1)
		ElseIf ACKNumber = 2 Then 
			Get_Data = VB.Mid(Qstatus, 25, 1)
		Else
			Get_Data = VB.Mid(Qstatus, 27, 1)
		End If
		in2Get_Stage_Status = Get_Data
		Exit Function
	End Function
	
	
	''' <summary>
	''' The reply must be at least 49 characters long. Four 10-character fields start at positions
	''' 1, 12, 23 and 34, each 11 after the previous one. Any Axes other than 2, 3 or 4 reads the
	''' first field.
	''' </summary>
	Public Function in4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		'Qコマンドの結果からステージ座標の値を返す関数
		'Qstatus = Qコマンドの返信値
		'Axes=1,2,3 いずれかの軸
		'    4  記録計
		Dim Get_Data As String
		
		If VB.Len(Qstatus) < 49 Then
			in4Get_Coordinate_Value = "0"
			Exit Function
		Else
			If Axes = 4 Then
				Get_Data = VB.Mid(Qstatus, 34, 10)
			ElseIf Axes = 3 Then 
				Get_Data = VB.Mid(Qstatus, 23, 10)
			ElseIf Axes = 2 Then 
				Get_Data = VB.Mid(Qstatus, 12, 10)
			Else
				Get_Data = VB.Mid(Qstatus, 1, 10)
			End If
			in4Get_Coordinate_Value = Get_Data
		End If
	End Function
	
	''' <summary>
	''' The flags sit at positions 45, 47 and 49, and 49 is the last character of a minimum-length
	''' reply. Any ACKNumber other than 1 or 2 reads position 49.
	''' </summary>
	Public Function in4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		'Qコマンドの状態からステージ１の状態を返す関数
		'Qstatus=Qコマンドの返信値
		'ACKNumber=1  X座標
		'         2  Y座標
		'         3  装置の状態
		Dim Get_Data As String
		
		If VB.Len(Qstatus) < 49 Then
			in4Get_Stage_Status = "0"
			Exit Function
		Else
			If ACKNumber = 1 Then
				Get_Data = VB.Mid(Qstatus, 45, 1)
			ElseIf ACKNumber = 2 Then 
				Get_Data = VB.Mid(Qstatus, 47, 1)
			Else
				Get_Data = VB.Mid(Qstatus, 49, 1)
			End If
			in4Get_Stage_Status = Get_Data
		End If
	End Function
	
	
	''' <summary>
	''' For example, the reply "00,a,b,c,d" followed by the delimiter is cut before the delimiter
	''' and split into five fields. Qdata(0) is "00", so Axis 2 returns "b" and Axis 0 returns "00".
	''' Axis must lie from 0 to 4, and there is no error handler for other values.
	''' </summary>
	Public Function in4Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		'ステージからの応答
		'応答にSlaveＸでコマンドを送ったいずれかのステージの状態を返す功の関数
		'を処理し、任意のステージの現在状態を返します。
		'Axes=1,2,3,4 のいずれか。
		Dim Qdata() As String
		Dim Qsend_Data As String
		Dim Qdelimiter_Pos As Short
		Dim Qtemp As String
		
		Qtemp = ""
		
		' If the interface matches none of the three, Qtemp stays empty. InStr with an empty
		' search string returns 1, so Mid takes zero characters, Split yields one element and the
		' function returns "".
		If Interface_Renamed = SGInterface.Comm Then 
			Qtemp = Comm_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.USB Then 
			Qtemp = USB_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			Qtemp = LAN_Delimiter
			
		End If
		
		
		in4Get_SlaveStatus_Value = ""
		
		
		'状態の値がなければ(ほとんどありえないが)抜ける
		If Qstatus = "" Then
			in4Get_SlaveStatus_Value = ""
			Exit Function
		End If
		
		
		'状態をQsend_Dataバッファに複写
		Qdelimiter_Pos = InStr(Qstatus, Qtemp)
		' When no delimiter is found, the whole reply is parsed.
		If Qdelimiter_Pos = 0 Then
			Qsend_Data = Qstatus
		Else
			Qsend_Data = VB.Mid(Qstatus, 1, (Qdelimiter_Pos - 1))
		End If
		
		
		'Q00コマンド実行により取得された応答がカンマ区切りで５つの値がない場合は抜ける。
		Qdata = Split(Qsend_Data, ",")
		' Exactly five comma-separated fields are required. A reply ending in an extra comma
		' splits into six and is rejected.
		If UBound(Qdata) <> 4 Then
			in4Get_SlaveStatus_Value = "" 
			Exit Function
		End If
		
		
		'Qstatus = Qコマンドの返信値
		'Axes=1,2,3 いずれかの軸
		'    4  記録計
		If Qdata(0) <> "00" Then
			in4Get_SlaveStatus_Value = ""
		Else
			in4Get_SlaveStatus_Value = Qdata(Axis)
		End If
	End Function
	
	''' <summary>
	''' Parses exactly like in4Get_SlaveStatus_Value, with the same delimiter cut, five-field check
	''' and "00" test.
	''' </summary>
	Public Function in8Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
		'ステージからの応答
		'応答にSlaveＸでコマンドを送ったいずれかのステージの状態を返す功の関数
		'を処理し、任意のステージの現在状態を返します。
		'Axes=1,2,3,4 のいずれか。
		Dim Qdata() As String
		Dim Qsend_Data As String
		Dim Qdelimiter_Pos As Short
		Dim Qtemp As String
		
		Qtemp = ""
		
		If Interface_Renamed = SGInterface.Comm Then 
			Qtemp = Comm_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.USB Then 
			Qtemp = USB_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			Qtemp = LAN_Delimiter
			
		End If
		
		
		
		in8Get_SlaveStatus_Value = ""
		
		
		If Qstatus = "" Then
			in8Get_SlaveStatus_Value = ""
			Exit Function
		End If
		
		'状態をQsend_Dataバッファに複写
		Qdelimiter_Pos = InStr(Qstatus, Qtemp)
		If Qdelimiter_Pos = 0 Then
			Qsend_Data = Qstatus
		Else
			Qsend_Data = VB.Mid(Qstatus, 1, (Qdelimiter_Pos - 1))
		End If
		
		'Q00コマンド実行により取得された応答がカンマ区切りで５つの値がない場合は抜ける。
		Qdata = Split(Qsend_Data, ",")
		If UBound(Qdata) <> 4 Then
			in8Get_SlaveStatus_Value = "" 
			Exit Function
		End If
		
		
		If Qdata(0) <> "00" Then
			in8Get_SlaveStatus_Value = ""
		Else
			in8Get_SlaveStatus_Value = Qdata(Axis)
		End If
	End Function
	
	''' <summary>
	''' Needs four fields with no leading code, and Axes is 1-based, so Axes 1 reads Qdata(0). An
	''' empty field compares equal to Nothing in VB string comparison, so "12,,34,56" with Axes 2
	''' returns "0".
	''' </summary>
	Public Function in8Get_HITCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
		'Qコマンドの結果からステージ座標の値を返す関数
		'Qstatus = Qコマンドの返信値
		'Axes=1,2,3 いずれかの軸
		'    4  記録計
		
		Dim Qdata() As String
		Dim Qsend_Data As String
		Dim Qdelimiter_Pos As Short
		Dim Qtemp As String
		
		Qtemp = "" 
		
		If Interface_Renamed = SGInterface.Comm Then 
			Qtemp = Comm_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.USB Then 
			Qtemp = USB_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			Qtemp = LAN_Delimiter
			
		End If
		
		' The fallback here is "0", whereas the slave-status parsers fall back to "".
		in8Get_HITCoordinate_Value = "0"
		
		If Qstatus = "" Then
			in8Get_HITCoordinate_Value = "0"
			Exit Function
		End If
		
		'状態をQsend_Dataバッファに複写
		Qdelimiter_Pos = InStr(Qstatus, Qtemp)
		If Qdelimiter_Pos = 0 Then
			Qsend_Data = Qstatus
		Else
			Qsend_Data = VB.Mid(Qstatus, 1, (Qdelimiter_Pos - 1))
		End If
		
		'Qコマンド実行により取得された応答がカンマ区切りで４つの値がない場合は抜ける。
		Qdata = Split(Qsend_Data, ",")
		If UBound(Qdata) <> 3 Then
			in8Get_HITCoordinate_Value = "0" 
			Exit Function
		End If
		
		If Qdata(Axes - 1) = Nothing Then
			in8Get_HITCoordinate_Value = "0"
		Else
			in8Get_HITCoordinate_Value = Qdata(Axes - 1)
		End If
		
	End Function
	
	''' <summary>
	''' Applies the same four-field parsing to a status reply. Axes outside 1 to 4 indexes past the
	''' array and raises, since there is no error handler.
	''' </summary>
	Public Function in8Get_HITStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
		'Qコマンドの結果からステージ座標の値を返す関数
		'Status = Statusコマンドの返信値
		'Axes=1,2 いずれかの軸
		
		Dim Qdata() As String
		Dim Qsend_Data As String
		Dim Qdelimiter_Pos As Short
		Dim Qtemp As String
		
		Qtemp = "" 
		
		If Interface_Renamed = SGInterface.Comm Then 
			Qtemp = Comm_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.USB Then 
			Qtemp = USB_Delimiter
			
		ElseIf Interface_Renamed = SGInterface.LAN Then 
			Qtemp = LAN_Delimiter
			
		End If
		
		in8Get_HITStage_ReadyBusy = "0"
		
		If Status = "" Then
			in8Get_HITStage_ReadyBusy = "0"
			Exit Function
		End If
		
		'状態をQsend_Dataバッファに複写
		Qdelimiter_Pos = InStr(Status, Qtemp)
		If Qdelimiter_Pos = 0 Then
			Qsend_Data = Status
		Else
			Qsend_Data = VB.Mid(Status, 1, (Qdelimiter_Pos - 1))
		End If
		
		'Qコマンド実行により取得された応答がカンマ区切りで４つの値がない場合は抜ける。
		Qdata = Split(Qsend_Data, ",")
		If UBound(Qdata) <> 3 Then
			in8Get_HITStage_ReadyBusy = "0" 
			Exit Function
		End If
		
		If Qdata(Axes - 1) = Nothing Then
			in8Get_HITStage_ReadyBusy = "0"
		Else
			in8Get_HITStage_ReadyBusy = Qdata(Axes - 1)
		End If
	End Function
End Module
