' Draws the main form's axis panel from controller replies and switches its controls on and off.
' Mode_Ctl, set by DispMode from the controller's mode reply, decides whether AxesCtl (SHOT) or
' AxesHit (EVNODOR) is queried and which units are shown. The alarm lamp colours also work as
' state: DispAlarmCondition writes them, and DispShapeReady and CtlEnable read them back to decide
' what to show or enable. Two timers poll the selected axis AxesNo, one for input bits and one for
' position, and both click Disconnect once std_IsTestable turns False.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
#End Region 

#Region "入力条件表示(HIT)"
    ''' <summary>
    ''' Reads the divide channel once for Axis1 and shows one field of it on axis Ano's label (Ano
    ''' is 1-3, the label index is Ano-1). The reply must split into exactly eight comma fields
    ''' (UBound 7). For example, with the reply "1,2,4,8,16,32,64,128" and Ano 3, field 2 gives "4".
    ''' Any other field count, or "NG", shows "?". ChangeComboDivideListIndex later reads this label
    ''' text back.
    ''' </summary>
    Private Sub DispDivideCondition_HIT(ByRef Ano As Short)
        Dim r As String
        Dim strbuf() As String

        '運転速度
        Dim strTemp As String

        '運転速度の取得
        strTemp = std_InsideInformation(Mark204.xInsideInformation.Ch_Divide, Mark204.AxisNumber4W.Axis1 + (1 - 1), 1)

        If strTemp <> "NG" Then
            strbuf = Split(strTemp, ",")
            If UBound(strbuf) <> 7 Then
                r = "?"
            Else
                r = strbuf(Ano - 1)
            End If

            ObjLabelSlaveDivide(Ano - 1).Text = r
        Else
            ObjLabelSlaveDivide(Ano - 1).Text = "?"
        End If

    End Sub
#End Region
#Region "アラーム表示"
    '   機能説明    :アラームコードの表示
    '   引数        :Short Ano   軸番号  (I/ )  1-3
    '   戻り値      :なし
	Private Sub DispAlarmCondition(ByRef Ano As Short)
		Dim driveStatus As String
		Dim AxisStatus As Short

		' Mode_Ctl must already be set by DispMode so the reply comes from the object set that
		' matches the current mode.
		If Mode_Ctl Then
			driveStatus = AxesCtl(Ano).GetAxisStatus
		Else
			driveStatus = AxesHit(Ano).GetAxisStatus
		End If


		' An empty status turns every lamp off and uses COLOR_ALARM_NONE rather than
		' COLOR_ALARM_OFF. DispShapeReady and CtlEnable then treat the axis as not ready and keep
		' it disabled.
		If driveStatus = "" Then
			ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_NONE)
			ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
			ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
			LabelAlarmCode(Ano - 1).Text = ""

		Else
			' The status is a hex string. For example, "41" becomes 0x41: bit 0x40 shows DRIVER,
			' and the low bits 01 light only the minus limit.
			AxisStatus = CShort("&H" & driveStatus)

			ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_OFF) 'GREEN
			LabelAlarmCode(Ano - 1).Text = ""

			' A driver alarm (0x40) is checked before retry over (0x80), so when both bits are set
			' only DRIVER is shown.
			If (AxisStatus And &H40) = &H40 Then
				ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
				If Language Then
					LabelAlarmCode(Ano - 1).Text = "ﾄﾞﾗｲﾊﾞ"
				Else
					LabelAlarmCode(Ano - 1).Text = "DRIVER"
				End If
			ElseIf (AxisStatus And &H80) = &H80 Then
				ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_ALARM_ON)
				If Language Then
					LabelAlarmCode(Ano - 1).Text = "ﾘﾄﾗｲｵｰﾊﾞｰ"
				Else
					LabelAlarmCode(Ano - 1).Text = "RETRY OVER"
				End If
			End If

			' Both low bits set means not connected. This overrides the colour and text chosen
			' above, so "43" shows NOT CONNECT, not DRIVER. The limit lamps are not touched in
			' this case and keep their previous colours.
			If (AxisStatus And &H3) = &H3 Then
				ObjShapeAlarm(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_NOT_CONNECT)
				If Language Then
					LabelAlarmCode(Ano - 1).Text = "未接続"
				Else
					LabelAlarmCode(Ano - 1).Text = "NOT CONNECT"
				End If
			Else
				If (AxisStatus And &H1) = &H1 Then
					ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_ON)
				Else
					ObjShapeLimitM(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
				End If
				If (AxisStatus And &H2) = &H2 Then
					ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_ON)
				Else
					ObjShapeLimitP(Ano - 1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_LIMIT_OFF)
				End If
			End If

		End If
	End Sub
#End Region
    ''' <summary>
    ''' The mode reply sets Mode_Ctl first, because the label, InitSHOTMode/InitHITMode, DispSet,
    ''' the unit labels and every later query all depend on it.
    ''' </summary>
    Private Sub DispMode()
        Dim Axis As Short
        Dim sKei As String

        'モード
        sKei = std_InsideInformation(Mark204.xInsideInformation.Ch_Mode, Mark204.AxisNumber4W.Axis1 + (1 - 1), 1)
		' Any reply other than "0", including "NG" or empty, selects EVNODOR mode.
		If sKei = "0" Then
            Mode_Ctl = True
        ElseIf sKei = "1" Then
            Mode_Ctl = False
        Else
            Mode_Ctl = False
        End If

        If Mode_Ctl = True Then
            LabelMode.Text = "SHOT"
        Else
            LabelMode.Text = "EVNODOR"
        End If

        If Mode_Ctl = True Then
            InitSHOTMode()
        Else
            InitHITMode()
        End If

        DispSet()

        ' Units follow the mode: pulses in SHOT mode and millimetres in EVNODOR mode. The R speed unit
        ' label is not changed here.
        If Mode_Ctl Then
            For Axis = 0 To 2
                Label_PosiUnit(Axis).Text = "pulse"
            Next Axis
            Label_SpeedSUnit.Text = "pulse/s"
            Label_SpeedFUnit.Text = "pulse/s"
        Else
            For Axis = 0 To 2
                Label_PosiUnit(Axis).Text = "mm"
            Next Axis
            Label_SpeedSUnit.Text = "mm/s"
            Label_SpeedFUnit.Text = "mm/s"
        End If

    End Sub

    '   機能説明    :入力状態の表示
    '   引数        :Short InVal    入力状態  (I/ )  0-15
    '   戻り値      :なし
    Public Sub DispInputCondition(ByRef InVal As Short)

        ' Only values 0-15 are shown. Anything outside that range turns all four lamps off instead
        ' of showing the low bits.
        If (InVal < 0) Or (InVal > &HF) Then
            ObjShapeIN(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeIN(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeIN(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeIN(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
        Else
            ' Bit n lights lamp n. For example, InVal 5 (binary 0101) lights lamps 0 and 2 and
            ' clears lamps 1 and 3.
            If (InVal And &H1) = &H1 Then
                ObjShapeIN(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (InVal And &H2) = &H2 Then
                ObjShapeIN(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (InVal And &H4) = &H4 Then
                ObjShapeIN(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (InVal And &H8) = &H8 Then
                ObjShapeIN(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_IN)
            Else
                ObjShapeIN(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
        End If
    End Sub

#Region "出力状態の表示"
    '   機能説明    :出力状態の表示
    '   引数        :Short OutVal    出力状態  (I/ )  0-15
    '   戻り値      :なし
    Private Sub DispOutputCondition(ByRef OutVal As Short)

        ' This uses the same bit-to-lamp mapping as DispInputCondition but the COLOR_IO_OUT
        ' colour. For example, OutVal 10 lights lamps 1 and 3.
        If (OutVal < 0) Or (OutVal > &HF) Then
            ObjShapeOUT(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeOUT(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeOUT(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            ObjShapeOUT(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
        Else
            If (OutVal And &H1) = &H1 Then
                ObjShapeOUT(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(0).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (OutVal And &H2) = &H2 Then
                ObjShapeOUT(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(1).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (OutVal And &H4) = &H4 Then
                ObjShapeOUT(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(2).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
            If (OutVal And &H8) = &H8 Then
                ObjShapeOUT(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OUT)
            Else
                ObjShapeOUT(3).BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_IO_OFF)
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Polls the input port of the selected axis AxesNo and shows its low four bits. It does
    ''' nothing while the device is not testable or while Check2Act returns False.
    ''' </summary>
    Private Sub TimerIO_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerIO.Tick
        Dim tempInVal As Short
        Dim inCondition As String

        If std_IsTestable = False Then
            Exit Sub
        End If


        If Not Check2Act() Then
            Exit Sub
        End If

        'ポート入力状態読み込み
        If Mode_Ctl Then
            inCondition = AxesCtl(AxesNo).IO_Input
        Else
            inCondition = AxesHit(AxesNo).IO_Input
        End If

		' Actflg is cleared here, and TimerPosition_Tick sets it.
		Actflg = False
		' An empty reply counts as all inputs off. Any other reply is read as a decimal number,
		' and a non-numeric reply raises a conversion exception.
		If inCondition = "" Then
			tempInVal = 0
		Else
			tempInVal = CShort(inCondition)
		End If
        DispInputCondition(tempInVal)

        ' std_IsTestable is checked again after the read, so a connection lost during the read
        ' disconnects the form.
        If std_IsTestable = False Then
            Button_Disconnect.PerformClick()
        End If
    End Sub

    Private Sub TimerIOEnable(ByRef Mode As Boolean)
        ' The I/O timer runs only when both the requested Mode and IOInputFlg are True.
        TimerIO.Enabled = Mode AndAlso IOInputFlg

    End Sub

    Private Sub TimerPositionEnable(ByRef Mode As Boolean)

        TimerPosition.Enabled = Mode

    End Sub
    ''' <summary>
    ''' Axis is a zero-based index into the per-axis control arrays, unlike the 1-3 axis numbers
    ''' used by the display methods.
    ''' </summary>
    Public Sub CtlEnable_Axis(ByRef Mode As Boolean, ByVal Axis As Short)

        CommandMoveL_0(Axis).Enabled = Mode
        CommandMoveL_1(Axis).Enabled = Mode
        CommandMoveL_2(Axis).Enabled = Mode
        CommandMoveL_3(Axis).Enabled = Mode
        CommandMoveR_0(Axis).Enabled = Mode
        CommandMoveR_1(Axis).Enabled = Mode
        CommandMoveR_2(Axis).Enabled = Mode
        CommandMoveR_3(Axis).Enabled = Mode
        CommandJogL_0(Axis).Enabled = Mode
        CommandJogL_1(Axis).Enabled = Mode
        CommandJogL_2(Axis).Enabled = Mode
        CommandJogL_3(Axis).Enabled = Mode
        CommandJogR_0(Axis).Enabled = Mode
        CommandJogR_1(Axis).Enabled = Mode
        CommandJogR_2(Axis).Enabled = Mode
        CommandJogR_3(Axis).Enabled = Mode
        Label_Position(Axis).Enabled = Mode
        Label_PosiUnit(Axis).Enabled = Mode
        ComboMove(Axis).Enabled = Mode

        TextMove(Axis).Enabled = Mode

        LabelJog(Axis).Enabled = Mode
        Button_Stop(Axis).Enabled = Mode
        Button_Origin(Axis).Enabled = Mode
        Button_Return0(Axis).Enabled = Mode
        Button_Set0(Axis).Enabled = Mode

    End Sub
	
	''' <summary>
	''' Enabling is limited per axis: a group box turns on only when its alarm lamp shows
	''' COLOR_ALARM_OFF, as last drawn by DispAlarmCondition. This means DispAlarmCondition should
	''' run first.
	''' </summary>
	Public Sub CtlEnable(ByRef Mode As Boolean)
		Dim i As Short
		Dim Flg As Boolean
       
        CmdEnd.Enabled = Mode
        
		If Mode_Ctl Then
			For i = 0 To 2
				GroupBox_Axis(i).Enabled = Mode
				If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(i).BackColor) = COLOR_ALARM_OFF Then
					GroupBox_Axis(i).Enabled = Mode
				Else
					GroupBox_Axis(i).Enabled = False
				End If
			Next i
		Else
			For i = 0 To 2
				If System.Drawing.ColorTranslator.ToOle(ObjShapeAlarm(i).BackColor) = COLOR_ALARM_OFF Then
					GroupBox_Axis(i).Enabled = Mode
				Else
					GroupBox_Axis(i).Enabled = False
				End If
			Next i
		End If
		' Flg is True when at least one axis group is enabled.
		Flg = False
		For i = 0 To 2
			If GroupBox_Axis(i).Enabled = True Then
				Flg = True
				Exit For
			End If
		Next i
		' When enabling is requested but no axis is free of alarms, Mode becomes False, so the
		' axis rows, the speed frame and Exit stay disabled. Mode is ByRef, so the caller's
		' variable also changes.
		If Mode = True Then
			Mode = Flg
		End If

        For i = 0 To 2
            CtlEnable_Axis(Mode, i)
        Next i

        FrameSpeed.Enabled = Mode
        For i = 0 To 2
            OptionSpeed(i).Enabled = Mode
        Next i
        LabelSpeedS.Enabled = Mode
        LabelSpeedF.Enabled = Mode
        LabelSpeedR.Enabled = Mode
        Label_SpeedSUnit.Enabled = Mode
        Label_SpeedFUnit.Enabled = Mode
        Label_SpeedRUnit.Enabled = Mode
        TextSpeedS.Enabled = Mode
        TextSpeedF.Enabled = Mode
        TextSpeedR.Enabled = Mode
        CommandSpeed.Enabled = Mode
        CmdEnd.Enabled = Mode
    End Sub
	
	'   機能説明    :制御可否設定（指定軸以外）
	
	'   引数        :Boolean Mode   可否  (I/ )  True:制御可能
	'                                           False:制御不可
	'   戻り値      :なし
	
	Public Sub CtlEnableNotCH(ByRef Mode As Boolean)
		Dim i As Short

        LabelJog_0.Enabled = Mode
        TextMove_0.Enabled = Mode
        For i = 0 To 3
            CommandMoveL(i).Enabled = Mode
            CommandMoveR(i).Enabled = Mode
            CommandJogL(i).Enabled = Mode
            CommandJogR(i).Enabled = Mode
        Next i

        FrameSpeed.Enabled = Mode
        For i = 0 To 3
            OptionSpeed(i).Enabled = Mode
        Next i
        LabelSpeedS.Enabled = Mode
        LabelSpeedF.Enabled = Mode
        LabelSpeedR.Enabled = Mode
        TextSpeedS.Enabled = Mode
        TextSpeedF.Enabled = Mode
        TextSpeedR.Enabled = Mode
        CommandSpeed.Enabled = Mode
        FrameDivide.Enabled = Mode

        ComboDivide.Enabled = Mode
        CommandDivide.Enabled = Mode

        CmdEnd.Enabled = Mode

        ComboMove_0.Enabled = Mode
    End Sub
	
	'   機能説明    :メニュー使用可否設定
	
	'   引数        :Boolean Mode   可否  (I/ )  True:制御可能
	'                                           False:制御不可
	'   戻り値      :なし
	Public Sub MenuEnable(ByRef Mode As Boolean)
		
        ' Only the I/O menu follows Mode.
        MnuIO.Enabled = Mode
		
	End Sub
	
    ''' <summary>
    ''' Sets English captions for menus, frames, per-axis labels and the first two ComboMove
    ''' entries, whatever the Language flag says.
    ''' </summary>
    Private Sub Set_Language()

		Dim i As Short
		
        MnuInput.Text = "Input"
        MnuInputOn.Text = "On"
        MnuInputOff.Text = "Off"
        MnuOutput.Text = "Output"

        For i = 0 To 2
            LabelJog(i).Text = "Jog"
        Next i
        FrameSpeed.Text = "Speed"
        CommandSpeed.Text = "Set"
        FrameIO.Text = "I/O check lamp"
        CmdEnd.Text = "Exit"


        For i = 0 To 2
            LabelInfoSpeed(i).Text = "Speed F"
            LabelInfoAlarm(i).Text = "Alarm"
            LabelInfoLimit(i).Text = "Limit"
        Next i

        FrameMode.Text = "Mode"

        For i = 0 To 2
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(ComboMove(i), 0, "Move Rel")
            Microsoft.VisualBasic.Compatibility.VB6.SetItemString(ComboMove(i), 1, "Move Abs")
        Next
		
        Button_Connect.Text = "Connect"
		Button_Disconnect.Text = "Disconnect"
		GroupBox_Axis_0.Text = "Axis 1"
		GroupBox_Axis_1.Text = "Axis 2"
		GroupBox_Axis_2.Text = "Axis 3"

        Button_Connect.Text = "Connect"
		Button_Disconnect.Text = "Disconnect"
    End Sub
	
	''' <summary>
	''' Selects the first divide combo entry whose numeric value equals the selected axis's divide
	''' label. Val compares numbers, so "10" matches "10.0". A label of "?" gives 0. When nothing
	''' matches, the current selection stays.
	''' </summary>
	Private Sub ChangeComboDivideListIndex()
		'M_ClocDivideがラベルの値と等しいならばリストインデックスを代入
		Dim loopInit As Integer
		Dim i As Short
		
        ' loopInit is never assigned, so it keeps its default of 0 and the scan starts at the
        ' first item.
        For i = loopInit To ComboDivide.Items.Count - 1
            If Val(ObjLabelSlaveDivide(AxesNo - 1).Text) = Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString((ComboDivide), i)) Then
                ComboDivide.SelectedIndex = i
                Exit For
            End If
        Next i
    End Sub
	
    '   機能説明    :レディー・ビジー状態の表示(HIT)
    '   引数        :Short Ano  軸番号  (I/ )  1-3
    '   戻り値      :なし
    Private Sub DispAxisReadyBusy(ByRef Ano As Short)
        Dim buf As String

        ' Only the EVNODOR axis objects are queried. A reply of "0" means ready, and any other
        ' reply, including empty, is drawn as busy.
        buf = AxesHit(Ano).GetAxisReadyBusy
        If buf = "0" Then
            DispShapeReady(Ano, True)
        Else
            DispShapeReady(Ano, False)
        End If
    End Sub
	
    '   機能説明    :各軸のレディー・ビジー切り替え
    '   引数        :Short Ano  軸番号  (I/ )  1-3
    '                Boolean Flg レディー状態  (I/ )  True：レディー
    '                                                 False:ビジー
    '   戻り値      :なし
    Private Sub DispShapeReady(ByRef Ano As Short, ByRef Flg As Boolean)
        Dim shapeAlarm As System.Windows.Forms.Label
        Dim shapeBusy As System.Windows.Forms.Label
        Dim shapeReady As System.Windows.Forms.Label

        ' These defaults stay when Ano is outside 1-3, so such a call redraws axis 1's lamps.
        shapeAlarm = _ShapeAlarm_0
        shapeBusy = _ShapeBusy_0
        shapeReady = _ShapeReady_0

        Select Case Ano - 1
            Case 0
                shapeAlarm = _ShapeAlarm_0
                shapeBusy = _ShapeBusy_0
                shapeReady = _ShapeReady_0
            Case 1
                shapeAlarm = _ShapeAlarm_1
                shapeBusy = _ShapeBusy_1
                shapeReady = _ShapeReady_1
            Case 2
                shapeAlarm = _ShapeAlarm_2
                shapeBusy = _ShapeBusy_2
                shapeReady = _ShapeReady_2
        End Select

        ' Ready or busy is drawn only while the alarm lamp shows COLOR_ALARM_OFF. An alarm, a
        ' not-connected state or an empty status (COLOR_ALARM_NONE) clears both lamps.
        If System.Drawing.ColorTranslator.ToOle(shapeAlarm.BackColor) = COLOR_ALARM_OFF Then
            'アラームが解除されていれば待機中（レディー）or ビジーを表示する
            If Flg = True Then
                '待機中（レディー）
                shapeBusy.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
                shapeReady.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_READY_ON)
            Else
                'ビジー
                shapeBusy.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BUSY_ON)
                shapeReady.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
            End If
        Else
            'アラームがオンのときはビジー、待機中（レディー）とも表示しない
            shapeBusy.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
            shapeReady.BackColor = System.Drawing.ColorTranslator.FromOle(COLOR_BR_OFF)
        End If
        shapeAlarm = Nothing
        shapeBusy = Nothing
        shapeReady = Nothing

    End Sub
	
	''' <summary>
	''' Reads and shows the position of the selected axis AxesNo. It skips the read while that
	''' axis's channel option is disabled.
	''' </summary>
	Private Sub TimerPosition_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerPosition.Tick
		If Option_CH(AxesNo - 1).Enabled = False Then
			Exit Sub
		End If

        ' The timer is stopped during the read and restarted afterwards, and Actflg is True only
        ' for that span. If the read throws, the timer stays stopped and Actflg stays True.
        TimerPosition.Enabled = False
		Actflg = True

		If Mode_Ctl Then
			' SHOT positions are shown unchanged, in pulses, to match the unit labels set by
			' DispMode.
			Label_Position(AxesNo - 1).Text = AxesCtl(AxesNo).GetPosition()
		Else
			' EVNODOR positions are divided by 100000 to show millimetres. For example, 1234567 is
			' shown as 12.34567.
			Label_Position(AxesNo - 1).Text = AxesHit(AxesNo).GetPosition() / 100000
		End If


        TimerPosition.Enabled = True
		Actflg = False

		' As in TimerIO_Tick, losing testability during a read clicks Disconnect.
		If std_IsTestable = False Then
			Button_Disconnect.PerformClick()
		End If

	End Sub
End Class
