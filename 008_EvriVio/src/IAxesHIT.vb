' Drives one axis of a stage controller by exchanging text commands and replies. Each operation
' builds a command with SGobj, sends it with SGWrite and reads the reply with SGRead. Commands
' then check that the reply contains OK and wait through Wait_Ready_HIT, and for motions also
' Wait_Stop_HIT. The per-instance flag Acc_Flg, taken through Check_2Acc, makes most operations
' refuse to start while another on the same instance holds it, and is cleared on each of their
' return paths. Most operations also set the shared WR_Stp flag before sending, and several clear
' the shared ChangeAxisFlg once the command is accepted. Controller failures come back as False,
' an empty string or 0 rather than as exceptions.
Option Strict Off
Option Explicit On

Imports System.runtime.InteropServices

''' <summary>
''' An instance stands for one axis, chosen by AxisNumber; because the guard flag is an instance
''' field, two instances for different axes never block each other through it.
''' </summary>
Friend Class IAxesHIT

    '============================================
    '定数
    '============================================
    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_CurrentPosition As Short = 0
    ''' <summary>
    ''' Name and Unit are only stored and returned by their properties; no method in this class
    ''' reads them.
    ''' </summary>
    Private Const m_def_Name As String = "Axes:"
    Private Const m_def_Unit As String = "mm"

    '============================================
    'プロパティ用変数
    '============================================
    Private m_AxisNumber As Short
    ''' <summary>
    ''' Written only by the CurrentPosition getter, so it holds the value from the last read, not a
    ''' position tracked by the motion methods.
    ''' </summary>
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_Unit As String
    ''' <summary>
    ''' True while an operation on this instance sits between Check_2Acc and its release; if any
    ''' holder failed to set it back to False, every later guarded operation on this instance would
    ''' be refused at once.
    ''' </summary>
    Private Acc_Flg As Boolean

    ''' <summary>
    ''' Called only from the constructor; sets each property field to its default and leaves the
    ''' guard free.
    ''' </summary>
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

    Public Property AxisNumber() As Short
        Get
            AxisNumber = m_AxisNumber

        End Get
        Set(ByVal Value As Short)
            ' Only the magnitude is checked: 9 and -9 both become 8, while 0 and values such as -3
            ' are stored as given. Math.Abs on Short.MinValue raises OverflowException, so -32768
            ' throws instead of being clamped.
            Dim chk As Short = Math.Abs(Value)

            If chk > 8 Then
                m_AxisNumber = 8
            Else
                m_AxisNumber = Value
            End If

        End Set
    End Property

    Public ReadOnly Property CurrentPosition() As Double
        Get
            ' Each read calls AxisCpos for the configured axis rather than returning the stored
            ' field, so two reads in a row can give different values.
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


    ' ===============================================
    ' 関数名 : GetPosition
    ' 機能 : 現在位置取得
    ' 返り値 : Integer - 現在位置
    ' 機能説明 : 指定された軸の、現在位置データを返す
    ' 備考 :
    ' ===============================================
    Public Function GetPosition() As Integer
        Dim inq As String = ""
        Dim AX As Short
        Dim Chk As Boolean
        Dim Xcod As String

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            ' A refused call and a real coordinate of 0 both return 0, so a caller cannot tell
            ' them apart from the result alone.
            GetPosition = 0
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True


        ' StatusQ carries no axis; the configured axis is picked out of the reply afterwards by
        ' Get_Coordinate_Value.
        If SGWrite(SGobj.StatusQ) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait
        ' Every SGRead call in this class receives 0 as its axis argument, while the Wait_ calls
        ' receive the configured axis.
        If SGRead(inq, AX, Chk) = False Then
            GetPosition = 0
            Acc_Flg = False
            Exit Function
        End If
        ' The guard is released before the reply is parsed, so if CInt throws on a non-numeric
        ' coordinate the flag is not left set.
        Acc_Flg = False

        '現在位置情報を取得
        Xcod = SGobj.Get_Coordinate_Value(inq, AxisNumber)
        ' CInt rounds to the nearest integer with ties to even, so a coordinate text of "2.5"
        ' gives 2 and "3.5" gives 4.
        GetPosition = CInt(Xcod)
        Exit Function

' Reached only when the status query cannot be written; a failed read returns through its own
' branch above.
Retry1:
        Acc_Flg = False

        GetPosition = 0
    End Function

    ' ===============================================
    ' 関数名 : Move
    ' 機能 : 相対移動
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸を、指定距離移動する
    ' 備考 :
    ' ===============================================
    Public Function Move(ByRef Vdata As Integer) As Boolean
        ' Vdata is a distance from the current position, passed as given to SGobj.MoveRelativity;
        ' True comes back only after an OK reply, a ready report and then a stop report for the
        ' axis.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            Move = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True


        '2002.4.20--------------------------------------------------------------------------------
        If SGWrite(SGobj.MoveRelativity(AxisNumber, Vdata)) = False Then
            GoTo Retry1
        End If
        '-----------------------------------------------------------------------------------------

        'ステージ移動途中で、中断を読み込む
        AX = 0
        Chk = True   '0.05 sec wait


        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        ' InStr on the upper-cased reply accepts OK anywhere in the text and in any case, so "ok"
        ' passes, while an empty reply fails.
        If InStr(1, UCase(inq), "OK") = 0 Then '04.12.20 この二行は必要
            GoTo Retry1
        End If

        'フラグを初期化
        ChangeAxisFlg = False

        ' AX is reloaded before each wait so that each Wait_ call receives AxisNumber, whatever
        ' the read or the previous wait left in the variable.
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        AX = AxisNumber
        ' Both waits must succeed for True; a failure in either is reported as False even though
        ' the controller already accepted the command.
        If Wait_Stop_HIT(AX) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False

        Move = True
        Exit Function

' A False result does not mean the axis never moved, since failures in either wait after the OK
' reply also land here.
Retry1:
        Acc_Flg = False

        Move = False

    End Function

    ' ===============================================
    ' 関数名 : ResetPosition
    ' 機能 : リセット
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸の現在位置をゼロリセットする
    ' 備考 :
    ' ===============================================
    Public Function ResetPosition() As Boolean
        ' Waits for ready before sending, then sends SGobj.ReturnLogicalOrigin rather than a move;
        ' afterwards it waits only for ready, not for stop as the motion commands do.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            ResetPosition = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        '3'現在位置を原点にする
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        'Add 04.12.20-------------------------------------------
        If SGWrite(SGobj.ReturnLogicalOrigin(AxisNumber)) = False Then
            GoTo Retry1
        End If
        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        'フラグを初期化
        ChangeAxisFlg = False

        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If
        '-------------------------------------------------------

        Acc_Flg = False

        'Add 04.12.20
        ResetPosition = True

        Exit Function

Retry1:
        Acc_Flg = False

        ResetPosition = False


    End Function

    ''' <summary>
    ''' Moves the axis to absolute position 0 through SGobj.MoveAbsolutely, whereas ResetPosition
    ''' sends SGobj.ReturnLogicalOrigin; it waits for ready before and after sending and then for
    ''' stop.
    ''' </summary>
    Public Function ReturnLogicalOrigin(Optional ByRef cPos As Integer = 0) As Boolean
        Dim status As Boolean
        Dim inq As String
        Dim work As Short

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            ReturnLogicalOrigin = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True


        'レディーのチェック
        work = AxisNumber
        If Wait_Ready_HIT(work) = False Then
            GoTo Retry1
        End If

        ' This is the command MoveAbs sends with Vdata = 0, but here the axis must first report
        ' ready, which MoveAbs does not check.
        status = SGWrite(SGobj.MoveAbsolutely(AxisNumber, 0))

        If status = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        work = 0
        status = SGRead(inq, work, True)

        If status = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        'フラグを初期化
        ChangeAxisFlg = False

        '指定軸の'ステージ走行中を読み込む
        work = AxisNumber
        If Wait_Ready_HIT(work) = False Then
            GoTo Retry1
        End If

        work = AxisNumber
        If Wait_Stop_HIT(work) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False
        ReturnLogicalOrigin = True

        Exit Function

