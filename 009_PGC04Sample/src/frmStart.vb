Public Class frmStart

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WkCom As String
        Dim pos_s As Short

        WkCom = UCase(Command())

        '言語
        Language = (InStr(WkCom, "/JP") <> 0)

        'マシンID (33:PGC-04  34:PGC-04-U)
        pos_s = InStr(WkCom, "/MID=")
        If pos_s = 0 Then
            PGC04_Kind = 33
        Else
            PGC04_Kind = Val(Mid(WkCom, pos_s + 5, 2))
        End If
        If PGC04_Kind = 34 Then LabelKind.Text = "PGC-04-U" Else LabelKind.Text = "PGC-04"

        If Language = True Then
            ButtonComm.Text = "通信設定"
            ButtonControl.Text = "ステージ操作"
            ButtonProgram.Text = "プログラム"
            ButtonTerminal.Text = "ターミナル"
            ButtonEnd.Text = "終了"
        End If

        '通信設定
        RSobj.RSobj = SerialPort1
        Init232CSetting()
        InitLANSetting()
        Interface_Renamed = Comid_RS232C

        For i As Short = 0 To 4
            AxesCtl(i) = New IAxes
            AxesHit(i) = New IAxesHIT
        Next
        InitCtlSetting()
        InitSHOTMode()
        std_IsTestable = False
    End Sub

    '接続されていなければ接続テストを行う
    Private Function LinkReady() As Boolean
        Dim obj As Object

        If std_IsTestable = True Then Return True
        If Interface_Renamed = Comid_LAN Then
            obj = LANobj
            LAN_TimeOut = LANobj.TimeOut
            LAN_Delimiter = LANobj.Delimiter
        Else
            obj = RSobj
            Comm_Timeout = RSobj.TimeOut
            Comm_Delimiter = RSobj.Delimiter
        End If
        Cursor = Cursors.WaitCursor
        std_IsTestable = std_ConnectTest(obj, 1)
        Cursor = Cursors.Default
        If std_IsTestable = False Then
            SGClose()
            If Language = True Then
                MsgBox("通信接続エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Communication test error", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
        End If
        Return std_IsTestable
    End Function

    Private Sub ButtonComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonComm.Click
        '設定を変えるときは一旦切断する
        If std_IsTestable = True Then SGClose()
        std_IsTestable = False
        frmComm.ShowDialog()
    End Sub

    Private Sub ButtonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonControl.Click
        If LinkReady() = False Then Exit Sub
        frmMain.ShowDialog()
        frmMain.Dispose()
    End Sub

    Private Sub ButtonProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProgram.Click
        If LinkReady() = False Then Exit Sub
        frmProgram.ShowDialog()
    End Sub

    Private Sub ButtonTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminal.Click
        If LinkReady() = False Then Exit Sub
        TerminalForm.ShowDialog()
        TerminalEnd_Flg = False
    End Sub

    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        Me.Close()
    End Sub
End Class
