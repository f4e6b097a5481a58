<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmProgram
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileLine1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditAdd As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditInsert As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditDelete As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditLine1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditInPaste As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditLine2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditNumber As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents CmdStopPrg As System.Windows.Forms.Button
	Public WithEvents LblPrgLine As System.Windows.Forms.Label
	Public WithEvents LblPrgNo As System.Windows.Forms.Label
	Public WithEvents FramePrgRun As System.Windows.Forms.GroupBox
	Public WithEvents ComboPrgNo As System.Windows.Forms.ComboBox
	Public WithEvents CmdNewPrg As System.Windows.Forms.Button
	Public WithEvents CmdRunPrg As System.Windows.Forms.Button
	Public WithEvents CmdLoadPrg As System.Windows.Forms.Button
	Public WithEvents CmdSavePrg As System.Windows.Forms.Button
	Public CDl1Open As System.Windows.Forms.OpenFileDialog
	Public CDl1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents CmdCreatePrg As System.Windows.Forms.Button
	Public WithEvents _StsBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StsBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents DGVGrid As System.Windows.Forms.DataGridView
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgram))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditInPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.CmdStopPrg = New System.Windows.Forms.Button
        Me.FramePrgRun = New System.Windows.Forms.GroupBox
        Me.LblPrgLine = New System.Windows.Forms.Label
        Me.LblPrgNo = New System.Windows.Forms.Label
        Me.ComboPrgNo = New System.Windows.Forms.ComboBox
        Me.CmdNewPrg = New System.Windows.Forms.Button
        Me.CmdRunPrg = New System.Windows.Forms.Button
        Me.CmdLoadPrg = New System.Windows.Forms.Button
        Me.CmdSavePrg = New System.Windows.Forms.Button
        Me.CDl1Open = New System.Windows.Forms.OpenFileDialog
        Me.CDl1Save = New System.Windows.Forms.SaveFileDialog
        Me.CmdCreatePrg = New System.Windows.Forms.Button
        Me.StsBar1 = New System.Windows.Forms.StatusStrip
        Me._StsBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.DGVGrid = New System.Windows.Forms.DataGridView
        Me.MainMenu1.SuspendLayout()
        Me.FramePrgRun.SuspendLayout()
        Me.StsBar1.SuspendLayout()
        CType(Me.DGVGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(564, 26)
        Me.MainMenu1.TabIndex = 11
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileLine1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(85, 22)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileOpen.Text = "開く(&O)..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileSave.Text = "保存(&S)..."
        '
        'mnuFileLine1
        '
        Me.mnuFileLine1.Name = "mnuFileLine1"
        Me.mnuFileLine1.Size = New System.Drawing.Size(176, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(179, 22)
        Me.mnuFileExit.Text = "閉じる(&X)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditAdd, Me.mnuEditInsert, Me.mnuEditDelete, Me.mnuEditLine1, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditInPaste, Me.mnuEditLine2, Me.mnuEditNumber})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(73, 22)
        Me.mnuEdit.Text = "行編集(&E)"
        '
        'mnuEditAdd
        '
        Me.mnuEditAdd.Name = "mnuEditAdd"
        Me.mnuEditAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEditAdd.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditAdd.Text = "行追加(&A)"
        '
        'mnuEditInsert
        '
        Me.mnuEditInsert.Name = "mnuEditInsert"
        Me.mnuEditInsert.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuEditInsert.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditInsert.Text = "行挿入(&I)"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Name = "mnuEditDelete"
        Me.mnuEditDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditDelete.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditDelete.Text = "行切り取り(&U)"
        '
        'mnuEditLine1
        '
        Me.mnuEditLine1.Name = "mnuEditLine1"
        Me.mnuEditLine1.Size = New System.Drawing.Size(222, 6)
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditCopy.Text = "行複写(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditPaste.Text = "行貼り付け(&P)"
        '
        'mnuEditInPaste
        '
        Me.mnuEditInPaste.Name = "mnuEditInPaste"
        Me.mnuEditInPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuEditInPaste.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditInPaste.Text = "行挿入貼り付け(&T)"
        '
        'mnuEditLine2
        '
        Me.mnuEditLine2.Name = "mnuEditLine2"
        Me.mnuEditLine2.Size = New System.Drawing.Size(222, 6)
        '
        'mnuEditNumber
        '
        Me.mnuEditNumber.Name = "mnuEditNumber"
        Me.mnuEditNumber.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuEditNumber.Size = New System.Drawing.Size(225, 22)
        Me.mnuEditNumber.Text = "行番号整理(&N)"
        '
        'CmdStopPrg
        '
        Me.CmdStopPrg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStopPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStopPrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStopPrg.Location = New System.Drawing.Point(440, 160)
        Me.CmdStopPrg.Name = "CmdStopPrg"
        Me.CmdStopPrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStopPrg.Size = New System.Drawing.Size(121, 25)
        Me.CmdStopPrg.TabIndex = 7
        Me.CmdStopPrg.Text = "プログラム停止"
        Me.CmdStopPrg.UseVisualStyleBackColor = False
        '
        'FramePrgRun
        '
        Me.FramePrgRun.BackColor = System.Drawing.SystemColors.Control
        Me.FramePrgRun.Controls.Add(Me.LblPrgLine)
        Me.FramePrgRun.Controls.Add(Me.LblPrgNo)
        Me.FramePrgRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePrgRun.Location = New System.Drawing.Point(440, 224)
        Me.FramePrgRun.Name = "FramePrgRun"
        Me.FramePrgRun.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePrgRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePrgRun.Size = New System.Drawing.Size(121, 81)
        Me.FramePrgRun.TabIndex = 10
        Me.FramePrgRun.TabStop = False
        Me.FramePrgRun.Text = "プログラム実行中"
        '
        'LblPrgLine
        '
        Me.LblPrgLine.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrgLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrgLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrgLine.Location = New System.Drawing.Point(16, 32)
        Me.LblPrgLine.Name = "LblPrgLine"
        Me.LblPrgLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrgLine.Size = New System.Drawing.Size(89, 41)
        Me.LblPrgLine.TabIndex = 12
        '
        'LblPrgNo
        '
        Me.LblPrgNo.BackColor = System.Drawing.SystemColors.Control
        Me.LblPrgNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPrgNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPrgNo.Location = New System.Drawing.Point(16, 16)
        Me.LblPrgNo.Name = "LblPrgNo"
        Me.LblPrgNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPrgNo.Size = New System.Drawing.Size(89, 17)
        Me.LblPrgNo.TabIndex = 11
        '
        'ComboPrgNo
        '
        Me.ComboPrgNo.BackColor = System.Drawing.SystemColors.Window
        Me.ComboPrgNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboPrgNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrgNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboPrgNo.Items.AddRange(New Object() {"No.0", "No.1", "No.2", "No.3", "No.4", "No.5", "No.6", "No.7", "No.8", "No.9"})
        Me.ComboPrgNo.Location = New System.Drawing.Point(440, 192)
        Me.ComboPrgNo.Name = "ComboPrgNo"
        Me.ComboPrgNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboPrgNo.Size = New System.Drawing.Size(121, 20)
        Me.ComboPrgNo.TabIndex = 8
        '
        'CmdNewPrg
        '
        Me.CmdNewPrg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNewPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNewPrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNewPrg.Location = New System.Drawing.Point(440, 32)
        Me.CmdNewPrg.Name = "CmdNewPrg"
        Me.CmdNewPrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNewPrg.Size = New System.Drawing.Size(121, 25)
        Me.CmdNewPrg.TabIndex = 2
        Me.CmdNewPrg.Text = "新規作成"
        Me.CmdNewPrg.UseVisualStyleBackColor = False
        '
        'CmdRunPrg
        '
        Me.CmdRunPrg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRunPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRunPrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRunPrg.Location = New System.Drawing.Point(440, 128)
        Me.CmdRunPrg.Name = "CmdRunPrg"
        Me.CmdRunPrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRunPrg.Size = New System.Drawing.Size(121, 25)
        Me.CmdRunPrg.TabIndex = 6
        Me.CmdRunPrg.Text = "プログラム実行"
        Me.CmdRunPrg.UseVisualStyleBackColor = False
        '
        'CmdLoadPrg
        '
        Me.CmdLoadPrg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLoadPrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadPrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLoadPrg.Location = New System.Drawing.Point(440, 96)
        Me.CmdLoadPrg.Name = "CmdLoadPrg"
        Me.CmdLoadPrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadPrg.Size = New System.Drawing.Size(121, 25)
        Me.CmdLoadPrg.TabIndex = 5
        Me.CmdLoadPrg.Text = "プログラム呼出"
        Me.CmdLoadPrg.UseVisualStyleBackColor = False
        '
        'CmdSavePrg
        '
        Me.CmdSavePrg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSavePrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSavePrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSavePrg.Location = New System.Drawing.Point(440, 64)
        Me.CmdSavePrg.Name = "CmdSavePrg"
        Me.CmdSavePrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSavePrg.Size = New System.Drawing.Size(121, 25)
        Me.CmdSavePrg.TabIndex = 4
        Me.CmdSavePrg.Text = "プログラム送信"
        Me.CmdSavePrg.UseVisualStyleBackColor = False
        '
        'CmdCreatePrg
        '
        Me.CmdCreatePrg.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCreatePrg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCreatePrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCreatePrg.Location = New System.Drawing.Point(440, 400)
        Me.CmdCreatePrg.Name = "CmdCreatePrg"
        Me.CmdCreatePrg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCreatePrg.Size = New System.Drawing.Size(73, 25)
        Me.CmdCreatePrg.TabIndex = 1
        Me.CmdCreatePrg.Text = "プログラム作成"
        Me.CmdCreatePrg.UseVisualStyleBackColor = False
        Me.CmdCreatePrg.Visible = False
        '
        'StsBar1
        '
        Me.StsBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StsBar1_Panel1})
        Me.StsBar1.Location = New System.Drawing.Point(0, 427)
        Me.StsBar1.Name = "StsBar1"
        Me.StsBar1.Size = New System.Drawing.Size(564, 22)
        Me.StsBar1.TabIndex = 9
        '
        '_StsBar1_Panel1
        '
        Me._StsBar1_Panel1.AutoSize = False
        Me._StsBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StsBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StsBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StsBar1_Panel1.Name = "_StsBar1_Panel1"
        Me._StsBar1_Panel1.Size = New System.Drawing.Size(96, 22)
        Me._StsBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVGrid
        '
        Me.DGVGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVGrid.Location = New System.Drawing.Point(0, 32)
        Me.DGVGrid.Name = "DGVGrid"
        Me.DGVGrid.RowTemplate.Height = 21
        Me.DGVGrid.Size = New System.Drawing.Size(433, 393)
        Me.DGVGrid.TabIndex = 12
        '
        'frmProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(564, 449)
        Me.Controls.Add(Me.DGVGrid)
        Me.Controls.Add(Me.CmdStopPrg)
        Me.Controls.Add(Me.FramePrgRun)
        Me.Controls.Add(Me.ComboPrgNo)
        Me.Controls.Add(Me.CmdNewPrg)
        Me.Controls.Add(Me.CmdRunPrg)
        Me.Controls.Add(Me.CmdLoadPrg)
        Me.Controls.Add(Me.CmdSavePrg)
        Me.Controls.Add(Me.CmdCreatePrg)
        Me.Controls.Add(Me.StsBar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgram"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プログラム"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FramePrgRun.ResumeLayout(False)
        Me.StsBar1.ResumeLayout(False)
        Me.StsBar1.PerformLayout()
        CType(Me.DGVGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
