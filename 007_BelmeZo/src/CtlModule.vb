Option Strict Off
Option Explicit On
''' <summary>
''' Link test, memory-switch buffer and the wait loops the forms call (std_/Wait_/…MemorySwitch),
''' through SGobj and the SGWrite/SGRead of StdModule.
''' </summary>
Module CtlModule

    Public Const MSHSC As Short = 88

    ''' <summary>Controller ids as the forms name them (the same numbers as StdModule's m… constants).</summary>
    Public Enum ctlName
        PK_202SP = 1
        PK_202AM = 2
        SHOT_PK204SP = 3
        SHOT_PK204COM = 4
        SHOT_PK204S = 5
        PK_204 = 6
        PK204II = 7
        PK_501 = 11
        PK_502 = 12
        PK_503 = 13
        Fine_501 = 19
        Fine_502 = 20
        Fine_503 = 21
        FINE_01 = 22
        ML_302 = 23
        ML_304S = 24
        SHOT_AM02 = 25
        PK_AID_02 = 28
        SHOT_702 = 29
        Fine_01G = 30
        PD_MID = 41
        SHOT_702H = 42
        TORVORIO_02A = 45
    End Enum

    ''' <summary>Models the memory-switch tables name; only SHOT202AM has an id in this program.</summary>
    Public Enum eControllerModel
        SHOT202AM = 25
        SHOT202AD = 101
        KM101B = 102
        KM50B = 103
    End Enum

    ''' <summary>OpenClose(axis) values: 1 = differential stage.</summary>
    Public Enum wState
        oState_0 = 0
        oState_1 = 1
    End Enum

    Public WR_Doing As Boolean      'Wait_ループ実行中
    Public WR_Stp As Boolean        'Stpキー登録フラグ
    Public WR_Move_Stp As Boolean   '移動中断登録フラグ
    Public Timer2Count As Integer   'MainForm.Timer2の起動回数(1秒毎)
    Public CmdTimOut As Integer     'コマンド発令用のタイムアウト(秒)
    Public StpTimOut As Integer     '停止確認用のタイムアウト(秒)
    Public AxisCtl_Flg As Boolean   'ステージ制御画面表示中
    Public Act_Flg As Boolean       '動作中フラグ
    Public MS_Data(MSHSC) As Integer    'メモリスイッチのバッファ
    Public MemorySwitchCount As Short

    ''' <summary>
    ''' Link test: asks the device name and checks the model's name in the reply.
    ''' </summary>
    Function std_ConnectTest(ByRef tNum As Short) As Boolean
        Dim Wbuf As String = ""
        On Error GoTo L1
        TestDialog.ProgressBar.Value = 3
        If SGWrite(SGobj.InsideInformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter) = False Then GoTo L1
        TestDialog.ProgressBar.Value = 5
        If SGRead(Wbuf, 0, False) = False Then GoTo L1
        TestDialog.ProgressBar.Value = 8
        std_ConnectTest = InStr(UCase(Wbuf), "TORVORIO-02") <> 0
        Exit Function
