' Serves as a dialog for testing the serial link to a controller. Its buttons open, test or close
' the port through the shared MainForm.SerialPort1 and the SG routines. Each outcome is shown with
' the OK, NG or OFF picture. It also switches the main form's communication and function menus and
' sets the shared std_IsTestable flag. A successful command test then reads the firmware version
' from some controllers, or the division counts from others.
Option Strict Off
Option Explicit On
Friend Class TestDialog
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------
    '　モジュール名　　: ComTestDlg
    '
    '　機能　　　　　　: シリアルポートテストダイアログフォーム
    '----------------------------------------------------------------------------------

    'フォームの終了ボタン
    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        ' The dialog is closed and disposed first; then, when Wiz_Flg is set, Dsp_CommDialog is
        ' called.
        Me.Close() : Me.Dispose()
        If (Wiz_Flg) Then
            Call Dsp_CommDialog()
        End If
    End Sub

    'フォームのOKボタン
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Unlike cancel, OK only closes the form, and any connection state set by the other
        ' buttons is left as it is.
        Me.Close()
    End Sub

    'フォームのConnectボタン
    '[命令テスト(R)]を押した時の動作
    Private Sub TestCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestCommand.Click
        Dim Text As String
        Dim Results As Boolean
        Dim MyChoice As Short
        Dim Word() As String
        Dim Str2, Str3 As String ' V4.5.0.0⑨
        Dim Axis As Short
        Dim myEx1 As System.TimeoutException
        Dim myEx As Exception

        ' All three status pictures are cleared so that only this run's result shows; the progress
        ' bar starts at 1 and is set to 10 at the end, with no steps between.
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = True
        ProgressBar.Value = 1

        ' The port is closed before PortName is changed, because SerialPort refuses a new name
        ' while open; for example, Comm_Port 3 gives "COM3".
        MainForm.SerialPort1.Close()
        MainForm.SerialPort1.PortName = "COM" & Comm_Port
        ' The test runs only when a port was already selected in the list; otherwise the result is
        ' False and the NG path follows.
        If AlreadyComListIndexSelected = True Then
            Try
                ' ReadTimeout is in milliseconds, so Comm_Timeout in seconds is multiplied; for
                ' example, 2 becomes 2000.
                MainForm.SerialPort1.ReadTimeout = Comm_Timeout * 1000
                MainForm.SerialPort1.Open()

                MyChoice = 1
                ' The Boolean returned by std_ConnectTest drives the menus, the follow-up reads
                ' and the result picture below.
                Results = std_ConnectTest(MyChoice) '通信テスト
            Catch myEx1
                ' On a read timeout the port is closed and the test fails, with no message box,
                ' unlike the general case below.
                If Langage Then
                    ' The resource key is "str" joined to ResId + 904, because + binds tighter
                    ' than &; with ResId 1000 the key is "str1904". Both Langage branches use the
                    ' same keys.
                    Str2 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 904)  'エラー　
                    Str3 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 910)  '無効な文字列が入力されました。
                Else
                    Str2 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 904)  'エラー　 "Error"
                    Str3 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 910)  '無効な文字列が入力されました。
                End If
                MainForm.SerialPort1.Close()
                Results = False
            Catch myEx
                ' Any other exception closes the port, fails the test and shows the looked-up text
                ' in an exclamation box.
                MainForm.SerialPort1.Close()
                Results = False
                If Langage Then
                    Str2 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 904)  'エラー　
                    Str3 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 910)  '無効な文字列が入力されました。
                Else
                    Str2 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 904)  'エラー　 "Error"
                    Str3 = My.Resources.Resources.ResourceManager.GetString("str" & ResId + 910)  '無効な文字列が入力されました。
                End If
                MsgBox(Str3, MsgBoxStyle.Exclamation, Str2)
                MainForm.SerialPort1.Close()
            Finally
            End Try
        Else
            Results = False
        End If

        ' The result is published in the shared std_IsTestable flag.
        std_IsTestable = Results
        If Results = True Then         '通信テストOK
            ' Controllers 11, 12 and 13 have their firmware version read before the menus change.
            If Controller = 11 Or Controller = 12 Or Controller = 13 Then
                GetVersion_Mark5xx() ' Mark5xxのバージョン番号を取得
            End If
            ' On success the communication menu is disabled and the function menus are enabled for
            ' this controller; on failure this is reversed, with FncMnu_Enable(9).
            MainForm.CommMnu_Enable(False)      'メインフォームの通信メニューを使用可能にする
            MainForm.CommFnc_Enable(True)
            MainForm.FncMnu_Enable(Controller)
            If Controller = 23 Or _
               Controller = 24 Or _
               Controller = 29 Or _
               Controller = 42 Or _
               Controller = 45 Then
                ' The division query is built from SGobj.insideinformation plus Comm_Delimiter;
                ' the reply is read with SGRead and split on commas.
                Text = SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Division, 0) & Comm_Delimiter
                If SGWrite(Text) = True Then                            '分割数要求コマンドの書込み
                    Text = ""
                    If SGRead(Text, 0, False) = True Then  '分割数要求コマンドの読込み
                        ' For example, the reply "10,20" gives UnitDivide(1)=10 and
                        ' UnitDivide(2)=20. The reply needs at least two fields, and four for
                        ' controller 24.
                        Word = Split(Text, ",")
                        UnitDivide(1) = Word(0)        '分割数の取り込み
                        UnitDivide(2) = Word(1)        'X,Y
                        If (Controller = 24) Then   '双1軸分割数取得
                            UnitDivide(3) = Word(2)        'U,V
                            UnitDivide(4) = Word(3)        'A,B
                        End If
                        ' Movement per pulse is recomputed for axes 1 and 2 only, and only where
                        ' PulseType is 0.
                        For Axis = 1 To 2 Step 1
                            '分割数よりひとパルスあたりの移動量を求める
                            If PulseType(Axis) = 0 Then CalcMovePerPulse(Axis)
                        Next Axis
                        If Langage Then
                            MsgBox("分割数をコントローラから読み込みました。")
                        Else
                            MsgBox("Divide was read by a controller.")
                        End If
                        ' The connected flag is set only when both the write and the read of the
                        ' division counts succeed.
                        AlreadyComListIndexConnected = True
                    End If
                End If
            End If
        Else
            MainForm.CommMnu_Enable(True)                                 '通信ＮＧ
            MainForm.CommFnc_Enable(False)                                'メニュー使用不可条件取得
            MainForm.FncMnu_Enable(9)
        End If

        ' The bar jumps straight to 10 and is hidden, leaving only the OK or NG picture.
        ProgressBar.Value = 10
        ProgressBar.Visible = False
        If Results = True Then
            OKPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If
    End Sub

    '[コミニュケーション テスト]の[接続]をクリックした時の動作
    '通信ポートをオープンする
    Public Sub TestConnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestConnect.Click
        ' Connect opens the link through SGOpen rather than SerialPort1 directly; on success it
        ' sets the flag and swaps the menus as the test does, but without calling FncMnu_Enable.
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False
        If SGOpen() = True Then
            OKPicture.Visible = True
            std_IsTestable = True
            MainForm.CommMnu_Enable(False)       'メインフォームの通信メニューを使用可能にする
            MainForm.CommFnc_Enable(True)
        Else
            NGPicture.Visible = True
            MainForm.CommMnu_Enable(True)
            MainForm.CommFnc_Enable(False)
        End If
    End Sub

    '[コミニュケーション テスト]の[切断]をクリックした時の動作
    '通信ポートをクローズする
    Public Sub TestDisconnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestDisconnect.Click
        ' State and menus are reset before SGClose, so they show the disconnected state even when
        ' closing fails; a failure shows NG instead of OFF.
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False
        std_IsTestable = False
        MainForm.CommMnu_Enable(True)                   'メインフォームの通信メニューを使用可能にする
        MainForm.CommFnc_Enable(False)
        MainForm.FncMnu_Enable(9)
        If SGClose() = True Then
            OFFPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Both version numbers are set to 0 first, so any early exit leaves 0.0.
    ''' </summary>
    Private Sub GetVersion_Mark5xx()
        'Mark-5xx 08.04
        Dim Cmd As String
        Dim Ret As String
        Dim iPt As Short
        Dim ixInsideInformation As TORVORIO02A.xInsideInformation
        Dim ixAxisNumber As TORVORIO02A.AxisNumber4W
        Dim lAxisCount As Short
        MajorVersion = 0
        MinorVersion = 0
        If Controller <> 11 And Controller <> 12 And Controller <> 13 Then
            Exit Sub
        End If

        ixInsideInformation = TORVORIO02A.xInsideInformation.TORVORIO02A_SoftRevision
        ixAxisNumber = TORVORIO02A.AxisNumber4W.TORVORIO02A_Axis1
        lAxisCount = 1
        Cmd = std_InsideInformation(ixInsideInformation, ixAxisNumber, lAxisCount)
        If Cmd = "NG" Then Exit Sub

        ' The first three characters are dropped as a header, and the rest is split at the first
        ' dot; for example, "ABC1.23" gives Major 1 and Minor 23.
        Cmd = Mid(Cmd, 4)                 'Cmd Header
        iPt = InStr(Cmd, ".")
        ' With no dot in the reply, both numbers stay 0.
        If iPt = 0 Then Exit Sub
        MajorVersion = Val(Microsoft.VisualBasic.Left(Cmd, iPt - 1))
        MinorVersion = Val(Mid(Cmd, iPt + 1))
    End Sub

    'フォームのDisconnectボタン
    '[コミニュケーション テスト]の[切断]をクリックした時の動作
    '通信ポートをクローズする
    Private Sub ButtonDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisconnect.Click
        ' Performs the same steps as TestDisconnect_Click for a second button.
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False
        std_IsTestable = False
        MainForm.CommMnu_Enable(True)                   'メインフォームの通信メニューを使用可能にする
        MainForm.CommFnc_Enable(False)
        MainForm.FncMnu_Enable(9)
        If SGClose() = True Then
            OFFPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Nothing runs on load, so the pictures and progress bar keep their initial visibility until a
    ''' button is pressed.
    ''' </summary>
    Private Sub TestDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
