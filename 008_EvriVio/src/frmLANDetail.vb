' Dialog for editing the unit's LAN settings: its own IP address, subnet mask, gateway, port and
' eight partner host addresses, all kept in shared LAN_* variables. Load copies those variables
' into the text boxes, and each box's Validating handler checks the entry before focus can leave
' it. OK writes the boxes back to the variables and sends the settings to the device. When
' LAN_Select is 1 it uses Set_IP and Set_Port; otherwise it opens a Telnet session through LANobj
' and sends one command per setting, each confirmed by RcvData. The caller reads the chosen
' address and port through frmIP and frmPort.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmLANDetail
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by the caller after the dialog closes. OK sets this to the new local IP before
    ''' contacting the device, so it holds that value even if sending fails; Cancel clears it to an
    ''' empty string.
    ''' </summary>
    Public frmIP As String
    Public frmPort As String

    ''' <summary>
    ''' Used only when Language is True. Reapplies each font with GDI character set 128 so the
    ''' Japanese captions render, first on the form and then on every direct child control.
    ''' </summary>
    Private Sub Set_Fontvalue()

        ' A control whose font cannot be changed is skipped, and the loop carries on.
        On Error Resume Next

        Dim Btn As System.Windows.Forms.Control

        Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)

        For Each Btn In Me.Controls
            Btn.Font = VB6.FontChangeGdiCharSet(Btn.Font, 128)
        Next Btn

    End Sub

    ''' <summary>
    ''' Cancel leaves the LAN_* variables unchanged. Only frmIP and frmPort are blanked, so the
    ''' caller sees both as empty.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        'キャンセルボタン押下

        ' frmNetwork にIPｱﾄﾞﾚｽ、ﾎﾟｰﾄ番号が空で返るように設定する
        frmIP = ""
        frmPort = ""

        ' FORMのBOX画面を閉じる
        Me.Close()

    End Sub

    Private Sub frmLANDetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim iCnt As Short
        Dim FlgFree As Boolean

        ' English captions are set here. In the Japanese branch only the title changes, so the
        ' other captions come from the form's design-time text.
        If Language = False Then
            Frame1.Text = "IP Address"
            Frame2.Text = "Subnet mask"
            Frame3.Text = "Default route gateway"
            Frame4.Text = "Port number"
            Label1.Text = "The IP address of the partner host who permits passive_open"
        Else
            Me.Text = "設定変更"
        End If

        If Language = True Then Set_Fontvalue()

        '現在の設定を表示
        TextL_ip.Text = LAN_l_ip
        TextMask.Text = LAN_mask
        TextGwip.Text = LAN_gwip
        TextL_pt.Text = LAN_l_pt

        For iCnt = 0 To 7
            TextIP(iCnt).Text = LAN_ip(iCnt)
        Next

        ' 起動時LAN接続チェック 
        FlgFree = Test_Connect(LAN_MAIN_IP)

        ' In mode 1, OK sends only the local address, mask, gateway and port and never the eight
        ' TextIP entries, so Frame5 is hidden.
        If LAN_Select = 1 Then
            'デジバレ切換え時の変更モードはIPボードのみ(2002.11.21)
            Frame5.Visible = False
        Else
            Frame5.Visible = True
        End If

    End Sub


    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Dim ret As Boolean
        Dim counter As Short
        Dim Radix As Short
        Dim Flg_Tel_Ret As Boolean
        Dim strError_Telnet As String
        Dim Temp_Port As Integer
        Dim subedit As String
        Dim strlan As String

        Dim ary() As String

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If Language = True Then
            Label2.Text = "設定中･･･"
        Else
            Label2.Text = "Now setting..."
        End If

        ' The shared variables are overwritten before any device call. A later failure therefore
        ' still leaves the new values in LAN_* for the rest of the program.
        LAN_l_ip = TextL_ip.Text
        LAN_mask = TextMask.Text
        LAN_gwip = TextGwip.Text
        LAN_l_pt = TextL_pt.Text

        For counter = 0 To 7
            LAN_ip(counter) = TextIP(counter).Text
        Next

        'ｻﾌﾞﾈｯﾄﾏｽｸをﾋﾞｯﾄに変換
        ary = Split(LAN_mask, ".")
        Radix = 0
        For counter = 0 To 3
            subedit = ary(counter)
            If subedit = "255" Then
                Radix = Radix + 8
            ElseIf subedit = "254" Then
                Radix = Radix + 7
            ElseIf subedit = "252" Then
                Radix = Radix + 6
            ElseIf subedit = "248" Then
                Radix = Radix + 5
            ElseIf subedit = "240" Then
                Radix = Radix + 4
            ElseIf subedit = "224" Then
                Radix = Radix + 3
            ElseIf subedit = "192" Then
                Radix = Radix + 2
            ElseIf subedit = "128" Then
                Radix = Radix + 1
            ElseIf subedit = "0" Then
                Radix = Radix + 0
            End If
        Next

        ' 起動時LAN接続チェック 
        frmIP = LAN_l_ip
        frmPort = LAN_l_pt

        If LAN_Select = 0 Then
            ret = Test_Connect(LAN_MAIN_IP)
        End If

        ' Mode 1 configures the device directly. If Set_IP fails, SubSetErr is used, which has no
        ' Telnet state to restore. Set_Port runs only if Test_Connect succeeds on the new address.
        ' When that test fails, the code falls through to the success message.
        If LAN_Select = 1 Then
            ret = Set_IP(LAN_l_ip, LAN_gwip, LAN_mask)
            If ret = False Then GoTo SubSetErr

            System.Windows.Forms.Application.DoEvents()

            ret = Test_Connect(LAN_l_ip)
            If ret = True Then
                ret = Set_Port(LAN_l_ip, LAN_l_pt)
                If ret = False Then GoTo SubSetErr
            End If
        Else
            ' The Telnet path always targets LAN_MAIN_IP, even though the new local address has
            ' already been taken from the form.
            LANobj.Host = LAN_MAIN_IP

            If Language = True Then
                strError_Telnet = "設定エラー"
            Else
                strError_Telnet = "Setting error"
            End If

            LAN_TelnetFlg = True

            ' The normal remote port is saved and the port is switched to 23 for the session. Both
            ' the success exit and SubEnd0 restore it.
            Temp_Port = LAN_RemotePort
            LAN_RemotePort = 23

            ' The connection is opened only if it is not already open. After a 500 ms pause, a
            ' connection that is still closed aborts through SubEnd0 before any command is sent.
            If LANobj.IO_Open_State = False Then
                LANobj.PortNum = LAN_RemotePort
                LANobj.SGIOOpen()
                System.Windows.Forms.Application.DoEvents()
                Sleep(500)

                If LANobj.IO_Open_State = False Then GoTo SubEnd0
            End If

            ' Automatic delimiters are turned off because every command below already ends in
            ' vbCrLf. Both exits turn them back on.
            LANobj.IO_WrtAddDelimiter = False

            ret = Telnet_Connect()
            If ret = False Then
                MsgBox(strError_Telnet & " (Connect)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If
            ret = Telnet_Pass()
            If ret = False Then
                MsgBox(strError_Telnet & " (Password)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If

            ' Clearing the byte count before each command lets RcvData's wait see only the reply
            ' to that command. Without it, bytes left from the last reply would end the wait at
            ' once.
            LAN_bytesTotal = 0

            'コマンド発行
            strlan = "l_ip=" & LAN_l_ip & vbCrLf
            LANobj.SGIOWrite(strlan)
            System.Windows.Forms.Application.DoEvents()

            ' Every command has up to 5 seconds to return a reply containing "OK". If it does not,
            ' the rest of the sequence is skipped and the device keeps the values it already
            ' accepted.
            Flg_Tel_Ret = RcvData(5)
            If Flg_Tel_Ret = False Then
                MsgBox(strError_Telnet & " (l_ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If

            LAN_bytesTotal = 0

            'コマンド発行
            strlan = "mask=" & CStr(Radix) & vbCrLf
            LANobj.SGIOWrite(strlan)

            System.Windows.Forms.Application.DoEvents()
            Flg_Tel_Ret = RcvData(5)
            If Flg_Tel_Ret = False Then
                MsgBox(strError_Telnet & " (mask)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If

            LAN_bytesTotal = 0

            'コマンド発行
            strlan = "gwip=" & LAN_gwip & vbCrLf
            LANobj.SGIOWrite(strlan)

            System.Windows.Forms.Application.DoEvents()
            Flg_Tel_Ret = RcvData(5)
            If Flg_Tel_Ret = False Then
                MsgBox(strError_Telnet & " (gwip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If

            LAN_bytesTotal = 0

            'コマンド発行
            strlan = "l_pt=" & LAN_l_pt & vbCrLf
            LANobj.SGIOWrite(strlan)

            System.Windows.Forms.Application.DoEvents()
            Flg_Tel_Ret = RcvData(5)
            If Flg_Tel_Ret = False Then
                MsgBox(strError_Telnet & " (l_pt)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If

            ' Because + binds tighter than &, counter + 1 is computed first. Counter 0 sends
            ' "ip01=" followed by LAN_ip(0), and counter 7 sends "ip08=".
            For counter = 0 To 7
                LAN_bytesTotal = 0

                'コマンド発行
                strlan = "ip0" & counter + 1 & "=" & LAN_ip(counter) & vbCrLf
                LANobj.SGIOWrite(strlan)

                System.Windows.Forms.Application.DoEvents()
                Flg_Tel_Ret = RcvData(5)
                If Flg_Tel_Ret = False Then
                    MsgBox(strError_Telnet & " (ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                    GoTo SubEnd0
                End If
            Next

            LAN_bytesTotal = 0

            'コマンド発行
            strlan = "save" & vbCrLf
            LANobj.SGIOWrite(strlan)
            System.Windows.Forms.Application.DoEvents()
            ' Waits an extra second after "save" before polling for the reply. RcvData's 5-second
            ' limit starts only after this pause.
            Sleep(1000)

            System.Windows.Forms.Application.DoEvents()
            Flg_Tel_Ret = RcvData(5)
            If Flg_Tel_Ret = False Then
                MsgBox(strError_Telnet & " (save)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo SubEnd0
            End If

            ' On success the session is closed and the port, delimiter and Telnet flag are
            ' restored, mirroring SubEnd0, before the form closes.
            SGClose()

            LAN_RemotePort = Temp_Port
            LANobj.PortNum = LAN_RemotePort

            LANobj.IO_WrtAddDelimiter = True

            LAN_TelnetFlg = False

            Me.Cursor = System.Windows.Forms.Cursors.Default

            If Language = True Then
                Label2.Text = "設定OK"
                MsgBox("設定終了しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                Label2.Text = "Setting OK"
                MsgBox("Finish setting.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If

            Me.Close()                          'フォームを閉じる
            Exit Sub

' This is the shared failure exit for every Telnet step. It undoes the same session state as the
' success path but leaves the form open.
SubEnd0:

            SGClose()

            LAN_RemotePort = Temp_Port
            LANobj.PortNum = LAN_RemotePort

            LAN_TelnetFlg = False
            LANobj.IO_WrtAddDelimiter = True

            Me.Cursor = System.Windows.Forms.Cursors.Default

            If Language = True Then
                Label2.Text = "設定NG"
                MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                Label2.Text = "Setting NG"
                MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If

            Exit Sub

        End If

        ' Reached only in mode 1, after Set_IP succeeded.
        Me.Cursor = System.Windows.Forms.Cursors.Default 'マウスカーソルをもとに戻す

        If Language = True Then
            Label2.Text = "設定OK"
            MsgBox("設定終了しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Else
            Label2.Text = "Setting OK"
            MsgBox("Finish setting.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If

        Me.Close()                          'フォームを閉じる
        Exit Sub

' Mode 1 failure exit. It only resets the cursor and reports the error; the form stays open.
SubSetErr:

        Me.Cursor = System.Windows.Forms.Cursors.Default 'マウスカーソルをもとに戻す

        If Language = True Then
            Label2.Text = "設定NG"
            MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            Label2.Text = "Setting NG"
            MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        Exit Sub

    End Sub

    Private Sub TextGwip_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextGwip.Validating
        ' The flag starts from the incoming Cancel value, so an earlier cancel is never cleared. A
        ' True result keeps focus in the box until the entry is corrected.
        Dim Cancel As Boolean = eventArgs.Cancel


        If Me.CheckAddress(TextGwip.Text) = False Then
            'デフォルトルートゲートウェイ　IPアドレスエラー
            If Language = True Then
                MsgBox("デフォルトルートゲートウェイ" & "　" & "IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("IP address of default route gateway error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If
        eventArgs.Cancel = Cancel


    End Sub

    Private Sub TextIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextIP.Validating
        ' All eight TextIP boxes share this handler, and the index selects the box that raised the
        ' event. Each partner address must pass the same check as the local address.
        Dim index As Short = TextIP.GetIndex(eventSender)
        Dim Cancel As Boolean = eventArgs.Cancel


        If Me.CheckAddress(TextIP(index).Text) = False Then
            'IPアドレスエラー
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


        If Me.CheckAddress(TextL_ip.Text) = False Then
            'IPアドレスエラー
            If Language = True Then
                MsgBox("IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("IP address error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If
        eventArgs.Cancel = Cancel


    End Sub

    Private Sub TextL_pt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextL_pt.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' A Double is used so that an out-of-range number such as 70000 can be compared before any
        ' conversion to a port type. The checks are independent, so one entry can raise more than
        ' one message.
        Dim temp As Double

        'ポート番号チェック↓------------------------------------------------------------
        If TextL_pt.Text = "" Then
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        If IsNumeric(TextL_pt.Text) = False Then
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        temp = Val(TextL_pt.Text)
        If temp < 0 Or temp > 65535 Then

            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        ' Port 23 is the port OK's Telnet session uses for configuration, so it is refused as the
        ' device's data port.
        If temp = 23 Then
            'ポート番号=23は設定エラーとする
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If
        'ポート番号チェック↑------------------------------------------------------------

        eventArgs.Cancel = Cancel


    End Sub

    Private Sub TextMask_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextMask.Validating
        Dim Cancel As Boolean = eventArgs.Cancel


        If Me.CheckMask(TextMask.Text) = False Then
            'サブネットマスクエラー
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

        Dim IP() As String
        Dim AddressCount As Short
        Dim RetVal As Boolean 'テスト結果

        RetVal = True 'テスト前はTrue(正常)とする
        If ChkStr = "" Then
            RetVal = False
            GoTo Proc_End
        End If

        'テスト開始
        IP = Split(ChkStr, ".") 'IP文字列の分解
        ' UBound 3 means exactly four parts. "1.2.3.4.5" gives 4 and fails.
        If UBound(IP) <> 3 Then 'サブマスクが3つに分解できないのはおかしい?　終了する
            RetVal = False
            GoTo Proc_End
        End If
        For AddressCount = 0 To 3 'IPの個数分くりかえし
            If IsNumeric(IP(AddressCount)) = False Then '数字に変換できないのはおかしい?　終了する
                RetVal = False
                Exit For
            End If
            If Val(IP(AddressCount)) < 0 Or Val(IP(AddressCount)) > 255 Then '数字が範囲外なのはおかしい　終了する
                RetVal = False
                Exit For
            End If
        Next
proc_end:
        CheckAddress = RetVal

    End Function

    Private Function CheckMask(ByRef ChkStr As String) As Boolean

        Dim IP() As String
        Dim AddressCount As Short
        Dim RetVal As Boolean 'テスト結果

        Dim subedit As String
        RetVal = True 'テスト前はTrue(正常)とする
        If ChkStr = "" Then
            RetVal = False
            GoTo Proc_End
        End If

        'テスト開始
        IP = Split(ChkStr, ".") 'IP文字列の分解
        If UBound(IP) <> 3 Then 'サブマスクが3つに分解できないのはおかしい?　終了する
            RetVal = False
            GoTo Proc_End
        End If
        For AddressCount = 0 To 3
            'IPの個数分くりかえし
            subedit = IP(AddressCount)
            If subedit = "255" Then
            ElseIf subedit = "254" Then
            ElseIf subedit = "252" Then
            ElseIf subedit = "248" Then
            ElseIf subedit = "240" Then
            ElseIf subedit = "224" Then
            ElseIf subedit = "192" Then
            ElseIf subedit = "128" Then
            ElseIf subedit = "0" Then
            Else
                RetVal = False
                Exit For
            End If
        Next

proc_end:
        CheckMask = RetVal

    End Function

    ''' <summary>
    ''' Polls for a reply for up to wTime seconds, in 500 ms steps with message pumping on each
    ''' side. With wTime 5 that is about ten polls. If Telnet_Read fails, False is returned at once.
    ''' The wait ends early once LAN_bytesTotal becomes non-zero.
    ''' </summary>
    Private Function RcvData(ByRef wTime As Short) As Boolean

        Dim ii As Integer
        Dim TSTART As Single
        Dim strBuf As String

        '時間待ちする
        TSTART = VB.Timer()
        Do While VB.Timer() < TSTART + wTime
            System.Windows.Forms.Application.DoEvents()

            Sleep(500)

            System.Windows.Forms.Application.DoEvents()

            If LANobj.Telnet_Read = False Then
                RcvData = False
                Exit Function
            End If
            If LAN_bytesTotal > 0 Then Exit Do
        Loop

        ' A timeout with no bytes received counts as failure. The byte count is left at 0, so the
        ' next command starts clean.
        If LAN_bytesTotal = 0 Then
            RcvData = False
            Exit Function
        End If

        strBuf = ""

        ' Each received byte in bytReceiveData is turned into one character. The reply succeeds if
        ' the text contains "OK" anywhere, and anything else counts as an error.
        For ii = 0 To LAN_bytesTotal - 1
            strBuf = strBuf & Chr(bytReceiveData(ii))
        Next ii

        If InStr(strBuf, "OK") <> 0 Then
            RcvData = True
        Else
            RcvData = False
        End If

        ' The count is cleared only after a reply has been read.
        LAN_bytesTotal = 0

    End Function

End Class
