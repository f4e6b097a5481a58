' Wraps one numbered axis of a stage controller. Each public operation first claims the private
' Acc_Flg gate through Check_2Acc and sets the shared WR_Stp flag. It then passes a command string
' built by SGobj to SGWrite and reads the reply with SGRead, treating any reply without "OK"
' (case-insensitive) as failure. Depending on the command, it waits on Wait_Ready and/or Wait_Stop
' before releasing the gate. Every call is addressed to the axis held in AxisNumber, so that value
' must be set before issuing commands.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class IAxes
	
	Public Enum IAxisNumber
		
		Axis1 = 1
		
		Axis2 = 2
		
		Axis3 = 3
		
		Axis4 = 4
		
	End Enum
	
	''' <summary>
	''' Defaults applied by Class_Initialize_Renamed; a new instance addresses Axis1, reports unit
	''' "mm" and starts with the gate open.
	''' </summary>
	Private Const m_def_AxisNumber As Short = 1
	Private Const m_def_CurrentPosition As Short = 0
	Private Const m_def_Name As String = "Axes:"
	Private Const m_def_Unit As String = "mm"
	Private m_AxisNumber As IAxisNumber
	Private m_CurrentPosition As Double
	Private m_Name As String
	Private m_Unit As String
	''' <summary>
	''' Per-instance busy gate: True while one of this object's commands is between claiming it and
	''' its exit path, so a second call on the same instance is refused instead of interleaving
	''' writes and reads.
	''' </summary>
	Dim Acc_Flg As Boolean
	
	Private Sub Class_Initialize_Renamed()
		m_AxisNumber = m_def_AxisNumber
		m_CurrentPosition = m_def_CurrentPosition
		m_Name = m_def_Name
		m_Unit = m_def_Unit
		Acc_Flg = False
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Public Property AxisNumber() As IAxisNumber
		Get
			
			AxisNumber = m_AxisNumber
			
		End Get
		Set(ByVal Value As IAxisNumber)
			
			Dim v_ret1 As Short
			
			' Only values whose magnitude exceeds 4 are clamped, e.g. 7 or -5 both become Axis4; 0
			' or -2 pass through unchanged and are stored as given.
			v_ret1 = Math.Abs(Value)
			If v_ret1 > 4 Then
				
				m_AxisNumber = IAxisNumber.Axis4
			Else
				m_AxisNumber = Value
			End If
			
		End Set
	End Property
	
	
	
	Public ReadOnly Property CurrentPosition() As Double
		Get
			
			' Each read queries AxisCpos afresh and caches the result, so m_CurrentPosition only
			' holds the value from the latest read; this path does not use the Acc_Flg gate.
			m_CurrentPosition = AxisCpos(AxisNumber)
			
			CurrentPosition = m_CurrentPosition
			
		End Get
	End Property
	
	
	Public Property Name() As String
		Get
			Name = m_Name
			
		End Get
		Set(ByVal Value As String)
			
			
			m_Name = Value
			
		End Set
	End Property
	
	
	Public Property Unit() As String
		Get
			Unit = m_Unit
			
		End Get
		Set(ByVal Value As String)
			
			
			m_Unit = Value
			
		End Set
	End Property
	
	
	
	
	
	Public Function GetPosition() As Integer
		Dim Buf As String
		Dim Coord As String
		Dim Num As String
		' Zero is returned both for a busy gate and for any read failure, so a result of 0 alone
		' does not show whether a position was read.
		GetPosition = 0
		Buf = ""
		
		' When the gate is already held, the function exits without touching Acc_Flg, leaving the
		' other operation's claim in place.
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		If Not SGWrite(SGobj.StatusQ) Then
			GoTo QUIT_ERR
		End If
		'応答返ってくる前に利用状況の確認必須
		If Not SGRead(Buf) Then
			GetPosition = 0
			Acc_Flg = False
			Exit Function
		End If
		' The gate is released before parsing, so an exception from Integer.Parse on a non-numeric
		' reply does not leave Acc_Flg stuck True.
		Acc_Flg = False
		Coord = SGobj.Get_Coordinate_Value(Buf, AxisNumber) '座標の値を取得する。
		' Embedded spaces are stripped so a padded field parses, e.g. " -1200" becomes "-1200" and
		' returns -1200.
		Num = Coord.Replace(" ", "") '空白を""に
		GetPosition = Integer.Parse(Num) '計測値を取得する。
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		GetPosition = 0
	End Function
	
	''' <summary>
	''' Relative move: sets the offset, then issues Go, and returns True only after both replies
	''' contain "OK" and Wait_Ready and Wait_Stop both succeed.
	''' </summary>
	Public Function Move(ByRef Vdata As Integer) As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		
		If Not SGWrite(SGobj.MoveRelativity(AxisNumber, Vdata)) Then GoTo QUIT_ERR '相対移動量の設定をする。
		
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		
		'UPGRADE_WARNING: オブジェクト SGobj.Go の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
		If Not SGWrite(SGobj.Go) Then GoTo QUIT_ERR
		
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		' ChangeAxisFlg is cleared only once both commands have been acknowledged; a failure on
		' either reply jumps past this line.
		ChangeAxisFlg = False
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		If Not Wait_Stop Then GoTo QUIT_ERR
		Acc_Flg = False
		Move = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		Move = False
	End Function
	
	''' <summary>
	''' Unlike Move, this waits for Wait_Ready before sending as well as after, and does not call
	''' Wait_Stop.
	''' </summary>
	Public Function ResetPosition() As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		If Not SGWrite(SGobj.ReturnLogicalOrigin(AxisNumber)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		ChangeAxisFlg = False
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		Acc_Flg = False
		ResetPosition = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		ResetPosition = False
	End Function
	
	''' <summary>
	''' Drives the axis to absolute position 0 followed by Go; cPos is not read or written here.
	''' </summary>
	Public Function ReturnLogicalOrigin(Optional ByRef cPos As Integer = 0) As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		'MoveAbsolutely(AXIS, DIG, Optional Y）
		If Not SGWrite(SGobj.MoveAbsolutely(AxisNumber, 0)) Then GoTo QUIT_ERR '絶対位置の設定をする。
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		'UPGRADE_WARNING: オブジェクト SGobj.Go の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
		If Not SGWrite(SGobj.Go) Then GoTo QUIT_ERR '調整されたパラメータをもとにスケールをフィットさせる。
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		ChangeAxisFlg = False
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		If Not Wait_Stop Then GoTo QUIT_ERR
		Acc_Flg = False
		ReturnLogicalOrigin = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		ReturnLogicalOrigin = False
	End Function
	
	
	''' <summary>
	''' Same sequence as ResetPosition but with SGobj.ReturnOrigin, and it also waits on Wait_Stop
	''' before reporting success.
	''' </summary>
	Public Function ReturnOrigin() As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		If Not SGWrite(SGobj.ReturnOrigin(AxisNumber)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		ChangeAxisFlg = False
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		If Not Wait_Stop Then GoTo QUIT_ERR
		Acc_Flg = False
		ReturnOrigin = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		ReturnOrigin = False
	End Function
	
	
	
	
	
	
	Public Function StopStage() As Boolean
		Dim Buf As String
		Buf = ""
		
		' Stop commands are not refused while another command holds Acc_Flg; they clear it only
		' when they took it themselves.
		' If WR_Doing is set, no command is sent: WR_Move_Stp is raised and True is returned.
		If WR_Doing Then
			WR_Move_Stp = True
			StopStage = True
			Exit Function
		End If
		
		' Owned records whether this call took the gate, so only that case releases it below.
		Dim Owned As Boolean = Check_2Acc()
		If Not SGWrite(SGobj.StopStage(AxisNumber)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		' Releasing only when Owned keeps a concurrent operation's claim intact; that operation
		' clears the flag on its own exit.
		If Owned Then Acc_Flg = False
		StopStage = True
		
		Exit Function
QUIT_ERR: 
		If Owned Then Acc_Flg = False
		StopStage = False
	End Function
	
	Public Function StopStageEmergency() As Boolean
		Dim Buf As String
		Buf = ""
		
		If WR_Doing Then
			WR_Move_Stp = True
			StopStageEmergency = True
			Exit Function
		End If
		
		
		
		Dim Owned As Boolean = Check_2Acc()
		' The emergency command takes no axis argument, unlike StopStage.
		If Not SGWrite(SGobj.StopStageEmergency) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		If Owned Then Acc_Flg = False
		StopStageEmergency = True
		
		Exit Function
QUIT_ERR: 
		If Owned Then Acc_Flg = False
		StopStageEmergency = False
	End Function
	
	
	''' <summary>
	''' Mode is passed straight to SGobj.FreeHold; success needs an "OK" reply and Wait_Ready before
	''' and after, with no Wait_Stop and no change to ChangeAxisFlg.
	''' </summary>
	Public Function FreeHold(ByRef Mode As Boolean) As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		If Not SGWrite(SGobj.FreeHold(AxisNumber, Mode)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		Acc_Flg = False
		FreeHold = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		FreeHold = False
	End Function
	
	''' <summary>
	''' Absolute counterpart of Move: the target Vdata is set with MoveAbsolutely, then Go, then
	''' both waits.
	''' </summary>
	Public Function MoveAbs(ByRef Vdata As Integer) As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'MoveAbsolutely(AXIS, DIG, Optional Y）
		If Not SGWrite(SGobj.MoveAbsolutely(AxisNumber, Vdata)) Then GoTo QUIT_ERR '絶対位置の設定をする。
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		'UPGRADE_WARNING: オブジェクト SGobj.Go の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
		If Not SGWrite(SGobj.Go) Then GoTo QUIT_ERR '調整されたパラメータをもとにスケールをフィットさせる。
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		ChangeAxisFlg = False
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		If Not Wait_Stop Then GoTo QUIT_ERR
		
		Acc_Flg = False
		MoveAbs = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		MoveAbs = False
	End Function
	
	Public Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		
		
		If Not SGWrite(SGobj.Jog(AxisNumber, Dir_Renamed)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		'UPGRADE_WARNING: オブジェクト SGobj.Go の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
		If Not SGWrite(SGobj.Go) Then GoTo QUIT_ERR '調整されたパラメータをもとにスケールをフィットさせる。
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		' Only Wait_Ready is checked here, unlike Move and MoveAbs, which also call Wait_Stop.
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		Acc_Flg = False
		JogDrive = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		JogDrive = False
	End Function
	
	Public Function ResetAlarm() As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		If Not SGWrite(SGobj.ResetAlarm(AxisNumber)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		Acc_Flg = False
		ResetAlarm = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		ResetAlarm = False
	End Function
	
	Public Function SetStepDivision(ByVal Step_Renamed As Mark204.Division) As Boolean
		Dim Buf As String
		Buf = ""
		
		' The range test runs before the gate is claimed, so an out-of-range value such as 300
		' returns False without touching Acc_Flg; this method also never sets WR_Stp.
		If Step_Renamed < 0 Or Step_Renamed > 250 Then Exit Function
		
		If Not Check_2Acc Then Exit Function
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		If Not SGWrite(SGobj.DivisionCount(AxisNumber, Step_Renamed)) Then GoTo QUIT_ERR
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		ChangeAxisFlg = False
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		Acc_Flg = False
		SetStepDivision = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		SetStepDivision = False
	End Function
	
	
	
	
	

	''' <summary>
	''' Test-and-set on Acc_Flg: the first caller gets True and sets the flag; later callers get
	''' False until the owner's exit path clears it.
	''' </summary>
	Private Function Check_2Acc() As Boolean
		If Acc_Flg = True Then
			Check_2Acc = False
			Exit Function
		End If
		
		Acc_Flg = True
		Check_2Acc = True
	End Function
	
	
	
	
	'全軸ステータスビットの読み込み、自軸ステータスﾋﾞｯﾄの読み込み
	
	Public Function GetAxisStatus() As String
		'【引数】
		'なし
		Dim ret As String
		Dim Rbuf As String
		' The empty string is the result for every failure path, including a busy gate.
		GetAxisStatus = ""
		ret = ""
		Rbuf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		If Not SGWrite(SGobj.Status3()) Then GoTo QUIT_ERR
		'応答返ってくる前に利用状況の確認必須
		If Not SGRead(Rbuf) Then
			GetAxisStatus = ""
			Acc_Flg = False
			Exit Function
		End If
		
		' Released before the reply is validated, so the QUIT_ERR jumps below clear an already
		' cleared flag.
		Acc_Flg = False
		If Len(Rbuf) < 2 Then GoTo QUIT_ERR
		' The reply must begin with "00"; a reply starting "01", or one shorter than two
		' characters, yields "" instead of being parsed.
		If Not VB.Left(Rbuf, 2) = "00" Then GoTo QUIT_ERR '外部因子エラーの戻り
		'軸;ステータス
		ret = in4Get_SlaveStatus_Value(Rbuf, CShort(AxisNumber))
		GetAxisStatus = ret
		Exit Function
		
		'エラー
QUIT_ERR: 
		Acc_Flg = False
		GetAxisStatus = ""
	End Function
	
	
	''' <summary>
	''' Returns the raw reply text unchanged; no "OK" check is applied, and the reply is kept only
	''' if Wait_Ready succeeds after the read.
	''' </summary>
	Public Function IO_Input() As String
		Dim Buf As String
		IO_Input = ""
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		'応答返ってくる前に利用状況の確認必須
		If Not SGWrite(SGobj.InputIO) Then GoTo QUIT_ERR
		
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		Acc_Flg = False
		IO_Input = Buf
		Exit Function
		
QUIT_ERR: 
		Acc_Flg = False
		IO_Input = ""
	End Function
	
	''' <summary>
	''' Vdata is passed to SGobj.OutputIO; success needs an "OK" reply followed by Wait_Ready.
	''' </summary>
	Public Function IO_Output(ByRef Vdata As Short) As Boolean
		Dim Buf As String
		Buf = ""
		
		If Not Check_2Acc Then Exit Function
		WR_Stp = True
		
		
		
		If Not SGWrite(SGobj.OutputIO(Vdata)) Then GoTo QUIT_ERR
		
		If Not SGRead(Buf) Then GoTo QUIT_ERR
		If InStr(1, UCase(Buf), "OK") = 0 Then GoTo QUIT_ERR
		
		If Not Wait_Ready Then GoTo QUIT_ERR
		
		Acc_Flg = False
		IO_Output = True
		
		Exit Function
QUIT_ERR: 
		Acc_Flg = False
		IO_Output = False
	End Function
	
	
	
End Class
