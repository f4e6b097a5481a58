' Provides a terminal dialog in which each line typed into SendText and confirmed with Enter is
' echoed into TemTextBox, written out with SGWrite, and then followed by MultiReceive.
' MultiReceive polls SGRead inside a DoEvents loop and appends each reply, cut at the active
' interface's delimiter. The shared Rcv_Loop flag controls that loop: Load sets it, and a send
' error or the form's closing clears it. Closing also stops reading on RSobj (interface 1) or
' LANobj (interface 3) and sets TerminalEnd_Flg.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Net.Sockets

Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    Public Rcv_Loop As Boolean
    Dim TimCnt As Short

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()      ' frmStart disposes the dialog once it has returned (Dispose here leaves its modal loop running under Mono)

        Exit Sub

    End Sub

    Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        TimCnt = 0

        'Receive Status

        Timer1.Enabled = False
        ' Must be True before the first Enter, or MultiReceive returns at once without polling.
        Rcv_Loop = True

        ' Only the Japanese branch replaces captions; otherwise the designer's texts stay and just
        ' the tooltip is set.
        If Language = True Then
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

        Dim Cancel As Boolean = eventArgs.Cancel
        Timer1.Enabled = False

        If Interface_Renamed = 1 Then
            RSobj.IO_Read_Stop = True
            RSobj.Msg_Show = False
        ElseIf Interface_Renamed = 3 Then
            LANobj.IO_Read_Stop = True
            LANobj.Msg_Show = False
        End If

        TerminalEnd_Flg = True

        ' Clearing the flag ends a running MultiReceive loop on its next pass.
        Rcv_Loop = False

        ' Writes back the value read on entry, so this handler never cancels the close.
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub TerminalForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        SendText.Focus()

    End Sub

    '7.0.4.3 KeyDownに変更
    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode

        ' Key code 13 is Enter; other keys just edit SendText.
        If KeyCode = 13 Then

            ' The parentheses pass SendText.Text as an expression, so the ByRef parameter receives
            ' a temporary copy rather than the property.
            MultiSend(0, (SendText.Text))
            MultiReceive()

        End If

    End Sub

    Public Function MultiSend(ByRef Inf As Short, ByRef SendStr As String) As Boolean
        On Error GoTo EndSection
    
        '送信データをテキストボックスに表示
        TemTextBox.Text = TemTextBox.Text & SendStr & vbCrLf

        SendText.Text = ""

        TemTextBox.SelectionStart = Len(TemTextBox.Text)
        TemTextBox.ScrollToCaret()

        Call SGWrite(SendStr)

        ' Starts Timer1 counting TimCnt until MultiReceive sees a reply and disables it again.
        Timer1.Enabled = True

        MultiSend = True

        Exit Function
EndSection:

        If Language = True Then
            ErrMsg = "通信エラーが発生しました。"
            ErrTitle = "送信処理"
        Else
            ErrMsg = "Communication error"
            ErrTitle = "Send"
        End If

        MsgBox(ErrMsg, MsgBoxStyle.Critical, ErrTitle)

        ' With the flag cleared, the MultiReceive call that follows in SendText_KeyDown skips its
        ' loop and returns True.
        Rcv_Loop = False

        MultiSend = False

    End Function

    Public Function MultiReceive() As Boolean
        ' Any runtime error inside the loop ends polling and returns False, leaving Rcv_Loop
        ' unchanged.
        On Error GoTo EndSection

        Dim TerminatorDelimiter As String

        MultiReceive = True                                                          'Return Value

        ' Runs until Rcv_Loop is cleared by the form's closing or a send error. DoEvents keeps the
        ' form responsive, so keys and clicks are handled inside this loop.
        Do While Rcv_Loop = True
            System.Windows.Forms.Application.DoEvents()
            ' The End click or the title bar's X may have cleared the flag and disposed the form during
            ' DoEvents, so leave before touching any control.
            If Rcv_Loop = False Then Exit Function

            ' Re-read on each pass, so the current delimiter of RSobj or LANobj is used.
            TerminatorDelimiter = ""
            If Interface_Renamed = 1 Then
                TerminatorDelimiter = RSobj.Delimiter
                RSobj.Msg_Show = False
            ElseIf Interface_Renamed = 3 Then
                TerminatorDelimiter = LANobj.Delimiter
                LANobj.Msg_Show = False
            End If

            Dim tSt As String = ""
            Dim tlen As Short = 0, tRet As Boolean = False
            If SGRead(tSt, tlen, tRet) = True Then
                Dim TPos As Short = 0
                If tSt <> "" Then
                    '文字列の先頭からNULLデリミタのみ、ターミネータデリミタ含む場合の２パターン

                    TPos = InStr(tSt, TerminatorDelimiter)
                    ' InStr returns 0 when the delimiter is absent, and False converts to 0, so
                    ' the whole chunk is shown. For example, "ABC" followed by the delimiter gives
                    ' TPos 4 and Mid(tSt, 1, 3) = "ABC".
                    If TPos = False Then
                        TemTextBox.Text = TemTextBox.Text & tSt & vbCrLf
                    Else
                        TemTextBox.Text = TemTextBox.Text & Mid(tSt, 1, TPos - 1) & vbCrLf
                    End If

                    tSt = ""
                    TemTextBox.SelectionStart = Len(TemTextBox.Text)
                    TemTextBox.ScrollToCaret()
                    ' A reply has arrived, so the tick count begun by MultiSend stops.
                    Timer1.Enabled = False
                End If
            End If

            'Sub Timer1の代わりにタイムアウト判定
            If Comm_Timeout <> 0 And Timer1.Enabled = True Then
                If TimCnt > Comm_Timeout Then
                End If
            End If

        Loop

        Exit Function

EndSection:

        MultiReceive = False

    End Function

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        ' Runs only while Timer1 is enabled, from a send until data is received.
        TimCnt = TimCnt + 1

    End Sub

End Class
