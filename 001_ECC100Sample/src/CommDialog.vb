' Edits three settings shared through mdlCommon: the stop-confirmation type, the in-position range
' and the stop timeout. On load it copies those values into the controls and enables only the box
' that belongs to the chosen type. When the language flag is set, it shows the captions in
' Japanese. Each text box rejects out-of-range input when focus leaves it. OK writes the values
' back and scales the range by 1000, while Cancel or the close box write nothing and skip that
' check.
Option Strict Off
Option Explicit On

Public Class CommDialog

    Private Sub CommDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Radio Button setting depending on the stop type selection
        Select Case mdlCommon.WaitStopType
            ' Type 0 enables the range box, type 1 enables the timeout box, and type 2 enables
            ' neither. The three radio click handlers repeat these same patterns, so a change must
            ' be made in both places. Any other value checks no radio button and leaves the
            ' designer's enabled states.
            Case 0
                RadioStopType_0.Checked = True
                LabelStopType_0.Enabled = True
                LabelStopType_0_Unit.Enabled = True
                TextRange.Enabled = True
                LabelStopType_1.Enabled = False
                LabelStopType_1_Unit.Enabled = False
                TxtStpTimeout.Enabled = False
            Case 1
                RadioStopType_1.Checked = True
                LabelStopType_0.Enabled = False
                LabelStopType_0_Unit.Enabled = False
                TextRange.Enabled = False
                LabelStopType_1.Enabled = True
                LabelStopType_1_Unit.Enabled = True
                TxtStpTimeout.Enabled = True
            Case 2
                RadioStopType_2.Checked = True
                LabelStopType_0.Enabled = False
                LabelStopType_0_Unit.Enabled = False
                TextRange.Enabled = False
                LabelStopType_1.Enabled = False
                LabelStopType_1_Unit.Enabled = False
                TxtStpTimeout.Enabled = False
        End Select

        ' Textbox setting
        TextRange.Text = mdlCommon.InPosition / 1000.0R   ' The in-position range
        TxtStpTimeout.Text = mdlCommon.StpTimOut          ' The timeout

        If mdlCommon.Language = True Then
            Me.Text = "通信設定"
            GroupStopType.Text = "停止確認タイプ"
            RadioStopType_0.Text = "インポジション範囲に入るまで待つ"
            RadioStopType_1.Text = "停止確認タイムアウト時間まで待つ"
            RadioStopType_2.Text = "停止ボタンが押されるまで待つ"
            LabelStopType_0.Text = "インポジション範囲:"
            LabelStopType_1.Text = "停止確認タイムアウト時間:"
            LabelStopType_0_Unit.Text = "(μmまたはm°)"
            LabelStopType_1_Unit.Text = "(秒)"
            ToolTip1.SetToolTip(GroupStopType, "停止確認タイプを選択します")
            ToolTip1.SetToolTip(TextRange, "インポジション範囲を入力します")
            ToolTip1.SetToolTip(TxtStpTimeout, "停止確認タイムアウトを入力します")
        Else
            ToolTip1.SetToolTip(GroupStopType, "Choose the stop confirmation type")
            ToolTip1.SetToolTip(TextRange, "Enter the in-position range")
            ToolTip1.SetToolTip(TxtStpTimeout, "Enter the stop timeout")
        End If

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Textbox setting
        mdlCommon.InPosition = TextRange.Text * 1000.0R ' Sets in-position range
        ' CInt rounds to the nearest whole number, so an accepted 1.2 is stored as 1.
        mdlCommon.StpTimOut = CInt(TxtStpTimeout.Text)  ' Sets stop timeout

        ' Radio Button setting
        If RadioStopType_0.Checked = True Then
            mdlCommon.WaitStopType = 0
        ElseIf RadioStopType_1.Checked = True Then
            mdlCommon.WaitStopType = 1
        ElseIf RadioStopType_2.Checked = True Then
            mdlCommon.WaitStopType = 2
        End If
        Me.Close()

    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing (Cancel or the window's close box) writes nothing, so the boxes are not checked then.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Clearing CausesValidation before the base handler runs lets the form close even while a
        ' box holds invalid text. Otherwise Validating would cancel and keep the dialog open.
        If m.Msg = &H10 Then ' WM_CLOSE
            TextRange.CausesValidation = False
            TxtStpTimeout.CausesValidation = False
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub TextRange_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextRange.Validating
        Dim MSG_TEXT As String
        If mdlCommon.Language = True Then
            MSG_TEXT = "インポジション範囲 (0->10)"
        Else
            MSG_TEXT = "In-position range (0->10)"
        End If
        If IsNumeric(TextRange.Text) = False Then
            MsgBox(MSG_TEXT, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        ElseIf CDbl(TextRange.Text) < 0 Or CDbl(TextRange.Text) > 10 Then
            MsgBox(MSG_TEXT, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors Case 0 of the load handler and shows that state when the user picks this type.
    ''' </summary>
    Private Sub RadioStopType_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStopType_0.Click
        LabelStopType_0.Enabled = True
        LabelStopType_0_Unit.Enabled = True
        TextRange.Enabled = True
        LabelStopType_1.Enabled = False
        LabelStopType_1_Unit.Enabled = False
        TxtStpTimeout.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirrors Case 1 of the load handler.
    ''' </summary>
    Private Sub RadioStopType_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStopType_1.Click
        LabelStopType_0.Enabled = False
        LabelStopType_0_Unit.Enabled = False
        TextRange.Enabled = False
        LabelStopType_1.Enabled = True
        LabelStopType_1_Unit.Enabled = True
        TxtStpTimeout.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirrors Case 2 of the load handler. No value is needed for this type, so both boxes are
    ''' disabled.
    ''' </summary>
    Private Sub RadioStopType_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStopType_2.Click
        LabelStopType_0.Enabled = False
        LabelStopType_0_Unit.Enabled = False
        TextRange.Enabled = False
        LabelStopType_1.Enabled = False
        LabelStopType_1_Unit.Enabled = False
        TxtStpTimeout.Enabled = False
    End Sub

    Private Sub TxtStpTimeout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtStpTimeout.Validating
        Dim MSG_TEXT As String
        If mdlCommon.Language = True Then
            MSG_TEXT = "停止確認タイムアウト (1->600)"
        Else
            MSG_TEXT = "Stop timeout (1->600)"
        End If
        If IsNumeric(TxtStpTimeout.Text) = False Then
            MsgBox(MSG_TEXT, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        ElseIf Val(TxtStpTimeout.Text) < 1 Or Val(TxtStpTimeout.Text) > 600 Then
            MsgBox(MSG_TEXT, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        End If
    End Sub

End Class
