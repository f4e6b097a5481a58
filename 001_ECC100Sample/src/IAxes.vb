' Wraps one axis of a stage controller reached through the shared ECCObj object, turning its calls
' into Boolean-returning commands that scale values by 1000. Each command method except StopStage
' first calls Check_2Acc, which uses Acc_Flg as a busy latch so that a second command is refused
' while one is in progress. The completion and failure paths then clear that latch again. Motion
' commands also set the shared WR_Stp flag, issue the hardware call, pause for ECC_SLEEP and then
' block in ECC_WaitStop. Axis selection, name and unit are plain per-instance properties.
Option Strict Off
Option Explicit On
Friend Class IAxes
    'Axis Number Enum
    Enum IAxisNumber
        Axis0
        Axis1
        Axis2
    End Enum

    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_CurrentPosition As Double = 0
    Private Const m_def_Name As String = "Axes:"
    Private Const m_def_Unit As String = "um"
    ''' <summary>
    ''' Selects the axis that every ECCObj call in this class targets, read through the AxisNumber
    ''' property.
    ''' </summary>
    Private m_AxisNumber As IAxisNumber
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_Unit As String
    '2008/01/17 添加
    'Acc_Flg  加速旗标
    Dim Acc_Flg As Boolean
	
    ''' <summary>
    ''' Called from New, so every instance starts on Axis1 with the latch released.
    ''' </summary>
    Private Sub Class_Initialize()
        m_AxisNumber = IAxisNumber.Axis1
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_Unit = m_def_Unit
        '2008/01/17 添加
        '加速中フラグ　（加速中=True; 移動中=False）
        Acc_Flg = False
    End Sub
    Public Sub New()
        Class_Initialize()
    End Sub
	
    Public Property AxisNumber() As IAxisNumber
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal Value As IAxisNumber)
            ' A value whose magnitude exceeds AXIS_MAX is replaced by Axis2. A negative value
            ' whose magnitude is within range is stored unchanged.
            If CShort(System.Math.Abs(Value)) > AXIS_MAX Then
                m_AxisNumber = IAxisNumber.Axis2
            Else
                m_AxisNumber = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Queries the hardware on every read and skips the busy latch, so it answers even while a move
    ''' holds Acc_Flg; a raw 12345 becomes 12.345.
    ''' </summary>
    Public ReadOnly Property CurrentPosition() As Double
        Get
            ' Since the current position cannot be written via COM automation,
            ' Get the current position here.
            m_CurrentPosition = ECCObj.ECC_Position(AxisNumber) / 1000 'mm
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

	'-----------------------------------------------
	' ECC_Move
	' move 指定された軸を Data だけ移動する
	'   注： Data の単位はnm
	'   帯謝量変化
    Public Function Move(ByVal Vdata As Integer) As Boolean

        ' Any runtime error, including Integer overflow in Vdata * 1000 for large distances, jumps
        ' to Err_Move and returns False with the latch cleared.
        On Error GoTo Err_Move
        '2008/12/29　添加
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        ' A refused call returns the default False and leaves Acc_Flg as the running command set
        ' it.
        If Check_2Acc = False Then
            Exit Function
        End If

        ' Vdata is multiplied by 1000 before it reaches the controller, so 5 is sent as 5000.
        If ECCObj.ECC_Move(AxisNumber, Vdata * 1000) = True Then
            '2009/03/19　添加
            'Move文発行完了後、100ms間隔を設ける。
            System.Threading.Thread.Sleep(ECC_SLEEP)
            ' Blocks until the axis reports stopped. A False here falls through to Err_Move like
            ' an error would.
            If ECCObj.ECC_WaitStop(AxisNumber) = True Then
                Acc_Flg = False
                Move = True
                Exit Function
            End If
        End If
' This is the shared exit for hardware failure and for runtime errors.
Err_Move:
        Acc_Flg = False
        Move = False
    End Function

    ' move 指定された軸の方向を正方向へ変える
    '   帯謝量変化
    Public Function MoveFwd() As Boolean
        On Error GoTo Err_MoveFwd
        '2008/12/29　添加
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If

        ' Same claim, issue, sleep and wait sequence as Move, but with no distance argument.
        If ECCObj.ECC_MoveFwd(AxisNumber) = True Then
            '2009/03/19　添加
            'MoveF文発行完了後、100ms間隔を設ける。
            System.Threading.Thread.Sleep(ECC_SLEEP)
            If ECCObj.ECC_WaitStop(AxisNumber) = True Then
                Acc_Flg = False
                MoveFwd = True
                Exit Function
            End If
        End If
Err_MoveFwd:
        Acc_Flg = False
        MoveFwd = False
    End Function

    ' move 指定された軸の方向を負方向へ変える
    '   帯謝量変化
    Public Function MoveBkwd() As Boolean
        On Error GoTo Err_MoveBkwd
        '2008/12/29　添加
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If

        If ECCObj.ECC_MoveBkwd(AxisNumber) = True Then
            '2009/03/19　添加
            'MoveB文発行完了後、100ms間隔を設ける。
            System.Threading.Thread.Sleep(ECC_SLEEP)
            If ECCObj.ECC_WaitStop(AxisNumber) = True Then
                Acc_Flg = False
                MoveBkwd = True
                Exit Function
            End If
        End If
Err_MoveBkwd:
        Acc_Flg = False
        MoveBkwd = False
    End Function

    ' 現在の絶対値位置を０にする
    '   帯謝量変化
    Public Function ResetPosition() As Boolean
        On Error GoTo Err_Rset
        '2008/12/29　添加
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If

        ' Unlike the motion commands, there is no sleep and no ECC_WaitStop after the reset.
        If ECCObj.ECC_setReset(AxisNumber) = True Then
            Acc_Flg = False
            ResetPosition = True
            Exit Function
        End If
Err_Rset:
        Acc_Flg = False
        ResetPosition = False
    End Function

    ' 原点位置へ戻す
    '　帯謝量変化
    Public Function ReturnOrigin() As Boolean
        '2008/12
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        ' Has no error handler. When busy, it returns the default False without touching the
        ' latch.
        If Check_2Acc = True Then
            If ECCObj.ECC_ReturnOrigin(AxisNumber) = True Then
                Acc_Flg = False
                ReturnOrigin = True
            Else
                Acc_Flg = False
                ReturnOrigin = False
            End If
        End If
    End Function

    ' ステージを停止する
    Public Function StopStage() As Boolean
        ' While WR_Doing is set, it only raises WR_Move_Stp for the running operation to notice
        ' and leaves Acc_Flg to that operation. Either branch returns True.
        If WR_Doing = True Then
            WR_Move_Stp = True
            StopStage = True
        Else
            Acc_Flg = False
            StopStage = True
        End If
    End Function

    ' ステップ移動する
    '　帯謝量変化
    Public Function StepMove(ByVal StepVal As Integer, ByVal StepDir As Boolean) As Boolean
        On Error GoTo Err_Step
        Dim i As Integer
        '2008/12/29　添加
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If

        ' Each step is a separate SingleStep, sleep and wait cycle, so StepVal 3 makes three
        ' cycles. A StepVal of zero or less skips the loop and reports success.
        For i = 1 To StepVal
            If ECCObj.ECC_SingleStep(AxisNumber, StepDir) = False Then
                GoTo Err_Step
            End If
            '2009/03/19　添加
            'StepMove文発行完了後、100ms間隔を設ける。
            System.Threading.Thread.Sleep(ECC_SLEEP)
            If ECCObj.ECC_WaitStop(AxisNumber) = False Then
                GoTo Err_Step
            End If
        Next
        Acc_Flg = False
        StepMove = True
        Exit Function
Err_Step:
        Acc_Flg = False
        StepMove = False
    End Function

    ' ステップ移動パラメータが変化しているか確認する
    '   帯謝量不変
    Private Function Check_2Acc() As Boolean
        '加速中の場合、コマンド操作を無効にする
        If Acc_Flg = True Then
            ' Another command holds the latch, so the caller must reject its request.
            Check_2Acc = False
        Else
            ' Claims the latch. The caller is responsible for setting Acc_Flg back to False when
            ' it finishes.
            Acc_Flg = True
            Check_2Acc = True
        End If
    End Function

    ' システムクロックの周波数を Hx で取得
    '　帯謝量不変
    Public Function GetFrequency(ByRef Hz As Integer) As Boolean
        Dim Success As Boolean
        Dim Lhz As Integer
        ' A call refused while busy reports failure and leaves the ByRef argument unchanged.
        Success = True
        '2008/1/17 加速中の場合、コマンド操作を無効にする
        If Check_2Acc = True Then
            If ECCObj.ECC_GetFrequency(AxisNumber, Lhz) = True Then
                ' The quotient is rounded into the Integer argument, so 1500 gives 2 and 2500 also
                ' gives 2 under banker's rounding. A hardware failure leaves Hz unchanged.
                Hz = Lhz / 1000
                Acc_Flg = False
            Else
                Acc_Flg = False
                Success = False
            End If
        Else
            Success = False
        End If
        GetFrequency = Success
    End Function

    ' システムクロックの周波数を Hx に設定する
    '　帯謝量不変
    Public Function SetFrequency(ByVal Hz As Integer) As Boolean
        Dim Success As Boolean
        Success = True
        '加速中の場合、コマンド操作を無効にする
        If Check_2Acc = True Then
            ' Scaled by 1000 before sending, so 2 is passed as 2000.
            If ECCObj.ECC_SetFrequency(AxisNumber, Hz * 1000) = True Then
                Acc_Flg = False
            Else
                Acc_Flg = False
                Success = False
            End If
        Else
            Success = False
        End If
        SetFrequency = Success
    End Function

    ' 周波数による解像度を Volt で取得
    '　帯謝量不変
    Public Function GetAmplitude(ByRef Volt As Integer) As Boolean
        Dim Success As Boolean
        Dim Lvolt As Integer
        Success = True
        If Check_2Acc = True Then
            If ECCObj.ECC_GetAmplitude(AxisNumber, Lvolt) = True Then
                ' Same rounding into an Integer as GetFrequency; Volt is left unchanged on
                ' failure.
                Volt = Lvolt / 1000
                Acc_Flg = False
            Else
                Acc_Flg = False
                Success = False
            End If
        Else
            Success = False
        End If
        GetAmplitude = Success
    End Function

    ' 周波数による解像度を Volt で設定する
    '　帯謝量不変
    Public Function SetAmplitude(ByVal Volt As Integer) As Boolean
        Dim Success As Boolean
        Success = True
        '加速中の場合、コマンド操作を無効にする
        If Check_2Acc = True Then
            ' Scaled the same way as SetFrequency, so 3 is sent as 3000.
            If ECCObj.ECC_SetAmplitude(AxisNumber, Volt * 1000) = True Then
                Acc_Flg = False
            Else
                Acc_Flg = False
                Success = False
            End If
        Else
            Success = False
        End If
        SetAmplitude = Success
    End Function

    ' 現在の絶対値位置を返す
    '   帯謝量変化
    Public Function GetPosition() As Integer
        On Error GoTo Err_GetPosition
        '2008/12/29　添加
        'Stp信号がONのとき、自動終了する。
        WR_Stp = True
        If Check_2Acc = False Then
            Exit Function
        End If

        ' ECC_GetPosition refreshes the reading, then ECC_Position is divided by 1000 and rounded
        ' to an Integer.
        If ECCObj.ECC_GetPosition(AxisNumber) = True Then
            Acc_Flg = False
            GetPosition = ECCObj.ECC_Position(AxisNumber) / 1000
            Exit Function
        End If
Err_GetPosition:
        Acc_Flg = False
        ' Busy, failure and error all return 0, which callers cannot tell apart from a true
        ' position of zero.
        GetPosition = 0
    End Function

    Public Function ControlOutput(ByVal Flg As Integer) As Boolean
        Dim Success As Boolean
        Success = True
        If Check_2Acc = True Then
            ' Flg is passed to the controller as given, with no scaling.
            If ECCObj.ECC_ControlOutput(AxisNumber, Flg) = True Then
                Acc_Flg = False
            Else
                Acc_Flg = False
                Success = False
            End If
        Else
            Success = False
        End If
        ControlOutput = Success
    End Function
End Class
