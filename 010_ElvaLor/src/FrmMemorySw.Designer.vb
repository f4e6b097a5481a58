<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class FrmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the controls the FrmMemorySw pieces use: the file menu, 14 tab pages each holding one grid
    ''' (DGV_0 to DGV_13), the value list CmbInput that floats over the grids, the upload and download buttons,
    ''' the IP group, the status bar and the file dialogs.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.CmbInput = New System.Windows.Forms.ComboBox()
        Me.CmdLoadMemorySw = New System.Windows.Forms.Button()
        Me.CmdSaveMemorySw = New System.Windows.Forms.Button()
        Me.GroupBox_IP = New System.Windows.Forms.GroupBox()
        Me.Label_IP = New System.Windows.Forms.Label()
        Me.StsBar1 = New System.Windows.Forms.StatusStrip()
        Me._StsBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CDl1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CDl1Save = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()

        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "ファイル"
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Text = "開く"
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Text = "保存"
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "終了"
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileExit})
        Me.MainMenu1.Items.Add(Me.mnuFile)
        Me.MainMenu1.Name = "MainMenu1"

        Dim Pages() As TabPage = {Me._SSTab1_TabPage0, Me._SSTab1_TabPage1, Me._SSTab1_TabPage2, Me._SSTab1_TabPage3,
            Me._SSTab1_TabPage4, Me._SSTab1_TabPage5, Me._SSTab1_TabPage6, Me._SSTab1_TabPage7, Me._SSTab1_TabPage8,
            Me._SSTab1_TabPage9, Me._SSTab1_TabPage10, Me._SSTab1_TabPage11, Me._SSTab1_TabPage12, Me._SSTab1_TabPage13}
        Dim Grids(13) As DataGridView
        Dim Titles() As String = {"共通", "インターフェイス", "センサ", "軸", "ドライバ", "速度共通", "速度SF/H", "速度G/E",
            "原点共通", "原点SF/H", "原点G/E", "フィードバック", "ソフトリミット", "座標系"}
        For i As Integer = 0 To 13
            Pages(i) = New TabPage With {.Name = "_SSTab1_TabPage" & i, .Text = Titles(i)}
            Grids(i) = New DataGridView With {.Name = "DGV_" & i, .Location = New System.Drawing.Point(3, 3),
                .Size = New System.Drawing.Size(402, 330), .ScrollBars = ScrollBars.Vertical}
            Pages(i).Controls.Add(Grids(i))
            Me.SSTab1.TabPages.Add(Pages(i))
        Next
        Me._SSTab1_TabPage0 = Pages(0) : Me._SSTab1_TabPage1 = Pages(1) : Me._SSTab1_TabPage2 = Pages(2)
        Me._SSTab1_TabPage3 = Pages(3) : Me._SSTab1_TabPage4 = Pages(4) : Me._SSTab1_TabPage5 = Pages(5)
        Me._SSTab1_TabPage6 = Pages(6) : Me._SSTab1_TabPage7 = Pages(7) : Me._SSTab1_TabPage8 = Pages(8)
        Me._SSTab1_TabPage9 = Pages(9) : Me._SSTab1_TabPage10 = Pages(10) : Me._SSTab1_TabPage11 = Pages(11)
        Me._SSTab1_TabPage12 = Pages(12) : Me._SSTab1_TabPage13 = Pages(13)
        Me.DGV_0 = Grids(0) : Me.DGV_1 = Grids(1) : Me.DGV_2 = Grids(2) : Me.DGV_3 = Grids(3) : Me.DGV_4 = Grids(4)
        Me.DGV_5 = Grids(5) : Me.DGV_6 = Grids(6) : Me.DGV_7 = Grids(7) : Me.DGV_8 = Grids(8) : Me.DGV_9 = Grids(9)
        Me.DGV_10 = Grids(10) : Me.DGV_11 = Grids(11) : Me.DGV_12 = Grids(12) : Me.DGV_13 = Grids(13)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Multiline = True
        Me.SSTab1.Location = New System.Drawing.Point(8, 30)
        Me.SSTab1.Size = New System.Drawing.Size(418, 400)

        Me.CmbInput.Name = "CmbInput"
        Me.CmbInput.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbInput.Location = New System.Drawing.Point(234, 100)
        Me.CmbInput.Size = New System.Drawing.Size(158, 22)
        Me.CmbInput.Visible = False

        Me.CmdLoadMemorySw.Name = "CmdLoadMemorySw"
        Me.CmdLoadMemorySw.Text = "メモリスイッチ呼出"
        Me.CmdLoadMemorySw.Location = New System.Drawing.Point(8, 440)
        Me.CmdLoadMemorySw.Size = New System.Drawing.Size(190, 32)
        Me.CmdSaveMemorySw.Name = "CmdSaveMemorySw"
        Me.CmdSaveMemorySw.Text = "メモリスイッチ送信"
        Me.CmdSaveMemorySw.Location = New System.Drawing.Point(206, 440)
        Me.CmdSaveMemorySw.Size = New System.Drawing.Size(190, 32)

        Me.GroupBox_IP.Name = "GroupBox_IP"
        Me.GroupBox_IP.Text = "IPアドレス"
        Me.GroupBox_IP.Location = New System.Drawing.Point(434, 50)
        Me.GroupBox_IP.Size = New System.Drawing.Size(150, 50)
        Me.Label_IP.Name = "Label_IP"
        Me.Label_IP.Location = New System.Drawing.Point(10, 22)
        Me.Label_IP.Size = New System.Drawing.Size(130, 20)
        Me.GroupBox_IP.Controls.Add(Me.Label_IP)

        Me._StsBar1_Panel1.Name = "_StsBar1_Panel1"
        Me.StsBar1.Items.Add(Me._StsBar1_Panel1)
        Me.StsBar1.Name = "StsBar1"

        Me.Controls.Add(Me.CmbInput)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CmdLoadMemorySw)
        Me.Controls.Add(Me.CmdSaveMemorySw)
        Me.Controls.Add(Me.GroupBox_IP)
        Me.Controls.Add(Me.StsBar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.ClientSize = New System.Drawing.Size(434, 505)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmMemorySw"
        Me.Text = "メモリスイッチ"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents _StsBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _SSTab1_TabPage0 As TabPage
    Friend WithEvents _SSTab1_TabPage1 As TabPage
    Friend WithEvents _SSTab1_TabPage2 As TabPage
    Friend WithEvents _SSTab1_TabPage3 As TabPage
    Friend WithEvents _SSTab1_TabPage4 As TabPage
    Friend WithEvents _SSTab1_TabPage5 As TabPage
    Friend WithEvents _SSTab1_TabPage6 As TabPage
End Class