L1:
        std_ConnectTest = False
    End Function

    ''' <summary>
    ''' True for a model with stored speed/division settings and absolute moves (IAxes then uses
    ''' MoveAbsolutely, DivisionCount, …); the TORVORIO-02A is a basic model: relative moves only.
    ''' </summary>
    Function Check_StageType(ByRef st As Short) As Boolean
        Check_StageType = st <> ctlName.TORVORIO_02A
    End Function

    ''' <summary>
    ''' Speed table (D:) for one axis (1, 2) or both (0); the reply must hold OK.
    ''' </summary>
    Function std_SetSpeed(ByVal Axis As Short, ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200) As Boolean
        Dim Rbuf As String = ""
        Dim range As Integer = Axis
        On Error GoTo L0
        If Check_2Act() = False Then Exit Function
        If SGWrite(SGobj.SetSpeed(range, S1, F1, R1, S2, F2, R2) & Comm_Delimiter) = False Then GoTo L0
        If Mode_ACK Or Mode_102 Then
            If SGRead(Rbuf, 0, True) = False Then GoTo L0
            If InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0 Then GoTo L0
        End If
        Act_Flg = False
        std_SetSpeed = True
        Exit Function
L0:
        Act_Flg = False
        std_SetSpeed = False
    End Function

    ''' <summary>
    ''' Polls Q: until the axis is ready (status 3 = "R"); a release (WR_Move_Stp) sends the
    ''' emergency stop first. False on a failed exchange or after CmdTimOut seconds.
    ''' </summary>
    Function Wait_Ready(ByVal Axes As Short) As Boolean
        Dim Rbuf As String
        Dim k As Short
        On Error GoTo L1
        WR_Doing = True
        WR_Stp = False
        Timer2Count = 0
        MainForm.Timer2.Enabled = True
        Do While True
            System.Windows.Forms.Application.DoEvents()
            If WR_Stp Then
                Wait_Ready = True
                WR_Stp = False
                Exit Do
            End If
            If WR_Move_Stp Then
                WR_Move_Stp = False
                Rbuf = ""
                If SGWrite(SGobj.StopStageEmergency & Comm_Delimiter) = False Then GoTo L1
                If SGRead(Rbuf) = False Then GoTo L1
                If InStr(1, UCase(Rbuf), "OK", CompareMethod.Binary) = 0 Then GoTo L1
                WR_Stp = True
            End If
            Rbuf = ""
            If SGWrite(SGobj.StatusQ & Comm_Delimiter) = False Then GoTo L1
            If SGRead(Rbuf) = False Then GoTo L1
            For k = 1 To 2
                AxisCpos(k) = Val(SGobj.Get_Coordinate_Value(Rbuf, k))
            Next
            If AxisCtl_Flg Then AxisCtlForm.Disp_Cpos()
            If UCase(SGobj.Get_Stage_Status(Rbuf, 3)) = "R" Then
                Wait_Ready = True
                Exit Do
            End If
            If Timer2Count >= CmdTimOut Then
                If Langage Then
                    MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical)
                Else
                    MsgBox("Command is timeout.", MsgBoxStyle.Critical)
                End If
                GoTo L1
            End If
        Loop
        MainForm.Timer2.Enabled = False
        WR_Doing = False
        Exit Function
L1:
        MainForm.Timer2.Enabled = False
        Wait_Ready = False
        WR_Doing = False
    End Function

    ''' <summary>
    ''' Polls Q: until status 2 reports a normal stop ("K"); "L" (limit) or StpTimOut seconds give
    ''' False. StpTimOut 0 skips the check.
    ''' </summary>
    Function Wait_Stop() As Boolean
        Dim Rbuf As String
        Dim k As Short
        On Error GoTo L0
        If StpTimOut = 0 Then Return True
        WR_Doing = True
        Timer2Count = 0
        MainForm.Timer2.Enabled = True
        Do While True
            System.Windows.Forms.Application.DoEvents()
            Rbuf = ""
            If SGWrite(SGobj.StatusQ & Comm_Delimiter) = False Then GoTo L0
            If SGRead(Rbuf) = False Then GoTo L0
            For k = 1 To 2
                AxisCpos(k) = Val(SGobj.Get_Coordinate_Value(Rbuf, k))
            Next
            If AxisCtl_Flg Then AxisCtlForm.Disp_Cpos()
            Select Case UCase(SGobj.Get_Stage_Status(Rbuf, 2))
                Case "K"
                    MainForm.Timer2.Enabled = False
                    WR_Doing = False
                    Return True
                Case "L"
                    Exit Do
            End Select
            If Timer2Count >= StpTimOut Then
                If Langage Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical)
                End If
                Exit Do
            End If
        Loop
L0:
        MainForm.Timer2.Enabled = False
        Wait_Stop = False
        WR_Doing = False
    End Function

    ''' <summary>
    ''' One ?: query; returns the whole reply (with its delimiter), or "NG" when busy or on a failed
    ''' exchange.
    ''' </summary>
    Function std_InsideInformation(ByVal Func As Short, Optional ByVal Axis As Short = 1, Optional ByVal MemNumber As Short = 1) As String
        Dim Rbuf As String = ""
        std_InsideInformation = "NG"
        On Error GoTo L0
        If Check_2Act() = False Then Exit Function
        If SGWrite(SGobj.InsideInformation(Func, Axis) & Comm_Delimiter) = False Then GoTo L0
        If SGRead(Rbuf, 0, False) = False Then GoTo L0
        std_InsideInformation = Rbuf
L0:
        Act_Flg = False
    End Function

    Function Check_2Act() As Boolean
        If Act_Flg = True Then
            Check_2Act = False
        Else
            Act_Flg = True
            Check_2Act = True
        End If
    End Function

    Public Function ReadMemorySwitch(ByVal Index As Short) As Integer
        If Index < 1 Or Index > MSHSC Then Return 0
        ReadMemorySwitch = MS_Data(Index)
    End Function

    Public Sub WriteMemorySwitch(ByVal Index As Short, ByVal vNewValue As Integer)
        If Index < 1 Or Index > MSHSC Then Exit Sub
        MS_Data(Index) = vNewValue
        MemorySwitchCount = MemorySwitchCount + 1
    End Sub

    ''' <summary>
    ''' Upload: the TORVORIO-02A keeps no switch block; its setup is read item by item
    ''' (frmMemorySw.GetSetupTORVORIO02A), so here only the link is checked.
    ''' </summary>
    Public Function GetMemorySwitch() As Boolean
        If Controller <> ctlName.TORVORIO_02A Then Return False
        GetMemorySwitch = MainForm.SerialPort1.IsOpen
        MemorySwitchCount = 0
    End Function

    ''' <summary>
    ''' Download: the TORVORIO-02A setup is written item by item, only the items edited
    ''' (frmMemorySw.SetupNumberWrite).
    ''' </summary>
    Public Function SetMemorySwitch() As Boolean
        Dim w() As Boolean = frmMemorySw.SetupNumberWrite
        If Controller <> ctlName.TORVORIO_02A Then Return False
        SetMemorySwitch = frmMemorySw.SetSetupTORVORIO02A(w(1), w(2), w(3), w(4), w(5), w(6), w(7), w(8), w(9), w(10), w(11), w(12), w(13), w(14), w(15), w(16), w(17), w(18), w(19), w(20))
    End Function

    ''' <summary>The PDM-ID-02 has no command object here (only id 45 gets one).</summary>
    Public Function GetMemorySwitch_PDMID02() As Boolean
        Return False
    End Function

    Public Function SetMemorySwitch_PDMID02() As Boolean
        Return False
    End Function
End Module
