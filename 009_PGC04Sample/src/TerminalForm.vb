' Runs a terminal dialog. Each line typed and sent with Enter is echoed into TemTextBox and
' written through SGWrite. The reply is then polled with SGRead in a DoEvents loop, and the text
' before the delimiter is appended as a new transcript line. Interface_Renamed chooses whether
' RSobj or LANobj supplies the delimiter and message flags. Rcv_Loop is set at Load and cleared by
' closing or a send error, which ends polling. Timer1 counts ticks into TimCnt only between a send
' and the next reply.
Option Strict Off
Option Explicit On
Friend Class TerminalForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Public so the polling loop can be ended from outside as well as from FormClosing and
	''' MultiSend's error path.
	''' </summary>
	Public Rcv_Loop As Boolean
	
	''' <summary>
	''' Reset only at Load, so ticks keep adding up across successive sends.
	''' </summary>
	Dim TimCnt As Short

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close() ' Mono's ShowDialog never returns once the dialog disposes itself
    End Sub

    Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        TimCnt = 0
        ' The timer stays off until a send succeeds, so no ticks are counted before anything is
        ' awaited.
        Timer1.Enabled = False
        Rcv_Loop = True
        If Language Then
            Me.Text = "ターミナル"
            Label1.Text = "送信文字列"
            Command1.Text = "閉じる"
            ToolTip1.SetToolTip(SendText, "送信文字列を入力")
        Else
            ToolTip1.SetToolTip(SendText, "Input send characters")
        End If
        SendText.Focus()
    End Sub

    ''' <summary>
    ''' Stops the read on the active link (1 is serial, 3 is network) before ending the polling
    ''' loop, whether Close or the title bar's X closes the form.
    ''' </summary>
    Private Sub TerminalForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The incoming Cancel value is written back unchanged at the end, so this handler never
        ' vetoes the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Timer1.Enabled = False
        Select Case Interface_Renamed
            Case 1
                RSobj.IO_Read_Stop = True
                RSobj.Msg_Show = False
            Case 3
                LANobj.IO_Read_Stop = True
                LANobj.Msg_Show = False
        End Select
        TerminalEnd_Flg = True
        ' MultiReceive checks this after each DoEvents, so clearing it ends its loop.
        Rcv_Loop = False
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub TerminalForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        SendText.Focus()
    End Sub

    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' MultiReceive returns only when Rcv_Loop is cleared or a read fails; later keystrokes
            ' are handled through its DoEvents.
            MultiSend(0, (SendText.Text))
            MultiReceive()
        End If
    End Sub

    Function MultiSend(ByRef Inf As Short, ByRef SendStr As String) As Boolean
        On Error GoTo L0

        ' The sent text is echoed before it is written. The input box is cleared, and the caret
        ' moves to the end so the transcript shows the newest line.
        TemTextBox.Text = TemTextBox.Text & SendStr & vbCrLf
        SendText.Text = ""
        TemTextBox.SelectionStart = Len(TemTextBox.Text)
        TemTextBox.ScrollToCaret()
        ' If SGWrite raises an error, control jumps to L0, and the timer is not started.
        SGWrite(SendStr)
        Timer1.Enabled = True
        Return True
L0:
        If Language = True Then
            ErrMsg = "通信エラーが発生しました。"
            ErrTitle = "送信処理"
        Else
            ErrMsg = "Communication error"
            ErrTitle = "Send"
        End If
        MsgBox((ErrMsg), MsgBoxStyle.Critical, (ErrTitle))
        ' A following MultiReceive call then exits on its first check after DoEvents and returns
        ' True.
        Rcv_Loop = False
        Return False
    End Function

    ''' <summary>
    ''' Returns True when polling ends through Rcv_Loop, False when SGRead fails or times out (0) or an
    ''' error is raised.
    ''' </summary>
    Function MultiReceive() As Boolean
        On Error GoTo L1
        Dim Dlm As String
        Dim RecStr As String
        Dim EndPos As Short
        Dim RetFlg As Short
        Dim ShowTimeout As Boolean
        ' The default result is True, so leaving through the Rcv_Loop check reports True.
        MultiReceive = True

        Do While True
            System.Windows.Forms.Application.DoEvents()
            If Rcv_Loop = False Then Exit Function

            ' The delimiter is re-read on every pass from the active link; any Interface_Renamed
            ' value other than 1 or 3 leaves it empty.
            Dlm = ""
            Select Case Interface_Renamed
                Case 1
                    Dlm = RSobj.Delimiter
                    RSobj.Msg_Show = False
                Case 3
                    Dlm = LANobj.Delimiter
                    LANobj.Msg_Show = False
            End Select

            RecStr = ""
            RetFlg = SGRead(RecStr, 0, ShowTimeout)
            If RetFlg = 0 Then GoTo L1
            If RecStr <> "" Then
                ' Example: with RecStr "OK" & vbCrLf and Dlm vbCrLf, EndPos is 3 and "OK" is
                ' appended. Without the delimiter, the whole string is appended.
                EndPos = (InStr(RecStr, Dlm))
                If EndPos = 0 Then
                    TemTextBox.Text = TemTextBox.Text & RecStr & vbCrLf
                Else
                    TemTextBox.Text = TemTextBox.Text & Mid(RecStr, 1, EndPos - 1) & vbCrLf
                End If
                RecStr = ""
                TemTextBox.SelectionStart = Len(TemTextBox.Text)
                TemTextBox.ScrollToCaret()
                ' Any reply stops the tick counting started by MultiSend.
                Timer1.Enabled = False
            End If

            'タイムアウトチェック
            If Comm_Timeout <> 0 And Timer1.Enabled = True Then
                If TimCnt > Comm_Timeout Then
                End If
            End If
        Loop
        Exit Function
L1:
        MultiReceive = False
    End Function

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' Called once per Timer1 interval while the timer is enabled.
        TimCnt = TimCnt + 1
    End Sub
End Class
