' Wraps the stage controller's command/response protocol for the rest of the program. Each
' operation builds a command with mdlCommon.SGobj, sends it through mdlRS232C.SGWrite, reads the
' answer with SGRead, and checks it for "OK" or an expected banner text. Check_2Act claims the
' shared Act_Flg so that only one exchange runs at a time, and every exit path must clear it
' again. The wait loops share WR_Doing, WR_Stp, WR_Move_Stp and Timer2Count with frmMain, which
' lets a stop key or a timeout end the polling. Memory switches travel between the controller and
' MS_Data, and program text travels as CRLF lines; both bulk transfers temporarily change the
' serial or LAN delimiter so the Chr(26) terminator is handled, then restore it.
Option Strict Off
Option Explicit On

Module mdlControl
	
	' =============================================================================
	'
	'   ファイル名　：mdlControl.bas
	'
	'   機能　　　　：通信手順・命令発行を吸収するためのユーザー関数
	'
	'   備考　　　　：
	'
	' =============================================================================
	
    Public Const MSHSC As Short = 63
	
    ''' <summary>
    ''' True only while one of the wait loops is polling; each of their exit paths sets it back to
    ''' False.
    ''' </summary>
    Public WR_Doing As Boolean
    ''' <summary>
    ''' Read and cleared by the wait loops, which then return True. The loops also set it themselves
    ''' after a successful stop command, so the following pass ends.
    ''' </summary>
    Public WR_Stp As Boolean    'Stpキー登録フラグ 0:登録なし -1:登録あり
    ''' <summary>
    ''' When a wait loop sees this flag, it clears it and sends a stop command that must answer
    ''' "OK". It then sets WR_Stp, so the loop finishes the current pass and exits on the next one.
    ''' </summary>
    Public WR_Move_Stp As Boolean    '移動中断登録フラグ 0:登録なし -1:登録あり
    Public Timer2Count As Integer   'Timer2の起動回数
    ''' <summary>
    ''' Limit for Timer2Count in the ready waits, checked only when Comm_Timeout is on; e.g. with 10
    ''' the wait fails once Timer2Count reaches 10.
    ''' </summary>
    Public CmdTimOut As Integer     'コマンド発令用のタイムアウト
    ''' <summary>
    ''' Limit for Timer2Count in the stop waits; the value 0 makes Wait_Stop and Wait_Stop_HIT
    ''' return True at once, without querying the controller.
    ''' </summary>
    Public StpTimOut As Integer     '起動確認用のタイムアウト
	'動作中フラグ
    Public Act_Flg As Boolean
    'すべてのスイッチのデータを一時的に保存（ダウンロード）
    Public MS_Data(MSHSC) As Integer
    'メモリスイッチ書き込み回数
    Public MemorySwitchCount As Short
    'プログラム実行中の停止
    Public PG_Stp As Boolean

    ''' <summary>
    ''' Read only in SetProgram: when it is True and the interface is 1, a 50 ms pause follows each
    ''' program line sent.
    ''' </summary>
    Public HighSpeedFlg As Boolean       'True：通常　False：ハイスピード
    ''' <summary>
    ''' Cleared by StartProgram once the program has started; setting it True ends the monitoring
    ''' loop at the next status reply that still shows the program running.
    ''' </summary>
    Public StopPrgFlg As Boolean         'プログラム実行停止フラグ

    Public CtsHoldingChkFlg As Boolean                      'プログラムが制御中かどうか判定するフラグ

    '　関　数　名：std_ConnectTest
    '　機能概要　：接続　（ユーザー関数）
    '　備　考　　：
    '　引　数　　：
    '　戻り値　　：Boolean型
    Function std_ConnectTest(ByRef IOobj As Object, Optional ByRef tNum As Short = 1) As Boolean
		' Any runtime error, failed write or read, or wrong model reply lands at L1, which closes
		' the I/O object if it is open and returns False.
		On Error GoTo L1
		Dim ModelName As String, Wbuf As String
		Dim Wk As String, p As Boolean
		
        'Loadウィンドウ表示
		frmTest.ProgressBar.Value = 3
        'I/F状態識別（閉）
        IOobj.IO_Read_Stop = False
		
		'２度：接続要求無し時、クローズに対してモデル名取得要求は行わない
        If IOobj.IO_Open_State = False AndAlso IOobj.SGIOOpen = False Then
        Else
            ' Gives the interface 50 ms and pumps pending UI messages before the model query is
            ' sent.
            Call Sleep(50)
            System.Windows.Forms.Application.DoEvents()
			
			'モデル名取得
            frmTest.ProgressBar.Value = 5
			' Text that must appear in the reply to the InsideInformation(7) query for the
			' connection to count as good.
			ModelName = "EVNODOR-103"
			Wbuf = ""
			'２度：「V」コマンドを発行
            If IOobj.SGIOWrite(mdlCommon.SGobj.InsideInformation(7S)) = False Then GoTo L1
            '２度：モデル名取得発行・受領
            If IOobj.SGIORead(Wbuf) = False Then
                ' On a failed first read over interface 2, USB listening is stopped for device
                ' index ID - 1, and after 10 ms the query is written and read once more; a second
                ' failure gives up.
                If Interface_Renamed = 2 Then
                    p = IOobj.SG_USBStopListen(IOobj.ID - 1)
                    If p = False Then GoTo L1
                    Call Threading.Thread.Sleep(10)
                End If
                If IOobj.SGIOWrite(mdlCommon.SGobj.InsideInformation(7S)) = False Then GoTo L1
                If IOobj.SGIORead(Wbuf) = False Then GoTo L1
            End If
            
            'CLOSEではないのに上記のシーケンスを終えた時はそのI/OはOpenしている
            If Interface_Renamed = 2 Then
                ' On interface 2, listening is stopped again after a successful read, before the
                ' reply is checked.
                p = IOobj.SG_USBStopListen(IOobj.ID - 1)
                If p = False Then GoTo L1
                Call Threading.Thread.Sleep(10)
            End If
            
			'モデル名解析
			frmTest.ProgressBar.Value = 8
			' Upper-casing lets a lower-case model reply match as well.
			Wk = UCase(Wbuf)
			' Success needs "EVNODOR-103" anywhere in the upper-cased reply; text around it is
			' allowed.
			If InStr(Wk, ModelName) <> 0 Then
				std_ConnectTest = True
			Else
				GoTo L1
			End If
			
			frmTest.ProgressBar.Value = 9
			Exit Function
		End If
		
