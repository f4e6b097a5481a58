' Drives a stage controller of up to three axes through a text command and reply exchange. Each
' operation builds a command with Cmd_HIT, sends it with SGWrite, reads the reply with SGRead, and
' treats a reply without OK as failure. Acc_Flg, taken through Check_2Acc, keeps the flag-taking
' operations from overlapping, and each of them clears it again before returning; the helpers they
' call while holding it (Wait_Ready_HIT, EndProc, SetSpeed, GetLimit, StatusQ_Unit) do not take
' it. Commands that change the stage then block in Wait_Ready_HIT, which pumps messages with
' DoEvents and polls positions into the CurPos labels. That wait ends early on WR_Stp, on
' ChangeAxisFlg, or on a stop request left in WR_Move_Stp by StopStage; otherwise it returns when
' all three axes report zero, and Timer2 counts seconds for its timeout. Most methods report
' failure as False, an empty string, 0 or -1, but ResetAlarm, GetAxisStatus, IO_Input and
' IO_Output throw when their wait fails.
Option Strict Off
Option Explicit On

Imports System
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

''' <summary>
''' One instance serves all three axes. Most calls work on array indices 0 to 2 or axes 1 to 3,
''' while AxisNumber is only passed to AxisCpos and to the status decoders in GetAxisStatus and
''' GetAxisReadyBusy.
''' </summary>
Friend Class IAxesHIT

	''' <summary>
	''' Copied into the fields by Class_Initialize_Renamed, as are the other m_def_ constants.
	''' </summary>
	Private Const m_def_AxisNumber As Short = 1
	''' <summary>
	''' A Short zero that widens to the Double field; CurrentPosition replaces it on every read.
	''' </summary>
	Private Const m_def_CurrentPosition As Short = 0    'add
	Private Const m_def_Name As String = "Axes:"        'add
	Private Const m_def_Unit As String = "mm"           'add

	'プロパティ変数:
	Private m_AxisNumber As Short
	''' <summary>
	''' Holds the last value CurrentPosition fetched from AxisCpos; nothing else reads it.
	''' </summary>
	Private m_CurrentPosition As Double
	Private m_Name As String       'add
	Private m_Unit As String       'add
	'------------------------------------------
	Private m_Dev(2) As Boolean          'add
	Private m_Dist(2) As Integer         'add
	Private m_Dir(2) As Boolean          'add
	Private m_Speed(2, 2) As Integer     'add
	Private m_Hold(2) As Boolean         'add
	''' <summary>
	''' Wait_Ready_HIT, Wait_Stop_HIT and EndProc write the scaled positions of axes 1 to 3 into
	''' slots 0 to 2 and call Refresh, so the values show while a loop is still running.
	''' </summary>
	Private m_CurPos(2) As Label         'add
	''' <summary>
	''' Written only by EndProc, each label prefixed with "Status: ". All three must be assigned
	''' before any operation that ends in EndProc.
	''' </summary>
	Private m_Limit(2) As Label          'add
	'------------------------------------------
	Public Property Dev() As Boolean()
		Get
			Return m_Dev
		End Get
		Set(ByVal value As Boolean())
			' A Nothing value is ignored and the old array kept. Any other array is stored by
			' reference, so later changes the caller makes to it show through the getter.
			If (Not value Is Nothing) Then
				m_Dev = value
			End If
		End Set
	End Property

	Public Property Dist() As Integer()
		Get
			Return m_Dist
		End Get
		Set(ByVal value As Integer())
			If (Not value Is Nothing) Then
				m_Dist = value
			End If
		End Set
	End Property

	Public Property Dir() As Boolean()
		Get
			Return m_Dir
		End Get
		Set(ByVal value As Boolean())
			If (Not value Is Nothing) Then
				m_Dir = value
			End If
		End Set
	End Property

	Public Property Speed() As Integer(,)  'add
		Get
			Return m_Speed
		End Get
		Set(ByVal value As Integer(,))
			If (Not value Is Nothing) Then
				m_Speed = value
			End If
		End Set
	End Property

	Public Property Hold() As Boolean()
		Get
			Return m_Hold
		End Get
		Set(ByVal value As Boolean())
			If (Not value Is Nothing) Then
				m_Hold = value
			End If
		End Set
	End Property

	Public Property CurPos() As Label()    'add
		Get
			Return m_CurPos
		End Get
		Set(ByVal value As Label())
			If (Not value Is Nothing) Then
				m_CurPos = value
			End If
		End Set
	End Property

	Public Property Limit() As Label()    'add
		Get
			Return m_Limit
		End Get
		Set(ByVal value As Label())
			If (Not value Is Nothing) Then
				m_Limit = value
			End If
		End Set
	End Property

	''' <summary>
	''' Runs from New before any other member. It sets the defaults and clears the exclusion flag.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		m_AxisNumber = m_def_AxisNumber
		m_CurrentPosition = m_def_CurrentPosition  'add
		m_Name = m_def_Name                        'add
		m_Unit = m_def_Unit                        'add
		Acc_Flg = False

		' With a 1000 ms interval, Timer2Count counts whole seconds while a wait loop has the
		' timer enabled, and CmdTimOut and StpTimOut are compared against that count.
		Timer2.Interval = 1000
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Public Property AxisNumber() As Short
		Get
			AxisNumber = m_AxisNumber
		End Get
		Set(ByVal Value As Short)
			' Only the magnitude is tested: 9 and -9 both store 8, while -3 or 0 is stored as
			' given.
			If System.Math.Abs(Value) > 8 Then
				m_AxisNumber = 8
			Else
				m_AxisNumber = Value
			End If
		End Set
	End Property

	Public ReadOnly Property CurrentPosition() As Double
		Get
			' AxisCpos is read again for the current AxisNumber on each access, and the result is
			' cached before it is returned.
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

	''' <summary>
	''' Set by Check_2Acc. A method that gets True from it must clear the flag on every way out,
	''' which most do in a Finally block.
	''' </summary>
	Private Acc_Flg As Boolean	'排他制御フラグ
	''' <summary>
	''' Reset to 0 by each wait loop before it enables Timer2.
	''' </summary>
	Private Timer2Count As Integer
	''' <summary>
	''' Its Tick event arrives through the message queue, so the count only advances while the wait
	''' loops call DoEvents.
	''' </summary>
	Private WithEvents Timer2 As Timer = New Timer()
	''' <summary>
	''' Set by StopStage or StopStageEmergency while WR_Doing is True. The running wait loop sends
	''' the stop command itself on its next pass and clears this flag.
	''' </summary>
	Public WR_Move_Stp As Boolean

	'VB2008 Winform
	Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
		' Only counts; each wait loop decides on its own timeout by comparing Timer2Count.
		Timer2Count = Timer2Count + 1
	End Sub


	'================================================================
	'機能：現在位置読込み(root)
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function GetPosition(ByVal Axis As Integer) As Integer
		Dim tmpStr() As String = Nothing
		Dim tOut As Integer = 0
		' WR_Stp is set after taking Acc_Flg. A Wait_Ready_HIT or Wait_Stop_HIT loop already
		' running through DoEvents sees it on its next pass and returns True, but only when this
		' call is not refused, so a refused read leaves a running move waiting for the stage.
		If (Not Check_2Acc()) Then
			Return 0
		End If
		WR_Stp = True
		Try
			' Axis selects field Axis-1 of the comma-separated reply, so only 1 to 3 are accepted.
			If (Axis < 1 Or Axis > 3) Then
				Throw (New Exception())
			End If
			' StatusQ_Unit returns the three positions joined by commas in the units given by
			' UnitStr, or an empty string on any failure.
			Dim tmpRSBuf = StatusQ_Unit(UnitStr)
			If (tmpRSBuf = "") Then
				Throw (New Exception())
			End If
			tmpStr = tmpRSBuf.TrimEnd().Split(",")
			' A reply with fewer than three fields is refused. Otherwise spaces are removed from
			' the field and it is multiplied by Coeff: a field " 12.5" with a Coeff of 100 gives
			' 1250, and CInt rounds halves to even, so 2.5 gives 2.
			If ((tmpStr Is Nothing) OrElse (tmpStr.Length < 3)) Then
				Throw (New Exception())
			End If
			' The scaled value is rounded to a whole number.
			tOut = CInt(CDbl(tmpStr(Axis - 1).Replace(" ", "")) * Coeff)
		Catch ex As Exception
			' Every failure returns 0, the same value as a position of zero, as a refusal above does.
			' This includes Axis outside 1 to 3 and an empty reply.
			GetPosition = 0
			Exit Function
		Finally
			' Runs on success and on failure alike, so the flag taken above is released once the
			' Try has been entered.
			Acc_Flg = False		'排他制御解除
		End Try
		GetPosition = tOut
	End Function

	'================================================================
	'機能：データをセットした後,次の位置に移動, 又,速度移動データ送信.
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function Move(ByVal Axis As Integer, ByRef Vdata As Double(), Optional ByVal SpdFlg As Boolean = False) As Boolean
		' Relative move. It sends the command from _MoveRelativity, requires OK in the reply,
		' waits for all axes to stop, pauses, then runs EndProc to refresh the labels and, with
		' SpdFlg, send the speeds again.
		Dim tmpRSBuf As String = ""
		' WR_Stp is raised before the flag check, so even a refused call ends a wait loop that is
		' already running. A new wait clears it on entry.
		WR_Stp = True
		If (Not Check_2Acc()) Then
			Return (False)
		End If
		Try
			Dim tout = Cmd_HIT._MoveRelativity(Axis, Vdata)

			'コマンドテイクアウト
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			' InStr is 1-based and returns 0 when the text is absent; UCase lets the check accept
			' ok, Ok or OK anywhere in the reply.
			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If

			' Cleared just before the wait, because Wait_Ready_HIT returns True at once while
			' ChangeAxisFlg is set. Setting it again during the wait still ends the wait early.
			ChangeAxisFlg = False
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If
			' Short pause after the stage reports ready, before EndProc queries positions and
			' limits again.
			Threading.Thread.Sleep(100)

			' A failure in EndProc turns the whole move into False even though the stage has
			' already stopped. EndProc shows its own message box first.
			If (Not EndProc(SpdFlg)) Then
				Throw (New Exception())	 'モータ速度戻す
			End If

		Catch ex As Exception
			Move = False	'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		Move = True			'正常終了
	End Function

	'================================================================
	'機能：データをセットした後,次の位置に移動, 又,速度移動データ送信.
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function MoveAbs(ByVal Axis As Integer, ByRef Vdata As Double(), Optional ByVal SpdFlg As Boolean = False) As Boolean
		' Same sequence as Move; only the command builder differs (_MoveAbsolutely), so keep the
		' two in step when changing either.
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then
			Return (False)
		End If
		Try
			Dim tout = Cmd_HIT._MoveAbsolutely(Axis, Vdata)

			'コマンドテイクアウト
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If

			ChangeAxisFlg = False
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If
			Threading.Thread.Sleep(100)

			If (Not EndProc(SpdFlg)) Then
				Throw (New Exception())	 'モータ速度戻す
			End If

		Catch ex As Exception
			MoveAbs = False	'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		MoveAbs = True		'正常終了
	End Function

	'================================================================
	'機能：論理原点を現在位置にセット（原点復帰動作中は不可）
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：	
	'================================================================
	Public Function ResetPosition(ByVal Axis As Integer) As Boolean
		' Waits for all axes to be ready both before sending _ReturnLogicalOrigin and after the
		' OK. It does not run EndProc, so the labels are refreshed only by the wait loop.
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then	   	'他で使用されてる
			Return (False)
		End If
		Try
			'待機
			If (Not Wait_Ready_HIT) Then
				Throw (New Exception())
			End If

			Dim tOut = Cmd_HIT._ReturnLogicalOrigin(Axis)
			'コマンド発行
			If (Not SGWrite(tOut)) Then
				Throw (New Exception())
			End If

			'OK有
			Dim iNo As Short = 0
			If (Not SGRead(tmpRSBuf, iNo, True)) Then
				Throw (New Exception())
			End If
			' Only this method trims the reply before the OK search; the search finds OK with or
			' without trailing characters.
			tmpRSBuf = tmpRSBuf.TrimEnd()

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If
			ChangeAxisFlg = False

			'停止確認
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If
		Catch ex As Exception
			ResetPosition = False	'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		ResetPosition = True		'正常終了
	End Function
	''' <summary>
	''' Sends _ClearOrigin with a wait before and after, then pauses 100 ms and runs EndProc without
	''' SpdFlg, so no speeds are sent and only the labels are refreshed.
	''' </summary>
	Public Function ReturnLogicalOrigin(ByVal Axis As Integer) As Boolean
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then	   	'他で使用されてる
			Return (False)
		End If
		Try
			'待機
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If

			Dim tOut = Cmd_HIT._ClearOrigin(Axis)
			'コマンド発行
			If (Not SGWrite(tOut)) Then
				Throw (New Exception())
			End If

			'OK有
			Dim iNo As Short = 0
			If (Not SGRead(tmpRSBuf, iNo, True)) Then
				Throw (New Exception())
			End If
			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If
			ChangeAxisFlg = False

			'停止確認
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If

			System.Threading.Thread.Sleep(100)
			If (Not EndProc()) Then
				Throw (New Exception())	'モータ速度戻す
			End If

		Catch ex As Exception
			ReturnLogicalOrigin = False	'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		ReturnLogicalOrigin = True		'正常終了

	End Function

	'================================================================
	'機能：原点復帰終了との距離
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function ReturnOrigin(ByVal Axis As Integer) As Boolean
		' Sends _ReturnOrigin with -1 as its second argument and pauses 50 ms before reading the
		' reply. Then, like the moves, it waits, pauses and runs EndProc without SpdFlg.
		Dim tmpRSBuf As String = ""
		Dim tout As String = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then
			Return (False)
		End If
		Try
			tout = Cmd_HIT._ReturnOrigin(Axis, -1)
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If
			Threading.Thread.Sleep(50)

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If
			ChangeAxisFlg = False

			'停止確認
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If

			System.Threading.Thread.Sleep(100)
			If (Not EndProc()) Then
				Throw (New Exception())	'モータ速度戻す
			End If
		Catch ex As Exception
			ReturnOrigin = False	'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		ReturnOrigin = True		'正常終了

	End Function

	'================================================================
	'機能：軸停止
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：指定された軸の停止処理
	'================================================================
	Public Function StopStage(ByVal Axis As Integer) As Boolean
		' Takes no Acc_Flg, so it can run while another operation holds the flag, for example from
		' an event handled during that operation's DoEvents loop.
		Dim tout As String = ""
		Dim tmpRSBuf As String = ""
		Try
			' While a wait loop runs, nothing is sent here: only WR_Move_Stp is set, and True is
			' returned at once, before any reply from the stage. The loop then sends the stop for
			' the axis it took from Axis_Flg, not for the Axis passed here.
			If (WR_Doing) Then
				WR_Move_Stp = True
				Return (True)
			End If

			'コマンドテイクアウト
			tout = Cmd_HIT._StopStage(Axis - 1)
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If
		Catch ex As Exception
			StopStage = False		'異常
			Exit Function
		End Try
		StopStage = True		'正常
	End Function


	'================================================================
	'機能：軸緊急停止
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function StopStageEmergency() As Boolean
		Dim tout As String = ""
		Dim tmpRSBuf As String = ""
		Try
			' As in StopStage, a running wait is asked to stop through WR_Move_Stp. That path
			' sends the loop's ordinary _StopStage for its axis, not _StopStageEmergency.
			If (WR_Doing) Then
				WR_Move_Stp = True
				Return (True)
			End If
			'コマンドテイクアウト
			tout = Cmd_HIT._StopStageEmergency()
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If
		Catch ex As Exception
			StopStageEmergency = False		'異常
			Exit Function
		End Try
		StopStageEmergency = True		'正常
	End Function

	'================================================================
	'機能：軸開放／軸拘束
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As Boolean
		' Mode is passed through to _FreeHold. The call waits for ready before sending and again
		' after the OK, holding Acc_Flg throughout.
		Dim tout As String = ""
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		'排他制御確認
		If (Not Check_2Acc()) Then
			Return (False)
		End If
		Try
			'待機
			If (Not Wait_Ready_HIT) Then
				Throw (New Exception())
			End If
			'コマンドテイクアウト
			tout = Cmd_HIT._FreeHold(CInt(Axis), CBool(Mode))
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If
			If (Not Wait_Ready_HIT) Then
				Throw (New Exception())
			End If
		Catch ex As Exception
			FreeHold = False		'異常
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		FreeHold = True		'正常
	End Function

	''' <summary>
	''' Sends a jog built from Axis and the direction array tDir, then blocks in Wait_Ready_HIT. It
	''' returns only after all axes are ready again or the wait is cut short.
	''' </summary>
	Public Function JogDrive(ByVal Axis As Integer, ByVal tDir As Boolean()) As Boolean
		Dim tout As String = ""
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		'排他制御確認
		If (Not Check_2Acc()) Then
			Return (False)
		End If
		Try

			'コマンドテイクアウト
			tout = Cmd_HIT._Jog(CInt(Axis), tDir)
			If (Not SGWrite(tout)) Then
				Throw (New Exception())
			End If

			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If

			If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
				Throw (New Exception())
			End If

			'待機
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If
		Catch ex As Exception
			JogDrive = False		'異常
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		JogDrive = True		'正常
	End Function

	'================================================================
	'機能：速度モードの設定
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function SetSpeed(ByVal Axis As Integer, ByVal Slow As Integer(), ByVal Fast As Integer(), ByVal Rate As Integer()) As Boolean
		Dim tmpRSBuf As String = ""
		Try
			' No Acc_Flg is taken here either, so EndProc can call this while a move holds the
			' flag.
			WR_Stp = True
			'待機
			If (Not Wait_Ready_HIT()) Then
				Throw (New Exception())
			End If
			'コマンドテイクアウト
			Dim i As Integer, wAxis As Integer, CmdCnt As Integer
			' Axis picks which entries of Slow, Fast and Rate are sent. Axes 1 to 3 send that axis
			' alone, 4 sends axes 1 and 2, 5 sends 1 and 3 because wAxis steps by 2, 6 sends 2 and
			' 3, and 0 or 7 send all three. For Axis 5 the first pass uses wAxis 1 and the second
			' uses wAxis 3, after which CmdCnt 2 ends the loop.
			If (Axis = 1 Or Axis = 2 Or Axis = 3) Then
				CmdCnt = 1
				wAxis = Axis
			ElseIf (Axis = 4 Or Axis = 5) Then
				CmdCnt = 2
				wAxis = 1
			ElseIf (Axis = 6) Then
				CmdCnt = 2
				wAxis = 2
			ElseIf (Axis = 0 Or Axis = 7) Then
				CmdCnt = 3
				wAxis = 1
			Else
				' Any other Axis sends nothing, and the method still returns True.
				CmdCnt = 0
			End If

			Dim Tout As String
			For i = 1 To CmdCnt
				' A command is sent only when Slow, Fast and Rate at index wAxis-1 are all nonzero.
				If ((Slow(wAxis - 1) <> 0) AndAlso (Fast(wAxis - 1) <> 0) AndAlso (Rate(wAxis - 1) <> 0)) Then
					' The arrays are indexed from 0 while axes count from 1, so axis 3 reads
					' Slow(2). An array shorter than the highest axis chosen throws, and the
					' method returns False.
					Tout = Cmd_HIT._SetSpeed2(CInt(wAxis), Slow(wAxis - 1), Fast(wAxis - 1), Rate(wAxis - 1), "")
					If (Not SGWrite(Tout)) Then
						Throw (New Exception())
					End If

					Dim indexNo As Short = 0
					If (Not SGRead(tmpRSBuf, indexNo, True)) Then
						Throw (New Exception())
					End If

					If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
						Throw (New Exception())
					End If
					' 10 ms pause between consecutive speed commands.
					Threading.Thread.Sleep(10)
				End If
				If (Axis = 5) Then
					wAxis = wAxis + 2
				Else
					wAxis = wAxis + 1
				End If
			Next
		Catch ex As Exception
			SetSpeed = False	  '異常終了
			Exit Function
		End Try
		SetSpeed = True		 '正常終了

	End Function

	'================================================================
	'機能：排他制御の確認
	'返り：True  - 終了
	'     False - まだ排他制御中
	'機能説明：
	'================================================================
	Private Function Check_2Acc() As Boolean
		' Plain test-and-set: the first caller gets True and the flag set, and every later caller
		' gets False until the holder clears Acc_Flg. There is no count, so a holder that calls
		' another flag-taking method gets False from it.
		If (Acc_Flg = True) Then
			Return (False)
		Else
			Acc_Flg = True
			Return (True)
		End If
	End Function

	'================================================================
	'機能：アラームの解除
	'返り：True  - 終了
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function ResetAlarm(ByVal Axis As Integer) As Boolean
		' There is no Try here. Each exit clears Acc_Flg by hand, and a failed wait before or
		' after the command throws to the caller instead of returning False.
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then '他で使用されてる
			ResetAlarm = False
			Exit Function
		End If
		'停止確認
		If (Not Wait_Ready_HIT()) Then
			Acc_Flg = False
			Throw (New Exception())
		End If

		Dim tOut = Cmd_HIT.ResetAlarm(Axis)
		'コマンド発行
		If (SGWrite(tOut)) Then
			'ステータス取得失敗
			Dim iNo As Short = 0
			If (SGRead(tmpRSBuf, iNo, True)) Then
				' The position InStr returns is used directly as the condition: under Option
				' Strict Off, any nonzero position counts as True.
				If (InStr(1, UCase(tmpRSBuf), "OK")) Then
					'待機
					If (Not Wait_Ready_HIT()) Then
						Acc_Flg = False
						Throw (New Exception())
					End If
					Acc_Flg = False
					ResetAlarm = True
					Exit Function
				End If
			End If
		End If
		Acc_Flg = False
		ResetAlarm = False
	End Function

	'================================================================
	'機能：軸のステータス
	'返り：Strings のステータス："50,50,50,50,50"
	'機能説明：指定された軸の現在ステータス取得 
	'================================================================
	Public Function GetAxisStatus() As String
		' Takes the flag before raising WR_Stp, so a refused call leaves a running wait untouched.
		' A failed wait throws to the caller after the flag is cleared.
		Dim RSBuf As String = ""
		GetAxisStatus = ""
		If (Not Check_2Acc()) Then
			Return ""
		End If
		WR_Stp = True
		'待機
		If (Not Wait_Ready_HIT()) Then
			Acc_Flg = False
			Throw (New Exception())
		End If
		Dim tout = Cmd_HIT._Status3()
		'コマンド発行
		If (SGWrite(tout)) Then
			'ステータス取得失敗
			Dim iNo As Short = 0
			If (Not SGRead(RSBuf, iNo, True)) Then
				GetAxisStatus = ""
				Acc_Flg = False
				Exit Function
			End If

			'ステータス取得成功
			Acc_Flg = False
			' A reply shorter than two characters falls through to the empty result; the flag has
			' already been cleared above.
			If (Len(RSBuf) >= 2) Then
				'ステータスリード成功
				RSBuf = RSBuf.TrimEnd
				'ステータスリード成功
				GetAxisStatus = in8Get_SlaveStatus_Value(RSBuf, AxisNumber)
				Exit Function
			End If
		End If
		Acc_Flg = False
		GetAxisStatus = ""
	End Function
	'================================================================
	'機能：軸の現在状態(ステージREADY/BUSY)
	'返り：String   - READY/BUSY
	'機能説明：
	'================================================================
	Public Function GetAxisReadyBusy() As String
		' Takes no flag and does no wait: one status exchange whose trimmed reply is decoded for
		' AxisNumber. An empty string means the write or the read failed.
		Dim RSBuf As String = ""
		Dim tout As String = Cmd_HIT.Status2()

		If (SGWrite(tout)) Then
			'ステータス取得失敗
			Dim iNo As Short = 0
			If (Not SGRead(RSBuf, iNo, True)) Then
				GetAxisReadyBusy = ""
				Exit Function
			End If

			'ステータス取得成功
			RSBuf = RSBuf.TrimEnd
			GetAxisReadyBusy = in8Get_HITStage_ReadyBusy(RSBuf, AxisNumber)
		Else
			GetAxisReadyBusy = ""
		End If
	End Function

	'================================================================
	'機能：IO入力ポートの状態要求
	'返り：String  - IOポートの状態
	'機能説明：
	'================================================================
	Public Function IO_Input() As String
		' Returns the reply to the input query untrimmed, and only after Wait_Ready_HIT succeeds.
		' There is no OK check, so any reply that SGRead accepts is returned.
		Dim RSBuf As String = ""
		IO_Input = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then  '他で使用されてる
			Return ""
		End If

		'コマンドテイクアウト
		Dim tOut = Cmd_HIT.InputIO()

		'コマンド発行
		If (SGWrite(tOut)) Then
			'サーボのステータスを取得
			'OK無
			Dim iNo As Short = 0
			If (SGRead(RSBuf, iNo, True)) Then


				'ステータス取得成功
				'待機
				If (Not Wait_Ready_HIT()) Then
					Acc_Flg = False
					Throw (New Exception())
				End If
				Acc_Flg = False
				IO_Input = RSBuf
				Exit Function
			End If
		End If
		Acc_Flg = False
		IO_Input = ""
	End Function
	'================================================================
	'機能：出力ポートへの出力
	'返り：True  
	'     False 
	'機能説明：
	'================================================================
	Public Function IO_Output(ByRef Vdata As Short) As Boolean
		' Vdata is handed to OutputIO. Success needs OK in the reply and a successful wait
		' afterwards; a failed wait clears the flag and throws.
		Dim tmpRSBuf As String = ""
		WR_Stp = True
		If (Not Check_2Acc()) Then	   	'他で使用されてる
			Return (False)
		End If
		Dim Tout = Cmd_HIT.OutputIO(Vdata)
		'コマンド発行
		If (SGWrite(Tout)) Then
			Dim iNo As Short = 0
			If (SGRead(tmpRSBuf, iNo, True)) Then
				'ステージのステータスを取得
				If (InStr(1, UCase(tmpRSBuf), "OK")) Then
					'WR完了
					'待機
					If (Not Wait_Ready_HIT()) Then
						Acc_Flg = False
						Throw (New Exception())
					End If
					Acc_Flg = False
					IO_Output = True
					Exit Function
				End If
			End If
		End If
		Acc_Flg = False
		IO_Output = False
	End Function
	'================================================================
	'機能：全軸停止確認
	'返り：True  - 全軸停止
	'	   False - まだ、動作中
	'機能説明：
	'================================================================
	Public Function Wait_Ready_HIT() As Boolean
		Dim tmpRSBuf As String
		Dim L As Short
		Dim SReady As String	'全軸停止時のステータス
		Dim SBusy As String	'ステージステータス
		Dim InputStatus As String
		Dim tmpstr() As String = Nothing
		' The axis for a requested stop is read from Axis_Flg once, at entry; a later change to
		' Axis_Flg does not affect this wait.
		Dim wAxis As Integer = Axis_Flg

		Try
			' WR_Doing tells StopStage that a wait is in progress. WR_Stp is cleared here, so only
			' a request made during this wait can end it early.
			WR_Doing = True
			WR_Stp = False
			Timer2Count = 0
			Timer2.Enabled = True
			' The all-stopped value that SBusy is compared with on each pass.
			SReady = "0"
			InputStatus = ""

			Do
				' DoEvents lets Timer2 ticks and UI events run. A handler may call StopStage, or a
				' method that raises WR_Stp, and the checks just below see it at once.
				System.Windows.Forms.Application.DoEvents()

				'軸が確定していないから戻る
				If (ChangeAxisFlg = True) Then
					Wait_Ready_HIT = True
					WR_Stp = False
					WR_Doing = False
					Exit Function
				End If
				'halt
				If (WR_Stp = True) Then
					Wait_Ready_HIT = True
					WR_Stp = False
					WR_Doing = False
					Exit Function
				End If

				Dim tOut As String
				Dim indexNo As Short
				'待機中に停止指令
				If (WR_Move_Stp = True) Then
					Wait_Ready_HIT = True
					WR_Move_Stp = False
					WR_Doing = False
					Cmd_HIT._StopStage(wAxis)
					'コマンドテイクアウト
					tOut = Cmd_HIT._StopStage(wAxis)

					'コマンドテイクアウト
					If (Not SGWrite(tOut)) Then
						Throw (New Exception())
					End If

					tmpRSBuf = ""
					indexNo = 0
					If (Not SGRead(tmpRSBuf, indexNo, True)) Then
						Throw (New Exception())
					End If

					If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
						Throw (New Exception())
					End If
					WR_Stp = True
				End If

				' An empty StatusQ_Unit reply skips only the label refresh, not the busy check. As
				' an example of the display value, a field of 1250 with a Coeff of 100 shows 12.5.
				tmpRSBuf = StatusQ_Unit(UnitStr)
				If (tmpRSBuf <> "") Then
					tmpRSBuf = tmpRSBuf.TrimEnd()
					tmpstr = tmpRSBuf.Split(",")
					For L = 0 To 2
						' Each field is divided by Coeff before display. CurPos must hold three
						' labels: an unset one throws, and the wait returns False.
						If ((tmpstr(L) <> "") AndAlso IsNumeric(tmpstr(L))) Then
							Dim tmpVal As Double = Val(tmpstr(L)) / Coeff
							CurPos(L).Text = tmpVal.ToString()
							CurPos(L).Refresh()
						End If
					Next
					System.Windows.Forms.Application.DoEvents()
				End If

				'全軸ステージステータス要求
				RSBuf_Clear()
				tOut = Cmd_HIT._Status2()
				If (Not SGWrite(tOut)) Then
					Throw (New Exception())
				End If
				tmpRSBuf = ""
				indexNo = 0
				If (Not SGRead(tmpRSBuf, indexNo, True)) Then
					Throw (New Exception())
				End If

				'ステージのステータスを取得
				If (tmpRSBuf <> "") Then
					' A field counts as busy only when it is numeric and not "0" after trimming. A
					' reply of "0,0,3" sets SBusy to "1" and the loop goes on, while "0,0,0"
					' leaves "0" and returns True. Empty or non-numeric fields count as stopped,
					' and a reply with fewer than three fields throws, giving False.
					SBusy = "0"
					tmpRSBuf = tmpRSBuf.TrimEnd()
					tmpstr = tmpRSBuf.Split(",")
					For L = 0 To 2
						If ((tmpstr(L) <> "") AndAlso IsNumeric(tmpstr(L)) AndAlso tmpstr(L).Trim() <> "0") Then
							SBusy = "1"
							Exit For
						End If
					Next
					' Returning here still runs the Finally block, which stops Timer2 and clears
					' WR_Doing.
					If (SBusy = SReady) Then		'全軸停止
						Wait_Ready_HIT = True
						Exit Function
					End If
				End If

				'コマンドタイムオーバー
				If (Comm_Timeout <> 0) Then
					If (Timer2Count >= CmdTimOut) Then
						If (Language) Then
							MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
						Else
							MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
						End If
						Throw (New Exception())
					End If
				End If

				'IO Input判別用
				If (IOInputFlg) Then
					' When IOInputFlg is set, each pass also sends the input query. A failed read
					' of its reply is the only way out of the Do loop through Exit Do.
					tOut = Cmd_HIT._InputIO()
					If (Not SGWrite(tOut)) Then
						Throw (New Exception())
					End If

					indexNo = 0
					If (Not SGRead(InputStatus, indexNo, True)) Then
						Exit Do
					End If
				End If

			Loop

			' Reached only through the Exit Do above, so that path returns False.
			Throw (New Exception())

		Catch ex As Exception
			Wait_Ready_HIT = False
			Exit Function
		Finally
			' Runs on every exit from the Try, including the Exit Function returns inside the
			' loop, so the timer stops counting when the wait ends.
			Timer2.Enabled = False
			WR_Doing = False
		End Try
		Wait_Ready_HIT = True
	End Function

	'================================================================
	'機能：全軸停止確認
	'返り：True  - 全軸停止
	'     False - まだ、動作中
	'機能説明：
	'================================================================
	Public Function Wait_Stop_HIT() As Boolean
		Dim tmpRSBuf As String
		Dim alm As Integer
		Dim L As Short
		Dim Sbusy As Boolean	'ステージステータス
		Dim tmpstr() As String = Nothing
		Dim wAxis As Integer = Axis_Flg

		' Same loop structure as Wait_Ready_HIT, but it checks the alarm fields of the SRQ: reply
		' instead of the busy state. The first nonempty reply ends the wait either way, so the
		' loop repeats only while that reply is empty.
		Sbusy = False

		Try
			'無ければ戻る
			If (StpTimOut = 0) Then
				Wait_Stop_HIT = True
				Exit Function
			End If

			WR_Doing = True
			WR_Stp = False
			Timer2Count = 0

			Timer2.Enabled = True
			' The condition is tested after each pass. With one tick per second, a StpTimOut of 10
			' allows about ten seconds of empty replies before the timeout message.
			Do
				System.Windows.Forms.Application.DoEvents()

				'軸が確定していないから戻る
				If (ChangeAxisFlg = True) Then
					Wait_Stop_HIT = True
					WR_Stp = False
					WR_Doing = False
					Exit Function
				End If
				'halt
				If (WR_Stp = True) Then
					Wait_Stop_HIT = True
					WR_Stp = False
					WR_Doing = False
					Exit Function
				End If

				Dim Tout As String
				Dim indexNo As Short
				'待機中に停止指令
				If (WR_Move_Stp = True) Then
					Wait_Stop_HIT = True
					WR_Move_Stp = False
					WR_Doing = False

					'コマンドテイクアウト
					Tout = Cmd_HIT._StopStage(wAxis)

					If (Not SGWrite(Tout)) Then
						Throw (New Exception())
					End If

					tmpRSBuf = ""
					indexNo = 0
					If (Not SGRead(tmpRSBuf, indexNo, True)) Then
						Throw (New Exception())
					End If

					If (InStr(1, UCase(tmpRSBuf), "OK") = 0) Then	'0オーケー,0xでない
						Throw (New Exception())
					End If
					WR_Stp = True
				End If

				tmpRSBuf = StatusQ_Unit(UnitStr)
				If (tmpRSBuf <> "") Then
					If (tmpRSBuf <> "") Then
						tmpRSBuf = tmpRSBuf.TrimEnd()
						tmpstr = tmpRSBuf.Split(",")
						For L = 0 To 2
							If ((tmpstr(L) <> "") AndAlso IsNumeric(tmpstr(L))) Then
								Dim tmpVal As Double = Val(tmpstr(L)) / Coeff
								CurPos(L).Text = tmpVal.ToString()
								CurPos(L).Refresh()
							End If
						Next
						System.Windows.Forms.Application.DoEvents()
					End If
				End If

				'軸対応のHIT-時エラー要求
				RSBuf_Clear()
				' The command text is written here directly rather than built by Cmd_HIT;
				' xGetLimit sends the same text.
				Tout = "SRQ:"

				If (Not SGWrite(Tout)) Then
					Throw (New Exception())
				End If

				tmpRSBuf = ""
				indexNo = 0
				If (Not SGRead(tmpRSBuf, indexNo, True)) Then
					Throw (New Exception())
				End If

				'ステージエラーを取得
				If (tmpRSBuf <> "") Then
					tmpRSBuf = tmpRSBuf.TrimEnd()
					tmpstr = tmpRSBuf.Split(",")

					'軸番号3の"0x00000113"は軸(1)
					For L = 3 To 5
						' Fields 3 to 5 of the SRQ: reply are read as hexadecimal. The values 0
						' and 1 count as clear; any other value counts as an alarm. A field that
						' does not parse, or a reply with fewer than six fields, throws, and the
						' method returns False.
						alm = CInt("&H" & tmpstr(L))
						If alm = &H0 Then
							Sbusy = False
						ElseIf alm = &H1 Then
							Sbusy = False
						Else
							Sbusy = True
							Exit For
						End If
					Next
					' Each set bit of the alarm value adds one line. For example, &H84 adds the
					' lines for 0x04 and 0x80. Bit 0x01 has no line, and bits above 0x800000 are
					' not listed.
					If (Sbusy = True) Then
						'ERR
						Dim tmpStr1 As String = "Error : "
						If (alm And 2) = 2 Then tmpStr1 = tmpStr1 & "Command(0x02) " & vbCrLf
						If (alm And 4) = 4 Then tmpStr1 = tmpStr1 & "Scale(0x04) " & vbCrLf
						If (alm And 8) = 8 Then tmpStr1 = tmpStr1 & "Disconnection(0x08) " & vbCrLf
						If (alm And 16) = 16 Then tmpStr1 = tmpStr1 & "Over flow(0x10) " & vbCrLf
						If (alm And 32) = 32 Then tmpStr1 = tmpStr1 & "Emergency stop(0x20) " & vbCrLf
						If (alm And 64) = 64 Then tmpStr1 = tmpStr1 & "Hunting(0x40) " & vbCrLf
						If (alm And 128) = 128 Then tmpStr1 = tmpStr1 & "Limit(0x80) " & vbCrLf
						If (alm And 256) = 256 Then tmpStr1 = tmpStr1 & "Counter over flow(0x100) " & vbCrLf
						If (alm And 512) = 512 Then tmpStr1 = tmpStr1 & "Autoconfig(0x200) " & vbCrLf
						If (alm And 1024) = 1024 Then tmpStr1 = tmpStr1 & "24V Warning-IO(0x400) " & vbCrLf
						If (alm And 2048) = 2048 Then tmpStr1 = tmpStr1 & "24V Warning-Terminal(0x800) " & vbCrLf
						If (alm And 4096) = 4096 Then tmpStr1 = tmpStr1 & "System(0x1000) " & vbCrLf
						If (alm And 8192) = 8192 Then tmpStr1 = tmpStr1 & "Motor driver over heat(0x2000) " & vbCrLf
						If (alm And 16384) = 16384 Then tmpStr1 = tmpStr1 & "Inposition-Ready(0x4000) " & vbCrLf
						If (alm And 32768) = 32768 Then tmpStr1 = tmpStr1 & "Inposition-Busy(0x8000) " & vbCrLf
						If (alm And 65536) = 65536 Then tmpStr1 = tmpStr1 & "Return logical origin(0x10000) " & vbCrLf
						If (alm And 131072) = 131072 Then tmpStr1 = tmpStr1 & "Return origin(0x20000) " & vbCrLf
						If (alm And 262144) = 262144 Then tmpStr1 = tmpStr1 & "CW limit(0x40000) " & vbCrLf
						If (alm And 524288) = 524288 Then tmpStr1 = tmpStr1 & "CCW limit(0x80000) " & vbCrLf
						If (alm And 1048576) = 1048576 Then tmpStr1 = tmpStr1 & "CW soft-limit(0x100000) " & vbCrLf
						If (alm And 2097152) = 2097152 Then tmpStr1 = tmpStr1 & "CCW soft-limit(0x200000) " & vbCrLf
						If (alm And 4194304) = 4194304 Then tmpStr1 = tmpStr1 & "Near censor(0x400000) " & vbCrLf
						If (alm And 8388608) = 8388608 Then tmpStr1 = tmpStr1 & "ORG censor(0x800000) " & vbCrLf
						If (Language) Then
							MsgBox("アラーム発生しました。" & vbCrLf & tmpStr1, MsgBoxStyle.Critical, My.Application.Info.Title)
						Else
							MsgBox("Alarm occured." & vbCrLf & tmpStr1, MsgBoxStyle.Critical, My.Application.Info.Title)
						End If
						Throw (New Exception())
					Else
						'CLEAR
						Wait_Stop_HIT = True
						Exit Function
					End If
				End If

				'タイムアウト
			Loop While (Timer2Count < StpTimOut)

			' Reached only after StpTimOut seconds of empty SRQ: replies.
			If (Language) Then
				MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Throw (New Exception())

		Catch ex As Exception
			Wait_Stop_HIT = False
			Exit Function
		Finally
			Timer2.Enabled = False
			WR_Doing = False
		End Try
		Wait_Stop_HIT = True
	End Function

	'================================================================
	'機能：戻り終了処理
	'返り：True  - 終了
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function EndProc(Optional ByVal SpdFlg As Boolean = False) As Boolean
		Dim tmpRSBuf As String
		Dim L As Integer

		Dim tmpstr() As String = Nothing
		Dim PR As String = ""
		Dim MTmp(2) As Integer
		Dim STmp(2) As Integer
		Dim FTmp(2) As Integer
		Dim xAxis As Integer = Axis_Flg
		' The result is passed to SetSpeed as its Axis selector. An Axis_Flg of 6 gives 7, which
		' SetSpeed treats as all three axes, while 0 gives 1, axis 1 alone.
		xAxis = xAxis + 1	'1-3,4-6
		Try

			' Positions are read once more here, so the labels show the final values after the
			' wait loop has ended.
			tmpRSBuf = StatusQ_Unit(UnitStr)
			If (tmpRSBuf <> "") Then
				tmpRSBuf = tmpRSBuf.TrimEnd()
				tmpstr = tmpRSBuf.Split(",")

				For L = 0 To 2
					If ((tmpstr(L) <> "") AndAlso IsNumeric(tmpstr(L))) Then
						Dim tmpVal As Double = Val(tmpstr(L)) / Coeff
						CurPos(L).Text = tmpVal.ToString()
						CurPos(L).Refresh()
					End If
				Next
			End If
			' With SpdFlg, row L of CurrentSpeed is sent again for axis L+1: column 0 as Slow,
			' column 1 as Fast and column 2 as Rate. SetSpeed skips an axis with any zero entry.
			If (SpdFlg) Then
				For L = 0 To 2  	       '現在速度
					MTmp(L) = CurrentSpeed(L, 0)
					STmp(L) = CurrentSpeed(L, 1)
					FTmp(L) = CurrentSpeed(L, 2)
				Next
				If (Not SetSpeed(xAxis, MTmp, STmp, FTmp)) Then
					Throw (New Exception())	 'モータ速度戻す
				End If
			End If

			' Limit always holds an array, because its setter ignores Nothing, so this branch
			' runs. Its three labels must be assigned, or the Text assignments throw and EndProc
			' returns False.
			If (Not Limit Is Nothing) Then
				PR = GetLimit()
				' An empty GetLimit result still counts as success, and the limit labels are left
				' as they were.
				If (PR = "") Then
					EndProc = True
					Exit Function
				End If

				PR = PR.TrimEnd()
				tmpstr = PR.Split(",")

				' Fields 0 to 2 go to Limit(0) to Limit(2). A reply with fewer than three fields
				' throws, and the message box below shows.
				tmpRSBuf = LimitValue_HIT(tmpstr(0))
				Limit(0).Text = "Status: " + tmpRSBuf
				tmpRSBuf = LimitValue_HIT(tmpstr(1))
				Limit(1).Text = "Status: " + tmpRSBuf
				tmpRSBuf = LimitValue_HIT(tmpstr(2))
				Limit(2).Text = "Status: " + tmpRSBuf

			End If
		Catch ex As Exception
			' Every failure, including one from SetSpeed or from unassigned labels, shows this
			' message box before returning False, so the operation that called EndProc fails too.
			MessageBox.Show("Endproc Error !" + ex.ToString + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
			EndProc = False
			Exit Function
		End Try
		EndProc = True
	End Function
	''================================================================
	''機能：リミットステータス
	''返り：Strings のステータス：(軸-先-後)
	''     empty - 失敗
	'機能説明：リミットステータス取得(3軸分:)
	''================================================================
	Public Function xGetLimit() As String

		' Takes Acc_Flg, so unlike GetLimit it cannot run while another operation holds the flag.
		' It returns fields 3 to 5 of the SRQ: reply joined by commas, without TrimEnd, or an
		' empty string on any failure.
		Dim RSBuf As String = ""
		Dim RSBuf_Limit() As String = Nothing
		Dim RSBuf_Limit_All As String

		If (Not Check_2Acc()) Then
			Return ""
		End If
		Try

			Dim tmpIN = "SRQ:"
			'コマンドテイクアウト
			If (tmpIN Is Nothing Or tmpIN = "") Then
				Throw (New Exception())
			End If

			'コマンドテイクアウト
			If (Not SGWrite(tmpIN)) Then
				Throw (New Exception())
			End If

			' 50 ms pause between writing and reading, as in GetLimit, GetFreeHold, GetAxisCnt and
			' GetSpeed.
			Threading.Thread.Sleep(50)

			tmpIN = ""
			Dim indexNo As Short = 0
			If (Not SGRead(tmpIN, indexNo, True)) Then
				Throw (New Exception())
			End If
			If (tmpIN Is Nothing Or tmpIN = "") Then
				Throw (New Exception())
			End If

			RSBuf_Limit = tmpIN.Split(",")

			' A reply with fewer than six fields throws here and gives an empty string.
			RSBuf_Limit_All = RSBuf_Limit(3) + "," + RSBuf_Limit(4) + "," + RSBuf_Limit(5)

		Catch ex As Exception
			xGetLimit = ""		'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		xGetLimit = RSBuf_Limit_All		'正常終了
	End Function
	''================================================================
	''機能：リミットステータス
	''返り：Strings のステータス：(軸-先-後)  x2
	''   empty - 失敗
	'機能説明：リミットステータス(1軸分)
	''================================================================
	Public Function GetLimit() As String
		Dim RSBuf As String = ""
		Dim RSBuf_Limit() As String = Nothing
		Dim RSBuf_Limit_All As String

		Try
			' No Acc_Flg is taken here, because EndProc calls this while the calling move still
			' holds the flag.
			Dim tmpIN = "Q:S"
			'コマンドテイクアウト
			If (tmpIN Is Nothing Or tmpIN = "") Then
				Throw (New Exception())
			End If

			'コマンドテイクアウト
			If (Not SGWrite(tmpIN)) Then
				Throw (New Exception())
			End If

			Threading.Thread.Sleep(50)

			tmpIN = ""
			Dim indexNo As Short = 0
			If (Not SGRead(tmpIN, indexNo, True)) Then
				Throw (New Exception())
			End If
			If (tmpIN Is Nothing Or tmpIN = "") Then
				Throw (New Exception())
			End If

			' Trailing whitespace is trimmed before splitting, so the last field passed on to
			' LimitValue_HIT carries none.
			tmpIN = tmpIN.TrimEnd()
			RSBuf_Limit = tmpIN.Split(",")

			' Fields 0 to 2 of the "Q:S" reply are used. EndProc passes each one to
			' LimitValue_HIT.
			RSBuf_Limit_All = RSBuf_Limit(0) + "," + RSBuf_Limit(1) + "," + RSBuf_Limit(2)

		Catch ex As Exception
			GetLimit = ""		'異常終了
			Exit Function
		End Try
		GetLimit = RSBuf_Limit_All		'正常終了
	End Function
	'================================================================
	'機能：開放/拘束ステータス
	'返り：Strings のステータス：(3軸分)
	''   empty - 失敗
	'機能説明：開放/拘束ステータス取得(3軸分)
	'================================================================
	Public Function GetFreeHold(ByVal Axis As Integer) As String

		Dim RSBuf As String = ""
		Dim RSBuf_Free() As String = Nothing
		Dim RSBuf_Free_All As String = ""

		If (Not Check_2Acc()) Then
			Return ""
		End If
		Try

			Dim tmpIN = "?:C"
			'コマンドテイクアウト
			If (tmpIN Is Nothing Or tmpIN = "") Then
				Throw (New Exception())
			End If



			'コマンドテイクアウト
			If (Not SGWrite(tmpIN)) Then
				Throw (New Exception())
			End If

			Threading.Thread.Sleep(50)

			tmpIN = ""
			Dim indexNo As Short = 0
			If (Not SGRead(tmpIN, indexNo, True)) Then
				Throw (New Exception())
			End If
			If (tmpIN Is Nothing Or tmpIN = "") Then
				Throw (New Exception())
			End If

			tmpIN = tmpIN.TrimEnd()
			' The whole trimmed reply is returned as one string; it is not split per axis here.
			RSBuf_Free_All = tmpIN

		Catch ex As Exception
			GetFreeHold = ""		'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		GetFreeHold = RSBuf_Free_All		'正常終了

	End Function
	'================================================================
	'機能：軸数
	'返り：軸数
	'     -1 - 失敗
	'機能説明：
	'================================================================
	Public Function GetAxisCnt() As Integer
		Dim xAxis As Integer = -1
		If (Not Check_2Acc()) Then
			Return -1
		End If
		Try


			' The command comes from Cmd_SHOT rather than Cmd_HIT, but it goes out through the
			' same SGWrite and SGRead exchange.
			Dim tmpRSBuf = Cmd_SHOT._InsideInformation("AXIS", "", "", "")
			'コマンドテイクアウト
			If (tmpRSBuf Is Nothing Or tmpRSBuf = "") Then
				Throw (New Exception())
			End If
			'コマンドテイクアウト
			If (Not SGWrite(tmpRSBuf)) Then
				Throw (New Exception())
			End If

			Threading.Thread.Sleep(50)

			tmpRSBuf = ""
			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If
			If (tmpRSBuf Is Nothing Or tmpRSBuf = "") Then
				Throw (New Exception())
			End If

			tmpRSBuf = tmpRSBuf.TrimEnd()
			' Only the first character is converted, so a reply beginning with 3 gives 3, a reply
			' beginning with a letter throws and gives -1, and only a single digit can be read.
			xAxis = CInt(Mid(tmpRSBuf, 1, 1))
		Catch ex As Exception
			GetAxisCnt = -1		'異常
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		GetAxisCnt = xAxis	   '正常終了
	End Function
	'================================================================
	'機能：モータ速度取得
	'返り：True  - 成功
	'     False - 失敗
	'機能説明：
	'================================================================
	Public Function GetSpeed(ByVal tSpeed As String(,)) As Boolean
		If (Not Check_2Acc()) Then	   	'他で使用されてる
			Return (False)
		End If
		Try

			' tSpeed must be at least 3 by 3. Being an array, it is filled in place, so the caller
			' sees the values even though it is passed ByVal.
			If (tSpeed Is Nothing OrElse tSpeed.GetLength(0) < 3 OrElse tSpeed.GetLength(1) < 3) Then
				Throw (New Exception())
			End If

			Dim tmpRSBuf = Cmd_HIT._InsideInformation("D", "", "", "")
			'コマンドテイクアウト
			If (tmpRSBuf Is Nothing Or tmpRSBuf = "") Then
				Throw (New Exception())
			End If
			'コマンドテイクアウト
			If (Not SGWrite(tmpRSBuf)) Then
				Throw (New Exception())
			End If

			Threading.Thread.Sleep(50)

			tmpRSBuf = ""
			Dim indexNo As Short = 0
			If (Not SGRead(tmpRSBuf, indexNo, True)) Then
				Throw (New Exception())
			End If
			If (tmpRSBuf Is Nothing Or tmpRSBuf = "") Then
				Throw (New Exception())
			End If

			tmpRSBuf = tmpRSBuf.TrimEnd()

			Dim tmpSpd() As String = tmpRSBuf.Split(",")
			' The loop below reads nine fields, so a reply with three to eight of them throws
			' partway through, returning False with tSpeed partly filled.
			If (tmpSpd Is Nothing OrElse tmpSpd.Length < 3) Then
				Throw (New Exception())
			End If

			Dim xCnt As Integer = 0
			' Fields are taken row by row, field 3*L + M into tSpeed(L, M): field 4 lands in
			' tSpeed(1, 1) and field 8 in tSpeed(2, 2).
			For L As Integer = 0 To 2
				For M As Integer = 0 To 2
					tSpeed(L, M) = tmpSpd(xCnt)
					tSpeed(L, M) = tmpSpd(xCnt)
					tSpeed(L, M) = tmpSpd(xCnt)
					xCnt = xCnt + 1
				Next
			Next
		Catch ex As Exception
			GetSpeed = False		'異常終了
			Exit Function
		Finally
			Acc_Flg = False		'排他制御解除
		End Try
		GetSpeed = True			'正常終了

	End Function


	'================================================================
	'機能：全軸位置、単位取得
	'返り：Str
	'     Alll - 現在座標値
	'機能説明：指定された軸の現在位置取得	inpRSBuf
	'================================================================
	Public Function StatusQ_Unit(ByRef Q_Unit As String()) As String
		Dim L As Integer
		Dim inpRSBuf As String = ""
		Dim tmpRS(2) As String
		Dim axisUnit(2) As String
		Dim retUnitStr(2) As String
		Dim tmpRSBuf() As String = Nothing
		Dim tmpCmd As String = ""

		Dim endL As Integer

		Try
			' Q_Unit holds one unit code per axis and needs at least three entries; fewer returns
			' an empty string.
			If (Q_Unit.Length < 3) Then
				Throw (New Exception())
			End If
			' When all three codes match, one query covers all axes (endL 0). Otherwise each axis
			' gets its own query, and only that axis's field is kept from its reply (endL 2).
			If Q_Unit(0) = Q_Unit(1) AndAlso Q_Unit(1) = Q_Unit(2) Then
				endL = 0
			Else
				endL = 2
			End If
			For L = 0 To endL
				System.Windows.Forms.Application.DoEvents()

				axisUnit(L) = Q_Unit(L)
				' Nothing, empty or "P" sends the bare Q: query; any other code is appended to it,
				' so a code "X" sends "Q:X".
				If (axisUnit(L) Is Nothing Or axisUnit(L) = "" Or axisUnit(L) = "P") Then
					tmpCmd = "Q:"
				Else
					tmpCmd = "Q:" + axisUnit(L)
				End If

				RSBuf_Clear()
				If (Not SGWrite(tmpCmd)) Then
					Throw (New Exception())
				End If
				Threading.Thread.Sleep(50)

				tmpRS(L) = ""
				' The literal 0 is passed as the index argument. Every read must succeed, or the
				' whole result is empty.
				If (Not SGRead(tmpRS(L), 0, True)) Then
					Throw (New Exception())
				End If

				tmpRSBuf = tmpRS(L).Split(",")

				If endL = 0 Then
					Exit For
				End If

				' Per-axis mode keeps field L of the reply to axis L's own query. With a unit
				' code, the first character of that field is dropped, so "+12" becomes "12", and
				' an empty field leaves that slot Nothing, which joins as an empty string.
				If (axisUnit(L) Is Nothing Or axisUnit(L) = "" Or axisUnit(L) = "P") Then
					retUnitStr(L) = tmpRSBuf(L)
				Else
					If tmpRSBuf(L) <> "" Then
						retUnitStr(L) = (tmpRSBuf(L).Substring(1)).ToString()
					End If
				End If
				' A further 50 ms after each per-axis query, so the three queries take at least
				' 300 ms in all.
				Threading.Thread.Sleep(50)
			Next

			If endL = 0 Then
				If (axisUnit(0) Is Nothing Or axisUnit(0) = "" Or axisUnit(0) = "P") Then
					' Same-unit mode with no unit code returns the first three fields as received,
					' such as "100,200,300". A reply with fewer than three fields throws and gives
					' an empty string.
					inpRSBuf = tmpRSBuf(0) + "," + tmpRSBuf(1) + "," + tmpRSBuf(2)
				Else
					' With a unit code, each nonempty field loses its first character, and an
					' empty field stays empty.
					For L = 0 To 2
						If (tmpRSBuf(L) Is Nothing Or tmpRSBuf(L) = "") Then
							retUnitStr(L) = ""
						ElseIf (axisUnit(L) Is Nothing Or axisUnit(L) = "" Or axisUnit(L) = "P") Then
							retUnitStr(L) = tmpRSBuf(L)
						Else
							retUnitStr(L) = (tmpRSBuf(L).Substring(1)).ToString()
						End If
					Next
					inpRSBuf = retUnitStr(0) + "," + retUnitStr(1) + "," + retUnitStr(2)
				End If
			Else
				inpRSBuf = retUnitStr(0) + "," + retUnitStr(1) + "," + retUnitStr(2)
			End If

		Catch ex As Exception
			StatusQ_Unit = ""		'異常終了
			Exit Function
		End Try
		StatusQ_Unit = inpRSBuf		'正常終了
	End Function

End Class
