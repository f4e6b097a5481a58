<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ButtonComm = New System.Windows.Forms.Button()
        Me.ButtonControl = New System.Windows.Forms.Button()
        Me.ButtonProgram = New System.Windows.Forms.Button()
        Me.ButtonTerminal = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.LabelKind = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'LabelKind
        '
        Me.LabelKind.Location = New System.Drawing.Point(12, 12)
        Me.LabelKind.Name = "LabelKind"
        Me.LabelKind.Size = New System.Drawing.Size(200, 20)
        Me.LabelKind.Text = "PGC-04"
        '
        'ButtonComm
        '
        Me.ButtonComm.Location = New System.Drawing.Point(12, 40)
        Me.ButtonComm.Name = "ButtonComm"
        Me.ButtonComm.Size = New System.Drawing.Size(200, 34)
        Me.ButtonComm.TabIndex = 0
        Me.ButtonComm.Text = "Communication"
        '
        'ButtonControl
        '
        Me.ButtonControl.Location = New System.Drawing.Point(12, 80)
        Me.ButtonControl.Name = "ButtonControl"
        Me.ButtonControl.Size = New System.Drawing.Size(200, 34)
        Me.ButtonControl.TabIndex = 1
        Me.ButtonControl.Text = "Stage control"
        '
        'ButtonProgram
        '
        Me.ButtonProgram.Location = New System.Drawing.Point(12, 120)
        Me.ButtonProgram.Name = "ButtonProgram"
        Me.ButtonProgram.Size = New System.Drawing.Size(200, 34)
        Me.ButtonProgram.TabIndex = 2
        Me.ButtonProgram.Text = "Program"
        '
        'ButtonTerminal
        '
        Me.ButtonTerminal.Location = New System.Drawing.Point(12, 160)
        Me.ButtonTerminal.Name = "ButtonTerminal"
        Me.ButtonTerminal.Size = New System.Drawing.Size(200, 34)
        Me.ButtonTerminal.TabIndex = 3
        Me.ButtonTerminal.Text = "Terminal"
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Location = New System.Drawing.Point(12, 210)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(200, 34)
        Me.ButtonEnd.TabIndex = 4
        Me.ButtonEnd.Text = "End"
        '
        'frmStart
        '
        Me.ClientSize = New System.Drawing.Size(224, 256)
        Me.Controls.Add(Me.LabelKind)
        Me.Controls.Add(Me.ButtonComm)
        Me.Controls.Add(Me.ButtonControl)
        Me.Controls.Add(Me.ButtonProgram)
        Me.Controls.Add(Me.ButtonTerminal)
        Me.Controls.Add(Me.ButtonEnd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PGC04Sample"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ButtonComm As System.Windows.Forms.Button
    Friend WithEvents ButtonControl As System.Windows.Forms.Button
    Friend WithEvents ButtonProgram As System.Windows.Forms.Button
    Friend WithEvents ButtonTerminal As System.Windows.Forms.Button
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
    Friend WithEvents LabelKind As System.Windows.Forms.Label
End Class
