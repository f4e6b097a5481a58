''' <summary>
''' Lets the user choose a stage type for three axes and stores the choices in the shared StageType
''' array, whose entries 0, 1 and 2 match the radio groups Ax1, Ax2 and Ax3. In each group the
''' suffixes _0 to _3 stand for ptNONE, ptPOSITIONER, ptROTATOR and ptGONIO. On load, the form sets
''' Japanese or English captions from the Language flag and checks the radio that matches each
''' current StageType entry. OK copies the checked radios back into StageType and closes the form.
''' Cancel closes it without writing, so StageType stays as it was before the form opened.
''' </summary>
Public Class frmStage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When Language is False, only the OK caption and the tooltips are replaced. The form title,
    ''' the Cancel caption and the radio captions keep the text they were given at design time.
    ''' </summary>
    Private Sub frmStage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------------------------------
        '　機能　: フォーム表示の初期処理
        '　入力　: なし
        '　出力　: なし
        '------------------------------------------------------------------------------------------------

        ' 日本語モード
        If (Language = True) Then

            ' Formのキャプション変更
            Me.Text = "ポジショナー選択"

            ' 確定ボタンキャプション変更
            ButtonOK.Text = "選択"

            ' キャンセルボタンキャプション変更
            ButtonCancel.Text = "ｷｬﾝｾﾙ"
        Else
            ' 確定ボタンキャプション変更
            ButtonOK.Text = "Choose"
        End If

        ' 日本語モード
        If (Language = True) Then
            ' ラジオボタンのキャプション変更
            RadioStage_Ax1_0.Text = "なし"
            RadioStage_Ax1_1.Text = "ポジショナー"
            RadioStage_Ax1_2.Text = "ローテーター"
            RadioStage_Ax1_3.Text = "ゴニオメータ"
            RadioStage_Ax2_0.Text = "なし"
            RadioStage_Ax2_1.Text = "ポジショナー"
            RadioStage_Ax2_2.Text = "ローテーター"
            RadioStage_Ax2_3.Text = "ゴニオメータ"
            RadioStage_Ax3_0.Text = "なし"
            RadioStage_Ax3_1.Text = "ポジショナー"
            RadioStage_Ax3_2.Text = "ローテーター"
            RadioStage_Ax3_3.Text = "ゴニオメータ"
        End If

        ' 現在のポジショナータイプをラジオボタンに反映
        Select Case StageType(0)

            ' If StageType(0) holds a value other than the four constants, no Ax1 radio is checked
            ' here.
            Case ptNONE      ' なし
                RadioStage_Ax1_0.Checked = True
            Case ptPOSITIONER      ' ポジショナー
                RadioStage_Ax1_1.Checked = True
            Case ptROTATOR      ' ローテーター
                RadioStage_Ax1_2.Checked = True
            Case ptGONIO      ' ゴニオメータ
                RadioStage_Ax1_3.Checked = True
        End Select
        ' 現在のポジショナータイプをラジオボタンに反映
        Select Case StageType(1)

            ' Sets the Ax2 group from StageType(1) in the same way as the Ax1 group.
            Case ptNONE      ' なし
                RadioStage_Ax2_0.Checked = True
            Case ptPOSITIONER      ' ポジショナー
                RadioStage_Ax2_1.Checked = True
            Case ptROTATOR      ' ローテーター
                RadioStage_Ax2_2.Checked = True
            Case ptGONIO      ' ゴニオメータ
                RadioStage_Ax2_3.Checked = True
        End Select
        ' 現在のポジショナータイプをラジオボタンに反映
        Select Case StageType(2)

            ' Sets the Ax3 group from StageType(2) in the same way as the Ax1 group.
            Case ptNONE      ' なし
                RadioStage_Ax3_0.Checked = True
            Case ptPOSITIONER      ' ポジショナー
                RadioStage_Ax3_1.Checked = True
            Case ptROTATOR      ' ローテーター
                RadioStage_Ax3_2.Checked = True
            Case ptGONIO      ' ゴニオメータ
                RadioStage_Ax3_3.Checked = True
        End Select

        ' 日本語モード
        If (Language = True) Then

            ' Tooltip
            ToolTip1.SetToolTip(GroupAxis_1, "ポジショナーの種類を選択します")
            ToolTip1.SetToolTip(GroupAxis_2, "ポジショナーの種類を選択します")
            ToolTip1.SetToolTip(GroupAxis_3, "ポジショナーの種類を選択します")
        Else
            ' Tooltip
            ToolTip1.SetToolTip(GroupAxis_1, "Choose the positioner type")
            ToolTip1.SetToolTip(GroupAxis_2, "Choose the positioner type")
            ToolTip1.SetToolTip(GroupAxis_3, "Choose the positioner type")
        End If
    End Sub

    ''' <summary>
    ''' Writes each group's choice into its StageType entry, then closes the form.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        '------------------------------------------------------------------------------------------------
        '　機能　: ［OK］ボタンのClickイベント関数
        '　入力　: なし
        '　出力　: なし
        '------------------------------------------------------------------------------------------------

        ' ラジオボタンにあったポジショナータイプをセット
        If (RadioStage_Ax1_0.Checked = True) Then
            ' Each check is a separate If, so the order matters. If no Ax1 radio is checked,
            ' StageType(0) keeps its earlier value. If several were checked, the last matching If
            ' decides, so _3 would win over _0.
            StageType(0) = ptNONE    '　なし
        End If
        If (RadioStage_Ax1_1.Checked = True) Then
            StageType(0) = ptPOSITIONER    '　ポジショナー
        End If
        If (RadioStage_Ax1_2.Checked = True) Then
            StageType(0) = ptROTATOR    '　ローテーター
        End If
        If (RadioStage_Ax1_3.Checked = True) Then
            StageType(0) = ptGONIO    '　ゴニオメータ
        End If
        ' The Ax2 radios write StageType(1) in the same order and with the same rules as the Ax1
        ' radios.
        If (RadioStage_Ax2_0.Checked = True) Then
            StageType(1) = ptNONE    '　なし
        End If
        If (RadioStage_Ax2_1.Checked = True) Then
            StageType(1) = ptPOSITIONER    '　ポジショナー
        End If
        If (RadioStage_Ax2_2.Checked = True) Then
            StageType(1) = ptROTATOR    '　ローテーター
        End If
        If (RadioStage_Ax2_3.Checked = True) Then
            StageType(1) = ptGONIO    '　ゴニオメータ
        End If
        ' The Ax3 radios write StageType(2) in the same order and with the same rules as the Ax1
        ' radios.
        If (RadioStage_Ax3_0.Checked = True) Then
            StageType(2) = ptNONE    '　なし
        End If
        If (RadioStage_Ax3_1.Checked = True) Then
            StageType(2) = ptPOSITIONER    '　ポジショナー
        End If
        If (RadioStage_Ax3_2.Checked = True) Then
            StageType(2) = ptROTATOR    '　ローテーター
        End If
        If (RadioStage_Ax3_3.Checked = True) Then
            StageType(2) = ptGONIO    '　ゴニオメータ
        End If
        ' Closing comes after all three entries are written, so code that reads StageType after
        ' this form closes sees the new choices.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without reading the radios, so any selection made on the form is discarded.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        '------------------------------------------------------------------------------------------------
        '　機能　: ［Cancel］ボタンのClickイベント関数
        '　入力　: なし
        '　出力　: なし
        '------------------------------------------------------------------------------------------------
        Me.Close()
    End Sub
End Class
