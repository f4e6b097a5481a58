' Collects serial-port settings from the dialog's controls into shared values (Comm_Port,
' Comm_Flow64, Comm_Delimiter, Comm_Timeout, Comm_Settings, CmdTimOut, StpTimOut) and applies them
' to MainForm.SerialPort1. On load, the port list is filled from the ports present and the stored
' Comm_Port is then reselected. On OK, the line settings are first packed into a
' "baud,parity,data,stop" string, and that string is parsed back to set the port, which happens
' only while the port is closed. In wizard mode, closing with OK leads straight on to the test
' dialog.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class CommDialog
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the Shown handler does not drop the port list open, even if no port is selected.
    ''' </summary>
    Public FirstOfAllIndexSelectedOnCOM As Boolean = False

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Dim str3, str4 As String
        Dim Len_Settings As Integer

        '通信設定の取り込み
        AlreadyComListIndexSelected = True
        ComList_SelectedIndex = CShort(ComList.SelectedIndex) '230221

        Try
            ' An empty box falls back to port 1. Otherwise "COM" is stripped, so "COM3" gives 3. A
            ' name that does not convert shows a resource error message and leaves Comm_Port as it
            ' was.
            If Len(ComList.Text) < 1 Then
                Comm_Port = 1
            Else
                Comm_Port = CShort(ComList.Text.Replace("COM", ""))
            End If
        Catch ex As Exception
            str3 = My.Resources.ResourceManager.GetString("str" & ResId + 903) & vbCrLf & str4
            str4 = My.Resources.ResourceManager.GetString("str" & ResId + 902)
            MsgBox(str3, MsgBoxStyle.Critical, str4)
        End Try


        ' The first checked button wins, and with none checked the handshake is None.
        If FlwX.Checked = True Then
            Comm_Flow64 = System.IO.Ports.Handshake.XOnXOff 'MSComm v6x
        ElseIf FlwR.Checked = True Then
            Comm_Flow64 = System.IO.Ports.Handshake.RequestToSend
        ElseIf FlwRX.Checked = True Then
            Comm_Flow64 = System.IO.Ports.Handshake.RequestToSendXOnXOff
        Else
            Comm_Flow64 = System.IO.Ports.Handshake.None
        End If


        '区切り文字
        If DlmList.SelectedIndex = 1 Then
            Comm_Delimiter = vbCr
        ElseIf DlmList.SelectedIndex = 2 Then
            Comm_Delimiter = vbLf
        ElseIf DlmList.SelectedIndex = 3 Then
            Comm_Delimiter = ""
        Else
            Comm_Delimiter = vbCrLf
        End If

        'タイムアウト
        Comm_Timeout = CShort(TimOut.Text)

        '通信規格
        If Spd1200.Checked = True Then
            str3 = "1200,"
        ElseIf Spd2400.Checked = True Then
            str3 = "2400,"
        ElseIf Spd4800.Checked = True Then
            str3 = "4800,"
        ElseIf Spd19200.Checked = True Then
            str3 = "19200,"
        ElseIf Spd38400.Checked = True Then
            str3 = "38400,"
        Else
            str3 = "9600,"
        End If

        If PrtyK.Checked = True Then
            str3 = str3 & "O,"
        ElseIf PrtyG.Checked = True Then
            str3 = str3 & "E,"
        Else
            str3 = str3 & "N,"
        End If

        If Data6.Checked = True Then
            str3 = str3 & "6,"
        ElseIf Data7.Checked = True Then
            str3 = str3 & "7,"
        Else
            str3 = str3 & "8,"
        End If

        If Stp15.Checked = True Then
            str3 = str3 & "1.5"
        ElseIf Stp2.Checked = True Then
            str3 = str3 & "2"
        Else
            str3 = str3 & "1"
        End If
        Comm_Settings = str3

        'SerialPort1の設定
        If MainForm.SerialPort1.IsOpen = False Then
            Len_Settings = InStr(1, Comm_Settings, ",")
            MainForm.SerialPort1.PortName = "COM" & Comm_Port
            MainForm.SerialPort1.BaudRate = CInt(Mid(Comm_Settings, 1, Len_Settings - 1))
            MainForm.SerialPort1.DataBits = CInt(Mid(Comm_Settings, Len_Settings + 3, 1))
            Select Case UCase(Mid(Comm_Settings, Len_Settings + 1, 1))
                Case "M"
                    MainForm.SerialPort1.Parity = System.IO.Ports.Parity.Mark
                Case "E"
                    MainForm.SerialPort1.Parity = System.IO.Ports.Parity.Even
                Case "O"
                    MainForm.SerialPort1.Parity = System.IO.Ports.Parity.Odd
                Case "S"
                    MainForm.SerialPort1.Parity = System.IO.Ports.Parity.Space
                Case Else
                    MainForm.SerialPort1.Parity = System.IO.Ports.Parity.None
            End Select
            Select Case Mid(Comm_Settings, Len_Settings + 5)
                Case "2"
                    MainForm.SerialPort1.StopBits = System.IO.Ports.StopBits.Two
                Case "1.5"
                    MainForm.SerialPort1.StopBits = System.IO.Ports.StopBits.OnePointFive
                Case Else
                    MainForm.SerialPort1.StopBits = System.IO.Ports.StopBits.One
            End Select
            ' The handshake values are the same enumeration, so each branch copies Comm_Flow64 as
            ' it is.
            If Comm_Flow64 = System.IO.Ports.Handshake.RequestToSend Then 'RTS/CTS or 2
                MainForm.SerialPort1.Handshake = System.IO.Ports.Handshake.RequestToSend
            ElseIf Comm_Flow64 = System.IO.Ports.Handshake.RequestToSendXOnXOff Then 'RTS/XonXoff or 3
                MainForm.SerialPort1.Handshake = System.IO.Ports.Handshake.RequestToSendXOnXOff
            ElseIf Comm_Flow64 = System.IO.Ports.Handshake.XOnXOff Then 'Xon/Xoff or 1
                MainForm.SerialPort1.Handshake = System.IO.Ports.Handshake.XOnXOff
            Else 'none or 0
                MainForm.SerialPort1.Handshake = System.IO.Ports.Handshake.None
            End If

        End If

        'コントロールのタイムアウト
        CmdTimOut = CInt(TxtCmdTimeout.Text)
        StpTimOut = CInt(TxtStpTimeout.Text)



        ' The handler keeps running after Dispose, and the lines that follow read only shared
        ' values.
        Me.Close() : Me.Dispose()


        If Wiz_Flg = True Then
            Dsp_testDialog()
        Else
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Empty, non-numeric or out-of-range text (0 to 10800) is replaced with the current
    ''' Comm_Timeout, so the box can never be left empty. Accepted text is rewritten as a whole
    ''' number, so "12.6" becomes "13". That rewrite raises this event again, but the second pass
    ''' leaves the text unchanged.
    ''' </summary>
    Private Sub TimOut_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimOut.TextChanged
        '範囲外でエラーの場合、元に戻した値を代入する

        Dim tmpTimeout As Double
        If TimOut.Text = "" Then
            TimOut.Text = CStr(Comm_Timeout)
        ElseIf Not IsNumeric(TimOut.Text) Then
            TimOut.Text = CStr(Comm_Timeout)
        Else
            tmpTimeout = CDbl(TimOut.Text)
            If tmpTimeout < 0 Or tmpTimeout > 10800 Then
                TimOut.Text = CStr(Comm_Timeout)
            Else
                TimOut.Text = CStr(CShort(tmpTimeout))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric text or a value outside 1 to 600 (for example "0" or "601") shows the message
    ''' and cancels, so focus stays in the box.
    ''' </summary>
    Private Sub TxtCmdTimeout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCmdTimeout.Validating

        Dim E_Str As String
        E_Str = My.Resources.ResourceManager.GetString("str" & ResId + 957) & " (1->600)"

        If Not IsNumeric(TxtCmdTimeout.Text) Then
            MsgBox(E_Str, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        ElseIf Val(TxtCmdTimeout.Text) < 1 Or Val(TxtCmdTimeout.Text) > 600 Then
            MsgBox(E_Str, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        Else
            Exit Sub
        End If
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' Uses the same checks and range as the command timeout, with its own message.
    ''' </summary>
    Private Sub TxtStpTimeout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtStpTimeout.Validating

        Dim E_Str As String
        E_Str = My.Resources.ResourceManager.GetString("str" & ResId + 958) & " (1->600)"

        If Not IsNumeric(TxtStpTimeout.Text) Then
            MsgBox(E_Str, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        ElseIf Val(TxtStpTimeout.Text) < 1 Or Val(TxtStpTimeout.Text) > 600 Then
            MsgBox(E_Str, MsgBoxStyle.Critical, My.Application.Info.Title)
            e.Cancel = True
        Else
            Exit Sub
        End If
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' While AlreadyComListIndexConnected is False, the selection moves to each port as it is
    ''' added, so the last port ends up selected. Chg_Port_Data then replaces that selection with
    ''' the stored port if it is present. For_Each_COM becomes True only when at least one port
    ''' exists.
    ''' </summary>
    Private Sub CommDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim portIndex As Short
        Dim GetComList As String()
        portIndex = 0

        'ポート選択コンボボックスにリストを追加
        GetComList = System.IO.Ports.SerialPort.GetPortNames()
        For Each s As String In GetComList
            ComList.Items.Add(s)                                '接続されたCOMポート情報をコンボボックスに追加
            If AlreadyComListIndexConnected = False Then
                ComList.SelectedIndex = portIndex
            End If
            portIndex = portIndex + 1
            For_Each_COM = True
        Next

        'データ・ポート情報を反映
        Chg_Port_Data()
        ' Cancel takes no values, so pressing it does not validate the box being left.
        CancelButton_Renamed.CausesValidation = False

    End Sub


    ''' <summary>
    ''' Also fires for selections set by code in Load and Chg_Port_Data, so the shared index follows
    ''' those too.
    ''' </summary>
    Private Sub ComList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComList.SelectedIndexChanged
        ComList_SelectedIndex = CShort(ComList.SelectedIndex)
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub CommDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only OK takes the values, so a box that fails its validation does not keep the window open.
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Compares the numeric part of each item with Comm_Port. If several items match, the last one
    ''' stays selected. When there is no match, the selection is cleared and the list is dropped
    ''' open. An empty list is also dropped open so the user sees that no ports exist.
    ''' </summary>
    Private Sub Chg_Port_Data()
        '230102 SetDevice メソッドのDevice プロパティ設定部分を流用
        Dim portIndex As Short
        Dim portFound As Boolean

        If ComList.Items.Count > 0 Then
            portIndex = 0
            portFound = False
            For Each s As String In ComList.Items
                If Val(s.Replace("COM", "")) = Comm_Port Then
                    ComList.SelectedIndex = portIndex
                    portFound = True
                End If
                portIndex = portIndex + 1
            Next

            If portFound = False Then
                ComList.SelectedIndex = -1
                ComList.DroppedDown = True
            End If
        Else
            ComList.DroppedDown = True
        End If

    End Sub


    ''' <summary>
    ''' Opens the port list once the dialog is visible if Load left no port selected.
    ''' </summary>
    Private Sub CommDialog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If FirstOfAllIndexSelectedOnCOM = False And ComList.SelectedIndex = -1 Then
            ComList.DroppedDown = True
        End If
    End Sub

End Class
