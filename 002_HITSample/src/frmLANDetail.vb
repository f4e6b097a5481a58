' Edits a device's LAN settings: local IP, subnet mask, gateway, local port and eight partner IP
' addresses, all read from and saved back to the shared LAN_ variables. Load copies those
' variables into the text boxes and attaches one shared Validating handler to the eight TextIP
' boxes, while the other Validating handlers reject bad addresses, masks and ports before focus
' can leave a box. OK copies the boxes back into the variables and then takes one of two paths
' chosen by LAN_Select. When it is 1, the IP is written to the memory switch and Set_IP and
' Set_Port are called; otherwise each setting is sent as one command line over a Telnet session on
' port 23, and each command must get a reply containing "OK". After either path succeeds, a line
' is appended to a log file next to the program and the form closes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Friend Class frmLANDetail
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled in Load with the eight designer labels and eight designer text boxes, so the
    ''' partner-address boxes can be handled by index in loops and by one shared handler.
    ''' </summary>
    Public LabelIP() As System.Windows.Forms.Label
    Public TextIP() As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Set to the saved IP and port when OK succeeds and cleared by Cancel; they are public, so
    ''' they can still be read after the dialog ends.
    ''' </summary>
    Public frmIP As String
    Public frmPort As String

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        frmIP = ""
        frmPort = ""
        ' Cancel saves nothing: it ends the dialog without Close, which would check every box first.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Fills every box from the shared LAN_ variables, so the dialog always opens showing the
    ''' current settings rather than the last entries typed.
    ''' </summary>
    Private Sub frmLANDetail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' Pressing Cancel does not check the box being left.
        CancelButton_Renamed.CausesValidation = False

        Label2.Text = ""

        ' With Language False every caption is switched to English; otherwise only the window
        ' title is set and the designer captions stay as they are.
        If Language = False Then
            Frame1.Text = "IP Address"
            Frame2.Text = "Subnet mask"
            Frame3.Text = "Default route gateway"
            Frame4.Text = "Port number"
            Label1.Text = "The IP address of the partner host who permits passive_open"
            CancelButton_Renamed.Text = "Cancel"
        Else
            Me.Text = "設定変更"
        End If

        ' ReDim with 7 gives eight slots, 0 through 7, one for each designer control.
        ReDim LabelIP(7)
        ReDim TextIP(7)
        LabelIP(0) = _LabelIP_0
        LabelIP(1) = _LabelIP_1
        LabelIP(2) = _LabelIP_2
        LabelIP(3) = _LabelIP_3
        LabelIP(4) = _LabelIP_4
        LabelIP(5) = _LabelIP_5
        LabelIP(6) = _LabelIP_6
        LabelIP(7) = _LabelIP_7
        TextIP(0) = _TextIP_0
        TextIP(1) = _TextIP_1
        TextIP(2) = _TextIP_2
        TextIP(3) = _TextIP_3
        TextIP(4) = _TextIP_4
        TextIP(5) = _TextIP_5
        TextIP(6) = _TextIP_6
        TextIP(7) = _TextIP_7

        ' The TextIP boxes have no Handles clause, so the shared handler is attached here, after
        ' the array is filled, so that TextIP_Validating can look up the sender in it.
        For i = 0 To 7
            AddHandler TextIP(i).Validating, AddressOf Me.TextIP_Validating
        Next

        TextL_ip.Text = LAN_l_ip
        TextMask.Text = LAN_mask
        TextGwip.Text = LAN_gwip
        TextL_pt.Text = LAN_l_pt

        ' LAN_ip must hold at least eight entries, one for each box.
        For i = 0 To 7
            TextIP(i).Text = LAN_ip(i)
        Next

        Dim ret As Boolean = Test_Connect(LAN_MAIN_IP)

        ' Frame5 is hidden only on the LAN_Select 1 path, which is the memory switch path in OK.
        If LAN_Select = 1 Then
            Frame5.Visible = False
        Else
            Frame5.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole save. Any failure jumps to a label near the end: ErrTR handles failures on
    ''' the memory switch path and ErrTR2 handles failures on the Telnet path. Only full success
    ''' reaches the log write and Close.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Dim i As Short
        Dim ret, MSIP_ret As Boolean
        Dim SetErrMsg As String
        Dim scom As String
        Dim ttl_str() As String
        Dim PrefixLen As Short
        Dim itmpPort As Integer

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If Language = True Then
            Label2.Text = "設定中･･･"
        Else
            Label2.Text = "Now setting..."
        End If

        ' The shared variables are overwritten before anything is sent to a device, and neither
        ' error label restores them, so after a failure they still hold the values just entered.
        LAN_l_ip = TextL_ip.Text
        LAN_mask = TextMask.Text
        LAN_gwip = TextGwip.Text
        LAN_l_pt = TextL_pt.Text
        For i = 0 To 7
            LAN_ip(i) = TextIP(i).Text
        Next i

        frmIP = LAN_l_ip
        frmPort = LAN_l_pt

        If LAN_Select = 0 Then    'メーター
            ret = Test_Connect(LAN_MAIN_IP)
        End If

        If LAN_Select = 1 Then    'メモリスイッチ
            Dim aIP() As String
            aIP = LAN_l_ip.Split(".")
            ' A failed memory switch write is reported but does not stop the steps that follow;
            ' Set_IP still runs.
            MSIP_ret = Chg_MS_IP()
            If MSIP_ret = False Then
                If Language = True Then
                    MsgBox("変更したIPアドレスをメモリスイッチに書込めませんでした。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Else
                    MsgBox("Changed IP address could not be written to MemorySwitch.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
            End If

            ret = Set_IP(LAN_l_ip, LAN_gwip, LAN_mask)
            If ret = False Then GoTo ErrTR

            ' DoEvents lets pending window messages run before the new address is probed. Set_Port
            ' is attempted only if the device answers at that address; if it does not answer, the
            ' port step is skipped without any error.
            System.Windows.Forms.Application.DoEvents()
            If Test_Connect(LAN_l_ip) Then
                ret = Set_Port(LAN_l_ip, LAN_l_pt)
                If ret = False Then GoTo ErrTR
            End If

        Else                    'HIT-M
            LANobj.Host = LAN_MAIN_IP
            ttl_str = Split(LAN_mask, ".")
            PrefixLen = 0
            For i = 0 To 3
                Select Case ttl_str(i)
                    Case "255" : PrefixLen = PrefixLen + 8
                    Case "254" : PrefixLen = PrefixLen + 7
                    Case "252" : PrefixLen = PrefixLen + 6
                    Case "248" : PrefixLen = PrefixLen + 5
                    Case "240" : PrefixLen = PrefixLen + 4
                    Case "224" : PrefixLen = PrefixLen + 3
                    Case "192" : PrefixLen = PrefixLen + 2
                    Case "128" : PrefixLen = PrefixLen + 1
                    Case "0" : PrefixLen = PrefixLen + 0
                    Case Else
                End Select
            Next i

            If Language = True Then
                SetErrMsg = "設定エラー"
            Else
                SetErrMsg = "Setting error"
            End If
            ' The current remote port is saved and replaced with 23 for the Telnet session. Both
            ' the success path and ErrTR2 put the saved port back and clear LAN_TelnetFlg.
            LAN_TelnetFlg = True
            itmpPort = LAN_RemotePort
            LAN_RemotePort = 23
            '開いていない場合開く
            If LANobj.IO_Open_State = False Then
                LANobj.PortNum = LAN_RemotePort
                LANobj.SGIOOpen()
                System.Windows.Forms.Application.DoEvents()
                Sleep(500)
                If LANobj.IO_Open_State = False Then GoTo ErrTR2
            End If
            ' The automatic delimiter is turned off because every command below adds its own
            ' vbCrLf; it is turned back on during cleanup.
            LANobj.IO_WrtAddDelimiter = False

            'connect
            ret = Telnet_Connect()
            If ret = False Then
                MsgBox(SetErrMsg & " (Connect)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            'password request
            ret = Telnet_Pass()
            If ret = False Then
                MsgBox(SetErrMsg & " (Password)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            '<l_ip>
            LAN_bytesTotal = 0
            scom = "l_ip=" & LAN_l_ip & vbCrLf
            LANobj.SGIOWrite(scom)
            System.Windows.Forms.Application.DoEvents()
            ret = RcvData(5)    'res wait time 5sec
            If ret = False Then
                MsgBox(SetErrMsg & " (l_ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            '<mask>
            LAN_bytesTotal = 0
            ' The device takes the mask as a prefix length, for example "mask=24" for
            ' 255.255.255.0.
            scom = "mask=" & CStr(PrefixLen) & vbCrLf
            LANobj.SGIOWrite(scom)
            System.Windows.Forms.Application.DoEvents()
            ret = RcvData(5)    'res wait time 5sec
            If ret = False Then
                MsgBox(SetErrMsg & " (mask)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            '<gwip>
            LAN_bytesTotal = 0
            scom = "gwip=" & LAN_gwip & vbCrLf
            LANobj.SGIOWrite(scom)
            System.Windows.Forms.Application.DoEvents()
            ret = RcvData(5)    'res wait time 5sec
            If ret = False Then
                MsgBox(SetErrMsg & " (gwip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            '<l_pt>
            LAN_bytesTotal = 0
            scom = "l_pt=" & LAN_l_pt & vbCrLf
            LANobj.SGIOWrite(scom)
            System.Windows.Forms.Application.DoEvents()
            ret = RcvData(5)    'res wait time 5sec
            If ret = False Then
                MsgBox(SetErrMsg & " (l_pt)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            '<ip01~8>
            For i = 0 To 7
                LAN_bytesTotal = 0
                ' With i from 0 to 7, i+1 is a single digit, so the fixed "ip0" prefix gives the
                ' names ip01 through ip08.
                scom = "ip0" & CStr(i + 1) & "=" & LAN_ip(i) & vbCrLf
                LANobj.SGIOWrite(scom)
                System.Windows.Forms.Application.DoEvents()
                ret = RcvData(5)    'res wait time 5sec
                If ret = False Then
                    MsgBox(SetErrMsg & " (ip)", MsgBoxStyle.Critical, My.Application.Info.Title)
                    GoTo ErrTR2
                End If
            Next i

            '<save>
            LAN_bytesTotal = 0
            scom = "save" & vbCrLf
            LANobj.SGIOWrite(scom)
            System.Windows.Forms.Application.DoEvents()
            ' Before the reply is polled, the handler waits a fixed second after save for the
            ' device's flash write to finish.
            Sleep(1000) 'Wait Flash ROM write(max 1sec)
            System.Windows.Forms.Application.DoEvents()
            ret = RcvData(5)    'res wait time 5sec
            If ret = False Then
                MsgBox(SetErrMsg & " (save)", MsgBoxStyle.Critical, My.Application.Info.Title)
                GoTo ErrTR2
            End If

            ' Cleanup after success, which matches ErrTR2 so that later LANobj use sees the normal
            ' port and delimiter again.
            SGClose()
            LAN_RemotePort = itmpPort
            LANobj.PortNum = LAN_RemotePort
            LANobj.IO_WrtAddDelimiter = True
            LAN_TelnetFlg = False

        End If

        ' Runs for both paths, and only after every device step has succeeded.
        Call IPInfoWrite(LAN_l_ip, LAN_mask, LAN_gwip, LAN_l_pt)

        Me.Cursor = System.Windows.Forms.Cursors.Default
        If Language = True Then
            Label2.Text = "設定OK"
            MsgBox("設定終了しました", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Else
            Label2.Text = "Setting OK"
            MsgBox("Finish setting.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End If
        Me.Close()
        Exit Sub

' Telnet-path failure: it restores the port, the flag and the delimiter, then returns without
' writing the log or closing the form.
ErrTR2:
        SGClose()
        LAN_RemotePort = itmpPort
        LANobj.PortNum = LAN_RemotePort
        LAN_TelnetFlg = False
        LANobj.IO_WrtAddDelimiter = True
        Exit Sub

' Failure of Set_IP or Set_Port on the memory switch path; the form stays open with an error
' status shown.
ErrTR:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        If Language = True Then
            Label2.Text = "設定NG"
            MsgBox("設定中にエラーが発生しました", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            Label2.Text = "Setting NG"
            MsgBox("Error occured in setting.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        Exit Sub

    End Sub

    Private Function Chg_MS_IP() As Boolean
        Dim sbuf As String
        Dim ret As Boolean
        Dim i As Integer
        Dim sread As String
        Dim aread() As String
        Dim aIP() As String
        ' Assumes LAN_l_ip has four dot-separated parts, which TextL_ip_Validating checks.
        aIP = LAN_l_ip.Split(".")
        Dim ccLAN As SGLAN
        ccLAN = New SGLAN()
        Try
            Threading.Thread.Sleep(100) 'wait

            ccLAN.Host = LAN_MAIN_IP    'MS_IP
            ccLAN.PortNum = 9004
            ccLAN.Delimiter = vbCrLf
            ret = ccLAN.SGIOOpen()
            If ret = False Then Throw New Exception
            Threading.Thread.Sleep(50) 'wait

            '%control request
            ret = ccLAN.SGIOWrite("?:N")
            If ret = False Then Throw New Exception
            Threading.Thread.Sleep(50) 'wait

            sread = ""
            ret = ccLAN.SGIORead(sread, 0)
            If ret = False OrElse sread.Substring(0, 5) <> "HIT-M" Then Throw New Exception
            Threading.Thread.Sleep(50) 'wait

            sread = ""
            ReDim aread(3)
            For i = 0 To 3
                sbuf = "IP:" & i + 1 & "," & aIP(i)
                ret = ccLAN.SGIOWrite(sbuf)
                If ret = False Then Exit For
                Threading.Thread.Sleep(50) 'wait

                ret = ccLAN.SGIORead(sread, 0)
                If ret = False Then Exit For
                Threading.Thread.Sleep(50) 'wait
            Next

            ccLAN.SGIOClose()
        Catch ex As Exception
            If Language Then
                MsgBox("変更したIPアドレスをメモリスイッチに書込めませんでした。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("Changed IP address could not be written to MemorySwitch.", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Return False
        Finally
            If Not ccLAN Is Nothing Then
                ccLAN = Nothing
            End If
        End Try
        Return True
    End Function

    Private Sub TextGwip_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextGwip.Validating
        ' Starts from the incoming Cancel value, so a cancel that is already set is kept and never
        ' cleared here.
        Dim Cancel As Boolean = eventArgs.Cancel

        If CheckAddress(TextGwip.Text) = False Then
            If Language = True Then
                MsgBox("デフォルトルートゲートウェイ　IPアドレスエラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("IP address of default route gateway error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub
	
	''' <summary>
	''' Shared by all eight partner boxes. Array.IndexOf finds which box raised the event, which is
	''' why TextIP must be filled before the handler is attached.
	''' </summary>
	Private Sub TextIP_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim txtSender As System.Windows.Forms.TextBox = CType(eventSender, System.Windows.Forms.TextBox)
        Dim Index As Short = Array.IndexOf(TextIP, txtSender)

        If CheckAddress(TextIP(Index).Text) = False Then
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

        If CheckAddress(TextL_ip.Text) = False Then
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
    ''' The checks run one after another, so one input can trigger more than one message. An empty
    ''' entry fails both the empty check and the IsNumeric check and shows two messages. Non-numeric
    ''' text leaves pt at 0, which passes the range check. 70000 fails the range check. 23 is
    ''' refused because it is the port OK uses for its Telnet session.
    ''' </summary>
    Private Sub TextL_pt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextL_pt.Validating

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim pt As Double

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
        If IsNumeric(TextL_pt.Text) Then pt = CDbl(TextL_pt.Text)
        If pt < 0 Or pt > 65535 Then
            If Language = True Then
                MsgBox("ポート番号エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Port number error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            Cancel = True
        End If
        If pt = 23 Then
            If Language = True Then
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

        If CheckMask(TextMask.Text) = False Then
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
        Dim aIP() As String
        Dim i As Short

        CheckAddress = True

        If ChkStr = "" Then
            CheckAddress = False
            Exit Function
        End If

        aIP = Split(ChkStr, ".")
        If UBound(aIP) <> 3 Then
            CheckAddress = False
            Exit Function
        End If

        For i = 0 To 3
            If IsNumeric(aIP(i)) = False Then
                CheckAddress = False
                Exit Function
            End If
            If CDbl(aIP(i)) < 0 Or CDbl(aIP(i)) > 255 Then
                CheckAddress = False
                Exit Function
            End If
        Next i

    End Function

    Private Function CheckMask(ByRef ChkStr As String) As Boolean
        Dim aSm() As String
        Dim i As Short

        CheckMask = True

        If ChkStr = "" Then
            CheckMask = False
            Exit Function
        End If

        aSm = Split(ChkStr, ".")
        If UBound(aSm) <> 3 Then
            CheckMask = False
            Exit Function
        End If

        ' Each octet must be one of the nine values a mask byte can take, and an octet that
        ' follows one other than 255 must be 0.
        For i = 0 To 3
            If i > 0 AndAlso aSm(i - 1) <> "255" AndAlso aSm(i) <> "0" Then
                CheckMask = False
                Exit Function
            End If
            Select Case aSm(i)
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
        Next i
    End Function

    ''' <summary>
    ''' Polls every 500 ms until Telnet_Read has put bytes into bytReceiveData and LAN_bytesTotal,
    ''' or until wTime seconds pass; with 5 that is about ten polls. VB.Timer counts seconds since
    ''' midnight, so the check against wStartTime also ends the wait if the count wraps around. Only
    ''' the bytes gathered when the loop exits are checked for "OK".
    ''' </summary>
    Private Function RcvData(ByRef wTime As Short) As Boolean
        Dim wStartTime As Double
        Dim i As Integer
        Dim cmp_str As String

        wStartTime = VB.Timer
        Do Until VB.Timer >= (wStartTime + wTime) Or VB.Timer < wStartTime

            System.Windows.Forms.Application.DoEvents()
            Sleep(500)
            System.Windows.Forms.Application.DoEvents()

            ' A failed read ends the wait at once with False and leaves LAN_bytesTotal as it was.
            If LANobj.Telnet_Read() = False Then
                RcvData = False
                Exit Function
            End If

            If LAN_bytesTotal > 0 Then Exit Do

        Loop

        If LAN_bytesTotal = 0 Then
            RcvData = False
            Exit Function
        End If

        cmp_str = ""
        For i = 0 To LAN_bytesTotal - 1
            cmp_str = cmp_str & Chr(bytReceiveData(i))
        Next i

        If InStr(cmp_str, "OK") <> 0 Then
            RcvData = True
        Else
            RcvData = False
        End If
        ' Cleared only on this path; the callers also reset it before each command.
        LAN_bytesTotal = 0

    End Function

    ''' <summary>
    ''' Appends one line, a timestamp followed by IP, mask, gateway and port separated by spaces, to
    ''' a fixed file in the program's folder, using the system's default encoding. On an error it
    ''' shows the message together with the file path and returns False.
    ''' </summary>
    Private Function IPInfoWrite(ByVal IP As String, ByVal SM As String, ByVal GW As String, ByVal PT As String) As Boolean

        Dim IpFileName As String = "IP_HIT.txt"
        Dim strFileName As String = ""
        Dim swFile As StreamWriter
        Dim strDateTime As String
        Dim strDirectoryPath As String
        Dim strMessage As String

        Try
            strDirectoryPath = My.Application.Info.DirectoryPath.ToString
            strFileName = strDirectoryPath & "\" & IpFileName

            swFile = New StreamWriter(strFileName, True, System.Text.Encoding.Default)
            strDateTime = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss ")
            strDateTime = strDateTime & IP & " " & SM & " " & GW & " " & PT
            swFile.WriteLine(strDateTime)
            swFile.Close()
        Catch ex As Exception
            If Language = True Then
                strMessage = "変更したIPアドレスをファイルに保存できませんでした。"
            Else
                strMessage = "Changed IP address could not be written to the File."
            End If
            strFileName = strMessage & vbCrLf & strFileName & vbCrLf & ex.Message
            MsgBox(strFileName, vbOKOnly, My.Application.Info.Title)
            Return False
        End Try

        Return True

    End Function

End Class
