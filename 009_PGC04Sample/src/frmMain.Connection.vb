' Connects the form to the motion controller and keeps its per-axis display current. SetObjTable
' gathers the numbered designer controls into 0-based arrays, one slot per axis 1 to 4, and wires
' every axis button to one shared handler per array. The handlers and the timer index those
' arrays, so SetObjTable has to run before either of them. Button_Connect_Click tests the link
' over RS-232C or LAN and stores the result in std_IsTestable. On success it reads all positions
' and starts the IO and position timers. TimerPosition_Tick then refreshes the selected axis
' (AxesNo, 1-based), reading through AxesCtl when Mode_Ctl is True and AxesHit otherwise.
' DispAxisReadyBusy and DispShapeReady turn an axis's ready/busy status into lamp colours.
Option Strict Off
Option Explicit On

Imports System.Convert

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "メソッド"

    ''' <summary>
    ''' DivideComboにスレーブスピードが該当するindexをセットする
    ''' </summary>
    Private Sub ChangeComboDivideListIndex()
        ' Finds the first combo entry whose number equals the selected axis's slave divide label
        ' and selects it. AxesNo is 1-based, hence the -1 into the label array. If nothing
        ' matches, SelectedIndex keeps its old value.
        Dim Counter As Short
        For Counter = 0 To ComboDivide.Items.Count - 1
            ' Val compares numbers, not text, so "10" and "10.0" match. Text that does not begin
            ' with a number gives 0, so it matches an entry that reads 0.
            If (Val(ObjLabelSlaveDivide(AxesNo - 1).Text) = Val(ComboDivide.Items(Counter))) Then
                ComboDivide.SelectedIndex = Counter
                Exit For
            End If
        Next
    End Sub

    '------------------------------------------------------------------------------
    ' ユーザー定義関数の定義
    '------------------------------------------------------------------------------
    Private Sub DispAxisReadyBusy(ByRef Ano As Short)
        ' 変数の定義
        Dim Status As String

        ' 状態判定
        Status = AxesHit(Ano).GetAxisReadyBusy()

        ' Only the exact string "0" counts as ready and lights the ready lamp. Any other reply, an
        ' empty string included, goes through the busy branch.
        If (Status = "0") Then
            DispShapeReady(Ano, True)
        Else
            DispShapeReady(Ano, False)
        End If

    End Sub

    '------------------------------------------------------------------------------
    ' ユーザー定義関数の定義
    ' 機能：Ready表示
    ' 引数：Ano　　　-  局番号
    '　　：Flg　　　-  True : Ready    False : ビジー中
    '------------------------------------------------------------------------------
    Private Sub DispShapeReady(ByRef Ano As Short, ByRef Flg As Boolean)
        'アラーム

        'オブジェクト束縛

        Dim tmpShapeAlarm As System.Windows.Forms.Label = _ShapeAlarm_0
        ' The declarations start out on axis 1's lamps. An Ano outside 1 to 4 falls through the
        ' Select with no match and repaints axis 1.
        Dim tmpShapeBusy As System.Windows.Forms.Label = _ShapeBusy_0
        Dim tmpShapeReady As System.Windows.Forms.Label = _ShapeReady_0

        ' Ano is the 1-based station number, so station 1 maps to the controls with suffix _0, and
        ' so on up to station 4 and _3.
        Select Case Ano
            Case 1
                tmpShapeAlarm = _ShapeAlarm_0
                tmpShapeBusy = _ShapeBusy_0
                tmpShapeReady = _ShapeReady_0
            Case 2
                tmpShapeAlarm = _ShapeAlarm_1
                tmpShapeBusy = _ShapeBusy_1
                tmpShapeReady = _ShapeReady_1
            Case 3
                tmpShapeAlarm = _ShapeAlarm_2
                tmpShapeBusy = _ShapeBusy_2
                tmpShapeReady = _ShapeReady_2
            Case 4
                tmpShapeAlarm = _ShapeAlarm_3
                tmpShapeBusy = _ShapeBusy_3
                tmpShapeReady = _ShapeReady_3
        End Select

        ' The busy and ready lamps are lit only while this axis's alarm lamp shows COLOR_ALARM_OFF.
        ' Any other alarm colour, including the button face set after a failed connect, leaves
        ' both lamps dark whatever Flg says.
        If System.Drawing.ColorTranslator.ToOle(tmpShapeAlarm.BackColor) = COLOR_ALARM_OFF Then
            If (Flg = True) Then
                ' COLOR_BR_OFF is &H8000000F, the same button-face value the connect failure path
                ' uses, so an unlit lamp looks the same on both paths.
                tmpShapeBusy.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                tmpShapeReady.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
            Else
                ' While busy, the busy lamp takes COLOR_BUSY_ON and the ready lamp goes back to
                ' button face. Only one of the two is ever lit at a time.
                tmpShapeBusy.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BUSY_ON)
                tmpShapeReady.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
            End If
        Else
            tmpShapeBusy.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
            tmpShapeReady.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
        End If

        ' These lines clear only the local references. The labels stay on the form with the
        ' colours just set.
        tmpShapeAlarm = Nothing
        tmpShapeBusy = Nothing
        tmpShapeReady = Nothing


    End Sub

    ''' <summary>
    ''' Polls the position of the selected axis only; the other three labels keep whatever the
    ''' connect handler last wrote. If that axis's channel option is disabled, the tick returns at
    ''' once and reads nothing.
    ''' </summary>
    Private Sub TimerPosition_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerPosition.Tick
        '選択軸が使用不可の場合は何もしない
        If Option_CH(AxesNo - 1).Enabled = False Then Exit Sub

        ' The timer stays off for the length of the controller read, so a slow reply cannot stack
        ' a second tick. Actflg is True only during this window.
        TimerPosition.Enabled = False
        Actflg = True

        If Mode_Ctl = True Then
            ' The Ctl path shows GetPosition's value as returned. The Hit path divides by 100000,
            ' so a raw 1234500 shows as 12.345.
            Label_Position(AxesNo - 1).Text = AxesCtl(AxesNo).GetPosition()
        Else
            Label_Position(AxesNo - 1).Text = AxesHit(AxesNo).GetPosition() / 100000
        End If
        TimerPosition.Enabled = True
        Actflg = False

        ' The flag is checked after the read. Once std_IsTestable is False, each tick raises the
        ' Disconnect button's click, so the connection is shut down through that button's own
        ' handler.
        If std_IsTestable = False Then Button_Disconnect.PerformClick()

    End Sub
    '------------------------------------------------------------------------------
    ' オブジェクトと制御配列添え字の結合
    '------------------------------------------------------------------------------
    Private Sub SetObjTable()


        ' The Obj* arrays are not re-dimensioned here, so each must already have slots 0 to 3.
        ' Slot n always holds the control suffixed _n, which belongs to axis n+1.
        ObjShapeAlarm(0) = _ShapeAlarm_0
        ObjShapeAlarm(1) = _ShapeAlarm_1
        ObjShapeAlarm(2) = _ShapeAlarm_2
        ObjShapeAlarm(3) = _ShapeAlarm_3
        ObjShapeBusy(0) = _ShapeBusy_0
        ObjShapeBusy(1) = _ShapeBusy_1
        ObjShapeBusy(2) = _ShapeBusy_2
        ObjShapeBusy(3) = _ShapeBusy_3
        ObjShapeReady(0) = _ShapeReady_0
        ObjShapeReady(1) = _ShapeReady_1
        ObjShapeReady(2) = _ShapeReady_2
        ObjShapeReady(3) = _ShapeReady_3
        ObjShapeLimitP(0) = _ShapeLimitP_0
        ObjShapeLimitP(1) = _ShapeLimitP_1
        ObjShapeLimitP(2) = _ShapeLimitP_2
        ObjShapeLimitP(3) = _ShapeLimitP_3
        ObjShapeLimitM(0) = _ShapeLimitM_0
        ObjShapeLimitM(1) = _ShapeLimitM_1
        ObjShapeLimitM(2) = _ShapeLimitM_2
        ObjShapeLimitM(3) = _ShapeLimitM_3
        ObjShapeIN(0) = _ShapeIN_0
        ObjShapeIN(1) = _ShapeIN_1
        ObjShapeIN(2) = _ShapeIN_2
        ObjShapeIN(3) = _ShapeIN_3
        ObjShapeOUT(0) = _ShapeOUT_0
        ObjShapeOUT(1) = _ShapeOUT_1
        ObjShapeOUT(2) = _ShapeOUT_2
        ObjShapeOUT(3) = _ShapeOUT_3

        ' Only the slave speed F labels are bound here. ObjLabelSlaveDivide, which
        ' ChangeComboDivideListIndex reads, is not set in this method.
        ObjLabelSlaveSpeedF(0) = _LabelSlaveSpeedF_0
        ObjLabelSlaveSpeedF(1) = _LabelSlaveSpeedF_1
        ObjLabelSlaveSpeedF(2) = _LabelSlaveSpeedF_2
        ObjLabelSlaveSpeedF(3) = _LabelSlaveSpeedF_3

        ' ReDim(3) creates four elements, 0 to 3, and replaces any earlier array. The loops below
        ' take their bounds from Length - 1, which is 3.
        ReDim Label_Position(3)
        ReDim Label_PosiUnit(3)
        ReDim LabelJog(3)
        ReDim LabelInfoSpeed(3)
        ReDim LabelInfoAlarm(3)
        ReDim LabelInfoLimit(3)
        ReDim LabelAlarmCode(3)
        ReDim TextMove(3)
        ReDim ComboMove(3)
        ReDim Button_Stop(3)
        ReDim Button_Origin(3)
        ReDim Button_Return0(3)
        ReDim Button_Set0(3)
        ReDim CommandMoveL_0(3)
        ReDim CommandMoveL_1(3)
        ReDim CommandMoveL_2(3)
        ReDim CommandMoveL_3(3)
        ReDim CommandMoveR_0(3)
        ReDim CommandMoveR_1(3)
        ReDim CommandMoveR_2(3)
        ReDim CommandMoveR_3(3)
        ReDim CommandJogL_0(3)
        ReDim CommandJogL_1(3)
        ReDim CommandJogL_2(3)
        ReDim CommandJogL_3(3)
        ReDim CommandJogR_0(3)
        ReDim CommandJogR_1(3)
        ReDim CommandJogR_2(3)
        ReDim CommandJogR_3(3)
        ReDim GroupBox_Axis(3)
        ' Designer control names map straight to axis slots: Label_Position_0 goes into slot 0 and
        ' belongs to axis 1. The same pattern holds for every array that follows.
        Label_Position(0) = Label_Position_0
        Label_Position(1) = Label_Position_1
        Label_Position(2) = Label_Position_2
        Label_Position(3) = Label_Position_3
        Label_PosiUnit(0) = Label_PosiUnit_0
        Label_PosiUnit(1) = Label_PosiUnit_1
        Label_PosiUnit(2) = Label_PosiUnit_2
        Label_PosiUnit(3) = Label_PosiUnit_3
        LabelJog(0) = LabelJog_0
        LabelJog(1) = LabelJog_1
        LabelJog(2) = LabelJog_2
        LabelJog(3) = LabelJog_3
        LabelInfoSpeed(0) = _LabelInfoSpeed_0
        LabelInfoSpeed(1) = _LabelInfoSpeed_1
        LabelInfoSpeed(2) = _LabelInfoSpeed_2
        LabelInfoSpeed(3) = _LabelInfoSpeed_3
        LabelInfoAlarm(0) = _LabelInfoAlarm_0
        LabelInfoAlarm(1) = _LabelInfoAlarm_1
        LabelInfoAlarm(2) = _LabelInfoAlarm_2
        LabelInfoAlarm(3) = _LabelInfoAlarm_3
        LabelInfoLimit(0) = _LabelInfoLimit_0
        LabelInfoLimit(1) = _LabelInfoLimit_1
        LabelInfoLimit(2) = _LabelInfoLimit_2
        LabelInfoLimit(3) = _LabelInfoLimit_3
        LabelAlarmCode(0) = _LabelAlarmCode_0
        LabelAlarmCode(1) = _LabelAlarmCode_1
        LabelAlarmCode(2) = _LabelAlarmCode_2
        LabelAlarmCode(3) = _LabelAlarmCode_3
        TextMove(0) = TextMove_0
        TextMove(1) = TextMove_1
        TextMove(2) = TextMove_2
        TextMove(3) = TextMove_3
        ComboMove(0) = ComboMove_0
        ComboMove(1) = ComboMove_1
        ComboMove(2) = ComboMove_2
        ComboMove(3) = ComboMove_3
        Button_Stop(0) = Button_Stop_0
        Button_Stop(1) = Button_Stop_1
        Button_Stop(2) = Button_Stop_2
        Button_Stop(3) = Button_Stop_3
        Button_Origin(0) = Button_Origin_0
        Button_Origin(1) = Button_Origin_1
        Button_Origin(2) = Button_Origin_2
        Button_Origin(3) = Button_Origin_3
        Button_Return0(0) = Button_Return0_0
        Button_Return0(1) = Button_Return0_1
        Button_Return0(2) = Button_Return0_2
        Button_Return0(3) = Button_Return0_3
        Button_Set0(0) = Button_Set0_0
        Button_Set0(1) = Button_Set0_1
        Button_Set0(2) = Button_Set0_2
        Button_Set0(3) = Button_Set0_3
        ' Each CommandMove/CommandJog array holds one kind of button for all four axes. Its second
        ' suffix digit is the axis slot, so _CommandMoveL_2_3 is the third left-move button of
        ' axis 4.
        CommandMoveL_0(0) = _CommandMoveL_0_0
        CommandMoveL_0(1) = _CommandMoveL_0_1
        CommandMoveL_0(2) = _CommandMoveL_0_2
        CommandMoveL_0(3) = _CommandMoveL_0_3
        CommandMoveL_1(0) = _CommandMoveL_1_0
        CommandMoveL_1(1) = _CommandMoveL_1_1
        CommandMoveL_1(2) = _CommandMoveL_1_2
        CommandMoveL_1(3) = _CommandMoveL_1_3
        CommandMoveL_2(0) = _CommandMoveL_2_0
        CommandMoveL_2(1) = _CommandMoveL_2_1
        CommandMoveL_2(2) = _CommandMoveL_2_2
        CommandMoveL_2(3) = _CommandMoveL_2_3
        CommandMoveL_3(0) = _CommandMoveL_3_0
        CommandMoveL_3(1) = _CommandMoveL_3_1
        CommandMoveL_3(2) = _CommandMoveL_3_2
        CommandMoveL_3(3) = _CommandMoveL_3_3
        CommandMoveR_0(0) = _CommandMoveR_0_0
        CommandMoveR_0(1) = _CommandMoveR_0_1
        CommandMoveR_0(2) = _CommandMoveR_0_2
        CommandMoveR_0(3) = _CommandMoveR_0_3
        CommandMoveR_1(0) = _CommandMoveR_1_0
        CommandMoveR_1(1) = _CommandMoveR_1_1
        CommandMoveR_1(2) = _CommandMoveR_1_2
        CommandMoveR_1(3) = _CommandMoveR_1_3
        CommandMoveR_2(0) = _CommandMoveR_2_0
        CommandMoveR_2(1) = _CommandMoveR_2_1
        CommandMoveR_2(2) = _CommandMoveR_2_2
        CommandMoveR_2(3) = _CommandMoveR_2_3
        CommandMoveR_3(0) = _CommandMoveR_3_0
        CommandMoveR_3(1) = _CommandMoveR_3_1
        CommandMoveR_3(2) = _CommandMoveR_3_2
        CommandMoveR_3(3) = _CommandMoveR_3_3
        CommandJogL_0(0) = _CommandJogL_0_0
        CommandJogL_0(1) = _CommandJogL_0_1
        CommandJogL_0(2) = _CommandJogL_0_2
        CommandJogL_0(3) = _CommandJogL_0_3
        CommandJogL_1(0) = _CommandJogL_1_0
        CommandJogL_1(1) = _CommandJogL_1_1
        CommandJogL_1(2) = _CommandJogL_1_2
        CommandJogL_1(3) = _CommandJogL_1_3
        CommandJogL_2(0) = _CommandJogL_2_0
        CommandJogL_2(1) = _CommandJogL_2_1
        CommandJogL_2(2) = _CommandJogL_2_2
        CommandJogL_2(3) = _CommandJogL_2_3
        CommandJogL_3(0) = _CommandJogL_3_0
        CommandJogL_3(1) = _CommandJogL_3_1
        CommandJogL_3(2) = _CommandJogL_3_2
        CommandJogL_3(3) = _CommandJogL_3_3
        CommandJogR_0(0) = _CommandJogR_0_0
        CommandJogR_0(1) = _CommandJogR_0_1
        CommandJogR_0(2) = _CommandJogR_0_2
        CommandJogR_0(3) = _CommandJogR_0_3
        CommandJogR_1(0) = _CommandJogR_1_0
        CommandJogR_1(1) = _CommandJogR_1_1
        CommandJogR_1(2) = _CommandJogR_1_2
        CommandJogR_1(3) = _CommandJogR_1_3
        CommandJogR_2(0) = _CommandJogR_2_0
        CommandJogR_2(1) = _CommandJogR_2_1
        CommandJogR_2(2) = _CommandJogR_2_2
        CommandJogR_2(3) = _CommandJogR_2_3
        CommandJogR_3(0) = _CommandJogR_3_0
        CommandJogR_3(1) = _CommandJogR_3_1
        CommandJogR_3(2) = _CommandJogR_3_2
        CommandJogR_3(3) = _CommandJogR_3_3
        GroupBox_Axis(0) = GroupBox_Axis_0
        GroupBox_Axis(1) = GroupBox_Axis_1
        GroupBox_Axis(2) = GroupBox_Axis_2
        GroupBox_Axis(3) = GroupBox_Axis_3


        'コマンドボタンのクリックイベントに追加
        Dim i As Short
        ' One handler serves all four buttons of an array and receives the pressed button as
        ' sender. AddHandler adds a subscription on every call, so running SetObjTable twice would
        ' fire each handler twice per click.
        For i = 0 To Button_Stop.Length - 1
            AddHandler Button_Stop(i).Click, AddressOf Button_Stop_Click
        Next
        For i = 0 To Button_Origin.Length - 1
            AddHandler Button_Origin(i).Click, AddressOf Button_Origin_Click
        Next
        For i = 0 To Button_Return0.Length - 1
            AddHandler Button_Return0(i).Click, AddressOf Button_Return0_Click
        Next
        For i = 0 To Button_Set0.Length - 1
            AddHandler Button_Set0(i).Click, AddressOf Button_Set0_Click
        Next
        For i = 0 To CommandMoveL_0.Length - 1
            AddHandler CommandMoveL_0(i).Click, AddressOf CommandMoveL_0_Click
        Next
        For i = 0 To CommandMoveL_1.Length - 1
            AddHandler CommandMoveL_1(i).Click, AddressOf CommandMoveL_1_Click
        Next
        For i = 0 To CommandMoveL_2.Length - 1
            AddHandler CommandMoveL_2(i).Click, AddressOf CommandMoveL_2_Click
        Next
        For i = 0 To CommandMoveL_3.Length - 1
            AddHandler CommandMoveL_3(i).Click, AddressOf CommandMoveL_3_Click
        Next
        For i = 0 To CommandMoveR_0.Length - 1
            AddHandler CommandMoveR_0(i).Click, AddressOf CommandMoveR_0_Click
        Next
        For i = 0 To CommandMoveR_1.Length - 1
            AddHandler CommandMoveR_1(i).Click, AddressOf CommandMoveR_1_Click
        Next
        For i = 0 To CommandMoveR_2.Length - 1
            AddHandler CommandMoveR_2(i).Click, AddressOf CommandMoveR_2_Click
        Next
        For i = 0 To CommandMoveR_3.Length - 1
            AddHandler CommandMoveR_3(i).Click, AddressOf CommandMoveR_3_Click
        Next

        'ジョグボタンのイベントに追加


        For i = 0 To CommandJogL_0.Length - 1
            ' Jog buttons subscribe to MouseDown and MouseUp instead of Click, so pressing and
            ' releasing reach separate handlers. Both loops of a pair run over the same array.
            AddHandler CommandJogL_0(i).MouseDown, AddressOf CommandJogL_0_MouseDown
        Next
        For i = 0 To CommandJogL_0.Length - 1
            AddHandler CommandJogL_0(i).MouseUp, AddressOf CommandJogL_0_MouseUp
        Next

        For i = 0 To CommandJogL_1.Length - 1
            AddHandler CommandJogL_1(i).MouseDown, AddressOf CommandJogL_1_MouseDown
        Next
        For i = 0 To CommandJogL_1.Length - 1
            AddHandler CommandJogL_1(i).MouseUp, AddressOf CommandJogL_1_MouseUp
        Next

        For i = 0 To CommandJogL_2.Length - 1
            AddHandler CommandJogL_2(i).MouseDown, AddressOf CommandJogL_2_MouseDown
        Next
        For i = 0 To CommandJogL_2.Length - 1
            AddHandler CommandJogL_2(i).MouseUp, AddressOf CommandJogL_2_MouseUp
        Next

        For i = 0 To CommandJogL_3.Length - 1
            AddHandler CommandJogL_3(i).MouseDown, AddressOf CommandJogL_3_MouseDown
        Next
        For i = 0 To CommandJogL_3.Length - 1
            AddHandler CommandJogL_3(i).MouseUp, AddressOf CommandJogL_3_MouseUp
        Next


        For i = 0 To CommandJogR_0.Length - 1
            AddHandler CommandJogR_0(i).MouseDown, AddressOf CommandJogR_0_MouseDown
        Next
        For i = 0 To CommandJogR_0.Length - 1
            AddHandler CommandJogR_0(i).MouseUp, AddressOf CommandJogR_0_MouseUp
        Next

        For i = 0 To CommandJogR_1.Length - 1
            AddHandler CommandJogR_1(i).MouseDown, AddressOf CommandJogR_1_MouseDown
        Next
        For i = 0 To CommandJogR_1.Length - 1
            AddHandler CommandJogR_1(i).MouseUp, AddressOf CommandJogR_1_MouseUp
        Next

        For i = 0 To CommandJogR_2.Length - 1
            AddHandler CommandJogR_2(i).MouseDown, AddressOf CommandJogR_2_MouseDown
        Next
        For i = 0 To CommandJogR_2.Length - 1
            AddHandler CommandJogR_2(i).MouseUp, AddressOf CommandJogR_2_MouseUp
        Next

        For i = 0 To CommandJogR_3.Length - 1
            AddHandler CommandJogR_3(i).MouseDown, AddressOf CommandJogR_3_MouseDown
        Next
        For i = 0 To CommandJogR_3.Length - 1
            AddHandler CommandJogR_3(i).MouseUp, AddressOf CommandJogR_3_MouseUp
        Next


    End Sub