Retry1:

        Acc_Flg = False

        ReturnLogicalOrigin = False
    End Function


    ' ===============================================
    ' 関数名 : ReturnOrigin
    ' 機能 : 原点復帰
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸を原点方向に移動する
    ' 備考 :
    ' ===============================================
    Public Function ReturnOrigin() As Boolean
        ' Sends SGobj.ReturnOrigin rather than an absolute move; otherwise the ready, OK, ready,
        ' stop sequence is the same as in ReturnLogicalOrigin.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            ReturnOrigin = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        'レディーのチェック
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        'Add 04.12.20---------------------------------------
        If SGWrite(SGobj.ReturnOrigin(AxisNumber)) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        'フラグを初期化
        ChangeAxisFlg = False

        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        AX = AxisNumber
        If Wait_Stop_HIT(AX) = False Then
            GoTo Retry1
        End If
        '---------------------------------------------------

        Acc_Flg = False
        ReturnOrigin = True
        Exit Function

Retry1:

        Acc_Flg = False

        ReturnOrigin = False

    End Function

    ' ===============================================
    ' 関数名 : StopStage
    ' 機能 : ステージ停止
    ' 返り値 : True/False
    ' 機能説明 : ステージを停止する
    ' 備考 :
    ' ===============================================
    Public Function StopStage() As Boolean
        ' While WR_Doing is set, the stop is only requested through WR_Move_Stp and True is
        ' returned with no exchange with the controller, so True then means the request was
        ' recorded, not that the stage stopped. WR_Stp is not set on either path.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '1'移動動作中の読込
        If WR_Doing = True Then
            '軸の読込を停止
            WR_Move_Stp = True
            StopStage = True
            Exit Function
        End If

        ' A stop is not refused while another command holds the guard; it releases the guard only
        ' when it took it.
        Dim Owned As Boolean = Check_2Acc()
        If SGWrite(SGobj.StopStage(AxisNumber)) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        ' Releasing only when Owned keeps a stop from freeing the guard that a still-running
        ' operation is holding.
        If Owned Then Acc_Flg = False

        StopStage = True

        Exit Function

