' Runs an interactive terminal over IOobj. Each line typed into SendText and confirmed with Enter
' is echoed to TemTextBox and written out, then MultiReceive polls for replies and appends them.
' The receive loop calls DoEvents, so further Enter presses and the close button are handled while
' it runs. Rcv_Loop is the shared stop flag, cleared by the close button, by form closing or by a
' send error, and Looping keeps a second loop from starting. Timer1 counts ticks in TimCnt from a
' send until a reply arrives.
Partial Friend Class TerminalForm
	Inherits System.Windows.Forms.Form
	Public Rcv_Loop As Boolean
	Private TimCnt As Short
	Private Looping As Boolean
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Timer1.Enabled = False
        IOobj.IO_Read_Stop = True
        IOobj.Msg_Show = False
        ' Clearing Rcv_Loop makes a running MultiReceive leave its loop at the next check, once
        ' DoEvents returns.
        Rcv_Loop = False
		Me.Close()
	End Sub
	
	Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		TimCnt = 0
		Timer1.Enabled = False '//All timer stop
		
		' Must be true before the first Enter, or MultiReceive exits at once.
		Rcv_Loop = True
		Looping = False

        If Language = True Then
            '//Japanese
            Me.Text = "ターミナル"
            Label1.Text = "送信文字列"
            Command1.Text = "閉じる"
            ToolTip1.SetToolTip(SendText, "送信文字列を入力")
        Else
            ToolTip1.SetToolTip(SendText, "Input send characters")
        End If

		SendText.Focus()

	End Sub
	
	Private Sub TerminalForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' This covers closing by any route other than Command1, so the receive loop stops polling
		' once the form is closing.
		Rcv_Loop = False
	End Sub
	
	Private Sub TerminalForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		SendText.Focus()
	End Sub
	
    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
        If eventArgs.KeyCode = Keys.Enter Then
            ' The parentheses pass a copy of the text, so ByRef copy-back into SendText.Text
            ' cannot undo the clearing done inside MultiSend.
            MultiSend(0, (SendText.Text))
            ' Looping is true while MultiReceive runs, so later sends reuse that loop instead of
            ' nesting a second one inside DoEvents.
            If Looping = False Then
                MultiReceive()
            End If
        End If
    End Sub
	
	Public Function MultiSend(ByRef Inf As Short, ByRef SendStr As String) As Boolean

        Try
            TemTextBox.Text = TemTextBox.Text & SendStr & vbCrLf
            SendText.Text = ""
            TemTextBox.SelectionStart = Len(TemTextBox.Text)
            TemTextBox.ScrollToCaret()

            IOobj.SGIOWrite2(SendStr) '//Send

            ' Timer1 runs from here until MultiReceive sees a reply, so TimCnt counts the ticks
            ' spent waiting.
            Timer1.Enabled = True '//timer start
        Catch ex As Exception
            Dim Message As String
            Dim Caption As String
            If Language = True Then
                Message = "通信エラーが発生しました。"
                Caption = "送信処理"
            Else
                Message = "Communication error"
                Caption = "Send"
            End If
            MsgBox(Message, MsgBoxStyle.Critical, Caption)
            ' A failed write also ends any running receive loop.
            Rcv_Loop = False
            Timer1.Enabled = False
            Return False
        End Try

        Return True

    End Function
	
	Public Function MultiReceive() As Boolean
        Try

            Do
                Looping = True
                ' This DoEvents call is what lets Enter presses and Command1 clicks run while the
                ' loop is active.
                System.Windows.Forms.Application.DoEvents()
                If Rcv_Loop = False Then Exit Do 'ruden exit

                IOobj.Msg_Show = False

                Dim strRecive As String = ""

                IOobj.SGIORead2(strRecive, True)

                ' An empty string means nothing was read on this pass.
                If strRecive <> "" Then
                    TemTextBox.Text = TemTextBox.Text & strRecive & vbCrLf
                    strRecive = ""

                    TemTextBox.SelectionStart = Len(TemTextBox.Text)
                    TemTextBox.ScrollToCaret()

                    Timer1.Enabled = False '//timer stop
                End If

                If IOobj.TimeOut <> 0 And Timer1.Enabled = True Then
                    If TimCnt > IOobj.TimeOut Then
                        'You can timeout handling 
                    End If
                End If

                System.Windows.Forms.Application.DoEvents()
            Loop While Rcv_Loop

        Catch ex As Exception
            MultiReceive = False
            Exit Function
        Finally
            ' Finally runs on normal exit and after the Catch's Exit Function, so a later Enter
            ' can start a fresh loop and the IOobj flags changed by Command1 and by this loop are
            ' restored.
            Looping = False
            IOobj.IO_Read_Stop = False
            IOobj.Msg_Show = True
        End Try
		MultiReceive = True
	End Function
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' The cap keeps the Short from overflowing past 32767 if no reply ever stops the timer.
		If TimCnt < Short.MaxValue Then TimCnt = TimCnt + 1
	End Sub
End Class
