''' <summary>
''' Drives one axis of a stage controller. Properties cache axis settings in private fields and,
''' when Check_StageType accepts the global Controller code, copy them to or from the shared MS_Data
''' table through Get_MSW and Set_MSW. Motion methods send text commands built by SGobj. Most public
''' methods follow one sequence with variations: Check_2Acc sets Acc_Flg to block overlapping calls,
''' Wait_Ready gates the command, SGWrite sends it, and an "OK" reply is read when Mode_ACK or
''' Mode_102 is set. Controllers that Check_OPT_Dev rejects then get a separate Go command, and
''' Acc_Flg is cleared on the way out. Controller codes also decide which wait number reaches
''' Wait_Ready and which command variant SGobj builds.
''' </summary>
Friend Class IAxes
    ''' <summary>
    ''' Axis numbers 1 to 4. Besides naming the axis in SGobj commands, the value offsets MS_Data
    ''' indexes in Get_MSW and Set_MSW and, for some controller codes, becomes the wait number
    ''' passed to Wait_Ready.
    ''' </summary>
    Public Enum IAxisNumber As Integer
        [Axis1] = 1
        [Axis2] = 2
        [Axis3] = 3
        [Axis4] = 4
    End Enum

    ''' <summary>
    ''' Speed levels, whose current value is kept in MS_Data(1). CurrentSpeedLevel reports 0 instead
    ''' of one of these members when Check_StageType rejects the controller.
    ''' </summary>
    Public Enum StageSpeedLevelEnum As Integer
        [StStageSpeedMin] = 1
        [StStageLevel2] = 2
        [StStageLevel3] = 3
        [StStageLevelMax] = 4
    End Enum

    ''' <summary>
    ''' Open or closed control. In MS_Data the encoding runs the other way round: a 0 entry means
    ''' Close and any other entry is read back as Open (see case 4 of Get_MSW and Set_MSW).
    ''' </summary>
    Public Enum StageControlTypeEnum As Integer
        [stStageControlOpen] = 0
        [stStageControlClose] = 1
    End Enum

    ''' <summary>
    ''' Each member's value equals the division count it names (Half is 2, Dv40 is 40). The
    ''' DivisionCount setter stores that plain number as a Short in m_DivisionCount before writing
    ''' it to MS_Data.
    ''' </summary>
    Public Enum DivisionEnum As Integer
        [DvFull] = 1  '/** Full Step モード */
        [DvHalf] = 2  '/** Half Step モード */
        [Dv4] = 4     '/** 4  division モード */
        [Dv5] = 5     '/** 5  division モード */
        [Dv8] = 8     '/** 8  division モード */
        [Dv10] = 10    '/** 10 division モード */
        [Dv16] = 16    '/** 16 division モード */
        [Dv20] = 20    '/** 20 division モード */
        [Dv40] = 40    '/** 40 division モード */
        [Dv80] = 80    '/** 80 division モード */
    End Enum

    ''' <summary>
    ''' Defaults applied by Class_Initialize_Renamed on construction. The Fast, Rate and Slow
    ''' defaults are copied into each of the four speed levels rather than into one slot.
    ''' </summary>
    Private Const m_def_AxisNumber As Short = 1
    Private Const m_def_BlockMoveSize As Short = 1000
    Private Const m_def_CurrentPosition As Short = 0
    Private Const m_def_Name As String = "Axes:"
    Private Const m_def_CurrentSpeedLevel As Short = 1
    Private Const m_def_DivisionCount As Short = 2
    Private Const m_def_Fast As Short = 1000
    Private Const m_def_MaxMovePulse As Integer = 99999
    Private Const m_def_Rate As Short = 20
    Private Const m_def_Slow As Short = 500
    ''' <summary>
    ''' Returned unchanged by SpeedCommand, since no member here assigns m_SpeedCommand another
    ''' value. Its S, F and R letters follow the same layout Get_MSW parses from controller replies.
    ''' </summary>
    Private Const m_def_SpeedCommand As String = "S500F1000R200"
    Private Const m_def_StageControlType As Boolean = True
    Private Const m_def_StepPerPulse As Short = 20
    Private Const m_def_Unit As String = "mm"
    Private Const m_def_ReverseOrigin As Boolean = False
    Private Const m_def_Grp_Num As Short = 1
    'プロパティ格納用ローカル変数
    Private m_AxisNumber As IAxisNumber
    Private m_BlockMoveSize As Integer
    Private m_CurrentPosition As Double
    Private m_Name As String
    Private m_CurrentSpeedLevel As StageSpeedLevelEnum
    Private m_DivisionCount As Short
    ''' <summary>
    ''' The speed arrays have indexes 0 to 4, but speed levels use 1 to 4, so index 0 stays 0. An
    ''' Index above 4 or below 0 passed to Fast, Rate_Renamed or Slow throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private m_Fast() As Integer = New Integer(4) {}
    Private m_MaxMovePulse As Integer
    Private m_Rate() As Integer = New Integer(4) {}
    Private m_Slow() As Integer = New Integer(4) {}
    Private m_SpeedCommand As String
    Private m_StageControlType As StageControlTypeEnum
    Private m_StepPerPulse As Double
    Private m_Unit As String
    Private m_ReverseOrigin As Boolean
    Private m_Grp_Num As Short

#Region ""
    '*** 2重アクセス禁止制御関係プロパティ、関数 Start ***
    '**********************************************
    '* 2重アクセス禁止制御関数                    *
    '*       【入力】Acc_Flg                      *
    '*       【戻値】True                        *
    '*               False                        *
    '**********************************************
    Private Acc_Flg As Boolean 'アクセス制御フラグ
#End Region

    ''' <summary>
    ''' Resets every cached setting to its default and clears Acc_Flg so the first guarded call can
    ''' proceed. m_ReverseOrigin is not assigned here and keeps the Boolean default False.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_AxisNumber = m_def_AxisNumber
        m_BlockMoveSize = m_def_BlockMoveSize
        m_CurrentPosition = m_def_CurrentPosition
        m_Name = m_def_Name
        m_CurrentSpeedLevel = m_def_CurrentSpeedLevel
        m_DivisionCount = m_def_DivisionCount
        Dim i As Short
        ' Levels 1 to 4 are filled. With the defaults, each level starts as Slow 500, Fast 1000
        ' and Rate 20.
        For i = 1 To 4
            m_Fast(i) = m_def_Fast
            m_Rate(i) = m_def_Rate
            m_Slow(i) = m_def_Slow
        Next
        m_MaxMovePulse = m_def_MaxMovePulse
        m_SpeedCommand = m_def_SpeedCommand
        m_StageControlType = m_def_StageControlType
        m_StepPerPulse = m_def_StepPerPulse
        m_Unit = m_def_Unit
        Acc_Flg = False
        m_Grp_Num = m_def_Grp_Num
    End Sub

    Public Sub New()
        MyBase.New()
        Call Class_Initialize_Renamed()
    End Sub

    Public Property AxisNumber() As IAxisNumber
        Get
            AxisNumber = m_AxisNumber
        End Get
        Set(ByVal value As IAxisNumber)
            Dim i As Short
            ' Only the magnitude is checked. 7 and -6 both become Axis4, while values from -4 to
            ' 4, including 0 and negatives, are stored as given.
            i = System.Math.Abs(CInt(value))
            If i > 4 Then
                m_AxisNumber = IAxisNumber.Axis4
            Else
                m_AxisNumber = value
            End If
        End Set
    End Property
    Public Property Grp_Num() As Short
        Get
            Grp_Num = m_Grp_Num
        End Get
        Set(ByVal Value As Short)
            ' Accepts only 1 or 2; any other value is ignored silently and the previous group
            ' number stays. Several methods send this as the wait number for controller codes 16
            ' and 17.
            If Value < 1 Or Value > 2 Then
                'エラー
            Else
                m_Grp_Num = Value
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ BlockMoveSize (R/W)             *
    '*       【戻値】Integer                      *
    '*      １ブロックのパルス数(BFモデル)
    '**********************************************
    Public Property BlockMoveSize() As Integer
        Get
            BlockMoveSize = m_BlockMoveSize
        End Get
        Set(ByVal value As Integer)
            ' Stored as given, with no range check and no controller check.
            m_BlockMoveSize = value
        End Set
    End Property

    '**********************************************
    '* プロパティ CurrentPosition (R)             *
    '*       【戻値】Double                       *
    '*               現在ステージ位置             *
    '**********************************************
    Public ReadOnly Property CurrentPosition() As Double
        Get
            ' Each read queries AxisCpos for the current axis and overwrites the cached
            ' m_CurrentPosition, so the field only holds the value from the most recent read.
            m_CurrentPosition = AxisCpos(AxisNumber)
            CurrentPosition = m_CurrentPosition
        End Get
    End Property

    '**********************************************
    '* プロパティ Name (R/W)                      *
    '*       【戻値】String                       *
    '*               機能名称                     *
    '**********************************************
    Public Property Name() As String
        Get
            Name = m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    '**********************************************
    '* プロパティ CurrentSpeedLevel (R)           *
    '*       【戻値】StageSpeedLevelEnum          *
    '*               現在の速度レベル             *
    '**********************************************
    Public ReadOnly Property CurrentSpeedLevel() As StageSpeedLevelEnum
        Get
            ' When Check_StageType accepts the controller, Get_MSW(0) refreshes the cached level
            ' from MS_Data(1) before it is returned. Otherwise the result is 0.
            If Check_StageType(Controller) Then
                Get_MSW(0)
                CurrentSpeedLevel = m_CurrentSpeedLevel
            Else
                CurrentSpeedLevel = 0
            End If
        End Get
    End Property

    '**********************************************
    '* プロパティ DivisionCount (R/W)             *
    '*       【戻値】DivisionEnum                 *
    '*               分割 ("1","2","4","5","8", _ *
    '*                    "10","16","20","40","80")*
    '**********************************************
    Public Property DivisionCount() As DivisionEnum
        Get
            If Check_StageType(Controller) Then
                ' Get_MSW(2) copies this axis's division count out of MS_Data before it is
                ' returned. The index depends on the controller code.
                Get_MSW(2)
                DivisionCount = m_DivisionCount
            Else
                DivisionCount = 0
            End If
        End Get
        Set(ByVal value As DivisionEnum)
            If Check_StageType(Controller) Then
                ' Negative enum values are made positive. The whole setter does nothing when
                ' Check_StageType rejects the controller, so the cached count keeps its old value.
                m_DivisionCount = CShort(System.Math.Abs(CInt(value)))
                Set_MSW(2)
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ Fast (R/W)                      *
    '*       【戻値】Integer                      *
    '*               ステージスピード1～4 (1～1000)
    '**********************************************
    Default Public Property Fast(ByVal Index As Short) As Integer
        '取得
        Get
            ' Get_MSW(1) queries the controller for levels 1 and 2 only. Reading level 3 or 4
            ' therefore returns the cached or default value.
            If Check_StageType(Controller) Then
                Get_MSW(1) ' ショット情報取得
                Fast = m_Fast(Index)
            Else
                Fast = 0
            End If
        End Get
        '設定
        Set(ByVal Value As Integer)
            If Check_StageType(Controller) Then
                ' Clamped to 1..500000: 0 becomes 1 and 600000 becomes 500000. Set_MSW(1) then
                ' copies all four levels into MS_Data, not only the one at Index.
                If Value < 1 Then
                    m_Fast(Index) = 1
                ElseIf Value > 500000 Then
                    m_Fast(Index) = 500000
                Else
                    m_Fast(Index) = Value
                End If
                Set_MSW(1) ' ショット書込み
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ MaxMovePulse (R/W)              *
    '*       【戻値】Integer                      *
    '*               最大移動パルス数             *
    '**********************************************
    Public Property MaxMovePulse() As Integer
        Get
            MaxMovePulse = m_MaxMovePulse
        End Get
        Set(ByVal value As Integer)
            ' Clamped to 1..999999999, which fits in Integer, so 0 or any negative becomes 1.
            ' Unlike most setters here, this one does not depend on the controller check and never
            ' touches MS_Data.
            If value < 1 Then
                m_MaxMovePulse = 1
            ElseIf value > 999999999 Then
                m_MaxMovePulse = 999999999
            Else
                m_MaxMovePulse = value
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ Rate (R/W)                      *
    '*       【戻値】Integer                      *
    '*               レート 1～4 (0～1000)        *
    '**********************************************
    Public Property Rate_Renamed(ByVal Index As Short) As Integer
        '取得
        Get
            ' Same flow as Fast. Get_MSW(1) refreshes levels 1 and 2 from the controller before
            ' the cached rate is returned.
            If Check_StageType(Controller) Then
                Get_MSW(1) ' ショット情報取得
                Rate_Renamed = m_Rate(Index)
            Else
                Rate_Renamed = 0
            End If
        End Get
        '設定
        Set(ByVal Value As Integer)
            If Check_StageType(Controller) Then
                ' Rates range over 0..1000, so 0 is kept, unlike Fast and Slow whose floor is 1.
                ' For example, -5 becomes 0 and 1500 becomes 1000.
                If Value < 0 Then
                    m_Rate(Index) = 0
                ElseIf Value > 1000 Then
                    m_Rate(Index) = 1000
                Else
                    m_Rate(Index) = Value
                End If
                Set_MSW(1) ' ショット書込み
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ Slow (R/W)                      *
    '*       【戻値】Integer                      *
    '*               ステージスピード1 (1～500000)*
    '**********************************************
    Public Property Slow(ByVal Index As Short) As Integer
        '取得
        Get
            ' Same flow as Fast. The value comes from the part of the reply that Get_MSW parses
            ' before the F letter.
            If Check_StageType(Controller) Then
                Get_MSW(1) ' ショット情報取得
                Slow = m_Slow(Index)
            Else
                Slow = 0
            End If
        End Get
        '設定
        Set(ByVal Value As Integer)
            If Check_StageType(Controller) Then
                ' Clamped to 1..500000 like Fast. All four levels are then written to MS_Data by
                ' Set_MSW(1).
                If Value < 1 Then
                    m_Slow(Index) = 1
                ElseIf Value > 500000 Then
                    m_Slow(Index) = 500000
                Else
                    m_Slow(Index) = Value
                End If
                Set_MSW(1) ' ショット書込み
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ SpeedCommand (R)                *
    '*       【戻値】String                       *
    '*      速度設定コマンド
    '**********************************************
    Public ReadOnly Property SpeedCommand() As String
        Get
            ' Controller code 10 gets an empty string; every other code gets the stored command.
            If Controller = 10 Then
                SpeedCommand = ""
            Else
                SpeedCommand = m_SpeedCommand
            End If
        End Get
    End Property

    '**********************************************
    '* プロパティ StageControlType (R/W)          *
    '*       【戻値】StageControlTypeEnum         *
    '*      コントロール方法(ベーシックモデル)
    '**********************************************
    Public Property StageControlType() As StageControlTypeEnum
        Get
            ' Get_MSW(4) decodes this axis's MS_Data entry: 0 yields Close and anything else
            ' yields Open. When the controller check fails, Open is reported.
            If Check_StageType(Controller) Then
                Get_MSW(4)       ' PULSE ショット情報取得
                StageControlType = m_StageControlType
            Else
                StageControlType = StageControlTypeEnum.stStageControlOpen
            End If
        End Get
        Set(ByVal value As StageControlTypeEnum)
            If Check_StageType(Controller) Then
                If value <> StageControlTypeEnum.stStageControlClose And value <> StageControlTypeEnum.stStageControlOpen Then
                    m_StageControlType = StageControlTypeEnum.stStageControlClose
                End If
                ' The value as given is what Set_MSW(4) encodes: Close is written as 0 and any
                ' other value as 1.
                m_StageControlType = value
                Set_MSW(4)       ' PULSE ショット書込み
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ StepPerPulse (R/W)              *
    '*       【戻値】Double                       *
    '*               1パルスの移動量              *
    '**********************************************
    Public Property StepPerPulse() As Double
        Get
            ' Get_MSW(5) loads the MS_Data entry through CShort, so the step returned after a
            ' refresh is a whole number.
            If Check_StageType(Controller) Then
                Get_MSW(5)       ' PULSE ショット情報取得
                StepPerPulse = m_StepPerPulse
            Else
                StepPerPulse = 0
            End If
        End Get
        Set(ByVal value As Double)
            If Check_StageType(Controller) Then
                ' The sign is dropped, so -0.5 is stored as 0.5. Set_MSW(5) then writes it with
                ' CInt, which rounds to the nearest integer with halves to even: 0.5 becomes 0 and
                ' 2.5 becomes 2 in MS_Data.
                m_StepPerPulse = System.Math.Abs(value)
                Set_MSW(5)       ' PULSE ショット書込み
            End If
        End Set
    End Property

    '**********************************************
    '* プロパティ Unit (R/W)                      *
    '*       【戻値】String                       *
    '*               単位 (mm or inch or none)    *
    '**********************************************
    Public Property Unit() As String
        Get
            ' Free text returned as stored; nothing here checks it against a list of units.
            Unit = m_Unit
        End Get
        Set(ByVal value As String)
            m_Unit = value
        End Set
    End Property

    '**********************************************
    '* プロパティ ReverseOrigin (R/W)             *
    '*       【戻値】Boolean                      *
    '*               原点復帰で逆向きの原点を探す*
    '**********************************************
    Public Property ReverseOrigin() As Boolean
        Get
            ' Get_MSW(3) maps a zero MS_Data entry to False and any other value to True. When
            ' Check_StageType rejects the controller, the getter reports True, because 1 converts
            ' to True.
            If Check_StageType(Controller) Then
                Get_MSW(3)       ' PULSE ショット情報取得
                ReverseOrigin = m_ReverseOrigin
            Else
                ReverseOrigin = 1
            End If
        End Get
        Set(ByVal value As Boolean)
            If Check_StageType(Controller) Then
                ' Set_MSW(3) writes 1 for True and 0 for False at the controller-specific index.
                m_ReverseOrigin = value
                Set_MSW(3)       ' PULSE ショット書込み
            End If
        End Set
    End Property

    '**********************************************
    '* メソッド GetPosition                       *
    '*       【機能】:現在座標を取得します。       *
    '*       【返値】:常時 現在座標値             *
    '*       【備考】:失敗時は０が返ります。      *
    '**********************************************
    Public Function GetPosition() As Integer
        ' Sends a status query and extracts this axis's coordinate from the reply. The result is 0
        ' when the guard, Wait_Ready, the write or the read fails, so a real position of 0 cannot
        ' be told apart from a failure by the result alone.
        Dim G_POS As String
        Dim Temp As String
        Dim sCpos As String
        Dim Wno As Short
        WR_Stp = True 'ストップフラグを落とす
        If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
            ' Controllers that Check_OPT_Dev accepts need a wait number: codes 16 and 17 use the
            ' group, others use the axis. For any other controller, Wno stays at its default 0,
            ' and that 0 is what Wait_Ready receives.
            If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                Wno = Grp_Num
            Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                Wno = AxisNumber
            End If
        End If
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            ' DoEvents lets pending window messages run while Acc_Flg is already set. A handler
            ' that calls another guarded method of this instance during the pump gets a failure
            ' from Check_2Acc instead of interleaving its commands with this one.
            System.Windows.Forms.Application.DoEvents()
            ' A False result from Wait_Ready skips the query entirely and falls through to return
            ' 0.
            If Wait_Ready(Wno) = False Then
            Else
                '**********************************************************************************************
                '
                ' バージョン07.08 TCシリーズ対応
                '   追記 : 以下の１行 (位置取得用StatusQコマンドの送信だけ Wno (stageno)をコマンド発行時に追加する)
                '
                If Check_OPT_Dev(Controller) Then
                    ' Only these controllers get the wait number inside the StatusQ command, and
                    ' the delimiter is appended before sending.
                    Temp = SGobj.StatusQ(Wno) & Comm_Delimiter
                    If Not SGWrite(Temp) Then  ' コマンド送信
                        GoTo AcsErr
                    End If
                Else
                    If Not SGWrite(SGobj.StatusQ) Then  ' コマンド送信
                        GoTo AcsErr
                    End If
                End If
                sCpos = Nothing
                ' SGRead fills sCpos by reference. On success, Get_Coordinate_Value picks the
                ' field for AxisNumber and CInt converts it, so a field of "-1500" gives -1500.
                If Not SGRead(sCpos, 0, True) Then
                    GetPosition = 0
                    Acc_Flg = False
                    Exit Function
                Else
                    Acc_Flg = False
                    G_POS = SGobj.Get_Coordinate_Value(sCpos, AxisNumber)
                    GetPosition = CInt(G_POS)
                    Exit Function
                End If