' Also reached by falling through when both IO_Open_State and SGIOOpen are False, so an unopened
' interface returns False without any query.
L1:
		'起動してないIOobjの設定
		If IOobj.IO_Open_State = True Then 
			Call IOobj.SGIOClose() 
		End If
		' Leaves IO_Read_DoEvents set to True on the I/O object after any failed connect.
		IOobj.IO_Read_DoEvents = True
		
		'接続してない時
		std_ConnectTest = False
		
	End Function
	
	
	'/*** From mdlCmn.bas Start ***/
	'　関　数　名：Check_StageType
	'　機能概要　：ステージタイプの確認
	'　備　考　　：
	'　引　数　　：
	'　戻り値　　：Boolean型
	Function Check_StageType(ByRef st As Short) As Boolean
		' Always returns True; st is not examined.
		Check_StageType = True
	End Function
	'/*** From mdlCmn.bas Start ***/
	
	'　関　数　名：std_SetSpeed
	'　機能概要　：速度設定（ユーザー関数）
	'　備　考　　：
	'　引　数　　：
	'　戻り値　　：Boolean型
	Function std_SetSpeed(ByVal Axis As Mark204.AxisNumber4W, ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200) As Boolean
		'
		' 第1S開始速度・第1F速度・第1R変化率・第2S開始速度・第2F速度・第2R変化率
		' 第3S開始速度・第3F速度・第3R変化率・第4S開始速度・第4F速度・第4R変化率
		'    を設定する。
		' （Sは0～5000PPS、Fは300～125000PPS）
		'
		Dim WR As Object
		Dim Rbuf As String
        Dim Rt As Short, PortBusy As Boolean
        
		' An Axis outside 0..4 sends nothing and falls to L0, returning False.
		If Axis < 0 Or Axis > 4 Then
		Else
			
			'１度：速度設定（送信）
			WR = mdlCommon.SGobj
            ' All four speed tables go in one command; tables the caller leaves out take the
            ' defaults, e.g. table 2 uses S=500, F=5000, R=200.
            If mdlRS232C.SGWrite(WR.SetSpeed(Axis, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4)) = False Then GoTo L0
            
			' 応答を受信する
			Rbuf = ""
            Rt = 0
            PortBusy = False
            ' Rt and PortBusy start at 0 and False and are handed to SGRead along with the buffer.
            If mdlRS232C.SGRead(Rbuf, Rt, PortBusy) = False Then GoTo L0
            ' The reply passes if "OK" appears anywhere after upper-casing, so "ok" or "OK\r\n"
            ' both succeed.
            If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L0
			
			' Act_Flg is cleared on both exits even though Check_2Act is not called here.
			Act_Flg = False
			
			std_SetSpeed = True
			Exit Function
		End If
L0:		
        Act_Flg = False
		std_SetSpeed = False
		
	End Function
	
	'　関　数　名：std_SetSpeed_HIT
	'　機能概要　：速度設定（ユーザー関数）
	'　備　考　　：
	'　引　数　　：
	'　戻り値　　：Boolean型
	Function std_SetSpeed_HIT(ByVal Axis As Short, ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer) As Boolean
		'
		' 第1S開始速度・第1F速度・第1R変化率
		'    を設定する。
		' （Sは0～5000PPS、Fは300～125000PPS）
		'
		Dim WR As Object
		Dim Rbuf As String
        Dim Rt As Short, PortBusy As Boolean
        
		' This variant accepts axes 0..7 and sends only the first speed table.
		If Axis < 0 Or Axis > 7 Then
		Else
			
			'１度：速度設定（送信）
			
			WR = mdlCommon.SGobj
            ' The same SetSpeed builder, called with only S1, F1 and R1.
            If mdlRS232C.SGWrite(WR.SetSpeed(Axis, S1, F1, R1)) = False Then GoTo L0
			
			' 応答を受信する
			Rbuf = ""
            Rt = 0
            PortBusy = False
            If mdlRS232C.SGRead(Rbuf, Rt, PortBusy) = False Then GoTo L0
            If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L0
			
			Act_Flg = False
			
			std_SetSpeed_HIT = True
			Exit Function
		End If
L0:		
        Act_Flg = False
		std_SetSpeed_HIT = False
		
	End Function
	
	'/*** From mdlCmn.bas Start ***/
	'　関　数　名：Wait_Ready
	'　機能概要　：レディ待ち
	'　備　考　　：
	'　引　数　　：
	'　戻り値　　：Boolean型
	Function Wait_Ready() As Boolean
		
        '
		'レディー状態を確認する
		'  モニタータイムアウト有・・・・・Timer2を変化するコマンドの中から呼び出す
		'
		Dim Rbuf As String, k As Short, DriveStatus As String
		Dim Ready As String
		Dim WR As Object
		
		' Runtime errors go to L1, which turns Timer2 off and returns False.
		On Error GoTo L1
		
		' Resets the shared stop flag and the tick count, then starts Timer2, before polling.
		WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True
        
		'起動状態に達するまでループ
		Ready = "R"
        ' The loop runs until the stage is ready, a stop flag is seen, a command fails, or the
        ' timeout below trips.
        Do While True
            System.Windows.Forms.Application.DoEvents()
			'Stopキーを押した時
            If WR_Stp Then
                Wait_Ready = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If
			'移動中に実行を中断する
            If WR_Move_Stp Then
                Wait_Ready = True
                WR_Move_Stp = False
                WR_Doing = False
                '停止
				WR = mdlCommon.SGobj
                If (mdlRS232C.SGWrite(WR.StopStageEmergency) = False) Then GoTo L1
				'応答を受信する
				Rbuf = ""
                If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
                If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L1
                WR_Stp = True
            End If
			
			'１度：コントロールコマンド「Q」を発行
			WR = mdlCommon.SGobj
            If mdlRS232C.SGWrite(WR.StatusQ) = False Then GoTo L1
			
			'応答を受信する
			Rbuf = ""
            If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
            If Rbuf <> "" Then
				' Refreshes AxisCpos for axes 1 to 4 from each non-empty reply, so the display
				' follows the motion while waiting.
				For k = 1 To 4
					AxisCpos(k) = mdlCommon.SGobj.Get_Coordinate_Value(Rbuf, k)
				Next 
				Call frmMain.Disp_Cpos()
                ' Only the ready test ends the wait with success; an empty reply simply polls
                ' again.
                DriveStatus = UCase(mdlCommon.SGobj.Get_Stage_Status(Rbuf, 3))
                If DriveStatus = Ready Then
                    frmMain.Timer2.Enabled = False
                    Wait_Ready = True
                    WR_Doing = False
                    Exit Function
                End If
            End If
			
			'コマンドタイムアウト
            If Comm_Timeout Then
                If Timer2Count >= CmdTimOut Then
                    If Language = True Then
                        MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    GoTo L1
                End If
            End If
		Loop 
		
		Exit Function
