' Designer half of the memory-switch window. It builds a fixed-size form with a data grid on the
' left, load and write buttons to its right, a hidden drop-down offering 1 to 4, a File menu with
' open, save and close entries, and a one-panel status bar. The constructor creates every control
' through InitializeComponent. Dispose releases the components container. Below the designer
' region, class-level fields hold flags and per-index Boolean tables.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMemorySw
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
	''' <summary>
	''' Every control field below stays Nothing until InitializeComponent has run, so it must come
	''' first in the constructor.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The components container is released only on an explicit Dispose; the base Dispose runs
		' in both cases.
		If Disposing Then
			' ToolTip1 is built with this container as its owner, so disposing the container also
			' releases the tooltip.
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
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents _StsBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StsBar1 As System.Windows.Forms.StatusStrip
	''' <summary>
	''' Neither dialog is declared WithEvents, so no Handles clause can bind to their events.
	''' </summary>
	Public CDl1Open As System.Windows.Forms.OpenFileDialog
	Public CDl1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents CmdSaveMemorySw As System.Windows.Forms.Button
    ''' <summary>
    ''' DropDownList style restricts input to the four listed items, and the box starts with Visible
    ''' set to False.
    ''' </summary>
    Public WithEvents CmbInput As System.Windows.Forms.ComboBox
    Public WithEvents CmdLoadMemorySw As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更可能です。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemorySw))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdSaveMemorySw = New System.Windows.Forms.Button()
        Me.CmdLoadMemorySw = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.StsBar1 = New System.Windows.Forms.StatusStrip()
        Me._StsBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CDl1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CDl1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CmbInput = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DGVMem = New System.Windows.Forms.DataGridView()
        Me.MainMenu1.SuspendLayout()
        Me.StsBar1.SuspendLayout()
        CType(Me.DGVMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdSaveMemorySw
        '
        Me.CmdSaveMemorySw.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSaveMemorySw.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSaveMemorySw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSaveMemorySw.Location = New System.Drawing.Point(587, 80)
        Me.CmdSaveMemorySw.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdSaveMemorySw.Name = "CmdSaveMemorySw"
        Me.CmdSaveMemorySw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSaveMemorySw.Size = New System.Drawing.Size(183, 31)
        Me.CmdSaveMemorySw.TabIndex = 4
        Me.CmdSaveMemorySw.Text = "メモリスイッチ書込"
        Me.ToolTip1.SetToolTip(Me.CmdSaveMemorySw, "画面の内容をメモリスイッチに書き込みます")
        Me.CmdSaveMemorySw.UseVisualStyleBackColor = False
        '
        'CmdLoadMemorySw
        '
        Me.CmdLoadMemorySw.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLoadMemorySw.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLoadMemorySw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLoadMemorySw.Location = New System.Drawing.Point(587, 40)
        Me.CmdLoadMemorySw.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdLoadMemorySw.Name = "CmdLoadMemorySw"
        Me.CmdLoadMemorySw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLoadMemorySw.Size = New System.Drawing.Size(183, 31)
        Me.CmdLoadMemorySw.TabIndex = 1
        Me.CmdLoadMemorySw.Text = "メモリスイッチ呼出"
        Me.ToolTip1.SetToolTip(Me.CmdLoadMemorySw, "現在のメモリスイッチ内容を呼び出します")
        Me.CmdLoadMemorySw.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(780, 28)
        Me.MainMenu1.TabIndex = 6
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileLine1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(82, 24)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(199, 26)
        Me.mnuFileOpen.Text = "開く(&O)..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(199, 26)
        Me.mnuFileSave.Text = "保存(&S)..."
        '
        'mnuFileLine1
        '
        Me.mnuFileLine1.Name = "mnuFileLine1"
        Me.mnuFileLine1.Size = New System.Drawing.Size(196, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(199, 26)
        Me.mnuFileExit.Text = "閉じる(X)"
        '
        'StsBar1
        '
        Me.StsBar1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StsBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StsBar1_Panel1})
        Me.StsBar1.Location = New System.Drawing.Point(0, 536)
        Me.StsBar1.Name = "StsBar1"
        Me.StsBar1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StsBar1.Size = New System.Drawing.Size(780, 22)
        Me.StsBar1.TabIndex = 5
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
        'CmbInput
        '
        Me.CmbInput.BackColor = System.Drawing.SystemColors.Window
        Me.CmbInput.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbInput.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CmbInput.Location = New System.Drawing.Point(328, 149)
        Me.CmbInput.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbInput.Name = "CmbInput"
        Me.CmbInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbInput.Size = New System.Drawing.Size(159, 23)
        Me.CmbInput.TabIndex = 2
        Me.CmbInput.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DGVMem
        '
        Me.DGVMem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVMem.Location = New System.Drawing.Point(0, 40)
        Me.DGVMem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DGVMem.Name = "DGVMem"
        Me.DGVMem.RowHeadersWidth = 51
        Me.DGVMem.RowTemplate.Height = 21
        Me.DGVMem.Size = New System.Drawing.Size(577, 491)
        Me.DGVMem.TabIndex = 7
        '
        'frmMemorySw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(780, 558)
        Me.Controls.Add(Me.StsBar1)
        Me.Controls.Add(Me.CmdSaveMemorySw)
        Me.Controls.Add(Me.CmbInput)
        Me.Controls.Add(Me.CmdLoadMemorySw)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.DGVMem)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMemorySw"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メモリスイッチ"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StsBar1.ResumeLayout(False)
        Me.StsBar1.PerformLayout()
        CType(Me.DGVMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' This second pair of dialogs is created beside CDl1Open and CDl1Save, but InitializeComponent
    ''' sets only OpenFileDialog1's FileName.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DGVMem As System.Windows.Forms.DataGridView
#End Region

	''' <summary>
	''' Declared with Dim at class level, so it is Private and starts at 0.
	''' </summary>
	Dim WkKeyAscii As Short
	
	''' <summary>
	''' Both flags start False.
	''' </summary>
	Dim CmbInputDispFlg As Boolean
	Dim ReadMemFlg As Boolean
	''' <summary>
	''' A bound of 20 gives 21 elements, indices 0 to 20, all False until set.
	''' </summary>
	Public SetupNumberWrite(20) As Boolean
	
	''' <summary>
	''' Indices run 0 to 20, the same 21 entries as SetupNumberWrite; entry 0 is False and entries 1
	''' to 20 are True.
	''' </summary>
	Dim SetupNumber() As Boolean = {False, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True, True}
	''' <summary>
	''' Declared As Object, so with Option Strict Off its member calls bind at run time.
	''' </summary>
	Dim TORVORIO02A_object As Object
End Class
