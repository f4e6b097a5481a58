<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmLAN
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents CmdInitSet As System.Windows.Forms.Button
    Public WithEvents TextPort As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents TextHost As System.Windows.Forms.TextBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents TextTimOut As System.Windows.Forms.TextBox
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents LblDelimiter As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLAN))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextTimOut = New System.Windows.Forms.TextBox()
        Me.CmdInitSet = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TextPort = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TextHost = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.LblDelimiter = New System.Windows.Forms.Label()
        Me.LabelMsg = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextTimOut
        '
        Me.TextTimOut.AcceptsReturn = True
        Me.TextTimOut.BackColor = System.Drawing.SystemColors.Window
        Me.TextTimOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTimOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTimOut.Location = New System.Drawing.Point(16, 16)
        Me.TextTimOut.MaxLength = 5
        Me.TextTimOut.Name = "TextTimOut"
        Me.TextTimOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTimOut.Size = New System.Drawing.Size(55, 19)
        Me.TextTimOut.TabIndex = 2
        Me.TextTimOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextTimOut, "ﾀｲﾑｱｳﾄ時間（秒）を設定します。")
        '
        'CmdInitSet
        '
        Me.CmdInitSet.BackColor = System.Drawing.SystemColors.Control
        Me.CmdInitSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdInitSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdInitSet.Location = New System.Drawing.Point(9, 134)
        Me.CmdInitSet.Name = "CmdInitSet"
        Me.CmdInitSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdInitSet.Size = New System.Drawing.Size(81, 25)
        Me.CmdInitSet.TabIndex = 10
        Me.CmdInitSet.Text = "Setting"
        Me.CmdInitSet.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextPort)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 64)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(113, 45)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Port"
        '
        'TextPort
        '
        Me.TextPort.AcceptsReturn = True
        Me.TextPort.BackColor = System.Drawing.SystemColors.Window
        Me.TextPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPort.Location = New System.Drawing.Point(8, 16)
        Me.TextPort.MaxLength = 0
        Me.TextPort.Name = "TextPort"
        Me.TextPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextPort.Size = New System.Drawing.Size(97, 19)
        Me.TextPort.TabIndex = 1
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TextHost)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(297, 45)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Host"
        '
        'TextHost
        '
        Me.TextHost.AcceptsReturn = True
        Me.TextHost.BackColor = System.Drawing.SystemColors.Window
        Me.TextHost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextHost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextHost.Location = New System.Drawing.Point(8, 16)
        Me.TextHost.MaxLength = 0
        Me.TextHost.Name = "TextHost"
        Me.TextHost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextHost.Size = New System.Drawing.Size(281, 19)
        Me.TextHost.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(137, 134)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.CausesValidation = False
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(225, 134)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.TabIndex = 4
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TextTimOut)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(124, 64)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(90, 45)
        Me.Frame7.TabIndex = 6
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Timeout"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.LblDelimiter)
        Me.Frame6.Enabled = False
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(216, 64)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(91, 45)
        Me.Frame6.TabIndex = 5
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Delimiter"
        '
        'LblDelimiter
        '
        Me.LblDelimiter.BackColor = System.Drawing.SystemColors.Control
        Me.LblDelimiter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDelimiter.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDelimiter.Enabled = False
        Me.LblDelimiter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblDelimiter.Location = New System.Drawing.Point(16, 16)
        Me.LblDelimiter.Name = "LblDelimiter"
        Me.LblDelimiter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDelimiter.Size = New System.Drawing.Size(49, 17)
        Me.LblDelimiter.TabIndex = 9
        Me.LblDelimiter.Text = "CRLF"
        Me.LblDelimiter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMsg
        '
        Me.LabelMsg.AutoSize = True
        Me.LabelMsg.ForeColor = System.Drawing.Color.Red
        Me.LabelMsg.Location = New System.Drawing.Point(12, 116)
        Me.LabelMsg.Name = "LabelMsg"
        Me.LabelMsg.Size = New System.Drawing.Size(76, 12)
        Me.LabelMsg.TabIndex = 14
        Me.LabelMsg.Text = "Checking IP ..."
        Me.LabelMsg.Visible = False
        '
        'FrmLAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(312, 166)
        Me.Controls.Add(Me.LabelMsg)
        Me.Controls.Add(Me.CmdInitSet)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLAN"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LAN Settings"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelMsg As Label
#End Region
End Class