AcsErr:
                'Acc_Flgを0にしてFalseを返す
            End If
        End If
        ' Reached after a failed Wait_Ready or a failed write; both return 0 with the flag
        ' cleared.
        Acc_Flg = False
        GetPosition = 0
        Exit Function
    End Function

    '**********************************************
    '* メソッド Move                              *
    '*       【戻値】Boolen                       *
    '*      移動指令 移動したい軸の相対座標を指定
    '**********************************************
    Public Function Move(ByRef Vdata As Integer) As Boolean
        ' Sends a relative move of Vdata for this axis and waits until it completes. Controllers
        ' that Check_OPT_Dev accepts take one command carrying the wait number; the others need a
        ' separate Go and a final Wait_Stop. Returns True only after every step succeeds, and
        ' False on any failure, including when another call already holds Acc_Flg.
        Dim Temp As String
        Dim Wno As Short 'Insertion at 05.10.25
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            System.Windows.Forms.Application.DoEvents()
            If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
                If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                    Wno = Grp_Num
                Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                    Wno = AxisNumber
                End If
                'MoveRelativity(IAxisNumber Axis, Int32 X, Boolean Encorder, Short WaitNo)
                Temp = SGobj.MoveRelativity(AxisNumber, Vdata, 0, Wno) & Comm_Delimiter
                If Not SGWrite(Temp) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
            Else
                Temp = SGobj.MoveRelativity(AxisNumber, Vdata) & Comm_Delimiter
                If Not SGWrite(Temp) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
            End If
            ' In acknowledge mode, a reply is read after the command. It is upper-cased and
            ' searched for "OK" anywhere in it, so a reply such as "ok" passes, while "NG" or an
            ' empty reply jumps to AcsErr.
            If Mode_ACK Or Mode_102 Then
                Temp = Nothing
                If Not SGRead(Temp, 0, True) Then
                    GoTo AcsErr
                End If
                If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                    GoTo AcsErr
                End If
            End If
            ' Only controllers that Check_OPT_Dev rejects get a separate Go command, with its own
            ' acknowledgement check.
            If Not Check_OPT_Dev(Controller) Then
                Temp = SGobj.Go & Comm_Delimiter
                If Not SGWrite(Temp) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
            End If
            ' Completion is confirmed with Wait_Ready on the same wait number and, for controllers
            ' that Check_OPT_Dev rejects, also with Wait_Stop. A False from Wait_Ready falls
            ' through to return False.
            If Wait_Ready(Wno) = False Then
            Else
                If Not Check_OPT_Dev(Controller) Then
                    If Wait_Stop() = False Then
                        GoTo AcsErr
                    End If
                End If
                Acc_Flg = False
                Move = True
                Exit Function
            End If
