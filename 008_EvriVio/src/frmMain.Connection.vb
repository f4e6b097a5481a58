Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    ' オブジェクトと制御配列添え字の結合 (3軸: 添え字 = 軸番号 - 1)
    '------------------------------------------------------------------------------
    Private Sub SetObjTable()
        ObjShapeAlarm(0) = _ShapeAlarm_0
        ObjShapeAlarm(1) = _ShapeAlarm_1
        ObjShapeAlarm(2) = _ShapeAlarm_2
        ObjShapeBusy(0) = _ShapeBusy_0
        ObjShapeBusy(1) = _ShapeBusy_1
        ObjShapeBusy(2) = _ShapeBusy_2
        ObjShapeReady(0) = _ShapeReady_0
        ObjShapeReady(1) = _ShapeReady_1
        ObjShapeReady(2) = _ShapeReady_2
        ObjShapeLimitP(0) = _ShapeLimitP_0
        ObjShapeLimitP(1) = _ShapeLimitP_1
        ObjShapeLimitP(2) = _ShapeLimitP_2
        ObjShapeLimitM(0) = _ShapeLimitM_0
        ObjShapeLimitM(1) = _ShapeLimitM_1
        ObjShapeLimitM(2) = _ShapeLimitM_2
        ObjShapeIN(0) = _ShapeIN_0
        ObjShapeIN(1) = _ShapeIN_1
        ObjShapeIN(2) = _ShapeIN_2
        ObjShapeIN(3) = _ShapeIN_3
        ObjShapeOUT(0) = _ShapeOUT_0
        ObjShapeOUT(1) = _ShapeOUT_1
        ObjShapeOUT(2) = _ShapeOUT_2
        ObjShapeOUT(3) = _ShapeOUT_3
        ObjLabelSlaveSpeedF(0) = _LabelSlaveSpeedF_0
        ObjLabelSlaveSpeedF(1) = _LabelSlaveSpeedF_1
        ObjLabelSlaveSpeedF(2) = _LabelSlaveSpeedF_2

        ReDim Label_Position(2)
        ReDim Label_PosiUnit(2)
        ReDim LabelJog(2)
        ReDim LabelInfoSpeed(2)
        ReDim LabelInfoAlarm(2)
        ReDim LabelInfoLimit(2)
        ReDim LabelAlarmCode(2)
        ReDim TextMove(2)
        ReDim ComboMove(2)
        ReDim Button_Stop(2)
        ReDim Button_Origin(2)
        ReDim Button_Return0(2)
        ReDim Button_Set0(2)
        ReDim CommandMoveL_0(2)
        ReDim CommandMoveL_1(2)
        ReDim CommandMoveL_2(2)
        ReDim CommandMoveL_3(2)
        ReDim CommandMoveR_0(2)
        ReDim CommandMoveR_1(2)
        ReDim CommandMoveR_2(2)
        ReDim CommandMoveR_3(2)
        ReDim CommandJogL_0(2)
        ReDim CommandJogL_1(2)
        ReDim CommandJogL_2(2)
        ReDim CommandJogL_3(2)
        ReDim CommandJogR_0(2)
        ReDim CommandJogR_1(2)
        ReDim CommandJogR_2(2)
        ReDim CommandJogR_3(2)
        ReDim GroupBox_Axis(2)
        Label_Position(0) = Label_Position_0
        Label_Position(1) = Label_Position_1
        Label_Position(2) = Label_Position_2
        Label_PosiUnit(0) = Label_PosiUnit_0
        Label_PosiUnit(1) = Label_PosiUnit_1
        Label_PosiUnit(2) = Label_PosiUnit_2
        LabelJog(0) = LabelJog_0
        LabelJog(1) = LabelJog_1
        LabelJog(2) = LabelJog_2
        LabelInfoSpeed(0) = _LabelInfoSpeed_0
        LabelInfoSpeed(1) = _LabelInfoSpeed_1
        LabelInfoSpeed(2) = _LabelInfoSpeed_2
        LabelInfoAlarm(0) = _LabelInfoAlarm_0
        LabelInfoAlarm(1) = _LabelInfoAlarm_1
        LabelInfoAlarm(2) = _LabelInfoAlarm_2
        LabelInfoLimit(0) = _LabelInfoLimit_0
        LabelInfoLimit(1) = _LabelInfoLimit_1
        LabelInfoLimit(2) = _LabelInfoLimit_2
        LabelAlarmCode(0) = _LabelAlarmCode_0
        LabelAlarmCode(1) = _LabelAlarmCode_1
        LabelAlarmCode(2) = _LabelAlarmCode_2
        TextMove(0) = TextMove_0
        TextMove(1) = TextMove_1
        TextMove(2) = TextMove_2
        ComboMove(0) = ComboMove_0
        ComboMove(1) = ComboMove_1
        ComboMove(2) = ComboMove_2
        Button_Stop(0) = Button_Stop_0
        Button_Stop(1) = Button_Stop_1
        Button_Stop(2) = Button_Stop_2
        Button_Origin(0) = Button_Origin_0
        Button_Origin(1) = Button_Origin_1
        Button_Origin(2) = Button_Origin_2
        Button_Return0(0) = Button_Return0_0
        Button_Return0(1) = Button_Return0_1
        Button_Return0(2) = Button_Return0_2
        Button_Set0(0) = Button_Set0_0
        Button_Set0(1) = Button_Set0_1
        Button_Set0(2) = Button_Set0_2
        CommandMoveL_0(0) = _CommandMoveL_0_0
        CommandMoveL_0(1) = _CommandMoveL_0_1
        CommandMoveL_0(2) = _CommandMoveL_0_2
        CommandMoveL_1(0) = _CommandMoveL_1_0
        CommandMoveL_1(1) = _CommandMoveL_1_1
        CommandMoveL_1(2) = _CommandMoveL_1_2
        CommandMoveL_2(0) = _CommandMoveL_2_0
        CommandMoveL_2(1) = _CommandMoveL_2_1
        CommandMoveL_2(2) = _CommandMoveL_2_2
        CommandMoveL_3(0) = _CommandMoveL_3_0
        CommandMoveL_3(1) = _CommandMoveL_3_1
        CommandMoveL_3(2) = _CommandMoveL_3_2
        CommandMoveR_0(0) = _CommandMoveR_0_0
        CommandMoveR_0(1) = _CommandMoveR_0_1
        CommandMoveR_0(2) = _CommandMoveR_0_2
        CommandMoveR_1(0) = _CommandMoveR_1_0
        CommandMoveR_1(1) = _CommandMoveR_1_1
        CommandMoveR_1(2) = _CommandMoveR_1_2
        CommandMoveR_2(0) = _CommandMoveR_2_0
        CommandMoveR_2(1) = _CommandMoveR_2_1
        CommandMoveR_2(2) = _CommandMoveR_2_2
        CommandMoveR_3(0) = _CommandMoveR_3_0
        CommandMoveR_3(1) = _CommandMoveR_3_1
        CommandMoveR_3(2) = _CommandMoveR_3_2
        CommandJogL_0(0) = _CommandJogL_0_0
        CommandJogL_0(1) = _CommandJogL_0_1
        CommandJogL_0(2) = _CommandJogL_0_2
        CommandJogL_1(0) = _CommandJogL_1_0
        CommandJogL_1(1) = _CommandJogL_1_1
        CommandJogL_1(2) = _CommandJogL_1_2
        CommandJogL_2(0) = _CommandJogL_2_0
        CommandJogL_2(1) = _CommandJogL_2_1
        CommandJogL_2(2) = _CommandJogL_2_2
        CommandJogL_3(0) = _CommandJogL_3_0
        CommandJogL_3(1) = _CommandJogL_3_1
        CommandJogL_3(2) = _CommandJogL_3_2
        CommandJogR_0(0) = _CommandJogR_0_0
        CommandJogR_0(1) = _CommandJogR_0_1
        CommandJogR_0(2) = _CommandJogR_0_2
        CommandJogR_1(0) = _CommandJogR_1_0
        CommandJogR_1(1) = _CommandJogR_1_1
        CommandJogR_1(2) = _CommandJogR_1_2
        CommandJogR_2(0) = _CommandJogR_2_0
        CommandJogR_2(1) = _CommandJogR_2_1
        CommandJogR_2(2) = _CommandJogR_2_2
        CommandJogR_3(0) = _CommandJogR_3_0
        CommandJogR_3(1) = _CommandJogR_3_1
        CommandJogR_3(2) = _CommandJogR_3_2
        GroupBox_Axis(0) = GroupBox_Axis_0
        GroupBox_Axis(1) = GroupBox_Axis_1
        GroupBox_Axis(2) = GroupBox_Axis_2

        'コマンドボタンのイベントに追加
        For i As Short = 0 To 2
            AddHandler Button_Stop(i).Click, AddressOf Button_Stop_Click
            AddHandler Button_Origin(i).Click, AddressOf Button_Origin_Click
            AddHandler Button_Return0(i).Click, AddressOf Button_Return0_Click
            AddHandler Button_Set0(i).Click, AddressOf Button_Set0_Click
            AddHandler CommandMoveL_0(i).Click, AddressOf CommandMoveL_0_Click
            AddHandler CommandMoveL_1(i).Click, AddressOf CommandMoveL_1_Click
            AddHandler CommandMoveL_2(i).Click, AddressOf CommandMoveL_2_Click
            AddHandler CommandMoveL_3(i).Click, AddressOf CommandMoveL_3_Click
            AddHandler CommandMoveR_0(i).Click, AddressOf CommandMoveR_0_Click
            AddHandler CommandMoveR_1(i).Click, AddressOf CommandMoveR_1_Click
            AddHandler CommandMoveR_2(i).Click, AddressOf CommandMoveR_2_Click
            AddHandler CommandMoveR_3(i).Click, AddressOf CommandMoveR_3_Click
            AddHandler CommandJogL_0(i).MouseDown, AddressOf CommandJogL_0_MouseDown
            AddHandler CommandJogL_0(i).MouseUp, AddressOf CommandJogL_0_MouseUp
            AddHandler CommandJogL_1(i).MouseDown, AddressOf CommandJogL_1_MouseDown
            AddHandler CommandJogL_1(i).MouseUp, AddressOf CommandJogL_1_MouseUp
            AddHandler CommandJogL_2(i).MouseDown, AddressOf CommandJogL_2_MouseDown
            AddHandler CommandJogL_2(i).MouseUp, AddressOf CommandJogL_2_MouseUp
            AddHandler CommandJogL_3(i).MouseDown, AddressOf CommandJogL_3_MouseDown
            AddHandler CommandJogL_3(i).MouseUp, AddressOf CommandJogL_3_MouseUp
            AddHandler CommandJogR_0(i).MouseDown, AddressOf CommandJogR_0_MouseDown
            AddHandler CommandJogR_0(i).MouseUp, AddressOf CommandJogR_0_MouseUp
            AddHandler CommandJogR_1(i).MouseDown, AddressOf CommandJogR_1_MouseDown
            AddHandler CommandJogR_1(i).MouseUp, AddressOf CommandJogR_1_MouseUp
            AddHandler CommandJogR_2(i).MouseDown, AddressOf CommandJogR_2_MouseDown
            AddHandler CommandJogR_2(i).MouseUp, AddressOf CommandJogR_2_MouseUp
            AddHandler CommandJogR_3(i).MouseDown, AddressOf CommandJogR_3_MouseDown
            AddHandler CommandJogR_3(i).MouseUp, AddressOf CommandJogR_3_MouseUp
        Next
    End Sub

    Private Sub CmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEnd.Click
        'ボタン（終了）クリック時の処理
        Me.Close()
    End Sub

    ' 接続ボタン: 接続テストをやり直し、成功したら表示と監視を再開する
    Private Sub Button_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Connect.Click
        Dim ret As Boolean
        Dim tmpobj As Object = Nothing
        Dim i As Short

        MenuEnable(False)
        CtlEnable(False)
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        TimerIOEnable(False)
        TimerPositionEnable(False)

        Dim strLANDelimiter As String = ""
        Dim strLANHost As String = ""
        Dim intLANTimeout As Integer
        Dim intLANPort As Integer
        If Interface_Renamed = 1 Then
            tmpobj = RSobj
            Comm_Timeout = RSobj.TimeOut
            Comm_Delimiter = RSobj.Delimiter
        ElseIf Interface_Renamed = 3 Then
            tmpobj = LANobj
            LAN_TimeOut = LANobj.TimeOut
            LAN_Delimiter = LANobj.Delimiter
            strLANDelimiter = LANobj.Delimiter
            intLANTimeout = LANobj.TimeOut
            intLANPort = LANobj.PortNum
            strLANHost = LANobj.Host
        End If

        ret = std_ConnectTest(tmpobj, 1)
        If Not ret Then
            tmpobj.SGIOClose()
            If Interface_Renamed = 3 Then
                LANobj = New SGLAN
                LANobj.Delimiter = strLANDelimiter
                LANobj.TimeOut = intLANTimeout
                LANobj.PortNum = intLANPort
                LANobj.Host = strLANHost
            End If
        End If
        std_IsTestable = ret

        If std_IsTestable = True Then
            If Language = True Then
                MsgBox("通信接続しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("Communication test OK", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        Else
            If Language = True Then
                MsgBox("通信接続エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Communication test error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Cursor = System.Windows.Forms.Cursors.Default

        If std_IsTestable = True Then
            DispMode()
            For i = 1 To 3
                If Mode_Ctl = True Then
                    Label_Position(i - 1).Text = CStr(AxesCtl(i).GetPosition())
                Else
                    Label_Position(i - 1).Text = CStr(AxesHit(i).GetPosition() / 100000#)
                End If
            Next
            DispAllAxisCondition()
            MenuEnable(True)
            CtlEnable(True)
            TimerIOEnable(True)
            Select Case Interface_Renamed
                Case 1
                    TimerPosition.Interval = 500
                Case 2, 3
                    TimerPosition.Interval = 1000
            End Select
            TimerPositionEnable(True)
        Else
            MenuEnable(False)
            CtlEnable(False)
            TimerIOEnable(False)
            TimerPositionEnable(False)
            ' 接続できなければランプをすべて消す
            For i = 0 To 2
                ObjShapeAlarm(i).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE)
                ObjShapeLimitM(i).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
                ObjShapeLimitP(i).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
                ObjShapeBusy(i).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                ObjShapeReady(i).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
            Next
        End If
        CmdEnd.Enabled = True
    End Sub

    ' 切断ボタン: 監視を止めて通信を閉じる
    Private Sub Button_Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Disconnect.Click
        Dim Result As Boolean
        Dim IOobj As Object = Nothing
        Dim strTermination As String = ""
        Dim strHost As String = ""
        Dim intPortNum As Integer
        Dim TimeOut As Integer

        TimerIOEnable(False)
        TimerPositionEnable(False)
        std_IsTestable = False

        If Interface_Renamed = 1 Then
            IOobj = RSobj
        ElseIf Interface_Renamed = 3 Then
            IOobj = LANobj
            strTermination = LANobj.Delimiter
            TimeOut = LANobj.TimeOut
            intPortNum = LANobj.PortNum
            strHost = LANobj.Host
        End If
        If IOobj IsNot Nothing Then
            If IOobj.IO_Open_State = True Then
                Result = IOobj.SGIOClose()
                IOobj.IO_Read_DoEvents = True
            End If
        End If
        ' LANはインスタンスごとに設定リセットされるため、作り直して設定を引き継ぐ
        If Interface_Renamed = 3 Then
            LANobj = New SGLAN
            LANobj.Delimiter = strTermination
            LANobj.TimeOut = TimeOut
            LANobj.PortNum = intPortNum
            LANobj.Host = strHost
        End If

        If Result Then
            If Language Then
                MsgBox("通信切断しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("Communication is disconnected.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        Else
            If Language Then
                MsgBox("通信切断エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Communication disconnect error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        MenuEnable(False)
        CtlEnable(False)
        CmdEnd.Enabled = True
    End Sub
End Class
