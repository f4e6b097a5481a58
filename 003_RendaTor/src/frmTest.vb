' Runs a connection-test form: the Test button runs a connection check with the progress bar and,
' on success, builds one IAxis per device index, while the Disconnect button closes the I/O
' object. Both handlers write the shared values IOobj, DevCtl, CtlNum and std_IsTestable. Each
' handler first hides the OK, NG and OFF pictures, then shows one to report the outcome.
Option Strict On
Friend Class frmTest
    '*************************************************************************************
    '* frmTest - Form
    '*************************************************************************************


    Private Sub frmTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' When Language is True, the captions are replaced with alternate-language text; otherwise
        ' the designer captions stay.
        If Language = True Then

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

        Dim ret_State As Boolean

        Try

            OKPicture.Visible = False
            NGPicture.Visible = False
            OFFPicture.Visible = False
            ProgressBar.Visible = True

            ProgressBar.Value = 1
            ' The check's Boolean result decides everything below; on False the I/O object is
            ' closed and the Finally block still shows NG.
            ret_State = std_ConnectTest2(IOobj, ProgressBar)
            'Communication check
            If ret_State = False Then
                IOobj.SGIOClose()
                Exit Sub
            End If

            If Dev_Num > 0 Then

                ' ReDim gives indices 0 to Dev_Num, so Dev_Num = 3 makes four IAxis objects, and
                ' CtlNum(0..2) becomes 1..3.
                ReDim DevCtl(Dev_Num)
                For Ns = 0 To Dev_Num

                    DevCtl(Ns) = New IAxis

                    DevCtl(Ns).DevNumber = Ns

                    If Ns < Dev_Num Then
                        CtlNum(Ns) = Ns + 1
                    End If

                Next

            Else
                ret_State = False
                ' A zero or negative device count is treated as a failure: the throw routes to the
                ' error message, and Finally shows NG.
                Throw New Exception
            End If

        Catch ex As Exception

            MessageBox.Show("Communication is not possible.",
                            "Connection Test", MessageBoxButtons.OK,
                            MessageBoxIcon.Error)

        Finally

            ' Finally runs on every path, so the shared flag always matches the picture shown.
            std_IsTestable = ret_State

            ProgressBar.Value = 10
            If ret_State Then
                OKPicture.Visible = True
            Else
                NGPicture.Visible = True
            End If
            ProgressBar.Visible = False
        End Try

        '----------------------------------------------------------------------
    End Sub


    Private Sub ButtonDisconnect_Click(sender As Object, e As EventArgs) Handles ButtonDisconnect.Click
        Dim ret_State As Boolean
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False

        std_IsTestable = False

        If IOobj IsNot Nothing Then
            If IOobj.IO_Open_State Then
                ret_State = IOobj.SGIOClose()
                IOobj.IO_Read_DoEvents = True
            End If
        End If

        ' ret_State stays False when IOobj is Nothing or not open, so NG is shown instead of OFF.
        If ret_State Then
            OFFPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If

    End Sub
End Class
'*************************************************************************************
'* frmTest - Form END
'*************************************************************************************
