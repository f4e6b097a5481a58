Option Explicit On

Friend Class HIT8

Enum HIT_8Type
    HIT_8 = 2
End Enum

Const MaxAxis As Short = 8
    
Dim MarkKind As Short
    
Private Sub Class_Initialize_Renamed()
    
    MarkKind = 2
    
End Sub

Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
End Sub

Public Property MarkType() As HIT_8Type
    Get
        MarkType = MarkKind
    End Get
    Set(ByVal Value As HIT_8Type)
        MarkKind = Value
    End Set
End Property

'原点復帰実行
Function ReturnOrigin(ByRef Axis As Short) As String
    Dim acmd(MaxAxis) As String
    Dim ret As String
    Dim cnt As Short
    
    ret = ""

    '原点復帰コード
    acmd(Axis) = "1"

    For cnt = 1 To MaxAxis
        ret = ret & acmd(cnt)
        If cnt <> MaxAxis Then ret = ret & ","
    Next

    ReturnOrigin = "H:" & ret

End Function

'相対移動量データセット
Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer) As String
    Dim acmd(MaxAxis) As String
    Dim ret As String
    Dim cnt As Short

    ret = ""

    acmd(Axis) = GetAxisDir(Value1) & Math.Abs(Value1)

    For cnt = 1 To MaxAxis
        ret = ret & acmd(cnt)
        If cnt <> MaxAxis Then ret = ret & ","
    Next

    MoveRelativity = "M:" & ret

End Function
  
'絶対移動量データセット
Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer) As String
    Dim acmd(MaxAxis) As String
    Dim ret As String
    Dim cnt As Short

    ret = ""

    '絶対移動コード
    acmd(Axis) = GetAxisDir(Value1) & Math.Abs(Value1)

    For cnt = 1 To MaxAxis
        ret = ret & acmd(cnt)
        If cnt <> MaxAxis Then ret = ret & ","
    Next

    MoveAbsolutely = "A:" & ret

End Function

'移動実行
Function Go() As String
    Go = "G:"
End Function
    
'論理原点にテーブルをセットする
Function ReturnLogicalOrigin(ByRef Axis As Short) As String
    Dim acmd(MaxAxis) As String
    Dim ret As String
    Dim cnt As Short

    ret = ""

    '原点復帰コード
    acmd(Axis) = "1"

    For cnt = 1 To MaxAxis
        ret = ret & acmd(cnt)
        If cnt <> MaxAxis Then ret = ret & ","
    Next

    ReturnLogicalOrigin = "R:" & ret

End Function
    
'ステージ非常停止
Function StopStageEmergency() As String
    StopStageEmergency = "L:E"
End Function
    
'ステージ停止
Function StopStage(ByRef Axis As Short) As String
    Dim acmd(MaxAxis) As String
    Dim ret As String
    Dim cnt As Short

    ret = ""

    acmd(Axis) = "1"

    For cnt = 1 To MaxAxis
        ret = ret & acmd(cnt)
        If cnt <> MaxAxis Then ret = ret & ","
    Next

    StopStage = "L:" & ret
    
End Function

'分割数の変更
Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
    Dim acmd(MaxAxis) As String
    Dim ret As String
    Dim cnt As Short

    ret = ""

    acmd(Axis) = CStr(DivNum)

    For cnt = 1 To MaxAxis
        ret = ret & acmd(cnt)
        If cnt <> MaxAxis Then ret = ret & ","
    Next

    DivisionCount = "S:" & ret

End Function
    
'シーケンサステータス
Function StatusQ() As String
    StatusQ = "Q:"
End Function
    
'ﾏｼﾝ状態検出
Function Status2() As String
    Status2 = "!:"
End Function
    
Function Status3() As String
    Status3 = "Q:S"
End Function
    
