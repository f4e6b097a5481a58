' Prepares a stage selection dialog and lets the user edit per-pulse movement settings for four
' axes, indexed 1 to 4 in shared arrays. On load, the form captions its controls in Japanese or
' English according to Langage. It then checks one radio button per axis from the StageType codes
' and shows or hides radio groups according to the Controller value. Last, for Controller 45, it
' locks axes 3 and 4 to none. Each axis's pulse button copies that axis's PulseType, UnitDivide,
' MovePerPulse, UnitType and UnitStr into a frmPulseSet dialog, shows it modally, and writes the
' edited values back only when the dialog's Answer is True.
Partial Public Class frmStage
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------
    ' フォームロード
    '--------------------------------------------------
    Private Overloads Sub frmStage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The steps run in a fixed order: captions and tooltips first, then radio states from
        ' StageType, then group visibility, then the Controller 45 override. Because the override
        ' comes last, it wins over whatever StageType(3) and StageType(4) selected.
        If Langage = True Then
            Me.Text = "ステージ選択"
            ButtonOK.Text = "選択"
        Else
            ' In English mode only the OK button and the per-pulse buttons get new captions. The
            ' window title and the none and other radio buttons keep the text they already have.
            ButtonOK.Text = "Choose"
        End If
        ' Concatenation binds more loosely than addition, so ResId + 4 is summed before being
        ' joined to str. With ResId = 100 the key is str104. The cancel caption comes from
        ' resources in both languages.
        ButtonCancel.Text = My.Resources.ResourceManager.GetString("str" & ResId + 4)

        If Langage = True Then
            ButtonSetmpp_Ax1.Text = "1ﾊﾟﾙｽ当り移動量設定"
            ButtonSetmpp_Ax2.Text = "1ﾊﾟﾙｽ当り移動量設定"
            ButtonSetmpp_Ax3.Text = "1ﾊﾟﾙｽ当り移動量設定"
            ButtonSetmpp_Ax4.Text = "1ﾊﾟﾙｽ当り移動量設定"

            RadioStage_Ax1_0.Text = "なし"
            RadioStage_Ax2_0.Text = "なし"
            RadioStage_Ax3_0.Text = "なし"
            RadioStage_Ax4_0.Text = "なし"
            RadioStage_Ax1_G.Text = "その他"
            RadioStage_Ax2_G.Text = "その他"
            RadioStage_Ax3_G.Text = "その他"
            RadioStage_Ax4_G.Text = "その他"

        Else
            ButtonSetmpp_Ax1.Text = "Set quantity per pulse"
            ButtonSetmpp_Ax2.Text = "Set quantity per pulse"
            ButtonSetmpp_Ax3.Text = "Set quantity per pulse"
            ButtonSetmpp_Ax4.Text = "Set quantity per pulse"
        End If


        '各ステージマシンのチェック
        SetToolTip()


        ' Each StageType code selects one radio button for axis 1. Codes are not contiguous within
        ' a group: 9, 90, 21 and 22 make up group B, and for example 23 selects C_3. Any code not
        ' listed falls back to the none button.
        Select Case StageType(1)
            Case 0
                RadioStage_Ax1_0.Checked = True

            Case 1
                RadioStage_Ax1_A_1.Checked = True
            Case 2
                RadioStage_Ax1_A_2.Checked = True
            Case 3
                RadioStage_Ax1_A_3.Checked = True
            Case 4
                RadioStage_Ax1_A_4.Checked = True
            Case 5
                RadioStage_Ax1_A_5.Checked = True
            Case 6
                RadioStage_Ax1_A_6.Checked = True
            Case 7
                RadioStage_Ax1_A_7.Checked = True
            Case 8
                RadioStage_Ax1_A_8.Checked = True

            Case 9
                RadioStage_Ax1_B_1.Checked = True
            Case 90
                RadioStage_Ax1_B_2.Checked = True
            Case 21
                RadioStage_Ax1_B_3.Checked = True
            Case 22
                RadioStage_Ax1_B_4.Checked = True

            Case 10
                RadioStage_Ax1_C_1.Checked = True
            Case 11
                RadioStage_Ax1_C_2.Checked = True
            Case 23
                RadioStage_Ax1_C_3.Checked = True
            Case 24
                RadioStage_Ax1_C_4.Checked = True
            Case 25
                RadioStage_Ax1_C_5.Checked = True

            Case 12
                RadioStage_Ax1_D_1.Checked = True
            Case 13
                RadioStage_Ax1_D_2.Checked = True
            Case 14
                RadioStage_Ax1_D_3.Checked = True
            Case 15
                RadioStage_Ax1_D_4.Checked = True
            Case 16
                RadioStage_Ax1_D_5.Checked = True

            Case 17
                RadioStage_Ax1_E_1.Checked = True
            Case 18
                RadioStage_Ax1_E_2.Checked = True
            Case 26
                RadioStage_Ax1_E_3.Checked = True
            Case 27
                RadioStage_Ax1_E_4.Checked = True
            Case 28
                RadioStage_Ax1_E_5.Checked = True

            Case 19
                RadioStage_Ax1_F_1.Checked = True
            Case 20
                RadioStage_Ax1_F_2.Checked = True

            ' Code 94 selects the other (G) button.
            Case 94
                RadioStage_Ax1_G.Checked = True

            ' Unknown codes, including negatives, land here rather than leaving the axis with no
            ' visible choice.
            Case Else
                RadioStage_Ax1_0.Checked = True
        End Select

        ' Axis 2 uses the same code-to-button mapping as axis 1. A new stage code has to be added
        ' to all four Select blocks to keep the axes consistent.
        Select Case StageType(2)
            Case 0
                RadioStage_Ax2_0.Checked = True

            Case 1
                RadioStage_Ax2_A_1.Checked = True
            Case 2
                RadioStage_Ax2_A_2.Checked = True
            Case 3
                RadioStage_Ax2_A_3.Checked = True
            Case 4
                RadioStage_Ax2_A_4.Checked = True
            Case 5
                RadioStage_Ax2_A_5.Checked = True
            Case 6
                RadioStage_Ax2_A_6.Checked = True
            Case 7
                RadioStage_Ax2_A_7.Checked = True
            Case 8
                RadioStage_Ax2_A_8.Checked = True

            Case 9
                RadioStage_Ax2_B_1.Checked = True
            Case 90
                RadioStage_Ax2_B_2.Checked = True
            Case 21
                RadioStage_Ax2_B_3.Checked = True
            Case 22
                RadioStage_Ax2_B_4.Checked = True

            Case 10
                RadioStage_Ax2_C_1.Checked = True
            Case 11
                RadioStage_Ax2_C_2.Checked = True
            Case 23
                RadioStage_Ax2_C_3.Checked = True
            Case 24
                RadioStage_Ax2_C_4.Checked = True
            Case 25
                RadioStage_Ax2_C_5.Checked = True

            Case 12
                RadioStage_Ax2_D_1.Checked = True
            Case 13
                RadioStage_Ax2_D_2.Checked = True
            Case 14
                RadioStage_Ax2_D_3.Checked = True
            Case 15
                RadioStage_Ax2_D_4.Checked = True
            Case 16
                RadioStage_Ax2_D_5.Checked = True

            Case 17
                RadioStage_Ax2_E_1.Checked = True
            Case 18
                RadioStage_Ax2_E_2.Checked = True
            Case 26
                RadioStage_Ax2_E_3.Checked = True
            Case 27
                RadioStage_Ax2_E_4.Checked = True
            Case 28
                RadioStage_Ax2_E_5.Checked = True

            Case 19
                RadioStage_Ax2_F_1.Checked = True
            Case 20
                RadioStage_Ax2_F_2.Checked = True

            Case 94
                RadioStage_Ax2_G.Checked = True

            Case Else
                RadioStage_Ax2_0.Checked = True
        End Select

        ' Axis 3 uses the same mapping, applied to its own buttons.
        Select Case StageType(3)
            Case 0
                RadioStage_Ax3_0.Checked = True

            Case 1
                RadioStage_Ax3_A_1.Checked = True
            Case 2
                RadioStage_Ax3_A_2.Checked = True
            Case 3
                RadioStage_Ax3_A_3.Checked = True
            Case 4
                RadioStage_Ax3_A_4.Checked = True
            Case 5
                RadioStage_Ax3_A_5.Checked = True
            Case 6
                RadioStage_Ax3_A_6.Checked = True
            Case 7
                RadioStage_Ax3_A_7.Checked = True
            Case 8
                RadioStage_Ax3_A_8.Checked = True

            Case 9
                RadioStage_Ax3_B_1.Checked = True
            Case 90
                RadioStage_Ax3_B_2.Checked = True
            Case 21
                RadioStage_Ax3_B_3.Checked = True
            Case 22
                RadioStage_Ax3_B_4.Checked = True

            Case 10
                RadioStage_Ax3_C_1.Checked = True
            Case 11
                RadioStage_Ax3_C_2.Checked = True
            Case 23
                RadioStage_Ax3_C_3.Checked = True
            Case 24
                RadioStage_Ax3_C_4.Checked = True
            Case 25
                RadioStage_Ax3_C_5.Checked = True

            Case 12
                RadioStage_Ax3_D_1.Checked = True
            Case 13
                RadioStage_Ax3_D_2.Checked = True
            Case 14
                RadioStage_Ax3_D_3.Checked = True
            Case 15
                RadioStage_Ax3_D_4.Checked = True
            Case 16
                RadioStage_Ax3_D_5.Checked = True

            Case 17
                RadioStage_Ax3_E_1.Checked = True
            Case 18
                RadioStage_Ax3_E_2.Checked = True
            Case 26
                RadioStage_Ax3_E_3.Checked = True
            Case 27
                RadioStage_Ax3_E_4.Checked = True
            Case 28
                RadioStage_Ax3_E_5.Checked = True

            Case 19
                RadioStage_Ax3_F_1.Checked = True
            Case 20
                RadioStage_Ax3_F_2.Checked = True

            Case 94
                RadioStage_Ax3_G.Checked = True

            Case Else
                RadioStage_Ax3_0.Checked = True
        End Select

        ' Axis 4 uses the same mapping, applied to its own buttons.
        Select Case StageType(4)
            Case 0
                RadioStage_Ax4_0.Checked = True

            Case 1
                RadioStage_Ax4_A_1.Checked = True
            Case 2
                RadioStage_Ax4_A_2.Checked = True
            Case 3
                RadioStage_Ax4_A_3.Checked = True
            Case 4
                RadioStage_Ax4_A_4.Checked = True
            Case 5
                RadioStage_Ax4_A_5.Checked = True
            Case 6
                RadioStage_Ax4_A_6.Checked = True
            Case 7
                RadioStage_Ax4_A_7.Checked = True
            Case 8
                RadioStage_Ax4_A_8.Checked = True

            Case 9
                RadioStage_Ax4_B_1.Checked = True
            Case 90
                RadioStage_Ax4_B_2.Checked = True
            Case 21
                RadioStage_Ax4_B_3.Checked = True
            Case 22
                RadioStage_Ax4_B_4.Checked = True

            Case 10
                RadioStage_Ax4_C_1.Checked = True
            Case 11
                RadioStage_Ax4_C_2.Checked = True
            Case 23
                RadioStage_Ax4_C_3.Checked = True
            Case 24
                RadioStage_Ax4_C_4.Checked = True
            Case 25
                RadioStage_Ax4_C_5.Checked = True

            Case 12
                RadioStage_Ax4_D_1.Checked = True
            Case 13
                RadioStage_Ax4_D_2.Checked = True
            Case 14
                RadioStage_Ax4_D_3.Checked = True
            Case 15
                RadioStage_Ax4_D_4.Checked = True
            Case 16
                RadioStage_Ax4_D_5.Checked = True
            Case 17
                RadioStage_Ax4_E_1.Checked = True
            Case 18
                RadioStage_Ax4_E_2.Checked = True
            Case 26
                RadioStage_Ax4_E_3.Checked = True
            Case 27
                RadioStage_Ax4_E_4.Checked = True
            Case 28
                RadioStage_Ax4_E_5.Checked = True
            Case 19
                RadioStage_Ax4_F_1.Checked = True
            Case 20
                RadioStage_Ax4_F_2.Checked = True

            Case 94
                RadioStage_Ax4_G.Checked = True

            Case Else
                RadioStage_Ax4_0.Checked = True
        End Select

        ' Str is shared by all four loops and is reassigned only for controls whose name starts
        ' with Radio. Any other control in a group box, such as a label, therefore takes the
        ' visibility rule of the last radio button seen before it. A non-radio control met before
        ' any radio button in the first box matches no case and is left as it is.
        Dim Str As String = ""
        Dim c As Control

        For Each c In Me.GroupBox_Ax1.Controls
            ' Character 15 of a name like RadioStage_Ax1_C_3 is the group letter, because the
            ' prefix RadioStage_Ax1_ is 15 characters long; Substring(15, 1) here yields C. The
            ' visibility rules below depend on every radio button keeping this naming pattern.
            If c.Name.Substring(0, 5) = "Radio" Then
                Str = c.Name.Substring(15, 1)
            End If
            Select Case Str
                ' Groups 0, A, B and G are shown for every Controller value.
                Case "0", "A", "B", "G"
                    c.Visible = True

                Case "C"
                    ' Group C is hidden only when Controller is 8, 9 or 18.
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Then
                        c.Visible = False
                    Else
                        c.Visible = True
                    End If
                Case "D", "E", "F"
                    ' Groups D, E and F are hidden for a wider set of controllers: 8, 9, 18, 29,
                    ' 31 and 42. The E label is set on every D, E or F control, so the label ends
                    ' up visible exactly when these groups are.
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Or Controller = 29 Or Controller = 31 Or Controller = 42 Then
                        c.Visible = False
                        LabelStage_Ax1_E.Visible = False
                    Else
                        c.Visible = True
                        LabelStage_Ax1_E.Visible = True
                    End If
            End Select
        Next

        ' The loops for axes 2 to 4 repeat the same rules on their own group box and E label. A
        ' change to either controller list must be made in all four loops.
        For Each c2 As Control In Me.GroupBox_Ax2.Controls
            If c2.Name.Substring(0, 5) = "Radio" Then
                Str = c2.Name.Substring(15, 1)
            End If
            Select Case Str
                Case "0", "A", "B", "G"
                    c2.Visible = True

                Case "C"
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Then
                        c2.Visible = False
                    Else
                        c2.Visible = True
                    End If
                Case "D", "E", "F"
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Or Controller = 29 Or Controller = 31 Or Controller = 42 Then
                        c2.Visible = False
                        LabelStage_Ax2_E.Visible = False
                    Else
                        c2.Visible = True
                        LabelStage_Ax2_E.Visible = True
                    End If
            End Select
        Next
        ' Str still holds the last letter from the axis 2 box at this point, which only matters
        ' for non-radio controls met before the first radio button here.
        For Each c3 As Control In Me.GroupBox_Ax3.Controls
            If c3.Name.Substring(0, 5) = "Radio" Then
                Str = c3.Name.Substring(15, 1)
            End If

            Select Case Str
                Case "0", "A", "B", "G"
                    c3.Visible = True

                Case "C"
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Then
                        c3.Visible = False
                    Else
                        c3.Visible = True
                    End If
                Case "D", "E", "F"
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Or Controller = 29 Or Controller = 31 Or Controller = 42 Then
                        c3.Visible = False
                        LabelStage_Ax3_E.Visible = False
                    Else
                        c3.Visible = True
                        LabelStage_Ax3_E.Visible = True
                    End If
            End Select
        Next
        For Each c4 As Control In Me.GroupBox_Ax4.Controls
            If c4.Name.Substring(0, 5) = "Radio" Then
                Str = c4.Name.Substring(15, 1)
            End If
            Select Case Str
                Case "0", "A", "B", "G"
                    c4.Visible = True

                Case "C"
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Then
                        c4.Visible = False
                    Else
                        c4.Visible = True
                    End If
                Case "D", "E", "F"
                    If Controller = 8 Or Controller = 9 Or Controller = 18 Or Controller = 29 Or Controller = 31 Or Controller = 42 Then
                        c4.Visible = False
                        LabelStage_Ax4_E.Visible = False
                    Else
                        c4.Visible = True
                        LabelStage_Ax4_E.Visible = True
                    End If
            End Select

        Next

        ' This override runs after the StageType selection and the visibility pass. It forces axes
        ' 3 and 4 to none whatever StageType held.
        If Controller = 45 Then
            '三軸の時Ax3,4をグレイする　20130702
            Me.RadioStage_Ax3_0.Checked = True
            ' G is cleared explicitly as well as 0 being checked, so no other selection remains on
            ' axes 3 and 4.
            Me.RadioStage_Ax3_G.Checked = False
            Me.RadioStage_Ax4_0.Checked = True
            Me.RadioStage_Ax4_G.Checked = False
            ' Disabling the tab pages also disables every control on them, so the user cannot pick
            ' a stage for axes 3 and 4.
            Me.TabPage3.Enabled = False
            Me.TabPage4.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Opens the pulse dialog for axis 1. The dialog is created by Using, so it is disposed on
    ''' every exit path, including the early Exit Sub statements below.
    ''' </summary>
    Private Sub ButtonSetmpp_Ax1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetmpp_Ax1.Click
        Using frmMove As frmPulseSet = New frmPulseSet

        ' For these Controller values the button does nothing: the dialog is created and disposed
        ' but never shown, and no setting changes.
        If Controller = 13 Or Controller = 11 Or Controller = 12 Or Controller = 19 Or Controller = 20 Or Controller = 21 Or Controller = 22 Or Controller = 30 Then Exit Sub

        Dim AxNo As Short = 1
        ' The dialog is filled with this axis's current entries from the shared arrays, so the
        ' user edits existing values rather than starting from blank.
        frmMove.AxisNo = AxNo
        frmMove.PulseType = PulseType(AxNo)
        frmMove.UnitDivide = UnitDivide(AxNo)
        frmMove.MovePerPulse = MovePerPulse(AxNo)
        frmMove.UnitType = UnitType(AxNo)
        frmMove.UnitStr = UnitStr(AxNo)
        ' When the B_2 stage is checked, the dialog opens with PulseType 1 whatever value is
        ' stored. The stored value changes only if the user confirms.
        If Me.RadioStage_Ax1_B_2.Checked = True Then
            '動作をパルスとする場合の処理2013/1/21
            frmMove.PulseType = 1
        End If
        frmMove.ShowDialog()
        ' Answer False means the user did not confirm, so the shared arrays keep their previous
        ' values for this axis.
        If frmMove.Answer = False Then Exit Sub

        ' All five values are copied back together, so the arrays describe one consistent setting
        ' for this axis.
        PulseType(AxNo) = frmMove.PulseType
        UnitDivide(AxNo) = frmMove.UnitDivide
        MovePerPulse(AxNo) = frmMove.MovePerPulse
        UnitType(AxNo) = frmMove.UnitType
        UnitStr(AxNo) = frmMove.UnitStr
        ' CalcMovePerPulse runs only after all five values are stored, so it works from the new
        ' UnitDivide and UnitType. For any other pulse type, MovePerPulse stays exactly as the
        ' dialog returned it.
        If PulseType(AxNo) = 0 Then   ' パルスと動作単位の関係が直線、回転の場合
            CalcMovePerPulse(AxNo)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Axis 2 follows the same flow as the axis 1 handler, with AxNo 2 selecting the array slots.
    ''' </summary>
    Private Sub ButtonSetmpp_Ax2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetmpp_Ax2.Click
        Using frmMove As frmPulseSet = New frmPulseSet
        ' It is blocked for the same Controller values as axis 1.
        If Controller = 13 Or Controller = 11 Or Controller = 12 Or Controller = 19 Or Controller = 20 Or Controller = 21 Or Controller = 22 Or Controller = 30 Then Exit Sub

        Dim AxNo As Short = 2
        frmMove.AxisNo = AxNo
        frmMove.PulseType = PulseType(AxNo)
        frmMove.UnitDivide = UnitDivide(AxNo)
        frmMove.MovePerPulse = MovePerPulse(AxNo)
        frmMove.UnitType = UnitType(AxNo)
        frmMove.UnitStr = UnitStr(AxNo)
        ' Checked is Boolean, and compared with 0 it converts True to -1, so this test means the
        ' same as the Checked = True test used for axis 1.
        If Me.RadioStage_Ax2_B_2.Checked <> 0 Then
            '動作をパルスとする場合の処理2013/1/21
            frmMove.PulseType = 1
        End If
        frmMove.ShowDialog()
        If frmMove.Answer = False Then Exit Sub

        PulseType(AxNo) = frmMove.PulseType
        UnitDivide(AxNo) = frmMove.UnitDivide
        MovePerPulse(AxNo) = frmMove.MovePerPulse
        UnitType(AxNo) = frmMove.UnitType
        UnitStr(AxNo) = frmMove.UnitStr
        ' As for axis 1, only PulseType 0 triggers the recalculation for this axis.
        If PulseType(AxNo) = 0 Then   ' パルスと動作単位の関係が直線、回転の場合
            CalcMovePerPulse(AxNo)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Axis 3 follows the same flow, with AxNo 3. Under Controller 45 it is not reachable, because
    ''' its tab page is disabled on load.
    ''' </summary>
    Private Sub ButtonSetmpp_Ax3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetmpp_Ax3.Click
        Using frmMove As frmPulseSet = New frmPulseSet

        If Controller = 13 Or Controller = 11 Or Controller = 12 Or Controller = 19 Or Controller = 20 Or Controller = 21 Or Controller = 22 Or Controller = 30 Then Exit Sub

        Dim AxNo As Short = 3
        frmMove.AxisNo = AxNo
        frmMove.PulseType = PulseType(AxNo)
        frmMove.UnitDivide = UnitDivide(AxNo)
        frmMove.MovePerPulse = MovePerPulse(AxNo)
        frmMove.UnitType = UnitType(AxNo)
        frmMove.UnitStr = UnitStr(AxNo)
        ' This uses the same Boolean-to-zero comparison as axis 2, true only when B_2 is checked.
        If Me.RadioStage_Ax3_B_2.Checked <> 0 Then
            '動作をパルスとする場合の処理2013/1/21
            frmMove.PulseType = 1
        End If
        frmMove.ShowDialog()
        If frmMove.Answer = False Then Exit Sub

        PulseType(AxNo) = frmMove.PulseType
        UnitDivide(AxNo) = frmMove.UnitDivide
        MovePerPulse(AxNo) = frmMove.MovePerPulse
        UnitType(AxNo) = frmMove.UnitType
        UnitStr(AxNo) = frmMove.UnitStr
        If PulseType(AxNo) = 0 Then   ' パルスと動作単位の関係が直線、回転の場合
            CalcMovePerPulse(AxNo)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Axis 4 follows the same flow, with AxNo 4. It is likewise unreachable under Controller 45.
    ''' </summary>
    Private Sub ButtonSetmpp_Ax4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetmpp_Ax4.Click
        Using frmMove As frmPulseSet = New frmPulseSet

        If Controller = 13 Or Controller = 11 Or Controller = 12 Or Controller = 19 Or Controller = 20 Or Controller = 21 Or Controller = 22 Or Controller = 30 Then Exit Sub

        Dim AxNo As Short = 4
        frmMove.AxisNo = AxNo
        frmMove.PulseType = PulseType(AxNo)
        frmMove.UnitDivide = UnitDivide(AxNo)
        frmMove.MovePerPulse = MovePerPulse(AxNo)
        frmMove.UnitType = UnitType(AxNo)
        frmMove.UnitStr = UnitStr(AxNo)
        If Me.RadioStage_Ax4_B_2.Checked <> 0 Then
            '動作をパルスとする場合の処理2013/1/21
            frmMove.PulseType = 1
        End If
        frmMove.ShowDialog()
        ' If the dialog is cancelled, axis 4 keeps its previous settings and CalcMovePerPulse is
        ' not called.
        If frmMove.Answer = False Then Exit Sub

        PulseType(AxNo) = frmMove.PulseType
        UnitDivide(AxNo) = frmMove.UnitDivide
        MovePerPulse(AxNo) = frmMove.MovePerPulse
        UnitType(AxNo) = frmMove.UnitType
        UnitStr(AxNo) = frmMove.UnitStr
        If PulseType(AxNo) = 0 Then   ' パルスと動作単位の関係が直線、回転の場合
            CalcMovePerPulse(AxNo)
        End If
        End Using
    End Sub

End Class
