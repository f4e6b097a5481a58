<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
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
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents OFFPicture As System.Windows.Forms.PictureBox
    Public WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents OKPicture As System.Windows.Forms.PictureBox
	Public WithEvents NGPicture As System.Windows.Forms.PictureBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents TestCommand As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTest))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.OFFPicture = New System.Windows.Forms.PictureBox
		Me.ProgressBar = New System.Windows.Forms.ProgressBar
		Me.OKPicture = New System.Windows.Forms.PictureBox
		Me.NGPicture = New System.Windows.Forms.PictureBox
		Me.TestCommand = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.ButtonDisconnect = New System.Windows.Forms.Button
		Me.Frame1.SuspendLayout()
		CType(Me.OFFPicture, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OKPicture, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NGPicture, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(389, 24)
		Me.MainMenu1.TabIndex = 3
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.OFFPicture)
		Me.Frame1.Controls.Add(Me.ProgressBar)
		Me.Frame1.Controls.Add(Me.OKPicture)
		Me.Frame1.Controls.Add(Me.NGPicture)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(200, 48)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(161, 137)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Result"
		'
		'OFFPicture
		'
		Me.OFFPicture.BackColor = System.Drawing.SystemColors.Window
		Me.OFFPicture.Cursor = System.Windows.Forms.Cursors.Default
		Me.OFFPicture.ForeColor = System.Drawing.Color.Black
		Me.OFFPicture.Image = CType(resources.GetObject("OFFPicture.Image"), System.Drawing.Image)
		Me.OFFPicture.Location = New System.Drawing.Point(32, 35)
		Me.OFFPicture.Name = "OFFPicture"
		Me.OFFPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OFFPicture.Size = New System.Drawing.Size(96, 79)
		Me.OFFPicture.TabIndex = 6
		Me.OFFPicture.TabStop = False
		Me.OFFPicture.Visible = False
		'
		'ProgressBar
		'
		Me.ProgressBar.Location = New System.Drawing.Point(16, 64)
		Me.ProgressBar.Maximum = 10
		Me.ProgressBar.Name = "ProgressBar"
		Me.ProgressBar.Size = New System.Drawing.Size(129, 25)
		Me.ProgressBar.TabIndex = 5
		'
		'OKPicture
		'
		Me.OKPicture.BackColor = System.Drawing.SystemColors.Window
		Me.OKPicture.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKPicture.ForeColor = System.Drawing.SystemColors.WindowText
		Me.OKPicture.Image = CType(resources.GetObject("OKPicture.Image"), System.Drawing.Image)
		Me.OKPicture.Location = New System.Drawing.Point(32, 32)
		Me.OKPicture.Name = "OKPicture"
		Me.OKPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKPicture.Size = New System.Drawing.Size(104, 83)
		Me.OKPicture.TabIndex = 4
		Me.OKPicture.TabStop = False
		Me.OKPicture.Visible = False
		'
		'NGPicture
		'
		Me.NGPicture.BackColor = System.Drawing.SystemColors.Window
		Me.NGPicture.Cursor = System.Windows.Forms.Cursors.Default
		Me.NGPicture.ForeColor = System.Drawing.SystemColors.WindowText
		Me.NGPicture.Image = CType(resources.GetObject("NGPicture.Image"), System.Drawing.Image)
		Me.NGPicture.Location = New System.Drawing.Point(32, 32)
		Me.NGPicture.Name = "NGPicture"
		Me.NGPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NGPicture.Size = New System.Drawing.Size(104, 83)
		Me.NGPicture.TabIndex = 3
		Me.NGPicture.TabStop = False
		Me.NGPicture.Visible = False
		'
		'TestCommand
		'
		Me.TestCommand.BackColor = System.Drawing.SystemColors.Control
		Me.TestCommand.Cursor = System.Windows.Forms.Cursors.Default
		Me.TestCommand.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TestCommand.Location = New System.Drawing.Point(59, 57)
		Me.TestCommand.Name = "TestCommand"
		Me.TestCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TestCommand.Size = New System.Drawing.Size(81, 50)
		Me.TestCommand.TabIndex = 1
		Me.TestCommand.Text = "Connect"
		Me.TestCommand.UseVisualStyleBackColor = False
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(288, 216)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(81, 25)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "OK"
		Me.OKButton.UseVisualStyleBackColor = False
		'
		'ButtonDisconnect
		'
		Me.ButtonDisconnect.BackColor = System.Drawing.SystemColors.Control
		Me.ButtonDisconnect.Cursor = System.Windows.Forms.Cursors.Default
		Me.ButtonDisconnect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ButtonDisconnect.Location = New System.Drawing.Point(59, 135)
		Me.ButtonDisconnect.Name = "ButtonDisconnect"
		Me.ButtonDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ButtonDisconnect.Size = New System.Drawing.Size(81, 50)
		Me.ButtonDisconnect.TabIndex = 6
		Me.ButtonDisconnect.Text = "Disconnect"
		Me.ButtonDisconnect.UseVisualStyleBackColor = False
		'
		'frmTest
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(389, 254)
		Me.Controls.Add(Me.ButtonDisconnect)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.TestCommand)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(184, 269)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTest"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Communications Test"
		Me.Frame1.ResumeLayout(False)
		CType(Me.OFFPicture, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OKPicture, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NGPicture, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Public WithEvents ButtonDisconnect As System.Windows.Forms.Button
#End Region
End Class
