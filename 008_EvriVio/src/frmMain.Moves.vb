' Handles an axis-move screen's button actions: absolute moves to the left or right and relative
' moves to the left for the selected axis (AxesNo). Each move method follows the same steps. It
' checks that a move may start, locks the form except for the axis group and its Stop button, and
' parses the text box. It then sets the speed profile chosen by Index and sends the command
' through AxesCtl or AxesHit, depending on Mode_Ctl. It refreshes the speed and alarm displays and
' re-enables the form only when the Ready indicator shows the ready colour. Parse failures go
' through RestoreAfterMoveInputError, which re-enables the form without that Ready check.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMain
        Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "
    ''' <summary>
    ''' Per-axis status labels, with the axis number as suffix (_0, _1, _2); _FrameInfo_1 and
    ''' _FrameInfo_2 group the labels of the second and third axes.
    ''' </summary>
    Public WithEvents _LabelInfoLimit_0 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoBusy_0 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoReady_0 As System.Windows.Forms.Label
    Public WithEvents _LabelAlarmCode_0 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitM_0 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitP_0 As System.Windows.Forms.Label
    Public WithEvents _LabelSlaveSpeedF_0 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoAlarm_0 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoSpeed_0 As System.Windows.Forms.Label
    Public WithEvents _FrameInfo_1 As System.Windows.Forms.GroupBox
    Public WithEvents _LabelInfoLimit_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoBusy_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoReady_1 As System.Windows.Forms.Label
    Public WithEvents _LabelAlarmCode_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitM_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitP_1 As System.Windows.Forms.Label
    Public WithEvents _LabelSlaveSpeedF_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoAlarm_1 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoSpeed_1 As System.Windows.Forms.Label
    Public WithEvents _FrameInfo_2 As System.Windows.Forms.GroupBox
    Public WithEvents _LabelInfoLimit_2 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoBusy_2 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoReady_2 As System.Windows.Forms.Label
    Public WithEvents _LabelAlarmCode_2 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitM_2 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoLimitP_2 As System.Windows.Forms.Label
    Public WithEvents _LabelSlaveSpeedF_2 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoAlarm_2 As System.Windows.Forms.Label
    Public WithEvents _LabelInfoSpeed_2 As System.Windows.Forms.Label
