' Builds the command text for a three-axis stage controller and passes reply parsing to mdlMarkCOM
' helpers. Most per-axis commands fill a 1-based string array at the chosen axis only. They then
' join slots 1 to 3 with commas, so the other axes stay empty, and add a short prefix such as "H:"
' or "M:". The class sends nothing itself: callers transmit the returned text and give replies to
' the Get_ functions. MarkKind is the only state kept; the constructor sets it and MarkType reads
' or replaces it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class EVNODOR_103
    ''' <summary>
    ''' Each Buf2(MaxAxis) array has indices 0 to 3, so an Axis value outside that range raises an
    ''' index error when the slot is assigned.
    ''' </summary>
    Const MaxAxis As Short = 3 '軸数
    Private MarkKind As Short 'EVNODOR-103 = 3

    'イニシャライジング
    Private Sub Class_Initialize_Renamed()

        ' The constructor always starts the type at EVNODOR_103 (3); only the MarkType setter changes
        ' it.
        MarkKind = EVNODOR_103Type.EVNODOR_103

    End Sub
    '初期化
    '
    ' EVNODOR-103 = 3
    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    '機種タイプを選択する
    Public Property MarkType() As EVNODOR_103Type
        Get

            MarkType = MarkKind

        End Get
        Set(ByVal Value As EVNODOR_103Type)

            ' The setter stores whatever value is passed, with no range check.
            MarkKind = Value

        End Set
    End Property

    '原点復帰コマンド
    Function ReturnOrigin(ByRef Axis As Short) As String
        Dim Buf1 As String
        Dim Buf2(MaxAxis) As String
        Dim i As Short
        ' Slots that are never assigned stay Nothing and join as empty text. For example, Axis 2
        ' fills only Buf2(2), the loop gives ",1," and the result is "H:,1,".
        Buf2(Axis) = "1"
        For i = 1 To MaxAxis
            Buf1 = Buf1 & Buf2(i)
            ' A comma follows every slot but the last, so the joined text always has exactly two
            ' commas, one between each pair of the three axis fields.
            If i = MaxAxis Then
            Else
                Buf1 = Buf1 & ","
            End If
        Next i

        ReturnOrigin = "H:" & Buf1

    End Function

    '相対位置にMove
    Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer) As String
        Dim Buf1 As String
        Dim Buf2(MaxAxis) As String
        Dim i As Short

        ' The slot holds the text from mdlMarkCOM.GetAxisDir for Value1, followed by the
        ' magnitude. For example, Axis 1 with Value1 -500 puts GetAxisDir(-500) & "500" in the
        ' first field, before ",,".
        Buf2(Axis) = mdlMarkCOM.GetAxisDir(Value1) & Math.Abs(Value1)
        For i = 1 To MaxAxis
            Buf1 = Buf1 & Buf2(i)
            If i = MaxAxis Then
            Else
                Buf1 = Buf1 & ","
            End If
        Next i

        ' MoveAbsolutely builds its field the same way, so only this "M:" prefix and its "A:"
        ' prefix tell relative and absolute moves apart.
        MoveRelativity = "M:" & Buf1

    End Function
    '絶対位置にMove
    Function MoveAbsolutely(ByRef Axis As Short, ByRef Value1 As Integer) As String
        Dim Buf1 As String
        Dim Buf2(MaxAxis) As String
        Dim i As Short

        Buf2(Axis) = mdlMarkCOM.GetAxisDir(Value1) & Math.Abs(Value1)
        For i = 1 To MaxAxis
            Buf1 = Buf1 & Buf2(i)
            If i = MaxAxis Then
            Else
                Buf1 = Buf1 & ","
            End If
        Next i

        MoveAbsolutely = "A:" & Buf1

    End Function
    'GO移動コマンド
    Function Go() As String

        Go = "G:"

    End Function
    '論理原点復帰コマンド
    Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        Dim Buf1 As String
        Dim Buf2(MaxAxis) As String
        Dim i As Short

        Buf2(Axis) = "1"
        For i = 1 To MaxAxis
            Buf1 = Buf1 & Buf2(i)
            If i = MaxAxis Then
            Else
                Buf1 = Buf1 & ","
            End If
        Next i

        ' Uses the same one-flag-per-axis layout as ReturnOrigin and StopStage, with the prefix
        ' "R:".
        ReturnLogicalOrigin = "R:" & Buf1

    End Function
    '非常停止コマンド
    Function StopStageEmergency() As String

        ' Carries no axis fields, unlike StopStage, which sends "L:" followed by per-axis flags.
        StopStageEmergency = "L:E"

    End Function
    '減速停止コマンド
    Function StopStage(ByRef Axis As Short) As String
        Dim Buf1 As String
        Dim Buf2(MaxAxis) As String
        Dim i As Short

        Buf2(Axis) = "1"
        For i = 1 To MaxAxis
            Buf1 = Buf1 & Buf2(i)
            If i = MaxAxis Then
            Else
                Buf1 = Buf1 & ","
            End If
        Next i

        StopStage = "L:" & Buf1

    End Function
    '細分化設定コマンド
    Function DivisionCount(ByRef Axis As Short, ByRef DivNum As Short) As String
        '   既に設定済みの場合は通信不能になります
        '   先に電源を切り直す必要あり
        Dim Buf1 As String
        Dim Buf2(MaxAxis) As String
        Dim i As Short

        ' With Option Strict Off, DivNum is converted to text implicitly. For example, Axis 3 with
        ' DivNum 8 gives "S:,,8".
        Buf2(Axis) = DivNum
        For i = 1 To MaxAxis
            Buf1 = Buf1 & Buf2(i)
            If i = MaxAxis Then
            Else
                Buf1 = Buf1 & ","
            End If
        Next i

        DivisionCount = "S:" & Buf1

    End Function
    'ステ－タス回答要求
    Function StatusQ() As String

        StatusQ = "Q:"

    End Function
    'ｽﾃｲﾀｽ要求２
    Function Status2() As String

        Status2 = "!:"

    End Function
    'ｽﾃｲﾀｽ要求3
    Function Status3() As String

        Status3 = "Q:S"

    End Function
    'Insideコマンド実行
    Function InsideInformation(ByRef Func As Mark204.xInsideInformation, Optional ByRef Axis As Short = 1) As String
        Dim Buf As String
        ' Only the D and B queries append the axis number. With the default Axis 1, xGetdiv gives
        ' "?:D1". Any value not listed returns an empty string, which the caller receives
        ' unchanged.
        Select Case Func
            Case Mark204.xInsideInformation.xVersion
                Buf = "?:V"
            Case Mark204.xInsideInformation.xClearError
                Buf = "?:-"
            Case Mark204.xInsideInformation.xGetCurPosition
                Buf = "?:P"
            Case Mark204.xInsideInformation.xEchoRequest
                Buf = "?:S"
            Case Mark204.xInsideInformation.xGetdiv
                Buf = "?:D" & Axis
            Case Mark204.xInsideInformation.xGetBackLash
                Buf = "?:B" & Axis
            Case Mark204.xInsideInformation.xGetLSfunc
                Buf = "?:N"
            Case Mark204.xInsideInformation.xGetElectronicGear
                Buf = "?:Z"
            Case Mark204.xInsideInformation.xGetLSlevel
                Buf = "?:L"
            Case Else
                Buf = ""
        End Select
        InsideInformation = Buf
    End Function
    'パラレルコマンド入力
    Function InputIO() As String

        InputIO = "I:"

    End Function
    'パラレルコマンド出力
    Function OutputIO(ByRef OutData As Short) As String

        ' Values outside 0 to 15 are sent as "O:0", so the output field stays within four bits.
        ' For example, 9 gives "O:9" and 20 gives "O:0".
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"
        Else
            OutputIO = "O:" & OutData
        End If

    End Function
    'パソコンリモート操作
    '　HITTOOL01共用
    Function RemoteControl(ByRef Func As Mark204.ProgramFunction, Optional ByRef PgNumber As Mark204.ProgramNo = Mark204.ProgramNo.Number1) As String
        Dim Buf As String
        Select Case Func
            Case Mark204.ProgramFunction.xPlay
                ' Only xPlay carries the program number; the other functions send fixed text and
                ' ignore PgNumber.
                Buf = "P:P" & PgNumber
            Case Mark204.ProgramFunction.xSpeedPlay
                Buf = "P:S"
            Case Mark204.ProgramFunction.xPlayStop
                Buf = "P:E"
            Case Mark204.ProgramFunction.xUnitL
                Buf = "P:U0"
            Case Mark204.ProgramFunction.xUnitH
                Buf = "P:U1"

            Case Else
                Buf = ""
        End Select
        RemoteControl = Buf
    End Function
    'Fコマンドデータロード
    '　HITTOOL01のみ


    Function Fcommand(ByRef [Func] As Mark204.FcmdFunction, ByRef Load As Mark204.LoadDir, ByRef PgNumber As Mark204.ProgramNo) As String
        Dim Buf As String
        Select Case [Func]
            Case Mark204.FcmdFunction.xProgramAll
                ' Only UpLoad selects the "U" suffix; any other LoadDir value falls through to the
                ' download form "D".
                If (Load = Mark204.LoadDir.UpLoad) Then
                    Buf = "F:P" & PgNumber & "U"
                Else
                    Buf = "F:P" & PgNumber & "D"
                End If
            Case Mark204.FcmdFunction.xMachineData
                If (Load = Mark204.LoadDir.UpLoad) Then
                    Buf = "F:MU"
                Else
                    Buf = "F:MD"
                End If
            Case Else
                Buf = ""
        End Select

        Fcommand = Buf

    End Function
    'モード切換
    Function ChangeMode(ByRef Mode As Short) As String
        ' Only modes 0 and 1 produce a command; any other number returns an empty string.
        Select Case Mode
            Case 0
                ChangeMode = "Z:0"
            Case 1
                ChangeMode = "Z:1"
            Case Else
                ChangeMode = ""
        End Select
    End Function

    Function SetSpeed(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer) As String
        ' The axis is given as a number, not as a comma slot, and Math.Abs drops every sign. For
        ' example, Axis 2 with -100, 2000, 50 gives "D:2,100,2000,50".
        SetSpeed = "D:" & Axis & "," & Math.Abs(Slow1) & "," & Math.Abs(Fast1) & "," & Math.Abs(Rate1)

    End Function

    'ｽﾃｲﾀｽ数値データを取得する
    Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        ' The reply string and axis index go to mdlMarkCOM unchanged, and whatever it returns is
        ' passed straight back. The two functions below follow the same pattern.
        Get_Coordinate_Value = mdlMarkCOM.in8Get_HITCoordinate_Value(Qstatus, Axes)
    End Function

    'HIT-03 ステージステータス取得する
    Function Get_Stage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Get_Stage_ReadyBusy = mdlMarkCOM.in8Get_HITStage_ReadyBusy(Status, Axes)
    End Function

    'ステージステータス
    Function Get_Stage_Status(ByVal Qstatus As String, ByVal Axes As Short) As String
        Get_Stage_Status = mdlMarkCOM.in8Get_SlaveStatus_Value(Qstatus, Axes)
    End Function

    'コマンドタイプ
    Enum EVNODOR_103Type
        ''' <summary>
        ''' The enum has this single member, which is the value the constructor assigns to MarkKind.
        ''' </summary>
        EVNODOR_103 = 3
    End Enum
End Class