' Every GoTo AcsErr lands here and continues to the shared exit, which clears Acc_Flg and returns
' False. A failure after the guard therefore never leaves the flag set.
AcsErr:
            'Acc_Flgを0にしてFalseを返す
        End If
        Acc_Flg = False
        Move = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド MoveEx                            *
    '*       【戻値】Boolen                       *
    '*      移動 移動したい軸の相対座標、速度指令を指定
    '**********************************************
    Public Function MoveEx(ByRef Vdata As Integer) As Boolean
        ' Delegates straight to Move with the same Vdata; no speed value is sent.
        Return Move(Vdata)
    End Function

    '**********************************************
    '* メソッド ResetPosition                     *
    '*       【戻値】Boolen                       *
    '*      現在の位置を原点にする
    '**********************************************
    Public Function ResetPosition() As Boolean
        ' Sends SGobj.ReturnLogicalOrigin for this axis, adding the wait number for controllers
        ' that Check_OPT_Dev accepts, and then waits for ready again. No Go command or Wait_Stop
        ' follows, unlike Move.
        Dim Temp As String
        Dim Wno As Short 'Insertion at 05.10.25
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
                If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                    Wno = Grp_Num
                Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                    Wno = AxisNumber
                End If
            End If
            If Wait_Ready(Wno) = False Then
            Else
                If Check_OPT_Dev(Controller) Then
                    Temp = SGobj.ReturnLogicalOrigin(AxisNumber, Wno) & Comm_Delimiter      'TC
                    If Not SGWrite(Temp) Then
                        GoTo AcsErr
                    End If
                Else
                    Temp = SGobj.ReturnLogicalOrigin(AxisNumber) & Comm_Delimiter           'TC以外
                    If Not SGWrite(Temp) Then
                        GoTo AcsErr
                    End If
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                If Wait_Ready(Wno) = False Then
                    GoTo AcsErr
                End If
                Acc_Flg = False
                ResetPosition = True
                Exit Function
            End If
AcsErr:
            'Acc_Flgを0にしてFalseを返す
        End If
        Acc_Flg = False
        ResetPosition = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド MoveWithBacklash                 *
    '*       【戻値】Boolen                       *
    '*      バックラッシュ補正移動                *
    '*       【15.02.04】バグ修正                 *
    '**********************************************
    Public Function MoveWithBacklash(ByRef Vdata As Integer, ByRef rData As Integer) As Boolean
        ' Returns False at once, without touching Acc_Flg, for controllers that Check_OPT_Dev
        ' accepts. Otherwise it moves by Vdata, then by rData and back by -rData, each as its own
        ' move-plus-Go pair with optional acknowledgement. It finally waits for ready and stop.
        Dim Temp As String
        Dim i As Short

        If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
            MoveWithBacklash = False
            Exit Function
        End If
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            If Not SGWrite(SGobj.MoveRelativity(AxisNumber, Vdata)) Then                   ' コマンド送信
                GoTo AcsErr
            End If
            If Mode_ACK Or Mode_102 Then
                Temp = Nothing
                If Not SGRead(Temp, 0, True) Then
                    GoTo AcsErr
                End If
                If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                    GoTo AcsErr
                End If
            End If
            If Not SGWrite(SGobj.Go) Then                   ' コマンド送信
                GoTo AcsErr
            End If
            If Mode_ACK Or Mode_102 Then
                Temp = Nothing
                If Not SGRead(Temp, 0, True) Then
                    GoTo AcsErr
                End If
                If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                    GoTo AcsErr
                End If
            End If

            ' Two passes: pass 0 moves by rData and pass 1 by its negation, each after
            ' Wait_Ready(1). With Vdata 1000 and rData 50, the axis is sent +1000, +50 and -50, a
            ' net +1000.
            For i = 0 To 1
                If Wait_Ready(1) = False Then
                    GoTo AcsErr
                End If
                If i = 1 Then
                    ' rData is ByRef, so this negation is visible to the caller: a variable
                    ' holding 50 holds -50 after the call.
                    rData = -1 * rData
                End If
                If Not SGWrite(SGobj.MoveRelativity(AxisNumber, rData)) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                If Not SGWrite(SGobj.Go) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
            Next
            ' Wait number 1 is fixed in this method rather than taken from AxisNumber or Grp_Num.
            If Wait_Ready(1) = False Then
                GoTo AcsErr
            End If
            If Wait_Stop() = False Then
                GoTo AcsErr
            End If
            Acc_Flg = False
            MoveWithBacklash = True
            Exit Function
