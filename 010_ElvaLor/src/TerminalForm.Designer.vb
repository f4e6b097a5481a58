<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerminalForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents TemTextBox As System.Windows.Forms.TextBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents SendText As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: 以下のプロシージャは Windows フォーム デザイナで必要です
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TerminalForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.SendText = New System.Windows.Forms.TextBox
		Me.TemTextBox = New System.Windows.Forms.TextBox
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.SendText.AcceptsReturn = True
		Me.SendText.BackColor = System.Drawing.SystemColors.Window
		Me.SendText.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.SendText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.SendText.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SendText.Location = New System.Drawing.Point(128, 16)
		Me.SendText.MaxLength = 0
		Me.SendText.Name = "SendText"
		Me.SendText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SendText.Size = New System.Drawing.Size(311, 21)
		Me.SendText.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.SendText, "送信文字列を入力")
		Me.TemTextBox.AcceptsReturn = True
		Me.TemTextBox.BackColor = System.Drawing.SystemColors.Window
		Me.TemTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TemTextBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TemTextBox.Location = New System.Drawing.Point(8, 48)
		Me.TemTextBox.MaxLength = 0
		Me.TemTextBox.Multiline = True
		Me.TemTextBox.Name = "TemTextBox"
		Me.TemTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TemTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.TemTextBox.Size = New System.Drawing.Size(436, 347)
		Me.TemTextBox.TabIndex = 1
		Me.TemTextBox.WordWrap = False
		Me.Timer1.Interval = 1000
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(368, 400)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(65, 33)
		Me.Command1.TabIndex = 2
		Me.Command1.Text = "End"
		Me.Command1.UseVisualStyleBackColor = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(2, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(129, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Send Charactor"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(451, 437)
		Me.Controls.Add(TemTextBox)
		Me.Controls.Add(Command1)
		Me.Controls.Add(SendText)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "TerminalForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Terminal"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
