<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStage
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStage))
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupAxis_1 = New System.Windows.Forms.GroupBox
        Me.RadioStage_Ax1_3 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax1_2 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax1_1 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax1_0 = New System.Windows.Forms.RadioButton
        Me.GroupAxis_2 = New System.Windows.Forms.GroupBox
        Me.RadioStage_Ax2_3 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax2_2 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax2_1 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax2_0 = New System.Windows.Forms.RadioButton
        Me.GroupAxis_3 = New System.Windows.Forms.GroupBox
        Me.RadioStage_Ax3_3 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax3_2 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax3_1 = New System.Windows.Forms.RadioButton
        Me.RadioStage_Ax3_0 = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupAxis_1.SuspendLayout()
        Me.GroupAxis_2.SuspendLayout()
        Me.GroupAxis_3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCancel.Location = New System.Drawing.Point(221, 145)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCancel.Size = New System.Drawing.Size(81, 25)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonOK.Location = New System.Drawing.Point(309, 145)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonOK.Size = New System.Drawing.Size(81, 25)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'GroupAxis_1
        '
        Me.GroupAxis_1.Controls.Add(Me.RadioStage_Ax1_3)
        Me.GroupAxis_1.Controls.Add(Me.RadioStage_Ax1_2)
        Me.GroupAxis_1.Controls.Add(Me.RadioStage_Ax1_1)
        Me.GroupAxis_1.Controls.Add(Me.RadioStage_Ax1_0)
        Me.GroupAxis_1.Location = New System.Drawing.Point(12, 12)
        Me.GroupAxis_1.Name = "GroupAxis_1"
        Me.GroupAxis_1.Size = New System.Drawing.Size(122, 112)
        Me.GroupAxis_1.TabIndex = 4
        Me.GroupAxis_1.TabStop = False
        Me.GroupAxis_1.Text = "Axis 1"
        '
        'RadioStage_Ax1_3
        '
        Me.RadioStage_Ax1_3.AutoSize = True
        Me.RadioStage_Ax1_3.Location = New System.Drawing.Point(6, 84)
        Me.RadioStage_Ax1_3.Name = "RadioStage_Ax1_3"
        Me.RadioStage_Ax1_3.Size = New System.Drawing.Size(81, 16)
        Me.RadioStage_Ax1_3.TabIndex = 7
        Me.RadioStage_Ax1_3.TabStop = True
        Me.RadioStage_Ax1_3.Text = "Goniometer"
        Me.RadioStage_Ax1_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_2
        '
        Me.RadioStage_Ax1_2.AutoSize = True
        Me.RadioStage_Ax1_2.Location = New System.Drawing.Point(6, 62)
        Me.RadioStage_Ax1_2.Name = "RadioStage_Ax1_2"
        Me.RadioStage_Ax1_2.Size = New System.Drawing.Size(61, 16)
        Me.RadioStage_Ax1_2.TabIndex = 6
        Me.RadioStage_Ax1_2.TabStop = True
        Me.RadioStage_Ax1_2.Text = "Rotator"
        Me.RadioStage_Ax1_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_1
        '
        Me.RadioStage_Ax1_1.AutoSize = True
        Me.RadioStage_Ax1_1.Location = New System.Drawing.Point(6, 40)
        Me.RadioStage_Ax1_1.Name = "RadioStage_Ax1_1"
        Me.RadioStage_Ax1_1.Size = New System.Drawing.Size(74, 16)
        Me.RadioStage_Ax1_1.TabIndex = 5
        Me.RadioStage_Ax1_1.TabStop = True
        Me.RadioStage_Ax1_1.Text = "Positioner"
        Me.RadioStage_Ax1_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_0
        '
        Me.RadioStage_Ax1_0.AutoSize = True
        Me.RadioStage_Ax1_0.Location = New System.Drawing.Point(6, 18)
        Me.RadioStage_Ax1_0.Name = "RadioStage_Ax1_0"
        Me.RadioStage_Ax1_0.Size = New System.Drawing.Size(49, 16)
        Me.RadioStage_Ax1_0.TabIndex = 4
        Me.RadioStage_Ax1_0.TabStop = True
        Me.RadioStage_Ax1_0.Text = "None"
        Me.RadioStage_Ax1_0.UseVisualStyleBackColor = True
        '
        'GroupAxis_2
        '
        Me.GroupAxis_2.Controls.Add(Me.RadioStage_Ax2_3)
        Me.GroupAxis_2.Controls.Add(Me.RadioStage_Ax2_2)
        Me.GroupAxis_2.Controls.Add(Me.RadioStage_Ax2_1)
        Me.GroupAxis_2.Controls.Add(Me.RadioStage_Ax2_0)
        Me.GroupAxis_2.Location = New System.Drawing.Point(140, 12)
        Me.GroupAxis_2.Name = "GroupAxis_2"
        Me.GroupAxis_2.Size = New System.Drawing.Size(122, 112)
        Me.GroupAxis_2.TabIndex = 5
        Me.GroupAxis_2.TabStop = False
        Me.GroupAxis_2.Text = "Axis 2"
        '
        'RadioStage_Ax2_3
        '
        Me.RadioStage_Ax2_3.AutoSize = True
        Me.RadioStage_Ax2_3.Location = New System.Drawing.Point(6, 84)
        Me.RadioStage_Ax2_3.Name = "RadioStage_Ax2_3"
        Me.RadioStage_Ax2_3.Size = New System.Drawing.Size(81, 16)
        Me.RadioStage_Ax2_3.TabIndex = 7
        Me.RadioStage_Ax2_3.TabStop = True
        Me.RadioStage_Ax2_3.Text = "Goniometer"
        Me.RadioStage_Ax2_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_2
        '
        Me.RadioStage_Ax2_2.AutoSize = True
        Me.RadioStage_Ax2_2.Location = New System.Drawing.Point(6, 62)
        Me.RadioStage_Ax2_2.Name = "RadioStage_Ax2_2"
        Me.RadioStage_Ax2_2.Size = New System.Drawing.Size(61, 16)
        Me.RadioStage_Ax2_2.TabIndex = 6
        Me.RadioStage_Ax2_2.TabStop = True
        Me.RadioStage_Ax2_2.Text = "Rotator"
        Me.RadioStage_Ax2_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_1
        '
        Me.RadioStage_Ax2_1.AutoSize = True
        Me.RadioStage_Ax2_1.Location = New System.Drawing.Point(6, 40)
        Me.RadioStage_Ax2_1.Name = "RadioStage_Ax2_1"
        Me.RadioStage_Ax2_1.Size = New System.Drawing.Size(74, 16)
        Me.RadioStage_Ax2_1.TabIndex = 5
        Me.RadioStage_Ax2_1.TabStop = True
        Me.RadioStage_Ax2_1.Text = "Positioner"
        Me.RadioStage_Ax2_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_0
        '
        Me.RadioStage_Ax2_0.AutoSize = True
        Me.RadioStage_Ax2_0.Location = New System.Drawing.Point(6, 18)
        Me.RadioStage_Ax2_0.Name = "RadioStage_Ax2_0"
        Me.RadioStage_Ax2_0.Size = New System.Drawing.Size(49, 16)
        Me.RadioStage_Ax2_0.TabIndex = 4
        Me.RadioStage_Ax2_0.TabStop = True
        Me.RadioStage_Ax2_0.Text = "None"
        Me.RadioStage_Ax2_0.UseVisualStyleBackColor = True
        '
        'GroupAxis_3
        '
        Me.GroupAxis_3.Controls.Add(Me.RadioStage_Ax3_3)
        Me.GroupAxis_3.Controls.Add(Me.RadioStage_Ax3_2)
        Me.GroupAxis_3.Controls.Add(Me.RadioStage_Ax3_1)
        Me.GroupAxis_3.Controls.Add(Me.RadioStage_Ax3_0)
        Me.GroupAxis_3.Location = New System.Drawing.Point(268, 12)
        Me.GroupAxis_3.Name = "GroupAxis_3"
        Me.GroupAxis_3.Size = New System.Drawing.Size(122, 112)
        Me.GroupAxis_3.TabIndex = 8
        Me.GroupAxis_3.TabStop = False
        Me.GroupAxis_3.Text = "Axis 3"
        '
        'RadioStage_Ax3_3
        '
        Me.RadioStage_Ax3_3.AutoSize = True
        Me.RadioStage_Ax3_3.Location = New System.Drawing.Point(6, 84)
        Me.RadioStage_Ax3_3.Name = "RadioStage_Ax3_3"
        Me.RadioStage_Ax3_3.Size = New System.Drawing.Size(81, 16)
        Me.RadioStage_Ax3_3.TabIndex = 7
        Me.RadioStage_Ax3_3.TabStop = True
        Me.RadioStage_Ax3_3.Text = "Goniometer"
        Me.RadioStage_Ax3_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_2
        '
        Me.RadioStage_Ax3_2.AutoSize = True
        Me.RadioStage_Ax3_2.Location = New System.Drawing.Point(6, 62)
        Me.RadioStage_Ax3_2.Name = "RadioStage_Ax3_2"
        Me.RadioStage_Ax3_2.Size = New System.Drawing.Size(61, 16)
        Me.RadioStage_Ax3_2.TabIndex = 6
        Me.RadioStage_Ax3_2.TabStop = True
        Me.RadioStage_Ax3_2.Text = "Rotator"
        Me.RadioStage_Ax3_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_1
        '
        Me.RadioStage_Ax3_1.AutoSize = True
        Me.RadioStage_Ax3_1.Location = New System.Drawing.Point(6, 40)
        Me.RadioStage_Ax3_1.Name = "RadioStage_Ax3_1"
        Me.RadioStage_Ax3_1.Size = New System.Drawing.Size(74, 16)
        Me.RadioStage_Ax3_1.TabIndex = 5
        Me.RadioStage_Ax3_1.TabStop = True
        Me.RadioStage_Ax3_1.Text = "Positioner"
        Me.RadioStage_Ax3_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_0
        '
        Me.RadioStage_Ax3_0.AutoSize = True
        Me.RadioStage_Ax3_0.Location = New System.Drawing.Point(6, 18)
        Me.RadioStage_Ax3_0.Name = "RadioStage_Ax3_0"
        Me.RadioStage_Ax3_0.Size = New System.Drawing.Size(49, 16)
        Me.RadioStage_Ax3_0.TabIndex = 4
        Me.RadioStage_Ax3_0.TabStop = True
        Me.RadioStage_Ax3_0.Text = "None"
        Me.RadioStage_Ax3_0.UseVisualStyleBackColor = True
        '
        'frmStage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 180)
        Me.Controls.Add(Me.GroupAxis_3)
        Me.Controls.Add(Me.GroupAxis_2)
        Me.Controls.Add(Me.GroupAxis_1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Positioner"
        Me.GroupAxis_1.ResumeLayout(False)
        Me.GroupAxis_1.PerformLayout()
        Me.GroupAxis_2.ResumeLayout(False)
        Me.GroupAxis_2.PerformLayout()
        Me.GroupAxis_3.ResumeLayout(False)
        Me.GroupAxis_3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupAxis_1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioStage_Ax1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupAxis_2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioStage_Ax2_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax2_0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupAxis_3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioStage_Ax3_3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax3_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax3_1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioStage_Ax3_0 As System.Windows.Forms.RadioButton
#End Region 
End Class