AcsErr:
            'Acc_Flgを0にしてFalseを返す
        End If
        Acc_Flg = False
        MoveWithBacklash = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド ReturnLogicalOrigin               *
    '*       【戻値】Boolen                       *
    '*       【機能・備考】										*
    '*       セット時の原点に帰ります。  SG-C に対応	*
    '* 2005/08/17 機能追加
    '* 2005/10/02 P-RTシリーズにも対応
    '**********************************************
    Public Function ReturnLogicalOrigin(Optional ByRef cPos As Integer = 0) As Boolean
        ' Brings the axis back to coordinate 0. Depending on the controller, it either moves
        ' relatively by -cPos, so the caller must pass the current coordinate, or moves absolutely
        ' to 0 and ignores cPos. For example, cPos 1200 sends -1200, and the default 0 sends a
        ' zero-length relative move.
        Dim Temp As String
        Dim Wno As Short 'Insertion at 05.10.25
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
                If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                    Wno = Grp_Num
                Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                    Wno = AxisNumber
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
            If Wait_Ready(Wno) = False Then
            Else
                ' Branch order matters: Check_OPT_Dev is tested first, so those controllers always
                ' take the relative move with a wait number even when the later conditions would
                ' also match.
                If Check_OPT_Dev(Controller) Then
                    'MoveRelativity(IAxisNumber Axis, Int32 X, Boolean Encorder, Short WaitNo)
                    Temp = SGobj.MoveRelativity(AxisNumber, cPos * -1, 0, Wno) & Comm_Delimiter
                    If Not SGWrite(Temp) Then                   ' コマンド送信
                        GoTo AcsErr
                    End If
                ElseIf Check_StageType(Controller) = False Or Controller = 18 Or Controller = 31 Then          'ベーシックモデル。  SG-C に対応
                    ' Relative move without a wait number, for controllers that Check_StageType
                    ' rejects and for codes 18 and 31.
                    Temp = SGobj.MoveRelativity(AxisNumber, cPos * -1) & Comm_Delimiter
                    If Not SGWrite(Temp) Then                   ' コマンド送信
                        GoTo AcsErr
                    End If
                Else
                    ' All remaining controllers use an absolute move to coordinate 0, where cPos
                    ' plays no part.
                    Temp = SGobj.MoveAbsolutely(AxisNumber, 0) & Comm_Delimiter
                    If Not SGWrite(Temp) Then                   ' コマンド送信
                        GoTo AcsErr
                    End If
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                If Not Check_OPT_Dev(Controller) Then
                    Temp = SGobj.Go & Comm_Delimiter
                    If Not SGWrite(Temp) Then                   ' コマンド送信
                        GoTo AcsErr
                    End If
                    If Mode_ACK Or Mode_102 Then
                        Temp = Nothing
                        If Not SGRead(Temp, 0, True) Then
                            GoTo AcsErr
                        End If
                        If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                            GoTo AcsErr
                        End If
                    End If
                End If
                If Wait_Ready(Wno) = False Then
                    GoTo AcsErr
                End If
                ' Only controllers that Check_OPT_Dev rejects also wait for Wait_Stop before
                ' success is reported.
                If Check_OPT_Dev(Controller) Then
                Else
                    If Wait_Stop() = False Then
                        GoTo AcsErr
                    End If
                End If
                Acc_Flg = False
                ReturnLogicalOrigin = True
                Exit Function
AcsErr:
                'Acc_Flgを0にしてFalseを返す
            End If
        End If
        Acc_Flg = False
        ReturnLogicalOrigin = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド ReturnOrigin                      *
    '*       【機能・備考】										*
    '*       原点復帰  SG-C に対応	*
    '* 2005/09/07 機能追加
    '* 2005/10/02 P-RTシリーズにも対応
    '**********************************************
    Public Function ReturnOrigin(Optional ByRef Direction As Boolean = False) As Boolean
        ' Sends an origin-return command for this axis, then waits for ready and, for controllers
        ' that Check_OPT_Dev rejects, also for stop. Check_OPT_Dev is tested before the stage-type
        ' and code checks, so those controllers always get the form with the wait number.
        Dim Temp As String
        Dim Wno As Short 'Insertion at 05.10.25
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
                If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                    Wno = Grp_Num
                Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                    Wno = AxisNumber
                End If
            End If
            If Wait_Ready(Wno) = False Then
            Else
                If Check_OPT_Dev(Controller) Then
                    Temp = SGobj.ReturnOrigin(AxisNumber, Wno) & Comm_Delimiter      'TC
                    If Not SGWrite(Temp) Then
                        GoTo AcsErr
                    End If
                ElseIf Check_StageType(Controller) Or Controller = 10 Or Controller = 18 Or Controller = 31 Then          'ベーシックモデル。  SG-C に対応
                    ' Controllers that Check_StageType accepts and codes 10, 18 and 31 get the
                    ' origin command with the axis only.
                    Temp = SGobj.ReturnOrigin(AxisNumber) & Comm_Delimiter
                    If Not SGWrite(Temp) Then
                        GoTo AcsErr
                    End If
                Else
                    ' Direction is used only in this branch. All other controller types ignore
                    ' it.
                    Temp = SGobj.ReturnOrigin(AxisNumber, Direction) & Comm_Delimiter
                    If Not SGWrite(Temp) Then
                        GoTo AcsErr
                    End If
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                If Wait_Ready(Wno) = False Then
                    GoTo AcsErr
                End If
                If Check_OPT_Dev(Controller) Then
                Else
                    If Wait_Stop() = False Then
                        GoTo AcsErr
                    End If
                End If
                Acc_Flg = False
                ReturnOrigin = True
                Exit Function
AcsErr:
                'Acc_Flgを0にしてFalseを返す
            End If
        End If
        Acc_Flg = False
        ReturnOrigin = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド StopStage                         *
    '*       【機能】:ステージを停止させます      *
    '*       【引数】: なし					          *
    '**********************************************
    Public Function StopStage() As Boolean
        ' Stops the axis without taking Acc_Flg through Check_2Acc, so it can be called while
        ' another method here holds the flag. Outside the WR_Doing path, it clears Acc_Flg on
        ' every exit.
        Dim Temp As String
        Dim Sresult As Single
        Dim ST1 As Object
        Dim Sresult1 As Single
        Dim Wno As Short
        ' While WR_Doing is set, the stop is only requested through WR_Move_Stp and no stop
        ' command is sent. Controllers that Check_OPT_Dev accepts also run Check_Timer with
        ' today's date, the seconds-since-midnight value from DateAndTime.Timer and 1, then wait
        ' for ready on wait number 1. A failed wait turns the result into False.
        If WR_Doing = True Then
            WR_Move_Stp = True
            StopStage = True
            If Check_OPT_Dev(Controller) Then
                Sresult = DateAndTime.Timer
                ST1 = Today
                Sresult1 = 1
                Call Check_Timer(ST1, Sresult, Sresult1)
                Wno = 1
                If Wait_Ready(Wno) = False Then
                    GoTo AcsErr
                End If
            End If
            Exit Function
        End If
        ' Unlike the motion methods, no Wait_Ready precedes or follows the stop command; only the
        ' optional acknowledgement is checked.
        If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
            If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                Wno = Grp_Num
            Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                Wno = AxisNumber
            End If
            'Public Function StopStage(IAxisNumber Axis, Short WaitNo)
            Temp = SGobj.StopStage(AxisNumber, Wno) & Comm_Delimiter
            If Not SGWrite(Temp) Then
                GoTo AcsErr
            End If
        Else
            Temp = SGobj.StopStage(AxisNumber) & Comm_Delimiter
            If Not SGWrite(Temp) Then
                GoTo AcsErr
            End If
        End If
        If Mode_ACK Or Mode_102 Then
            Temp = Nothing
            If Not SGRead(Temp, 0, True) Then
                GoTo AcsErr
            End If
            If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                GoTo AcsErr
            End If
        End If
        Acc_Flg = False
        StopStage = True
        Exit Function
