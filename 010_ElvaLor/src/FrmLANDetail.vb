' Edits a device's LAN settings and writes them to the device. The settings are the local IP,
' subnet mask, gateway, local port and eight partner IPs, all held in shared variables. Load
' copies the shared values into the boxes, and the Validating handlers check each box as focus
' leaves it. OK copies the boxes back, turns the dotted mask into a prefix length, then configures
' the device in one of two ways. With LAN_Select 1 it calls Set_IP and Set_Port; otherwise it runs
' a port-23 Telnet session of key=value lines, each confirmed by RcvData finding "OK". frmIP and
' frmPort carry the outcome to callers, and Cancel empties them.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class FrmLANDetail
	Inherits System.Windows.Forms.Form
	'---------------------------------------------------------------------
	' 機能：LAN設定後のIPアドレスを返す
	'---------------------------------------------------------------------
	Public frmIP As String '外部IFからアクセスする為に追加(Str型)
	'---------------------------------------------------------------------
	' 機能：LAN設定後のPortを返す
	'---------------------------------------------------------------------
	Public frmPort As String '外部IFからアクセスする為に追加(Str型)
	'-------------------------------------------------------------------------
	' 機能：キャンセルボタンをクリックした場合<br>
	'
	' 返り：なし<br>
	'
	' 備考：<br>
	'-------------------------------------------------------------------------
	Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click

        ' Emptying both fields lets a caller tell a cancel from an OK, because OK fills them with
        ' the entered IP and port.
        frmIP = "" '外部IFからアクセスする為に追加
        frmPort = "" '外部IFからアクセスする為に追加

        Me.Close()
	End Sub
	'-------------------------------------------------------------------------
	' 機能：初期化処理
	'
	' 返り：なし
	'
	' 備考：
	'-------------------------------------------------------------------------
    Private Sub frmLANDetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Indexes the eight partner boxes TextIP(0) to TextIP(7).
        Dim j As Short

        '英語対応
        If Language = False Then
            ' Language False swaps in the English captions; when True only the window title
            ' changes, so the remaining captions come from the form's own design.
            Frame1.Text = "IP Address"
            Frame2.Text = "Subnet mask"
            Frame3.Text = "Default route gateway"
            Frame4.Text = "Port number"
            Label1.Text = "The IP address of the partner host who permits passive_open"
        Else
            Me.Text = "設定変更"
        End If

        '設定値を表示
        TextL_ip.Text = LAN_l_ip
        TextMask.Text = LAN_mask
        TextGwip.Text = LAN_gwip
        TextL_pt.Text = LAN_l_pt

        ' Each box maps one-to-one onto LAN_ip(0..7), and OK writes them back in the same order.
        For j = 0 To 7
            TextIP(j).Text = LAN_ip(j)
        Next j

        ' The returned value is not used here; the call is made only for its effect on
        ' LAN_MAIN_IP.
        Test_Connect(LAN_MAIN_IP) 'データ受信可能なIPが返ってくる

        'EGC対応(v.12.11～)
        If LAN_Select = 1 Then
            '2006/12/01***************************
            'EGCは1台なので最終相手を表示する必要がないから
            Frame5.Visible = False
            '*************************************
            Exit Sub
        Else
            ' Frame5 is hidden only for LAN_Select 1. Its boxes are filled above either way, and
            ' OK copies them back into LAN_ip either way, but only the Telnet branch sends them to
            ' the device.
            Frame5.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' On failure the code jumps to a label. FINISH_NG closes the Telnet session and restores the
    ''' port, flag and delimiter; FINISH_NG2 only resets the cursor and reports the error. The form
    ''' closes only on success, so after a failure the user can edit and press OK again.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Dim wLine As String
        Dim I As Short
        Dim wIndex As Short
        Dim strTmp() As String
        Dim iMask As Short
        Dim Msg As String
        Dim strWk As String
        Dim retsts As Boolean
        Dim wRemortPort As Integer

        ' Set before the blocking device work; the success exit and both error labels each return
        ' it to Default.
        Me.Cursor = Cursors.WaitCursor

        '英語対応
        If Language = True Then
            Label2.Text = "設定中･･･"
        Else
            Label2.Text = "Now setting..."
        End If

        '置き換え
        LAN_l_ip = TextL_ip.Text
        LAN_mask = TextMask.Text
        LAN_gwip = TextGwip.Text
        LAN_l_pt = TextL_pt.Text

        For I = 0 To 7
            LAN_ip(I) = TextIP(I).Text
        Next I

        'MSKをCIDR形式の数字に変換(v.12.11～)
        '---------- ここから ----------
        strTmp = Split(LAN_mask, ".")
        iMask = 0

        For I = 0 To 3
            strWk = strTmp(I)

            Select Case strWk
                Case "255"
                    iMask = iMask + 8
                Case "254"
                    iMask = iMask + 7
                Case "252"
                    iMask = iMask + 6
                Case "248"
                    iMask = iMask + 5
                Case "240"
                    iMask = iMask + 4
                Case "224"
                    iMask = iMask + 3
                Case "192"
                    iMask = iMask + 2
                Case "128"
                    iMask = iMask + 1
                Case "0"
                    iMask = iMask + 0
            End Select
        Next I
        '---------- ここまで ----------


        '外部IFからアクセスする為に追加
        frmIP = LAN_l_ip
        ' Both fields take the new values here, before anything is written to the device, so a
        ' later failure leaves them holding these values.
        frmPort = LAN_l_pt
        'EGC対応(v.12.11～)
        If LAN_Select = 0 Then
            ' Runs only for LAN_Select 0; the result is not checked.
            Test_Connect(LAN_MAIN_IP)
        End If

        'EGC対応(v.12.11～)
        'NE-5Aなら
        If LAN_Select = 1 Then
            '設定
            retsts = Set_IP(LAN_l_ip, LAN_gwip, LAN_mask)

            ' Set_IP signals success with True; on failure FINISH_NG2 is used because no Telnet
            ' state has been changed on this path.
            If retsts = True Then
                System.Windows.Forms.Application.DoEvents()
            Else
                GoTo FINISH_NG2
            End If

            ' Checks the device at its new address before the port is sent. When this returns
            ' False, Set_Port is skipped and control goes on to the success message.
            retsts = Test_Connect(LAN_l_ip)

            If retsts = True Then
                '設定
                retsts = Set_Port(LAN_l_ip, LAN_l_pt)

                If retsts = True Then
                Else
                    GoTo FINISH_NG2
                End If
            End If

        Else
            'Telnet接続
            LANobj.Host = LAN_MAIN_IP

            ' Msg is joined with the failing step in parentheses, e.g. "Setting error (mask)", so
            ' the user sees which command failed before the general error from FINISH_NG.
            If Language = True Then
                Msg = "設定エラー"
            Else
                Msg = "Setting error"
            End If

            ' Stays True for the length of the session; both the success path and FINISH_NG set it
            ' back to False.
            LAN_TelnetFlg = True

            ' The caller's remote port is saved and restored after the session. Port 23 is the
            ' Telnet port, which TextL_pt_Validating refuses as a local port.
            wRemortPort = LAN_RemotePort
            LAN_RemotePort = 23

            '未接続ならコネクト
            If LANobj.IO_Open_State = False Then
                ' PortNum is set only when this handler opens the connection; an already open
                ' connection is used as it is.
                LANobj.PortNum = LAN_RemotePort

                LANobj.SGIOOpen()
                System.Windows.Forms.Application.DoEvents()
                ' Gives the open half a second before IO_Open_State is read again.
                System.Threading.Thread.Sleep(500)

                If LANobj.IO_Open_State = False Then
                    GoTo FINISH_NG
                End If
            End If

            ''送信データに改行・リターンを加えない
            LANobj.IO_WrtAddDelimiter = False

            'LOGIN応答待ち
            'LOGIN文字受信
            'PASS要求送信(設定値でなく、固定)

            'Passwordを出す(LOGIN応答待ち、固定)
            'Log=adminを送る(固定)

            'PASS文字受信
            retsts = Telnet_Connect()

            ' Telnet_Connect and then Telnet_Pass must both succeed, in that order, before any
            ' setting line is sent.
            If retsts = True Then
                'データを読みクリア
                'Log] 文字がくる時までループしてクリア
            Else
                MsgBox(Msg & " (Connect)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            'ここで、母局は自ＩＰを要求してくる
            retsts = Telnet_Pass()

            '要求に対し、OK要求
            If retsts = True Then
            Else
                MsgBox(Msg & " (Password)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            ''m_bytesTotalをクリア
            LAN_bytesTotal = 0

            '送りたいデータをセットする
            wLine = "l_ip=" & LAN_l_ip & vbCrLf

            '送信IO
            LANobj.SGIOWrite(wLine)
            System.Windows.Forms.Application.DoEvents()

            ' Passed to RcvData as the timeout in seconds, so each command waits up to 5 s for its
            ' reply.
            wIndex = 5

            ' True only when the reply contains "OK"; anything else, or silence, ends the session
            ' through FINISH_NG.
            retsts = RcvData(wIndex)
            If retsts = True Then
            Else
                MsgBox(Msg & " (l_ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            ''m_bytesTotalをクリア
            LAN_bytesTotal = 0

            '送りたいデータをセットする
            wLine = "mask=" & CStr(iMask) & vbCrLf

            '送信IO
            LANobj.SGIOWrite(wLine)
            System.Windows.Forms.Application.DoEvents()

            wIndex = 5

            ' The mask goes out as a prefix length, e.g. "mask=24", not in dotted form.
            retsts = RcvData(wIndex)
            If retsts = True Then
            Else
                MsgBox(Msg & " (mask)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            ''m_bytesTotalをクリア

            LAN_bytesTotal = 0

            '送りたいデータをセットする

            wLine = "gwip=" & LAN_gwip & vbCrLf

            '送信IO
            LANobj.SGIOWrite(wLine)
            System.Windows.Forms.Application.DoEvents()

            wIndex = 5

            retsts = RcvData(wIndex)
            If retsts = True Then
            Else
                MsgBox(Msg & " (gwip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            ''m_bytesTotalをクリア
            LAN_bytesTotal = 0

            'NE-5Bscの指定(l_pt)
            '送りたいデータをセットする
            wLine = "l_pt=" & LAN_l_pt & vbCrLf

            '送信IO
            LANobj.SGIOWrite(wLine)
            System.Windows.Forms.Application.DoEvents()

            wIndex = 5

            retsts = RcvData(wIndex)
            If retsts = True Then
            Else
                MsgBox(Msg & " (l_pt)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            'Ｒ（最終相手先）のIP設定(tanki)
            For I = 0 To 7
                ''m_bytesTotalをクリア
                LAN_bytesTotal = 0

                '送りたいデータをセットする
                wLine = "ip0" & (I + 1) & "=" & LAN_ip(I) & vbCrLf

                '送信IO
                LANobj.SGIOWrite(wLine)
                ' Keys run "ip01" to "ip08": I+1 is appended after "ip0", so I = 7 sends "ip08="
                ' followed by LAN_ip(7). LAN_bytesTotal is cleared before each write so the check
                ' sees only this line's reply.
                System.Windows.Forms.Application.DoEvents()

                wIndex = 5

                retsts = RcvData(wIndex)
                If retsts = True Then
                Else
                    MsgBox(Msg & " (ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                    GoTo FINISH_NG
                End If
            Next

            ''m_bytesTotalをクリア
            LAN_bytesTotal = 0

            'Saveデータを送る
            wLine = "save" & vbCrLf

            '送信IO
            LANobj.SGIOWrite(wLine)
            System.Windows.Forms.Application.DoEvents()

            'saveの為、1秒待つ
            System.Threading.Thread.Sleep(1000)
            ' The fixed one-second pause comes before polling, so the save step can take about 1 s
            ' plus RcvData's 5 s.
            System.Windows.Forms.Application.DoEvents()

            wIndex = 5

            retsts = RcvData(wIndex)
            If retsts = True Then
            Else
                MsgBox(Msg & " (save)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo FINISH_NG
            End If

            '切断する
            Call SGClose()

            ' Restoring both the variable and PortNum after SGClose means later opens use the
            ' caller's original port, not 23.
            LAN_RemotePort = wRemortPort
            LANobj.PortNum = LAN_RemotePort

            ''送信データに改行・リターンを加える
            LANobj.IO_WrtAddDelimiter = True

            ' Delimiter and flag are restored in the same way on the FINISH_NG path.
            LAN_TelnetFlg = False

        End If

        Me.Cursor = Cursors.Default

        '英語対応
        If Language = True Then
            Label2.Text = "設定OK"
            MsgBox("設定終了しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Else
            Label2.Text = "Setting OK"
            MsgBox("Finish setting.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If

        ' Only the success path closes the form.
        Me.Close()

        Exit Sub

' Reached from every Telnet step, including a failed open. Every jump here comes after wRemortPort
' was saved, so the restore below puts back the caller's port.
FINISH_NG:
        '切断する
        '2006/11/30
        Call SGClose()

        LAN_RemotePort = wRemortPort
        LANobj.PortNum = LAN_RemotePort

        LAN_TelnetFlg = False

        ''送信データに改行・リターンを加える
        LANobj.IO_WrtAddDelimiter = True

        Me.Cursor = Cursors.Default

        '英語対応
        If Language = True Then
            Label2.Text = "設定NG"
            MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            Label2.Text = "Setting NG"
            MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        Exit Sub

' Reached only from the Set_IP/Set_Port branch; there is no connection state to undo, and the form
' stays open.
FINISH_NG2:

        Me.Cursor = Cursors.Default

        '英語対応
        If Language = True Then
            Label2.Text = "設定NG"
            MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            Label2.Text = "Setting NG"
            MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

    End Sub
    ''' <summary>
    ''' Setting eventArgs.Cancel keeps focus in the box until the gateway passes CheckAddress.
    ''' </summary>
    Private Sub TextGwip_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextGwip.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim TextSnd As String

        TextSnd = TextGwip.Text

        'IPアドレスチェック
        If CheckAddress(TextSnd) = False Then
            '英語対応
            If Language = True Then
                MsgBox("デフォルトルートゲートウェイ　IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("IP address of default route gateway error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TextIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextIP.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' TextIP is a control array; GetIndex maps the sender to its slot 0–7 so one handler
        ' serves all eight boxes.
        Dim Index As Short = TextIP.GetIndex(eventSender)

        'IPアドレスチェック
        If CheckAddress(TextIP(Index).Text) = False Then
            '英語対応
            If Language = True Then
                MsgBox("IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("IP address error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        End If

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TextL_ip_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextL_ip.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim TextSnd As String

        TextSnd = TextL_ip.Text

        'IPアドレスチェック
        If CheckAddress(TextSnd) = False Then
            '英語対応
            If Language = True Then
                MsgBox("IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("IP address error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' The checks below run one after another without exiting, so one bad entry can raise several
    ''' messages. For example, "" fails the empty check and the numeric check, then Val("") = 0
    ''' passes the range check.
    ''' </summary>
    Private Sub TextL_pt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextL_pt.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        '文字列エラー
        If TextL_pt.Text = "" Then
            '英語対応
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Cancel = True
        End If

        '数値じゃない文字列エラー
        If Not IsNumeric(TextL_pt.Text) Then
            '英語対応
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Cancel = True
        End If

        '範囲エラー
        Dim strWk As Double

        ' Val reads the leading number into a Double, so a value past the Short range such as
        ' "70000" is still compared correctly and rejected.
        strWk = Val(TextL_pt.Text)

        If strWk < 0# Or strWk > 65535.0# Then
            '英語対応
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Cancel = True

        End If

        'TELNET(23)はNG
        If strWk = 23.0# Then
            '英語対応
            If Language = True Then
                ' 23 is refused because the OK handler uses that port for its Telnet session.
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Cancel = True

        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub TextMask_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextMask.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim TextSnd As String

        TextSnd = TextMask.Text

        'マスクチェック
        If CheckMask(TextSnd) = False Then
            '英語対応
            If Language = True Then
                MsgBox("サブネットマスクエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Subnet mask error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True

        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Function CheckAddress(ByRef ChkStr As String) As Boolean
        Dim strWk() As String
        Dim I As Short


        ' Starts as True; each failing check sets False and returns at once.
        CheckAddress = True

        '送信フォームに表示
        If ChkStr = "" Then
            CheckAddress = False
            Exit Function
        End If

        strWk = Split(ChkStr, ".")

        '全部入力できない
        If UBound((strWk)) <> 3 Then
            CheckAddress = False
            Exit Function
        End If

        For I = 0 To 3
            '数字ではない
            '数字でない場合False
            If Not IsNumeric(strWk(I)) Then
                CheckAddress = False
                Exit Function
            End If
            '0-255以外
            If Val(strWk(I)) < 0# Or 255.0# < Val(strWk(I)) Then
                CheckAddress = False
                Exit Function
            End If
        Next I
    End Function
    ''' <summary>
    ''' Each of the four parts must exactly match one of nine octet strings, the same list the OK
    ''' handler converts to bit counts. Every accepted part therefore adds a known amount to the
    ''' prefix length.
    ''' </summary>
    Private Function CheckMask(ByRef ChkStr As String) As Boolean
        Dim strWk() As String
        Dim I As Short
        Dim myItem As String

        CheckMask = True

        '送信フォームに表示
        If ChkStr = "" Then
            CheckMask = False
            Exit Function
        End If

        strWk = Split(ChkStr, ".")

        '全部入力できない
        If UBound((strWk)) <> 3 Then
            CheckMask = False
            Exit Function
        End If

        For I = 0 To 3
            myItem = strWk(I)

            Select Case myItem
                Case "255"
                Case "254"
                Case "252"
                Case "248"
                Case "240"
                Case "224"
                Case "192"
                Case "128"
                Case "0"
                Case Else
                    CheckMask = False
                    Exit Function
            End Select
        Next I
    End Function
    ''' <summary>
    ''' Polls every half second until wTime seconds have passed on Timer, so wTime 5 gives about ten
    ''' reads. A False from Telnet_Read ends the wait at once with False. The first read that leaves
    ''' LAN_bytesTotal above zero stops the loop.
    ''' </summary>
    Private Function RcvData(ByRef wTime As Short) As Boolean
        Dim StartTime As Single
        Dim Msgwk As String
        Dim I As Integer

        StartTime = Microsoft.VisualBasic.DateAndTime.Timer

        Do While Microsoft.VisualBasic.DateAndTime.Timer < (StartTime + wTime)

            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            System.Windows.Forms.Application.DoEvents()
            ''読み込み
            If LANobj.Telnet_Read() = False Then
                RcvData = False
                Exit Function
            End If

            '応答があったら終了
            If LAN_bytesTotal > 0 Then
                Exit Do
            End If
        Loop

        ' Also covers a timeout with nothing received.
        If LAN_bytesTotal = 0 Then
            RcvData = False
        Else
            '文字列に変換
            Msgwk = ""

            ' Only the first LAN_bytesTotal bytes of bytReceiveData are turned into text, one
            ' character per byte through Chr.
            For I = 0 To LAN_bytesTotal - 1
                Msgwk = Msgwk & Chr(bytReceiveData(I))
            Next

            'OKがあればTrue
            If InStr(Msgwk, "OK") Then
                ' InStr gives the position of "OK", and any non-zero position counts as True; for
                ' example "l_ip OK" matches at 6.
                RcvData = True
            Else
                RcvData = False
            End If

            ''m_bytesTotalをクリア
            LAN_bytesTotal = 0
        End If
    End Function
End Class
