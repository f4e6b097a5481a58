' Main window of a stage controller that drives up to eight axes. Set_Data binds the designer
' controls into per-axis arrays indexed 0 to 7, and Ini fills them according to the connection
' type and axis count. Each command handler claims the shared Actflg through Check2Act and
' disables the axis rows and buttons. It then builds arrays of IDs, distances or hold flags from
' the checked axes and loads them into DevCtl(0) before calling the device command. A Finally
' block clears Actflg and restores the controls. The Validated handlers keep tSpeed and tDist
' inside fixed ranges, and the device only receives those values when a command button sends them.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The designer controls must exist before Load runs, because Set_Data copies references to
    ''' them into the axis arrays.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    '### 1)起動時の呼び出し関数
    '################################################################################
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The CheckBox_Hold_0 handler tests this flag and returns without sending a Free/Hold
        ' command, so control changes made while Ini builds the screen never reach the device.
        LoadFlg = False
        ' A fixed single border stops the user resizing the window by dragging its edge, so the
        ' fixed layout of the eight axis rows stays as designed.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Call Ini()                              '初期画面
        LoadFlg = True
    End Sub

    '### 2)初期設定関数
    '################################################################################
    Private Sub Ini()
        Dim i As Integer

        ' Every array indexed below holds no controls until this runs, so it must come before any
        ' loop over the eight rows.
        Call Set_Data()                         '配列データセット
        For i = 0 To 7
            ' The text written here is overwritten two steps later, because tDist(i) is reset to
            ' 100 before the box is filled again.
            tTextBoxDist(i).Text = tDist(i).ToString
            ' One shared handler serves all eight distance boxes and finds its row from the
            ' control name. It is attached in code, and Ini runs only from Load, so each box gets
            ' one subscription.
            AddHandler tTextBoxDist(i).Validated, AddressOf TextBox_Dist_Validated
            ' The label prefix depends on CtlType: 2, 3 and 4 each have their own text, and any
            ' other value falls through to "Device:".
            If CtlType = 2 Then
                tLabelDev(i).Text = "SerialNo.:"                'USB接続時
            ElseIf CtlType = 3 Then
                tLabelDev(i).Text = "BlockDev.:"                'BlockDevice接続時
            ElseIf CtlType = 4 Then
                tLabelDev(i).Text = "Block:"                    'Block接続時
            Else
                tLabelDev(i).Text = "Device:"                   'モジュール接続時
            End If
            tDist(i) = 100                                      '移動量初期値
            tTextBoxDist(i).Text = tDist(i).ToString
            'BlockDeviceの場合
            If CtlType = 4 Then
                ' With CtlType 4, every row shows the same CtlBlock and only axis 0 is enabled and
                ' checked, so Make_CtlNum later yields a single entry.
                tTextBoxID(i).Text = CtlBlock.ToString                          'IDを表示する
                If i = 0 Then
                    pGroupBox(i).Enabled = True
                    pCheckBox(i).Checked = True
                Else
                    pGroupBox(i).Enabled = False
                    pCheckBox(i).Checked = False
                End If
            Else
                ' Each row shows its own CtlNum entry. For example, with Dev_Num 3, axes 0 to 2
                ' are enabled and checked and axes 3 to 7 are disabled and unchecked.
                tTextBoxID(i).Text = CtlNum(i).ToString                         'IDを表示する
                '実装軸有効
                If i < Dev_Num Then
                    pGroupBox(i).Enabled = True
                    pCheckBox(i).Checked = True
                Else
                    pGroupBox(i).Enabled = False
                    pCheckBox(i).Checked = False
                End If
            End If
        Next
        ' The loop bound includes Dev_Num itself, so Dev_Num + 1 DevCtl entries receive the same
        ' position and limit label arrays. The command handlers below only ever drive DevCtl(0).
        For i = 0 To Dev_Num
            DevCtl(i).CurPos = tLabelPos        'DevCtlに位置のアドレス渡し
            DevCtl(i).Limit = tLabelLimit       'DevCtlにリミットのアドレスを渡す
        Next i

        '速度表示
        TextSpeed_S.Text = tSpeed(0).ToString
        TextSpeed_F.Text = tSpeed(1).ToString
        TextSpeed_R.Text = tSpeed(2).ToString

        ' These values match what RadioButton_Rel_CheckedChanged writes, so the mode flag and the
        ' enabled groups agree whether or not that event fires.
        ModeFlg = 0
        RadioButton_Rel.Checked = True          '相対移動モード
        GroupBox_Mov1.Enabled = True            'Move関連有効
        GroupBox_Mov2.Enabled = False           'Jog関連無効

        '言語
        If Language Then
            ' Without Language, the captions set in the designer stay as they are.
            Call Set_Language()
        End If

        '初期情報取得・表示
        Call DspSpeed()
        Call DspFreeHold()
        ' DevCtl(0) is told to wait for readiness after the speed and free/hold displays and
        ' before the limit display is read.
        DevCtl(0).Wait_Ready()
        Call DspLimit()

    End Sub
    '### 3)言語設定関数
    '################################################################################
    Private Sub Set_Language()
        '日本語
        If Language Then
            ' Language True selects the Japanese captions. The same test is repeated here, so
            ' calling this method with Language False changes nothing.
            Me.Text = "RendaTor"
            SettingToolStripMenuItem.Text = "設定"
            TypeToolStripMenuItem.Text = "操作種別"
            ChToolStripMenuItem.Text = "選択"
            AllToolStripMenuItem.Text = "全て選択"
            NoneToolStripMenuItem.Text = "全て解除"
            For i As Integer = 0 To 7
                ' Captions are 1-based: row index 0 reads "1軸" and index 7 reads "8軸".
                pGroupBox(i).Text = (i + 1).ToString & "軸"
                pCheckBox(i).Text = "有効"
                tLabelSpeed_Unit(i).Text = "速度:"
                tLabelCurPos(i).Text = "現在位置:"
                tLabelDist(i).Text = "移動量:"
            Next i
            GroupBox_Mode.Text = "移動モード"
            RadioButton_Rel.Text = "相対"
            RadioButton_Abs.Text = "絶対"
            RadioButton_Jog.Text = "ジョグ"
            GroupBox_Speed.Text = "速度設定"
            CheckBox_Hold_0.Text = "励磁"
            Button_Exit.Text = "終了"
        End If
    End Sub

    '### 4)配列のデータセット 
    '################################################################################
    Private Sub Set_Data()
        ' Array slot i in every group below refers to the same axis row, and the loops elsewhere
        ' rely on that pairing. The slots are filled by index, so each array must already have
        ' room for eight entries.
        pGroupBox(0) = GroupBox_1
        pGroupBox(1) = GroupBox_2
        pGroupBox(2) = GroupBox_3
        pGroupBox(3) = GroupBox_4
        pGroupBox(4) = GroupBox_5
        pGroupBox(5) = GroupBox_6
        pGroupBox(6) = GroupBox_7
        pGroupBox(7) = GroupBox_8

        pCheckBox(0) = CheckBoxEnable_0
        pCheckBox(1) = CheckBoxEnable_1
        pCheckBox(2) = CheckBoxEnable_2
        pCheckBox(3) = CheckBoxEnable_3
        pCheckBox(4) = CheckBoxEnable_4
        pCheckBox(5) = CheckBoxEnable_5
        pCheckBox(6) = CheckBoxEnable_6
        pCheckBox(7) = CheckBoxEnable_7

        tTextBoxDist(0) = TextBox_Dist_0
        tTextBoxDist(1) = TextBox_Dist_1
        tTextBoxDist(2) = TextBox_Dist_2
        tTextBoxDist(3) = TextBox_Dist_3
        tTextBoxDist(4) = TextBox_Dist_4
        tTextBoxDist(5) = TextBox_Dist_5
        tTextBoxDist(6) = TextBox_Dist_6
        tTextBoxDist(7) = TextBox_Dist_7

        tLabelDev(0) = Label_Device_0
        tLabelDev(1) = Label_Device_1
        tLabelDev(2) = Label_Device_2
        tLabelDev(3) = Label_Device_3
        tLabelDev(4) = Label_Device_4
        tLabelDev(5) = Label_Device_5
        tLabelDev(6) = Label_Device_6
        tLabelDev(7) = Label_Device_7

        tTextBoxID(0) = TextBox_ID_0
        tTextBoxID(1) = TextBox_ID_1
        tTextBoxID(2) = TextBox_ID_2
        tTextBoxID(3) = TextBox_ID_3
        tTextBoxID(4) = TextBox_ID_4
        tTextBoxID(5) = TextBox_ID_5
        tTextBoxID(6) = TextBox_ID_6
        tTextBoxID(7) = TextBox_ID_7

        tLabelLimit(0) = Label_Limit_0
        tLabelLimit(1) = Label_Limit_1
        tLabelLimit(2) = Label_Limit_2
        tLabelLimit(3) = Label_Limit_3
        tLabelLimit(4) = Label_Limit_4
        tLabelLimit(5) = Label_Limit_5
        tLabelLimit(6) = Label_Limit_6
        tLabelLimit(7) = Label_Limit_7

        tLabelFreeHold(0) = Label_FreeHold_0
        tLabelFreeHold(1) = Label_FreeHold_1
        tLabelFreeHold(2) = Label_FreeHold_2
        tLabelFreeHold(3) = Label_FreeHold_3
        tLabelFreeHold(4) = Label_FreeHold_4
        tLabelFreeHold(5) = Label_FreeHold_5
        tLabelFreeHold(6) = Label_FreeHold_6
        tLabelFreeHold(7) = Label_FreeHold_7

        tLabelSpeed(0) = Label_Speed_0
        tLabelSpeed(1) = Label_Speed_1
        tLabelSpeed(2) = Label_Speed_2
        tLabelSpeed(3) = Label_Speed_3
        tLabelSpeed(4) = Label_Speed_4
        tLabelSpeed(5) = Label_Speed_5
        tLabelSpeed(6) = Label_Speed_6
        tLabelSpeed(7) = Label_Speed_7

        tLabelPos(0) = Label_Position_0
        tLabelPos(1) = Label_Position_1
        tLabelPos(2) = Label_Position_2
        tLabelPos(3) = Label_Position_3
        tLabelPos(4) = Label_Position_4
        tLabelPos(5) = Label_Position_5
        tLabelPos(6) = Label_Position_6
        tLabelPos(7) = Label_Position_7

        tLabelSpeed_Unit(0) = Label_SpeedUnit_0
        tLabelSpeed_Unit(1) = Label_SpeedUnit_1
        tLabelSpeed_Unit(2) = Label_SpeedUnit_2
        tLabelSpeed_Unit(3) = Label_SpeedUnit_3
        tLabelSpeed_Unit(4) = Label_SpeedUnit_4
        tLabelSpeed_Unit(5) = Label_SpeedUnit_5
        tLabelSpeed_Unit(6) = Label_SpeedUnit_6
        tLabelSpeed_Unit(7) = Label_SpeedUnit_7

        tLabelCurPos(0) = Label_CurPos_0
        tLabelCurPos(1) = Label_CurPos_1
        tLabelCurPos(2) = Label_CurPos_2
        tLabelCurPos(3) = Label_CurPos_3
        tLabelCurPos(4) = Label_CurPos_4
        tLabelCurPos(5) = Label_CurPos_5
        tLabelCurPos(6) = Label_CurPos_6
        tLabelCurPos(7) = Label_CurPos_7

        tLabelDist(0) = Label_Dist_0
        tLabelDist(1) = Label_Dist_1
        tLabelDist(2) = Label_Dist_2
        tLabelDist(3) = Label_Dist_3
        tLabelDist(4) = Label_Dist_4
        tLabelDist(5) = Label_Dist_5
        tLabelDist(6) = Label_Dist_6
        tLabelDist(7) = Label_Dist_7

    End Sub

    '### 5)軸モードの有効設定関数 
    'メニューモードの場合、NCModeはTrue、XYModeはFalseの引数
    '################################################################################
    Private Sub ChangeMode(ByVal mode As Boolean)
        Dim i As Integer
        '操作状態の変更
        If Not pGroupBox Is Nothing Then
            ' With mode False, all eight rows are disabled. With mode True, only the rows Ini
            ' treated as implemented come back on.
            For i = 0 To 7
                If Not pGroupBox(i) Is Nothing Then
                    pGroupBox(i).Enabled = mode

                    '実装軸以外のモード変更時、常に無効にする。
                    If i >= Dev_Num OrElse (CtlType = 4 AndAlso i > 0) Then
                        ' Axes at or above Dev_Num, and with CtlType 4 every axis but the first,
                        ' stay disabled even when mode is True, as Ini left them.
                        pGroupBox(i).Enabled = False
                    End If
                End If
            Next i

        End If
    End Sub
    '### 6)ボタンの軸モードの有効設定関数
    'Trueなら有効、Falseなら無効にする
    '################################################################################
    Private Sub ChangeButton(ByVal mode As Boolean)
        ' Button_Stop_0 is not in this list, so it stays clickable while an operation has the
        ' other action buttons switched off.
        Button_Origin_0.Enabled = mode
        Button_Return0_0.Enabled = mode
        Button_Set0_0.Enabled = mode
        Button_Right.Enabled = mode
        Button_Left.Enabled = mode
        Button_SpeedSet_0.Enabled = mode
    End Sub

    '### 7)対象軸取得関数
    '################################################################################
    Private Function Get_Target_Axis() As String
        ' Builds a comma-separated list of the checked row indices. For example, rows 0, 2 and 5
        ' checked give "0,2,5". With no row checked, or if any step throws, the result is an empty
        ' string.
        Dim tmpAxis As String = ""
        Try
            For i As Integer = 0 To 7
                If pCheckBox(i).Checked Then
                    If tmpAxis <> "" Then
                        tmpAxis &= ","
                    End If
                    tmpAxis &= i.ToString
                End If
            Next i
        Catch ex As Exception
            Return ""
        End Try
        Return tmpAxis
    End Function

    '### 8)実行中チェック関数
    '################################################################################
    Private Function Check2Act() As Boolean
        ' This is a test-and-set on Actflg. The first caller gets True and owns the flag until its
        ' Finally clears it. Any handler entered meanwhile gets False and leaves without acting.
        If Actflg Then      '実行中であればFalse
            Return False
        Else
            Actflg = True
            Return True
        End If
    End Function


    Private Sub TypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeToolStripMenuItem.Click
        ' The dialog is shown modally and disposed as soon as it closes. The rows are refreshed
        ' afterwards.
        Dim tf As New TypeDialog                            'ダイアログフォームのインスタンス

        tf.ShowDialog()
        tf.Dispose()
        ' The rows are rebuilt with the same rules as Ini, re-reading CtlType, CtlBlock, CtlNum
        ' and Dev_Num after the dialog. Distances, speeds, event handlers and the DevCtl label
        ' arrays are left untouched.
        For i As Integer = 0 To 7
            If CtlType = 2 Then
                tLabelDev(i).Text = "SerialNo.:"            'USB接続
            ElseIf CtlType = 3 Then
                tLabelDev(i).Text = "BlockDev.:"            'BlockDevice接続
            ElseIf CtlType = 4 Then
                tLabelDev(i).Text = "Block:"                'Block接続
            Else
                tLabelDev(i).Text = "Device:"               'モジュール接続
            End If

            If CtlType = 4 Then
                tTextBoxID(i).Text = CtlBlock.ToString                                  'IDを表示する
                If i = 0 Then
                    pGroupBox(i).Enabled = True
                    pCheckBox(i).Checked = True
                Else
                    pGroupBox(i).Enabled = False
                    pCheckBox(i).Checked = False
                End If
            Else
                tTextBoxID(i).Text = CtlNum(i).ToString                                 'IDを表示する
                If i < Dev_Num Then
                    pGroupBox(i).Enabled = True
                    pCheckBox(i).Checked = True
                Else
                    pGroupBox(i).Enabled = False
                    pCheckBox(i).Checked = False
                End If
            End If
        Next i
    End Sub


    '### 9)制御対象ID配列作成関数
    '################################################################################
    Private Function Make_CtlNum(ByRef t() As Integer) As Boolean
        Dim i As Integer
        Dim num As Integer
        Try
            num = 0
            ' The method returns True even when no row is checked. In that case t is left as it
            ' came in, so callers must test it for Nothing.
            For i = 0 To 7
                If pCheckBox(i).Checked Then
                    ' Grows the array by one slot per checked axis, in ascending axis order. With
                    ' axes 1 and 3 checked, t becomes {CtlNum(1), CtlNum(3)}. With none checked, t
                    ' is never assigned and stays Nothing, which callers test for. Make_Dist and
                    ' Make_FreeHold walk the checkboxes the same way, so their arrays line up
                    ' index by index with this one as long as no checkbox changes between the
                    ' calls. In CtlType 4 the one entry is the block the user entered (CtlBlock),
                    ' which the whole-block commands take as their block.
                    ReDim Preserve t(num)
                    t(num) = If(CtlType = 4, CtlBlock, CtlNum(i))
                    num += 1
                End If
            Next
        Catch ex As Exception
            ' An exception here can leave t partly filled. Every caller turns False into an
            ' exception and discards the array.
            Return False
        End Try
        Return True
    End Function
    '### 10)移動量配列作成関数
    '################################################################################
    Private Function Make_Dist(ByRef ddst() As Integer, ByVal Dir As Boolean) As Boolean
        ' Takes the same walk over the checked rows as Make_CtlNum, so ddst(k) is the distance for
        ' t(k). With Dir False, each value is negated: rows 1 and 3 checked with tDist 100 and 250
        ' give {-100, -250}.
        Dim i As Integer
        Dim num As Integer
        Try
            num = 0
            For i = 0 To 7
                If pCheckBox(i).Checked Then
                    ReDim Preserve ddst(num)
                    If Not Dir Then
                        ddst(num) = -1 * tDist(i)                          '負方向
                    Else
                        ddst(num) = tDist(i)                                'プラス方向
                    End If
                    num += 1
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    '### 11)Free/Hold配列作成関数
    '################################################################################
    Private Function Make_FreeHold(ByRef dvalue() As Boolean, ByVal fh As Boolean) As Boolean
        ' Fills one entry per checked row, all with the same fh value, so the array lines up with
        ' t from Make_CtlNum.
        Dim i As Integer
        Dim num As Integer
        Try
            num = 0
            For i = 0 To 7
                If pCheckBox(i).Checked Then
                    ReDim Preserve dvalue(num)
                    dvalue(num) = fh
                    num += 1
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#Region "軸1"
    '軸1
    '### 12)停止関数
    '################################################################################
    Private Sub Button_Stop_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Stop_0.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        Try
            ' Stop does not call Check2Act, so it is not refused while another operation holds
            ' Actflg, and it leaves Actflg to that operation.
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            ' Stop disables the axis rows but not the action buttons. Its Finally only calls
            ' ChangeMode(True) to turn the rows back on.
            Call ChangeMode(False)                          '操作可能しない
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            ' With no row checked there is nothing to stop. The handler leaves without a message,
            ' and Finally still re-enables the rows.
            If t Is Nothing Then Exit Sub
            ' All handlers share DevCtl(0), so the target IDs and type are written again before
            ' every command rather than relied on from an earlier call.
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            r = DevCtl(0).StopStage()
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Stop Error !", "Stop", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            Call ChangeMode(True)                   '操作可能にする
        End Try
    End Sub
    '### 13)原点復帰関数
    '################################################################################
    Private Sub Button_Origin_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Origin_0.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        ' The claim happens before Try. When it is refused, Exit Sub skips the Finally, so the
        ' running operation keeps its Actflg and its disabled controls.
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            ' This early exit sits inside Try, so the Finally still clears Actflg and re-enables
            ' the controls.
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            Call ChangeMode(False)                          '操作可能しない
            Call ChangeButton(False)                        '操作可能しない
            ' ChangeButton(False) has just disabled the button that had keyboard focus. Focus
            ' moves to Stop, which stays enabled.
            Button_Stop_0.Focus()
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            If t Is Nothing Then Exit Sub
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            ' A False result is turned into an exception so that it reaches the same message box
            ' as any thrown error.
            r = DevCtl(0).ReturnOrigin()
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Return Origin Error !", "Return Origin", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            ' The Finally runs after success, after the error message, and after each early Exit
            ' Sub inside Try.
            Actflg = False          '実行中OFF
            Call ChangeMode(True)                                           '操作可能にする
            Call ChangeButton(True)                                         '操作可能にする
        End Try
    End Sub
    '### 14)現在位置0設定関数
    '################################################################################
    Private Sub Button_Set0_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Set0_0.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            ' Same flow as the origin handler, but focus is not moved to the Stop button here.
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            Call ChangeMode(False)                        '操作可能しない
            Call ChangeButton(False)                        '操作可能しない
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            If t Is Nothing Then Exit Sub
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            ' Called with the checked axes as targets. A False result shows the reset-position
            ' error box.
            r = DevCtl(0).ResetPosition()
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Reset Position Error !", "Reset position", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            Actflg = False          '実行中OFF
            Call ChangeMode(True)                                           '操作可能にする
            Call ChangeButton(True)                                         '操作可能にする
        End Try

    End Sub
    '### 15)論理原点復帰関数
    '################################################################################
    Private Sub Button_Return0_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Return0_0.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            ' Same sequence as the origin return, differing only in the DevCtl(0) command called.
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            Call ChangeMode(False)                        '操作可能しない
            Call ChangeButton(False)                        '操作可能しない
            Button_Stop_0.Focus()
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            If t Is Nothing Then Exit Sub
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            r = DevCtl(0).ReturnLogicalOrigin()
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Return LogicalOrigin Error !", "Return LogicalOrigin", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            Actflg = False          '実行中OFF
            Call ChangeMode(True)                                           '操作可能にする
            Call ChangeButton(True)                                         '操作可能にする
        End Try
    End Sub
    '### 16)励磁関数
    '################################################################################
    Private Sub CheckBox_Hold_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Hold_0.CheckedChanged
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        Dim hold As Boolean
        Dim v() As Boolean              '値格納用
        ' Actflg is claimed before the LoadFlg test. During startup the Exit Sub below still runs
        ' the Finally, so the flag is released again.
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            If Not LoadFlg Then Exit Sub
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける

            Call ChangeMode(False)                        '操作可能しない

            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            If t Is Nothing Then Exit Sub

            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            ' CheckedChanged has already flipped the box, so this is the new state the user asked
            ' for.
            hold = CheckBox_Hold_0.Checked                 'ホールドチェック
            ' Every checked row gets the same hold value. The array goes into DevCtl(0).Dir,
            ' aligned with t, before FreeHold is called with the single flag.
            r = Make_FreeHold(v, hold)                      '自動更新用の関数にFree/Holdの値を設定
            If Not r Then
                Throw New Exception()
            End If
            DevCtl(0).Dir = v
            r = DevCtl(0).FreeHold(hold)                    ' Free/Hold切り替え関数
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            ' When the command fails, the checkbox keeps its new state. Only the message box
            ' reports the failure.
            MessageBox.Show("Free/Hold Error !", "Free/Hold", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            Actflg = False          '実行中OFF
            Call ChangeMode(True)                   '操作可能にする
        End Try
    End Sub
    '### 17)速度設定関数
    '################################################################################ 
    Private Sub Button_SpeedSet_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SpeedSet_0.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            Call ChangeMode(False)                          '操作可能しない
            Call ChangeButton(False)                        '操作可能しない
            ' There is no test for t being Nothing here. With no row checked, reading t.Length
            ' below throws and the user sees the SetSpeed error box.
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            ' The array has one row per target and columns for S, F and R. For example, two
            ' targets give a 2 by 3 array with both rows holding the same three values.
            Dim tbuf(t.Length - 1, 2) As Integer
            For i As Integer = 0 To t.Length - 1
                tbuf(i, 0) = tSpeed(0)             'Sの速度設定
                tbuf(i, 1) = tSpeed(1)             'Fの速度設定
                tbuf(i, 2) = tSpeed(2)             'Rの速度設定
            Next
            DevCtl(0).Speed = tbuf
            ' The same three values are also passed as arguments, besides the per-target array set
            ' just above.
            r = DevCtl(0).SetSpeed(tSpeed(0), tSpeed(1), tSpeed(2))
            If Not r Then
                Throw New Exception()
            Else
                ' The display is refreshed only after the device accepts the speeds. A failure
                ' skips this step.
                Call DspSpeed()                                         '速度再表示と自動更新の設定
            End If
        Catch ex As Exception
            MessageBox.Show("SetSpeed Error !", "Set Speed", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            Actflg = False              '実行中OFF
            Call ChangeMode(True)                                   '操作可能にする
            Call ChangeButton(True)                                 '操作可能にする
        End Try
    End Sub

    '### 18)速度入力確定関数(速度 開始速度)
    '################################################################################
    Private Sub TextSpeed_S_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSpeed_S.Validated
        ' Blank or non-numeric text restores the last accepted value. Halves round to even, so
        ' "12.5" is stored as 12 and "13.5" as 14.
        If TextSpeed_S.Text Is Nothing OrElse TextSpeed_S.Text = "" OrElse Not IsNumeric(TextSpeed_S.Text) _
            Then TextSpeed_S.Text = tSpeed(0).ToString : Exit Sub
        Dim n As Double = Math.Round(CDbl(TextSpeed_S.Text))
        ' The range is checked after rounding: "0.4" rounds to 0 and is rejected, while "0.6"
        ' rounds to 1 and is kept. A rejected entry leaves tSpeed(0) at its last accepted value.
        If n < 1 OrElse n > 800000 Then TextSpeed_S.Text = tSpeed(0).ToString : Exit Sub
        tSpeed(0) = n
    End Sub
    '### 19)速度入力確定関数(速度 高速速度)
    '################################################################################
    Private Sub TextSpeed_F_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSpeed_F.Validated
        If TextSpeed_F.Text Is Nothing OrElse TextSpeed_F.Text = "" OrElse Not IsNumeric(TextSpeed_F.Text) _
            Then TextSpeed_F.Text = tSpeed(1).ToString : Exit Sub
        ' Same rules as the start speed. For example, "800000.5" rounds to 800000 and is accepted,
        ' while "800001" falls outside the range.
        Dim n As Double = Math.Round(CDbl(TextSpeed_F.Text))
        ' Only tSpeed(1) changes here. The device receives the value when Button_SpeedSet_0 sends
        ' all three speeds.
        If n < 1 OrElse n > 800000 Then TextSpeed_F.Text = tSpeed(1).ToString : Exit Sub
        tSpeed(1) = n
    End Sub
    '### 20)速度入力確定関数(速度 レート)
    '################################################################################
    Private Sub TextSpeed_R_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSpeed_R.Validated
        If TextSpeed_R.Text Is Nothing OrElse TextSpeed_R.Text = "" OrElse Not IsNumeric(TextSpeed_R.Text) _
            Then TextSpeed_R.Text = tSpeed(2).ToString : Exit Sub
        Dim n As Double = Math.Round(CDbl(TextSpeed_R.Text))
        ' The rate has a lower ceiling of 1000. "1000.5" rounds to 1000 and is kept, while "1001"
        ' restores the previous value.
        If n < 1 OrElse n > 1000 Then TextSpeed_R.Text = tSpeed(2).ToString : Exit Sub
        tSpeed(2) = n
    End Sub

    '### 21)移動量入力確定関数
    '################################################################################
    Private Sub TextBox_Dist_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim N As Integer                                'ID
        Dim str As String                               '入力文字列からNo獲得用

        ' The row number is the third part of the control name: "TextBox_Dist_3" splits into
        ' "TextBox", "Dist" and "3", giving row 3. Renaming a distance box breaks this lookup.
        str = CType(sender, TextBox).Name
        N = CInt(str.Split("_"c)(2))                        '入力文字列からNo獲得
        ' Blank or non-numeric input puts back the stored distance for that row instead of
        ' clearing it.
        If tTextBoxDist(N).Text Is Nothing OrElse tTextBoxDist(N).Text = "" OrElse Not IsNumeric(tTextBoxDist(N).Text) _
            Then tTextBoxDist(N).Text = tDist(N).ToString : Exit Sub
        Dim num As Double = Math.Round(CDbl(tTextBoxDist(N).Text))
        ' Zero is accepted and negative values are rejected. Direction comes from which move
        ' button is pressed, and Make_Dist negates the value for Left.
        If num < 0 OrElse num > 134217727 Then tTextBoxDist(N).Text = tDist(N).ToString : Exit Sub
        ' Only the stored value changes. It reaches the device when the next move handler runs
        ' Make_Dist.
        tDist(N) = num               '移動量設定
    End Sub
#End Region
#Region "動作モード"
    '### 22)動作種別(絶対指定、相対指定、ジョグモード)選択関数
    '################################################################################
    '相対指定
    Private Sub RadioButton_Rel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Rel.CheckedChanged
        ' CheckedChanged fires both for the button being cleared and for the one being selected.
        ' This test lets only the newly selected mode write ModeFlg and the group states.
        If RadioButton_Rel.Checked Then
            ModeFlg = 0                             '動作モード(相対)
            GroupBox_Mov1.Enabled = True            '移動関連有効
            GroupBox_Mov2.Enabled = False           'ジョグ関連無効
        End If
    End Sub
    '絶対指定
    Private Sub RadioButton_Abs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Abs.CheckedChanged
        If RadioButton_Abs.Checked Then
            ' The move handlers test for this value and call MoveAbs instead of Move.
            ModeFlg = 1                             '動作モード(絶対)
            GroupBox_Mov1.Enabled = True            '移動関連有効
            GroupBox_Mov2.Enabled = False           'ジョグ関連無効
        End If
    End Sub
    'ジョグモード
    Private Sub RadioButton_Jog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Jog.CheckedChanged
        If RadioButton_Jog.Checked Then
            ' The move handlers have no branch for value 2, so Move would be called if they ran in
            ' this mode.
            ModeFlg = 2                             '動作モード(ジョグ)
            GroupBox_Mov1.Enabled = False           '移動関連無効
            GroupBox_Mov2.Enabled = True            'ジョグ関連有効
        End If
    End Sub
#End Region

#Region "移動"
    '### 23)+(正の方向)移動関数
    '################################################################################
    Private Sub Button_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Right.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        Dim d() As Integer              '移動量格納用
        ' Same claim and release pattern as the other command handlers. Distances are built with
        ' Dir True, so each checked row sends its stored value unchanged.
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            Call ChangeMode(False)                      '操作可能しない
            Call ChangeButton(False)                        '操作可能しない
            Button_Stop_0.Focus()
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            If t Is Nothing Then Exit Sub
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            ' Called after Make_CtlNum with no checkbox change in between, so d(k) belongs to the
            ' axis in t(k).
            r = Make_Dist(d, True)                          '移動量取得
            If Not r Then
                Throw New Exception()
            End If
            DevCtl(0).Dist = d

            ' Only ModeFlg 1 takes the absolute path. Values 0 and 2 both go through Move with the
            ' same distance array.
            If ModeFlg = 1 Then                             '絶対指定
                r = DevCtl(0).MoveAbs(0, False)             '移動量と移動方向を格納
            Else
                r = DevCtl(0).Move(0, False)                '動作モードに応じた関数を呼び出す
            End If
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            Actflg = False                                  '実行中OFF
            Call ChangeMode(True)                           '操作可能にする
            Call ChangeButton(True)                         '操作可能にする
        End Try
    End Sub
    '### 24)-(負の方向)移動関数
    '################################################################################
    Private Sub Button_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Left.Click
        Dim r As Boolean                'チェック結果を返す変数
        Dim t() As Integer              '制御対象ID格納用
        Dim d() As Integer              '移動量格納用
        r = Check2Act()
        If Not r Then
            Exit Sub
        End If
        Try
            If Not std_IsTestable Then Exit Sub             'テスト状態でなければ抜ける
            Call ChangeMode(False)                      '操作可能しない
            Call ChangeButton(False)                        '操作可能しない
            Button_Stop_0.Focus()
            r = Make_CtlNum(t)                              '対象軸取得
            If Not r Then
                Throw New Exception()
            End If
            If t Is Nothing Then Exit Sub
            DevCtl(0).Dev = t                               '制御対象ID
            DevCtl(0).ModeType = CtlType                    'タイプ
            ' With Dir False, each distance is sent negated: a stored 100 goes out as -100. In
            ' absolute mode that becomes the target position -100.
            r = Make_Dist(d, False)                         '移動量取得
            If Not r Then
                Throw New Exception()
            End If
            DevCtl(0).Dist = d

            If ModeFlg = 1 Then                             '絶対指定
                r = DevCtl(0).MoveAbs(0, False)             '移動量と移動方向を格納
            Else
                r = DevCtl(0).Move(0, False)                '動作モードに応じた関数を呼び出す
            End If
            If Not r Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        Finally
            ' Releasing the flag here lets the next command handler pass Check2Act whether the
            ' move succeeded, failed or exited early.
            Actflg = False                                  '実行中OFF
            Call ChangeMode(True)                           '操作可能にする
            Call ChangeButton(True)                         '操作可能にする
        End Try
    End Sub
#End Region
End Class