AcsErr:
        'Acc_Flgを0にしてFalseを返す
        Acc_Flg = False
        StopStage = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド StopStageEmergency                *
    '*       【機能】:ステージを停止させます      *
    '*       【引数】: なし					          *
    '**********************************************
    Public Function StopStageEmergency() As Boolean
        ' Same flow as StopStage, with two differences. The WR_Doing path waits on the group or
        ' axis wait number instead of 1. Controllers that Check_OPT_Dev rejects get
        ' SGobj.StopStageEmergency, except codes 28 and 41, which get the ordinary per-axis stop.
        Dim Temp As String
        Dim Sresult As Single
        Dim ST1 As Object
        Dim Sresult1 As Single
        Dim Wno As Short
        If WR_Doing = True Then
            WR_Move_Stp = True
            StopStageEmergency = True
            If Check_OPT_Dev(Controller) Then
                Sresult = DateAndTime.Timer
                ST1 = Today
                Sresult1 = 1
                Call Check_Timer(ST1, Sresult, Sresult1)
                If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                    Wno = Grp_Num
                Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                    Wno = AxisNumber
                End If
                If Wait_Ready(Wno) = False Then
                    GoTo AcsErr
                End If
            End If
            Exit Function
        End If
        If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
            If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                Wno = Grp_Num
            Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                Wno = AxisNumber
            End If
            'Public Function StopStage(IAxisNumber Axis, Short WaitNo)
            Temp = SGobj.StopStage(AxisNumber, Wno) & Comm_Delimiter
            If Not SGWrite(Temp) Then
                GoTo AcsErr
            End If
        Else
            ' Codes 28 and 41 take the per-axis stop command; every other code in this branch gets
            ' the emergency command, which carries no axis.
            If Controller = 28 OrElse Controller = 41 Then
                Temp = SGobj.StopStage(AxisNumber) & Comm_Delimiter
                If Not SGWrite(Temp) Then
                    GoTo AcsErr
                End If
            Else
                Temp = SGobj.StopStageEmergency & Comm_Delimiter
                If Not SGWrite(Temp) Then
                    GoTo AcsErr
                End If
            End If
        End If
        If Mode_ACK Or Mode_102 Then
            Temp = Nothing
            If Not SGRead(Temp, 0, True) Then
                GoTo AcsErr
            End If
            If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                GoTo AcsErr
            End If
        End If
        Acc_Flg = False
        StopStageEmergency = True
        Exit Function
AcsErr:
        'Acc_Flgを0にしてFalseを返す
        Acc_Flg = False
        StopStageEmergency = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド FreeHold                          *
    '*       【機能】:ホールドを解除します       *
    '*       【備考】:  SG-C に対応						              *
    '**********************************************
    Public Function FreeHold(ByRef Mode As Boolean) As Boolean
        ' Sends the hold command for this axis with Mode. Returns False at once, without touching
        ' Acc_Flg, for codes 10, 28 and 41 and for any controller Check_OPT_Dev accepts.
        Dim Temp As String
        If Controller = 10 Or Check_OPT_Dev(Controller) Or Controller = 28 Or Controller = 41 Then       'BXおよびTC,FC,1W,2Wの場合
            FreeHold = False
            Exit Function
        End If
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            Dim io As Short
            ' Code 31 skips the ready checks both before and after the command; every other code
            ' waits on wait number 1.
            If Controller <> 31 Then
                io = 1
                If Wait_Ready(io) = False Then      ' Stage ready check
                    GoTo AcsErr
                End If
            End If
            Temp = SGobj.FreeHold(AxisNumber, Mode) & Comm_Delimiter
            ' A failed write falls through the empty branch to AcsErr and returns False.
            If Not SGWrite(Temp) Then
            Else
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                If Controller <> 31 Then
                    io = 1
                    If Wait_Ready(io) = False Then      ' Stage ready check
                        GoTo AcsErr
                    End If
                End If
                Acc_Flg = False
                FreeHold = True
                Exit Function
            End If
AcsErr:
            'Acc_Flgを0にしてFalseを返す
        End If
        Acc_Flg = False
        FreeHold = False
        Exit Function
    End Function


    '**********************************************
    '* メソッド MoveAbs                           *
    '*       【戻値】Boolen                       *
    '*      機能名称：移動指令
    '*      移動したい軸の絶対座標を指定
    '**********************************************
    Public Function MoveAbs(ByRef Vdata As Integer) As Boolean
        ' Absolute move of this axis to Vdata, with the same send, acknowledge, Go and wait
        ' sequence as Move. Returns False at once for a controller that Check_StageType and
        ' Check_OPT_Dev both reject, unless its code is 18 or 31.
        Dim Temp As String
        Dim Wno As Short 'Insertion at 05.10.25
        If Not Check_StageType(Controller) And Controller <> 18 And Controller <> 31 And Not Check_OPT_Dev(Controller) Then       'BX,FC,1W,2W,US系のコントローラの場合
            MoveAbs = False
            Exit Function
        End If
        WR_Stp = True 'ストップフラグを落とす
        ' DoEvents here runs before Check_2Acc, so messages processed during it still find Acc_Flg
        ' clear.
        System.Windows.Forms.Application.DoEvents()
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            If Check_OPT_Dev(Controller) Then       'TC,FC,1W,2W,US系のコントローラの場合
                If Controller = 16 Or Controller = 17 Then      'FC,USの場合、停止したいグループ
                    Wno = Grp_Num
                Else                        'TCの場合もAxisNumberの軸がコントロールする軸
                    Wno = AxisNumber
                End If
                Temp = SGobj.MoveAbsolutely(AxisNumber, Vdata, 0, Wno) & Comm_Delimiter
                If Not SGWrite(Temp) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
            Else
                If Not SGWrite(SGobj.MoveAbsolutely(AxisNumber, Vdata)) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
            End If
            If Mode_ACK Or Mode_102 Then
                Temp = Nothing
                If Not SGRead(Temp, 0, True) Then
                    GoTo AcsErr
                End If
                If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                    GoTo AcsErr
                End If
            End If
            If Not Check_OPT_Dev(Controller) Then
                If Not SGWrite(SGobj.Go) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
            End If
            ' For controllers that Check_OPT_Dev rejects, Wno was never assigned and Wait_Ready
            ' receives 0.
            If Wait_Ready(Wno) = False Then
            Else
                If Not Check_OPT_Dev(Controller) Then
                    If Wait_Stop() = False Then
                        GoTo AcsErr
                    End If
                End If
                Acc_Flg = False
                MoveAbs = True
                Exit Function
            End If
AcsErr:
            'Acc_Flgを0にしてFalseを返す
        End If
        Acc_Flg = False
        MoveAbs = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド MoveExAbs                         *
    '*       【機能・備考】										*
    '*       移動指令
    '*       移動したい軸の絶対座標、速度指令を指定*
    '**********************************************
    Public Function MoveExAbs(ByRef Vdata As Integer) As Boolean
        ' Delegates to MoveAbs; no speed value is sent.
        Return MoveAbs(Vdata)
    End Function

    '**********************************************
    '* メソッド JogDrive                          *
    '*       【戻値】Boolen                       *
    '*      機能名称：ジョグ駆動
    ' ステージをジョグ駆動
    ' Direction 駆動方向 TRUE:X＋ FALSE：X＋
    '**********************************************
    Public Function JogDrive(ByRef Direction As Boolean) As Boolean
        ' Starts a jog of this axis in the given Direction through Jog and Go, then waits for
        ' ready on wait number 1 and returns. Unlike Move, no Wait_Stop runs. WR_Stp is set even
        ' when the controller is then refused.
        Dim Temp As String
        WR_Stp = True 'ストップフラグを落とす

        ' Controllers that Check_OPT_Dev accepts are refused before the guard, so Acc_Flg is
        ' untouched.
        If Check_OPT_Dev(Controller) Then
            JogDrive = False
            Exit Function
        End If
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            Temp = SGobj.Jog(AxisNumber, Direction) & Comm_Delimiter
            ' A failed write falls through the empty branch to AcsErr and returns False.
            If Not SGWrite(Temp) Then                   ' コマンド送信
            Else
                If Mode_ACK Or Mode_102 Then
                    Dim Tdata As String = Nothing
                    Dim aa As Short = 0
                    If Not SGRead(Tdata, aa, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Tdata), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                Temp = SGobj.Go & Comm_Delimiter
                If Not SGWrite(Temp) Then                   ' コマンド送信
                    GoTo AcsErr
                End If
                If Mode_ACK Or Mode_102 Then
                    Dim Tdata As String = Nothing
                    Dim aa As Short = 0
                    If Not SGRead(Tdata, aa, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Tdata), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                ' The wait number is fixed at 1, and success is reported once Wait_Ready passes.
                Dim Wno As Short
                Wno = 1
                If Wait_Ready(Wno) = False Then
                    GoTo AcsErr
                End If
                Acc_Flg = False
                JogDrive = True
                Exit Function
