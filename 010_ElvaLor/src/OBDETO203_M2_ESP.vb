' Builds the text commands a caller sends to a three-axis stage controller; no method here talks
' to the device, each only returns a string. Two command families sit side by side. One uses
' colon-prefixed commands such as J:, D:, C: and P: that carry up to three comma-separated
' per-axis fields. The other uses Esp_ methods that put an axis, program or label number in front
' of a two-letter mnemonic, with query forms ending in "?". Calls need no order, and the only
' stored state is the value behind MarkType. Bad input mostly yields an empty string, but many
' later Esp_ methods throw instead.
Option Explicit On
Imports System.Runtime.Interopservices
Public Class OBDETO203_M2_ESP
    ''' <summary>
    ''' Number of axis slots Jog fills. It sizes tDirc, so Jog reads tDir(0) through tDir(2)
    ''' whichever axis code is chosen.
    ''' </summary>
    Private Const MaxAxis As Short = 3
    ''' <summary>
    ''' Backing store for MarkType, held as Short. Class_Initialize sets it to 2, and the setter
    ''' narrows the enum value into it.
    ''' </summary>
    Private MarkKind As Short
    ''' <summary>
    ''' 機種名
    ''' </summary>
    Public Enum OBDETO203M2Type
        ''' <summary>
        ''' The only member, value 2, which Class_Initialize stores as the starting MarkType.
        ''' </summary>
        OBDETO203M2 = 2
    End Enum
    ''' <summary>
    ''' 機種名
    ''' </summary>
    Public Property MarkType() As OBDETO203M2Type
        Set(ByVal Value As OBDETO203M2Type)
            ' The enum is stored as its number. A value cast from an Integer outside Short range
            ' would overflow on this narrowing.
            Me.MarkKind = Value
        End Set
        Get
            ' Assigning to the property name sets the Get result, converting the stored Short back
            ' to the enum.
            MarkType = Me.MarkKind
        End Get
    End Property
    ''' <summary>
    ''' Gives MarkType its starting value OBDETO203M2 (2). New calls it, so the value is set before
    ''' any caller can read the property.
    ''' </summary>
    Private Sub Class_Initialize()
        MarkKind = OBDETO203M2Type.OBDETO203M2
    End Sub

    ''' <summary>
    ''' Runs Class_Initialize so that MarkType reads 2 on a fresh instance.
    ''' </summary>
    Public Sub New()
        Class_Initialize()
    End Sub

    ''' <summary>
    ''' 軸番号
    ''' </summary>
    Public Enum AxisNumber3
        AxisCn1 = 1 'Ｘ軸
        AxisCn2 = 2 'Ｙ軸
        AxisCn3 = 3 'Ｚ軸
    End Enum

    ''' <summary>
    ''' Axis selector for ResetAlarm and FreeHold. Values 1 to 3 pick one axis, and AxisCW (0) makes
    ''' those methods write W in place of an axis digit.
    ''' </summary>
    Public Enum AxisNumber3W
        AxisC1 = 1 'Ｘ軸
        AxisC2 = 2 'Ｙ軸
        AxisC3 = 3 'Ｚ軸
        AxisCW = 0 'ＸＹＺ軸
    End Enum

    ''' <summary>
    ''' ジョグ指令
    ''' </summary>
    ''' <param name="Axis">軸番号</param>
    ''' <param name="tDir">軸方向指定（True:+側)</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function Jog(ByVal Axis As Integer, ByRef tDir() As Boolean) As String
        Const cms = "J:"
        ' Holds the sign for all three axes and is filled before the axis filter. tDir therefore
        ' needs at least three elements even for a single-axis jog; otherwise the index error is
        ' caught and Jog returns an empty string.
        Dim tDirc(MaxAxis - 1) As String
        Dim i As Integer
        ' Fields start empty, so any axis not selected below is left blank between the commas
        ' rather than omitted.
        Dim tDircs() As String = {"", "", ""}
        Try
            ' Axis codes run 0 to 7. Anything else raises, and the catch turns it into an empty
            ' string.
            If Axis < 0 OrElse Axis > 7 Then Throw New Exception
            For i = 0 To MaxAxis - 1
                ' False maps to minus and True maps to plus.
                If tDir(i) = CBool(False) Then
                    tDirc(i) = "-"
                Else
                    tDirc(i) = "+"
                End If
            Next
            ' The axis code chooses which fields are copied: 0 and 7 take all three, 1 to 3 take
            ' one each, 4 takes the first two, 5 the first and third, and 6 the second and third.
            ' For Axis 5 with tDir {True, True, False} the result is J:+,,-.
            Select Case Axis
                Case 0, 7
                    tDircs(0) = tDirc(0)
                    tDircs(1) = tDirc(1)
                    tDircs(2) = tDirc(2)
                Case 1
                    tDircs(0) = tDirc(0)
                Case 2
                    tDircs(1) = tDirc(1)
                Case 3
                    tDircs(2) = tDirc(2)
                Case 4
                    tDircs(0) = tDirc(0)
                    tDircs(1) = tDirc(1)
                Case 5
                    tDircs(0) = tDirc(0)
                    tDircs(2) = tDirc(2)
                Case 6
                    tDircs(1) = tDirc(1)
                    tDircs(2) = tDirc(2)
            End Select
            ' Three fields always appear, so the string always holds two commas. For example, Axis
            ' 2 with tDir(1) False gives J:,-,.
            Jog = cms & tDircs(0) & "," & tDircs(1) & "," & tDircs(2)
        Catch ex As Exception
            Jog = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' ストップ指令
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function StopStageEmergency() As String
        ' Takes no arguments and always returns the same text. StopStage is the per-axis form.
        StopStageEmergency = "L:E"
    End Function

    ''' <summary>
    ''' ストップ指令
    ''' </summary>
    ''' <param name="Axis">軸番号</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function StopStage(ByVal Axis As Integer) As String
        Try
            ' Delegates to Esp_SetST, so axis 0 gives ST and 1 to 3 give 1ST to 3ST. Any other
            ' value comes back empty from Esp_SetST itself.
            StopStage = Esp_SetST(Axis)
        Catch ex As Exception
            StopStage = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' 速度指令
    ''' </summary>
    ''' <param name="Axis">軸番号</param>
    ''' <param name="Speed">速度（ｐｐｓ）</param>
    ''' <param name="Acceralate">加速度（ｐｐｓ）</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function SetSpeed(ByVal Axis As Integer, ByRef Speed As Integer, ByRef Acceralate As Integer, Optional ByVal Unit As String = "") As String
        Const cms = "D:"
        ' The prefix is built before validation so that it can carry the axis digit. The catch
        ' overwrites it, so a failed call never returns a partial D: string.
        SetSpeed = cms & CStr(Axis) & ","
        Try
            ' Only axes 1 to 3 are accepted here, unlike the 0 to 7 codes of Jog and _FreeHold.
            If Axis < 1 OrElse Axis > 3 Then Throw New Exception
            ' A non-empty Unit acts only as a switch: its text is replaced by the UnitStr entry
            ' for the axis (index 0 for axis 1, 1 for axis 2, 2 for axis 3). An empty Unit stays
            ' empty, and no unit field is written.
            If Axis = 2 Then
                If Unit <> "" Then
                    Unit = UnitStr(1)
                End If
            ElseIf Axis = 3 Then
                If Unit <> "" Then
                    Unit = UnitStr(2)
                End If
            Else
                If Unit <> "" Then
                    Unit = UnitStr(0)
                End If
            End If

            ' Whatever came from UnitStr must be one of P, N, U, M or D. Any other text makes the
            ' whole command empty.
            If Unit <> "" AndAlso Unit <> "P" AndAlso Unit <> "N" AndAlso Unit <> "U" AndAlso Unit <> "M" AndAlso Unit <> "D" Then Throw New Exception
            If Unit <> "" Then Unit = Unit & ","
            ' Speed and acceleration are each bounded to 1 through 1,000,000 inclusive, so zero or
            ' a negative value fails.
            If Speed < 1 OrElse Speed > 1000000 Then Throw New Exception
            If Acceralate < 1 OrElse Acceralate > 1000000 Then Throw New Exception
            ' Axis 1, Speed 500, Acceralate 100 and an empty Unit give D:1,500,100; with unit
            ' letter U it would be D:1,U,500,100. Speed and Acceralate are ByRef but only read.
            SetSpeed = SetSpeed & Unit & Speed & "," & CStr(Acceralate)
        Catch ex As Exception
            SetSpeed = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' リセット指令
    ''' </summary>
    ''' <param name="Axis">軸番号</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function ResetAlarm(ByRef Axis As AxisNumber3W) As String
        ' AxisCW writes W. Otherwise the enum is concatenated as its number, so AxisC2 gives U:2;
        ' a value outside the enum is written as its number without any check.
        If Axis = AxisNumber3W.AxisCW Then
            ResetAlarm = "U:" & "W"
        Else
            ResetAlarm = "U:" & Axis
        End If
    End Function

    ''' <summary>
    ''' ウエイト指令
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    ''' <remarks>秒単位</remarks>
    Public Function Wait(ByRef wTime As Int16) As String
        ' Out-of-range times are replaced rather than rejected: below 1 or above 2550 (100 times
        ' 25.5) gives W:1, while 30 gives W:30.
        If wTime < 1 Or wTime > 100 * 25.5 Then
            Wait = "W:" & "1"
        Else
            Wait = "W:" & wTime
        End If
    End Function

    ''' <summary>
    ''' ウエイト指令
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    ''' <remarks>秒単位</remarks>
    Public Function _Wait(ByVal wTime As Integer) As String
        Const cms = "W:"
        Try
            ' Unlike Wait, 0 is accepted, and anything outside 0 to 2550 returns an empty string
            ' rather than a substitute value.
            If wTime < 0 OrElse wTime > 100 * 25.5 Then Throw New Exception
            _Wait = cms & wTime
        Catch ex As Exception
            _Wait = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' フリーホールド指令
    ''' </summary>
    ''' <param name="Axis">軸番号</param>
    ''' <param name="Mode">解除（True）/設定(False)</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function FreeHold(ByRef Axis As AxisNumber3W, ByRef Mode As Boolean) As String
        If Axis = AxisNumber3W.AxisCW Then
            ' CInt(True) is -1 and CInt(False) is 0, so Math.Abs turns Mode into the digit 1 or 0.
            ' AxisCW with True gives C:W1.
            FreeHold = "C:" & "W" & CShort(Math.Abs(CInt(Mode)))
        Else
            ' The axis number and mode digit are written with no separator; for example, AxisC3
            ' with False gives C:30.
            FreeHold = "C:" & Axis & CShort(Math.Abs(CInt(Mode)))
        End If
    End Function

    ''' <summary>
    ''' フリーホールド指令
    ''' </summary>
    ''' <param name="Axis">軸番号</param>
    ''' <param name="Mode">解除（True）/設定(False)</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function _FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As String
        Const cms = "C:"
        ' One field per axis, left empty unless the axis code below selects it, so unselected axes
        ' appear as blank fields.
        Dim cms2() As String = {"", "", ""}
        Try
            ' Uses the same axis codes as Jog: 0 and 7 for all axes, 1 to 3 for single axes, 4 for
            ' the first and second, 5 for the first and third, and 6 for the second and third.
            If Axis < 0 OrElse Axis > 7 Then Throw New Exception
            If Axis = 0 OrElse Axis = 7 Then
                ' True writes 1 and False writes 0 into every field the axis code selects.
                If Mode = True Then
                    cms2(0) = "1"
                    cms2(1) = "1"
                    cms2(2) = "1"
                Else
                    cms2(0) = "0"
                    cms2(1) = "0"
                    cms2(2) = "0"
                End If
            ElseIf Axis = 1 Then
                If Mode = True Then
                    cms2(0) = "1"
                Else
                    cms2(0) = "0"
                End If
            ElseIf Axis = 2 Then
                If Mode = True Then
                    cms2(1) = "1"
                Else
                    cms2(1) = "0"
                End If
            ElseIf Axis = 3 Then
                If Mode = True Then
                    cms2(2) = "1"
                Else
                    cms2(2) = "0"
                End If
            ElseIf Axis = 4 Then
                If Mode = True Then
                    cms2(0) = "1"
                    cms2(1) = "1"
                Else
                    cms2(0) = "0"
                    cms2(1) = "0"
                End If
            ElseIf Axis = 5 Then
                If Mode = True Then
                    cms2(0) = "1"
                    cms2(2) = "1"
                Else
                    cms2(0) = "0"
                    cms2(2) = "0"
                End If
            ElseIf Axis = 6 Then
                If Mode = True Then
                    cms2(1) = "1"
                    cms2(2) = "1"
                Else
                    cms2(1) = "0"
                    cms2(2) = "0"
                End If
            End If
            ' Axis 6 with Mode False gives C:,0,0, and Axis 1 with True gives C:1,,.
            _FreeHold = cms & cms2(0).ToString & "," & cms2(1).ToString & "," & cms2(2).ToString
        Catch ex As Exception
            _FreeHold = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' ステータス確認指令
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function

    ''' <summary>
    ''' ステータス確認指令
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function _StatusQ() As String
        ' Returns the same text as StatusQ.
        _StatusQ = "Q:"
    End Function

    ''' <summary>
    ''' ステータス確認指令（走行中か確認する）
    ''' 本体ファームVer1.10～
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function Status2() As String
        ' Fixed text, the same as _Status2.
        Status2 = "!:"
    End Function

    ''' <summary>
    ''' ステータス確認指令（走行中か確認する）
    ''' 本体ファームVer1.10～
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function _Status2() As String
        _Status2 = "!:"
    End Function

    ''' <summary>
    ''' ステータス確認指令
    ''' </summary>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function _Status3() As String
        ' Adds S after the Q: query that StatusQ returns.
        _Status3 = "Q:S"
    End Function

    ''' <summary>
    ''' その他（直接指示された文字列を送信する）
    ''' </summary>
    ''' <param name="Func">文字列</param>
    ''' <param name="Para1">パラメータ１</param>
    ''' <param name="Para2">パラメータ２</param>
    ''' <param name="Para3">パラメータ３</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function _InsideInformation(ByVal Func As String, _
                    Optional ByVal Para1 As String = "", _
                    Optional ByVal Para2 As String = "", _
                    Optional ByVal Para3 As String = "") As String
        Const cms = "?:"
        Try
            ' An empty or Nothing Func gives an empty result. The optional parameters may stay
            ' empty.
            If Func Is Nothing OrElse Func = "" Then Throw New Exception
            ' Func and the three parameters are joined with no separators, so any delimiter the
            ' device needs must already be in the arguments. Func A with Para1 1 gives ?:A1.
            _InsideInformation = cms & Func & Para1 & Para2 & Para3
        Catch ex As Exception
            _InsideInformation = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Selector for RemoteControl. Each value picks one fixed P: command, and only PgNumber also
    ''' reads the program number.
    ''' </summary>
    Public Enum ProgramFunction
        Remote = 1
        Host = 2
        PgNumber = 3
        PgStart = 4
        PgEnd = 5
        PgPauseOn = 6
        PgPauseOff = 7
        PgCompNo = 8
        PgCompYes = 9
        TrgNo = 10
        TrgYes = 11
    End Enum

    ''' <summary>
    ''' Program numbers that RemoteControl can append after P:P.
    ''' </summary>
    Public Enum ProgramNo
        Number1 = 1
        Number2 = 2
    End Enum

    ''' <summary>
    ''' プログラム動作選択
    ''' </summary>
    ''' <param name="Func">機能</param>
    ''' <param name="PgNumber">プログラム番号（機能がPgNumber以外は省略可）</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function RemoteControl(ByRef Func As ProgramFunction, _
                                  Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
        ' Func is ByRef but only read. An enum value outside 1 to 11 falls to Case Else and yields
        ' an empty string.
        Select Case Func
            Case ProgramFunction.Remote
                RemoteControl = "P:" & "R"  'リモート設定
            Case ProgramFunction.Host
                RemoteControl = "P:" & "H"  'ホスト設定
            Case ProgramFunction.PgNumber
                ' The ProgramNo enum is concatenated as its number, so Number2 gives P:P2 with no
                ' zero padding.
                RemoteControl = "P:" & "P" & PgNumber  'プログラム選択(01～99)
            Case ProgramFunction.PgStart
                RemoteControl = "P:" & "S"  'プログラムリモート起動
            Case ProgramFunction.PgEnd
                RemoteControl = "P:" & "E"  'プログラム終了
            Case ProgramFunction.PgPauseOn
                RemoteControl = "P:" & "U0" '一時停止/解除(一時停止)
            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:" & "U1" '一時停止/解除(一時停止解除)
            Case ProgramFunction.PgCompNo
                RemoteControl = "P:" & "C0" '解像度/精細度(0.5μmもしくは1μm)
            Case ProgramFunction.PgCompYes
                RemoteControl = "P:" & "C1" '解像度/精細度(0.1μmもしくは0.2μm)
            Case ProgramFunction.TrgNo
                RemoteControl = "P:" & "T0" '高速トリガON/OFF(ON)
            Case ProgramFunction.TrgYes
                RemoteControl = "P:" & "T1" '高速トリガON/OFF(OFF)
            Case Else
                RemoteControl = ""
                Exit Function
        End Select
    End Function

    ''' <summary>
    ''' プログラム動作選択
    ''' </summary>
    ''' <param name="Cmd">コマンド</param>
    ''' <param name="PgNum">P:1～P:9</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function _RemoteControl(ByVal Cmd As String, Optional ByVal PgNum As Integer = 1) As String
        Const cms = "P:"
        _RemoteControl = cms
        Try
            ' An empty or Nothing Cmd is rejected. Any other text except P is appended unchecked,
            ' so Cmd S gives P:S.
            If Cmd Is Nothing OrElse Cmd = "" Then
                Throw New Exception
            ElseIf Cmd = "P" Then
                ' Only the P command takes a number, limited to 1 to 9; Cmd P with PgNum 3 gives
                ' P:P3. PgNum is ignored for other commands.
                If PgNum < 1 OrElse PgNum > 9 Then Throw New Exception

                _RemoteControl = _RemoteControl & Cmd & PgNum
            Else
                _RemoteControl = _RemoteControl & Cmd
            End If
        Catch ex As Exception
            _RemoteControl = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Accepts one of seven mode names in any letter case and writes it upper-cased after MODE:, so
    ''' remote gives MODE:REMOTE. An unknown name gives an empty string. A Nothing Mode raises on
    ''' ToUpper inside the Try, which also gives an empty string.
    ''' </summary>
    Public Function _ControlMode(ByVal Mode As String) As String
        Const cms = "MODE:"
        _ControlMode = cms
        Try
            Select Case Mode.ToUpper()
                Case "HOST", "MANUAL", "REMOTE", "TEACHING", "EDIT", "LOAD", "TEST"
                    _ControlMode = _ControlMode & Mode.ToUpper
                Case Else
                    Throw New Exception
            End Select
        Catch ex As Exception
            _ControlMode = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' メモリスイッチ設定
    ''' </summary>
    ''' <param name="Number">番号(01～96)</param>
    ''' <param name="Data">設定値</param>
    ''' <returns>コントロールデバイスに渡す文字列</returns>
    Public Function MemorySwitch(ByRef Number As Int16, ByRef Data As Int16) As String

        'メモリスイッチ設定
        MemorySwitch = "B:P" & Number & "P" & Data
    End Function

    Public Enum FcmdFunction
        Program = 1
        MemorySW = 2
    End Enum

    ''' <summary>
    ''' UpLoad is 0, the Load value that Fcommand treats as up; every other Load value counts as
    ''' down there.
    ''' </summary>
    Public Enum LoadDir
        UpLoad = 0
        DownLoad = 1
    End Enum

    Public Enum TriggerFunction
        tTimer = 1
        tPulse = 2
        tStop = 3
        tOut = 4
    End Enum

    ''' <summary>
    ''' Func 0 selects program data and Func 1 the memory switch; any other Func raises and becomes
    ''' an empty string. Load 0 means up and any non-zero Load means down.
    ''' </summary>
    Public Function Fcommand(ByVal Func As Integer, ByVal Load As Integer, Optional ByVal PgNumber As Integer = 1) As String

        'F:PU,F:PD,F:MU,F:MD
        Try
            Select Case Func
                Case 0          'プログラムデータ
                    ' Program data accepts only program 1 or 2. Func 0, Load 1 and PgNumber 2 give
                    ' F:P2D.
                    If PgNumber = 1 OrElse PgNumber = 2 Then
                        If Load = 0 Then    'up
                            Fcommand = "F:P" & PgNumber & "U"
                        Else                'down
                            Fcommand = "F:P" & PgNumber & "D"
                        End If
                    Else
                        Throw New Exception
                    End If
                Case 1          'メモリスイッチ
                    ' PgNumber is ignored for the memory switch, which gives F:MU or F:MD.
                    If Load = 0 Then    'up
                        Fcommand = "F:MU"
                    Else                'down
                        Fcommand = "F:MD"
                    End If
                Case Else
                    Throw New Exception
            End Select

        Catch ex As Exception
            Fcommand = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Func 0 means program data, and every other Func value is treated as the memory switch rather
    ''' than rejected. LoadDir True means up.
    ''' </summary>
    Public Function _Fcommand(ByVal Func As Integer, ByVal LoadDir As Boolean, Optional ByVal PgNum As Integer = 1) As String

        'F:PU,F:PD,F:MU,F:MD
        Const cms = "F:"
        _Fcommand = cms
        Try
            If Func = 0 Then          'プログラムデータ
                ' Program numbers 1 to 8 are allowed here, wider than Fcommand's 1 or 2. Func 0,
                ' True and 5 give F:P5U.
                If PgNum < 1 OrElse PgNum > 8 Then Throw New Exception

                If LoadDir = True Then    'up
                    _Fcommand = _Fcommand & "P" & CStr(PgNum) & "U"
                Else                'down
                    _Fcommand = _Fcommand & "P" & CStr(PgNum) & "D"
                End If
            Else          'メモリスイッチ
                If LoadDir = True Then    'up
                    _Fcommand = _Fcommand & "MU"
                Else                'down
                    _Fcommand = _Fcommand & "MD"
                End If
            End If
        Catch ex As Exception
            _Fcommand = ""
            Exit Function
        End Try
    End Function

    Public Function _IDN() As String
        ' Fixed identification query without the colon form used by the first command family.
        _IDN = "*IDN?"
    End Function

    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As AxisNumber3) As String
        ' Passes the reply text and axis through unchanged; the result is whatever
        ' In4Get_Coordinate_Value returns.
        Get_Coordinate_Value = In4Get_Coordinate_Value(Qstatus, Axes)
    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Int16) As String
        ' Passes the reply and ACKNumber through to In4Get_Stage_Status and returns its result as
        ' is.
        Get_Stage_Status = In4Get_Stage_Status(Qstatus, ACKNumber)
    End Function

    ''' <summary>
    ''' Esp_ methods share one pattern: check the numeric arguments, then write them in front of or
    ''' behind a mnemonic. A failed check throws inside Try, and the bare Catch turns it into an
    ''' empty string. Here nn 0 or 1 gives LC0 or LC1.
    ''' </summary>
    Public Function Esp_SetLC(ByVal nn As Integer) As String
        Try
            If 0 > nn Or nn > 1 Then
                Throw New Exception
            End If
            Esp_SetLC = "LC" & nn
        Catch
            Esp_SetLC = ""
        End Try
    End Function

    Public Function Esp_GetLC() As String
        Esp_GetLC = "LC?"
    End Function

    ''' <summary>
    ''' The axis goes in front of the mnemonic, so axis 2 gives 2MF; 0 or 4 gives an empty string.
    ''' </summary>
    Public Function Esp_SetMF(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_SetMF = axis & "MF"
        Catch
            Esp_SetMF = ""
        End Try
    End Function

    Public Function Esp_GetMF(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Query form with the same 1 to 3 check, for example 2MF?.
            Esp_GetMF = axis & "MF?"
        Catch
            Esp_GetMF = ""
        End Try
    End Function

    Public Function Esp_SetMK(ByVal axis As String) As String
        Try
            ' The axis arrives as text. An empty string passes the check and gives a bare MK, and
            ' digits 1 to 3 give 1MK to 3MK. Text that CInt cannot convert raises inside Try and
            ' gives an empty string. Or evaluates both CInt calls.
            If axis.Length <> 0 AndAlso (1 > CInt(axis) Or CInt(axis) > 3) Then
                Throw New Exception
            End If

            Esp_SetMK = axis & "MK"
        Catch
            Esp_SetMK = ""
        End Try
    End Function

    Public Function Esp_GetMK(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetMK = axis & "MK?"
        Catch
            Esp_GetMK = ""
        End Try
    End Function

    Public Function Esp_SetMO(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_SetMO = axis & "MO"
        Catch
            Esp_SetMO = ""
        End Try
    End Function

    Public Function Esp_GetMO(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetMO = axis & "MO?"
        Catch
            Esp_GetMO = ""
        End Try
    End Function

    Public Function Esp_RS() As String
        Esp_RS = "RS"
    End Function

    Public Function Esp_SetYZ(ByVal nn As Integer) As String
        Try
            ' Accepted values are those whose tens digit and units digit both lie in 0 to 4: 0 to
            ' 4, 10 to 14, and so on up to 40 to 44. So 23 gives YZ23 and 25 gives an empty
            ' string.
            If (0 <= nn And nn < 5) Or (10 <= nn And nn < 15) Or (20 <= nn And nn < 25) Or (30 <= nn And nn < 35) Or (40 <= nn And nn < 45) Then

            Else
                Throw New Exception
            End If

            Esp_SetYZ = "YZ" & nn
        Catch
            Esp_SetYZ = ""
        End Try
    End Function

    Public Function Esp_GetYZ() As String
        Esp_GetYZ = "YZ?"
    End Function


    Public Function Esp_SetZE(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Only 5 or 7 pass. The value is then written as two upper-case hex digits plus an H
            ' suffix, so axis 1 with 7 gives 1ZE07H.
            If nn = 5 Or nn = 7 Then
            Else
                Throw New Exception
            End If

            Esp_SetZE = axis & "ZE" & nn.ToString("X2") & "H"
        Catch
            Esp_SetZE = ""
        End Try
    End Function

    Public Function Esp_GetZE(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetZE = axis & "ZE?"
        Catch
            Esp_GetZE = ""
        End Try
    End Function

    Public Function Esp_SetZF(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Only 5, 261, 517 and 773 pass. Hex writes them without padding as 5, 105, 205 and
            ' 305, so axis 2 with 261 gives 2ZF105H.
            If nn = 5 Or nn = 261 Or nn = 517 Or nn = 773 Then
            Else
                Throw New Exception
            End If

            Esp_SetZF = axis & "ZF" & Hex(nn) & "H"
        Catch
            Esp_SetZF = ""
        End Try
    End Function

    Public Function Esp_GetZF(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetZF = axis & "ZF?"
        Catch
            Esp_GetZF = ""
        End Try
    End Function

    Public Function Esp_SetZS(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Only 4 or 5 pass, written as two hex digits plus H, so axis 3 with 4 gives 3ZS04H.
            If nn = 4 Or nn = 5 Then
            Else
                Throw New Exception
            End If

            Esp_SetZS = axis & "ZS" & nn.ToString("X2") & "H"
        Catch
            Esp_SetZS = ""
        End Try
    End Function

    Public Function Esp_GetZS(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetZS = axis & "ZS?"
        Catch
            Esp_GetZS = ""
        End Try
    End Function

    Public Function Esp_GetZU() As String
        Esp_GetZU = "ZU"
    End Function

    Public Function Esp_GetDP(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetDP = axis & "DP?"
        Catch
            Esp_GetDP = ""
        End Try
    End Function

    Public Function Esp_GetDV(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' No question mark is appended here, so axis 1 gives 1DV.
            Esp_GetDV = axis & "DV"
        Catch
            Esp_GetDV = ""
        End Try
    End Function

    Public Function Esp_GetID(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetID = axis & "ID?"
        Catch
            Esp_GetID = ""
        End Try
    End Function


    Public Function Esp_GetMD(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetMD = axis & "MD?"
        Catch
            Esp_GetMD = ""
        End Try
    End Function

    Public Function Esp_GetPH() As String
        Esp_GetPH = "PH"
    End Function

    Public Function Esp_GetTB() As String
        Esp_GetTB = "TB?"
    End Function

    Public Function Esp_GetTE(ByVal nn As Integer) As String
        Try
            ' nn 0 gives the query TE?, and 1 or 2 are appended as TE1 or TE2. Anything else gives
            ' an empty string.
            If 0 > nn Or nn > 2 Then
                Throw New Exception
            End If

            If nn = 0 Then
                Esp_GetTE = "TE?"
            Else
                Esp_GetTE = "TE" & nn
            End If

        Catch
            Esp_GetTE = ""
        End Try
    End Function

    Public Function Esp_GetTP(ByVal axis As Integer) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Axis 0 means no axis prefix, so 0 gives TP and 2 gives 2TP.
            If axis = 0 Then
                Esp_GetTP = "TP"
            Else
                Esp_GetTP = axis & "TP"
            End If
        Catch
            Esp_GetTP = ""
        End Try
    End Function

    Public Function Esp_GetTS(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If
            If 0 > nn Or nn > 1 Then
                Throw New Exception
            End If

            ' Axis 0 again drops the prefix. nn 1 appends a 1 and nn 0 appends nothing, so axis 2
            ' with nn 1 gives 2TS1, and axis 0 with nn 0 gives TS.
            If axis = 0 Then
                Esp_GetTS = "TS"
            Else
                Esp_GetTS = axis & "TS"
            End If
            If nn = 1 Then
                Esp_GetTS = Esp_GetTS & nn
            End If
        Catch
            Esp_GetTS = ""
        End Try
    End Function

    Public Function Esp_GetTX(ByVal nn As Integer) As String
        Try
            If 0 > nn Or nn > 1 Then
                Throw New Exception
            End If

            Esp_GetTX = "TX"
            ' nn 0 gives TX and nn 1 gives TX1.
            If nn = 1 Then
                Esp_GetTX = Esp_GetTX & nn
            End If
        Catch
            Esp_GetTX = ""
        End Try
    End Function

    Public Function Esp_GetVE() As String
        Esp_GetVE = "VE"
    End Function

    Public Function Esp_SetAB(ByVal nn As Integer) As String
        Try
            If 0 > nn Or nn > 1 Then
                Throw New Exception
            End If

            Esp_SetAB = "AB"
            ' The digit is written only for 0, so nn 0 gives AB0 and nn 1 gives a plain AB.
            If nn = 0 Then
                Esp_SetAB = Esp_SetAB & nn
            End If
        Catch
            Esp_SetAB = ""
        End Try
    End Function

    Public Function Esp_SetDH(ByVal axis As Integer, ByVal nn As String) As String
        Try
            ' Axis 0 is allowed here and, unlike in Esp_SetST, stays as a 0 prefix, so axis 0 with
            ' 12 gives 0DH12. nn is passed through as text and must be non-empty. A Nothing nn
            ' raises on Length and gives an empty string.
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetDH = axis & "DH" & nn
        Catch
            Esp_SetDH = ""
        End Try
    End Function

    Public Function Esp_GetDH(ByVal axis As Integer) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetDH = axis & "DH?"
        Catch
            Esp_GetDH = ""
        End Try
    End Function

    Public Function Esp_SetMT(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' nn may be empty, + or -. Empty writes the bare command, so axis 1 with + gives 1MT+,
            ' and with empty text gives 1MT.
            If nn.Length = 0 Or nn = "+" Or nn = "-" Then
            Else
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Esp_SetMT = axis & "MT"
            Else
                Esp_SetMT = axis & "MT" & nn
            End If
        Catch
            Esp_SetMT = ""
        End Try
    End Function
    Public Function Esp_GetMT(ByVal axis As Integer) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetMT = axis & "MT?"
        Catch
            Esp_GetMT = ""
        End Try
    End Function

    Public Function Esp_SetMV(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Same rule as Esp_SetMT; axis 3 with - gives 3MV-.
            If nn.Length = 0 Or nn = "+" Or nn = "-" Then
            Else
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Esp_SetMV = axis & "MV"
            Else
                Esp_SetMV = axis & "MV" & nn
            End If
        Catch
            Esp_SetMV = ""
        End Try
    End Function

    Public Function Esp_GetMV(ByVal axis As Integer) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetMV = axis & "MV?"
        Catch
            Esp_GetMV = ""
        End Try
    End Function

    Public Function Esp_SetOR(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 0 > axis OrElse axis > 3 Then
                Throw New Exception
            End If

            ' nn -1 means no argument, which gives 2OR for axis 2. Values 0 to 9 are appended, as
            ' in 2OR4. OrElse stops at the first failed bound.
            If -1 > nn OrElse nn > 9 Then
                Throw New Exception
            End If

            If nn = -1 Then
                Esp_SetOR = axis & "OR"
            Else
                Esp_SetOR = axis & "OR" & nn
            End If
        Catch
            Esp_SetOR = ""
        End Try
    End Function

    Public Function Esp_SetPA(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' The text is appended verbatim after the axis and mnemonic; only emptiness is
            ' checked. Axis 1 with 10.5 gives 1PA10.5.
            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetPA = axis & "PA" & nn
        Catch
            Esp_SetPA = ""
        End Try
    End Function

    Public Function Esp_GetPA(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetPA = axis & "PA?"
        Catch
            Esp_GetPA = ""
        End Try
    End Function

    Public Function Esp_SetPR(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Same rule as Esp_SetPA; axis 2 with -1.5 gives 2PR-1.5.
            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetPR = axis & "PR" & nn
        Catch
            Esp_SetPR = ""
        End Try
    End Function

    ''' <summary>
    ''' Used by StopStage. Axis 0 gives a plain ST with no prefix, and 1 to 3 give 1ST to 3ST.
    ''' </summary>
    Public Function Esp_SetST(ByVal axis As Integer) As String
        Try
            If 0 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If axis = 0 Then
                Esp_SetST = "ST"
            Else
                Esp_SetST = axis & "ST"
            End If
        Catch
            Esp_SetST = ""
        End Try
    End Function

    Public Function Esp_SetFE(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetFE = axis & "FE" & nn
        Catch
            Esp_SetFE = ""
        End Try
    End Function
    Public Function Esp_GetFE(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetFE = axis & "FE?"
        Catch
            Esp_GetFE = ""
        End Try
    End Function

    Public Function Esp_GetQI(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetQI = axis & "QI?"
        Catch
            Esp_GetQI = ""
        End Try
    End Function

    Public Function Esp_GetQM(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetQM = axis & "QM?"
        Catch
            Esp_GetQM = ""
        End Try
    End Function

    Public Function Esp_GetQR(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetQR = axis & "QR?"
        Catch
            Esp_GetQR = ""
        End Try
    End Function
    Public Function Esp_SetSL(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetSL = axis & "SL" & nn
        Catch
            Esp_SetSL = ""
        End Try
    End Function
    Public Function Esp_GetSL(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetSL = axis & "SL?"
        Catch
            Esp_GetSL = ""
        End Try
    End Function
    Public Function Esp_SetSN(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' nn 0 to 23 is appended; axis 1 with 5 gives 1SN5.
            If 0 > nn Or nn > 23 Then
                Throw New Exception
            End If

            Esp_SetSN = axis & "SN" & nn
        Catch
            Esp_SetSN = ""
        End Try
    End Function
    Public Function Esp_GetSN(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetSN = axis & "SN?"
        Catch
            Esp_GetSN = ""
        End Try
    End Function
    Public Function Esp_SetSR(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetSR = axis & "SR" & nn
        Catch
            Esp_SetSR = ""
        End Try
    End Function
    Public Function Esp_GetSR(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetSR = axis & "SR?"
        Catch
            Esp_GetSR = ""
        End Try
    End Function
    Public Function Esp_SetSU(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetSU = axis & "SU" & nn
        Catch
            Esp_SetSU = ""
        End Try
    End Function
    Public Function Esp_GetSU(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' No question mark is appended here, so axis 2 gives 2SU.
            Esp_GetSU = axis & "SU"
        Catch
            Esp_GetSU = ""
        End Try
    End Function

    Public Function Esp_SetAP() As String
        Esp_SetAP = "AP"
    End Function

    Public Function Esp_SetEP(ByVal pgno As Integer) As String
        Try
            ' The program number goes in front and must be 1 to 4; pgno 3 gives 3EP.
            If 1 > pgno Or pgno > 4 Then
                Throw New Exception
            End If

            Esp_SetEP = pgno & "EP"
        Catch
            Esp_SetEP = ""
        End Try
    End Function

    Public Function Esp_SetEX(ByVal pgno As Integer, ByVal nn As Integer) As String
        Try
            If 1 > pgno Or pgno > 4 Then
                Throw New Exception
            End If

            ' nn must be at least 1 and at most &H7FFE8001, and is written in decimal; pgno 1 with
            ' 10 gives 1EX10.
            If 1 > nn Or nn > &H7FFE8001 Then
                Throw New Exception
            End If

            Esp_SetEX = pgno & "EX" & nn
        Catch
            Esp_SetEX = ""
        End Try
    End Function

    Public Function Esp_GetLP(ByVal pgno As Integer) As String
        Try
            If 1 > pgno Or pgno > 4 Then
                Throw New Exception
            End If

            Esp_GetLP = pgno & "LP"
        Catch
            Esp_GetLP = ""
        End Try
    End Function

    Public Function Esp_GetQP() As String
        Esp_GetQP = "QP"
    End Function

    Public Function Esp_GetXM() As String
        Esp_GetXM = "XM"
    End Function

    Public Function Esp_SetXX(ByVal pgno As Integer) As String
        Try
            If 1 > pgno Or pgno > 4 Then
                Throw New Exception
            End If

            Esp_SetXX = pgno & "XX"
        Catch
            Esp_SetXX = ""
        End Try
    End Function

    Public Function Esp_SetAC(ByVal axis As Integer, ByVal nn As Double) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' The bound 1 to 500,000,000 applies to a Double, so fractional values pass.
            If 1 > nn Or nn > 500000000 Then
                Throw New Exception
            End If

            ' InvariantCulture keeps a dot as the decimal mark whatever the system culture, so
            ' axis 1 with 2.5 gives 1AC2.5.
            Esp_SetAC = axis & "AC" & nn.ToString(Globalization.CultureInfo.InvariantCulture)
        Catch
            Esp_SetAC = ""
        End Try
    End Function

    Public Function Esp_GetAC(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetAC = axis & "AC?"
        Catch
            Esp_GetAC = ""
        End Try
    End Function

    Public Function Esp_GetAE(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetAE = axis & "AE?"
        Catch
            Esp_GetAE = ""
        End Try
    End Function

    Public Function Esp_GetAU(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetAU = axis & "AU?"
        Catch
            Esp_GetAU = ""
        End Try
    End Function

    Public Function Esp_SetBA(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetBA = axis & "BA" & nn
        Catch
            Esp_SetBA = ""
        End Try
    End Function

    Public Function Esp_GetBA(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetBA = axis & "BA?"
        Catch
            Esp_GetBA = ""
        End Try
    End Function

    Public Function Esp_SetCO(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then Throw New Exception

            If nn.Length = 0 Then Throw New Exception

            Esp_SetCO = axis & "CO" & nn
        Catch
            Esp_SetCO = ""
        End Try
    End Function

    Public Function Esp_GetCO(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetCO = axis & "CO?"
        Catch
            Esp_GetCO = ""
        End Try
    End Function

    Public Function Esp_SetJH(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetJH = axis & "JH" & nn
        Catch
            Esp_SetJH = ""
        End Try
    End Function

    Public Function Esp_GetJH(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetJH = axis & "JH?"
        Catch
            Esp_GetJH = ""
        End Try
    End Function

    Public Function Esp_SetJW(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetJW = axis & "JW" & nn
        Catch
            Esp_SetJW = ""
        End Try
    End Function

    Public Function Esp_GetJW(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetJW = axis & "JW?"
        Catch
            Esp_GetJW = ""
        End Try
    End Function

    Public Function Esp_SetOH(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetOH = axis & "OH" & nn
        Catch
            Esp_SetOH = ""
        End Try
    End Function

    Public Function Esp_GetOH(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetOH = axis & "OH?"
        Catch
            Esp_GetOH = ""
        End Try
    End Function

    Public Function Esp_SetOL(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetOL = axis & "OL" & nn
        Catch
            Esp_SetOL = ""
        End Try
    End Function

    Public Function Esp_GetOL(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetOL = axis & "OL?"
        Catch
            Esp_GetOL = ""
        End Try
    End Function

    Public Function Esp_SetOM(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' nn 0 to 9 is appended as one digit, as in 1OM3.
            If 0 > nn Or nn > 9 Then
                Throw New Exception
            End If

            Esp_SetOM = axis & "OM" & nn
        Catch
            Esp_SetOM = ""
        End Try
    End Function

    Public Function Esp_GetOM(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetOM = axis & "OM?"
        Catch
            Esp_GetOM = ""
        End Try
    End Function

    Public Function Esp_SetSH(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Unlike most text setters here, empty nn is accepted and gives the bare command 1SH;
            ' otherwise the text follows, as in 1SH5.
            If nn.Length = 0 Then
                Esp_SetSH = axis & "SH"
            Else
                Esp_SetSH = axis & "SH" & nn
            End If
        Catch
            Esp_SetSH = ""
        End Try
    End Function

    Public Function Esp_GetSH(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetSH = axis & "SH?"
        Catch
            Esp_GetSH = ""
        End Try
    End Function

    Public Function Esp_SetVA(ByVal axis As Integer, ByVal nn As String) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            If nn.Length = 0 Then
                Throw New Exception
            End If

            Esp_SetVA = axis & "VA" & nn
        Catch
            Esp_SetVA = ""
        End Try
    End Function

    Public Function Esp_GetVA(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetVA = axis & "VA?"
        Catch
            Esp_GetVA = ""
        End Try
    End Function

    Public Function Esp_GetVU(ByVal axis As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            Esp_GetVU = axis & "VU?"
        Catch
            Esp_GetVU = ""
        End Try
    End Function

    Public Function Esp_SetDL(ByVal labelno As Integer) As String
        Try
            ' Label numbers 1 to 9 go in front, and the output ends in DL?, as in 4DL?.
            If 1 > labelno Or labelno > 9 Then
                Throw New Exception
            End If

            Esp_SetDL = labelno & "DL?"
        Catch
            Esp_SetDL = ""
        End Try
    End Function

    Public Function Esp_SetJL(ByVal labelno As Integer, ByVal nn As Integer) As String
        Try
            If 1 > labelno Or labelno > 9 Then
                Throw New Exception
            End If

            ' nn must be 1 to &HFFFF (65535); labelno 2 with 100 gives 2JL100.
            If 1 > nn Or nn > &HFFFF Then
                Throw New Exception
            End If

            Esp_SetJL = labelno & "JL" & nn
        Catch
            Esp_SetJL = ""
        End Try
    End Function

    Public Function Esp_SetRQ(ByVal nn As Integer) As String
        Try
            ' No prefix is written; nn 0 to 31 gives RQ0 to RQ31.
            If 0 > nn Or nn > 31 Then
                Throw New Exception
            End If

            Esp_SetRQ = "RQ" & nn
        Catch
            Esp_SetRQ = ""
        End Try
    End Function

    Public Function Esp_SetSA(ByVal nn As Integer) As String
        Try
            ' nn 1 to 30 gives SA1 to SA30.
            If 1 > nn Or nn > 30 Then
                Throw New Exception
            End If

            Esp_SetSA = "SA" & nn
        Catch
            Esp_SetSA = ""
        End Try
    End Function

    Public Function Esp_GetSA(ByVal axis As Integer) As String
        Esp_GetSA = "SA?"
    End Function

    Public Function Esp_SetWP(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' Only the axis is checked, and nn is appended as its decimal text; axis 1 with -5
            ' gives 1WP-5.
            Esp_SetWP = axis & "WP" & nn
        Catch
            Esp_SetWP = ""
        End Try
    End Function

    Public Function Esp_SetWS(ByVal axis As Integer, ByVal nn As Integer) As String
        Try
            If 1 > axis Or axis > 3 Then
                Throw New Exception
            End If

            ' nn 0 to 60000 is appended; axis 2 with 500 gives 2WS500.
            If 0 > nn Or nn > 60000 Then
                Throw New Exception
            End If

            Esp_SetWS = axis & "WS" & nn
        Catch
            Esp_SetWS = ""
        End Try
    End Function

    Public Function Esp_SetWT(ByVal nn As Integer) As String
        Try
            If 0 > nn Or nn > 60000 Then
                Throw New Exception
            End If

            ' Same 0 to 60000 bound without an axis prefix, as in WT100.
            Esp_SetWT = "WT" & nn
        Catch
            Esp_SetWT = ""
        End Try
    End Function

    Public Function Esp_SetBG(ByVal iono As Integer, ByVal nn As Integer) As String
        Try
            ' I/O numbers 0 to 22 go in front. nn 0 gives the bare form, such as 5BG, and 1 to 4
            ' are appended, as in 5BG3.
            If 0 > iono Or iono > 22 Then
                Throw New Exception
            End If

            If 0 > nn Or nn > 4 Then
                Throw New Exception
            End If

            If nn = 0 Then
                Esp_SetBG = iono & "BG"
            Else
                Esp_SetBG = iono & "BG" & nn
            End If
        Catch
            Esp_SetBG = ""
        End Try
    End Function

    Public Function Esp_GetBG(ByVal iono As Integer) As String
        ' From here to the end, most methods check their arguments before Try. Bad input then
        ' throws an Exception to the caller instead of returning an empty string, and only the
        ' concatenation sits inside Try.
        If 0 > iono Or iono > 22 Then
            Throw New Exception
        End If

        Try
            Esp_GetBG = iono & "BG?"
        Catch
            Esp_GetBG = ""
        End Try
    End Function

    Public Function Esp_SetBK(ByVal axis As Integer, ByVal nn() As Integer) As String
        Dim retst As String = ""

        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' The array length selects the form: an empty array gives 1BK, and two elements give both
        ' values after BK with a comma, so {3, 4} gives 1BK3,4. One element, more than two, or a
        ' Nothing array throws to the caller.
        If nn.Count > 2 Then
            Throw New Exception
        End If

        If nn.Count = 1 Then
            Throw New Exception
        End If


        Try
            If nn.Count = 0 Then
                retst = axis & "BK"
            ElseIf nn.Count = 2 Then
                retst = axis & "BK" & nn(0).ToString & "," & nn(1)
            End If
        Catch
            Return ""
        End Try
        Return retst
    End Function

    Public Function Esp_GetBK(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetBK = axis & "BK?"
        Catch
            Esp_GetBK = ""
        End Try
    End Function

    Public Function Esp_SetBL(ByVal axis As Integer, ByVal nn As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' nn must be 0 or 1, as in 2BL1; a bad axis or nn throws to the caller.
        If 0 > nn Or nn > 1 Then
            Throw New Exception
        End If

        Try
            Esp_SetBL = axis & "BL" & nn
        Catch
            Esp_SetBL = ""
        End Try
    End Function

    Public Function Esp_GetBL(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetBL = axis & "BL?"
        Catch
            Esp_GetBL = ""
        End Try
    End Function

    Public Function Esp_SetBM(ByVal axis As Integer, ByVal nn() As Integer) As String
        Dim retst As String = ""

        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' Length checks sit outside Try and throw, while the per-element range checks below sit
        ' inside and give an empty string instead.
        If nn.Count > 2 Then
            Throw New Exception
        End If

        If nn.Count = 1 Then
            Throw New Exception
        End If


        Try
            If nn.Count = 0 Then
                retst = axis & "BM"
            ElseIf nn.Count = 2 Then
                ' The first value must be 0 to 10 and the second 0 or 1.
                If 0 > nn(0) Or nn(0) > 10 Then
                    Throw New Exception
                End If
                If 0 > nn(1) Or nn(1) > 1 Then
                    Throw New Exception
                End If

                ' A comma follows BM before the first value, so axis 1 with {2, 0} gives 1BM,2,0,
                ' unlike the 1BK3,4 form.
                retst = axis & "BM" & "," & nn(0) & "," & nn(1)
            End If
        Catch
            Return ""
        End Try
        Return retst
    End Function
    Public Function Esp_GetBM(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetBM = axis & "BM?"
        Catch
            Esp_GetBM = ""
        End Try
    End Function
    Public Function Esp_SetBN(ByVal axis As Integer, ByVal nn As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' nn must be 0 or 1, as in 3BN0; out-of-range values throw to the caller.
        If 0 > nn Or nn > 1 Then
            Throw New Exception
        End If

        Try
            Esp_SetBN = axis & "BN" & nn
        Catch
            Esp_SetBN = ""
        End Try
    End Function
    Public Function Esp_GetBN(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetBN = axis & "BN?"
        Catch
            Esp_GetBN = ""
        End Try
    End Function
    Public Function Esp_SetBP(ByVal axis As Integer, ByVal nn() As Integer) As String
        Dim retst As String = ""

        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' Accepts zero, two or three values, each 0 to 22. More than three or exactly one throws
        ' to the caller, while a value out of range gives an empty string.
        If nn.Count > 3 Then
            Throw New Exception
        End If

        If nn.Count = 1 Then
            Throw New Exception
        End If


        Try
            If nn.Count = 0 Then
                retst = axis & "BP"
            ElseIf nn.Count = 2 Then
                If 0 > nn(0) Or nn(0) > 22 Then
                    Throw New Exception
                End If
                If 0 > nn(1) Or nn(1) > 22 Then
                    Throw New Exception
                End If

                retst = axis & "BP" & nn(0) & "," & nn(1)
            ElseIf nn.Count = 3 Then
                If 0 > nn(0) Or nn(0) > 22 Then
                    Throw New Exception
                End If
                If 0 > nn(1) Or nn(1) > 22 Then
                    Throw New Exception
                End If
                If 0 > nn(2) Or nn(2) > 22 Then
                    Throw New Exception
                End If

                ' Axis 2 with {1, 5, 7} gives 2BP1,5,7, and with {1, 5} gives 2BP1,5.
                retst = axis & "BP" & nn(0) & "," & nn(1) & "," & nn(2)
            End If
        Catch
            Return ""
        End Try
        Return retst
    End Function
    Public Function Esp_GetBP(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetBP = axis & "BP?"
        Catch
            Esp_GetBP = ""
        End Try
    End Function

    Public Function Esp_SetBQ(ByVal axis As Integer, ByVal nn As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' nn must be 0 or 1; axis 1 with 1 gives 1BQ1.
        If 0 > nn Or nn > 1 Then
            Throw New Exception
        End If


        Try
            Esp_SetBQ = axis & "BQ" & nn
        Catch
            Esp_SetBQ = ""
        End Try
    End Function

    Public Function Esp_GetBQ(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetBQ = axis & "BQ?"
        Catch
            Esp_GetBQ = ""
        End Try
    End Function
    Public Function Esp_GetDC(ByVal nn() As Integer) As String
        ' Exactly six values are required or the call throws. The remaining checks are inside Try
        ' and give an empty string.
        If nn.Count <> 6 Then
            Throw New Exception
        End If

        Try
            ' Bounds per position: first 0 to 2, second 1 to 3, third exactly 0, fourth 0 to 7,
            ' fifth 0 to 15000, sixth 1 to 10000.
            If 0 > nn(0) Or nn(0) > 2 Then
                Throw New Exception
            End If

            If 1 > nn(1) Or nn(1) > 3 Then
                Throw New Exception
            End If

            If nn(2) <> 0 Then
                Throw New Exception
            End If

            If 0 > nn(3) Or nn(3) > 7 Then
                Throw New Exception
            End If

            If 0 > nn(4) Or nn(4) > 15000 Then
                Throw New Exception
            End If

            If 1 > nn(5) Or nn(5) > 10000 Then
                Throw New Exception
            End If

            ' {1, 2, 0, 3, 100, 10} gives DC1,2,0,3,100,10.
            Esp_GetDC = "DC" & nn(0) & "," & nn(1) & "," & nn(2) & "," & nn(3) & "," & nn(4) & "," & nn(5)
        Catch
            Esp_GetDC = ""
        End Try
    End Function
    Public Function Esp_GetDD() As String
        Esp_GetDD = "DD"
    End Function
    Public Function Esp_SetDE(ByVal nn As Integer) As String
        ' nn 0 or 1 gives DE0 or DE1, and anything else throws.
        If 0 > nn Or nn > 1 Then
            Throw New Exception
        End If

        Try
            Esp_SetDE = "DE" & nn
        Catch
            Esp_SetDE = ""
        End Try
    End Function
    Public Function Esp_GetDF() As String
        Esp_GetDF = "DF"
    End Function

    Public Function Esp_GetDG() As String
        Esp_GetDG = "DG"
    End Function
    Public Function Esp_SetSB(ByVal nn As Integer) As String
        If 0 > nn Or nn > &H7FF Then
            Throw New Exception
        End If

        Try
            ' nn 0 to &H7FF is written as four upper-case hex digits plus H, so 255 gives SB00FFH
            ' and 2047 gives SB07FFH.
            Esp_SetSB = "SB" & nn.ToString("X4") & "H"
        Catch
            Esp_SetSB = ""
        End Try
    End Function
    Public Function Esp_GetSB() As String
        Esp_GetSB = "SB?"
    End Function
    Public Function Esp_SetUH(ByVal xx As Integer) As String
        ' I/O numbers 0 to 22 go in front, as in 7UH; out of range throws.
        If 0 > xx Or xx > 22 Then
            Throw New Exception
        End If

        Try
            Esp_SetUH = xx & "UH"
        Catch
            Esp_SetUH = ""
        End Try
    End Function
    Public Function Esp_SetUL(ByVal xx As Integer) As String
        ' Same 0 to 22 rule as Esp_SetUH, giving forms such as 7UL.
        If 0 > xx Or xx > 22 Then
            Throw New Exception
        End If

        Try
            Esp_SetUL = xx & "UL"
        Catch
            Esp_SetUL = ""
        End Try
    End Function
    Public Function Esp_SetHA(ByVal nn As Integer) As String
        ' nn 0 to &H1FFFFFFF is written in decimal rather than hex, as in HA1000.
        If 0 > nn Or nn > &H1FFFFFFF Then
            Throw New Exception
        End If

        Try
            Esp_SetHA = "HA" & nn
        Catch
            Esp_SetHA = ""
        End Try
    End Function
    Public Function Esp_GetHA() As String
        Esp_GetHA = "HA?"
    End Function
    Public Function Esp_GetHB() As String
        Esp_GetHB = "HB"
    End Function
    Public Function Esp_SetHC(ByVal nn() As String) As String
        ' Exactly three strings are joined with commas, each unchecked, so {1, 2, 3} gives
        ' HC1,2,3; any other count throws.
        If nn.Count <> 3 Then
            Throw New Exception
        End If

        Try
            Esp_SetHC = "HC" & nn(0) & "," & nn(1) & "," & nn(2)
        Catch
            Esp_SetHC = ""
        End Try
    End Function

    Public Function Esp_GetHC() As String
        Esp_GetHC = "HC?"
    End Function

    Public Function Esp_GetHE() As String
        Esp_GetHE = "HE?"
    End Function

    Public Function Esp_SetHF() As String
        Esp_SetHF = "HF"
    End Function

    Public Function Esp_GetHF() As String
        Esp_GetHF = "HF?"
    End Function

    Public Function Esp_SetHL(ByVal nn As String) As String
        ' nn is a single string, so Count is its character count. It must be exactly three
        ' characters, and the third must be B, C or H. The characters are then separated by
        ' commas, so 12B gives HL1,2,B.
        If nn.Count <> 3 Then
            Throw New Exception
        End If

        If Not (nn(2) = "B"c Or nn(2) = "C"c Or nn(2) = "H"c) Then
            Throw New Exception
        End If

        Try
            Esp_SetHL = "HL" & nn(0) & "," & nn(1) & "," & nn(2)
        Catch
            Esp_SetHL = ""
        End Try
    End Function

    Public Function Esp_GetHL() As String
        Esp_GetHL = "HL?"
    End Function

    Public Function Esp_SetHN(ByVal nn() As Integer) As String
        If nn.Count <> 2 Then
            Throw New Exception
        End If

        ' And binds tighter than Or, so the allowed ordered pairs are (1, 2), (2, 3) and (1, 3),
        ' and (2, 1) throws. {1, 3} gives HN1,3.
        If Not (nn(0) = 1 And nn(1) = 2 Or nn(0) = 2 And nn(1) = 3 Or nn(0) = 1 And nn(1) = 3) Then
            Throw New Exception
        End If

        Try
            Esp_SetHN = "HN" & nn(0) & "," & nn(1)
        Catch
            Esp_SetHN = ""
        End Try
    End Function

    Public Function Esp_GetHN() As String
        Esp_GetHN = "HN?"
    End Function

    Public Function Esp_SetHO() As String
        Esp_SetHO = "HO"
    End Function

    Public Function Esp_GetHO() As String
        Esp_GetHO = "HO?"
    End Function

    Public Function Esp_GetHP() As String
        Esp_GetHP = "HP"
    End Function

    Public Function Esp_SetHQ(ByVal nn As Integer) As String
        ' nn 1 to 8 gives HQ1 to HQ8, and anything else throws.
        If 1 > nn Or nn > 8 Then
            Throw New Exception
        End If

        Try
            Esp_SetHQ = "HQ" & nn
        Catch
            Esp_SetHQ = ""
        End Try
    End Function

    Public Function Esp_GetHQ() As String
        Esp_GetHQ = "HQ?"
    End Function

    Public Function Esp_SetHS() As String
        Esp_SetHS = "HS"
    End Function

    Public Function Esp_GetHS() As String
        Esp_GetHS = "HS?"
    End Function

    Public Function Esp_SetHV(ByVal nn As Integer) As String
        Try
            ' nn has no range check and is written in decimal, including negative values.
            Esp_SetHV = "HV" & nn
        Catch
            Esp_SetHV = ""
        End Try
    End Function

    Public Function Esp_GetHV() As String
        Esp_GetHV = "HV?"
    End Function

    Public Function Esp_SetHW(ByVal nn As Integer) As String
        ' Uses the same 0 to 60000 bound as Esp_SetWS and Esp_SetWT, but out-of-range values throw
        ' here rather than returning empty.
        If 0 > nn Or nn > 60000 Then
            Throw New Exception
        End If

        Try
            Esp_SetHW = "HW" & nn
        Catch
            Esp_SetHW = ""
        End Try
    End Function

    Public Function Esp_SetHX() As String
        Esp_SetHX = "HX"
    End Function

    Public Function Esp_SetHZ() As String
        Esp_SetHZ = "HZ"
    End Function

    Public Function Esp_SetGR(ByVal axis As Integer, ByVal nn As String) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' Non-empty text follows the axis and mnemonic, as in 1GR2. Empty text, a Nothing nn or a
        ' bad axis throws to the caller.
        If nn.Length = 0 Then
            Throw New Exception
        End If

        Try
            Esp_SetGR = axis & "GR" & nn
        Catch
            Esp_SetGR = ""
        End Try
    End Function

    Public Function Esp_GetGR(ByVal axis As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetGR = axis & "GR?"
        Catch
            Esp_GetGR = ""
        End Try
    End Function

    Public Function Esp_SetSS(ByVal axis As Integer, ByVal nn As Integer) As String
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        ' nn must be 0 to 3; axis 2 with 1 gives 2SS1, and out of range throws.
        If 0 > nn Or nn > 3 Then
            Throw New Exception
        End If

        Try
            Esp_SetSS = axis & "SS" & nn
        Catch
            Esp_SetSS = ""
        End Try
    End Function

    Public Function Esp_GetSS(ByVal axis As Integer) As String
        ' Query form with the 1 to 3 check outside Try, so axis 0 throws instead of returning
        ' empty, while axis 3 gives 3SS?.
        If 1 > axis Or axis > 3 Then
            Throw New Exception
        End If

        Try
            Esp_GetSS = axis & "SS?"
        Catch
            Esp_GetSS = ""
        End Try
    End Function

End Class
