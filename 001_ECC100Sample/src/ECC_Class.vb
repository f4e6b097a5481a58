' Wraps a multi-axis positioner controller behind Boolean methods that each return True on success
' and, on failure, set IO_Error and optionally show a message box. SGIOOpen must run first: it
' connects and stores the handle in ECC_Handle, which every later call reuses, and SGIOClose
' releases it. Move methods record the kind of motion in ECC_MoveType so that ECC_Stop can switch
' off the matching drive. ECC_WaitStop and ECC_ReturnOrigin poll status in loops on the UI thread,
' writing positions into AxisCtlForm labels and coordinating with other UI code through the shared
' WR_ flags.
Imports System.Threading

Public Class ECC_Class
    Private ECC_infoPtr As IntPtr              ' ECCデバイス情報ポインタ
    Private ECC_Handle As Integer              ' ECCデバイスハンドル
    Private ECC_DeviceCount As Integer         ' 接続されているECC数
    Private ECC_DeviceID As Integer            ' 実際に接続しているECC ID
    Private ECC_DeviceLocked As Integer        ' ECC
    ''' <summary>
    ''' Holds 0 when no motion was started, 1 for a target move, 2 for continuous forward and 3 for
    ''' continuous backward; ECC_Stop reads it to pick which drive to switch off and resets it to 0
    ''' on success.
    ''' </summary>
    Private ECC_MoveType As Integer            ' 移動モード

    Private ECC_d_Axis As Integer
    ''' <summary>
    ''' Per-axis caches declared with upper bound AXIS_MAX, so each holds AXIS_MAX + 1 entries
    ''' indexed from 0; they are filled by passing the indexed properties ByRef to driver calls.
    ''' </summary>
    Private ECC_d_ActorType(AXIS_MAX) As Integer
    Private ECC_d_AxisConnected(AXIS_MAX) As Boolean
    Private ECC_d_ReferenceFlg(AXIS_MAX) As Integer
    Private ECC_d_Reference(AXIS_MAX) As Integer
    Private ECC_d_Position(AXIS_MAX) As Integer
    Private ECC_d_MoveStatus(AXIS_MAX) As Integer
    Private ECC_d_DispMsg As Boolean            ' エラーメッセージ表示

    ''' <summary>
    ''' In-position window, set by ECC_Move and ECC_ReturnOrigin, read by ECC_WaitStop when
    ''' WaitStopType is 0; it spans TargetPosition minus and plus InPosition.
    ''' </summary>
    Private ECC_d_TargetPosition As Integer
    Private ECC_d_InposiMin As Integer
    Private ECC_d_InposiMax As Integer

    Private IO_d_Open_State As Boolean
    ''' <summary>
    ''' Cleared to 0 at the start of each public operation, then set to -1 by a failed open, -2 by a
    ''' failed close and -3 by any other failed operation.
    ''' </summary>
    Private IO_d_Error As Integer

    ''' <summary>
    ''' As the default property, an instance indexed directly, such as obj(2), reads or writes the
    ''' actor type of axis 2.
    ''' </summary>
    Default Public Property ECC_ActorType(ByVal Num As Short) As Integer
        Get
            Return ECC_d_ActorType(Num)
        End Get
        Set(ByVal Value As Integer)
            ECC_d_ActorType(Num) = Value
        End Set
    End Property
    Public Property ECC_AxisConnected(ByVal Num As Short) As Boolean
        Get
            Return ECC_d_AxisConnected(Num)
        End Get
        Set(ByVal Value As Boolean)
            ECC_d_AxisConnected(Num) = Value
        End Set
    End Property
    Public Property ECC_ReferenceFlg(ByVal Num As Short) As Integer
        Get
            Return ECC_d_ReferenceFlg(Num)
        End Get
        Set(ByVal Value As Integer)
            ECC_d_ReferenceFlg(Num) = Value
        End Set
    End Property
    Public Property ECC_Reference(ByVal Num As Short) As Integer
        Get
            Return ECC_d_Reference(Num)
        End Get
        Set(ByVal Value As Integer)
            ECC_d_Reference(Num) = Value
        End Set
    End Property
    ''' <summary>
    ''' When this property is passed to a ByRef driver parameter, VB reads it, lets the call write
    ''' the temporary and then calls the setter, so the driver's value lands in ECC_d_Position.
    ''' </summary>
    Public Property ECC_Position(ByVal Num As Short) As Integer
        Get
            Return ECC_d_Position(Num)
        End Get
        Set(ByVal Value As Integer)
            ECC_d_Position(Num) = Value
        End Set
    End Property
    Public Property ECC_MoveStatus(ByVal Num As Short) As Integer
        Get
            Return ECC_d_MoveStatus(Num)
        End Get
        Set(ByVal Value As Integer)
            ECC_d_MoveStatus(Num) = Value
        End Set
    End Property
    Public Property ECC_DispMsg() As Boolean
        Get
            Return ECC_d_DispMsg
        End Get
        Set(ByVal valueIn As Boolean)
            ECC_d_DispMsg = valueIn
        End Set
    End Property
    Public Property ECC_Axis() As Integer
        Get
            Return ECC_d_Axis
        End Get
        Set(ByVal valueIn As Integer)
            ECC_d_Axis = valueIn
        End Set
    End Property
    Public Property IO_Open_State() As Boolean
        Get
            Return (IO_d_Open_State)
        End Get
        Set(ByVal valueIn As Boolean)
            IO_d_Open_State = valueIn
        End Set
    End Property

    ' /// <summary>
    ' /// 閭榊・菴灘､蛟､隧穂ｾ｡逕ｨ繝励Ο繝代ユ繧｣ (隧穂ｾ｡蛯呵・) read only + write
    ' /// </summary>
    Public Property IO_Error() As Integer
        Get
            Return IO_d_Error
        End Get
        Set(ByVal valueIn As Integer)
            IO_d_Error = valueIn
        End Set
    End Property

    ' /// <summary>
    ' /// 繧ｳ繝ｳ繧ｹ繝医Λ繧ｯ繧ｿ
    ' /// </summary>
    Public Sub New()
        ' The constructor assigns DispMsg and Axis through their properties, which only store the
        ' values.
        IO_d_Open_State = False
        IO_d_Error = 0

        ECC_DispMsg = False
        ECC_Axis = 0
    End Sub

    ' /// <summary>
    ' /// SGIO諡｡蠑ｵ蝙区鰹蟆主燕蛻ｶ蠕｡蝙紛GA逕ｨ繝峨Λ繧､繝占ｪｭ霎ｼ蜃ｦ逅・- 蜑ｲ霎ｼ隗｣髯､蜿榊・蜃ｦ逅・ｰ顔衍蝙・
    ' /// </summary>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function SGIOOpen() As Boolean
        ' Any runtime exception jumps to Err, and so does falling past the success branch, so
        ' every failure path ends with IO_Error = -1 and returns False.
        On Error GoTo Err
        Dim Axis As Short

        IO_Error = 0

        ' Comparison binds tighter than Not, so this proceeds when ECC_Check returns zero or more;
        ' a negative result falls through to Err.
        If Not ECC_Check(ECC_infoPtr) < 0 Then
            If ECC_Connect(0, ECC_Handle) = NCB_Ok Then

                ' The range 0 To AXIS_MAX is inclusive, covering AXIS_MAX + 1 axes; a nonzero
                ' return from any axis is treated as failure, and the device is then left
                ' connected with IO_Open_State still False.
                For Axis = 0 To AXIS_MAX
                    If ECC_controlEotOutputDeactive(ECC_Handle, Axis, 1, 1) Then GoTo Err
                Next Axis
                IO_Open_State = True
                Return True
            End If
        End If
Err:
        IO_Error = -1
        ' Messages appear only when ECC_DispMsg is True; the return value and IO_Error are set
        ' either way.
        If ECC_DispMsg Then MessageBox.Show("Error occured in SGIOOpen!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// SyncIO諡｡蠑ｵ蝙区鰹蟆主燕蛻ｶ蠕｡蝙紛GA逕ｨ繝峨Λ繧､繝占ｪｭ霎ｼ蜃ｦ逅・- 髢先兜蜃ｦ逅・
    ' /// </summary>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function SGIOClose() As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' IO_Open_State goes back to False only when the close returns NCB_Ok; otherwise it keeps
        ' its previous value.
        If ECC_Close(ECC_Handle) = NCB_Ok Then
            IO_Open_State = False
            Return True
        End If
Err:
        IO_Error = -2
        If ECC_DispMsg Then MessageBox.Show("Error occured in SGIOClose!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    Public Function ECC_ControlOutput(ByVal Axis As Integer, ByVal ControlFlg As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' Passes ECC_Handle from SGIOOpen straight through with the last argument fixed at 1, the
        ' same value the set calls in this class use.
        If (ECC_Function.ECC_controlOutput(ECC_Handle, Axis, ControlFlg, 1) = NCB_Ok) Then Return True
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_ControlOutput!", My.Application.Info.Title, _
                                           MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function


    ' /// <summary>
    ' /// 蛛懈ｭ｢遒ｺ隱榊・逅・ｼ亥共豁｢遒ｺ隱阪・縺ｿ・・
    ' /// </summary>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_WaitStop(ByVal Axis As Integer) As Boolean
        Dim Data As Integer
        On Error GoTo Err

        ' WR_Doing marks that a wait is in progress; WR_Stp and WR_Move_Stp are shared flags that
        ' other code can set to end the wait.
        WR_Doing = True
        WR_Stp = False

        ' Timer2Count restarts at 0 and Timer2 is enabled, so that in case 1 below the count can
        ' be compared against StpTimOut; every exit path disables the timer again.
        Timer2Count = 0
        AxisCtlForm.Timer2.Enabled = True

        While True
            ' The loop runs on the UI thread, so DoEvents is what lets other handlers set WR_Stp
            ' or WR_Move_Stp and lets the label updates appear.
            Application.DoEvents()
            If WR_Stp Then
                ECC_WaitStop = True
                WR_Stp = False
                WR_Doing = False
                Exit While
            ElseIf WR_Move_Stp Then
                ECC_WaitStop = True
                WR_Move_Stp = False
                WR_Doing = False
                If Not ECC_Stop(Axis) Then
                    GoTo Err
                Else
                    WR_Stp = True
                End If
            End If

            ' A nonzero return from any status read counts as failure; the loop ends once the axis
            ' reports idle or pending, or when either end-of-travel status reads ECC_True.
            If ECC_getStatusMoving(ECC_Handle, Axis, ECC_MoveStatus(Axis)) Then GoTo Err
            If ECC_MoveStatus(Axis) = ECC_Idle OrElse ECC_MoveStatus(Axis) = ECC_Pending Then Exit While
            If ECC_getStatusEotFwd(ECC_Handle, Axis, Data) Then GoTo Err
            If Data = ECC_True Then Exit While
            If ECC_getStatusEotBkwd(ECC_Handle, Axis, Data) Then GoTo Err
            If Data = ECC_True Then Exit While
            If ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(Axis)) Then GoTo Err
            ' The raw position is divided by 1000 for display, so 12345 shows as 12.345.
            AxisCtlForm.Label_Position(Axis).Text = ECC_Position(Axis) / 1000
            ' 0 stops once a target move's position lies within the window set by ECC_Move. 1 stops on
            ' timeout. 2 adds no condition, so only status, end of travel or a stop request
            ' end the loop.
            Select Case WaitStopType
                Case 0
                    ' After ECC_Move(Axis, 5000) with an InPosition of 50, the loop exits at any
                    ' position from 4950 through 5050; after a continuous move ECC_MoveType is not
                    ' 1, so this test never fires.
                    If ECC_MoveType = 1 And ECC_Position(Axis) >= ECC_d_InposiMin And ECC_Position(Axis) <= ECC_d_InposiMax Then Exit While
                Case 1
                    If (Timer2Count >= StpTimOut) Then
                        If (ECC_DispMsg) Then
                            If Language Then MsgBox("停止確認タイムアウト", vbCritical, My.Application.Info.Title) _
                            Else MsgBox("Timeout by stoppage confirmation.", vbCritical, My.Application.Info.Title)
                        End If
                        Exit While
                    End If
                Case 2
            End Select
        End While

        ' Every loop exit, including a timeout, still issues ECC_Stop and reports success only if
        ' that stop succeeds; a failed stop falls into Err.
        If ECC_Stop(Axis) Then
            WR_Stp = False
            AxisCtlForm.Timer2.Enabled = False
            WR_Doing = False
            WR_Move_Stp = False
            Return True
        End If
Err:
        ' The error path disables Timer2 and clears WR_Doing, but it leaves WR_Stp and WR_Move_Stp
        ' as they were.
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_WaitStop!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        AxisCtlForm.Timer2.Enabled = False
        ECC_WaitStop = False
        WR_Doing = False
    End Function

    ' /// <summary>
    ' /// 譁ｹ蜷拵譛ｬ驕句・菴懆ｪｭ蜃ｺ
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <param name="TargetPosition">譁ｹ蜷拵譛ｬ驕句・菴・/param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_Move(ByVal Axis As Integer, ByVal TargetPosition As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' The target is written first, and the window is recorded before the move is enabled, so a
        ' following ECC_WaitStop can compare against it; if the target write fails, no motion
        ' starts.
        If (ECC_controlTargetPosition(ECC_Handle, Axis, TargetPosition, 1) = NCB_Ok) Then
            ECC_d_TargetPosition = TargetPosition
            ECC_d_InposiMin = ECC_d_TargetPosition - InPosition
            ECC_d_InposiMax = ECC_d_TargetPosition + InPosition
            ' ECC_MoveType becomes 1 only after the move is enabled; if enabling fails, the window
            ' is still updated but the previous move type remains.
            If (ECC_controlMove(ECC_Handle, Axis, 1, 1) = NCB_Ok) Then
                ECC_MoveType = 1
                Return True
            End If
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_Move!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蜑埼ｲ陦悟ｮ溯｡・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_MoveFwd(ByVal Axis As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' Continuous motion keeps running until ECC_Stop or ECC_WaitStop switches it off; type 2
        ' tells ECC_Stop to clear the forward drive.
        If (ECC_controlContinousFwd(ECC_Handle, Axis, 1, 1) = NCB_Ok) Then
            ECC_MoveType = 2
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_MoveFwd!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蠕碁ｲ陦悟ｮ溯｡・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_MoveBkwd(ByVal Axis As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        If (ECC_controlContinousBkwd(ECC_Handle, Axis, 1, 1) = NCB_Ok) Then
            ECC_MoveType = 3
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_MoveBkwd!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蛛懈ｭ｢蜃ｦ逅・
    ' /// </summary>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_Stop(ByVal Axis As Integer) As Boolean
        Dim ecc_ret As Integer
        On Error GoTo Err
        IO_Error = 0

        ' With ECC_MoveType 0 no Case matches, so ecc_ret keeps its initial Integer value of 0 and
        ' the outcome depends on how that compares with NCB_Ok.
        Select Case ECC_MoveType
            Case 1
                ecc_ret = ECC_controlMove(ECC_Handle, Axis, 0, 1)
            Case 2
                ecc_ret = ECC_controlContinousFwd(ECC_Handle, Axis, 0, 1)
            Case 3
                ecc_ret = ECC_controlContinousBkwd(ECC_Handle, Axis, 0, 1)
        End Select 'Case (ECC_MoveType)

        ' Clearing the type to 0 on success means a second call finds no matching case.
        If (ecc_ret = NCB_Ok) Then
            ECC_MoveType = 0
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_Stop!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 1 STEP 遘ｻ蜍輔Δ繝ｼ繝・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <param name="StepDir">譁ｹ蜷問/param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_SingleStep(ByVal Axis As Integer, ByVal StepDir As Boolean) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' StepDir is passed unchanged as the direction of a single step; ECC_MoveType is not
        ' touched.
        If (ECC_setSingleStep(ECC_Handle, Axis, StepDir) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_SingleStep!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蜻ｨ豕｢謨ｰ蜿門ｾ・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <param name="GetmHz">蜻ｨ豕｢謨ｰ(mHz)</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_GetFrequency(ByVal Axis As Integer, ByRef GetmHz As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' In this class, a last argument of 0 reads the value into the ByRef parameter, while the
        ' setter below passes 1 to write it.
        If (ECC_controlFrequency(ECC_Handle, Axis, GetmHz, 0) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_GetFrequency!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蜻ｨ豕｢謨ｰ險ｭ螳・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <param name="SetmHz">蜻ｨ豕｢謨ｰ(mHz)</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_SetFrequency(ByVal Axis As Integer, ByVal SetmHz As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' The value is passed as given, with no range check here.
        If (ECC_controlFrequency(ECC_Handle, Axis, SetmHz, 1) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_SetFrequency!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 髮ｻ蜴牙､蛟､蜿門ｾ・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <param name="GetmVolt">髮ｻ蜴牙､(mV)</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_GetAmplitude(ByVal Axis As Integer, ByRef GetmVolt As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        If (ECC_controlAmplitude(ECC_Handle, Axis, GetmVolt, 0) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_GetAmplitude!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 髮ｻ蜴狗､蛟､險ｭ螳・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ逡ｪ蜿ｷ</param>
    ' /// <param name="SetmVolt">髮ｻ蜴狗､(mV)</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_SetAmplitude(ByVal Axis As Integer, ByVal SetmVolt As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        If (ECC_controlAmplitude(ECC_Handle, Axis, SetmVolt, 1) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_SetAmplitude!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 迴ｾ蝨ｨ菴咲ｽｮ(nm)隱ｭ霎ｼ・・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ謨ｰ</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_GetPosition(ByVal Axis As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' The reading is stored in the ECC_Position cache through ByRef copy-back rather than
        ' returned; callers read ECC_Position(Axis) afterwards.
        If (ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(Axis)) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_GetPosition!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function


    ' /// <summary>
    ' /// 蜴溽せ菴咲ｽｮ(nm)隱ｭ霎ｼ・・
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ謨ｰ</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_GetReference(ByVal Axis As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0

        ' The reference position is read only when the flag equals ECC_True; otherwise
        ' ECC_Reference(Axis) keeps its earlier value and the function still returns True.
        If (ECC_getStatusReference(ECC_Handle, Axis, ECC_ReferenceFlg(Axis)) = NCB_Ok) Then
            If ECC_ReferenceFlg(Axis) = ECC_True Then
                If ECC_getReferencePosition(ECC_Handle, Axis, ECC_Reference(Axis)) Then GoTo Err
            End If
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_GetReference!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蜴溽せ蜀崎ｨｭ螳壼・逅・- 蜴溽せ菴咲ｽｮ縺ｸ縺ｮ遘ｻ蜍戊ｩｦ陦梧凾蛯吶∴縺ｦ縺翫¥縺薙→
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ謨ｰ</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_setReset(ByVal Axis As Integer) As Boolean
        On Error GoTo Err

        IO_Error = 0
        ' Calls the driver function of the same name through the ECC_Function qualifier, which
        ' avoids resolving to this method again.
        If (ECC_Function.ECC_setReset(ECC_Handle, Axis) = NCB_Ok) Then
            Return True
        End If
Err:
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_GetPosition!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ' /// <summary>
    ' /// 蜴溽せ蠕ｩ蟶ｰ蜃ｦ逅・- 蜴溽せ菴咲ｽｮ縺ｸ遘ｻ蜍輔＠縲・極蜒抵ｼ・・蠕後・鬟溽衍蛟､縺ｫ蜈･繧翫・L・丈ｻ･髯阪↓蠕崎ｿ比ｸ願ｩｦ陦後＠蜴溽せ蛛懈ｭ｢菴咲ｽｮ縺ｸ遘ｻ蜍墓凾縺ｫP0迥ｶ諷九→縺ｫ縺上◆繧√↓蠕檎ｧｻ蜍輔・P0隗｣髯､蠕後↓陦後≧
    ' /// </summary>
    ' /// <param name="Axis">闔ｸ謨ｰ</param>
    ' /// <returns>蜿門ｾ暦ｼ啜OK:true NG:false</returns>
    Public Function ECC_ReturnOrigin(ByVal Axis As Integer) As Boolean
        On Error GoTo Err

        Dim Data As Integer
        Dim Position As Integer

        IO_Error = 0

        ' Returning to the origin first disables any target move, resets and turns auto reset on,
        ' searches forward and then backward for the reference flag, moves to position 0 and
        ' finally turns auto reset off.
        If (ECC_controlMove(ECC_Handle, Axis, 0, 1) = NCB_Ok) Then
            If (ECC_Function.ECC_setReset(ECC_Handle, Axis) = NCB_Ok) Then
                If (ECC_controlAutoReset(ECC_Handle, Axis, 1, 1) = NCB_Ok) Then
                    ' These calls return a code; VB treats any nonzero value as True, so any code
                    ' other than zero takes the Err path.
                    If ECC_controlContinousFwd(ECC_Handle, Axis, 1, 1) Then GoTo Err
                    ECC_MoveType = 2
                    Thread.Sleep(ECC_SLEEP)
                    WR_Doing = True
                    ' The forward search ends on a stop request, idle or pending status, forward
                    ' end of travel or the reference flag reading ECC_True, and it updates the
                    ' position label on each pass.
                    While True
                        Application.DoEvents()
                        If WR_Move_Stp Then Exit While
                        If ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(Axis)) Then GoTo Err
                        AxisCtlForm.Label_Position(Axis).Text = ECC_Position(Axis) / 1000
                        If ECC_getStatusMoving(ECC_Handle, Axis, ECC_MoveStatus(Axis)) Then GoTo Err
                        If ECC_MoveStatus(Axis) = ECC_Idle OrElse ECC_MoveStatus(Axis) = ECC_Pending Then Exit While
                        If ECC_getStatusEotFwd(ECC_Handle, Axis, Data) Then GoTo Err
                        If Data = ECC_True Then Exit While
                        If ECC_getStatusReference(ECC_Handle, Axis, ECC_ReferenceFlg(Axis)) Then GoTo Err
                        If ECC_ReferenceFlg(Axis) = ECC_True Then Exit While
                    End While
                    WR_Doing = False
                    ' The forward drive is stopped explicitly whichever condition ended the loop;
                    ' unless a stop was requested, the backward search always follows.
                    If (ECC_controlContinousFwd(ECC_Handle, Axis, 0, 1) = NCB_Ok) Then
                        If Not WR_Move_Stp Then
                            ' ECC_MoveType is set to 3 so that the Err path stops the backward
                            ' drive if a later call fails.
                            If ECC_controlContinousBkwd(ECC_Handle, Axis, 1, 1) Then GoTo Err
                            ECC_MoveType = 3
                            Thread.Sleep(ECC_SLEEP)
                            WR_Doing = True
                            ' In the backward search, pending status and backward end of travel
                            ' each show an EOT message and end the loop, while idle ends it
                            ' silently.
                            While True
                                Application.DoEvents()
                                If WR_Move_Stp Then Exit While
                                If ECC_Function.ECC_getPosition(ECC_Handle, Axis, ECC_Position(Axis)) Then GoTo Err
                                AxisCtlForm.Label_Position(Axis).Text = ECC_Position(Axis) / 1000
                                If ECC_getStatusMoving(ECC_Handle, Axis, ECC_MoveStatus(Axis)) Then GoTo Err
                                If ECC_MoveStatus(Axis) = ECC_Idle Then Exit While
                                If ECC_MoveStatus(Axis) = ECC_Pending Then
                                    If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_ReturnOrigin (EOT found)", My.Application.Info.Title, _
                                                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit While
                                End If
                                If ECC_getStatusEotBkwd(ECC_Handle, Axis, Data) Then GoTo Err
                                If Data = ECC_True Then
                                    If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_ReturnOrigin (EOT found)", My.Application.Info.Title, _
                                                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit While
                                End If
                                If ECC_getStatusReference(ECC_Handle, Axis, ECC_ReferenceFlg(Axis)) Then GoTo Err
                                If ECC_ReferenceFlg(Axis) = ECC_True Then Exit While
                            End While
                            WR_Doing = False
                            ' WR_Doing is cleared before the drive stops, so other code sees no
                            ' wait in progress during the final target move.
                            If ECC_controlContinousBkwd(ECC_Handle, Axis, 0, 1) Then GoTo Err
                            If Not WR_Move_Stp Then
                                ' If the reference was not found, only a message is shown; the
                                ' code still goes on to turn auto reset off and can return True.
                                If Not ECC_ReferenceFlg(Axis) = ECC_True Then
                                    If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_ReturnOrigin (reference not found)", My.Application.Info.Title, _
                                                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Else
                                    ' Position is never assigned, so it keeps its Integer default
                                    ' of 0: the axis is sent to 0 and the window becomes
                                    ' -InPosition to +InPosition.
                                    If (ECC_controlTargetPosition(ECC_Handle, Axis, Position, 1)) Then GoTo Err
                                    ECC_d_TargetPosition = Position
                                    ECC_d_InposiMin = ECC_d_TargetPosition - InPosition
                                    ECC_d_InposiMax = ECC_d_TargetPosition + InPosition
                                    If (ECC_controlMove(ECC_Handle, Axis, 1, 1)) Then GoTo Err
                                    ECC_MoveType = 1
                                    Thread.Sleep(ECC_SLEEP)
                                    ' A failed ECC_WaitStop only shows a message and does not
                                    ' change this function's result.
                                    If Not ECC_WaitStop(Axis) Then If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_ReturnOrigin (Move)", My.Application.Info.Title, _
                                                             MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                        End If
                        ' Auto reset is turned off on every non-error path, and the result depends
                        ' only on this final call.
                        If (ECC_controlAutoReset(ECC_Handle, Axis, 0, 1) = NCB_Ok) Then
                            Return True
                        End If
                    End If
                End If
            End If
        End If
Err:
        ' On error, any motion this method started is stopped and auto reset is turned off, and
        ' neither call's result is checked.
        If ECC_MoveType <> 0 Then ECC_Stop(Axis)
        ECC_controlAutoReset(ECC_Handle, Axis, 0, 1)
        IO_Error = -3
        If ECC_DispMsg Then MessageBox.Show("Error occured in ECC_ReturnOrigin!", My.Application.Info.Title, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function
End Class