#End Region

#Region "イベントハンドラ"

#Region "ボタンイベント"

    ''' <summary>
    ''' Closing the form is the only action here. Every connect path below re-enables CmdEnd, so the
    ''' user can still quit after a failure.
    ''' </summary>
    Private Sub CmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEnd.Click
        'ボタン（終了）クリック時の処理
        Me.Close()

    End Sub

    ''' <summary>
    ''' Everything is locked and both timers are stopped before the link test, so no tick or user
    ''' action reaches the controller during it. The UI is unlocked again only after the test
    ''' succeeds.
    ''' </summary>
    Private Sub Button_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Connect.Click
        Dim ret As Boolean
        Dim tmpobj As Object
        Dim strLANDelimiter As String
        Dim i As Short

        'メニューコントロールは使用不可にする
        MenuEnable(False)

        'すべてのコントロールは使用不可にする
        CtlEnable(False)

        'カーソルを待機状態にする
        Cursor = System.Windows.Forms.Cursors.WaitCursor


        'タイマーを停止する
        TimerIOEnable(False)
        ' An argument in extra parentheses is passed as a value. With a literal False this changes
        ' nothing.
        TimerPositionEnable((False))

        ' The LAN settings are copied into locals before the test, so they can be put back on a
        ' new LAN object if the test fails.
        strLANDelimiter = ""
        Dim strLANHost As String = ""
        ' Assigning Nothing to an Integer gives 0. These stay 0 and the host stays empty unless
        ' the LAN branch fills them in.
        Dim intLANTimeout As Integer = Nothing
        Dim intLANPort As Integer = Nothing

        ' コントローラとの通信に使用するオブジェクト
        'LANインターフェイスを使用する場合には , LANオブジェクトを設定
        tmpobj = Nothing    'tmpobj変数をクリアする
        ' Only the RS-232C and LAN interfaces pick a communication object here. The timeout and
        ' delimiter of the chosen object are also copied into the shared settings for that
        ' interface.
        If Interface_Renamed = SGInterfaceType.SGRS232C Then
            tmpobj = RSobj
            Comm_Timeout = RSobj.TimeOut
            Comm_Delimiter = RSobj.Delimiter
        ElseIf Interface_Renamed = SGInterfaceType.SGLAN Then
            tmpobj = LANobj
            LAN_TimeOut = LANobj.TimeOut
            LAN_Delimiter = LANobj.Delimiter
            strLANDelimiter = LANobj.Delimiter
            intLANTimeout = LANobj.TimeOut
            intLANPort = LANobj.PortNum
            strLANHost = LANobj.Host
        End If


        ' The test result alone decides every branch that follows, through std_IsTestable.
        ret = std_ConnectTest(tmpobj, 1)
        If Not ret Then
            ' On failure the port is closed. For LAN, a new SGLAN object replaces the old one and
            ' gets back the delimiter, timeout, port and host saved above, so the next Connect
            ' starts on a new object with the same settings.
            tmpobj.SGIOClose()
            If Interface_Renamed = SGInterfaceType.SGLAN Then
                LANobj = New SGLAN
                LANobj.Delimiter = strLANDelimiter
                LANobj.TimeOut = intLANTimeout
                LANobj.PortNum = intLANPort
                LANobj.Host = strLANHost
            End If
        End If

        ' std_IsTestable is shared with TimerPosition_Tick, which clicks Disconnect once the flag
        ' is False.
        std_IsTestable = ret

        ' Language True selects the Japanese message; otherwise the English one is shown. The
        ' failure path below follows the same rule.
        If std_IsTestable = True Then
            If Language = True Then
                MsgBox("通信接続しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("Communication test OK", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If

            'メニューコントロールを使用する
            MenuEnable(True)

            'コントロールを使用可能にする
            CtlEnable(True)

            ' On success the menus and controls are enabled here and then enabled again after the
            ' initial reads below.
            CmdEnd.Enabled = True

        Else
            If Language = True Then
                MsgBox("通信接続エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Communication test error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            'メニューコントロールを使用不可にする
            MenuEnable(False)

            'コントロールを使用不可にする
            CtlEnable(False)

            ' After a failed test the menus and controls stay disabled, and only the end button
            ' works.
            CmdEnd.Enabled = True


        End If
        'カーソルを元に戻す
        Cursor = System.Windows.Forms.Cursors.Default

        ' The cursor goes back to normal before this block, so the position reads and
        ' DispAllAxisCondition run with the default cursor showing.
        If std_IsTestable = True Then
            DispMode()

            ' All four axes are read once at connect time, whether or not their channel is
            ' enabled. The Hit position is scaled by /100000 as the timer does.
            For i = 1 To 4
                If Mode_Ctl = True Then
                    ' Label_Position is indexed 0 to 3 while the axis objects are indexed 1 to 4,
                    ' hence the i - 1.
                    Label_Position(i - 1).Text = AxesCtl(i).GetPosition()
                Else
                    Label_Position(i - 1).Text = AxesHit(i).GetPosition() / 100000
                End If
            Next

            ' DispMode runs first and then all positions are read. Only after that is the axis
            ' condition display refreshed and the controls unlocked.
            DispAllAxisCondition()

            'メニューコントロールを使用する
            MenuEnable(True)

            'コントロールを使用可能にする
            CtlEnable(True)

            '入出力監視タイマーを動作させる
            TimerIOEnable(True)

            'インターフェイス毎に, 使用する座標タイマ時間を設定する
            Select Case Interface_Renamed
                ' The interval is 500 ms for RS-232C and 1000 ms for FIFO and LAN. Any other
                ' interface type keeps the interval the timer already had.
                Case SGInterfaceType.SGRS232C
                    TimerPosition.Interval = 500
                Case SGInterfaceType.SGFIFO
                    TimerPosition.Interval = 1000
                Case SGInterfaceType.SGLAN
                    TimerPosition.Interval = 1000
            End Select

            '座標タイマーを動作させる
            TimerPositionEnable((True))


            ' The position timer starts last, after every label has a first value, so its first
            ' tick only updates the selected axis.
            CmdEnd.Enabled = True

        Else
            'メニューコントロールは使用不可にする
            MenuEnable(False)

            'すべてのコントロールは使用不可にする
            CtlEnable(False)

            'タイマーを停止する
            TimerIOEnable(False)
            TimerPositionEnable((False))

            CmdEnd.Enabled = True

            ' The lamps of all four axes are reset. DispShapeReady lights ready or busy only while
            ' an alarm lamp equals COLOR_ALARM_OFF, so the alarm colour written here decides
            ' whether later ready/busy updates can light at all.
            _ShapeAlarm_0.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE) 'ボタンの表面
            _ShapeAlarm_1.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE) 'ボタンの表面
            _ShapeAlarm_2.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE) 'ボタンの表面
            _ShapeAlarm_3.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE) 'ボタンの表面

            ' The plus and minus limit lamps of every axis are reset to COLOR_LIMIT_OFF.
            _ShapeLimitM_0.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面
            _ShapeLimitM_1.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面
            _ShapeLimitM_2.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面
            _ShapeLimitM_3.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面

            _ShapeLimitP_0.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面
            _ShapeLimitP_1.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面
            _ShapeLimitP_2.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面
            _ShapeLimitP_3.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF) 'ボタンの表面

            ' The busy and ready lamps are forced to COLOR_BR_OFF directly instead of through
            ' DispShapeReady, so no controller status is read on this path.
            _ShapeBusy_0.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面
            _ShapeBusy_1.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面
            _ShapeBusy_2.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面
            _ShapeBusy_3.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面

            _ShapeReady_0.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面
            _ShapeReady_1.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面
            _ShapeReady_2.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面
            _ShapeReady_3.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF) 'ボタンの表面

        End If

    End Sub
#End Region

#Region "カスタムイベント"

#End Region

#End Region

End Class
