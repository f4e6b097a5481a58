' Jog buttons drive continuous axis motion through DevCtl(0). Each MouseDown handler passes the
' Check2Act and std_IsTestable gates, then turns the UI off with ChangeMode(False). It loads the
' axes from Make_CtlNum and CtlType, sets a pulse distance of plus or minus 100000000 on all eight
' entries, and calls Move; each MouseUp handler sets WR_Move_Stp to True. Apart from the 10PPS
' pair, the handlers first put a speed table scaled from tSpeed by 0.5, 1.5 or 2 into
' DevCtl(0).Speed and call SetSpeed, then write the unscaled table back before moving. Every path
' past the first gate ends in a Finally that clears Actflg and calls ChangeMode(True). The other
' routines check or clear the boxes of enabled axis groups, close the form, and fill per-axis
' labels with limit, Free/Hold and S/F/R speed text, which Get_SFR parses back into its three
' parts.
Option Strict On

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base Dispose sits in the Finally, so it runs even if disposing components throws;
        ' components itself is disposed only when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。

#End Region

#Region "軸連続移動ボタン"

#Region " 10PPS "

    ''' <summary>
    ''' Starts a continuous positive jog at the base speed. Unlike the other MouseDown handlers it
    ''' leaves DevCtl(0).Speed untouched and passes False as the second argument to Move; the
    ''' MouseUp handler below ends the jog.
    ''' </summary>
    Private Sub ButtonMoveR_1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_1.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量

        ' A press that Check2Act refuses returns here, leaving Actflg to the running operation.
        If Check2Act() = False Then Exit Sub
        Try
            ' Exit Sub inside the Try still runs the Finally, so Actflg is cleared and
            ' ChangeMode(True) is called.
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            ' Cleared before Move so the True left by a previous MouseUp does not carry into this
            ' move; the matching MouseUp sets it back to True.
            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            ' Make_CtlNum fills tCtlNum ByRef with the axis numbers. A False return becomes an
            ' exception, so the Catch shows the error and the Finally still restores the UI.
            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            ' tDist always has eight entries, indices 0 to 7, whatever the length of tCtlNum, and
            ' each one gets the same fixed +100000000 pulse distance.
            For i = 0 To 7
                tDist(i) = 100000000
            Next
            DevCtl(0).Dist = tDist

            ' A False return and any exception raised by DevCtl both end in the Catch, which shows
            ' one generic message without the exception detail.
            If DevCtl(0).Move(0, False) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    ''' <summary>
    ''' Setting WR_Move_Stp is the only action on release; it is the flag the MouseDown handler
    ''' cleared before starting the move.
    ''' </summary>
    Private Sub ButtonMoveR_1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_1.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 50PPS "

    ''' <summary>
    ''' Same flow as the 10PPS handler, with an added speed step that scales tSpeed by 0.5 before
    ''' the move.
    ''' </summary>
    Private Sub ButtonMoveR_05_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_05.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量
        Dim tSetSpd(2) As Integer

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            ' Has one row per axis in tCtlNum and three columns; columns 0 and 1 are scaled and
            ' column 2 is copied unchanged. If tCtlNum is empty the upper bound is -1, which gives
            ' zero rows, and both loops are skipped.
            Dim sSPD(tCtlNum.Length - 1, 2) As Integer
            For i = 0 To tCtlNum.Length - 1
                ' CInt rounds half to even: tSpeed(0) = 301 gives 301 * 0.5 = 150.5, which becomes
                ' 150, and 300 gives exactly 150. A result outside the Integer range raises
                ' OverflowException, which the Catch reports.
                sSPD(i, 0) = CInt(tSpeed(0) * 0.5)
                sSPD(i, 1) = CInt(tSpeed(1) * 0.5)
                sSPD(i, 2) = tSpeed(2)
            Next

            DevCtl(0).Speed = sSPD
            If DevCtl(0).SetSpeed(tSetSpd(0), tSetSpd(1), tSetSpd(2)) = False Then
                Throw New Exception()
            End If
            ' The unscaled tSpeed values are written back after SetSpeed, so the shared
            ' DevCtl(0).Speed again holds the base values rather than the scaled ones.
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0)
                sSPD(i, 1) = tSpeed(1)
                sSPD(i, 2) = tSpeed(2)
            Next
            DevCtl(0).Speed = sSPD

            ' tCtlNum is rebuilt and Dev and ModeType are reassigned after the speed step, so Move
            ' works on axis data taken fresh from Make_CtlNum and CtlType.
            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            For i = 0 To 7
                tDist(i) = 100000000
            Next
            DevCtl(0).Dist = tDist

            ' Unlike the 10PPS handler, this call passes True as the second argument to Move.
            If DevCtl(0).Move(0, True) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    Private Sub ButtonMoveR_05_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_05.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 150PPS "

    ''' <summary>
    ''' Identical to the 50PPS handler except that columns 0 and 1 are scaled by 1.5.
    ''' </summary>
    Private Sub ButtonMoveR_15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_15.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量
        Dim tSetSpd(2) As Integer

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            Dim sSPD(tCtlNum.Length - 1, 2) As Integer
            For i = 0 To tCtlNum.Length - 1
                ' Example: tSpeed(0) = 1000 gives 1500, while 1001 * 1.5 = 1501.5 rounds to the
                ' even value 1502.
                sSPD(i, 0) = CInt(tSpeed(0) * 1.5)
                sSPD(i, 1) = CInt(tSpeed(1) * 1.5)
                sSPD(i, 2) = tSpeed(2)
            Next

            DevCtl(0).Speed = sSPD
            If DevCtl(0).SetSpeed(tSetSpd(0), tSetSpd(1), tSetSpd(2)) = False Then
                Throw New Exception()
            End If
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0)
                sSPD(i, 1) = tSpeed(1)
                sSPD(i, 2) = tSpeed(2)
            Next
            DevCtl(0).Speed = sSPD

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            For i = 0 To 7
                tDist(i) = 100000000
            Next
            DevCtl(0).Dist = tDist

            If DevCtl(0).Move(0, True) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    Private Sub ButtonMoveR_15_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_15.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 200PPS "

    ''' <summary>
    ''' Same as the 50PPS handler, with a factor of 2 in place of 0.5.
    ''' </summary>
    Private Sub ButtonMoveR_2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_2.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量
        Dim tSetSpd(2) As Integer

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            Dim sSPD(tCtlNum.Length - 1, 2) As Integer
            For i = 0 To tCtlNum.Length - 1
                ' This is integer multiplication with no rounding, so tSpeed(0) = 1000 gives 2000.
                ' An overflowing product raises OverflowException, which the Catch reports as a
                ' move error.
                sSPD(i, 0) = tSpeed(0) * 2
                sSPD(i, 1) = tSpeed(1) * 2
                sSPD(i, 2) = tSpeed(2)
            Next

            DevCtl(0).Speed = sSPD
            If DevCtl(0).SetSpeed(tSetSpd(0), tSetSpd(1), tSetSpd(2)) = False Then
                Throw New Exception()
            End If
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0)
                sSPD(i, 1) = tSpeed(1)
                sSPD(i, 2) = tSpeed(2)
            Next
            DevCtl(0).Speed = sSPD

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            For i = 0 To 7
                tDist(i) = 100000000
            Next
            DevCtl(0).Dist = tDist

            If DevCtl(0).Move(0, True) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub
    Private Sub ButtonMoveR_2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveR_2.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 10PPS "

    ''' <summary>
    ''' Negative counterpart of ButtonMoveR_1: the same steps, with -100000000 pulses in every tDist
    ''' entry.
    ''' </summary>
    Private Sub ButtonMoveL_1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_1.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            ' The sign of the distance is the only difference in direction from the positive 10PPS
            ' handler.
            For i = 0 To 7
                tDist(i) = -100000000
            Next
            DevCtl(0).Dist = tDist

            If DevCtl(0).Move(0, False) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    ''' <summary>
    ''' Release stops the negative jog the same way as the positive one, by setting WR_Move_Stp.
    ''' </summary>
    Private Sub ButtonMoveL_1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_1.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 50PPS "

    ''' <summary>
    ''' Mirror of the positive 50PPS handler; only the sign of the distance differs.
    ''' </summary>
    Private Sub ButtonMoveL_05_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_05.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量
        Dim tSetSpd(2) As Integer

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            Dim sSPD(tCtlNum.Length - 1, 2) As Integer
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = CInt(tSpeed(0) * 0.5)
                sSPD(i, 1) = CInt(tSpeed(1) * 0.5)
                sSPD(i, 2) = tSpeed(2)
            Next

            DevCtl(0).Speed = sSPD
            If DevCtl(0).SetSpeed(tSetSpd(0), tSetSpd(1), tSetSpd(2)) = False Then
                Throw New Exception()
            End If
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0)
                sSPD(i, 1) = tSpeed(1)
                sSPD(i, 2) = tSpeed(2)
            Next
            DevCtl(0).Speed = sSPD

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            For i = 0 To 7
                tDist(i) = -100000000
            Next
            DevCtl(0).Dist = tDist

            If DevCtl(0).Move(0, True) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    Private Sub ButtonMoveL_05_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_05.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 150PPS "

    ''' <summary>
    ''' Negative 150PPS jog: the same 1.5 scaling as ButtonMoveR_15, followed by -100000000 pulses.
    ''' </summary>
    Private Sub ButtonMoveL_15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_15.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量
        Dim tSetSpd(2) As Integer

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            Dim sSPD(tCtlNum.Length - 1, 2) As Integer
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = CInt(tSpeed(0) * 1.5)
                sSPD(i, 1) = CInt(tSpeed(1) * 1.5)
                sSPD(i, 2) = tSpeed(2)
            Next

            DevCtl(0).Speed = sSPD
            If DevCtl(0).SetSpeed(tSetSpd(0), tSetSpd(1), tSetSpd(2)) = False Then
                Throw New Exception()
            End If
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0)
                sSPD(i, 1) = tSpeed(1)
                sSPD(i, 2) = tSpeed(2)
            Next
            DevCtl(0).Speed = sSPD

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            For i = 0 To 7
                tDist(i) = -100000000
            Next
            DevCtl(0).Dist = tDist

            If DevCtl(0).Move(0, True) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    Private Sub ButtonMoveL_15_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_15.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#Region " 200PPS "

    ''' <summary>
    ''' Negative 200PPS jog: a speed step with factor 2, then -100000000 pulses on every entry.
    ''' </summary>
    Private Sub ButtonMoveL_2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_2.MouseDown

        Dim i As Integer
        Dim tCtlNum() As Integer = Nothing
        Dim tDist(7) As Integer 'パルス移動量
        Dim tSetSpd(2) As Integer

        If Check2Act() = False Then Exit Sub
        Try
            If std_IsTestable = False Then Exit Sub
            ChangeMode(False)

            DevCtl(0).WR_Move_Stp = False '中間スプ停止判別（0:無効  1:有効） 

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            Dim sSPD(tCtlNum.Length - 1, 2) As Integer
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0) * 2
                sSPD(i, 1) = tSpeed(1) * 2
                sSPD(i, 2) = tSpeed(2)
            Next

            DevCtl(0).Speed = sSPD
            If DevCtl(0).SetSpeed(tSetSpd(0), tSetSpd(1), tSetSpd(2)) = False Then
                Throw New Exception()
            End If
            For i = 0 To tCtlNum.Length - 1
                sSPD(i, 0) = tSpeed(0)
                sSPD(i, 1) = tSpeed(1)
                sSPD(i, 2) = tSpeed(2)
            Next
            DevCtl(0).Speed = sSPD

            If Make_CtlNum(tCtlNum) = False Then
                Throw New Exception()
            End If
            DevCtl(0).Dev = tCtlNum
            DevCtl(0).ModeType = CtlType

            For i = 0 To 7
                tDist(i) = -100000000
            Next
            DevCtl(0).Dist = tDist

            If DevCtl(0).Move(0, True) = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
            MessageBox.Show("Move Error !", "Move", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Actflg = False
            ChangeMode(True)
        End Try

    End Sub

    Private Sub ButtonMoveL_2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonMoveL_2.MouseUp
        DevCtl(0).WR_Move_Stp = True
    End Sub

#End Region

#End Region

#Region " pGroupBoxのいづれかのコントロールクリック時の動作定義 "

    ''' <summary>
    ''' Checks the box of each of the eight axis groups that is enabled, and boxes in disabled
    ''' groups keep their state. pGroupBox and pCheckBox must each hold at least eight entries.
    ''' </summary>
    Private Sub AllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Dim i As Integer

        For i = 0 To 7
            If pGroupBox(i).Enabled = True Then
                pCheckBox(i).Checked = True
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Mirror of the All item: unchecks only the boxes whose group is enabled.
    ''' </summary>
    Private Sub NoneToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoneToolStripMenuItem.Click
        Dim i As Integer

        For i = 0 To 7
            If pGroupBox(i).Enabled = True Then
                pCheckBox(i).Checked = False
            End If
        Next i
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Close()
    End Sub

