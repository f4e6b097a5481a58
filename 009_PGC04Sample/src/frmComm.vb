' Lets the user pick a communication interface and open the matching settings dialog. On load it
' localizes captions and tooltips when Language is True and checks the radio button matching the
' shared Interface_Renamed value. Clicking a radio button rewrites that value at once. The Set
' button then reads Interface_Renamed to choose between the RS-232C dialog, which is filled from
' the shared RSobj and copied back to it, and the LAN dialog frmLAN. HighSpeedFlg is then set from
' RSobj's baud rate.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmComm
    '         /*<FUNC>********************************************************************************************************/
    '       機能:通信設定画面表示
    '       引数:なし
    '       戻値:なし
    '     機能説明: 
    '     参照:
    '     備考:
    '**************************************************************************************/*<FUNC>*/
    Private Sub frmComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the Japanese captions are set here; when Language is False the captions set in the
        ' designer stay as they are.
        If Language = True Then
            Me.Text = "通信設定"
            GroupBoxIF.Text = "インターフェイス"
            ButtonSet.Text = "通信設定"
            ButtonExit.Text = "閉じる"
        End If

        'Tooltip表示
        SetToolTip()

        'PGC-04B USB対応
        If PGC04_Kind = 34 Then
            RadioButtonIF_0.Text = "USB(RS232C)"
        Else
            RadioButtonIF_0.Text = "RS232C"
        End If

        ' If Interface_Renamed holds neither ID, no radio button is checked.
        If Interface_Renamed = Comid_RS232C Then
            RadioButtonIF_0.Checked = True
        ElseIf Interface_Renamed = Comid_LAN Then
            RadioButtonIF_1.Checked = True
        End If


    End Sub
    '/*<FUNC>********************************************************************************************************/
    '       機能:通信インタフェース設定ラジオボタン押下処理
    '       引数:なし
    '       戻値:なし
    '     機能説明: 
    '     参照:
    '     備考:
    '**************************************************************************************/*<FUNC>*/
    Private Sub RadioButtonIF_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_0.Click
        ' The shared value changes on click, so the choice holds even if the Set button is never
        ' pressed.
        Interface_Renamed = Comid_RS232C
    End Sub

    Private Sub RadioButtonIF_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonIF_1.Click
        Interface_Renamed = Comid_LAN
    End Sub

    '/*<FUNC>********************************************************************************************************/
    '       機能:「閉じるボタン」押下処理
    '       引数:なし
    '       戻値:なし
    '     機能説明: 
    '     参照:
    '     備考:
    '**************************************************************************************/*<FUNC>*/
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click

        Me.Close()

    End Sub

    '/*<FUNC>********************************************************************************************************/
    '       機能:「通信設定ボタン」押下処理
    '       引数:なし
    '       戻値:なし
    '     機能説明: 
    '     参照:
    '     備考:
    '**************************************************************************************/*<FUNC>*/
    Private Sub ButtonSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet.Click

        Dim RS As New RS232C_Settings       'RS232C設定画面フォーム
        Dim USB As New USB_Settings       'USB設定画面フォーム

        ' Both dialogs are created before the branch, and the LAN branch does not use them, so
        ' they are disposed at the end on every path.
        If Interface_Renamed = Comid_RS232C Then

            ' The dialog is filled from RSobj so it opens showing the current settings.
            RS.CommPort = RSobj.CommPort        'ポート
            RS.BaudRate = CInt(RSobj.Baudrate)  'ボーレート
            RS.DataBits = RSobj.DataBit         'データービット
            RS.StopBits = RSobj.StopBit         'ストップビット
            RS.Parity = RSobj.Parity            'パリティ
            RS.Handshaking = RSobj.Handshaking  'ハンドシェイクON/OFF
            RS.Delimiter = RSobj.Delimiter      'デリミター
            RS.TimeOut = RSobj.TimeOut          'タイムアウト
            RS.BinDlm = RSobj.BinDlm            'バイナリデリミタ
            RS.InputMode = RSobj.IO_InputMode   '入力モード

            'dialog表示
            RS.ShowDialog()

            ' RSobj is only written back when the dialog reports State True; otherwise the old
            ' settings are kept.
            If RS.State = True Then
                RSobj.CommPort = RS.CommPort
                RSobj.Baudrate = RS.BaudRate
                RSobj.DataBit = RS.DataBits
                RSobj.StopBit = RS.StopBits
                RSobj.Parity = RS.Parity
                RSobj.Handshaking = RS.Handshaking
                RSobj.Delimiter = RS.Delimiter
                RSobj.TimeOut = RS.TimeOut
                RSobj.BinDlm = RS.BinDlm

                ' An empty delimiter string gives a byte value of 0.
                If RSobj.BinDlm = "" Then
                    RSobj.BinDlmVal = 0
                Else
                    ' The text is read as hexadecimal, e.g. "1A" gives 26; a value above FF makes
                    ' CByte throw an OverflowException.
                    RSobj.BinDlmVal = CByte(Val("&H" & RSobj.BinDlm))
                End If

                RSobj.IO_InputMode = RS.InputMode
            End If

            ' This check runs whether or not the dialog was accepted: 115200 sets the flag False,
            ' while 128000 or more sets it True.
            If RSobj.Baudrate >= 128000.0# Then
                HighSpeedFlg = True
            Else
                HighSpeedFlg = False
            End If


        ElseIf Interface_Renamed = Comid_LAN Then
            'LAN設定用ダイアログを表示
            My.Forms.frmLAN.ShowDialog()
        End If

        ' The modal dialogs are closed by now, so disposing them here frees their resources.
        RS.Dispose()
        USB.Dispose()

    End Sub

    '/*<FUNC>********************************************************************************************************/
    '       機能:ヒントボタン処理
    '       引数:なし
    '       戻値:なし
    '     機能説明: 
    '     参照:
    '     備考:
    '**************************************************************************************/*<FUNC>*/
    Private Sub SetToolTip()

        ' A new ToolTip is attached to the form's components container each time this runs, so it
        ' is disposed along with the form.
        ToolTip1 = New ToolTip(components)
        If Language = True Then
            ToolTip1.SetToolTip(GroupBoxIF, "通信インターフェイスを選択します")
            ToolTip1.SetToolTip(ButtonSet, "通信設定画面を表示します")
        Else
            ToolTip1.SetToolTip(GroupBoxIF, "Choose the communication interface.")
            ToolTip1.SetToolTip(ButtonSet, "Display the communication settings screen.")

        End If


    End Sub
End Class