Retry1:

        If Owned Then Acc_Flg = False

        StopStage = False

    End Function

    ' ===============================================
    ' 関数名 : StopStageEmergency
    ' 機能 : ステージ緊急停止
    ' 返り値 : True/False
    ' 機能説明 : ステージを緊急停止する
    ' 備考 :
    ' ===============================================
    Public Function StopStageEmergency() As Boolean
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '1'移動動作中の読込
        If WR_Doing = True Then
            '軸の読込を停止
            WR_Move_Stp = True
            StopStageEmergency = True
            Exit Function
        End If

        Dim Owned As Boolean = Check_2Acc()
        ' SGobj.StopStageEmergency takes no axis, so unlike StopStage the command does not carry
        ' AxisNumber; the WR_Doing shortcut and the Owned handling match StopStage.
        If SGWrite(SGobj.StopStageEmergency) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        If Owned Then Acc_Flg = False

        StopStageEmergency = True

        Exit Function

Retry1:
        If Owned Then Acc_Flg = False
        StopStageEmergency = False

    End Function

    ' ===============================================
    ' 関数名 : FreeHold
    ' 機能 : フリー/ホールド
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸の、フリー/ホールドをセットする
    ' 備考 :
    ' ===============================================
    Public Function FreeHold(ByRef Mode As Boolean) As Boolean
        ' Mode is passed as given to SGobj.FreeHold; the axis must report ready before and after
        ' the command, no stop wait follows, and ChangeAxisFlg is left untouched.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            FreeHold = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True


        '3'現在位置を原点にする
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        If SGWrite(SGobj.FreeHold(AxisNumber, Mode)) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        '指定軸のレディー中を読み込む
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False
        FreeHold = True

        Exit Function

Retry1:

        Acc_Flg = False
        FreeHold = False
        Exit Function

    End Function

    ' ===============================================
    ' 関数名 : MoveAbs
    ' 機能 : 絶対移動
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸を、指定距離へ移動する
    ' 備考 :
    ' ===============================================
    Public Function MoveAbs(ByRef Vdata As Integer) As Boolean
        ' Vdata is the target position passed to SGobj.MoveAbsolutely; the command is sent without
        ' first checking that the axis is ready, and the ready and stop waits follow the OK reply
        ' as in Move.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            MoveAbs = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True


        '2002.4.20-->AXC-------------------------------------------------------------------------
        If SGWrite(SGobj.MoveAbsolutely(AxisNumber, Vdata)) = False Then
            GoTo Retry1
        End If
        '---------------------------------------------------------------------------------------

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then '04.12.20 この二行は必要
            GoTo Retry1
        End If

        'フラグを初期化
        ChangeAxisFlg = False

        '指定軸の'ステージ走行中を読み込む
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        AX = AxisNumber
        If Wait_Stop_HIT(AX) = False Then
            GoTo Retry1
        End If


        Acc_Flg = False

        MoveAbs = True
        Exit Function