L1: 
		frmMain.Timer2.Enabled = False
		Wait_Ready = False
		WR_Doing = False
	End Function
	
    '　関　数　名：Wait_Stop
    '　機能概要　：停止待ち
    '　備　考　　：
    '　引　数　　：
    '　戻り値　　：Boolean型
	Function Wait_Stop() As Boolean
        Dim Rbuf As String, k As Short, DriveStatus As String
		Dim WR As Object
		On Error GoTo L0
		
        '停止確認を行わない設定がされていたら処理を抜ける
        '(SetupメニューのコンフィグレーションダイアログでStopを0に設定している時)
		If StpTimOut = 0 Then
			Wait_Stop = True
			Exit Function
		End If
		
		' The same start-up as Wait_Ready: clear WR_Stp, reset the tick count, start Timer2.
		WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        'ステージ停止状態になるまでループ
		Do While True
            System.Windows.Forms.Application.DoEvents()
			'Stopキーを押した時
            If WR_Stp Then
                Wait_Stop = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If
			'移動中に実行を中断する
            If WR_Move_Stp Then
                ' As in Wait_Ready, the emergency stop is followed by WR_Stp = True, so the next
                ' pass returns True.
                Wait_Stop = True
                WR_Move_Stp = False
                WR_Doing = False
                '停止
				WR = mdlCommon.SGobj
                If (mdlRS232C.SGWrite(WR.StopStageEmergency) = False) Then GoTo L0
				'応答を受信する
				Rbuf = ""
                If mdlRS232C.SGRead(Rbuf) = False Then GoTo L0
                If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L0
                WR_Stp = True
            End If
			
			'１度：終了コード広域コマンド「Q」を発行
			WR = mdlCommon.SGobj
            ' The same StatusQ query as Wait_Ready, but here the second status field is examined.
            If mdlRS232C.SGWrite(WR.StatusQ) = False Then GoTo L0
            
            '応答を受信する
			Rbuf = ""
            If mdlRS232C.SGRead(Rbuf) = False Then GoTo L0
            If Rbuf <> "" Then
                '座標取得
                For k = 1 To 4
					AxisCpos(k) = mdlCommon.SGobj.Get_Coordinate_Value(Rbuf, k)
				Next 
				Call frmMain.Disp_Cpos()

                '停止状態の時・・・・・ビジー判定
                DriveStatus = UCase(mdlCommon.SGobj.Get_Stage_Status(Rbuf, 2))
                ' "K" is the only status value that ends the wait successfully.
                If DriveStatus = "K" Then
                    frmMain.Timer2.Enabled = False
                    Wait_Stop = True
                    WR_Doing = False
                    Exit Function
				Else
                    ' L, M and W, as well as 1-9 and A-E, leave the loop through Exit Do and fall
                    ' into L0, returning False; any other value keeps polling.
                    If DriveStatus = "L" Or DriveStatus = "M" Or DriveStatus = "W" Then
                        Exit Do     '異常停止（リミットセンサー検出・励磁不良・ステージアラーム)を検出
                    ElseIf (DriveStatus >= "1" And DriveStatus <= "9") Or (DriveStatus >= "A" And DriveStatus <= "E") Then
                        Exit Do     '駆動中以外ならエラー
                    End If
                End If
			End If
			
			'コマンドタイムアウト
            If Timer2Count >= StpTimOut Then
                If Language = True Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Do
            End If
		Loop 
		