#End Region 

    Private Sub Set_Fontvalue()
        ' Any control whose font cannot be changed is skipped instead of aborting the loop.
        On Error Resume Next
        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

        Dim ctl As System.Windows.Forms.Control
        ' Me.Controls holds only direct children, so controls nested inside group boxes are not
        ' updated here.
        For Each ctl In Me.Controls
            ctl.Font = VB6.FontChangeGdiCharSet(ctl.Font, 128)
        Next
    End Sub

    ''' <summary>
    ''' Undoes the lockout made by a move method when the typed amount cannot be converted. Unlike
    ''' the normal end of a move, it re-enables timers, menu and controls without checking the Ready
    ''' indicator.
    ''' </summary>
    Private Sub RestoreAfterMoveInputError()
        Actflg = False
        Call DispAxisReadyBusy(AxesNo)
        TimerIOEnable(True)
        MenuEnable(True)
        TimerPositionEnable(True)
        CtlEnable(True)
    End Sub

    ''' <summary>
    ''' Index selects the speed profile in AxisSpeed(AxesNo). The target is negated before MoveAbs,
    ''' so a typed 100 is sent as absolute position -100.
    ''' </summary>
    Private Sub MoveAbsL(ByRef Index As Short)

        Dim MoveDataM As Double
        Dim MoveData As Integer

        ' Both guards leave the form untouched when they fail, so no restore is needed on these
        ' paths.
        If std_IsTestable = False Then Exit Sub

        If Check2Act() = False Then Exit Sub

        CtlEnable(False)
        TimerIOEnable(False)
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)

        ' Control arrays are zero-based while AxesNo is one-based. After the global lockout, only
        ' this axis's panel and Stop button stay usable, and focus goes to Stop so the move can be
        ' halted.
        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Focus()

        ' The stop flag is cleared before the command is issued.
        WR_Move_Stp = False

        Try
            ' In Mode_Ctl the text is taken as a whole count; CInt rounds, so "2.5" becomes 2.
            ' Otherwise the value is scaled by 100000, so "1.5" becomes 150000.
            If Mode_Ctl Then
                MoveData = CInt(TextMove(AxesNo - 1).Text)
            Else
                MoveDataM = CDbl(TextMove(AxesNo - 1).Text)
                MoveDataM = MoveDataM * 100000.0#
                MoveData = CInt(MoveDataM)
            End If
        Catch ex As InvalidCastException
            RestoreAfterMoveInputError()
            Exit Sub
        Catch ex As OverflowException
            RestoreAfterMoveInputError()
            Exit Sub
        End Try

        '2017.02.20 ADD ---
        If Mode_Ctl Then

            ' The speed from the Index profile is set before the move so the command uses it; the
            ' trailing numeric arguments are passed as fixed values.
            mdlControl.std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            AxesCtl(AxesNo).MoveAbs(-MoveData)

            Call DispSpeedCondition(AxesNo)

        Else
            mdlControl.std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            AxesHit(AxesNo).MoveAbs(-MoveData)
            Call DispSpeedCondition_HIT(AxesNo)
        End If

        Call DispAlarmCondition(AxesNo)
        '---
        Actflg = False

        ' The Ready indicator colour is refreshed here and decides the check below.
        Call DispAxisReadyBusy(AxesNo)

        'Ready状態?
        If System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable(True)
            MenuEnable(True)
            TimerPositionEnable(True)
            CtlEnable(True)
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as MoveAbsL, but the parsed target is sent unchanged, so a typed 100 becomes
    ''' absolute position 100.
    ''' </summary>
    Private Sub MoveAbsR(ByRef Index As Short)

        Dim MoveDataM As Double
        Dim MoveData As Integer

        If std_IsTestable = False Then Exit Sub

        If Check2Act() = False Then Exit Sub

        CtlEnable(False)
        TimerIOEnable(False)
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)

        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Focus()

        WR_Move_Stp = False

        Try
            If Mode_Ctl Then
                ' Same conversion as in MoveAbsL: raw count in Mode_Ctl, otherwise value × 100000
                ' rounded to Integer.
                MoveData = CInt(TextMove(AxesNo - 1).Text)
            Else
                MoveDataM = CDbl(TextMove(AxesNo - 1).Text)
                MoveDataM = MoveDataM * 100000.0#
                MoveData = CInt(MoveDataM)
            End If
        Catch ex As InvalidCastException
            RestoreAfterMoveInputError()
            Exit Sub
        Catch ex As OverflowException
            RestoreAfterMoveInputError()
            Exit Sub
        End Try

        '2017.02.20 ADD ---
        If Mode_Ctl Then

            mdlControl.std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            ' Positive target, the mirror of the negated value in MoveAbsL.
            AxesCtl(AxesNo).MoveAbs(MoveData)

            Call DispSpeedCondition(AxesNo)

        Else
            mdlControl.std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            ' The AxesHit path also takes the unchanged sign.
            AxesHit(AxesNo).MoveAbs(MoveData)

            Call DispSpeedCondition_HIT(AxesNo)
        End If

        Call DispAlarmCondition(AxesNo)
        '---
        Actflg = False

        Call DispAxisReadyBusy(AxesNo)

        'Ready状態?
        If System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable(True)
            MenuEnable(True)
            TimerPositionEnable(True)
            CtlEnable(True)
        End If

    End Sub

    ''' <summary>
    ''' Relative version of MoveAbsL: Move is given the negated amount, so a typed 100 moves by -100
    ''' from the current position instead of to a fixed position.
    ''' </summary>
    Private Sub MoveRelL(ByRef Index As Short)

        Dim MoveDataM As Double
        Dim MoveData As Integer

        If std_IsTestable = False Then Exit Sub

        If Check2Act() = False Then Exit Sub

        CtlEnable(False)
        TimerIOEnable(False)
        MenuEnable(False)
        DispShapeReady(AxesNo, False)
        TimerPositionEnable(False)

        GroupBox_Axis(AxesNo - 1).Enabled = True
        Label_Position(AxesNo - 1).Enabled = True
        Label_PosiUnit(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Enabled = True
        Button_Stop(AxesNo - 1).Focus()

        WR_Move_Stp = False

        Try
            If Mode_Ctl Then
                ' Conversion and error handling match the absolute moves.
                MoveData = CInt(TextMove(AxesNo - 1).Text)
            Else
                MoveDataM = CDbl(TextMove(AxesNo - 1).Text)
                MoveDataM = MoveDataM * 100000.0#
                MoveData = CInt(MoveDataM)
            End If
        Catch ex As InvalidCastException
            RestoreAfterMoveInputError()
            Exit Sub
        Catch ex As OverflowException
            RestoreAfterMoveInputError()
            Exit Sub
        End Try

        '2017.02.20 ADD ---
        If Mode_Ctl Then

            mdlControl.std_SetSpeed(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200)

            ' Move instead of MoveAbs makes the amount an offset; the sign is flipped for the left
            ' direction.
            AxesCtl(AxesNo).Move(-MoveData)

            Call DispSpeedCondition(AxesNo)

        Else
            mdlControl.std_SetSpeed_HIT(AxesNo, AxisSpeed(AxesNo).SlowS(Index), AxisSpeed(AxesNo).FastS(Index), AxisSpeed(AxesNo).RateS(Index))
            ' The AxesHit path uses the same negated offset.
            AxesHit(AxesNo).Move(-MoveData)

            Call DispSpeedCondition_HIT(AxesNo)
        End If

        Call DispAlarmCondition(AxesNo)
        '---

        Actflg = False

        Call DispAxisReadyBusy(AxesNo)

        'Ready状態?
        If System.Drawing.ColorTranslator.ToOle(ObjShapeReady(AxesNo - 1).BackColor) = COLOR_READY_ON Then
            TimerIOEnable(True)
            MenuEnable(True)
            TimerPositionEnable(True)
            CtlEnable(True)
        End If

    End Sub

End Class
