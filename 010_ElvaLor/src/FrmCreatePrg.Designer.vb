<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreatePrg
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdNew As System.Windows.Forms.Button
	Public WithEvents CmdDo As System.Windows.Forms.Button
	Public WithEvents _TxtInput_4 As System.Windows.Forms.TextBox
	Public WithEvents _TxtInput_2 As System.Windows.Forms.TextBox
	Public WithEvents _TxtInput_3 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _TxtInput_1 As System.Windows.Forms.TextBox
	Public WithEvents _TxtInput_0 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents TxtInput As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreatePrg))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.CmdCancel = New System.Windows.Forms.Button()
    Me.CmdNew = New System.Windows.Forms.Button()
    Me.CmdDo = New System.Windows.Forms.Button()
    Me._TxtInput_4 = New System.Windows.Forms.TextBox()
    Me.Frame2 = New System.Windows.Forms.GroupBox()
    Me._TxtInput_2 = New System.Windows.Forms.TextBox()
    Me._TxtInput_3 = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Frame1 = New System.Windows.Forms.GroupBox()
    Me._TxtInput_1 = New System.Windows.Forms.TextBox()
    Me._TxtInput_0 = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.TxtInput = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
    Me.Frame2.SuspendLayout()
    Me.Frame1.SuspendLayout()
    CType(Me.TxtInput, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'CmdCancel
    '
    Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
    Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdCancel.Location = New System.Drawing.Point(296, 176)
    Me.CmdCancel.Name = "CmdCancel"
    Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdCancel.Size = New System.Drawing.Size(65, 25)
    Me.CmdCancel.TabIndex = 7
    Me.CmdCancel.Text = "取消(&C)"
    Me.CmdCancel.UseVisualStyleBackColor = False
    '
    'CmdNew
    '
    Me.CmdNew.BackColor = System.Drawing.SystemColors.Control
    Me.CmdNew.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdNew.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdNew.Location = New System.Drawing.Point(224, 176)
    Me.CmdNew.Name = "CmdNew"
    Me.CmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdNew.Size = New System.Drawing.Size(65, 25)
    Me.CmdNew.TabIndex = 6
    Me.CmdNew.Text = "白紙(&N)"
    Me.CmdNew.UseVisualStyleBackColor = False
    '
    'CmdDo
    '
    Me.CmdDo.BackColor = System.Drawing.SystemColors.Control
    Me.CmdDo.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdDo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdDo.Location = New System.Drawing.Point(152, 176)
    Me.CmdDo.Name = "CmdDo"
    Me.CmdDo.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdDo.Size = New System.Drawing.Size(65, 25)
    Me.CmdDo.TabIndex = 5
    Me.CmdDo.Text = "展開(&D)"
    Me.CmdDo.UseVisualStyleBackColor = False
    '
    '_TxtInput_4
    '
    Me._TxtInput_4.AcceptsReturn = True
    Me._TxtInput_4.BackColor = System.Drawing.SystemColors.Window
    Me._TxtInput_4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._TxtInput_4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtInput.SetIndex(Me._TxtInput_4, CType(4, Short))
    Me._TxtInput_4.Location = New System.Drawing.Point(312, 112)
    Me._TxtInput_4.MaxLength = 4
    Me._TxtInput_4.Name = "_TxtInput_4"
    Me._TxtInput_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._TxtInput_4.Size = New System.Drawing.Size(41, 18)
    Me._TxtInput_4.TabIndex = 4
    Me._TxtInput_4.Text = "5"
    Me._TxtInput_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Frame2
    '
    Me.Frame2.BackColor = System.Drawing.SystemColors.Control
    Me.Frame2.Controls.Add(Me._TxtInput_2)
    Me.Frame2.Controls.Add(Me._TxtInput_3)
    Me.Frame2.Controls.Add(Me.Label3)
    Me.Frame2.Controls.Add(Me.Label4)
    Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame2.Location = New System.Drawing.Point(192, 8)
    Me.Frame2.Name = "Frame2"
    Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame2.Size = New System.Drawing.Size(169, 97)
    Me.Frame2.TabIndex = 11
    Me.Frame2.TabStop = False
    Me.Frame2.Text = "第2軸（Y軸）"
    '
    '_TxtInput_2
    '
    Me._TxtInput_2.AcceptsReturn = True
    Me._TxtInput_2.BackColor = System.Drawing.SystemColors.Window
    Me._TxtInput_2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._TxtInput_2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtInput.SetIndex(Me._TxtInput_2, CType(2, Short))
    Me._TxtInput_2.Location = New System.Drawing.Point(88, 24)
    Me._TxtInput_2.MaxLength = 11
    Me._TxtInput_2.Name = "_TxtInput_2"
    Me._TxtInput_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._TxtInput_2.Size = New System.Drawing.Size(73, 18)
    Me._TxtInput_2.TabIndex = 2
    Me._TxtInput_2.Text = "0"
    Me._TxtInput_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    '_TxtInput_3
    '
    Me._TxtInput_3.AcceptsReturn = True
    Me._TxtInput_3.BackColor = System.Drawing.SystemColors.Window
    Me._TxtInput_3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._TxtInput_3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtInput.SetIndex(Me._TxtInput_3, CType(3, Short))
    Me._TxtInput_3.Location = New System.Drawing.Point(88, 64)
    Me._TxtInput_3.MaxLength = 11
    Me._TxtInput_3.Name = "_TxtInput_3"
    Me._TxtInput_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._TxtInput_3.Size = New System.Drawing.Size(73, 18)
    Me._TxtInput_3.TabIndex = 3
    Me._TxtInput_3.Text = "0"
    Me._TxtInput_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label3.Location = New System.Drawing.Point(8, 16)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(73, 33)
    Me.Label3.TabIndex = 13
    Me.Label3.Text = "                移動範囲"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label4.Location = New System.Drawing.Point(8, 56)
    Me.Label4.Name = "Label4"
    Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label4.Size = New System.Drawing.Size(73, 33)
    Me.Label4.TabIndex = 12
    Me.Label4.Text = "                移動ピッチ"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.SystemColors.Control
    Me.Frame1.Controls.Add(Me._TxtInput_1)
    Me.Frame1.Controls.Add(Me._TxtInput_0)
    Me.Frame1.Controls.Add(Me.Label2)
    Me.Frame1.Controls.Add(Me.Label1)
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(8, 8)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame1.Size = New System.Drawing.Size(169, 97)
    Me.Frame1.TabIndex = 8
    Me.Frame1.TabStop = False
    Me.Frame1.Text = "第1軸（X軸）"
    '
    '_TxtInput_1
    '
    Me._TxtInput_1.AcceptsReturn = True
    Me._TxtInput_1.BackColor = System.Drawing.SystemColors.Window
    Me._TxtInput_1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._TxtInput_1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtInput.SetIndex(Me._TxtInput_1, CType(1, Short))
    Me._TxtInput_1.Location = New System.Drawing.Point(88, 64)
    Me._TxtInput_1.MaxLength = 11
    Me._TxtInput_1.Name = "_TxtInput_1"
    Me._TxtInput_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._TxtInput_1.Size = New System.Drawing.Size(73, 18)
    Me._TxtInput_1.TabIndex = 1
    Me._TxtInput_1.Text = "0"
    Me._TxtInput_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    '_TxtInput_0
    '
    Me._TxtInput_0.AcceptsReturn = True
    Me._TxtInput_0.BackColor = System.Drawing.SystemColors.Window
    Me._TxtInput_0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._TxtInput_0.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtInput.SetIndex(Me._TxtInput_0, CType(0, Short))
    Me._TxtInput_0.Location = New System.Drawing.Point(88, 24)
    Me._TxtInput_0.MaxLength = 11
    Me._TxtInput_0.Name = "_TxtInput_0"
    Me._TxtInput_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._TxtInput_0.Size = New System.Drawing.Size(73, 18)
    Me._TxtInput_0.TabIndex = 0
    Me._TxtInput_0.Text = "0"
    Me._TxtInput_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label2.Location = New System.Drawing.Point(8, 56)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(73, 33)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "                移動ピッチ"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label1.Location = New System.Drawing.Point(8, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(73, 33)
    Me.Label1.TabIndex = 9
    Me.Label1.Text = "                移動範囲"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.SystemColors.Control
    Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(8, 144)
    Me.Label6.Name = "Label6"
    Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label6.Size = New System.Drawing.Size(273, 17)
    Me.Label6.TabIndex = 15
    Me.Label6.Text = "※Step駆動時の1行分の停止点数は101点までです。"
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.SystemColors.Control
    Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(144, 116)
    Me.Label5.Name = "Label5"
    Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label5.Size = New System.Drawing.Size(161, 17)
    Me.Label5.TabIndex = 14
    Me.Label5.Text = "Step駆動停止時間（0.1秒単位）"
    '
    'FrmCreatePrg
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(366, 215)
    Me.Controls.Add(Me.CmdCancel)
    Me.Controls.Add(Me.CmdNew)
    Me.Controls.Add(Me.CmdDo)
    Me.Controls.Add(Me._TxtInput_4)
    Me.Controls.Add(Me.Frame2)
    Me.Controls.Add(Me.Frame1)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmCreatePrg"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "駆動プログラム展開パラメータの指定"
    Me.Frame2.ResumeLayout(False)
    Me.Frame1.ResumeLayout(False)
    CType(Me.TxtInput, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
#End Region 
End Class