' Reached by Exit Do, by failed I/O or by a runtime error; in each case Timer2 is stopped and the
' result is False.
L0: 
		frmMain.Timer2.Enabled = False
		Wait_Stop = False
		WR_Doing = False
	End Function
	
	'多軸制御機能追加
	Function Wait_Ready_HIT(ByRef Axes As Short) As Boolean
		
		Dim Rbuf As String, Ready As String, DriveStatus As String
        Dim InputBuf As String
        Dim WR As Object
        
		On Error GoTo L1
		
		WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True
		
		'起動状態に達するまでループ
        Ready = "0"
        InputBuf = ""
        Do While True
            System.Windows.Forms.Application.DoEvents()
			' When ChangeAxisFlg is raised the wait ends with True without querying, and Timer2 is
			' left running.
			If ChangeAxisFlg = True Then
                Wait_Ready_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If
			'Stopキーを押した時
            If WR_Stp Then
                Wait_Ready_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If
			'移動中に実行を中断する
            If WR_Move_Stp Then
                Wait_Ready_HIT = True
                WR_Move_Stp = False
                WR_Doing = False
                '停止
				WR = mdlCommon.SGobj
                ' Unlike Wait_Ready, only the given axis is stopped, using StopStage(Axes).
                If (mdlRS232C.SGWrite(WR.StopStage(Axes)) = False) Then GoTo L1
				'応答を受信する
				Rbuf = ""
                If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
                If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L1
                WR_Stp = True
            End If
            
			'１度：コントロールコマンド「Q」を発行
			mdlRS232C.RSBuf_Clear()
			WR = mdlCommon.SGobj
            If mdlRS232C.SGWrite(WR.StatusQ) = False Then GoTo L1
            
			'応答を受信する
			Rbuf = ""
            If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
            If Rbuf <> "" Then
				' Only the coordinate of the waited axis is updated.
				AxisCpos(Axes) = mdlCommon.SGobj.Get_Coordinate_Value(Rbuf, Axes)
				Call frmMain.Disp_Cpos()
			End If
			
			'２度：ステータス２コマンドを発行
			mdlRS232C.RSBuf_Clear()
			WR = mdlCommon.SGobj
            ' Readiness comes from a second query, Status2, read per axis with
            ' Get_Stage_ReadyBusy.
            If mdlRS232C.SGWrite(WR.Status2) = False Then GoTo L1
			
			'応答を受信する
			Rbuf = ""
            If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
            If Rbuf <> "" Then
                '２度判定
				DriveStatus = UCase(mdlCommon.SGobj.Get_Stage_ReadyBusy(Rbuf, Axes))
                If DriveStatus = Ready Then
                    frmMain.Timer2.Enabled = False
                    Wait_Ready_HIT = True
                    WR_Doing = False
                    Exit Function
                End If
            End If
			
			'コマンドタイムアウト
            If Comm_Timeout Then
                If Timer2Count >= CmdTimOut Then
                    If Language = True Then
                        MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    GoTo L1
                End If
            End If
			
			' When IOInputFlg is set, each pass also reads the input state and shows it; a reply
			' that CShort cannot convert raises an error and ends the wait at L1 with False.
			If IOInputFlg Then
				'入力状態読込命令発行
				WR = mdlCommon.SGobj
                If (mdlRS232C.SGWrite(WR.InputIO) = False) Then GoTo L1    'Get Input Information
				'応答を受信する
                If (mdlRS232C.SGRead(InputBuf) = False) Then GoTo L1
                frmMain.DispInputCondition(CShort(InputBuf))
            End If
            
		Loop 
		
		Exit Function