Retry1:
        Acc_Flg = False

        MoveAbs = False

    End Function

    ' ===============================================
    ' 関数名 : JogDrive
    ' 機能 : ジョグドライブ
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸を、ジョグドライブする
    ' 備考 :
    ' ===============================================
    Public Function JogDrive(ByRef Dir_Renamed As Boolean) As Boolean
        ' Dir_Renamed is passed to SGobj.Jog as the direction. After the OK reply only
        ' Wait_Ready_HIT follows, with no stop wait as in Move and MoveAbs, and ChangeAxisFlg is
        ' not cleared.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            JogDrive = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        'コマンド出し
        If SGWrite(SGobj.Jog(AxisNumber, Dir_Renamed)) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込み
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If


        '指定軸のレディー中を読み込み
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False
        JogDrive = True

        Exit Function

Retry1:
        Acc_Flg = False
        JogDrive = False
        Exit Function

    End Function

    ' ===============================================
    ' 関数名 : ResetAlarm
    ' 機能 : エラーリセット
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸のアラームクリア
    ' 備考 :
    ' ===============================================
    Public Function ResetAlarm() As Boolean
        ' Waits for ready both before sending SGobj.ResetAlarm and after the OK reply; every
        ' failure, including the first wait, goes to Retry2 and returns False with the guard
        ' released.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            ResetAlarm = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        'レディーのチェック
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry2
        End If

        'コマンドを出力する
        '1'エラーリセット
        If SGWrite(SGobj.ResetAlarm(AxisNumber)) = False Then
            GoTo Retry2
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry2
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry2
        End If

        '指定軸の'ステージ走行中を読み込む
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry2
        End If

        Acc_Flg = False
        ResetAlarm = True
        Exit Function

Retry2:
        Acc_Flg = False

        ResetAlarm = False
        Exit Function
    End Function

    ' ===============================================
    ' 関数名 : SetStepDivision
    ' 機能 : ステップ分割数設定
    ' 返り値 : True/False
    ' 機能説明 : 指定された軸を、1ステップが何分割かを設定する (0-250)
    ' 備考 :
    ' ===============================================
    Public Function SetStepDivision(ByVal Step_Renamed As Short) As Boolean
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        ' The range is checked before the guard is taken, so values such as -1 or 251 return False
        ' without touching Acc_Flg or the controller; 0 and 250 are both accepted.
        If (Step_Renamed < 0) Or (Step_Renamed > 250) Then
            SetStepDivision = False
            Exit Function
        End If

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            SetStepDivision = False
            Exit Function
        End If

        'レディーのチェック
        AX = AxisNumber
        ' Unlike the other guarded commands, this method never sets WR_Stp.
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        If SGWrite(SGobj.DivisionCount(AxisNumber, Step_Renamed)) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        'フラグを初期化
        ChangeAxisFlg = False

        'レディーのチェック
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False
        SetStepDivision = True
        Exit Function

Retry1:
        Acc_Flg = False
        SetStepDivision = False
        Exit Function

    End Function

    ' ===============================================
    ' 関数名 : Check_2Acc
    ' 機能 : 一軸単位の制御をチェック
    ' 返り値 : True/False
    ' 機能説明 :
    ' 備考 :
    ' ===============================================
    Private Function Check_2Acc() As Boolean
        ' A test-and-set on Acc_Flg. When the flag is free it takes it and returns True; when it
        ' is held it returns False and leaves it set, so the operation that took it stays
        ' responsible for clearing it.
        If Acc_Flg = True Then
            Check_2Acc = False
        Else
            Acc_Flg = True
            Check_2Acc = True
        End If

    End Function

    ' ===============================================
    ' 関数名 : GetAxisStatus
    ' 機能 : 指定軸状態取得
    ' 返り値 : String - 軸の状態
    ' 機能説明 : 指定された軸の状態を読み取る
    ' 備考 :
    ' ===============================================
    Public Function GetAxisStatus() As String
        Dim axis As Short
        Dim Chk As Boolean
        Dim inq As String
        Dim status As String

        inq = ""
        ' Preset to empty so that any path leaving without another assignment, including the
        ' fall-through into Retry1, returns an empty string.
        GetAxisStatus = ""


        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            GetAxisStatus = ""
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        'レディーのチェック
        axis = AxisNumber
        If Wait_Ready_HIT(axis) = False Then
            GoTo Retry1
        End If
        ' Status3 is sent only after the axis reports ready, whereas GetAxisReadyBusy sends
        ' Status2 with no ready wait.
        If SGWrite(SGobj.Status3) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        axis = 0
        Chk = True   '0.05 sec wait


        If SGRead(inq, axis, Chk) = False Then
            GetAxisStatus = ""
            Acc_Flg = False
            Exit Function
        End If
        ' The guard is released before parsing; on the fall-through path Retry1 sets it to False a
        ' second time, which changes nothing.
        Acc_Flg = False

        '問い合わせでのエラーの検出。開発中に入れたもの。
        If Len(inq) >= 2 Then
            ' Only replies that begin with "00" are parsed. For example, "00..." goes to
            ' in8Get_SlaveStatus_Value, while "01..." or a one-character reply drops into Retry1
            ' and yields an empty string.
            If Left(inq, 2) = "00" Then
                status = in8Get_SlaveStatus_Value(inq, AxisNumber)
                GetAxisStatus = status
                Exit Function
            End If
        End If

