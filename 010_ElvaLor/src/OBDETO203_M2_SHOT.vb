' Builds text command strings for a multi-axis stage controller; nothing here sends them or keeps
' a connection, each function only returns a string. Most axis-based builders turn an axis number
' into a token: 0 means "all axes" and uses AllAxisSign, 1 to 3 stay as digits, and 4 to 7 become
' the letters A to D, each naming a fixed pair or all three of the three value slots. AllAxisSign
' and d_AxisCnt are shared state set through AxisCnt, so AxisCnt must be set before any axis-0
' command is built. Invalid arguments make most builders return an empty string instead of
' throwing, so callers must check for "" before sending.
Option Strict Off
Option Explicit On

Public Class OBDETO203_M2_SHOT
	
	''' <summary>
	''' Only value 0 exists, and it is what MarkType reads back after construction.
	''' </summary>
	Enum OBDETO203M2Type
		OBDETO203M2 = 0
	End Enum
	
	''' <summary>
	''' Axis selector passed through Get_Coordinate_Value; its values 1 to 3 match the digit axis
	''' tokens.
	''' </summary>
	Enum AxisNumber3
		AxisCn1 = 1
		AxisCn2 = 2
		AxisCn3 = 3
	End Enum
	
	''' <summary>
	''' Same axes as AxisNumber3 plus AxisCW = 0 for all axes; ResetAlarm sends "W" for it, and
	''' OutputTrigger rejects it for pulse triggers.
	''' </summary>
	Enum AxisNumber3W
		AxisC1 = 1
		AxisC2 = 2
		AxisC3 = 3
		AxisCW = 0
	End Enum
	
	
	'*******************************************************************
	'*　　　　　　外部パラメータ
	'*******************************************************************
	
	Enum ProgramNo
		Number1 = 1
		Number2 = 2
	End Enum
	Enum LoadDir
		UpLoad = 0
		DownLoad = 1
	End Enum
	Enum ProgramFunction
		Remote = 1
		Host = 2
		
		PgNumber = 3
		PgStart = 4
		PgEnd = 5
		PgPauseOn = 6
		PgPauseOff = 7
		PgCompNo = 8
		PgCompYes = 9
		
		TrgNo = 10
		TrgYes = 11
	End Enum
	
	''' <summary>
	''' Selects the OutputTrigger branch; a value outside 1 to 4 makes OutputTrigger return Nothing.
	''' </summary>
	Enum TriggerFunction
		tTimer = 1
		tPulse = 2
		tStop = 3
		tOut = 4
	End Enum
	
	Enum FcmdFunction
		Program = 1
		MemorySW = 2
	End Enum
	'===================================================================
	Private d_AxisCnt As Integer = 1
	''' <summary>
	''' Token sent for axis 0; AxisCnt's setter keeps it in step with d_AxisCnt, but until AxisCnt
	''' is first set it stays "W" while d_AxisCnt is 1.
	''' </summary>
	Private AllAxisSign As String = "W"
	
	'------------------------------------------------------------------
	'　　　　　コンストラクタ
	'------------------------------------------------------------------
	Private Sub Class_Initialize()
		MarkKind = 0
	End Sub
	Public Sub New()
		MyBase.New()
		' Class_Initialize sets MarkKind to 0, so MarkType reads as OBDETO203M2 until it is set.
		Class_Initialize()
	End Sub
	
	''' <summary>
	''' Storage behind MarkType, kept as a Short and converted on each get and set.
	''' </summary>
	Private MarkKind As Short
	
	'------------------------------------------------------------------
	Public Property MarkType() As OBDETO203M2Type
		Get
			
			' Only OBDETO203M2 is defined, so any other stored number casts to an unnamed enum
			' value.
			MarkType = CType(MarkKind, OBDETO203M2Type)
			
		End Get
		Set(ByVal Value As OBDETO203M2Type)
			' CShort throws OverflowException for a value outside the Short range.
			MarkKind = CShort(Value)
		End Set
	End Property
	
	
	'------------------------------------------------------------------
	
	Public Property AxisCnt() As Integer
		Get
			AxisCnt = d_AxisCnt
		End Get
		Set(ByVal Value As Integer)
			' A value outside 0 to 6 is ignored silently, leaving both the count and the all-axis
			' sign unchanged.
			If (Value >= 0 AndAlso Value <= 6) Then
				d_AxisCnt = Value
				
				'For next cmd all asix program,canged the AllAxisSign
				If (Value = 3) Then
					AllAxisSign = "A"
					Exit Property
				ElseIf (Value = 4) Then 
					AllAxisSign = "B"
					Exit Property
				ElseIf (Value = 5) Then 
					AllAxisSign = "C"
					Exit Property
				ElseIf (Value = 6) Then 
					AllAxisSign = "W"
					Exit Property
				End If
				
				' Counts 0 to 2 fall through to here, so the sign is the count plus one: AxisCnt =
				' 2 makes axis-0 commands use "3".
				AllAxisSign = (Value + 1).ToString
				
			End If
		End Set
	End Property
	
	'------------------------------------------------------------------
	
	Public Function ReturnOrigin(ByVal Axis As Integer, Optional ByVal OrgMode As Integer = -1) As String
		' Origin-return command: "H:" then an optional mode digit, then the axis token.
		Dim Str As String = "H:"
		
		Try
			
			' OrgMode -1 is the "omitted" marker and adds nothing; 0 to 4 are inserted before the
			' axis token, so ReturnOrigin(5, 2) gives "H:2B".
			If (OrgMode < - 1 OrElse OrgMode > 4) Then Throw New System.Exception
			If (OrgMode <> - 1) Then Str = Str & OrgMode.ToString
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			' Axis 0 uses the shared all-axis sign, 4 to 7 map to letters and 1 to 3 stay digits;
			' ClearOrigin, ReturnLogicalOrigin, StopStage and FreeHold use the same mapping.
			If Axis = 0 Then
				
				Str = Str & AllAxisSign
				
			ElseIf Axis = 4 Then 
				Str = Str & "A"
			ElseIf Axis = 5 Then 
				Str = Str & "B"
			ElseIf Axis = 6 Then 
				Str = Str & "C"
			ElseIf Axis = 7 Then 
				Str = Str & "D"
			Else
				
				
				Str = Str & Axis.ToString
			End If
			
		Catch ex As Exception
			' An out-of-range Axis or OrgMode is turned into an empty result rather than passed on
			' to the caller.
			ReturnOrigin = ""
			Exit Function
		End Try
		
		ReturnOrigin = Str
	End Function
	
	
	'------------------------------------------------------------------
	
	
	Public Function MoveRelativity(ByVal Axis As Integer, ByRef Value() As Double) As String
		' Relative-move command: "M:" then the axis token, then for each slot taking part a sign,
		' the unit text from UnitStr and the absolute value.
		Dim Str As String = "M:"
		Dim Code(2) As String 
		
		Try
			' Three elements are required even for a single-axis move, because the signs of all
			' three are computed first.
			If (Value Is Nothing OrElse Value.Length < 3) Then Throw New System.Exception
			Dim i As Integer
			For i = 0 To 2
				
				If (Value(i) < 0) Then
					Code(i) = "-"
				Else
					Code(i) = "+"
				End If
				
				' Value is written back, so after the call the caller's array holds absolute
				' values and the original signs are lost.
				Value(i) = System.Math.Abs(Value(i))
			Next 
			
			'Get unit str
			Dim Unit(2) As String 
			' Unit text is fetched for all three slots before the axis is checked, whichever slots
			' end up in the string.
			Unit(0) = UnitStr(0)
			Unit(1) = UnitStr(1)
			Unit(2) = UnitStr(2)
			
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			' For axis 0 the slots sent follow AxisCnt: 6 sends all three, 3 sends slots 0 and 1,
			' 4 sends 0 and 2, 5 sends 1 and 2, matching the letter axes D, A, B and C.
			If (Axis = 0) Then
				If (AxisCnt = 6) Then
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				ElseIf (AxisCnt = 3) Then 
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture)
				ElseIf (AxisCnt = 4) Then 
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				ElseIf (AxisCnt = 5) Then 
					Str = Str & AllAxisSign & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				Else
					' AxisCnt 0, 1 or 2 sends all three slots here, while MoveAbsolutely sends
					' only one slot for the same counts.
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				End If
			ElseIf (Axis = 4) Then 
				' Letter axes pick fixed slot pairs: A uses 0 and 1, B uses 0 and 2, C uses 1 and
				' 2, and D uses all three.
				Str = Str & "A" & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture)
			ElseIf (Axis = 5) Then 
				Str = Str & "B" & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
			ElseIf (Axis = 6) Then 
				Str = Str & "C" & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
			ElseIf (Axis = 7) Then 
				Str = Str & "D" & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
			Else
				' A digit axis sends only its own slot at index Axis - 1, e.g. Axis 2 with Value
				' {0, -2.5, 7} gives "M:2-" & Unit(1) & "2.5".
				Str = Str & Axis.ToString & Code(Axis - 1) & Unit(Axis - 1) & Value(Axis - 1).ToString(Globalization.CultureInfo.InvariantCulture)
			End If
			
		Catch ex As Exception
			MoveRelativity = ""
			Exit Function
		End Try
		
		MoveRelativity = Str
	End Function
	
	
	'------------------------------------------------------------------
	
	Public Function MoveAbsolutely(ByVal Axis As Integer, ByRef Value() As Double) As String
		' Absolute-move command, built like MoveRelativity with prefix "A:" and the same
		' write-back of absolute values into the caller's array.
		Dim Str As String = "A:"
		Dim Code(2) As String 
		Try
			If (Value Is Nothing OrElse Value.Length < 3) Then Throw New System.Exception
			Dim i As Integer
			For i = 0 To 2
				If (Value(i) < 0) Then
					Code(i) = "-"
				Else
					Code(i) = "+"
				End If
				
				Value(i) = System.Math.Abs(Value(i))
			Next 
			Dim Unit(2) As String 
			Unit(0) = UnitStr(0)
			Unit(1) = UnitStr(1)
			Unit(2) = UnitStr(2)
			
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Axis = 0) Then
				If (AxisCnt = 6) Then
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				ElseIf (AxisCnt = 3) Then 
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture)
				ElseIf (AxisCnt = 4) Then 
					Str = Str & AllAxisSign & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				ElseIf (AxisCnt = 5) Then 
					Str = Str & AllAxisSign & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
				Else
					' With AxisCnt 0, 1 or 2 only slot AxisCnt is sent, so the default count 1
					' sends the second slot.
					Str = Str & AllAxisSign & Code(AxisCnt) & Unit(AxisCnt) & Value(AxisCnt).ToString(Globalization.CultureInfo.InvariantCulture)
				End If
			ElseIf (Axis = 4) Then 
				Str = Str & "A" & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture)
			ElseIf (Axis = 5) Then 
				Str = Str & "B" & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
			ElseIf (Axis = 6) Then 
				Str = Str & "C" & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
			ElseIf (Axis = 7) Then 
				Str = Str & "D" & Code(0) & Unit(0) & Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & Code(1) & Unit(1) & Value(1).ToString(Globalization.CultureInfo.InvariantCulture) & Code(2) & Unit(2) & Value(2).ToString(Globalization.CultureInfo.InvariantCulture)
			Else
				Str = Str & Axis.ToString & Code(Axis - 1) & Unit(Axis - 1) & Value(Axis - 1).ToString(Globalization.CultureInfo.InvariantCulture)
			End If
			
		Catch ex As Exception
			MoveAbsolutely = ""
			Exit Function
		End Try
		
		MoveAbsolutely = Str
	End Function
	
	'------------------------------------------------------------------
	
	Public Function ClearOrigin(ByVal Axis As Integer) As String
		' Clear-origin command: "Z:" followed by the axis token, e.g. ClearOrigin(7) gives "Z:D".
		Dim Str As String = "Z:"
		
		
		Try
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Axis = 0) Then
				
				Str = Str & AllAxisSign
				
			ElseIf (Axis = 4) Then 
				Str = Str & "A"
			ElseIf (Axis = 5) Then 
				Str = Str & "B"
			ElseIf (Axis = 6) Then 
				Str = Str & "C"
			ElseIf (Axis = 7) Then 
				Str = Str & "D"
			Else
				
				Str = Str & Axis.ToString
				
			End If
		Catch ex As Exception
			ClearOrigin = ""
			Exit Function
		End Try
		
		ClearOrigin = Str
	End Function
	
	'------------------------------------------------------------------
	
	Public Function Jog(ByVal Axis As Integer, ByRef tDir() As Boolean) As String
		' Jog command: "J:" then the axis token and one "+" or "-" per slot taking part; tDir
		' needs at least three entries.
		Dim Str As String = "J:"
		Dim dDir(2) As String 
		Try
			If (tDir Is Nothing OrElse tDir.Length < 3) Then Throw New System.Exception
			Dim i As Integer
			For i = 0 To 2
				
				' False means negative and True positive; nothing else is encoded for the
				' direction.
				If (tDir(i) = False) Then
					dDir(i) = "-"
				Else
					dDir(i) = "+"
				End If
			Next 
			
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Axis = 0) Then
				If (AxisCnt = 6) Then
					Str = Str & AllAxisSign & dDir(0) & dDir(1) & dDir(2)
				ElseIf (AxisCnt = 3) Then 
					Str = Str & AllAxisSign & dDir(0) & dDir(1)
				ElseIf (AxisCnt = 4) Then 
					Str = Str & AllAxisSign & dDir(0) & dDir(2)
				ElseIf (AxisCnt = 5) Then 
					Str = Str & AllAxisSign & dDir(1) & dDir(2)
				Else
					' For AxisCnt 0, 1 or 2 the single direction at index AxisCnt is sent.
					Str = Str & AllAxisSign & dDir(AxisCnt)
				End If
			ElseIf (Axis = 4) Then 
				Str = Str & "A" & dDir(0) & dDir(1)
			ElseIf (Axis = 5) Then 
				Str = Str & "B" & dDir(0) & dDir(2)
			ElseIf (Axis = 6) Then 
				Str = Str & "C" & dDir(1) & dDir(2)
			ElseIf (Axis = 7) Then 
				Str = Str & "D" & dDir(0) & dDir(1) & dDir(2)
			Else
				' Digit axes send only their own slot, so Axis 3 with tDir {True, True, False}
				' gives "J:3-".
				Str = Str & Axis.ToString & dDir(Axis - 1)
			End If
			
		Catch ex As Exception
			Jog = ""
			Exit Function
		End Try
		Jog = Str
	End Function
	
	'------------------------------------------------------------------
	
	Public Function Go() As String
		' Fixed one-character command with no arguments and no validation.
		Go = "G"
	End Function
	
	'------------------------------------------------------------------
	
	Public Function ReturnLogicalOrigin(ByVal Axis As Integer) As String
		' Logical-origin return: "R:" plus the axis token, rejected with "" for Axis outside 0 to
		' 7.
		Dim Str As String = "R:"
		
		Try
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Axis = 0) Then
				
				Str = Str & AllAxisSign
				
			ElseIf (Axis = 4) Then 
				Str = Str & "A"
			ElseIf (Axis = 5) Then 
				Str = Str & "B"
			ElseIf (Axis = 6) Then 
				Str = Str & "C"
			ElseIf (Axis = 7) Then 
				Str = Str & "D"
			Else
				
				Str = Str & Axis.ToString
				
			End If
			
		Catch ex As Exception
			ReturnLogicalOrigin = ""
			Exit Function
		End Try
		ReturnLogicalOrigin = Str
	End Function
	
	'------------------------------------------------------------------
	Public Function StopStageEmergency() As String
		' Emergency stop takes no axis and always gives "L:E".
		Dim Str As String = "L:E"
		
		StopStageEmergency = Str
		
	End Function
	Public Function StopStage(ByVal Axis As Integer) As String
		' Normal stop: "L:" plus the axis token; StopStage(0) uses AllAxisSign rather than "E".
		Dim Str As String = "L:"
		
		Try
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Axis = 0) Then
				
				Str = Str & AllAxisSign
				
			ElseIf (Axis = 4) Then 
				Str = Str & "A"
			ElseIf (Axis = 5) Then 
				Str = Str & "B"
			ElseIf (Axis = 6) Then 
				Str = Str & "C"
			ElseIf (Axis = 7) Then 
				Str = Str & "D"
			Else
				
				Str = Str & Axis.ToString
			End If
		Catch ex As Exception
			StopStage = ""
			Exit Function
		End Try
		
		StopStage = Str
		
	End Function
	
	'------------------------------------------------------------------
	
	Public Function SetSpeed(ByVal Axis As Integer, ByRef Slow() As Integer, ByRef Fast() As Integer, ByRef Rate() As Integer, Optional ByVal Unit As String = "P") As String
		' Speed command: for each slot taking part, "S" slow, "F" fast and "R" rate are appended;
		' Unit is accepted but never used in the string.
		Dim Str As String = "D:"
		
		Try
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Slow Is Nothing OrElse Slow.Length < 3) Then Throw New System.Exception
			If (Fast Is Nothing OrElse Fast.Length < 3) Then Throw New System.Exception
			If (Rate Is Nothing OrElse Rate.Length < 3) Then Throw New System.Exception
			
			Dim i As Integer
			For i = 0 To 2
				' All three slots are range-checked even when only one is sent, so an unused slot
				' holding 0 still makes the result "".
				If (Slow(i) < 1 OrElse Slow(i) > 1000000) Then Throw New System.Exception
				If (Fast(i) < 1 OrElse Fast(i) > 1000000) Then Throw New System.Exception
				If (Rate(i) < 1 OrElse Rate(i) > 1000) Then Throw New System.Exception
				
			Next 
			
			If (Axis = 0) Then
				If (AxisCnt = 6) Then
					Str = Str & AllAxisSign & "S" & Slow(0).ToString & "F" & Fast(0).ToString & "R" & Rate(0).ToString & "S" & Slow(1).ToString & "F" & Fast(1).ToString & "R" & Rate(1).ToString & "S" & Slow(2).ToString & "F" & Fast(2).ToString & "R" & Rate(2).ToString
				ElseIf (AxisCnt = 3) Then 
					Str = Str & AllAxisSign & "S" & Slow(0).ToString & "F" & Fast(0).ToString & "R" & Rate(0).ToString & "S" & Slow(1).ToString & "F" & Fast(1).ToString & "R" & Rate(1).ToString
				ElseIf (AxisCnt = 4) Then 
					Str = Str & AllAxisSign & "S" & Slow(0).ToString & "F" & Fast(0).ToString & "R" & Rate(0).ToString & "S" & Slow(2).ToString & "F" & Fast(2).ToString & "R" & Rate(2).ToString
				ElseIf (AxisCnt = 5) Then 
					Str = Str & AllAxisSign & "S" & Slow(1).ToString & "F" & Fast(1).ToString & "R" & Rate(1).ToString & "S" & Slow(2).ToString & "F" & Fast(2).ToString & "R" & Rate(2).ToString
				Else
					' For AxisCnt 0, 1 or 2 only the slot at index AxisCnt is sent, as in
					' MoveAbsolutely and Jog.
					Str = Str & AllAxisSign & "S" & Slow(AxisCnt).ToString & "F" & Fast(AxisCnt).ToString & "R" & Rate(AxisCnt).ToString
				End If
			ElseIf (Axis = 4) Then 
				Str = Str & "A" & "S" & Slow(0).ToString & "F" & Fast(0).ToString & "R" & Rate(0).ToString & "S" & Slow(1).ToString & "F" & Fast(1).ToString & "R" & Rate(1).ToString
			ElseIf (Axis = 5) Then 
				Str = Str & "B" & "S" & Slow(0).ToString & "F" & Fast(0).ToString & "R" & Rate(0).ToString & "S" & Slow(2).ToString & "F" & Fast(2).ToString & "R" & Rate(2).ToString
			ElseIf (Axis = 6) Then 
				Str = Str & "C" & "S" & Slow(1).ToString & "F" & Fast(1).ToString & "R" & Rate(1).ToString & "S" & Slow(2).ToString & "F" & Fast(2).ToString & "R" & Rate(2).ToString
			ElseIf (Axis = 7) Then 
				Str = Str & "D" & "S" & Slow(0).ToString & "F" & Fast(0).ToString & "R" & Rate(0).ToString & "S" & Slow(1).ToString & "F" & Fast(1).ToString & "R" & Rate(1).ToString & "S" & Slow(2).ToString & "F" & Fast(2).ToString & "R" & Rate(2).ToString
			Else
				' Example: Axis 2 with Slow(1) = 100, Fast(1) = 2000 and Rate(1) = 200 gives
				' "D:2S100F2000R200".
				Str = Str & Axis.ToString & "S" & Slow(Axis - 1).ToString & "F" & Fast(Axis - 1).ToString & "R" & Rate(Axis - 1).ToString
			End If
			
			
			
		Catch ex As Exception
			SetSpeed = ""
			Exit Function
		End Try
		
		SetSpeed = Str
	End Function
	
	'------------------------------------------------------------------
	Public Function ResetAlarm(ByRef Axis As AxisNumber3W) As String
		
		' CStr on the enum gives its number, so AxisC2 yields "U:2" and AxisCW yields "U:W";
		' values outside the enum pass through as numbers.
		If (Axis = AxisNumber3W.AxisCW) Then
			ResetAlarm = "U:W"
		Else
			ResetAlarm = "U:" & CStr(Axis)
		End If
	End Function
	
	
	
	'------------------------------------------------------------------
	
	
	Public Function Wait(ByRef wTime As Short) As String
		
		' Out-of-range times are not rejected but replaced by 1, so Wait(3000) gives "W:1"; Or
		' evaluates both sides, which is harmless here.
		If (wTime < 1 Or wTime > 2550) Then
			Wait = "W:1"
		Else
			Wait = "W:" & CStr(wTime)
		End If
	End Function
	
	
	'------------------------------------------------------------------
	
	
	
	Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As AxisNumber3W = AxisNumber3W.AxisC1, Optional ByRef Pulse As Short = 100) As String
		' Stays Nothing when Func is not one of the four TriggerFunction values, which is then
		' what is returned.
		Dim Str As String = Nothing
		
		If Func = TriggerFunction.tTimer Then
			' A timer outside 1 to 10000 falls back to "T:T1", the same as the optional default.
			If (Timer_Renamed < 1 Or Timer_Renamed > 10000) Then
				Str = "T:T1"
			Else
				Str = "T:T" & CStr(Timer_Renamed)
			End If
		ElseIf Func = TriggerFunction.tPulse Then 
			' A pulse trigger needs axis 1 or 2 and a count of 2 to 30000; any other combination
			' falls back to the defaults and yields "T:P1P100".
			If (Axis <> AxisNumber3W.AxisC1 And Axis <> AxisNumber3W.AxisC2) Or (Pulse < 2 Or Pulse > 30000) Then
				Str = "T:P1P100"
			Else
				Str = "T:P" & CStr(Axis) & "P" & CStr(Pulse)
			End If
		ElseIf Func = TriggerFunction.tStop Then 
			
			Str = "T:S"
		ElseIf Func = TriggerFunction.tOut Then 
			
			Str = "T:M"
		End If

		OutputTrigger = Str
	End Function
	
	
	'------------------------------------------------------------------
	
	Public Function FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As String
		' Free or hold command: "C:" then the axis token and a 0 or 1 flag, e.g. FreeHold(3, True)
		' gives "C:31".
		Dim Str As String = "C:"
		
		Try
			
			Dim str1 As String
			
			' False is sent as "0" and True as "1"; there is no third state.
			If (Mode = False) Then
				str1 = "0"
			Else
				str1 = "1"
			End If
			
			If (Axis < 0 OrElse Axis > 7) Then Throw New System.Exception
			If (Axis = 0) Then
				
				Str = Str & AllAxisSign & str1
				
			ElseIf (Axis = 4) Then 
				Str = Str & "A" & str1
			ElseIf (Axis = 5) Then 
				Str = Str & "B" & str1
			ElseIf (Axis = 6) Then 
				Str = Str & "C" & str1
			ElseIf (Axis = 7) Then 
				Str = Str & "D" & str1
			Else
				
				Str = Str & Axis.ToString & str1
				
			End If
		Catch ex As Exception
			FreeHold = ""
			Exit Function
		End Try
		FreeHold = Str
	End Function
	
	'------------------------------------------------------------------
	
	Public Function StatusQ() As String
		' Fixed status query with no arguments; the reply is what Get_Coordinate_Value and
		' Get_Stage_Status take as Qstatus.
		Dim Str As String = "Q:"
		
		StatusQ = Str
	End Function
	
	'------------------------------------------------------------------
	Public Function Status2() As String
		' Fixed query string with no arguments or checks.
		Dim Str As String = "!:"
		
		Status2 = Str
		
	End Function
	Public Function Status3() As String
		' Fixed query that differs from StatusQ by the trailing "S".
		Dim Str As String = "Q:S"
		
		Status3 = Str
		
	End Function
	'------------------------------------------------------------------
	Public Function InsideInformation(ByVal Func As String, Optional ByVal Para1 As String = "", Optional ByVal Para2 As String = "", Optional ByVal Para3 As String = "") As String
		' Raw information query: Func is required and the parameters are joined to it with no
		' separators, so the caller must supply any delimiters.
		Dim Str As String = "?:"
		
		Try
			If (Func Is Nothing OrElse Func = "") Then Throw New System.Exception
			
			' A Nothing parameter concatenates as empty text, so only Func needs to be checked.
			Str = Str & Func & Para1 & Para2 & Para3
		Catch ex As Exception
			InsideInformation = ""
			Exit Function
		End Try
		
		InsideInformation = Str
	End Function
	
	'------------------------------------------------------------------
	
	Public Function InputIO() As String
		' Input query with no arguments; the reply is not parsed here.
		Dim Str As String = "I:"
		
		InputIO = Str
		
	End Function
	
	'------------------------------------------------------------------
	
	Public Function OutputIO(ByVal OutData As Integer) As String
		Dim Str As String = "O:"
		
		Try
			' Only 0 to 63 are accepted and sent as a decimal number; anything else gives "".
			If (OutData < 0 OrElse OutData > 63) Then Throw New System.Exception
			
			Str = Str & OutData.ToString
		Catch ex As Exception
			OutputIO = ""
			Exit Function
		End Try
		OutputIO = Str
	End Function
	'------------------------------------------------------------------
	Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
		' No range check: both Shorts are sent as given, e.g. Number 3 and Data 1 give "B:P3P1".
		Dim Str As String = "B:P" & CStr(Number) & "P" & CStr(Data)
		
		MemorySwitch = Str
	End Function
	Public Function IDN() As String
		' The common "*IDN?" identification query, returned unchanged.
		Dim Str As String = "*IDN?"
		
		IDN = Str
		
	End Function
	
	'------------------------------------------------------------------
	Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As AxisNumber3) As String
		Dim Cmd As String 
		' Returns In4Get_Coordinate_Value's result unchanged; no parsing or checking happens here.
		Cmd = In4Get_Coordinate_Value(Qstatus, Axes)
		Get_Coordinate_Value = Cmd
	End Function
	
	'------------------------------------------------------------------
	Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
		Dim Cmd As String 
		' Returns In4Get_Stage_Status's result unchanged, with the ACK number passed straight
		' through.
		Cmd = In4Get_Stage_Status(Qstatus, ACKNumber)
		Get_Stage_Status = Cmd
	End Function
End Class