AcsErr:
            End If

            'Acc_Flgを0にしてFalseを返す
        End If
        Acc_Flg = False
        JogDrive = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド ResetAlarm                        *
    '*       【戻値】Boolen                       *
    '*      機能名称：アラームリセット
    '**********************************************
    Public Function ResetAlarm() As Boolean
        ' Sends the alarm reset for this axis between two ready checks on wait number 1. Only
        ' controllers that Check_StageType accepts and Check_OPT_Dev rejects get this far; the
        ' others return False without touching Acc_Flg.
        Dim Temp As String

        If Not Check_StageType(Controller) Or Check_OPT_Dev(Controller) Then       'BX,FC,1W,2W,US系のコントローラの場合
            ResetAlarm = False
            Exit Function
        End If
        WR_Stp = True 'ストップフラグを落とす
        '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
        If Not Check_2Acc() Then
            'エラー
            Exit Function
        Else
            Dim io As Short
            io = 1
            ' A failed first ready check falls through to AcsErr and returns False without sending
            ' anything.
            If Wait_Ready(io) = False Then      ' Stage ready check
            Else
                If Not SGWrite(SGobj.ResetAlarm(AxisNumber)) Then
                    GoTo AcsErr
                End If
                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                io = 1
                If Wait_Ready(io) = False Then      ' Stage ready check
                    GoTo AcsErr
                End If
                Acc_Flg = False
                ResetAlarm = True
                Exit Function