L1: 
		frmMain.Timer2.Enabled = False
		Wait_Ready_HIT = False
		WR_Doing = False
		
	End Function
	
	'--------------------------------------------------------------------------------------------
	Function Wait_Stop_HIT(ByRef Axes As Short) As Boolean
		'
		'停止状態を確認する。
		'  モニタータイムアウト有・・・・・Timer2を変化するコマンドの中から呼び出す
		'
        Dim ErrTestFlg As Boolean
        Dim Rbuf As String, DriveStatus As String
        Dim WR As Object
		
        Dim bai As Short
		
		On Error GoTo L1
		
		'停止確認を行わない設定がされていたら処理を抜ける
		'SetupメニューのコンフィグレーションダイアログでStopを0に設定している時
		If StpTimOut = 0 Then
			Wait_Stop_HIT = True
			Exit Function
		End If
		
		WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        frmMain.Timer2.Enabled = True
		
		'停止状態に達するまでループ
        Do While True
            System.Windows.Forms.Application.DoEvents()
			' ChangeAxisFlg ends the wait with True, as in Wait_Ready_HIT.
			If ChangeAxisFlg = True Then
                Wait_Stop_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If
			'Stopキーを押した時
            If WR_Stp Then
                Wait_Stop_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Do
            End If
			'移動中に実行を中断する
            If WR_Move_Stp Then
                Wait_Stop_HIT = True
                WR_Move_Stp = False
                WR_Doing = False
                '停止
				WR = mdlCommon.SGobj
                If (mdlRS232C.SGWrite(WR.StopStage(Axes)) = False) Then GoTo L1
				'応答を受信する
				Rbuf = ""
                If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
                If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L1
                WR_Stp = True
            End If
            
			'１度：コントロールコマンド「Q」を発行
			mdlRS232C.RSBuf_Clear()
			WR = mdlCommon.SGobj
            If mdlRS232C.SGWrite(WR.StatusQ) = False Then GoTo L1
            '応答を受信する
            Rbuf = ""
            If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
            ' Only the coordinate of the waited axis is refreshed from the StatusQ reply.
            If (Rbuf <> "") Then
                AxisCpos(Axes) = mdlCommon.SGobj.Get_Coordinate_Value(Rbuf, Axes)
                Call frmMain.Disp_Cpos()
            End If

			
			'２度：ステータス３コマンド「S」を発行
			mdlRS232C.RSBuf_Clear()
			WR = mdlCommon.SGobj
            ' The stop decision comes from the Status3 reply for this axis.
            If mdlRS232C.SGWrite(WR.Status3) = False Then GoTo L1
            
            '応答を受信する
            Rbuf = ""
            If mdlRS232C.SGRead(Rbuf) = False Then GoTo L1
            If (Rbuf <> "") Then
                '停止状態の時・・・・・ビジー判定
				DriveStatus = UCase(mdlCommon.SGobj.Get_Stage_Status(Rbuf, Axes))
                'エラー状態判定
                bai = CShort("&H" & DriveStatus)
                ' The nested tests amount to checking bits &H80, &H40 and &H20 together; e.g. "C0"
                ' = 192 has &H40 set and raises the alarm, while "0" and "1F" pass.
                If (bai And &H40S) = &H40 Then
                    ErrTestFlg = True
                Else
                    If (bai And &H20S) = &H20 Then
                        ErrTestFlg = True
                    Else
                        If (bai And &H80S) = &H80 Then
                            ErrTestFlg = True
                        Else
                            ErrTestFlg = False
                        End If
                    End If
                End If
                'エラーが発生したら抜ける
                If ErrTestFlg Then
                    If Language = True Then
                        MsgBox("アラーム発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Alarm occured.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    GoTo L1
                End If
                ' Any non-empty Status3 reply without alarm bits ends the wait successfully on its
                ' first pass.
                frmMain.Timer2.Enabled = False
                Wait_Stop_HIT = True
                WR_Doing = False
                Exit Function
            End If
			
            'コマンドタイムアウト
            If Timer2Count >= StpTimOut Then
                If Language = True Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                GoTo L1
            End If
		Loop 
		
		Exit Function
L1: 
		frmMain.Timer2.Enabled = False
		Wait_Stop_HIT = False
		WR_Doing = False
	End Function
	
    '　関　数　名：std_InsideInformation
    '　機能概要　：内部情報読込　（ユーザー関数）
    '　備　考　　：
    '　引　数　　：
    '　戻り値　　：String型
    Function std_InsideInformation(ByVal Func As Mark204.xInsideInformation, Optional ByVal Axis As Mark204.AxisNumber4W = Mark204.AxisNumber4W.AxisC1, Optional ByRef MemNumber As Short = 1) As String
		Dim Delimiter As String = ""
		Dim Rbuf As String
        Dim IIstr As String
        Dim WR As Object
        Dim DelimiterPos As Short
		
		' The reply delimiter depends on the interface: 1 uses Comm_Delimiter, 2 uses
		' USB_Delimiter, 3 uses LAN_Delimiter.
		If Interface_Renamed = 1 Then
			Delimiter = Comm_Delimiter
		ElseIf Interface_Renamed = 2 Then 
			Delimiter = USB_Delimiter
		ElseIf Interface_Renamed = 3 Then 
            Delimiter = LAN_Delimiter
        End If

		' "NG" is returned when another exchange holds Act_Flg, and also when the write or read
		' fails.
		std_InsideInformation = "NG"
		
		'同時実行しない旨の制御関数　void Check_2Act(int *actv)
		' _Act_Flg = False でなければ戻す。
		If (Check_2Act() = False) Then
		Else
			
			'１度：指定された内部情報を発行（２種）
			WR = mdlCommon.SGobj
            ' Axis is passed to the command builder as its Short value.
            If mdlRS232C.SGWrite(WR.InsideInformation(Func, CShort(Axis))) = False Then GoTo L0
			
			'応答を受信する
			Rbuf = ""
            If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
            
            '応答を全数読む
            DelimiterPos = CShort(InStr(Rbuf, Delimiter))
			If DelimiterPos = 0 Then
                IIstr = Rbuf
            Else
                IIstr = Mid(Rbuf, 1, DelimiterPos - 1)
            End If
			
			' Releases the claim that Check_2Act made above; every path after a successful claim
			' must do this.
			Act_Flg = False
			
			std_InsideInformation = IIstr
			Exit Function
L0:		
            Act_Flg = False
		
		    std_InsideInformation = "NG"
		End If
		
	End Function
    '非同時実行チェック
    Function Check_2Act() As Boolean
		'同時実行しない旨のサブルーチン
		If Act_Flg = True Then
			' A False result means another exchange is running; callers then skip their work. A
			' True result has set Act_Flg, and the caller must clear it on every exit.
			Check_2Act = False
		Else
			Act_Flg = True
			Check_2Act = True
		End If
	End Function
	
	'===================================================================
	' 機能　：メモリスイッチの読込み
	' 引数　：Index スイッチ番号
	' 戻値　：スイッチ情報(読み込む情報)
	Public Function ReadMemorySwitch(ByVal Index As Short) As Integer
		'
		If Index < 1 Or Index > MSHSC Then
			' Index must be 1..MSHSC (63); anything else reads as 0, and slot 0 of MS_Data is
			' never used.
			ReadMemorySwitch = 0
			Exit Function
		End If
		'スイッチのデータを返す
		ReadMemorySwitch = MS_Data(Index)
	End Function
	
	'===================================================================
	' 機能　：メモリスイッチの書込み
	' 引数　：Index     スイッチ番号
	'         vNewValue スイッチ情報(書き込む情報)
	' 戻値　：なし
	Public Sub WriteMemorySwitch(ByVal Index As Short, ByVal vNewValue As Integer)
		'
		If Index < 1 Or Index > MSHSC Then Exit Sub
		
		'スイッチのデータを書き込む
		MS_Data(Index) = vNewValue
	End Sub
	
	'===================================================================
	' 機能：すべてのスイッチのデータを一時的に保存（ダウンロード）
	'===================================================================
	Public Function GetMemorySwitch() As Boolean
		Dim Ret As Boolean
		Dim Rbuf As String, MSbuf As String, Dmmy As String
        Dim WR As Object

		'待避
		Rbuf = ""
		Dmmy = ""
		
		'同時実行しない旨の制御関数　void Check_2Act(int *actv)
		' _Act_Flg = False でなければ戻す。
		If (Check_2Act() = False) Then
		Else
			
			'１度：すべてのスイッチのデータを発行
			WR = mdlCommon.SGobj
            ' Fcommand(2, 0, 1) asks for the whole switch table.
            If mdlRS232C.SGWrite(WR.Fcommand(2, 0, 1)) = False Then GoTo L0
            
			'デリミタに終端文字を付加する
			If Interface_Renamed = 1 Then
				' For serial (1) and LAN (3), Chr(26) is put before the usual delimiter for this
				' one read; the old delimiter is saved in Dmmy. USB keeps its delimiter.
				Dmmy = Comm_Delimiter
                Comm_Delimiter = Chr(&H1AS) & Comm_Delimiter
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then 
                Dmmy = LAN_Delimiter
                LAN_Delimiter = Chr(&H1AS) & LAN_Delimiter
                LANobj.Delimiter = LAN_Delimiter
            End If
			
			'応答を受信する
            Ret = mdlRS232C.SGRead(Rbuf, 0, False)
			
			' The delimiter is restored before Ret is tested, so a failed read does not leave the
			' altered delimiter in place.
			If Interface_Renamed = 1 Then 
				Comm_Delimiter = Dmmy
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then
                LAN_Delimiter = Dmmy
                LANobj.Delimiter = LAN_Delimiter
            End If

            If Ret = False Then GoTo L0
			
			'スイッチデータ解析・取り込み
			MSbuf = ""
            ' Control characters other than ^Z are removed first, so only commas and ^Z separate
            ' the values handed to Set_MS_Data.
            MSbuf = DelGarbageMemory(Rbuf)
            If Set_MS_Data(MSbuf) = False Then GoTo L0
			
			GetMemorySwitch = True
			
			Act_Flg = False
			Exit Function
L0:		
		    Act_Flg = False
		    GetMemorySwitch = False
		End If
	End Function
	
	'===================================================================
	' 機能：すべてのスイッチのデータを書き込む(アップロード)
	'===================================================================
	Public Function SetMemorySwitch() As Boolean
		' Burs receives the extra line read when the completion banner is missing.
		Dim Rbuf As String, Burs As String
		Dim Delimiter As String = ""
		Dim Ret As Boolean
		
		Dim P1 As Short
		
        Dim RS232Namebuf As String
		Dim RS232Endbuf As String
		Dim NowTimer As Object
        
        Dim WR As Object
		
		'待避
		Rbuf = ""
		'デリミター退避
		If Interface_Renamed = 1 Then
			Delimiter = Comm_Delimiter
		ElseIf Interface_Renamed = 2 Then 
			Delimiter = USB_Delimiter
		ElseIf Interface_Renamed = 3 Then 
            Delimiter = LAN_Delimiter
        End If
		' The write request must be answered with this banner before any data is sent.
		RS232Endbuf = "Download Memory Switch Data"
		' This banner must appear in the reply after storing, or the upload is reported as failed.
		RS232Namebuf = "Memory Switch Data have been stored completely"
		
		'同時実行しない旨の制御関数　void Check_2Act(int *actv)
		' _Act_Flg = False でなければ戻す。
		If (Check_2Act() = False) Then
		Else
			
			'１度：すべてのスイッチのデータを書き込む
			WR = mdlCommon.SGobj
            ' Fcommand(2, 1, 1) opens the switch upload.
            If mdlRS232C.SGWrite(WR.Fcommand(2, 1, 1)) = False Then GoTo L0
			'応答を受信する
            If (mdlRS232C.SGRead(Rbuf, 0, False) = False) Then GoTo L0
            If (InStr(1, Rbuf, RS232Endbuf, CompareMethod.Binary) = 0) Then GoTo L0
            
			'先頭のスイッチから送信
            P1 = 1

            '送信
			Do While P1 <= MSHSC
                
				Rbuf = ""
                
				Do While True
                    'スイッチのデータを付加する
                    Rbuf = Rbuf & CStr(MS_Data(P1))
                    '最後以外のデータにデリミタの付加
                    If P1 <> MSHSC Then Rbuf = Rbuf & ","
                    P1 = P1 + 1
                    If P1 > MSHSC Then Exit Do
                    '一度に送る量はハードウェアの上限値を越えないようにする
                    If Len(Rbuf) > 80 Then Exit Do
                Loop 
                '送信最後のデータに [EOL] を付加する
				If P1 > MSHSC Then
                    Rbuf = Rbuf & Chr(26)
                    'デリミタの処理
					If Interface_Renamed = 1 Then
						Comm_Delimiter = ""
                        RSobj.Delimiter = Comm_Delimiter
                    ElseIf Interface_Renamed = 3 Then
						LAN_Delimiter = ""
                        LANobj.Delimiter = LAN_Delimiter
                    End If
                End If
				
				'送信
                Ret = mdlRS232C.SGWrite(Rbuf)
                If Ret = False Then Exit Do
            Loop 
			
			'デリミター復帰
			If Interface_Renamed = 1 Then
				Comm_Delimiter = Delimiter
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then
                LAN_Delimiter = Delimiter
                LANobj.Delimiter = LAN_Delimiter
            End If
            If Ret = False Then GoTo L0
            
			'１秒間Downloadストア待ち
            NowTimer = DateAndTime.Timer
            Do While (DateAndTime.Timer < NowTimer + 1)
            Loop
            Call System.Windows.Forms.Application.DoEvents()
            
			'応答を受信する
            If (mdlRS232C.SGRead(Rbuf, 0, False) = False) Then GoTo L0
			' Without the banner, one more line is read and control falls into L0, so the result
			' is False even when that read works.
			If InStr(1, Rbuf, RS232Namebuf, CompareMethod.Binary) = 0 Then
				' 確認のためもう一行読込み
				Burs = ""
				If mdlRS232C.SGRead(Burs, 0, False) = False Then GoTo L0
            Else
                'normal end.
                Act_Flg = False
                
                SetMemorySwitch = True
                Exit Function
            End If
L0:		
            Act_Flg = False
        
            SetMemorySwitch = False
        End If
    End Function
    
    '=========================================================
    '   Program data
    '=========================================================
	Public Function GetProgram(ByRef ProgramNumber As Short) As String
		Dim Ret As Boolean
		Dim Rbuf As String, psize As Short, Bufe As String, Dmmy As String
        Dim WR As Object
        
		'待避
		Rbuf = ""
		GetProgram = ""
		Dmmy = ""
		
		'同時実行しない旨の制御関数　void Check_2Act(int *actv)
		' _Act_Flg = False でなければ戻す。
		If (Check_2Act() = False) Then
		Else
			
			'１度：プログラムデータを読込むコマンドを発行
			WR = mdlCommon.SGobj
            ' Fcommand(1, 0, n) asks for program n.
            If mdlRS232C.SGWrite(WR.Fcommand(1, 0, (ProgramNumber))) = False Then GoTo L0
			
			'２度：読込み
			Bufe = ""
			' As in GetMemorySwitch, for interfaces 1 and 3 the read delimiter temporarily gets
			' Chr(26) in front, and it is restored right after the read.
			If Interface_Renamed = 1 Then
                Dmmy = Comm_Delimiter
                Comm_Delimiter = Chr(&H1AS) & Comm_Delimiter
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then
                Dmmy = LAN_Delimiter
                LAN_Delimiter = Chr(&H1AS) & LAN_Delimiter
                LANobj.Delimiter = LAN_Delimiter
            End If
			'応答を受信する
            Ret = mdlRS232C.SGRead(Bufe)
			If Interface_Renamed = 1 Then
                Comm_Delimiter = Dmmy
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then
                LAN_Delimiter = Dmmy
                LANobj.Delimiter = LAN_Delimiter
            End If
            
            If (Ret = False) Then GoTo L0
            
			'２度：チェック（正しい読込み）
			Rbuf = ""
            ' Printable ASCII, CR, LF and ^Z are kept, so the program's line breaks survive.
            Rbuf = DelGarbageProgram(Bufe)  '（[EOL]以外の汚れを排除）
            ' The last ^Z marks the end of the data; when there is none, "" is returned. E.g. "A"
            ' & vbCrLf & "B" & vbCrLf & Chr(26) has ^Z at 7, so the first 6 characters are
            ' returned.
            psize = InStrRev(Rbuf, Chr(26), -1, CompareMethod.Binary)
			If (psize = 0) Then GoTo L0
			
			' １度以上の読込みで[EOL]がなかったらエラーで戻る(EOLを 1character 戻す)
			GetProgram = Left(Rbuf, psize - 1)
			
			Act_Flg = False
			Exit Function
L0:		
            Act_Flg = False
        
		    GetProgram = ""
		End If
	End Function
	'書き込み関数
    Public Function SetProgram(ByRef ProgramNumber As Short, ByRef ProgramString As String) As Boolean
		Dim eofch As String, eofpos As Short, findpos As Short, cosize As Short
		
		Dim Rbuf As String, psize As Short, Dmmy As String, Bufe As String
		Dim Ret As Boolean
		Dim RS232Namebuf As String
        Dim RS232Endbuf As String
        Dim NowTimer As Object
        Dim WR As Object
		
        ' Program text is split on vbCrLf, and each line is sent without its separator.
        eofch = vbCrLf
        
        eofpos = Len(eofch)
		
		Rbuf = ""
		Dmmy = ""
		
		' The write request must be answered with this banner before any line is sent.
		RS232Endbuf = "Download Program Data"
		RS232Namebuf = "Program Data have been stored completely"
		psize = Len(ProgramString)
		
		'同時実行しない旨の制御関数　void Check_2Act(int *actv)
		' _Act_Flg = False でなければ戻す。
		If (Check_2Act() = False) Then
        Else

            'コマンド発行
            WR = mdlCommon.SGobj
            ' Fcommand(1, 1, n) opens the upload of program n.
            If mdlRS232C.SGWrite(WR.Fcommand(1, 1, (ProgramNumber))) = False Then GoTo L0

            If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
            If InStr(1, Rbuf, RS232Endbuf, CompareMethod.Binary) = 0 Then GoTo L0
            
            cosize = 1
            
            ' Every line, the last one included, must end in vbCrLf; a trailing fragment without
            ' it makes the upload fail. E.g. "G1" & vbCrLf & "G2" & vbCrLf sends "G2" after "G1"
            ' and stops at position 9. An empty string sends only ^Z.
            Do While cosize <= psize
                
                findpos = InStr(cosize, ProgramString, eofch, CompareMethod.Binary)
                If findpos = 0 Then GoTo L0
                
                Rbuf = Mid(ProgramString, cosize, findpos - cosize)
                cosize = findpos + eofpos
                If mdlRS232C.SGWrite(Rbuf) = False Then GoTo L0
                If Interface_Renamed = 1 Then
                    If HighSpeedFlg Then
                        Call Sleep(50)
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If
                
            Loop
            
            'send complete
            If Interface_Renamed = 1 Then
                Dmmy = Comm_Delimiter
                Comm_Delimiter = ""
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then
                Dmmy = LAN_Delimiter
                LAN_Delimiter = ""
                LANobj.Delimiter = LAN_Delimiter
            End If
            Rbuf = Chr(26)
            Ret = mdlRS232C.SGWrite(Rbuf)
            If Interface_Renamed = 1 Then
                Comm_Delimiter = Dmmy
                RSobj.Delimiter = Comm_Delimiter
            ElseIf Interface_Renamed = 3 Then
                LAN_Delimiter = Dmmy
                LANobj.Delimiter = LAN_Delimiter
            End If
            If Ret = False Then GoTo L0
            '１秒間Downloadストア待ち
            NowTimer = DateAndTime.Timer
            ' Busy-waits one second for the controller to store the program, then pumps messages
            ' once.
            Do While (DateAndTime.Timer < NowTimer + 1)
            Loop
            Call System.Windows.Forms.Application.DoEvents()

            Rbuf = ""
            If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
            ' Without the completion banner, a second line is read, the first reply is shown as an
            ' error and the result is False.
            If InStr(1, Rbuf, RS232Namebuf, CompareMethod.Binary) = 0 Then
                Bufe = ""
                If mdlRS232C.SGRead(Bufe, 0, False) = False Then GoTo L0
                Call MsgBox(Rbuf, MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                Act_Flg = False
                SetProgram = True
                Exit Function
            End If
L0:		
            Act_Flg = False
            SetProgram = False
        End If

    End Function
    
    '==============================================================
    '  用途  ：プログラムの実行
    '  引点  ：プログラム番号
    '  戻り値：TRUE正常・FALSE異常
    '==============================================================
    Public Function StartProgram(ByVal ProgramNumber As Short) As Boolean
        Dim Rbuf As String, DriveStatus() As String
        
        Dim WR As Object
        Dim Pgno As Mark204.ProgramNo

        PG_Stp = False
        ' The program number is converted to the enum before the range check; only 0..9 continue.
        Pgno = ProgramNumber
        ' An out-of-range number goes to L0, which clears Act_Flg and returns False.
        If ProgramNumber < 0 Or ProgramNumber > 9 Then GoTo L0
        '同時実行しない旨の制御関数　void Check_2Act(int *actv)
        ' _Act_Flg = False でなければ戻す。
        If Check_2Act() = False Then Exit Function

        'プログラム実行
        WR = mdlCommon.SGobj
        ' RemoteControl(3, number) and then RemoteControl(4) are sent in turn, and each must
        ' answer "OK" before monitoring starts.
        If mdlRS232C.SGWrite(WR.RemoteControl(3, Pgno)) = False Then GoTo L0

        Rbuf = ""
        If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
        If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L0


        WR = mdlCommon.SGobj
        If mdlRS232C.SGWrite(WR.RemoteControl(4)) = False Then GoTo L0

        Rbuf = ""
        If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
        If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L0
        StopPrgFlg = False

        ' Polls InsideInformation(9) until the program ends or StopPrgFlg is set; the UI stays
        ' responsive through DoEvents.
        Do
            System.Windows.Forms.Application.DoEvents()

            WR = mdlCommon.SGobj
            If mdlRS232C.SGWrite(WR.InsideInformation(9S)) = False Then GoTo L0

            Rbuf = ""
            If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
            DriveStatus = Split(Rbuf, ",")
            If (UBound(DriveStatus) = 3) Then
                If (DriveStatus(1) <> "0") Then
                    If Language = True Then
                        frmProgram.LblPrgNo.Text = "プログラムNo." & DriveStatus(0)
                        frmProgram.LblPrgLine.Text = "行番号： " & DriveStatus(2) & vbCrLf & "ループ残回数： " & DriveStatus(3)
                    Else
                        frmProgram.LblPrgNo.Text = "Program No." & DriveStatus(0)
                        frmProgram.LblPrgLine.Text = "Line : " & DriveStatus(2) & vbCrLf & "Loop remaining times: " & DriveStatus(3)
                    End If
                    If StopPrgFlg Then Exit Do
                Else
                    Exit Do
                End If
            Else
                GoTo L0
            End If
        Loop

        Act_Flg = False
        StartProgram = True

        Exit Function

L0:
        Act_Flg = False
        StartProgram = False

        Exit Function
    End Function

    '==========================================================
    '  用途  ：プログラムの停止
    '  引点  ：なし
    '  戻り値：TRUE正常・FALSE異常
    '==========================================================
    Public Function StopProgram() As Boolean
        Dim Rbuf As String

        Dim WR As Object

        WR = mdlCommon.SGobj
        ' RemoteControl(5) halts the running program; only an "OK" reply sets PG_Stp and returns
        ' True.
        If mdlRS232C.SGWrite(WR.RemoteControl(5)) = False Then GoTo L0

        Rbuf = ""
        If mdlRS232C.SGRead(Rbuf, 0, False) = False Then GoTo L0
        If (InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0) Then GoTo L0

        ' Act_Flg is cleared without Check_2Act, which also releases a claim still held by
        ' StartProgram.
        Act_Flg = False
        PG_Stp = True
        StopProgram = True
        Exit Function

L0:
        Act_Flg = False
        StopProgram = False

        Exit Function
    End Function
    'フラグ解析
    '　関　数　名：Set_MS_Data　
    '  機能概要　：メモリスイッチ書込み
    '  備　考　　：
    '  引　数　　：
    '  戻り値　　：Boolean型
    Public Function Set_MS_Data(ByRef MSd As String) As Boolean
        Dim Index As Short, Asclen As Short, msnum As Short
        Dim start As Short, fin As Short, Delta As Short

        '文字列長を得る
        Asclen = Len(MSd)

        '不正なパラメータタイプの時、関数を抜ける
        If Asclen < 0 Then
            Set_MS_Data = False
            Exit Function
        End If

        '現在のオフセットを初期化
        start = 1
        Index = 1

        '各項目を得る
        For msnum = 1 To Asclen
            'スイッチ数の上限判定
            If Index > MSHSC Then Exit For
            '区切り文字があればそこで切る
            If Mid(MSd, msnum, 1) = "," Or Mid(MSd, msnum, 1) = Chr(26) Then
                fin = msnum         ' 現在位置
                Delta = fin - start       ' 長さ
                MS_Data(Index) = CInt(Mid(MSd, start, Delta))
                Index = Index + 1
                start = fin + 1     ' 開始位置の更新
            End If
        Next
        ' The result is True whatever the number of values parsed, including none.
        Set_MS_Data = True
    End Function

    ''' <summary>
    ''' Keeps ^Z and printable ASCII 32..126 and drops everything else; e.g. "1,2" &amp; vbCrLf
    ''' &amp; Chr(26) becomes "1,2" &amp; Chr(26).
    ''' </summary>
    Private Function DelGarbageMemory(ByVal Buf As String) As String
        '^Z,[EOL]のコマンド以外の汚れを排除する
        Dim j As Integer, i As Integer, l As String, a As Integer
        Dim q As String = ""

        j = Len(Buf)
        For i = 1 To j
            l = Mid(Buf, i, 1)
            a = Asc(l)
            If a = 26 Then
                q = q & l
            ElseIf a >= 32 And a <= 126 Then
                q = q & l
            End If
        Next i
        DelGarbageMemory = q
    End Function

    ''' <summary>
    ''' Same filter as DelGarbageMemory, but CR and LF are kept too, so program lines stay
    ''' separated.
    ''' </summary>
    Private Function DelGarbageProgram(ByVal Buf As String) As String
        '^Z,[EOL]のコマンド以外の汚れを排除する
        Dim j As Integer, i As Integer, l As String, a As Integer
        Dim q As String = ""

        j = Len(Buf)
        For i = 1 To j
            l = Mid(Buf, i, 1)
            a = Asc(l)
            If a = 26 Then
                q = q & l
            ElseIf a = 13 Then  'CR
                q = q & l
            ElseIf a = 10 Then  'LF
                q = q & l
            ElseIf a >= 32 And a <= 126 Then
                q = q & l
            End If
        Next i
        DelGarbageProgram = q
    End Function
End Module
