''' <summary>
''' A terminal dialog that echoes each line typed into SendText into TemTextBox and writes it out
''' through SGWrite when Enter is pressed. It then polls SGRead in MultiReceive until Rcv_Loop is
''' cleared, appending each non-empty reply up to its first delimiter. MultiReceive pumps UI events
''' with DoEvents, so closing the form or pressing Enter again runs while it loops. Rcv_Loop is the
''' shared stop flag: MultiSend sets it, and a failed send or FormClosing clears it. Timer1 counts
''' ticks into TimCnt only while a reply is awaited.
''' </summary>
Friend Class TerminalForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set on load; cleared on closing or by a failed send, which stops MultiReceive.
	''' </summary>
	Public Rcv_Loop As Boolean
	''' <summary>
	''' Tick count kept by Timer1_Tick; it is zeroed only on load and stops rising at
	''' Short.MaxValue.
	''' </summary>
	Private TimCnt As Short
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Close ends ShowDialog (under Mono a Dispose here leaves the dialog's loop running); its
		' FormClosing stops the read.
		Me.Close()
	End Sub
	
	''' <summary>
	''' The timer starts off until the first send, and Rcv_Loop starts set; when Language is False
	''' the designer's captions are kept and only the tooltip is set.
	''' </summary>
	Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		TimCnt = 0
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
	''' Cancel is read and written back unchanged, so closing is never refused; the active
	''' interface's reader is told to stop before the flags are set.
	''' </summary>
	Private Sub TerminalForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Timer1.Enabled = False
		Select Case InterfaceType
			Case IF_RS232C
				RSobj.IO_Read_Stop = True
				RSobj.Msg_Show = False
			Case IF_LAN
				LANobj.IO_Read_Stop = True
				LANobj.Msg_Show = False
		End Select
		TerminalEnd_Flg = True
		Rcv_Loop = False
		' Rcv_Loop is cleared, whether the close button or the title bar's X closes the form, so
		' that when the close returns into MultiReceive's DoEvents, the loop exits.

        eventArgs.Cancel = Cancel
	End Sub
    ''' <summary>
    ''' Focus goes back to the input box after every resize, so typing can continue without a click.
    ''' </summary>
    Private Sub TerminalForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        SendText.Focus()
    End Sub

    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits sit above the low 16 bits of KeyData, so for example Ctrl+Enter gives
        ' &H20000 \ &H10000 = 2; KeyCode holds only the key, so modified Enter also sends.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Dim Inf As Short
        Dim SendStr As String

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            Inf = 0
            SendStr = SendText.Text

            ' The result is ignored; after a failed send Rcv_Loop is False, so MultiReceive leaves
            ' after one DoEvents.
            MultiSend(Inf, SendStr)

            MultiReceive()

        End If
    End Sub
    ''' <summary>
    ''' The text is echoed before the write, so it appears in the log even when sending fails; a
    ''' failure shows a message box and returns False.
    ''' </summary>
    Public Function MultiSend(ByRef Inf As Short, ByRef SendStr As String) As Boolean
        Try

            '----- Display Terminal window -----
            TemTextBox.Text = TemTextBox.Text & SendStr & vbCrLf
            SendText.Text = ""
            TemTextBox.SelectionStart = Len(TemTextBox.Text)
            TemTextBox.ScrollToCaret()

            '----- 送信処理 -----
            If SGWrite(SendStr) = False Then
                ' Turns a False write into the Catch path, which clears Rcv_Loop.
                Throw New System.Exception
            End If

            '----- 通信タイムアウト監視制御 -----
            Timer1.Enabled = True
            Rcv_Loop = True

        Catch ex As System.Exception
            If Language Then
                ErrMsg = "通信エラーが発生しました。"
                ErrTitle = "送信処理"
            Else
                ErrMsg = "Communication error"
                ErrTitle = "Send"
            End If
            MsgBox(ErrMsg, MsgBoxStyle.Critical, ErrTitle)
            Rcv_Loop = False
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns True once Rcv_Loop is cleared and False as soon as a read fails; an Enter pressed
    ''' during DoEvents runs a nested send and receive inside this loop.
    ''' </summary>
    Public Function MultiReceive() As Boolean
        Dim RetStr As String
        Dim Delim As String
        Dim Chk As Short

        Try

            Do
                ' Runs before the flag check, so a queued close can reach FormClosing, clear
                ' Rcv_Loop, and end the loop on this pass.
                System.Windows.Forms.Application.DoEvents()

                If Not Rcv_Loop Then

                    Exit Do
                End If

                ' Stays empty when InterfaceType matches neither case.
                Delim = ""

                Select Case InterfaceType
                    Case IF_RS232C
                        Delim = RSobj.Delimiter
                        RSobj.Msg_Show = False
                    Case IF_LAN
                        Delim = LANobj.Delimiter
                        LANobj.Msg_Show = False
                End Select

                RetStr = ""

                If SGRead(RetStr, 0, False) Then
                    Chk = 0
                Else
                    Chk = -1
                End If

                If Chk <> 0 Then
                    Throw New System.Exception
                End If

                ' With a reply "OK" & vbCrLf & "x" and a vbCrLf delimiter, InStr gives 3 and
                ' Mid(RetStr, 1, 2) shows "OK"; any text after the delimiter is dropped.
                If RetStr <> "" Then
                    ' 文字列中のデリミタを探す
                    Chk = InStr(RetStr, Delim)

                    ' 文字列中にデリミタがない場合
                    If Chk = 0 Then
                        ' 表示バッファに入力バッファをそのまま表示
                        TemTextBox.Text = TemTextBox.Text & RetStr & vbCrLf
                    Else
                        ' 文字列中にデリミタがある場合

                        ' 入力バッファからデリミタまでを表示
                        TemTextBox.Text = TemTextBox.Text & Mid(RetStr, 1, Chk - 1) & vbCrLf
                    End If

                    ' 入力バッファクリア
                    RetStr = ""
                    ' Moves the caret to the end and scrolls, so the newest line stays visible.
                    TemTextBox.SelectionStart = Len(TemTextBox.Text)
                    TemTextBox.ScrollToCaret()

                    '----- 通信タイムアウト監視制御(解除) -----
                    Timer1.Enabled = False
                End If

                '----- 通信タイムアウト判定 -----
                If (Comm_Timeout) And (Timer1.Enabled) Then
                    If TimCnt >= Comm_Timeout Then
                    End If
                End If
            Loop While Rcv_Loop

        Catch ex As System.Exception
            ' Rcv_Loop is left as it was, and the caller ignores this result.
            Return False
        End Try

        Return True
    End Function
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' The cap keeps the Short increment from overflowing during a long wait.
        If TimCnt < Short.MaxValue Then
            TimCnt += 1I
        End If
    End Sub
End Class
