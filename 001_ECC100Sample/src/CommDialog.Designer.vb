<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommDialog))
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.GroupStopType = New System.Windows.Forms.GroupBox()
        Me.RadioStopType_2 = New System.Windows.Forms.RadioButton()
        Me.LabelStopType_1_Unit = New System.Windows.Forms.Label()
        Me.TxtStpTimeout = New System.Windows.Forms.TextBox()
        Me.LabelStopType_1 = New System.Windows.Forms.Label()
        Me.RadioStopType_1 = New System.Windows.Forms.RadioButton()
        Me.LabelStopType_0_Unit = New System.Windows.Forms.Label()
        Me.TextRange = New System.Windows.Forms.TextBox()
        Me.LabelStopType_0 = New System.Windows.Forms.Label()
        Me.RadioStopType_0 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupStopType.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.CausesValidation = False
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(185, 191)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.CancelButton_Renamed.TabIndex = 3
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(276, 191)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'GroupStopType
        '
        Me.GroupStopType.Controls.Add(Me.RadioStopType_2)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_1_Unit)
        Me.GroupStopType.Controls.Add(Me.TxtStpTimeout)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_1)
        Me.GroupStopType.Controls.Add(Me.RadioStopType_1)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_0_Unit)
        Me.GroupStopType.Controls.Add(Me.TextRange)
        Me.GroupStopType.Controls.Add(Me.LabelStopType_0)
        Me.GroupStopType.Controls.Add(Me.RadioStopType_0)
        Me.GroupStopType.Location = New System.Drawing.Point(12, 12)
        Me.GroupStopType.Name = "GroupStopType"
        Me.GroupStopType.Size = New System.Drawing.Size(345, 173)
        Me.GroupStopType.TabIndex = 34
        Me.GroupStopType.TabStop = False
        Me.GroupStopType.Text = "Stop confirmation type"
        '
        'RadioStopType_2
        '
        Me.RadioStopType_2.AutoSize = True
        Me.RadioStopType_2.Location = New System.Drawing.Point(17, 140)
        Me.RadioStopType_2.Name = "RadioStopType_2"
        Me.RadioStopType_2.Size = New System.Drawing.Size(196, 16)
        Me.RadioStopType_2.TabIndex = 16
        Me.RadioStopType_2.TabStop = True
        Me.RadioStopType_2.Text = "Wait until a stop button is pushed"
        Me.RadioStopType_2.UseVisualStyleBackColor = True
        '
        'LabelStopType_1_Unit
        '
        Me.LabelStopType_1_Unit.AutoSize = True
        Me.LabelStopType_1_Unit.Location = New System.Drawing.Point(235, 103)
        Me.LabelStopType_1_Unit.Name = "LabelStopType_1_Unit"
        Me.LabelStopType_1_Unit.Size = New System.Drawing.Size(23, 12)
        Me.LabelStopType_1_Unit.TabIndex = 15
        Me.LabelStopType_1_Unit.Text = "sec"
        '
        'TxtStpTimeout
        '
        Me.TxtStpTimeout.AcceptsReturn = True
        Me.TxtStpTimeout.BackColor = System.Drawing.SystemColors.Window
        Me.TxtStpTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtStpTimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtStpTimeout.Location = New System.Drawing.Point(180, 100)
        Me.TxtStpTimeout.MaxLength = 3
        Me.TxtStpTimeout.Name = "TxtStpTimeout"
        Me.TxtStpTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtStpTimeout.Size = New System.Drawing.Size(49, 19)
        Me.TxtStpTimeout.TabIndex = 14
        Me.TxtStpTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelStopType_1
        '
        Me.LabelStopType_1.AutoSize = True
        Me.LabelStopType_1.Location = New System.Drawing.Point(35, 103)
        Me.LabelStopType_1.Name = "LabelStopType_1"
        Me.LabelStopType_1.Size = New System.Drawing.Size(123, 12)
        Me.LabelStopType_1.TabIndex = 13
        Me.LabelStopType_1.Text = "Stop confirmation time:"
        '
        'RadioStopType_1
        '
        Me.RadioStopType_1.AutoSize = True
        Me.RadioStopType_1.Location = New System.Drawing.Point(17, 84)
        Me.RadioStopType_1.Name = "RadioStopType_1"
        Me.RadioStopType_1.Size = New System.Drawing.Size(190, 16)
        Me.RadioStopType_1.TabIndex = 12
        Me.RadioStopType_1.TabStop = True
        Me.RadioStopType_1.Text = "Wait until stop confirmation time"
        Me.RadioStopType_1.UseVisualStyleBackColor = True
        '
        'LabelStopType_0_Unit
        '
        Me.LabelStopType_0_Unit.AutoSize = True
        Me.LabelStopType_0_Unit.Location = New System.Drawing.Point(235, 47)
        Me.LabelStopType_0_Unit.Name = "LabelStopType_0_Unit"
        Me.LabelStopType_0_Unit.Size = New System.Drawing.Size(101, 12)
        Me.LabelStopType_0_Unit.TabIndex = 11
        Me.LabelStopType_0_Unit.Text = "(um or millidegree)"
        '
        'TextRange
        '
        Me.TextRange.AcceptsReturn = True
        Me.TextRange.BackColor = System.Drawing.SystemColors.Window
        Me.TextRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextRange.Location = New System.Drawing.Point(180, 44)
        Me.TextRange.MaxLength = 5
        Me.TextRange.Name = "TextRange"
        Me.TextRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextRange.Size = New System.Drawing.Size(49, 19)
        Me.TextRange.TabIndex = 10
        Me.TextRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelStopType_0
        '
        Me.LabelStopType_0.AutoSize = True
        Me.LabelStopType_0.Location = New System.Drawing.Point(35, 47)
        Me.LabelStopType_0.Name = "LabelStopType_0"
        Me.LabelStopType_0.Size = New System.Drawing.Size(94, 12)
        Me.LabelStopType_0.TabIndex = 9
        Me.LabelStopType_0.Text = "In-position range:"
        '
        'RadioStopType_0
        '
        Me.RadioStopType_0.AutoSize = True
        Me.RadioStopType_0.Location = New System.Drawing.Point(17, 28)
        Me.RadioStopType_0.Name = "RadioStopType_0"
        Me.RadioStopType_0.Size = New System.Drawing.Size(212, 16)
        Me.RadioStopType_0.TabIndex = 8
        Me.RadioStopType_0.TabStop = True
        Me.RadioStopType_0.Text = "Wait until enter the in-position range"
        Me.RadioStopType_0.UseVisualStyleBackColor = True
        '
        'CommDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 224)
        Me.Controls.Add(Me.GroupStopType)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication Properties"
        Me.GroupStopType.ResumeLayout(False)
        Me.GroupStopType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents GroupStopType As System.Windows.Forms.GroupBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RadioStopType_0 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelStopType_0 As System.Windows.Forms.Label
    Friend WithEvents LabelStopType_0_Unit As System.Windows.Forms.Label
    Public WithEvents TextRange As System.Windows.Forms.TextBox
    Friend WithEvents RadioStopType_1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelStopType_1 As System.Windows.Forms.Label
    Friend WithEvents RadioStopType_2 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelStopType_1_Unit As System.Windows.Forms.Label
    Public WithEvents TxtStpTimeout As System.Windows.Forms.TextBox
End Class
