<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPulseSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPulseSet))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextDivide = New System.Windows.Forms.TextBox()
        Me.LabelMoveVal = New System.Windows.Forms.Label()
        Me.TextMovePerPulse = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboDivide = New System.Windows.Forms.ComboBox()
        Me.RadioPulseType_2 = New System.Windows.Forms.RadioButton()
        Me.RadioPulseType_1 = New System.Windows.Forms.RadioButton()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboUnitType = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextDivide)
        Me.GroupBox2.Controls.Add(Me.LabelMoveVal)
        Me.GroupBox2.Controls.Add(Me.TextMovePerPulse)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ComboDivide)
        Me.GroupBox2.Controls.Add(Me.RadioPulseType_2)
        Me.GroupBox2.Controls.Add(Me.RadioPulseType_1)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 101)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(485, 168)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'TextDivide
        '
        Me.TextDivide.Location = New System.Drawing.Point(284, 35)
        Me.TextDivide.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextDivide.Name = "TextDivide"
        Me.TextDivide.Size = New System.Drawing.Size(81, 22)
        Me.TextDivide.TabIndex = 8
        Me.TextDivide.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelMoveVal
        '
        Me.LabelMoveVal.AutoSize = True
        Me.LabelMoveVal.Location = New System.Drawing.Point(421, 115)
        Me.LabelMoveVal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelMoveVal.Name = "LabelMoveVal"
        Me.LabelMoveVal.Size = New System.Drawing.Size(29, 15)
        Me.LabelMoveVal.TabIndex = 7
        Me.LabelMoveVal.Text = "mm"
        '
        'TextMovePerPulse
        '
        Me.TextMovePerPulse.Location = New System.Drawing.Point(319, 111)
        Me.TextMovePerPulse.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextMovePerPulse.Name = "TextMovePerPulse"
        Me.TextMovePerPulse.Size = New System.Drawing.Size(93, 22)
        Me.TextMovePerPulse.TabIndex = 6
        Me.TextMovePerPulse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(169, 115)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 32)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "1ﾊﾟﾙｽ当り移動量："
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(169, 64)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(308, 39)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ｺﾝﾄﾛｰﾗ/ﾄﾞﾗｲﾊﾞの設定に合わせてください"
        '
        'ComboDivide
        '
        Me.ComboDivide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDivide.FormattingEnabled = True
        Me.ComboDivide.Location = New System.Drawing.Point(172, 35)
        Me.ComboDivide.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboDivide.Name = "ComboDivide"
        Me.ComboDivide.Size = New System.Drawing.Size(81, 23)
        Me.ComboDivide.TabIndex = 3
        '
        'RadioPulseType_2
        '
        Me.RadioPulseType_2.AutoSize = True
        Me.RadioPulseType_2.Location = New System.Drawing.Point(21, 110)
        Me.RadioPulseType_2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioPulseType_2.Name = "RadioPulseType_2"
        Me.RadioPulseType_2.Size = New System.Drawing.Size(88, 19)
        Me.RadioPulseType_2.TabIndex = 1
        Me.RadioPulseType_2.TabStop = True
        Me.RadioPulseType_2.Text = "直接指定"
        Me.RadioPulseType_2.UseVisualStyleBackColor = True
        '
        'RadioPulseType_1
        '
        Me.RadioPulseType_1.AutoSize = True
        Me.RadioPulseType_1.Location = New System.Drawing.Point(21, 36)
        Me.RadioPulseType_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RadioPulseType_1.Name = "RadioPulseType_1"
        Me.RadioPulseType_1.Size = New System.Drawing.Size(103, 19)
        Me.RadioPulseType_1.TabIndex = 0
        Me.RadioPulseType_1.TabStop = True
        Me.RadioPulseType_1.Text = "分割数指定"
        Me.RadioPulseType_1.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(277, 276)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(108, 34)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(393, 276)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(108, 34)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "設定"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboUnitType)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(484, 79)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "単位"
        '
        'ComboUnitType
        '
        Me.ComboUnitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUnitType.FormattingEnabled = True
        Me.ComboUnitType.Location = New System.Drawing.Point(21, 34)
        Me.ComboUnitType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboUnitType.Name = "ComboUnitType"
        Me.ComboUnitType.Size = New System.Drawing.Size(109, 23)
        Me.ComboUnitType.TabIndex = 4
        '
        'frmPulseSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 320)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPulseSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quantity  per pulse Setting"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioPulseType_2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPulseType_1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMoveVal As System.Windows.Forms.Label
    Friend WithEvents TextMovePerPulse As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboDivide As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboUnitType As System.Windows.Forms.ComboBox
    Friend WithEvents TextDivide As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
