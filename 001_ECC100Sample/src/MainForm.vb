''' <summary>
''' Start window: opens the stage, stop-confirmation and connection-test dialogs and the axis control
''' window (its default instance, which ECC_Class also reaches), and closes the device on exit.
''' </summary>
Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonStage As New Button
    Friend WithEvents ButtonComm As New Button
    Friend WithEvents ButtonTest As New Button
    Friend WithEvents ButtonControl As New Button
    Friend WithEvents ButtonEnd As New Button

    Public Sub New()
        Dim buttons() As Button = {ButtonStage, ButtonComm, ButtonTest, ButtonControl, ButtonEnd}
        Dim texts() As String = If(Language, {"ポジショナー選択", "通信設定", "接続テスト", "軸制御", "終了"},
                                   {"Positioner", "Communication Properties", "Communications Test", "Positioner Control", "End"})
        For i As Integer = 0 To buttons.Length - 1
            buttons(i).SetBounds(12, 12 + i * 36, 200, 30)
            buttons(i).Text = texts(i)
            Controls.Add(buttons(i))
        Next
        Text = My.Application.Info.Title
        ClientSize = New Size(224, 12 + buttons.Length * 36)
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub ShowDialogOf(dialog As Form)
        dialog.ShowDialog(Me)
        dialog.Dispose()
    End Sub

    Private Sub ButtonStage_Click(sender As Object, e As EventArgs) Handles ButtonStage.Click
        ShowDialogOf(New frmStage)
    End Sub

    Private Sub ButtonComm_Click(sender As Object, e As EventArgs) Handles ButtonComm.Click
        ShowDialogOf(New CommDialog)
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        ShowDialogOf(New frmTest)
    End Sub

    Private Sub ButtonControl_Click(sender As Object, e As EventArgs) Handles ButtonControl.Click
        If AxisCtl_Flg Then AxisCtlForm.Activate() Else AxisCtlForm.Show()
    End Sub

    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonEnd.Click
        Close()
    End Sub

    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ECCObj.IO_Open_State Then ECCObj.SGIOClose()
    End Sub
End Class
