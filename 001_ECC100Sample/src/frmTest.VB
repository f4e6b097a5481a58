Option Strict Off
Option Explicit On
Partial Friend Class frmTest
    Inherits System.Windows.Forms.Form
    Private Sub frmTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Language = True Then 'True Japanese Folse English
            Me.Text = "接続ﾃｽﾄ"
            TestCommand.Text = "接続"
            ButtonDisconnect.Text = "切断"
            Frame1.Text = "結果"
        End If
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False
    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
    Private Sub TestCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestCommand.Click
        Dim io_status As Boolean
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = True
        ProgressBar.Value = 1
        io_status = ECCObj.SGIOOpen			' The value of std_IsTestable is confirmed here.
        If io_status = False Then
            ECCObj.SGIOClose()
        End If
        std_IsTestable = io_status
        ProgressBar.Value = 10
        ProgressBar.Visible = False

        If io_status = True Then
            OKPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If
    End Sub
    Private Sub ButtonDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisconnect.Click
        Dim io_status As Boolean
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False
        std_IsTestable = False
        io_status = True
        If ECCObj.IO_Open_State Then
            io_status = ECCObj.SGIOClose
        End If

        If io_status = True Then
            OFFPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If
    End Sub

End Class