Retry1:
        Acc_Flg = False
        GetAxisStatus = ""
        Exit Function
    End Function

    ' ===============================================
    ' 関数名 : GetAxisReadyBusy
    ' 機能 : 軸レディー/ビジー取得
    ' 返り値 : String - "Ready" / "Busy" / ""
    ' 機能説明 : 指定された軸のレディー・ビジー情報を返す
    ' 備考 :
    ' ===============================================
    Public Function GetAxisReadyBusy() As String

        ' Takes no guard and sets no WR_Stp, so it still runs while another operation on this
        ' instance holds Acc_Flg. An empty string means the write or read failed; otherwise the
        ' result comes from in8Get_HITStage_ReadyBusy for the configured axis.
        Dim inq As String
        Dim RdBz As String
        Dim axis As Short
        Dim Chk As Boolean


        inq = ""

        If SGWrite(SGobj.Status2) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        axis = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, axis, Chk) = False Then
            GetAxisReadyBusy = ""
            Exit Function
        End If

        RdBz = in8Get_HITStage_ReadyBusy(inq, AxisNumber)
        GetAxisReadyBusy = RdBz

        Exit Function

Retry1:
        GetAxisReadyBusy = ""
        Exit Function

    End Function

    ' ===============================================
    ' 関数名 : IO_Input
    ' 機能 : IO入力
    ' 返り値 : String - IO状態
    ' 機能説明 : 汎用入力ポートをモニタする
    ' 備考 :
    ' ===============================================
    Public Function IO_Input() As String
        ' Returns the raw reply to SGobj.InputIO with no OK check and no parsing, but only after
        ' the configured axis reports ready; if that wait fails, the reply is dropped and an empty
        ' string is returned.
        Dim inq As String
        Dim axis As Short
        Dim Chk As Boolean

        inq = ""
        IO_Input = ""


        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            IO_Input = ""
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        If SGWrite(SGobj.InputIO) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        axis = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, axis, Chk) = False Then
            GoTo Retry1
        End If

        '指定軸のレディー時を読み込む
        axis = AxisNumber
        If Wait_Ready_HIT(axis) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False
        IO_Input = inq
        Exit Function

Retry1:

        Acc_Flg = False
        IO_Input = ""
        Exit Function


    End Function

    ' ===============================================
    ' 関数名 : IO_Output
    ' 機能 : IO出力
    ' 返り値 : True/False
    ' 機能説明 : 汎用出力ポートをセットする
    ' 備考 :
    ' ===============================================
    Public Function IO_Output(ByRef Vdata As Short) As Boolean
        ' Vdata is passed to SGobj.OutputIO as given; the write counts as done only when the reply
        ' contains OK and the configured axis then reports ready.
        Dim AX As Short
        Dim Chk As Boolean
        Dim inq As String

        inq = ""

        '2軸同時コマンド中か？
        If Check_2Acc() = False Then
            IO_Output = False
            Exit Function
        End If
        '停止コマンドを有効にする----------02.02.06
        WR_Stp = True

        If SGWrite(SGobj.OutputIO(Vdata)) = False Then
            GoTo Retry1
        End If

        'ステージ処理データを読み込む
        AX = 0
        Chk = True   '0.05 sec wait

        If SGRead(inq, AX, Chk) = False Then
            GoTo Retry1
        End If

        If InStr(1, UCase(inq), "OK") = 0 Then
            GoTo Retry1
        End If

        '指定軸の 'ステージ走行中を読み込む
        AX = AxisNumber
        If Wait_Ready_HIT(AX) = False Then
            GoTo Retry1
        End If

        Acc_Flg = False
        IO_Output = True
        Exit Function

Retry1:
        Acc_Flg = False
        IO_Output = False
        Exit Function

    End Function
End Class
