' Turns the stage choices on this dialog into integer codes and stores them in the StageType
' array, elements 1 to 4, one element per axis. OK reads each axis's radio buttons in turn, writes
' that axis's code and then closes the form. Cancel closes the form without touching StageType, so
' the values from before the dialog opened stay in place. Each axis gets the same set of codes: 0,
' 1 to 28, 90 and 94. The array is the only state these handlers share with the rest of the
' program.
Option Strict Off
Option Explicit On
Partial Public Class frmStage
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

#End Region 

    ''' <summary>
    ''' Nothing is written to StageType on this path, so cancelling keeps every axis code exactly as
    ''' it was when the form opened.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close() : Me.Dispose()
    End Sub
    ''' <summary>
    ''' Runs the same chain of tests four times, for axes 1, 2, 3 and 4. Each test is a separate If
    ''' and not an ElseIf, so the last Checked button tested for an axis decides that axis's code.
    ''' If no button of an axis is checked, StageType for that axis is not assigned and keeps its
    ''' earlier value. Element 0 of StageType is never written here.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The _0 button gives code 0 for axis 1. The other codes for this axis follow.
        If (RadioStage_Ax1_0.Checked = True) Then
            StageType(1) = 0
        End If

        ' Buttons A_1 to A_8 map straight onto codes 1 to 8, so the code equals the button's
        ' suffix only in this group.
        If (RadioStage_Ax1_A_1.Checked = True) Then
            StageType(1) = 1
        End If
        If (RadioStage_Ax1_A_2.Checked = True) Then
            StageType(1) = 2
        End If
        If (RadioStage_Ax1_A_3.Checked = True) Then
            StageType(1) = 3
        End If
        If (RadioStage_Ax1_A_4.Checked = True) Then
            StageType(1) = 4
        End If
        If (RadioStage_Ax1_A_5.Checked = True) Then
            StageType(1) = 5
        End If
        If (RadioStage_Ax1_A_6.Checked = True) Then
            StageType(1) = 6
        End If
        If (RadioStage_Ax1_A_7.Checked = True) Then
            StageType(1) = 7
        End If
        If (RadioStage_Ax1_A_8.Checked = True) Then
            StageType(1) = 8
        End If

        ' In group B the codes are not in order: B_1 gives 9, B_2 gives 90, and B_3 and B_4 give
        ' 21 and 22.
        If (RadioStage_Ax1_B_1.Checked = True) Then
            StageType(1) = 9
        End If
        If (RadioStage_Ax1_B_2.Checked = True) Then
            ' 90 sits outside the 0 to 28 run used by every other button except G. Anything that
            ' reads StageType must treat it as a separate case and not as part of a range.
            StageType(1) = 90
        End If
        If (RadioStage_Ax1_B_3.Checked = True) Then
            ' 21 and 22 come after the F group's 19 and 20, so they cannot be worked out from the
            ' button's position in its group.
            StageType(1) = 21
        End If
        If (RadioStage_Ax1_B_4.Checked = True) Then
            StageType(1) = 22
        End If

        ' Group C starts at 10 and 11 for C_1 and C_2, then jumps to 23 to 25 for C_3 to C_5. For
        ' example, C_4 gives 24.
        If (RadioStage_Ax1_C_1.Checked = True) Then
            StageType(1) = 10
        End If
        If (RadioStage_Ax1_C_2.Checked = True) Then
            StageType(1) = 11
        End If
        If (RadioStage_Ax1_C_3.Checked = True) Then
            StageType(1) = 23
        End If
        If (RadioStage_Ax1_C_4.Checked = True) Then
            StageType(1) = 24
        End If
        If (RadioStage_Ax1_C_5.Checked = True) Then
            StageType(1) = 25
        End If

        ' Group D is the only lettered group after A with consecutive codes: D_1 to D_5 give 12 to
        ' 16.
        If (RadioStage_Ax1_D_1.Checked = True) Then
            StageType(1) = 12
        End If
        If (RadioStage_Ax1_D_2.Checked = True) Then
            StageType(1) = 13
        End If
        If (RadioStage_Ax1_D_3.Checked = True) Then
            StageType(1) = 14
        End If
        If (RadioStage_Ax1_D_4.Checked = True) Then
            StageType(1) = 15
        End If
        If (RadioStage_Ax1_D_5.Checked = True) Then
            StageType(1) = 16
        End If

        ' Group E gives 17 and 18 for E_1 and E_2, then 26 to 28 for E_3 to E_5.
        If (RadioStage_Ax1_E_1.Checked = True) Then
            StageType(1) = 17
        End If
        If (RadioStage_Ax1_E_2.Checked = True) Then
            StageType(1) = 18
        End If
        If (RadioStage_Ax1_E_3.Checked = True) Then
            StageType(1) = 26
        End If
        If (RadioStage_Ax1_E_4.Checked = True) Then
            StageType(1) = 27
        End If
        If (RadioStage_Ax1_E_5.Checked = True) Then
            StageType(1) = 28
        End If

        ' F_1 and F_2 give 19 and 20. After F, codes 1 to 28 have each been used exactly once in
        ' this axis's chain.
        If (RadioStage_Ax1_F_1.Checked = True) Then
            StageType(1) = 19
        End If
        If (RadioStage_Ax1_F_2.Checked = True) Then
            StageType(1) = 20
        End If

        '高さ方向
        If (RadioStage_Ax1_G.Checked = True) Then
            ' The G button gives 94, which stands apart from every other code, as 90 does.
            StageType(1) = 94
        End If

        ' Axis 2 uses the same button-to-code table as axis 1 and writes StageType(2). For
        ' example, checking RadioStage_Ax2_B_2 stores 90 and checking RadioStage_Ax2_C_4 stores
        ' 24.
        If (RadioStage_Ax2_0.Checked = True) Then
            StageType(2) = 0
        End If

        If (RadioStage_Ax2_A_1.Checked = True) Then
            StageType(2) = 1
        End If
        If (RadioStage_Ax2_A_2.Checked = True) Then
            StageType(2) = 2
        End If
        If (RadioStage_Ax2_A_3.Checked = True) Then
            StageType(2) = 3
        End If
        If (RadioStage_Ax2_A_4.Checked = True) Then
            StageType(2) = 4
        End If
        If (RadioStage_Ax2_A_5.Checked = True) Then
            StageType(2) = 5
        End If
        If (RadioStage_Ax2_A_6.Checked = True) Then
            StageType(2) = 6
        End If
        If (RadioStage_Ax2_A_7.Checked = True) Then
            StageType(2) = 7
        End If
        If (RadioStage_Ax2_A_8.Checked = True) Then
            StageType(2) = 8
        End If

        If (RadioStage_Ax2_B_1.Checked = True) Then
            StageType(2) = 9
        End If
        If (RadioStage_Ax2_B_2.Checked = True) Then
            ' As on axis 1, B_2 gives 90 and not a code inside the 0 to 28 run.
            StageType(2) = 90
        End If
        If (RadioStage_Ax2_B_3.Checked = True) Then
            StageType(2) = 21
        End If
        If (RadioStage_Ax2_B_4.Checked = True) Then
            StageType(2) = 22
        End If

        If (RadioStage_Ax2_C_1.Checked = True) Then
            StageType(2) = 10
        End If
        If (RadioStage_Ax2_C_2.Checked = True) Then
            StageType(2) = 11
        End If
        ' C_3 gives 23 here too, so a change to the code table has to be made on all four axes.
        If (RadioStage_Ax2_C_3.Checked = True) Then
            StageType(2) = 23
        End If
        If (RadioStage_Ax2_C_4.Checked = True) Then
            StageType(2) = 24
        End If
        If (RadioStage_Ax2_C_5.Checked = True) Then
            StageType(2) = 25
        End If

        If (RadioStage_Ax2_D_1.Checked = True) Then
            StageType(2) = 12
        End If
        If (RadioStage_Ax2_D_2.Checked = True) Then
            StageType(2) = 13
        End If
        If (RadioStage_Ax2_D_3.Checked = True) Then
            StageType(2) = 14
        End If
        If (RadioStage_Ax2_D_4.Checked = True) Then
            StageType(2) = 15
        End If
        If (RadioStage_Ax2_D_5.Checked = True) Then
            StageType(2) = 16
        End If

        If (RadioStage_Ax2_E_1.Checked = True) Then
            StageType(2) = 17
        End If
        If (RadioStage_Ax2_E_2.Checked = True) Then
            StageType(2) = 18
        End If
        If (RadioStage_Ax2_E_3.Checked = True) Then
            StageType(2) = 26
        End If
        If (RadioStage_Ax2_E_4.Checked = True) Then
            StageType(2) = 27
        End If
        If (RadioStage_Ax2_E_5.Checked = True) Then
            StageType(2) = 28
        End If

        If (RadioStage_Ax2_F_1.Checked = True) Then
            StageType(2) = 19
        End If
        If (RadioStage_Ax2_F_2.Checked = True) Then
            StageType(2) = 20
        End If
        '高さ方向
        If (RadioStage_Ax2_G.Checked = True) Then
            StageType(2) = 94
        End If

        ' Axis 3 repeats the table again and writes StageType(3).
        If (RadioStage_Ax3_0.Checked = True) Then
            StageType(3) = 0
        End If

        If (RadioStage_Ax3_A_1.Checked = True) Then
            StageType(3) = 1
        End If
        If (RadioStage_Ax3_A_2.Checked = True) Then
            StageType(3) = 2
        End If
        If (RadioStage_Ax3_A_3.Checked = True) Then
            StageType(3) = 3
        End If
        If (RadioStage_Ax3_A_4.Checked = True) Then
            StageType(3) = 4
        End If
        If (RadioStage_Ax3_A_5.Checked = True) Then
            StageType(3) = 5
        End If
        If (RadioStage_Ax3_A_6.Checked = True) Then
            StageType(3) = 6
        End If
        If (RadioStage_Ax3_A_7.Checked = True) Then
            StageType(3) = 7
        End If
        If (RadioStage_Ax3_A_8.Checked = True) Then
            StageType(3) = 8
        End If

        If (RadioStage_Ax3_B_1.Checked = True) Then
            StageType(3) = 9
        End If
        If (RadioStage_Ax3_B_2.Checked = True) Then
            ' B_2 on axis 3 also gives 90.
            StageType(3) = 90
        End If
        If (RadioStage_Ax3_B_3.Checked = True) Then
            StageType(3) = 21
        End If
        If (RadioStage_Ax3_B_4.Checked = True) Then
            StageType(3) = 22
        End If

        If (RadioStage_Ax3_C_1.Checked = True) Then
            StageType(3) = 10
        End If
        If (RadioStage_Ax3_C_2.Checked = True) Then
            StageType(3) = 11
        End If
        If (RadioStage_Ax3_C_3.Checked = True) Then
            StageType(3) = 23
        End If
        If (RadioStage_Ax3_C_4.Checked = True) Then
            StageType(3) = 24
        End If
        If (RadioStage_Ax3_C_5.Checked = True) Then
            StageType(3) = 25
        End If

        If (RadioStage_Ax3_D_1.Checked = True) Then
            StageType(3) = 12
        End If
        If (RadioStage_Ax3_D_2.Checked = True) Then
            StageType(3) = 13
        End If
        If (RadioStage_Ax3_D_3.Checked = True) Then
            StageType(3) = 14
        End If
        If (RadioStage_Ax3_D_4.Checked = True) Then
            StageType(3) = 15
        End If
        If (RadioStage_Ax3_D_5.Checked = True) Then
            StageType(3) = 16
        End If

        If (RadioStage_Ax3_E_1.Checked = True) Then
            StageType(3) = 17
        End If
        If (RadioStage_Ax3_E_2.Checked = True) Then
            StageType(3) = 18
        End If
        ' E_3 gives 26, the same as on the other axes.
        If (RadioStage_Ax3_E_3.Checked = True) Then
            StageType(3) = 26
        End If
        If (RadioStage_Ax3_E_4.Checked = True) Then
            StageType(3) = 27
        End If
        If (RadioStage_Ax3_E_5.Checked = True) Then
            StageType(3) = 28
        End If

        If (RadioStage_Ax3_F_1.Checked = True) Then
            StageType(3) = 19
        End If
        If (RadioStage_Ax3_F_2.Checked = True) Then
            StageType(3) = 20
        End If
        '高さ方向
        If (RadioStage_Ax3_G.Checked = True) Then
            StageType(3) = 94
        End If


        ' Axis 4 is the last block and writes StageType(4), again with the same table.
        If (RadioStage_Ax4_0.Checked = True) Then
            StageType(4) = 0
        End If

        If (RadioStage_Ax4_A_1.Checked = True) Then
            StageType(4) = 1
        End If
        If (RadioStage_Ax4_A_2.Checked = True) Then
            StageType(4) = 2
        End If
        If (RadioStage_Ax4_A_3.Checked = True) Then
            StageType(4) = 3
        End If
        If (RadioStage_Ax4_A_4.Checked = True) Then
            StageType(4) = 4
        End If
        If (RadioStage_Ax4_A_5.Checked = True) Then
            StageType(4) = 5
        End If
        If (RadioStage_Ax4_A_6.Checked = True) Then
            StageType(4) = 6
        End If
        If (RadioStage_Ax4_A_7.Checked = True) Then
            StageType(4) = 7
        End If
        If (RadioStage_Ax4_A_8.Checked = True) Then
            StageType(4) = 8
        End If

        If (RadioStage_Ax4_B_1.Checked = True) Then
            StageType(4) = 9
        End If
        If (RadioStage_Ax4_B_2.Checked = True) Then
            ' B_2 gives 90 on axis 4 as well.
            StageType(4) = 90
        End If
        If (RadioStage_Ax4_B_3.Checked = True) Then
            StageType(4) = 21
        End If
        If (RadioStage_Ax4_B_4.Checked = True) Then
            StageType(4) = 22
        End If

        If (RadioStage_Ax4_C_1.Checked = True) Then
            StageType(4) = 10
        End If
        If (RadioStage_Ax4_C_2.Checked = True) Then
            StageType(4) = 11
        End If
        If (RadioStage_Ax4_C_3.Checked = True) Then
            StageType(4) = 23
        End If
        If (RadioStage_Ax4_C_4.Checked = True) Then
            StageType(4) = 24
        End If
        If (RadioStage_Ax4_C_5.Checked = True) Then
            StageType(4) = 25
        End If

        If (RadioStage_Ax4_D_1.Checked = True) Then
            StageType(4) = 12
        End If
        If (RadioStage_Ax4_D_2.Checked = True) Then
            StageType(4) = 13
        End If
        If (RadioStage_Ax4_D_3.Checked = True) Then
            StageType(4) = 14
        End If
        If (RadioStage_Ax4_D_4.Checked = True) Then
            StageType(4) = 15
        End If
        If (RadioStage_Ax4_D_5.Checked = True) Then
            StageType(4) = 16
        End If

        If (RadioStage_Ax4_E_1.Checked = True) Then
            StageType(4) = 17
        End If
        If (RadioStage_Ax4_E_2.Checked = True) Then
            StageType(4) = 18
        End If
        If (RadioStage_Ax4_E_3.Checked = True) Then
            StageType(4) = 26
        End If
        If (RadioStage_Ax4_E_4.Checked = True) Then
            ' E_4 gives 27, one of the three codes after 25 that the E group uses.
            StageType(4) = 27
        End If
        If (RadioStage_Ax4_E_5.Checked = True) Then
            StageType(4) = 28
        End If

        If (RadioStage_Ax4_F_1.Checked = True) Then
            StageType(4) = 19
        End If
        If (RadioStage_Ax4_F_2.Checked = True) Then
            StageType(4) = 20
        End If

        '高さ方向
        If (RadioStage_Ax4_G.Checked = True) Then
            StageType(4) = 94
        End If

        ' Closing comes only after all four axes have been written, so StageType is fully updated
        ' by the time the form is closed and disposed. The Cancel path does the same close and
        ' dispose but writes nothing.
        Me.Close() : Me.Dispose()
    End Sub

End Class