AcsErr:
                'Acc_Flgを0にしてFalseを返す
            End If
        End If
        Acc_Flg = False
        ResetAlarm = False
        Exit Function
    End Function

    '================================================
    '指定されたステージの機能設定を取得
    '================================================
    Private Sub Get_MSW(ByVal fno As Short)
        ' Refreshes one group of cached fields, chosen by fno, from MS_Data or, for fno 1, from
        ' the controller itself. When System_type is not 1, nothing changes and the getters return
        ' whatever was cached earlier, possibly the constructor defaults.
        Dim i As Short
        Dim bResult As String = ""
        Dim j, k As Integer

        If System_type = 1 Then
            Select Case fno
                Case 0
                    ' 現在の速度レベル
                    m_CurrentSpeedLevel = MS_Data(1)
                Case 1
                    ' ショット情報 Statusコマンド設定情報取得
                    For i = 1 To 2
                        ' Speed levels 1 and 2 are queried one at a time and each reply parsed; a
                        ' failed write leaves the method at once. The parse runs whenever bResult
                        ' is not Nothing after SGRead.
                        If Not SGWrite(SGobj.InsideInformationn(TORVORIO02A.xInsideInformation2.TORVORIO02A_Travel_speed, i, 0)) Then Exit Sub
                        SGRead(bResult, 0, False)
                        If bResult Is Nothing Then
                        Else
                            ' The reply is split on its F and R letters, skipping the first
                            ' character. For a reply "S500F1000R200", F is at position 5, so Slow
                            ' takes characters 2 to 4 ("500"). R is at 10, so Fast takes 6 to 9
                            ' ("1000"), and Rate takes 11 to the end ("200").
                            j = 2
                            k = InStr(bResult, "F") - 1
                            m_Slow(i) = CInt(Mid(bResult, j, k - j + 1))
                            j = k + 2
                            k = InStr(bResult, "R") - 1
                            m_Fast(i) = CInt(Mid(bResult, j, k - j + 1))
                            j = k + 2
                            k = bResult.Length
                            m_Rate(i) = CInt(Mid(bResult, j, k - j + 1))
                        End If
                    Next
                ' The division count's index depends on the controller code. For axis 3, code 1
                ' reads MS_Data(26), code 2 reads 23, code 3 reads 28 and any other code reads 25.
                ' Set_MSW(2) writes the same indexes.
                Case 2
                    ' 分割数
                    If Controller = 1 Then
                        ' 分割数×8
                        m_DivisionCount = MS_Data(22 + (AxisNumber - 1) * 2)
                    ElseIf Controller = 2 Then
                        ' 分割数
                        m_DivisionCount = MS_Data((21 + ((AxisNumber) - 1)))
                    ElseIf Controller = 3 Then
                        ' 分割数
                        m_DivisionCount = MS_Data(24 + (AxisNumber - 1) * 2)
                    Else
                        m_DivisionCount = MS_Data(23 + ((AxisNumber) - 1))
                    End If
                ' Reverse-origin flag: a zero entry means False and anything else True. Base
                ' indexes are 32, 28, 44 and 36 for codes 1, 2, 3 and others, plus AxisNumber
                ' minus 1, so axis 2 under code 3 reads MS_Data(45).
                Case 3
                    If Controller = 1 Then
                        ' 逆原点取得
                        If MS_Data(32 + ((AxisNumber) - 1)) = 0 Then
                            m_ReverseOrigin = 0
                        Else
                            m_ReverseOrigin = 1
                        End If
                    ElseIf Controller = 2 Then
                        ' 逆原点取得
                        If MS_Data(28 + ((AxisNumber) - 1)) = 0 Then
                            m_ReverseOrigin = 0
                        Else
                            m_ReverseOrigin = 1
                        End If
                    ElseIf Controller = 3 Then
                        ' 逆原点取得
                        If MS_Data(44 + ((AxisNumber) - 1)) = 0 Then
                            m_ReverseOrigin = 0
                        Else
                            m_ReverseOrigin = 1
                        End If
                    Else
                        If MS_Data(36 + ((AxisNumber) - 1)) = 0 Then
                            m_ReverseOrigin = 0
                        Else
                            m_ReverseOrigin = 1
                        End If
                    End If
                ' Control type is stored inverted: a zero entry yields 1 (Close) and a nonzero
                ' entry yields 0 (Open). Base indexes are 30, 26, 40 and 32 for codes 1, 2, 3 and
                ' others.
                Case 4
                    ' コントロールタイプ
                    If Controller = 1 Then
                        ' 正転逆転取得(1：オープン方式 0：クロース方式)
                        If MS_Data(30 + ((AxisNumber) - 1)) = 0 Then
                            m_StageControlType = 1
                        Else
                            m_StageControlType = 0
                        End If
                    ElseIf Controller = 2 Then
                        ' 正転逆転取得(1：オープン方式 0：クロース方式)
                        If MS_Data(26 + ((AxisNumber) - 1)) = 0 Then
                            m_StageControlType = 1
                        Else
                            m_StageControlType = 0
                        End If
                    ElseIf Controller = 3 Then
                        ' 正転逆転取得(1：オープン方式 0：クロース方式)
                        If MS_Data(40 + ((AxisNumber) - 1)) = 0 Then
                            m_StageControlType = 1
                        Else
                            m_StageControlType = 0
                        End If
                    Else
                        ' 正転逆転取得(1：オープン方式 0：クロース方式)
                        If MS_Data(32 + ((AxisNumber) - 1)) = 0 Then
                            m_StageControlType = 1
                        Else
                            m_StageControlType = 0
                        End If
                    End If
                ' Steps per pulse are read through CShort, so an entry outside the Short range
                ' throws OverflowException. Base indexes are 27, 23, 35 and 27 for codes 1, 2, 3
                ' and others.
                Case 5
                    If Controller = 1 Then
                        ' 1パルス移動量取得
                        m_StepPerPulse = CShort(MS_Data(27 + ((AxisNumber) - 1)))
                    ElseIf Controller = 2 Then
                        ' 1パルス移動量取得
                        m_StepPerPulse = CShort(MS_Data(23 + ((AxisNumber) - 1)))
                    ElseIf Controller = 3 Then
                        ' 1パルス移動量取得
                        m_StepPerPulse = CShort(MS_Data(35 + ((AxisNumber) - 1)))
                    Else
                        m_StepPerPulse = CShort(MS_Data(27 + ((AxisNumber) - 1)))
                    End If
            End Select
        End If
    End Sub

    '================================================
    '指定されたステージに速度情報を書き込む
    '================================================
    Private Sub Set_MSW(ByVal fno As Short)
        ' Writes one group of cached fields, chosen by fno, back into MS_Data at the same
        ' controller-dependent indexes Get_MSW reads. Unlike Get_MSW, it ignores System_type, and
        ' it sends no command itself.
        Dim i As Short

        Select Case fno
            ' Reads the CurrentSpeedLevel property, which calls Get_MSW(0) first. This writes back
            ' the cached level, refreshed from MS_Data(1) when System_type is 1, or 0 when
            ' Check_StageType rejects the controller.
            Case 0
                ' 現在の速度レベル
                MS_Data(1) = CurrentSpeedLevel
            Case 1
                ' ショット情報 Statusコマンド設定情報取得
                For i = 1 To 4
                    ' Levels are packed three per level starting at index 2. Level 1 uses indexes
                    ' 2, 3 and 4 for Slow, Fast and Rate, level 2 uses 5, 6 and 7, and level 4
                    ' ends at 13.
                    MS_Data(((i * 3) - 1)) = m_Slow(i)
                    MS_Data((i * 3)) = m_Fast(i)
                    MS_Data(((i * 3) + 1)) = m_Rate(i)
                Next
            ' The division count goes to the same index Get_MSW(2) reads, for example MS_Data(26)
            ' for axis 3 under code 1.
            Case 2
                ' 分割数
                If Controller = 1 Then
                    ' 分割数×8
                    MS_Data(22 + (AxisNumber - 1) * 2) = m_DivisionCount
                ElseIf Controller = 2 Then
                    ' 分割数
                    MS_Data((21 + ((AxisNumber) - 1))) = m_DivisionCount
                ElseIf Controller = 3 Then
                    ' 分割数
                    MS_Data(24 + (AxisNumber - 1) * 2) = m_DivisionCount
                Else
                    MS_Data((23 + ((AxisNumber) - 1))) = m_DivisionCount
                End If
            ' The Boolean flag is stored as 1 or 0 at base 32, 28, 44 or 36 plus the axis offset.
            Case 3
                ' 逆原点取得
                If Controller = 1 Then
                    ' 逆原点取得
                    If Not m_ReverseOrigin Then
                        MS_Data(32 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(32 + ((AxisNumber) - 1)) = 1
                    End If
                ElseIf Controller = 2 Then
                    ' 逆原点取得
                    If Not m_ReverseOrigin Then
                        MS_Data(28 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(28 + ((AxisNumber) - 1)) = 1
                    End If
                ElseIf Controller = 3 Then
                    ' 逆原点取得
                    If Not m_ReverseOrigin Then
                        MS_Data(44 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(44 + ((AxisNumber) - 1)) = 1
                    End If
                Else
                    If Not m_ReverseOrigin Then
                        MS_Data(36 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(36 + ((AxisNumber) - 1)) = 1
                    End If
                End If
            ' Close is stored as 0 and anything else as 1, matching the inverted decoding in
            ' Get_MSW(4).
            Case 4
                If Controller = 1 Then
                    ' 正転逆転取得
                    If m_StageControlType = StageControlTypeEnum.stStageControlClose Then
                        MS_Data(30 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(30 + ((AxisNumber) - 1)) = 1
                    End If
                ElseIf Controller = 2 Then
                    ' 正転逆転取得
                    If m_StageControlType = StageControlTypeEnum.stStageControlClose Then
                        MS_Data(26 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(26 + ((AxisNumber) - 1)) = 1
                    End If
                ElseIf Controller = 3 Then
                    ' 正転逆転取得
                    If m_StageControlType = StageControlTypeEnum.stStageControlClose Then
                        MS_Data(40 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(40 + ((AxisNumber) - 1)) = 1
                    End If
                Else
                    ' 正転逆転取得
                    If m_StageControlType = StageControlTypeEnum.stStageControlClose Then
                        MS_Data(32 + ((AxisNumber) - 1)) = 0
                    Else
                        MS_Data(32 + ((AxisNumber) - 1)) = 1
                    End If
                End If
            ' CInt rounds the double to the nearest integer with halves to even, so a step of 2.5
            ' is stored as 2.
            Case 5
                If Controller = 1 Then
                    ' 1パルス移動量定数
                    MS_Data(27 + ((AxisNumber) - 1)) = CInt(m_StepPerPulse)
                ElseIf Controller = 2 Then
                    ' 1パルス移動量定数
                    MS_Data(23 + ((AxisNumber) - 1)) = CInt(m_StepPerPulse)
                ElseIf Controller = 3 Then
                    ' 1パルス移動量定数
                    MS_Data(35 + ((AxisNumber) - 1)) = CInt(m_StepPerPulse)
                Else
                    ' 1パルス移動量定数
                    MS_Data(27 + ((AxisNumber) - 1)) = CInt(m_StepPerPulse)
                End If
        End Select
    End Sub

    '*************************************************************************
    'モジュール名 : SetStepDivision
    '機能         : Use to SetStepDivision
    'パラメータ   : DivisionValue
    '
    'V1.2.1.1  AddFor Ver.1.2.1.1  05/07/29
    '   機能追加19
    '*************************************************************************
    Public Function SetStepDivision(ByVal DivisionValue As TORVORIO02A.Division) As Boolean
        ' Sends a division-count command for this axis between two ready checks on wait number 1.
        ' Only controllers that Check_StageType accepts are served; the others get False without
        ' touching Acc_Flg.
        Dim Temp As String
        Dim Wno As Short 'Insertion at 05.10.25
        If Not Check_StageType(Controller) Then
            SetStepDivision = False
            Exit Function
        End If
        ' Values outside 0..80 are rejected before the guard, so a value of 100 returns False
        ' without sending anything or touching Acc_Flg. A busy flag also ends in False without
        ' being cleared, because it belongs to the call in progress.
        If DivisionValue < 0 Or DivisionValue > 80 Then    '2006/03/09 変更
        Else
            '返り値が0以外もしくは指令送信フラグが該当軸分すべてfalse
            If Not Check_2Acc() Then
            Else
                Wno = 1
                If Wait_Ready(Wno) = False Then    ' ステージがレディー状態かをチェックします
                    GoTo AcsErr
                End If
                ' Unlike the DivisionCount property, this sends the value to the controller and
                ' updates neither m_DivisionCount nor MS_Data.
                If Not SGWrite(SGobj.DivisionCount(AxisNumber, DivisionValue)) Then
                    GoTo AcsErr
                End If

                If Mode_ACK Or Mode_102 Then
                    Temp = Nothing
                    If Not SGRead(Temp, 0, True) Then
                        GoTo AcsErr
                    End If
                    If InStr(1, UCase(Temp), "OK", CompareMethod.Binary) = 0 Then
                        GoTo AcsErr
                    End If
                End If
                Wno = 1
                If Wait_Ready(Wno) = False Then 'ステージがレディー状態かをチェックします
                    GoTo AcsErr
                End If
                Acc_Flg = False
                Return True
AcsErr:
                Acc_Flg = False
            End If
        End If
        Return False
    End Function

    '**********************************************
    '* 関数 Check_2Acc                            *
    '*       【戻値】True                        *
    '*               False                        *
    '**********************************************
    Private Function Check_2Acc() As Boolean
        ' Test-and-set of Acc_Flg: the first caller gets True and leaves the flag set, and every
        ' later call gets False until the holder clears it on exit. Callers that get False exit
        ' without clearing the flag, since it belongs to the call in progress.
        If Acc_Flg = True Then
            Return False
        Else
            Acc_Flg = True
            Return True
        End If
    End Function

    '**********************************************
    '* メソッド GetVolt                           *
    '*       【機能】:指定軸のボルト数を取得されます
    '*       【戻値】:電圧値						      *
    '*       【履歴】: 2010.05.25     新規作成      *
    '**********************************************
    Public Function GetVolt() As String
        ' Queries this axis's voltage and returns it as text, or "0" on any failure. It does not
        ' wait for ready or set WR_Stp, and it always reads a reply whatever Mode_ACK and Mode_102
        ' are.
        Dim Temp As String
        Dim tmpResult As String
        Dim sResult As String
        Dim tmpDAT As Double
        GetVolt = "0"

        If Not Check_2Acc() Then                      ' 電文発生、動作に必要、電文発生有効データチェックのため
            Exit Function
        End If
        Temp = SGobj.Volt(AxisNumber)
        ' An empty command from SGobj.Volt counts as failure before anything is sent.
        If Temp = "" Then                           '返り値が0以外もしくは指令送信フラグが該当軸分すべてTrue
            GoTo AcsErr
        End If
        tmpResult = Temp & Comm_Delimiter           ' コマンドにデリミタを付ける
        If Not SGWrite(tmpResult) Then                   ' コマンド送信
            GoTo AcsErr
        End If
        sResult = Nothing
        If Not SGRead(sResult, 0, True) Then
            GoTo AcsErr
        End If
        tmpResult = sResult
        ' The reply itself is the voltage, with no OK check. A reply that is not a number fails
        ' like a lost reply.
        If Not IsNumeric(tmpResult) Then
            GoTo AcsErr
        End If
        ' Passing through Double normalizes the text: a reply of "012.50" comes back as 12.5,
        ' formatted for the current culture.
        tmpDAT = CDbl(tmpResult)
        Acc_Flg = False
        GetVolt = CStr(tmpDAT)
        Exit Function
AcsErr:
        Acc_Flg = False
        GetVolt = CStr(0)
        Exit Function
    End Function

    '**********************************************
    '* メソッド KTrackMode                        *
    '*       【機能】:電動ステージのトラックモードの切り換え      *
    '*       【備考】:機能は電動ステージのみ有効;
    '*                   ON:  電動ステージのトラックモード無効
    '*                   OFF: 電動ステージのトラックモード有効		*
    '*       【引数】:Mode													              *
    '*                   ON:  電動ステージのトラックモード無効
    '*                   OFF: 電動ステージのトラックモード有効		*
    '*       【履歴】: 2010.05.25     新規作成     *
    '**********************************************
    Public Function KTrackMode(ByRef Mode As Boolean) As Boolean
        ' Sends the track-mode command with Mode between two ready checks on wait number 1, with
        ' no axis involved. The result starts as True and is set to False only on a failure path,
        ' including a busy Acc_Flg.
        Dim Temp As String
        Dim tmpResult As String
        Dim sResult As String

        KTrackMode = True
        If Not Check_2Acc() Then                      ' 電文発生、動作に必要、電文発生有効データチェックのため
            KTrackMode = False
            Exit Function
        End If

        Dim io As Short
        io = 1
        If Wait_Ready(io) = False Then              ' ステージがレディー状態かをチェックします
            GoTo AcsErr
        End If
        ' An empty command from SGobj.TrackMode is treated as failure, and nothing is sent.
        Temp = SGobj.TrackMode(Mode)
        If Temp = "" Then                           '返り値が0以外もしくは指令送信フラグが該当軸分すべてTrue
            GoTo AcsErr
        End If
        tmpResult = Temp & Comm_Delimiter           ' コマンドにデリミタを付ける
        If Not SGWrite(tmpResult) Then              ' コマンド送信
            GoTo AcsErr
        End If
        If Mode_ACK Or Mode_102 Then
            sResult = Nothing
            io = 0
            If Not SGRead(sResult, io, True) Then
                GoTo AcsErr
            End If
            If InStr(1, UCase(sResult), "OK", CompareMethod.Binary) = 0 Then
                GoTo AcsErr
            End If
        End If

        io = 1
        If Wait_Ready(io) = False Then              ' ステージがレディー状態かをチェックします
            GoTo AcsErr
        End If
        Acc_Flg = False
        Exit Function
AcsErr:
        Acc_Flg = False
        KTrackMode = False
        Exit Function
    End Function

    '**********************************************
    '* メソッド SetSpeed                          *
    '*       【［戻値】:ブール値								  *
    '*       【履歴】: 2010.05.25     新規作成     *
    '**********************************************
    Public Function SetSpeed(ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200, Optional ByVal Range As Short = 2) As Boolean
        ' Sends Slow, Fast and Rate for all four levels, plus Range, to this axis in one Speed
        ' command between ready checks on wait number 1. Only level 1 is required; levels 2 to 4
        ' default to 500/5000/200, 750/7500/200 and 1000/10000/200. Values go out without the
        ' clamping the Fast, Slow and Rate setters apply, and the cached arrays and MS_Data are
        ' not updated.
        Dim Temp As String
        Dim tmpResult As String
        Dim sResult As String

        SetSpeed = True
        If Not Check_2Acc() Then                      ' 電文発生、動作に必要、電文発生有効データチェックのため
            SetSpeed = False
            Exit Function
        End If

        Dim io As Short
        io = 1
        If Wait_Ready(io) = False Then              ' ステージがレディー状態かをチェックします
            GoTo AcsErr
        End If
        Temp = SGobj.Speed(AxisNumber, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4, Range)
        If Temp = "" Then                           '返り値が0以外もしくは指令送信フラグが該当軸分すべてTrue
            GoTo AcsErr
        End If
        tmpResult = Temp & Comm_Delimiter           ' コマンドにデリミタを付ける
        If Not SGWrite(tmpResult) Then              ' コマンド送信
            GoTo AcsErr
        End If
        If Mode_ACK Or Mode_102 Then
            sResult = Nothing
            io = 0
            ' 正常に発信された場合のレスポンスチェック
            If Not SGRead(sResult, io, True) Then
                GoTo AcsErr
            End If
            If InStr(1, UCase(sResult), "OK", CompareMethod.Binary) = 0 Then
                GoTo AcsErr
            End If
        End If

        io = 1
        If Wait_Ready(io) = False Then              ' ステージがレディー状態かをチェックします
            GoTo AcsErr
        End If
        Acc_Flg = False
        Exit Function
AcsErr:
        Acc_Flg = False
        SetSpeed = False
        Exit Function
    End Function


    '*********************************************************************************
    '  機能//指定した1軸をパルス駆動します
    '  SGPS10-2P Ver.2.1.1.0 追加機能(02) Add
    '*********************************************************************************
    Public Function SetPosition(ByVal PNo As Integer, ByVal Value As Long) As Boolean
        ' Sends Value under position number PNo, and only controller code 31 is served; others get
        ' False without touching Acc_Flg. Unlike the acknowledge-mode methods, the reply is always
        ' read and must contain OK, whatever Mode_ACK and Mode_102 are.
        Dim Temp As String
        Dim tmpStatus As String
        If Controller <> 31 Then
            SetPosition = False
            Exit Function
        End If

        WR_Stp = True 'ストップフラグを落とす
        ' 2重アクセス禁止制御関数V1.2.0.1での修正点
        '   Check_2Accに修正
        If Not Check_2Acc() Then
            Exit Function
        End If
        Temp = SGobj.SetPosition(PNo, Value) & Comm_Delimiter
        If Not SGWrite(Temp) Then                   ' コマンド送信
            GoTo AcsErr
        End If
        tmpStatus = Nothing
        ' SGRead fills tmpStatus by reference; a failed read and a reply without OK both end in
        ' False.
        If Not SGRead(tmpStatus, 0, True) Then
            GoTo AcsErr
        End If
        If InStr(1, UCase(tmpStatus), "OK", CompareMethod.Binary) = 0 Then
            GoTo AcsErr
        End If
        Acc_Flg = False
        SetPosition = True
        Exit Function
AcsErr:
        'Acc_Flgを0にしてFalseを返す
        Acc_Flg = False
        SetPosition = False
        Exit Function
    End Function

    Public Function MovePosition(ByVal PNo As Integer) As Boolean
        ' For controller code 31 only, sends SGobj.MovePosition for PNo and then Go, each
        ' requiring an OK reply regardless of acknowledge mode. It then waits for ready on wait
        ' number 1, with no Wait_Stop afterwards.
        Dim Temp As String
        Dim tmpStatus As String

        If Controller <> 31 Then
            MovePosition = False
            Exit Function
        End If

        WR_Stp = True 'ストップフラグを落とす
        ' 2重アクセス禁止制御関数V1.2.0.1での修正点
        '   Check_2Accに修正
        If Not Check_2Acc() Then
            Exit Function
        End If
        Temp = SGobj.MovePosition(PNo) & Comm_Delimiter
        If Not SGWrite(Temp) Then                   ' コマンド送信
            GoTo AcsErr
        End If
        tmpStatus = Nothing
        If Not SGRead(tmpStatus, 0, True) Then
            GoTo AcsErr
        End If
        If InStr(1, UCase(tmpStatus), "OK", CompareMethod.Binary) = 0 Then
            GoTo AcsErr
        End If
        Temp = SGobj.Go & Comm_Delimiter
        If Not SGWrite(Temp) Then                   ' コマンド送信
            GoTo AcsErr
        End If
        If Not SGRead(tmpStatus, 0, True) Then
            GoTo AcsErr
        End If
        If InStr(1, UCase(tmpStatus), "OK", CompareMethod.Binary) = 0 Then
            GoTo AcsErr
        End If
        Dim io As Short
        io = 1
        If Wait_Ready(io) = False Then      ' Stage ready check
            GoTo AcsErr
        End If
        Acc_Flg = False
        MovePosition = True
        Exit Function
AcsErr:
        'Acc_Flgを0にしてFalseを返す
        Acc_Flg = False
        MovePosition = False
        Exit Function
    End Function

    ''' <summary>
    ''' Returns the raw status reply for PNo, unparsed and without an OK check. Controllers other
    ''' than code 31 get the text "False", and a busy Acc_Flg or a failed write or read yields
    ''' Nothing, so callers must test for both.
    ''' </summary>
    Public Function StatusP(ByVal PNo As Integer) As String
        Dim Temp As String
        Dim tmpStatus As String

        If Controller <> 31 Then
            StatusP = CStr(False)
            Exit Function
        End If

        WR_Stp = True 'ストップフラグを落とす
        ' 2重アクセス禁止制御関数V1.2.0.1での修正点
        '   Check_2Accに修正
        If Not Check_2Acc() Then
            StatusP = Nothing
            Exit Function
        End If
        Temp = SGobj.Status3(CStr(PNo)) & Comm_Delimiter
        If Not SGWrite(Temp) Then                   ' コマンド送信
            GoTo AcsErr
        End If
        tmpStatus = Nothing
        If Not SGRead(tmpStatus, 0, True) Then
            GoTo AcsErr
        End If
        Acc_Flg = False
        StatusP = CStr(True)
        StatusP = tmpStatus
        Exit Function
AcsErr:
        Acc_Flg = False
        StatusP = CStr(False)
        StatusP = Nothing
        Exit Function
    End Function
End Class