#End Region

#Region " 初期化処理"

    ''' <summary>
    ''' Covers only the first Dev_Num axes, so CtlNum and tLabelLimit need at least Dev_Num entries.
    ''' Any exception returns False, and labels written before it keep their new text.
    ''' </summary>
    Private Function DspLimit() As Boolean
        Dim i As Integer

        Try
            Dim str As String
            '選択軸に対する+-リミットの表示
            For i = 0 To Dev_Num - 1
                ' CtlBlock is passed whatever the value of CtlType, unlike DspFreeHold and
                ' DspSpeed, which pass 0 unless CtlType is 3.
                str = DevCtl(0).GetLimit(CtlType, CtlNum(i), CtlBlock)  'limit
                tLabelLimit(i).Text = "Limit：" + str
            Next

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Writes Free or Hold for each of the first Dev_Num axes; any exception returns False and
    ''' leaves the labels already written updated.
    ''' </summary>
    Private Function DspFreeHold() As Boolean
        Dim i As Integer
        Dim iBlock As Integer = 0

        Try
            '選択軸に対する Free Hold の表示
            If CtlType = 3 Then '軸ブロック状態読み込み
                iBlock = CtlBlock
            ElseIf CtlType = 2 Then '軸状態読み込み
                iBlock = 0
            Else
                iBlock = 0
            End If

            For i = 0 To Dev_Num - 1
                ' Only a result of 0 reads as Free; every other value, negatives included, shows
                ' Hold.
                If (DevCtl(0).GetFreeHold(CtlNum(i), iBlock) = 0) Then
                    tLabelFreeHold(i).Text = "Free"
                Else
                    tLabelFreeHold(i).Text = "Hold"
                End If
            Next

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Uses the same block choice as DspFreeHold. GetSpeed fills the three-element aSPD with
    ''' strings that are joined behind the S, F and R markers, which is the format Get_SFR parses.
    ''' </summary>
    Private Function DspSpeed() As Boolean
        Dim i As Integer
        Dim aSPD(2) As String
        Dim str As String
        Dim iBlock As Integer = 0

        Try
            '選択軸に対する S F R の表示
            If CtlType = 3 Then '軸ブロック状態読み込み
                iBlock = CtlBlock
            ElseIf CtlType = 2 Then '軸状態読み込み
                iBlock = 0
            Else
                iBlock = 0
            End If

            For i = 0 To Dev_Num - 1
                DevCtl(0).GetSpeed(CtlNum(i), aSPD, iBlock)
                ' Example: aSPD = {"100", "2000", "50"} gives the label text S100F2000R50.
                str = "S" + aSPD(0) + "F" + aSPD(1) + "R" + aSPD(2)
                tLabelSpeed(i).Text = str
            Next
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Splits text of the form S, value, F, value, R, value into the three ByRef outputs. It
    ''' returns False for Nothing, for empty text or when a marker is missing. InStr is 1-based and
    ''' finds only the first occurrence of each letter.
    ''' </summary>
    Private Function Get_SFR(ByVal spd As String, ByRef s As String, ByRef f As String, ByRef r As String) As Boolean
        Dim idx_S As Integer
        Dim idx_F As Integer
        Dim idx_R As Integer
        Try
            If spd Is Nothing OrElse spd = "" Then
                Throw New Exception()
            End If
            idx_S = InStr(spd, "S")
            If idx_S < 1 Then
                Throw New Exception()
            End If
            idx_F = InStr(spd, "F")
            If idx_F < 1 Then
                Throw New Exception()
            End If
            idx_R = InStr(spd, "R")
            If idx_R < 1 Then
                Throw New Exception()
            End If

            ' Example: "S100F2000R50" gives idx_S 1, idx_F 5 and idx_R 10, so s = Mid(spd, 2, 3) =
            ' "100", f = Mid(spd, 6, 4) = "2000" and r = "50". If the markers are out of order the
            ' length goes negative, Mid throws and the Catch returns False; s is already set if
            ' only the f extraction fails.
            s = Mid(spd, idx_S + 1, idx_F - idx_S - 1)
            f = Mid(spd, idx_F + 1, idx_R - idx_F - 1)
            r = Mid(spd, idx_R + 1)
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

#End Region

    ''' <summary>
    ''' Waits on DevCtl(0).Wait_Ready. A False result is thrown and caught in the same block, so the
    ''' click gives no feedback whether it succeeds or fails.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If DevCtl(0).Wait_Ready() = False Then
                Throw New Exception()
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
