''' <summary>
''' Main window of OBDETO_Sample. The launcher starts it with /MID=44; it runs the part's own initialisation
''' (mdlCommon) and opens the screen of each job: communication, units, connection test, stage, programs and
''' memory switches. The last three need a passed connection test.
''' </summary>
Public Class FrmSample
    ''' <summary>The controller's IP address (GetIP), read after a passed connection test.</summary>
    Dim MemIP As String = ""

    Private Sub FrmSample_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ss As String = UCase(Command())
        Dim Pos As Integer

        Language = InStr(ss, "/JP") > 0
        ' Without /MID= the check passes; with it, the two characters after it must be 44.
        Pos = InStr(ss, "/MID=")
        BelmeZoMode = Pos > 0
        If BelmeZoMode AndAlso Mid(ss, Pos + 5, 2) <> "44" Then
            MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
            End
        End If

        Init232CSetting()
        InitLANSetting()
        LANobj.Host = LAN_RemoteHost
        LANobj.PortNum = LAN_RemotePort
        LANobj.TimeOut = LAN_TimeOut
        LANobj.Delimiter = LAN_Delimiter
        InterfaceType = IF_RS232C
        InitCtlSetting()
        Load_Settings()
        If Mode_Ctl Then InitSHOTMode() Else InitHITMode()

        If Language Then
            ButtonComm.Text = "通信設定"
            ButtonUnit.Text = "単位"
            ButtonTest.Text = "通信テスト"
            ButtonStage.Text = "ステージ操作"
            ButtonProgram.Text = "プログラム"
            ButtonMemory.Text = "メモリスイッチ"
            ButtonEnd.Text = "終了"
        End If
        std_IsTestable = False
        ShowState()
    End Sub

    Private Sub FrmSample_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Save_Settings()
    End Sub

    ''' <summary>Shows dialect and interface; the functions open only after a passed connection test.</summary>
    Private Sub ShowState()
        LabelState.Text = If(Mode_Ctl, "SHOT", "HIT") & " / " &
            If(InterfaceType = IF_LAN, "LAN " & LANobj.Host & ":" & LANobj.PortNum, "RS-232C COM" & RSobj.CommPort)
        If std_IsTestable Then LabelState.Text &= If(Language, " / 接続中 IP ", " / connected, IP ") & MemIP
        ButtonComm.Enabled = Not std_IsTestable
        ButtonUnit.Enabled = Not std_IsTestable
        ButtonStage.Enabled = std_IsTestable
        ButtonProgram.Enabled = std_IsTestable
        ButtonMemory.Enabled = std_IsTestable
    End Sub

    Private Sub ButtonComm_Click(sender As Object, e As EventArgs) Handles ButtonComm.Click
        Dim Comm As New FrmComm
        ' OBDETO-203 speaks SHOT (Mode_Ctl True) or HIT only.
        Comm.RadioButton_ESP.Visible = False
        Comm.RadioButton_GCODE.Visible = False
        Comm.tMode_Ctl = If(Mode_Ctl, 0, 1)
        Comm.ShowDialog()
        Mode_Ctl = (Comm.tMode_Ctl = 0)
        ShowState()
    End Sub

    Private Sub ButtonUnit_Click(sender As Object, e As EventArgs) Handles ButtonUnit.Click
        FrmUnit.ShowDialog()
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        FrmTest.ShowDialog()
        MemIP = ""
        If std_IsTestable Then GetIP(MemIP)
        ShowState()
    End Sub

    Private Sub ButtonStage_Click(sender As Object, e As EventArgs) Handles ButtonStage.Click
        If Not Check_StageType(AxesNo) Then Exit Sub
        Using Stage As New FrmStage
            Stage.ShowDialog()
        End Using
        ShowState()
    End Sub

    Private Sub ButtonProgram_Click(sender As Object, e As EventArgs) Handles ButtonProgram.Click
        frmProgram.ShowDialog()
        ShowState()
    End Sub

    Private Sub ButtonMemory_Click(sender As Object, e As EventArgs) Handles ButtonMemory.Click
        Using Memory As New FrmMemory
            Memory.ShowDialog()
        End Using
        ShowState()
    End Sub

    Private Sub ButtonEnd_Click(sender As Object, e As EventArgs) Handles ButtonEnd.Click
        Close()
    End Sub
End Class
