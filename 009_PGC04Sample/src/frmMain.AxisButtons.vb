' Handles the per-axis command buttons of the main form and its disconnect button, turning each
' click into a stage command on one axis. Every axis handler first finds the sender's position in
' its control array and stores it in the shared AxesNo, counted from 1. AxesNo indexes AxesCtl,
' AxesHit and AxisSpeed directly, and the 0-based control arrays as AxesNo - 1. Mode_Ctl picks
' whether AxesCtl or AxesHit receives the command. The motion handlers share one order: test
' std_IsTestable and Check2Act, stop both timers and lock the form except the target axis, run the
' command, refresh the alarm and ready display, unlock, then clear Actflg. A jog is split between
' MouseDown, which starts the move and waits for ready, and MouseUp, which only sets WR_Move_Stp.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Threading

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ' アクティブフラグ
    ' メンバー定義

    ''**************************************************************
    ''*
    ''* 機能     : 通信停止ボタン押下処理
    ''*
    ''* 戻り値   : なし
    ''*
    ''* 機能説明 : 切断ボタンの押下処理を行う
    ''*          :
    ''* 備考     :
    ''*
    ''**************************************************************
    Private Sub Button_Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Disconnect.Click

        ' Starts False and is assigned only by SGIOClose. When no interface matches, or the port
        ' was not open, the error message below is shown even though nothing failed to close.
        Dim Result As Boolean      ' 関数結果
        Dim intPortNum As Integer
        Dim strHost As String

        ' タイマストップ
        TimerIOEnable(False)
        ' Both timers are stopped and std_IsTestable is cleared before the port is closed. Neither
        ' is turned back on in this handler, so every motion handler is ignored after a
        ' disconnect.
        TimerPositionEnable(False)

        ' 制御不能にセット
        std_IsTestable = False

        ' 一時変数初期化（IF別）
        Dim IOobj As Object = Nothing
        Dim strTermination As String
        Dim TimeOut As Integer

        ' TimeOut and intPortNum are assigned and read only on the LAN branches, so their values
        ' on the RS232C path never matter.
        strTermination = ""
        strHost = ""
        ' RS232C closes RSobj and saves no settings, while LAN closes LANobj. Any other
        ' Interface_Renamed value leaves IOobj Nothing, so nothing is closed.
        If Interface_Renamed = Comid_RS232C Then
            IOobj = RSobj
        ElseIf Interface_Renamed = Comid_LAN Then
            IOobj = LANobj
            ' The four LAN settings are copied out before the close because the replacement
            ' instance created below receives exactly these four values and no others.
            strTermination = LANobj.Delimiter
            TimeOut = LANobj.TimeOut
            intPortNum = LANobj.PortNum
            strHost = LANobj.Host
        End If

        ' IOobj is typed Object, so IO_Open_State, SGIOClose and IO_Read_DoEvents are bound at run
        ' time. This late binding compiles only with Option Strict Off, and a missing member
        ' surfaces only as a run-time exception.
        If IOobj IsNot Nothing Then
            If IOobj.IO_Open_State = True Then
                Result = IOobj.SGIOClose()
                ' Set only after a close was attempted. A port that was not open leaves this
                ' property as it was.
                IOobj.IO_Read_DoEvents = True
            End If
        End If

        ' LANはインスタンスごとに設定リセットされてしまう
        ' このため、初期化してプロパティセットしなおし
        ' 正式移行の際は、こんなことを行わないようにすること（mdlRS232CのOpen()部参照）
        If Interface_Renamed = Comid_LAN Then
            ' The LAN object is replaced whatever SGIOClose returned, and also when it had not
            ' been open.
            LANobj = New SGLAN
            LANobj.Delimiter = strTermination
            LANobj.TimeOut = TimeOut
            LANobj.PortNum = intPortNum
            LANobj.Host = strHost
        End If


        ' Language True selects the Japanese text and False the English. The critical icon marks
        ' only the failure case, and the form is locked afterwards on both paths.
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

        'メニュー項目使用可設定(通信切断返し)
        MenuEnable(False)

        'コントロール項目使用可設定(通信切断返し)
        CtlEnable(False)

        'ボタンの使用可設定
        CmdEnd.Enabled = True

    End Sub

    ''********************************************************************************
    '' 機能       : 停止ボタン押下処理
    ''
    '' 機能説明   : 停止ボタンの押下処理を行う  
    ''              即座に停止命令実行
    ''
    ''********************************************************************************
    Private Sub Button_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has no Handles clause, so it runs for whichever Button_Stop controls are attached to it
        ' at run time. The sender's index gives AxesNo = i + 1; for example, the third button (i =
        ' 2) targets axis 3.
        Dim i As Integer

        ' If no element matches, the loop ends without assigning, and AxesNo keeps the axis left
        ' by the previous handler.
        For i = 0 To Button_Stop.Length - 1
            If Button_Stop(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' Only std_IsTestable gates the stop. Check2Act is not consulted, and no timer or control
        ' state changes, so the stop is sent whatever sequence is recorded. Actflg is cleared only
        ' on the testable branch.
        If Not std_IsTestable Then

        Else
            ' 動作停止
            If Mode_Ctl Then
                AxesCtl(AxesNo).StopStage()
            Else
                AxesHit(AxesNo).StopStage()
            End If

            ' アクティブ宣言のクリア
            Actflg = False
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : ホームボタン押下処理
    ''
    '' 機能説明   : 原点復帰ボタンの押下処理を行う 
    ''
    ''********************************************************************************
    Private Sub Button_Origin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        ' Same sender lookup as Button_Stop_Click. The AxesNo it stores is reused by every display
        ' and axis call below.
        For i = 0 To Button_Origin.Length - 1
            If Button_Origin(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            ' std_IsTestable is cleared by the disconnect handler, so origin clicks do nothing
            ' from then until it is set again.
            Exit Sub
        End If

        If Not (Check2Act) Then
            ' std_IsTestable is tested before Check2Act. Both exits come before any timer or
            ' control state is touched, so nothing needs restoring.
            Exit Sub
        End If

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        ' After the form-wide CtlEnable(False), only this axis's group, position labels and stop
        ' button are enabled again. Focus moves to that stop button, so keyboard activation lands
        ' on Stop while the command runs.
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Focus()

        ' 移動停止キーのデフォルト
        WR_Move_Stp = False


        ' 原点復帰動作
        If Mode_Ctl Then
            ' The origin return is issued only after the form is locked and WR_Move_Stp is
            ' cleared.
            AxesCtl(AxesNo).ReturnOrigin()
        Else
            AxesHit(AxesNo).ReturnOrigin()
        End If

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' 動作対象のreadyチェック、readyならFunctionの操作可能にする。
        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            'タイマスタート
            TimerIOEnable(True)
            ' This branch runs only when the colour that DispAxisReadyBusy just painted, converted
            ' by ColorTranslator.ToOle to the integer form used by COLOR_READY_ON, equals that
            ' constant. Otherwise timers, controls and menus stay disabled, yet Actflg is still
            ' cleared below.
            CtlEnable(True)
            MenuEnable(True)
            TimerPositionEnable(True)
        End If

        ' アクティブ宣言のクリア
        Actflg = False
    End Sub

    ''********************************************************************************
    '' 機能       : ０点復帰ボタン押下処理
    ''
    '' 機能説明   : ０点復帰ボタンの押下処理を行う 
    ''
    ''********************************************************************************
    Private Sub Button_Return0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        ' Position_Reg holds the raw GetPosition reading, and Delta_Move is its negation. For
        ' example, a reading of 1500 gives -1500, -200 gives 200, and 0 sends Move(0).
        Dim Position_Reg As Integer
        Dim Delta_Move As Integer

        ' Same lookup and the same two early exits as the origin handler, with nothing changed
        ' before either exit.
        For i = 0 To Button_Return0.Length - 1
            If Button_Return0(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            Exit Sub
        End If

        If Not (Check2Act) Then
            Exit Sub
        End If

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        ' Same unlock of the target axis's controls as in Button_Origin_Click, so only this axis
        ' and its stop button stay usable during the move.
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Focus()

        ' 現在値取得
        If Mode_Ctl Then
            ' The reading is taken after the form is locked and before WR_Move_Stp is cleared, so
            ' Delta_Move reflects the position at the time of the click.
            Position_Reg = AxesCtl(AxesNo).GetPosition()
        Else
            Position_Reg = AxesHit(AxesNo).GetPosition()
        End If

        ' 移動停止キーのデフォルト
        WR_Move_Stp = False

        ' 符号反転
        Delta_Move = Position_Reg * (-1)

        ' 原点復帰動作
        If Mode_Ctl Then
            ' Move is given the negated reading rather than a fixed target, so the command depends
            ' on the current position of each axis.
            AxesCtl(AxesNo).Move(Delta_Move)
        Else
            AxesHit(AxesNo).Move(Delta_Move)
        End If

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' 動作対象のreadyチェック、readyならFunctionの操作可能にする。
        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            'タイマスタート
            TimerIOEnable(True)

            'メニュー項目使用可設定(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            CtlEnable(True)

            'メニュー項目使用可設定(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            MenuEnable(True)

            'タイマスタート(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            TimerPositionEnable(True)
        End If

        ' アクティブ宣言のクリア
        Actflg = False

    End Sub


    ''' <summary>
    ''' Calls ResetPosition on the chosen axis, with the same lock, ready-colour check and unlock
    ''' sequence as the origin and zero-return handlers. Unlike Button_Return0_Click, it reads no
    ''' position and sends no move.
    ''' </summary>
    Private Sub Button_Set0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer

        For i = 0 To Button_Set0.Length - 1
            If Button_Set0(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            Exit Sub
        End If

        If Not (Check2Act) Then
            Exit Sub
        End If

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        ' Re-enables only the target axis's controls, as the other button handlers do, before
        ' ResetPosition runs.
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Focus()

        ' 原点設定動作
        If Mode_Ctl Then
            AxesCtl(AxesNo).ResetPosition()
        Else
            AxesHit(AxesNo).ResetPosition()
        End If

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' 動作対象のreadyチェック、readyならFunctionの操作可能にする。
        If ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            'タイマスタート(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            TimerIOEnable(True)

            'メニュー項目使用可設定(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            CtlEnable(True)

            'メニュー項目使用可設定(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            MenuEnable(True)

            'タイマスタート(動作対象のreadyチェック、readyならFunctionの操作可能にする返し)
            TimerPositionEnable(True)
        End If

        ' アクティブ宣言のクリア
        Actflg = False

    End Sub

    ''********************************************************************************
    '' 機能       : 左向き相対移動command1
    ''
    '' 機能説明   : 左向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveL_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' i is used after the loop. Exit For leaves it at the matched index, which equals AxesNo -
        ' 1, so ComboMove(i) below is the move-type combo of the clicked axis.
        Dim i As Integer
        ' Index_Reg is this button set's fixed item number: 0 here, rising to 3 for
        ' CommandMoveL_3. The matching CommandMoveR_n passes the same number.
        Dim Index_Reg As Short

        For i = 0 To CommandMoveL_0.Length - 1
            If CommandMoveL_0(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 0

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            ' SelectedIndex 0 selects the relative routine. Any other index, including -1 when
            ' nothing is selected, selects the absolute one. No std_IsTestable or Check2Act test
            ' is made in this handler before delegating.
            MoveRelL(Index_Reg)
        Else
            MoveAbsL(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 左向き相対移動command2
    ''
    '' 機能説明   : 左向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveL_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Index_Reg As Short

        ' Same as CommandMoveL_0_Click with item number 1.
        For i = 0 To CommandMoveL_1.Length - 1
            If CommandMoveL_1(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 1

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelL(Index_Reg)
        Else
            MoveAbsL(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 左向き相対移動command3
    ''
    '' 機能説明   : 左向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveL_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Index_Reg As Short

        ' Same as CommandMoveL_0_Click with item number 2.
        For i = 0 To CommandMoveL_2.Length - 1
            If CommandMoveL_2(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 2

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelL(Index_Reg)
        Else
            MoveAbsL(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 左向き相対移動command4
    ''
    '' 機能説明   : 左向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveL_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Index_Reg As Short

        ' Same as CommandMoveL_0_Click with item number 3.
        For i = 0 To CommandMoveL_3.Length - 1
            If CommandMoveL_3(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 3

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelL(Index_Reg)
        Else
            MoveAbsL(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 右向き相対移動command1
    ''
    '' 機能説明   : 右向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveR_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Mirrors CommandMoveL_0_Click, calling MoveRelR or MoveAbsR with item number 0 and the
        ' same ComboMove(i) choice.
        Dim i As Integer
        Dim Index_Reg As Short

        For i = 0 To CommandMoveR_0.Length - 1
            If CommandMoveR_0(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 0

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelR(Index_Reg)
        Else
            MoveAbsR(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 右向き相対移動command2
    ''
    '' 機能説明   : 右向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveR_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Index_Reg As Short

        ' Right-hand counterpart of CommandMoveL_1_Click, with item number 1.
        For i = 0 To CommandMoveR_1.Length - 1
            If CommandMoveR_1(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 1

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelR(Index_Reg)
        Else
            MoveAbsR(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 右向き相対移動command3
    ''
    '' 機能説明   : 右向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveR_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Index_Reg As Short

        ' Right-hand counterpart of CommandMoveL_2_Click, with item number 2.
        For i = 0 To CommandMoveR_2.Length - 1
            If CommandMoveR_2(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 2

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelR(Index_Reg)
        Else
            MoveAbsR(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : 右向き相対移動command4
    ''
    '' 機能説明   : 右向き相対移動commandの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandMoveR_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim Index_Reg As Short

        ' Right-hand counterpart of CommandMoveL_3_Click, with item number 3.
        For i = 0 To CommandMoveR_3.Length - 1
            If CommandMoveR_3(i).Equals(sender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作項目インデックス
        Index_Reg = 3

        ' 相対移動
        If ComboMove(i).SelectedIndex = 0 Then
            MoveRelR(Index_Reg)
        Else
            MoveAbsR(Index_Reg)
        End If

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 0 down処理
    ''
    '' 機能説明   : ｊｏｇ left 0 downの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Runs the whole jog on the UI thread: it locks the form, starts the move, sleeps 100 ms,
        ' then waits in Wait_Ready_HIT before unlocking. The matching MouseUp can therefore be
        ' handled only while one of these calls processes window messages.
        Dim i As Integer
        Dim Index_Reg As Short
        ' Every left-jog handler passes this same negative value, -100000000, to Move; only
        ' Index_Reg differs among the four.
        Dim Position_Set As Integer     ' 動作値

        For i = 0 To CommandJogL_0.Length - 1
            If CommandJogL_0(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            Exit Sub
        End If

        If Not (Check2Act) Then
            Exit Sub
        End If

        ' 項目インデックス
        Index_Reg = 0

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        ' The pressed jog button is enabled again because a disabled control receives no mouse
        ' events, and the MouseUp that sets WR_Move_Stp must reach it.
        CommandJogL_0(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        ' 移動停止キーのデフォルト
        WR_Move_Stp = False

        ' 動作項目
        Position_Set = -100000000

        ' 動作項目設定
        If Mode_Ctl Then
            ' Slow, fast and rate values come from AxisSpeed(AxesNo) at item Index_Reg. The nine
            ' trailing literals are the same in every jog handler and are passed unchanged. The
            ' speed is set before Move is issued.
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(Position_Set)

            ' 速度条件を表示
            DispSpeedCondition(AxesNo)
        Else
            ' The HIT path passes only the three table values, with no trailing literals.
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg))
            AxesHit(AxesNo).Move(Position_Set)
            ' After this branch, both modes sleep, call Wait_Ready_HIT and then unlock
            ' unconditionally. The button handlers differ: they re-enable only when the ready
            ' colour is on.
            DispSpeedCondition_HIT(AxesNo)
        End If

        ' 処理の軽減を図るため.1sleep
        System.Threading.Thread.Sleep(100)

        ' Ready を待つ
        Wait_Ready_HIT(AxesNo)

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' タイマスタート
        TimerIOEnable(True)

        ' コントロール項目使用許可
        CtlEnable(True)

        ' メニュー項目操作許可
        MenuEnable(True)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' current表示するためのタイマを起動
        TimerPositionEnable(True)

        ' アクティブ宣言のクリア
        Actflg = False

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 0 up処理
    ''
    '' 機能説明   : ｊｏｇ left 0 upの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        ' Only sets WR_Move_Stp. It recomputes AxesNo from the same array, so it writes the axis
        ' that MouseDown already chose, and it neither tests Check2Act nor touches Actflg or the
        ' timers.
        Dim i As Integer

        For i = 0 To CommandJogL_0.Length - 1
            If CommandJogL_0(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        If Not std_IsTestable Then
            Exit Sub
        End If

        ' 移動停止キーを押す
        WR_Move_Stp = True

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 1 down処理
    ''
    '' 機能説明   : ｊｏｇ left 1 downの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Identical to CommandJogL_0_MouseDown except that AxisSpeed item 1 is used and
        ' CommandJogL_1 is the button kept enabled.
        Dim i As Integer
        Dim Index_Reg As Short
        Dim Position_Set As Integer     ' 動作値

        For i = 0 To CommandJogL_1.Length - 1
            If CommandJogL_1(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            Exit Sub
        End If

        If Not (Check2Act) Then
            Exit Sub
        End If

        ' 項目インデックス
        Index_Reg = 1

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        ' Kept enabled so its MouseUp can still arrive while the rest of the form is locked.
        CommandJogL_1(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        ' 移動停止キーのデフォルト
        WR_Move_Stp = False

        ' 動作項目
        Position_Set = -100000000

        ' 動作項目設定
        If Mode_Ctl Then
            ' Same literals as the other jog handlers. Only item 1 of the speed table differs.
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(Position_Set)

            ' 速度条件を表示
            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg))
            AxesHit(AxesNo).Move(Position_Set)
            DispSpeedCondition_HIT(AxesNo)
        End If

        ' 処理の軽減を図るため.1sleep
        System.Threading.Thread.Sleep(100)

        ' Ready を待つ
        Wait_Ready_HIT(AxesNo)

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' タイマスタート
        TimerIOEnable(True)

        ' コントロール項目使用許可
        CtlEnable(True)

        ' メニュー項目操作許可
        MenuEnable(True)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' current表示するためのタイマを起動
        TimerPositionEnable(True)

        ' アクティブ宣言のクリア
        Actflg = False

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 1 up処理
    ''
    '' 機能説明   : ｊｏｇ left 1 upの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        Dim i As Integer

        ' Same stop-flag write as CommandJogL_0_MouseUp, for the CommandJogL_1 array.
        For i = 0 To CommandJogL_1.Length - 1
            If CommandJogL_1(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        If Not std_IsTestable Then
            Exit Sub
        End If

        ' 移動停止キーを押す
        WR_Move_Stp = True

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 2 down処理
    ''
    '' 機能説明   : ｊｏｇ left 2 downの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Identical to CommandJogL_0_MouseDown except that AxisSpeed item 2 is used and
        ' CommandJogL_2 stays enabled.
        Dim i As Integer
        Dim Index_Reg As Short
        Dim Position_Set As Integer     ' 動作値

        For i = 0 To CommandJogL_2.Length - 1
            If CommandJogL_2(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            Exit Sub
        End If

        If Not (Check2Act) Then
            Exit Sub
        End If

        ' 項目インデックス
        Index_Reg = 2

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        ' Kept enabled so its own MouseUp can set WR_Move_Stp during the wait.
        CommandJogL_2(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        ' 移動停止キーのデフォルト
        WR_Move_Stp = False

        ' 動作項目
        Position_Set = -100000000

        ' 動作項目設定
        If Mode_Ctl Then
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(Position_Set)

            ' 速度条件を表示
            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg))
            AxesHit(AxesNo).Move(Position_Set)
            DispSpeedCondition_HIT(AxesNo)
        End If

        ' 処理の軽減を図るため.1sleep
        System.Threading.Thread.Sleep(100)

        ' Ready を待つ
        Wait_Ready_HIT(AxesNo)

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' タイマスタート
        TimerIOEnable(True)

        ' コントロール項目使用許可
        CtlEnable(True)

        ' メニュー項目操作許可
        MenuEnable(True)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' current表示するためのタイマを起動
        TimerPositionEnable(True)

        ' アクティブ宣言のクリア
        Actflg = False

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 2 up処理
    ''
    '' 機能説明   : ｊｏｇ left 2 upの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        Dim i As Integer

        ' Same stop-flag write as CommandJogL_0_MouseUp, for the CommandJogL_2 array.
        For i = 0 To CommandJogL_2.Length - 1
            If CommandJogL_2(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        If Not std_IsTestable Then
            Exit Sub
        End If

        ' 移動停止キーを押す
        WR_Move_Stp = True

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 3 down処理
    ''
    '' 機能説明   : ｊｏｇ left 3 downの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        ' Identical to CommandJogL_0_MouseDown except that AxisSpeed item 3 is used and
        ' CommandJogL_3 stays enabled.
        Dim i As Integer
        Dim Index_Reg As Short
        Dim Position_Set As Integer     ' 動作値

        For i = 0 To CommandJogL_3.Length - 1
            If CommandJogL_3(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        ' 動作中シーケンス（アクティブシーケンス）
        If Not std_IsTestable Then
            Exit Sub
        End If

        If Not (Check2Act) Then
            Exit Sub
        End If

        ' 項目インデックス
        Index_Reg = 3

        ' タイマを停止
        TimerIOEnable(False)

        ' コントロール項目使用禁止
        CtlEnable(False)

        ' メニュー項目操作禁止
        MenuEnable(False)

        ' Ready の表示
        DispShapeReady(AxesNo, False)

        ' タイマを停止
        TimerPositionEnable(False)

        ' 動作対象の項目を操作可能にする。
        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        ' Kept enabled so its own MouseUp can set WR_Move_Stp during the wait.
        CommandJogL_3(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True

        ' 移動停止キーのデフォルト
        WR_Move_Stp = False

        ' 動作項目
        Position_Set = -100000000

        ' 動作項目設定
        If Mode_Ctl Then
            ' Same literals as the other jog handlers. Only item 3 of the speed table differs.
            std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)
            AxesCtl(AxesNo).Move(Position_Set)

            ' 速度条件を表示
            DispSpeedCondition(AxesNo)
        Else
            std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index_Reg), AxisSpeed(AxesNo).FastS(Index_Reg), AxisSpeed(AxesNo).RateS(Index_Reg))
            AxesHit(AxesNo).Move(Position_Set)
            DispSpeedCondition_HIT(AxesNo)
        End If

        ' 処理の軽減を図るため.1sleep
        System.Threading.Thread.Sleep(100)

        ' Ready を待つ
        Wait_Ready_HIT(AxesNo)

        ' 警報の表示
        DispAlarmCondition(AxesNo)

        ' タイマスタート
        TimerIOEnable(True)

        ' コントロール項目使用許可
        CtlEnable(True)

        ' メニュー項目操作許可
        MenuEnable(True)

        ' Ready の表示
        DispAxisReadyBusy(AxesNo)

        ' current表示するためのタイマを起動
        TimerPositionEnable(True)

        ' アクティブ宣言のクリア
        Actflg = False

    End Sub

    ''********************************************************************************
    '' 機能       : ｊｏｇ left 3 up処理
    ''
    '' 機能説明   : ｊｏｇ left 3 upの処理を行う 
    ''
    ''********************************************************************************
    Private Sub CommandJogL_3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        Dim i As Integer

        ' Same stop-flag write as CommandJogL_0_MouseUp, for the CommandJogL_3 array. It is
        ' skipped when std_IsTestable is False.
        For i = 0 To CommandJogL_3.Length - 1
            If CommandJogL_3(i).Equals(eventSender) Then
                AxesNo = CShort(i + 1)
                Exit For
            End If
        Next i

        If Not std_IsTestable Then
            Exit Sub
        End If

        ' 移動停止キーを押す
        WR_Move_Stp = True

    End Sub

End Class
