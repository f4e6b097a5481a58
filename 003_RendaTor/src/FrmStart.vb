''' <summary>
''' Start window: reads /JP, loads the settings, runs the connection test and, once it has passed,
''' opens the control window, the memory switches and the terminal. Saves the settings on close.
''' </summary>
Public Class FrmStart
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonTest As New Button
    Friend WithEvents ButtonControl As New Button
    Friend WithEvents ButtonMemory As New Button
    Friend WithEvents ButtonTerminal As New Button
    Friend WithEvents ButtonEnd As New Button

    Public Sub New()
        Dim Buttons() As Button = {ButtonTest, ButtonControl, ButtonMemory, ButtonTerminal, ButtonEnd}
        Dim Texts() As String = {"Connection Test", "Stage Control", "MemorySwitch", "Terminal", "End"}
        Me.Text = "RendaTor"
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.ClientSize = New Size(220, 250)
        For i As Integer = 0 To Buttons.Length - 1
            Buttons(i).Name = Texts(i).Replace(" ", "")
            Buttons(i).Text = Texts(i)
            Buttons(i).Location = New Point(20, 15 + i * 46)
            Buttons(i).Size = New Size(180, 36)
            Me.Controls.Add(Buttons(i))
        Next
    End Sub

    Private Sub FrmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language = InStr(UCase(Interaction.Command()), "/JP") <> 0
        Load_Settings()
        If Language Then
            ButtonTest.Text = "接続ﾃｽﾄ"
            ButtonControl.Text = "ステージ操作"
            ButtonMemory.Text = "メモリスイッチ"
            ButtonTerminal.Text = "ターミナル"
            ButtonEnd.Text = "終了"
        End If
        Set_Buttons()
    End Sub

    Private Sub FrmStart_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Save_Settings()
    End Sub

    ''' <summary>The device screens need the devices that only a passed connection test creates.</summary>
    Private Sub Set_Buttons()
        ButtonControl.Enabled = std_IsTestable
        ButtonMemory.Enabled = std_IsTestable
        ButtonTerminal.Enabled = std_IsTestable
    End Sub

    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click
        frmTest.ShowDialog()
        Set_Buttons()
    End Sub

    Private Sub ButtonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonControl.Click
        frmMain.ShowDialog()
        frmMain.Dispose()
        Set_Buttons()
    End Sub

    Private Sub ButtonMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemory.Click
        frmMemorySw2.ShowDialog()
        frmMemorySw2.Dispose()
        Set_Buttons()
    End Sub

    Private Sub ButtonTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminal.Click
        TerminalForm.ShowDialog()
        TerminalForm.Dispose()
        ' The terminal's Close stops reads on the connection; later commands need them again.
        IOobj.IO_Read_Stop = False
        IOobj.Msg_Show = True
        Set_Buttons()
    End Sub

    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        Me.Close()
    End Sub

End Class
