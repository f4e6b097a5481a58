' Builds the hover tooltips for the four per-axis pulse-movement setting buttons, in Japanese or
' English depending on the Langage flag. It also keeps each axis's button enabled only while that
' axis's first radio option, RadioStage_AxN_0, is unchecked. The four radio handlers each act on
' one axis and share no state with SetToolTip.
Partial Public Class frmStage
    Inherits System.Windows.Forms.Form

    Private Sub SetToolTip()
        '各ボタンのツールチップ表示を設定する
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        ' True selects the Japanese text; False selects the English text.
        If Langage = True Then
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax1, "クリックすると1パルス当り移動量設定画面を表示します")
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax2, "クリックすると1パルス当り移動量設定画面を表示します")
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax3, "クリックすると1パルス当り移動量設定画面を表示します")
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax4, "クリックすると1パルス当り移動量設定画面を表示します")
        Else
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax1, "Display the set quantity per pulse screen.")
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax2, "Display the set quantity per pulse screen.")
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax3, "Display the set quantity per pulse screen.")
            Me.ToolTip1.SetToolTip(ButtonSetmpp_Ax4, "Display the set quantity per pulse screen.")
        End If
    End Sub

    Private Sub RadioStage_Ax1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStage_Ax1_0.CheckedChanged
        ' Example: when RadioStage_Ax1_0 becomes checked, Checked is True, so the button is
        ' disabled; when it later becomes unchecked, this handler runs again and re-enables the
        ' button.
        ButtonSetmpp_Ax1.Enabled = Not (RadioStage_Ax1_0.Checked)       'Axis1 1パルス当り移動量設定 ON/OFF操作
    End Sub

    Private Sub RadioStage_Ax2_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStage_Ax2_0.CheckedChanged
        ButtonSetmpp_Ax2.Enabled = Not (RadioStage_Ax2_0.Checked)       'Axis2 1パルス当り移動量設定 ON/OFF操作
    End Sub

    Private Sub RadioStage_Ax3_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStage_Ax3_0.CheckedChanged
        ButtonSetmpp_Ax3.Enabled = Not (RadioStage_Ax3_0.Checked)       'Axis3 1パルス当り移動量設定 ON/OFF操作
    End Sub

    Private Sub RadioStage_Ax4_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioStage_Ax4_0.CheckedChanged
        ' This runs only on a change, so the button keeps whatever Enabled state it had until this
        ' radio is first toggled.
        ButtonSetmpp_Ax4.Enabled = Not (RadioStage_Ax4_0.Checked)       'Axis4 1パルス当り移動量設定 ON/OFF操作
    End Sub

End Class
