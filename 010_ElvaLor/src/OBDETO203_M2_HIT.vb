''' <summary>
''' Builds text command strings for a three-axis stage and its trigger, I/O and program functions;
''' nothing here sends or parses data except through the two status helpers at the end, which pass
''' their input on. Each command starts with a letter and colon, such as H:, M:, A:, D: or L:,
''' followed by axis and parameter fields. The older methods take AxisNumber3W values, write W or
''' the axis number, and turn bad input into a fixed default. The underscore-prefixed methods take
''' integer axis codes 0 to 7, build three comma-separated per-axis fields, and return an empty
''' string on any rejected input. The only instance state is MarkKind, so calls need no particular
''' order, and unit text comes from mdlCommon.UnitStr.
''' </summary>
Public Class OBDETO203_M2_HIT
    ''' <summary>
    ''' Sizes every per-axis array and bounds every per-axis loop, so the underscore methods always
    ''' build exactly three fields, indexed 0 to 2.
    ''' </summary>
    Const MaxAxis As Short = 3
    ''' <summary>
    ''' Backing store for MarkType; only the constructor path and the MarkType setter write it.
    ''' </summary>
    Dim MarkKind As Short

    Public Enum OBDETO203M2Type
        OBDETO203M2
    End Enum

    ''' <summary>
    ''' Axis codes for the older methods, which write the number straight after the prefix and use W
    ''' for AxisCW. The underscore methods take the same values as plain Integers and add codes
    ''' outside this enum: 4 selects C1 and C2, 5 selects C1 and C3, 6 selects C2 and C3, and 7
    ''' selects all three like AxisCW.
    ''' </summary>
    Public Enum AxisNumber3W
        AxisC1 = 1
        AxisC2 = 2
        AxisC3 = 3
        AxisCW = 0
    End Enum

    ''' <summary>
    ''' Single-axis codes 1 to 3; they serve as the accepted range in _SetSpeed2 and _OutputTrigger
    ''' and as the axis type for Get_Coordinate_Value.
    ''' </summary>
    Public Enum AxisNumber3
        AxisCn1 = 1
        AxisCn2 = 2
        AxisCn3 = 3
    End Enum

    ''' <summary>
    ''' Program number written after P:P by RemoteControl; the enum holds 1 and 2, whereas
    ''' _RemoteControl accepts 1 to 8 as a plain Integer.
    ''' </summary>
    Public Enum ProgramNo
        Number1 = 1
        Number2 = 2
    End Enum

    ''' <summary>
    ''' Compared with the Load argument of Fcommand: only 0 (UpLoad) gives the U suffix, and any
    ''' other value gives D.
    ''' </summary>
    Public Enum LoadDir
        UpLoad = 0
        DownLoad = 1
    End Enum

    ''' <summary>
    ''' Selects the branch in OutputTrigger; the members map in order to the letters T, P, S and M
    ''' after T:.
    ''' </summary>
    Public Enum TriggerFunction
        tTimer = 1
        tPulse = 2
        tStop = 3
        tOut = 4
    End Enum

    Public Enum FcmdFunction
        Program = 1
        MemorySW = 2
    End Enum

    ''' <summary>
    ''' Selector for RemoteControl; each value from 1 to &amp;HB maps to one fixed P: command, and
    ''' any other value yields an empty string.
    ''' </summary>
    Public Enum ProgramFunction
        Remote = &H1S
        Host = &H2S
        PgNumber = &H3S
        PgStart = &H4S
        PgEnd = &H5S
        PgPauseOn = &H6S
        PgPauseOff = &H7S
        PgCompNo = &H8S
        PgCompYes = &H9S
        TrgNo = &HAS
        TrgYes = &HBS
    End Enum


    Private Sub Class_Initialize()
        MarkKind = 0
    End Sub

    Public Sub New()
        MyBase.New()
        ' The constructor calls this so that the mark type starts as OBDETO203M2.
        Class_Initialize()
    End Sub

    ''' <summary>
    ''' The value is stored as a Short in MarkKind. The only defined member is OBDETO203M2 with value
    ''' 0, which the constructor sets.
    ''' </summary>
    Public Property MarkType() As OBDETO203M2Type
        Get
            MarkType = CType(MarkKind, OBDETO203M2Type)
        End Get
        Set(ByVal Value As OBDETO203M2Type)
            ' No check is made that the value is a defined member; whatever is stored is cast back
            ' unchanged by the getter.
            MarkKind = Value
        End Set
    End Property

    ''' <summary>
    ''' Older home command: AxisCW becomes H:W and any other value is written as its number, so
    ''' AxisC2 gives H:2. No range check is made here.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As AxisNumber3W) As String
        If Axis = AxisNumber3W.AxisCW Then
            ReturnOrigin = "H:W"
        Else
            ReturnOrigin = "H:" & Axis
        End If
    End Function
    '功能		：	ステージを原点復帰するコマンドを返します 
    '引数		：	 （入力）軸、原点検索モード
    '返り値    ：   ｛Ｈ：｝
    Public Function _ReturnOrigin(ByVal Axis As Integer, Optional ByVal OrgMode As Integer = -1) As String
        Dim sAxis(2) As Integer
        Const Str As String = "H:"

        Try
            ' Seeds the result with the prefix. Any Throw below discards it because the Catch
            ' returns an empty string, so callers test for an empty result rather than catching
            ' exceptions; the other underscore methods follow the same pattern.
            _ReturnOrigin = Str

            '// 軸指定がない場合
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '// 原点検索モード指定がない場合
            If OrgMode < -1 Or OrgMode > 4 Then
                Throw New Exception

            ElseIf OrgMode <> -1 Then
                _ReturnOrigin = _ReturnOrigin & OrgMode.ToString()

            End If

            '// 軸指定の軸パラメータを算出
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                sAxis(0) = 1
                sAxis(1) = 1
                sAxis(2) = 1
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                sAxis(0) = 1
            ElseIf Axis = AxisNumber3W.AxisC2 Then
                sAxis(1) = 1
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                sAxis(2) = 1
            ElseIf Axis = 4 Then
                sAxis(0) = 1
                sAxis(1) = 1
            ElseIf Axis = 5 Then
                sAxis(0) = 1
                sAxis(2) = 1
            ElseIf Axis = 6 Then
                sAxis(1) = 1
                sAxis(2) = 1
            End If

            '// コマンド作成
            _ReturnOrigin = _ReturnOrigin & sAxis(0).ToString() & "," & sAxis(1).ToString() & "," & sAxis(2).ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Older relative move: for AxisCW all four values are written, each as GetAxisDir text, then P
    ''' and its magnitude. For any other axis only Value1 is used, and value2 to value4 are ignored.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As AxisNumber3W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber3W.AxisCW Then
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) _
                       & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" _
                       & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            MoveRelativity = "M:" & Axis & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function
    '功能： 指定軸の位置を相対移動します
    '引数：	（入力）多軸の軸パラメータ
    '      （入力）	ステージの移動量
    Public Function _MoveRelativity(ByVal Axis As Integer, ByRef Value() As Double) As String
        ' strVal starts as three empty strings, so an unselected axis contributes nothing between
        ' its commas.
        Dim strVal() As String = {"", "", ""}
        Dim StrUnit(MaxAxis - 1) As String
        Dim StrDir(MaxAxis - 1) As String
        Dim Str As String = "M:"

        Try
            _MoveRelativity = Str

            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '座標・方向
            For i = 0 To (MaxAxis - 1)
                '//座標の方向を設定
                If Value(i) < 0 Then
                    ' Direction comes from the sign, and zero counts as +. The loop range-checks
                    ' all three values whether or not their axis is selected. Value therefore
                    ' needs at least three elements, and each entry must round to a magnitude of
                    ' at most 999999999. A shorter or Nothing array, or a value beyond Integer
                    ' range in CInt, throws inside the Try and yields an empty string.
                    StrDir(i) = "-"
                Else
                    StrDir(i) = "+"
                End If
                '//座標値を取得
                If Math.Abs(CInt(Value(i))) > 999999999 Then
                    '移動量をチェック
                    Throw New Exception
                End If

            Next

            ' Units stay empty for unselected axes; each selected axis takes its unit text from
            ' mdlCommon.UnitStr at the same index.
            StrUnit(0) = "" '軸単位の初期化
            StrUnit(1) = "" '軸単位の初期化
            StrUnit(2) = "" '軸単位の初期化

            ' Each branch blanks the directions of the axes it leaves out, so a deselected field
            ' becomes an empty slot. The written magnitude is the Double's own text: 12.5 stays
            ' 12.5, and the CInt rounding only affects the range check. Example: Axis 4 with Value
            ' {12, -3, 7} gives M:+, then UnitStr(0) and 12, a comma, -, then UnitStr(1) and 3,
            ' and a trailing comma.
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                'CH1とCH2、CH3指定
                strVal(0) = Math.Abs(Value(0)).ToString()
                strVal(1) = Math.Abs(Value(1)).ToString()
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)
                StrUnit(1) = mdlCommon.UnitStr(1)
                StrUnit(2) = mdlCommon.UnitStr(2)
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                '軸C1
                strVal(0) = Math.Abs(Value(0)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)

                StrDir(1) = ""
                StrDir(2) = ""

            ElseIf Axis = AxisNumber3W.AxisC2 Then
                '軸C2
                strVal(1) = Math.Abs(Value(1)).ToString()
                StrUnit(1) = mdlCommon.UnitStr(1)

                StrDir(0) = ""
                StrDir(2) = ""

            ElseIf Axis = AxisNumber3W.AxisC3 Then
                '軸C3
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(2) = mdlCommon.UnitStr(2)

                StrDir(0) = ""
                StrDir(1) = ""

            ElseIf Axis = 4 Then
                '軸C1とC2
                strVal(0) = Math.Abs(Value(0)).ToString()
                strVal(1) = Math.Abs(Value(1)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)
                StrUnit(1) = mdlCommon.UnitStr(1)

                StrDir(2) = ""

            ElseIf Axis = 5 Then
                '軸C1とC3
                strVal(0) = Math.Abs(Value(0)).ToString()
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)
                StrUnit(2) = mdlCommon.UnitStr(2)

                StrDir(1) = ""

            ElseIf Axis = 6 Then
                '軸C2とC3
                strVal(1) = Math.Abs(Value(1)).ToString()
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(1) = mdlCommon.UnitStr(1)
                StrUnit(2) = mdlCommon.UnitStr(2)

                StrDir(0) = ""
            End If
            '〈座標チェック結果〉
            _MoveRelativity = _MoveRelativity & StrDir(0) & StrUnit(0) & strVal(0) _
                & "," & StrDir(1) & StrUnit(1) & strVal(1) & "," & StrDir(2) & StrUnit(2) & strVal(2)

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Absolute counterpart of MoveRelativity with the A: prefix. It uses the same field layout,
    ''' and only Value1 is used unless the axis is AxisCW.
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As AxisNumber3W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber3W.AxisCW Then
            MoveAbsolutely = "A:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) _
                       & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" _
                       & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            MoveAbsolutely = "A:" & Axis & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function

    '説明：指定軸の位置を絶対移動します。
    '引数：	（入力）軸指定	
    '       （入力）絶対座標値	
    Public Function _MoveAbsolutely(ByVal Axis As Integer, ByRef Value() As Double) As String
        ' Builds A: commands by exactly the same steps as _MoveRelativity, so the same validation,
        ' empty-result cases and field layout apply to both.
        Dim strVal() As String = {"", "", ""}
        Dim StrUnit(MaxAxis - 1) As String
        Dim StrDir(MaxAxis - 1) As String
        Dim Str As String = "A:"

        Try
            _MoveAbsolutely = Str

            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '座標・方向
            For i = 0 To (MaxAxis - 1)
                '//座標の方向を設定
                If Value(i) < 0 Then
                    ' As in the relative move, zero counts as +, and all three values are
                    ' range-checked even for unselected axes.
                    StrDir(i) = "-"
                Else
                    StrDir(i) = "+"
                End If
                '//座標値を取得
                If Math.Abs(CInt(Value(i))) > 999999999 Then
                    '移動量をチェック
                    Throw New Exception
                End If

            Next

            StrUnit(0) = "" '軸単位の初期化
            StrUnit(1) = "" '軸単位の初期化
            StrUnit(2) = "" '軸単位の初期化

            ' Example: Axis 3 with Value {0, 0, -250} gives A:,,- followed by UnitStr(2) and 250.
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                'CH1とCH2、CH3指定
                strVal(0) = Math.Abs(Value(0)).ToString()
                strVal(1) = Math.Abs(Value(1)).ToString()
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)
                StrUnit(1) = mdlCommon.UnitStr(1)
                StrUnit(2) = mdlCommon.UnitStr(2)
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                '軸C1
                strVal(0) = Math.Abs(Value(0)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)

                StrDir(1) = ""
                StrDir(2) = ""

            ElseIf Axis = AxisNumber3W.AxisC2 Then
                '軸C2
                strVal(1) = Math.Abs(Value(1)).ToString()
                StrUnit(1) = mdlCommon.UnitStr(1)

                StrDir(0) = ""
                StrDir(2) = ""

            ElseIf Axis = AxisNumber3W.AxisC3 Then
                '軸C3
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(2) = mdlCommon.UnitStr(2)

                StrDir(0) = ""
                StrDir(1) = ""

            ElseIf Axis = 4 Then
                '軸C1とC2
                strVal(0) = Math.Abs(Value(0)).ToString()
                strVal(1) = Math.Abs(Value(1)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)
                StrUnit(1) = mdlCommon.UnitStr(1)

                StrDir(2) = ""

            ElseIf Axis = 5 Then
                '軸C1とC3
                strVal(0) = Math.Abs(Value(0)).ToString()
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(0) = mdlCommon.UnitStr(0)
                StrUnit(2) = mdlCommon.UnitStr(2)

                StrDir(1) = ""

            ElseIf Axis = 6 Then
                '軸C2とC3
                strVal(1) = Math.Abs(Value(1)).ToString()
                strVal(2) = Math.Abs(Value(2)).ToString()
                StrUnit(1) = mdlCommon.UnitStr(1)
                StrUnit(2) = mdlCommon.UnitStr(2)

                StrDir(0) = ""
            End If
            '〈座標チェック結果〉
            _MoveAbsolutely = _MoveAbsolutely & StrDir(0) & StrUnit(0) & strVal(0) _
                & "," & StrDir(1) & StrUnit(1) & strVal(1) & "," & StrDir(2) & StrUnit(2) & strVal(2)

        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能： ステージCn1～Cn3を原点検索します。
    '引数：	（入力）軸
    '戻り値：
    '｛Ｚ｝
    Public Function _ReturnLogicalOrigin(ByVal Axis As Integer) As String
        ' Uses the same axis-code mapping as _ReturnOrigin but has no mode field: Axis 4 gives
        ' Z:1,1,0, and Axis 0 or 7 gives Z:1,1,1.
        Dim sAxis(2) As Integer
        Const Str As String = "Z:"

        Try
            _ReturnLogicalOrigin = Str

            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '// 座標軸の算出
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                sAxis(0) = 1
                sAxis(1) = 1
                sAxis(2) = 1
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                sAxis(0) = 1
            ElseIf Axis = AxisNumber3W.AxisC2 Then
                sAxis(1) = 1
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                sAxis(2) = 1
            ElseIf Axis = 4 Then
                sAxis(0) = 1
                sAxis(1) = 1
            ElseIf Axis = 5 Then
                sAxis(0) = 1
                sAxis(2) = 1
            ElseIf Axis = 6 Then
                sAxis(1) = 1
                sAxis(2) = 1
            End If

            '// コマンド作成
            _ReturnLogicalOrigin = _ReturnLogicalOrigin & sAxis(0).ToString() & "," & sAxis(1).ToString() & "," & sAxis(2).ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function

    '機能： ステージCn1～Cn3のジョグ並進を行います。
    '引数：	（入力）軸パラメータ
    '       （入力）方向ﾊﾟﾗﾒｰﾀTrue＝｛＋｝、False＝｛－｝
    '戻り値：
    '｛Ｊ：｛｛＋｜－｝｝｝
    Public Function _Jog(ByVal Axis As Integer, ByRef tDir() As Boolean) As String
        ' tDir must hold at least three Booleans, because all three are read whatever the axis
        ' code; a shorter or Nothing array ends in the Catch and an empty result.
        Const Str As String = "J:"
        Dim sDir(2) As String
        Dim sAxis() As String = {"", "", ""}

        Try
            _Jog = Str

            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '// 方向指定
            For i As Integer = 0 To (MaxAxis - 1)
                If tDir(i) = False Then
                    sDir(i) = "-"
                Else
                    sDir(i) = "+"
                End If
            Next

            '// 座標軸指定コマンド
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                ' Unselected axes keep their initial empty string. Example: Axis 5 with tDir
                ' {True, True, False} gives J:+,,-.
                sAxis(0) = sDir(0)
                sAxis(1) = sDir(1)
                sAxis(2) = sDir(2)
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                sAxis(0) = sDir(0)
            ElseIf Axis = AxisNumber3W.AxisC2 Then
                sAxis(1) = sDir(1)
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                sAxis(2) = sDir(2)
            ElseIf Axis = 4 Then
                sAxis(0) = sDir(0)
                sAxis(1) = sDir(1)
            ElseIf Axis = 5 Then
                sAxis(0) = sDir(0)
                sAxis(2) = sDir(2)
            ElseIf Axis = 6 Then
                sAxis(1) = sDir(1)
                sAxis(2) = sDir(2)
            End If
            _Jog = _Jog & sAxis(0) & "," & sAxis(1) & "," & sAxis(2)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    '機能： 任意座標系の原点位置をリセットします
    '引数：	（入力）軸
    '戻り値：
    '｛Ｒ｝
    Public Function _ResetLogicalOrigin(ByVal Axis As Integer) As String
        ' Uses the same 0 to 7 mapping with the R: prefix; for example, Axis 6 gives R:0,1,1.
        Dim sAxis(2) As Integer
        Const Str As String = "R:"

        Try
            _ResetLogicalOrigin = Str

            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '// 座標軸の算出
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                sAxis(0) = 1
                sAxis(1) = 1
                sAxis(2) = 1
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                sAxis(0) = 1
            ElseIf Axis = AxisNumber3W.AxisC2 Then
                sAxis(1) = 1
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                sAxis(2) = 1
            ElseIf Axis = 4 Then
                sAxis(0) = 1
                sAxis(1) = 1
            ElseIf Axis = 5 Then
                sAxis(0) = 1
                sAxis(2) = 1
            ElseIf Axis = 6 Then
                sAxis(1) = 1
                sAxis(2) = 1
            End If

            '// コマンド作成
            _ResetLogicalOrigin = _ResetLogicalOrigin & sAxis(0).ToString() & "," & sAxis(1).ToString() & "," & sAxis(2).ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function
    '機能：
    '全軸停止します。
    '引数：	無し
    '戻り値：
    '｛Ｌ：Ｅ｝
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function
    ''' <summary>
    ''' Returns the same fixed text as StopStageEmergency and involves no axis choice.
    ''' </summary>
    Public Function _StopStageEmergency() As String
        Return "L:E"
    End Function

    '機能：
    '動作中の軸を停止します。
    '引数：	（入力）軸指定	
    Public Function StopStage(ByRef Axis As AxisNumber3W) As String
        ' AxisCW gives L:W, and any other value gives its number, so AxisC3 gives L:3.
        If Axis = AxisNumber3W.AxisCW Then
            StopStage = "L:W"
        Else
            StopStage = "L:" & Axis
        End If
    End Function
    ''' <summary>
    ''' The codes here map one lower than in the other underscore methods. 0, 1 and 2 pick a single
    ''' axis, 3 to 5 pick pairs, and 6 picks all three. 7 passes the check but raises no flag, so it
    ''' gives L:0,0,0. Example: Axis 1 gives L:0,1,0.
    ''' </summary>
    Public Function _StopStage(ByVal Axis As Integer) As String
        Dim sAxis(2) As Integer
        Const Str As String = "L:"

        Try
            _StopStage = Str

            '// 座標軸指定
            If Axis < 0 Or Axis > 7 Then
                Throw New Exception
            End If

            '// 座標軸の算出
            If Axis = 6 Then
                sAxis(0) = 1
                sAxis(1) = 1
                sAxis(2) = 1
            ElseIf Axis = 0 Then
                sAxis(0) = 1
            ElseIf Axis = 1 Then
                sAxis(1) = 1
            ElseIf Axis = 2 Then
                sAxis(2) = 1
            ElseIf Axis = 3 Then
                sAxis(0) = 1
                sAxis(1) = 1
            ElseIf Axis = 4 Then
                sAxis(0) = 1
                sAxis(2) = 1
            ElseIf Axis = 5 Then
                sAxis(1) = 1
                sAxis(2) = 1
            End If

            '// コマンド作成
            _StopStage = _StopStage & sAxis(0).ToString() & "," & sAxis(1).ToString() & "," & sAxis(2).ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '機能	： 指定軸の速度情報を設定します。
    '引数：	（入力）軸	
    '       （入力）低速	
    '       （入力）高速	
    '       （入力）加速	
    Public Function SetSpeed(ByRef Axis As AxisNumber3W, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer _
                             , Optional ByRef Slow2 As Integer = 1000, Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200 _
                             , Optional ByRef Slow3 As Integer = 1000, Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200 _
                             , Optional ByRef Slow4 As Integer = 1000, Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200) As String
        ' For AxisCW, four triples of slow, fast and rate are written, and the optional ones
        ' default to 1000, 5000 and 200. Otherwise only the first triple is used. Math.Abs drops
        ' signs and no range check is made. Example: AxisC1 with 100, 2000 and 50 gives
        ' D:1S100F2000R50.
        If Axis = AxisNumber3W.AxisCW Then
            SetSpeed = "D:WS" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1) _
            & "S" & Math.Abs(Slow2) & "F" & Math.Abs(Fast2) & "R" & Math.Abs(Rate2) _
            & "S" & Math.Abs(Slow3) & "F" & Math.Abs(Fast3) & "R" & Math.Abs(Rate3) _
            & "S" & Math.Abs(Slow4) & "F" & Math.Abs(Fast4) & "R" & Math.Abs(Rate4)
        Else
            SetSpeed = "D:" & Axis & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
        End If
    End Function
    ''' <summary>
    ''' Builds one D: command carrying slow, fast and rate for each selected axis. All three arrays
    ''' are validated in full before any field is written.
    ''' </summary>
    Public Function _SetSpeed(ByVal Axis As Integer, ByRef Slow() As Integer, ByRef Fast() As Integer, ByRef Rate() As Integer, Optional ByVal Unit As String = "") As String
        Dim i As Integer
        Const Str As String = "D:"
        Dim Command(,) As String = {{"", "", ""}, {"", "", ""}, {"", "", ""}}
        Try
            _SetSpeed = Str '戻り値変数の初期化


            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '// 単位指定
            If Axis = AxisNumber3W.AxisC2 Then
                If Unit <> "" Then
                    Unit = UnitStr(1)
                End If
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                If Unit <> "" Then
                    Unit = UnitStr(2)
                End If
            Else
                If Unit <> "" Then
                    Unit = UnitStr(0)
                End If
            End If

            '// 単位指定範囲チェック
            If Unit <> "" And Unit <> "P" And Unit <> "N" And Unit <> "U" And _
                Unit <> "M" And Unit <> "D" Then
                ' The unit text from UnitStr must be P, N, U, M or D; anything else rejects the
                ' whole command.
                Throw New Exception
            End If

            '// 低速指定範囲チェック
            If Slow Is Nothing Then
                Throw New Exception
            ElseIf Slow.Length < MaxAxis Then
                Throw New Exception
            End If
            '// 高速指定範囲チェック
            If Fast Is Nothing Then
                Throw New Exception
            ElseIf Fast.Length < MaxAxis Then
                Throw New Exception
            End If
            '// 加速度
            If Rate Is Nothing Then
                Throw New Exception
            ElseIf Rate.Length < MaxAxis Then
                Throw New Exception
            End If

            ' The range rules apply to all three axes even when some are not selected: slow and
            ' fast must be 1 to 1000000, and rate 1 to 1000.
            For i = 0 To (MaxAxis - 1)
                '// 低速指定範囲チェック
                If Slow(i) < 1 Or Slow(i) > 1000000 Then
                    Throw New Exception
                End If
                '// 高速指定範囲チェック
                If Fast(i) < 1 Or Fast(i) > 1000000 Then
                    Throw New Exception
                End If
                '// 加速度
                If Rate(i) < 1 Or Rate(i) > 1000 Then
                    Throw New Exception
                End If
            Next i

            '// 座標軸指定毎のコマンド作成
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                ' Command rows are axes and columns are slow, fast and rate; rows of unselected
                ' axes stay empty strings.
                Command(0, 0) = Slow(0).ToString()
                Command(0, 1) = Fast(0).ToString()
                Command(0, 2) = Rate(0).ToString()
                Command(1, 0) = Slow(1).ToString()
                Command(1, 1) = Fast(1).ToString()
                Command(1, 2) = Rate(1).ToString()
                Command(2, 0) = Slow(2).ToString()
                Command(2, 1) = Fast(2).ToString()
                Command(2, 2) = Rate(2).ToString()
            ElseIf Axis = AxisNumber3W.AxisC1 Then
                Command(0, 0) = Slow(0).ToString()
                Command(0, 1) = Fast(0).ToString()
                Command(0, 2) = Rate(0).ToString()
            ElseIf Axis = AxisNumber3W.AxisC2 Then
                Command(1, 0) = Slow(1).ToString()
                Command(1, 1) = Fast(1).ToString()
                Command(1, 2) = Rate(1).ToString()
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                Command(2, 0) = Slow(2).ToString()
                Command(2, 1) = Fast(2).ToString()
                Command(2, 2) = Rate(2).ToString()
            ElseIf Axis = 4 Then
                Command(0, 0) = Slow(0).ToString()
                Command(0, 1) = Fast(0).ToString()
                Command(0, 2) = Rate(0).ToString()
                Command(1, 0) = Slow(1).ToString()
                Command(1, 1) = Fast(1).ToString()
                Command(1, 2) = Rate(1).ToString()
            ElseIf Axis = 5 Then
                Command(0, 0) = Slow(0).ToString()
                Command(0, 1) = Fast(0).ToString()
                Command(0, 2) = Rate(0).ToString()
                Command(2, 0) = Slow(2).ToString()
                Command(2, 1) = Fast(2).ToString()
                Command(2, 2) = Rate(2).ToString()
            ElseIf Axis = 6 Then
                Command(1, 0) = Slow(1).ToString()
                Command(1, 1) = Fast(1).ToString()
                Command(1, 2) = Rate(1).ToString()
                Command(2, 0) = Slow(2).ToString()
                Command(2, 1) = Fast(2).ToString()
                Command(2, 2) = Rate(2).ToString()
            End If
            ' Any unit is joined directly to the first field with no comma. Example: Axis 2 with
            ' Slow {10,20,30}, Fast {100,200,300}, Rate {1,2,3} and no unit gives
            ' D:,,,20,200,2,,,.
            _SetSpeed = _SetSpeed & Unit & Command(0, 0) & "," & Command(0, 1) & "," & Command(0, 2) _
                   & "," & Command(1, 0) & "," & Command(1, 1) & "," & Command(1, 2) _
                   & "," & Command(2, 0) & "," & Command(2, 1) & "," & Command(2, 2)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能	： 指定軸の速度情報を設定します。
    '引数：	（入力）軸	
    Public Function _SetSpeed2(ByVal Axis As Integer, ByRef Slow As Integer, ByRef Fast As Integer, ByRef Rate As Integer, Optional ByVal Unit As String = "") As String
        '// 戻り値
        Dim Str As String = "D:" & Axis.ToString() & ","

        ' The axis number and a comma are written after D: before any validation, so a successful
        ' result always starts with D:n,. An Axis outside 1 to 3 still returns an empty string.
        Try
            ' コマンド指定
            _SetSpeed2 = Str

            '// 座標軸指定
            If Axis < AxisNumber3.AxisCn1 Or Axis > AxisNumber3.AxisCn3 Then
                Throw New Exception
            End If

            '// 単位指定
            If Axis = AxisNumber3W.AxisC2 Then
                If Unit <> "" Then
                    Unit = UnitStr(1)
                End If
            ElseIf Axis = AxisNumber3W.AxisC3 Then
                If Unit <> "" Then
                    Unit = UnitStr(2)
                End If
            Else
                If Unit <> "" Then
                    Unit = UnitStr(0)
                End If
            End If

            '// 単位指定範囲チェック
            If Unit <> "" And Unit <> "P" And Unit <> "N" And Unit <> "U" And _
                Unit <> "M" And Unit <> "D" Then
                Throw New Exception
            End If

            ' Unlike in _SetSpeed, a unit is followed by its own comma. Example: Axis 3 with Slow
            ' 500, Fast 2000, Rate 100 and no unit gives D:3,500,2000,100. With a non-empty Unit
            ' it gives D:3, then UnitStr(2), a comma and the same three numbers.
            If Unit <> "" Then
                Unit = Unit & ","
            End If

            '// 低速指定範囲チェック
            If Slow < 1 Or Slow > 1000000 Then
                Throw New Exception
            End If

            '// 高速指定範囲チェック
            If Fast < 1 Or Fast > 1000000 Then
                Throw New Exception
            End If

            '// 加速度
            If Rate < 1 Or Rate > 1000 Then
                Throw New Exception
            End If

            _SetSpeed2 = _SetSpeed2 & Unit & Slow.ToString() & "," & Fast.ToString() & "," & Rate.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能： 軸に発生しているアラームをリセットする
    '引数：	（入力）軸	
    '戻り返り値
    '｛U:｛W|C1～C3｝｝
    Public Function ResetAlarm(ByRef Axis As AxisNumber3W) As String
        ' AxisCW gives U:W, and any other axis gives its number, as in StopStage.
        If Axis = AxisNumber3W.AxisCW Then
            ResetAlarm = "U:W"
        Else
            ResetAlarm = "U:" & Axis
        End If
    End Function
    '機能	：wTime発生時間後に１つの出力のタイマー機能を実行するように設定します。
    '引数：	（入力）発生時間	
    '戻り返り値
    '｛W：｛[1]1～2550｝｝
    Public Function Wait(ByRef wTime As Short) As String
        ' Out-of-range times fall back to W:1 instead of failing; values 1 to 2550 are written as
        ' given.
        If wTime < 1 Or wTime > 2550 Then
            Wait = "W:1"
        Else
            Wait = "W:" & wTime
        End If
    End Function
    ''' <summary>
    ''' Unlike Wait, this accepts 0, and anything outside 0 to 2550 yields an empty string instead
    ''' of a default. Example: 300 gives W:300.
    ''' </summary>
    Public Function _Wait(ByVal wTime As Integer) As String
        Const Str As String = "W:"

        Try
            _Wait = Str
            If wTime < 0 Or wTime > 2550 Then
                Throw New Exception
            End If

            _Wait = _Wait & wTime.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能	：出力の横のLEDのモードを選択します。
    '引数：	（入力）ファンクション	
    '       （入力）時間	
    '       （入力）軸	
    '       （入力）パス
    '戻り返り値
    '｛T:｛T[1]1～10000｜P(1)1P(2)2～30000 ｜S｜M｝｝
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As AxisNumber3W = AxisNumber3W.AxisC1, Optional ByRef Pulse As Short = 100) As String
        ' Each branch falls back to a fixed default rather than failing. A timer outside 1 to
        ' 10000 becomes T:T1. A pulse setting with an axis other than C1 or C2, or a count outside
        ' 2 to 30000, becomes T:P1P100. A Func outside the four members matches no case, and the
        ' result is Nothing.
        Select Case Func
            Case TriggerFunction.tTimer
                If Timer_Renamed < 1 Or Timer_Renamed > 10000 Then
                    OutputTrigger = "T:T1"
                Else
                    OutputTrigger = "T:T" & Timer_Renamed
                End If
            Case TriggerFunction.tPulse
                If (Axis <> AxisNumber3W.AxisC1 And Axis <> AxisNumber3W.AxisC2) Or Pulse < 2 Or Pulse > 30000 Then
                    OutputTrigger = "T:P1P100"
                Else
                    ' Example: AxisC2 with Pulse 500 gives T:P2P500.
                    OutputTrigger = "T:P" & Axis & "P" & Pulse
                End If
            Case TriggerFunction.tStop
                OutputTrigger = "T:S"
            Case TriggerFunction.tOut
                OutputTrigger = "T:M"
        End Select

        OutputTrigger = OutputTrigger
    End Function
    ''' <summary>
    ''' Takes the letter itself rather than the enum. T needs tTime 1 to 10000, P needs Axis 1 to 3
    ''' and Pulse 2 to 3000, and S and M take no argument. Nothing or an empty Func gives an empty
    ''' result, but any other letter returns just T: with nothing appended.
    ''' </summary>
    Public Function _OutputTrigger(ByVal Func As String, Optional ByRef tTime As Integer = 1, Optional ByVal Axis As Integer = 1, Optional ByVal Pulse As Integer = 100) As String
        Const Str As String = "T:"

        Try
            _OutputTrigger = Str
            If Func = Nothing Or Func = "" Then
                Throw New Exception

            ElseIf Func = "T" Then
                If tTime < 1 Or tTime > 10000 Then
                    Throw New Exception
                End If

                _OutputTrigger = _OutputTrigger & Func & tTime.ToString()

            ElseIf Func = "P" Then
                If Axis < AxisNumber3.AxisCn1 Or Axis > AxisNumber3.AxisCn3 Then
                    Throw New Exception
                ElseIf Pulse < 2 Or Pulse > 3000 Then
                    Throw New Exception
                End If
                ' Example: Func P, Axis 3 and Pulse 100 give T:P3P100.
                _OutputTrigger = _OutputTrigger & Func & Axis.ToString() & "P" & Pulse.ToString()

            ElseIf Func = "S" Or Func = "M" Then
                _OutputTrigger = _OutputTrigger & Func
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能	：
    '指定軸のフリーホールドのON/OFFを行います。
    '引数：	（入力）軸	
    '       （入力）モード	
    '戻り返り値
    '｛C：｛W｜１。．３｝｛ON～OFF｝｝
    Public Function FreeHold(ByRef Axis As AxisNumber3W, ByRef Mode As Boolean) As String
        ' CInt(True) is -1 in Visual Basic, so Math.Abs turns Mode into 1 for True and 0 for
        ' False. Example: AxisC2 with True gives C:21, and AxisCW with False gives C:W0.
        If Axis = AxisNumber3W.AxisCW Then
            FreeHold = "C:W" & CStr(CShort(Math.Abs(CInt(Mode))))
        Else
            FreeHold = "C:" & Axis & CStr(CShort(Math.Abs(CInt(Mode))))
        End If
    End Function
    ''' <summary>
    ''' Writes 1 or 0 for each selected axis and leaves the other fields empty. Example: Axis 6 with
    ''' Mode False gives C:,0,0, and Axis 0 with True gives C:1,1,1.
    ''' </summary>
    Public Function _FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As String
        Dim sAxis() As String = {"", "", ""}
        Const Str As String = "C:"

        Try
            _FreeHold = Str

            '// 座標軸指定
            If Axis < AxisNumber3W.AxisCW Or Axis > 7 Then
                Throw New Exception
            End If

            '// 座標軸の算出
            If Axis = AxisNumber3W.AxisCW Or Axis = 7 Then
                If (Mode = True) Then
                    sAxis(0) = "1"
                    sAxis(1) = "1"
                    sAxis(2) = "1"
                Else
                    sAxis(0) = "0"
                    sAxis(1) = "0"
                    sAxis(2) = "0"
                End If

            ElseIf Axis = AxisNumber3W.AxisC1 Then
                If (Mode = True) Then
                    sAxis(0) = "1"
                Else
                    sAxis(0) = "0"
                End If

            ElseIf Axis = AxisNumber3W.AxisC2 Then
                If (Mode = True) Then
                    sAxis(1) = "1"
                Else
                    sAxis(1) = "0"
                End If

            ElseIf Axis = AxisNumber3W.AxisC3 Then
                If (Mode = True) Then
                    sAxis(2) = "1"
                Else
                    sAxis(2) = "0"
                End If

            ElseIf Axis = 4 Then
                If (Mode = True) Then
                    sAxis(0) = "1"
                    sAxis(1) = "1"
                Else
                    sAxis(0) = "0"
                    sAxis(1) = "0"
                End If

            ElseIf Axis = 5 Then
                If (Mode = True) Then
                    sAxis(0) = "1"
                    sAxis(2) = "1"
                Else
                    sAxis(0) = "0"
                    sAxis(2) = "0"
                End If

            ElseIf Axis = 6 Then
                If (Mode = True) Then
                    sAxis(1) = "1"
                    sAxis(2) = "1"
                Else
                    sAxis(1) = "0"
                    sAxis(2) = "0"
                End If
            End If

            '// コマンド作成
            _FreeHold = _FreeHold & sAxis(0).ToString() & "," & sAxis(1).ToString() & "," & sAxis(2).ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能： ステージステータス情報を返します。
    '引数：	なし

    Public Function StatusQ() As String
        ' These are fixed query strings: StatusQ and _StatusQ return the same text, as do Status2
        ' and _Status2.
        StatusQ = "Q:"
    End Function
    Public Function _StatusQ() As String
        Return "Q:"
    End Function

    '機能： ステージステータス情報を返します。
    '引数：	なし
    Public Function Status2() As String
        Status2 = "!:"
    End Function
    Public Function _Status2() As String
        Return "!:"
    End Function

    '機能	：
    '3ch用ステータス確認コマンドです。

    Public Function _Status3() As String
        ' Differs from the Q: query only by the trailing S.
        _Status3 = "Q:S"
    End Function

    '機能	：
    'システム内部情報を通信するコマンドです。
    '引数：	（入力）ファンクション、パラメータ

    Public Function _InsideInformation(ByVal Func As String, Optional ByVal Para1 As String = "", Optional ByVal Para2 As String = "", Optional ByVal Para3 As String = "") As String
        ' Joins Func and the three parameters with no separators, so any delimiters must already
        ' be inside the arguments. Example: Func A and Para1 1 give ?:A1. Only Func is checked,
        ' and a Nothing or empty Func yields an empty string.
        Const Str As String = "?:"

        Try
            _InsideInformation = Str
            If Func = Nothing Or Func = "" Then
                Throw New Exception
            End If

            _InsideInformation = _InsideInformation & Func & Para1 & Para2 & Para3

        Catch ex As Exception
            Return ""
        End Try
    End Function
    '機能	：
    '入力ポート情報を返します。
    '引数：	なし
    '戻り返り値
    '｛I：｛00～63｝｝
    Public Function InputIO() As String
        InputIO = "I:"
    End Function
    'bit0     Running信号(0:OFF 1:ON)
    'bit1     Finish信号(0:OFF 1:ON)
    'bit2,bit3  Error信号(0:OFF 1:ON)
    'bit4    未使用
    Public Function _InputIO() As String
        Return "I:"
    End Function
    '機能	：指定シリアルポート出力し入力ポート情報を返します。
    '引数：	（入力）OUT値
    '戻り返り値
    '｛O：｛0～15｝｝
    Public Function OutputIO(ByRef OutData As Short) As String
        ' The older form clamps: a value outside 0 to 15 becomes O:0.
        If OutData < 0 Or OutData > 15 Then
            OutputIO = "O:0"
        Else
            OutputIO = "O:" & OutData
        End If
    End Function

    ''' <summary>
    ''' Accepts the wider range 0 to 63 and returns an empty string outside it. Example: 12 gives
    ''' O:12.
    ''' </summary>
    Public Function _OutputIO(ByVal OutData As Integer) As String
        Const Str As String = "O:"

        Try
            _OutputIO = Str
            If OutData < 0 Or OutData > 63 Then
                Throw New Exception
            End If

            _OutputIO = _OutputIO & OutData.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '機能	：
    'マニュアルレーザーマーカーをオンライン時、パラメータメモリ番号の設定を行います。
    '引数：	（入力）ファンクション	（番号）（モード）	
    '       （入力）番号	
    '戻り返り値
    '｛P:R｝
    '機能	：
    'マニュアルレーザーマーカーをオフライン時の各設定を行います。
    '引数：	（入力）ファンクション	（番号）（モード）	
    '戻り返り値
    '｛P:H｝
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
        ' Each ProgramFunction value maps to one fixed command. PgNumber is read only in the
        ' PgNumber case, where ProgramNo.Number2 gives P:P2. A value outside the enum gives an
        ' empty string.
        Select Case Func
            Case ProgramFunction.Remote
                RemoteControl = "P:R"

            Case ProgramFunction.Host
                RemoteControl = "P:H"

            Case ProgramFunction.PgNumber
                RemoteControl = "P:P" & PgNumber

            Case ProgramFunction.PgStart
                RemoteControl = "P:S"

            Case ProgramFunction.PgEnd
                RemoteControl = "P:E"

            Case ProgramFunction.PgPauseOn
                RemoteControl = "P:U0"

            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"

            Case ProgramFunction.PgCompNo
                RemoteControl = "P:C0"

            Case ProgramFunction.PgCompYes
                RemoteControl = "P:C1"

            Case ProgramFunction.TrgNo
                RemoteControl = "P:T0"

            Case ProgramFunction.TrgYes
                RemoteControl = "P:T1"

            Case Else
                RemoteControl = ""
        End Select

    End Function
    '引数：	（入力）ファンクション
    Public Function _RemoteControl(ByVal Cmd As String, Optional ByVal PgNum As Integer = 1) As String
        ' Appends Cmd verbatim and checks only P, which needs PgNum 1 to 8. So P with 3 gives
        ' P:P3, while another letter such as S gives P:S with no further checking.
        Const Str As String = "P:"

        Try
            _RemoteControl = Str
            If Cmd = Nothing Or Cmd = "" Then
                Throw New Exception

            ElseIf Cmd = "P" Then
                If (PgNum < 1 Or PgNum > 8) Then Throw New Exception

                _RemoteControl = _RemoteControl & Cmd & PgNum.ToString()
            Else
                _RemoteControl = _RemoteControl & Cmd
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function _ControlMode(ByVal Mode As String) As String
        Const Str As String = "MODE:"

        Try
            _ControlMode = Str
            ' A Nothing Mode throws here and yields an empty string. Case is ignored, so manual
            ' gives MODE:MANUAL. An unknown word gives an empty string as well.
            Dim u As String = Mode.ToUpper()
            If u = "HOST" Or u = "MANUAL" Or u = "REMOTE" Or u = "TEACHING" Or u = "EDIT" Or u = "LOAD" Or u = "TEST" Then
                _ControlMode = _ControlMode & u
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function
    'Next Parameter's Bank Setting
    '-----------------------------------------
    ' NPBANK[0]　Currently Bank
    ' NPBANK[1]  Next Bank
    ' NPBANK[2]  Parameter's File Name
    '-----------------------------------------
    '機能	：
    '次にロードするファイルメモリーのバンク、及び順番を設定します。
    '引数：	（入力）番号	（1,2）	
    '       （入力）データ	（1つのバンクNO09,10,11、2つのバンクNO
    '戻り返り値
    '｛B:P<番号>P<データ>｝
    'Pnumber：ロードする順番を表す番号を指定します。（1 or 2）
    '
    'Pdata：ロードするバンクの番号を指定します。
    '1つのバンクの時、（1～8）を設定します。
    '2つのバンクの時、（09,10,11）の値を設定します。
    '
    '本コマンドは再起動後も設定された値は変更されません。
    '
    'また、第一バンク（2バンクパラメータ）が選択されている時に、
    '第二バンクに設定されているバンクを読み込んだ時、
    '自動的に第一バンク設定が前後入れ替わります。
    '
    '但し、第一バンクが書換えられている場合（最終定型パラメータ以外）、
    '入れ替わりは行われません。
    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        ' No range check or padding is done: Number 1 with Data 9 gives B:P1P9, and Data 10 gives
        ' B:P1P10, because Shorts are written without leading zeros.
        MemorySwitch = "B:P" & Number & "P" & Data
    End Function
    '機能	：
    '任意座標系の読み込み・保存を行います。（ホストオンリー）
    '任意座標系用ステージパラメーターの保存を行います。（MD,MU）
    '定型パラメータのロード・セーブを行います。（P1U,P1D or P2U,P2D）
    '引数：	（入力）ファンクション	（0:1:）	
    '       （入力）ロード、セーブ	（0:1:）	
    '       （入力）番号	
    '戻り返り値
    '｛F:｛PdＵ｝｝
    Public Function Fcommand(ByVal Func As Integer, ByVal Load As Integer, Optional ByVal PgNumber As Integer = 1) As String
        ' Starts empty, so every rejected input returns an empty string. That covers a Func other
        ' than 0 or 1, and a PgNumber other than 1 or 2 when Func is 0.
        Fcommand = ""
        Try
            Select Case Func
                Case 0
                    If (PgNumber <> 1 And PgNumber <> 2) Then
                        Throw New Exception
                    End If
                    ' Only Load equal to 0 (LoadDir.UpLoad) gives U, and any other number gives D.
                    ' Example: Func 0, Load 0 and PgNumber 2 give F:P2U. Func 1 ignores PgNumber
                    ' and gives F:MU or F:MD.
                    If (Load = LoadDir.UpLoad) Then
                        Fcommand = "F:P" & PgNumber & "U"
                    Else
                        Fcommand = "F:P" & PgNumber & "D"
                    End If

                Case 1
                    If (Load = LoadDir.UpLoad) Then
                        Fcommand = "F:MU"
                    Else
                        Fcommand = "F:MD"
                    End If

                Case Else
                    Throw New Exception
            End Select

        Catch ex As Exception
            Return ""
        End Try
    End Function
    '機能	：
    '任意座標系の読み込み・保存を行います。（ホストオンリー）
    '任意座標系用ステージパラメーターの保存を行います。（MD,MU）
    '定型パラメータのロード・セーブを行います。（P1U,P1D or P2U,P2D）
    '引数：	（入力）ファンクション	（0:1:）	
    '       （入力）ロード、セーブ	（0:1:）	
    '       （入力）番号	
    '戻り返り値
    '｛F:｛PdＵ｝｝
    Public Function _Fcommand(ByVal Func As Integer, ByVal LoadDir As Boolean, Optional ByVal PgNum As Integer = 1) As String
        ' Here LoadDir is a Boolean parameter: True gives U and False gives D. Func 0 needs PgNum
        ' 1 to 8, and every other Func value, not just 1, gives MU or MD.
        Const Str As String = "F:"

        Try

            _Fcommand = Str
            If Func = 0 Then
                If (PgNum < 1 Or PgNum > 8) Then Throw New Exception

                If (LoadDir = True) Then
                    _Fcommand = _Fcommand & "P" & PgNum.ToString() & "U"
                Else
                    _Fcommand = _Fcommand & "P" & PgNum.ToString() & "D"
                End If

            Else
                If (LoadDir = True) Then
                    _Fcommand = _Fcommand & "MU"
                Else
                    _Fcommand = _Fcommand & "MD"
                End If
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function _IDN() As String
        ' Returns the IEEE 488.2 identification query, the one command here without a
        ' letter-and-colon prefix.
        Return ("*IDN?")
    End Function
    ''' <summary>
    ''' Passes the status text and axis unchanged to In4Get_Coordinate_Value and returns its result
    ''' as is.
    ''' </summary>
    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As AxisNumber3) As String
        Return (In4Get_Coordinate_Value(Qstatus, Axes))
    End Function
    ''' <summary>
    ''' Passes the status text and ACKNumber unchanged to In4Get_Stage_Status and returns its result
    ''' as is.
    ''' </summary>
    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Return (In4Get_Stage_Status(Qstatus, ACKNumber))
    End Function
End Class