'内部情報読込み
Function InsideInformation(ByRef Func As Mark204.xInsideInformation, Optional ByRef Axis As Short = 1) As String
    
    Select Case Func
        Case Mark204.xInsideInformation.FirmVersion
            InsideInformation = "?:V"
        Case Mark204.xInsideInformation.FirmRevision
            InsideInformation = "?:-"
        Case Mark204.xInsideInformation.Version
            InsideInformation = "?:P"
        Case Mark204.xInsideInformation.System
            InsideInformation = "?:S"
        Case Mark204.xInsideInformation.Dpp
            InsideInformation = "?:D" & CStr(Axis)
        Case Mark204.xInsideInformation.Bpp
            InsideInformation = "?:B" & CStr(Axis)
        Case Mark204.xInsideInformation.Divnum
            InsideInformation = "?:N"
        Case Mark204.xInsideInformation.Zmode
            InsideInformation = "?:Z"
        Case Mark204.xInsideInformation.EndLengthNo
            InsideInformation = "?:L"
        Case Else
            InsideInformation = ""
    End Select

End Function

'入力ポート状態検出
Function InputIO() As String
    InputIO = "I:"
End Function
    
'出力ポート設定
Function OutputIO(ByRef OutData As Short) As String
    If (OutData < 0) Or (OutData > 15) Then
        OutputIO = "O:0"
        Exit Function
    End If

    OutputIO = "O:" & CStr(OutData)

End Function
    
'ﾘﾓｰﾄ運転信号
Function RemoteControl(ByRef Func As Mark204.ProgramFunction, Optional ByRef PgNumber As Mark204.ProgramNo = Mark204.ProgramNo.Number1) As String
    Select Case Func
        Case Mark204.ProgramFunction.Program 'ﾌﾟﾛｸﾞﾗﾑを選択したとき
            RemoteControl = "P:P" & CStr(PgNumber)
        Case Mark204.ProgramFunction.StartMark 'ﾌﾟﾛｸﾞﾗﾑを実行したとき
            RemoteControl = "P:S"
        Case Mark204.ProgramFunction.Emergency '緊急停止したとき
            RemoteControl = "P:E"
        Case Mark204.ProgramFunction.U_0 '動作停止したとき
            RemoteControl = "P:U0"
        Case Mark204.ProgramFunction.U_1 '動作再開したとき
            RemoteControl = "P:U1"
        Case Else
            RemoteControl = ""
    End Select
End Function

'HIT-Logic運転
Function Fcommand(ByRef Func As Mark204.FcmdFunction, ByRef Load As Mark204.LoadDir, ByRef PgNumber As Mark204.ProgramNo) As String
    
    Select Case Func
        Case Mark204.FcmdFunction.Program               'パターンプログラムファイル指定
            If Load = Mark204.LoadDir.UpLoad Then
                Fcommand = "F:P" & CStr(PgNumber) & "U"
            Else
                Fcommand = "F:P" & CStr(PgNumber) & "D"
            End If
        Case Mark204.FcmdFunction.Param                 'マーク用パラメータファイル指定
            If Load = Mark204.LoadDir.UpLoad Then
                Fcommand = "F:MU"
            Else
                Fcommand = "F:MD"
            End If
        Case Else
            Fcommand = ""
    End Select

End Function

'ｵﾝﾗｲﾝ/ｵﾌﾗｲﾝ切換
Function ChangeMode(ByRef Mode As Short) As String
    
    Select Case Mode
        Case 0     'ｵﾌﾗｲﾝﾓｰﾄﾞにする
            ChangeMode = "Z:0"
        Case 1     'ｵﾝﾗｲﾝﾓｰﾄﾞにする
            ChangeMode = "Z:1"
        Case Else
            ChangeMode = ""
    End Select

End Function
    
'速度データセット
Function SetSpeed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer) As String

    SetSpeed = "D:" & CStr(Axis) & "," & CStr(Math.Abs(Slow1)) & "," & CStr(Math.Abs(Fast1)) & "," & CStr(Math.Abs(Rate1))

End Function
    
'現在値の結果取得を行う
Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
    Get_Coordinate_Value = in8Get_HITCoordinate_Value(Qstatus, Axes)
End Function
    
'現在値の状態を取得を行う
Function Get_Stage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
    Get_Stage_ReadyBusy = in8Get_HITStage_ReadyBusy(Status, Axes)
End Function
    
'現在値・状態を取得を行う
Function Get_Stage_Status(ByVal Qstatus As String, ByVal Axes As Short) As String
    Get_Stage_Status = in8Get_SlaveStatus_Value(Qstatus, Axes)
End Function

End Class
