<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemorySw2
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub
    'Form は コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Public WithEvents CmdSaveMemorySw As System.Windows.Forms.Button
    Public WithEvents CmdLoadMemorySw As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CmdSaveMemorySw = New System.Windows.Forms.Button()
        Me.CmdLoadMemorySw = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox_Device = New System.Windows.Forms.TextBox()
        Me.Label_Device = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label_Item = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdSaveMemorySw
        '
        Me.CmdSaveMemorySw.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSaveMemorySw.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveMemorySw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveMemorySw.Location = New System.Drawing.Point(651, 114)
        Me.CmdSaveMemorySw.Name = "CmdSaveMemorySw"
        Me.CmdSaveMemorySw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveMemorySw.Size = New System.Drawing.Size(137, 25)
        Me.CmdSaveMemorySw.TabIndex = 8
        Me.CmdSaveMemorySw.Text = "設定内容書込"
        Me.CmdSaveMemorySw.UseVisualStyleBackColor = False
        '
        'CmdLoadMemorySw
        '
        Me.CmdLoadMemorySw.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLoadMemorySw.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadMemorySw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLoadMemorySw.Location = New System.Drawing.Point(651, 82)
        Me.CmdLoadMemorySw.Name = "CmdLoadMemorySw"
        Me.CmdLoadMemorySw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadMemorySw.Size = New System.Drawing.Size(137, 25)
        Me.CmdLoadMemorySw.TabIndex = 7
        Me.CmdLoadMemorySw.Text = "設定内容呼出"
        Me.CmdLoadMemorySw.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(822, 24)
        Me.MainMenu1.TabIndex = 9
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileLine1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(67, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(161, 22)
        Me.mnuFileOpen.Text = "開く(&O)..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(161, 22)
        Me.mnuFileSave.Text = "保存(&S)..."
        '
        'mnuFileLine1
        '
        Me.mnuFileLine1.Name = "mnuFileLine1"
        Me.mnuFileLine1.Size = New System.Drawing.Size(158, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(161, 22)
        Me.mnuFileExit.Text = "閉じる(X)"
        '
        'TextBox_Device
        '
        Me.TextBox_Device.Location = New System.Drawing.Point(727, 43)
        Me.TextBox_Device.Name = "TextBox_Device"
        Me.TextBox_Device.Size = New System.Drawing.Size(30, 19)
        Me.TextBox_Device.TabIndex = 10
        Me.TextBox_Device.Text = "99"
        Me.TextBox_Device.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_Device
        '
        Me.Label_Device.AutoSize = True
        Me.Label_Device.Location = New System.Drawing.Point(649, 46)
        Me.Label_Device.Name = "Label_Device"
        Me.Label_Device.Size = New System.Drawing.Size(55, 12)
        Me.Label_Device.TabIndex = 11
        Me.Label_Device.Text = "デバイス№"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 27)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(603, 446)
        Me.DataGridView1.TabIndex = 12
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.LightSalmon
        Me.PictureBox1.Location = New System.Drawing.Point(651, 189)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 15)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Label_Item
        '
        Me.Label_Item.AutoSize = True
        Me.Label_Item.Location = New System.Drawing.Point(687, 192)
        Me.Label_Item.Name = "Label_Item"
        Me.Label_Item.Size = New System.Drawing.Size(101, 12)
        Me.Label_Item.TabIndex = 14
        Me.Label_Item.Text = "MemorySwitchItem"
        '
        'frmMemorySw2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 478)
        Me.Controls.Add(Me.Label_Item)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label_Device)
        Me.Controls.Add(Me.TextBox_Device)
        Me.Controls.Add(Me.CmdSaveMemorySw)
        Me.Controls.Add(Me.CmdLoadMemorySw)
        Me.Controls.Add(Me.MainMenu1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemorySw2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMemorySw2"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileLine1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox_Device As System.Windows.Forms.TextBox
    Friend WithEvents Label_Device As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label_Item As Label
#End Region
End Class
