<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナによって生成されたコード "

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Friend WithEvents MnuVersion As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents ButtonNext As System.Windows.Forms.Button
	Friend WithEvents ButtonEnd As System.Windows.Forms.Button
	Public WithEvents _OptionMark_44 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_40 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_39 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_38 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_37 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_35 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_34 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_33 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_32 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_31 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_30 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_29 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_27 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_20 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_17 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_16 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_14 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_8 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_43 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_42 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_41 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_36 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_28 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_23 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_22 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_7 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionMark_45 As System.Windows.Forms.RadioButton
	Public WithEvents _PictureMark_44 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_43 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_42 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_41 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_40 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_39 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_38 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_37 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_36 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_35 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_34 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_33 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_32 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_31 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_30 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_29 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_28 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_27 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_26 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_25 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_24 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_23 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_22 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_21 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_20 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_19 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_18 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_17 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_16 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_15 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_14 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_13 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_12 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_11 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_10 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_9 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_8 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_7 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_6 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_5 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_4 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_3 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_2 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_1 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_0 As System.Windows.Forms.PictureBox
	Public WithEvents _PictureMark_45 As System.Windows.Forms.PictureBox
	Public WithEvents _OptionMark_46 As System.Windows.Forms.RadioButton
	Public WithEvents _PictureMark_46 As System.Windows.Forms.PictureBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MnuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._OptionMark_45 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_43 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_42 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_41 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_36 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_28 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_23 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_22 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_7 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_44 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_40 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_39 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_38 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_37 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_35 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_34 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_33 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_32 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_31 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_30 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_29 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_27 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_20 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_17 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_16 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_14 = New System.Windows.Forms.RadioButton()
        Me._OptionMark_8 = New System.Windows.Forms.RadioButton()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me._PictureMark_44 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_43 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_42 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_41 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_40 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_39 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_38 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_37 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_36 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_35 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_34 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_33 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_32 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_31 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_30 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_29 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_28 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_27 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_26 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_25 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_24 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_23 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_22 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_21 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_20 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_19 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_18 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_17 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_16 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_15 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_14 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_13 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_12 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_11 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_10 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_9 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_8 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_7 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_6 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_5 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_4 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_3 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_2 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_1 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_0 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_45 = New System.Windows.Forms.PictureBox()
        Me._OptionMark_46 = New System.Windows.Forms.RadioButton()
        Me._PictureMark_46 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._PictureMark_44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_46, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVersion})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(354, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MnuVersion
        '
        Me.MnuVersion.Name = "MnuVersion"
        Me.MnuVersion.Size = New System.Drawing.Size(57, 20)
        Me.MnuVersion.Text = "Version"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._OptionMark_46)
        Me.GroupBox1.Controls.Add(Me._OptionMark_45)
        Me.GroupBox1.Controls.Add(Me._OptionMark_43)
        Me.GroupBox1.Controls.Add(Me._OptionMark_42)
        Me.GroupBox1.Controls.Add(Me._OptionMark_41)
        Me.GroupBox1.Controls.Add(Me._OptionMark_36)
        Me.GroupBox1.Controls.Add(Me._OptionMark_28)
        Me.GroupBox1.Controls.Add(Me._OptionMark_23)
        Me.GroupBox1.Controls.Add(Me._OptionMark_22)
        Me.GroupBox1.Controls.Add(Me._OptionMark_7)
        Me.GroupBox1.Controls.Add(Me._OptionMark_44)
        Me.GroupBox1.Controls.Add(Me._OptionMark_40)
        Me.GroupBox1.Controls.Add(Me._OptionMark_39)
        Me.GroupBox1.Controls.Add(Me._OptionMark_38)
        Me.GroupBox1.Controls.Add(Me._OptionMark_37)
        Me.GroupBox1.Controls.Add(Me._OptionMark_35)
        Me.GroupBox1.Controls.Add(Me._OptionMark_34)
        Me.GroupBox1.Controls.Add(Me._OptionMark_33)
        Me.GroupBox1.Controls.Add(Me._OptionMark_32)
        Me.GroupBox1.Controls.Add(Me._OptionMark_31)
        Me.GroupBox1.Controls.Add(Me._OptionMark_30)
        Me.GroupBox1.Controls.Add(Me._OptionMark_29)
        Me.GroupBox1.Controls.Add(Me._OptionMark_27)
        Me.GroupBox1.Controls.Add(Me._OptionMark_20)
        Me.GroupBox1.Controls.Add(Me._OptionMark_17)
        Me.GroupBox1.Controls.Add(Me._OptionMark_16)
        Me.GroupBox1.Controls.Add(Me._OptionMark_14)
        Me.GroupBox1.Controls.Add(Me._OptionMark_8)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(152, 644)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cntroller"
        '
        '_OptionMark_45
        '
        Me._OptionMark_45.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_45.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_45.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_45.Location = New System.Drawing.Point(6, 171)
        Me._OptionMark_45.Name = "_OptionMark_45"
        Me._OptionMark_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_45.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_45.TabIndex = 175
        Me._OptionMark_45.Text = "TORVORIO-02C"
        Me._OptionMark_45.UseVisualStyleBackColor = False
        '
        '_OptionMark_43
        '
        Me._OptionMark_43.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_43.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_43.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_43.Location = New System.Drawing.Point(6, 599)
        Me._OptionMark_43.Name = "_OptionMark_43"
        Me._OptionMark_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_43.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_43.TabIndex = 155
        Me._OptionMark_43.Text = "OBDETO-203"
        Me._OptionMark_43.UseVisualStyleBackColor = False
        '
        '_OptionMark_42
        '
        Me._OptionMark_42.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_42.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_42.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_42.Location = New System.Drawing.Point(6, 576)
        Me._OptionMark_42.Name = "_OptionMark_42"
        Me._OptionMark_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_42.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_42.TabIndex = 154
        Me._OptionMark_42.Text = "TORVOVIA"
        Me._OptionMark_42.UseVisualStyleBackColor = False
        '
        '_OptionMark_41
        '
        Me._OptionMark_41.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_41.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_41.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_41.Location = New System.Drawing.Point(6, 553)
        Me._OptionMark_41.Name = "_OptionMark_41"
        Me._OptionMark_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_41.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_41.TabIndex = 153
        Me._OptionMark_41.Text = "SHOT-702H"
        Me._OptionMark_41.UseVisualStyleBackColor = False
        '
        '_OptionMark_36
        '
        Me._OptionMark_36.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_36.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_36.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_36.Location = New System.Drawing.Point(6, 438)
        Me._OptionMark_36.Name = "_OptionMark_36"
        Me._OptionMark_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_36.Size = New System.Drawing.Size(106, 17)
        Me._OptionMark_36.TabIndex = 152
        Me._OptionMark_36.Text = "RMC-102"
        Me._OptionMark_36.UseVisualStyleBackColor = False
        '
        '_OptionMark_28
        '
        Me._OptionMark_28.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_28.Location = New System.Drawing.Point(6, 530)
        Me._OptionMark_28.Name = "_OptionMark_28"
        Me._OptionMark_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_28.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_28.TabIndex = 151
        Me._OptionMark_28.Text = "SHOT-702"
        Me._OptionMark_28.UseVisualStyleBackColor = False
        '
        '_OptionMark_23
        '
        Me._OptionMark_23.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_23.Location = New System.Drawing.Point(6, 507)
        Me._OptionMark_23.Name = "_OptionMark_23"
        Me._OptionMark_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_23.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_23.TabIndex = 150
        Me._OptionMark_23.Text = "SHOT-304GS"
        Me._OptionMark_23.UseVisualStyleBackColor = False
        '
        '_OptionMark_22
        '
        Me._OptionMark_22.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_22.Location = New System.Drawing.Point(6, 484)
        Me._OptionMark_22.Name = "_OptionMark_22"
        Me._OptionMark_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_22.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_22.TabIndex = 149
        Me._OptionMark_22.Text = "SHOT-302GS"
        Me._OptionMark_22.UseVisualStyleBackColor = False
        '
        '_OptionMark_7
        '
        Me._OptionMark_7.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_7.Location = New System.Drawing.Point(6, 461)
        Me._OptionMark_7.Name = "_OptionMark_7"
        Me._OptionMark_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_7.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_7.TabIndex = 148
        Me._OptionMark_7.Text = "SHOT-102"
        Me._OptionMark_7.UseVisualStyleBackColor = False
        '
        '_OptionMark_44
        '
        Me._OptionMark_44.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_44.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_44.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_44.Location = New System.Drawing.Point(6, 151)
        Me._OptionMark_44.Name = "_OptionMark_44"
        Me._OptionMark_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_44.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_44.TabIndex = 147
        Me._OptionMark_44.Text = "TORVORIO-02A"
        Me._OptionMark_44.UseVisualStyleBackColor = False
        '
        '_OptionMark_40
        '
        Me._OptionMark_40.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_40.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_40.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_40.Location = New System.Drawing.Point(6, 374)
        Me._OptionMark_40.Name = "_OptionMark_40"
        Me._OptionMark_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_40.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_40.TabIndex = 146
        Me._OptionMark_40.Text = "PDM-ID-02"
        Me._OptionMark_40.UseVisualStyleBackColor = False
        '
        '_OptionMark_39
        '
        Me._OptionMark_39.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_39.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_39.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_39.Location = New System.Drawing.Point(6, 282)
        Me._OptionMark_39.Name = "_OptionMark_39"
        Me._OptionMark_39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_39.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_39.TabIndex = 145
        Me._OptionMark_39.Text = "HIT-MV"
        Me._OptionMark_39.UseVisualStyleBackColor = False
        '
        '_OptionMark_38
        '
        Me._OptionMark_38.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_38.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_38.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_38.Location = New System.Drawing.Point(6, 37)
        Me._OptionMark_38.Name = "_OptionMark_38"
        Me._OptionMark_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_38.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_38.TabIndex = 144
        Me._OptionMark_38.Text = "FC- Series"
        Me._OptionMark_38.UseVisualStyleBackColor = False
        '
        '_OptionMark_37
        '
        Me._OptionMark_37.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_37.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_37.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_37.Location = New System.Drawing.Point(6, 217)
        Me._OptionMark_37.Name = "_OptionMark_37"
        Me._OptionMark_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_37.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_37.TabIndex = 143
        Me._OptionMark_37.Text = "GIP-101B"
        Me._OptionMark_37.UseVisualStyleBackColor = False
        '
        '_OptionMark_35
        '
        Me._OptionMark_35.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_35.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_35.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_35.Location = New System.Drawing.Point(6, 18)
        Me._OptionMark_35.Name = "_OptionMark_35"
        Me._OptionMark_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_35.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_35.TabIndex = 142
        Me._OptionMark_35.Text = "ECC100"
        Me._OptionMark_35.UseVisualStyleBackColor = False
        '
        '_OptionMark_34
        '
        Me._OptionMark_34.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_34.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_34.Location = New System.Drawing.Point(6, 240)
        Me._OptionMark_34.Name = "_OptionMark_34"
        Me._OptionMark_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_34.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_34.TabIndex = 141
        Me._OptionMark_34.Text = "EVNODOR-103"
        Me._OptionMark_34.UseVisualStyleBackColor = False
        '
        '_OptionMark_33
        '
        Me._OptionMark_33.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_33.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_33.Location = New System.Drawing.Point(6, 420)
        Me._OptionMark_33.Name = "_OptionMark_33"
        Me._OptionMark_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_33.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_33.TabIndex = 140
        Me._OptionMark_33.Text = "PGC-04-U"
        Me._OptionMark_33.UseVisualStyleBackColor = False
        '
        '_OptionMark_32
        '
        Me._OptionMark_32.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_32.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_32.Location = New System.Drawing.Point(6, 397)
        Me._OptionMark_32.Name = "_OptionMark_32"
        Me._OptionMark_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_32.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_32.TabIndex = 139
        Me._OptionMark_32.Text = "PGC-04"
        Me._OptionMark_32.UseVisualStyleBackColor = False
        '
        '_OptionMark_31
        '
        Me._OptionMark_31.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_31.Location = New System.Drawing.Point(6, 263)
        Me._OptionMark_31.Name = "_OptionMark_31"
        Me._OptionMark_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_31.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_31.TabIndex = 138
        Me._OptionMark_31.Text = "HIT-M"
        Me._OptionMark_31.UseVisualStyleBackColor = False
        '
        '_OptionMark_30
        '
        Me._OptionMark_30.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_30.Location = New System.Drawing.Point(6, 194)
        Me._OptionMark_30.Name = "_OptionMark_30"
        Me._OptionMark_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_30.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_30.TabIndex = 132
        Me._OptionMark_30.Text = "GIP-101"
        Me._OptionMark_30.UseVisualStyleBackColor = False
        '
        '_OptionMark_29
        '
        Me._OptionMark_29.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_29.Location = New System.Drawing.Point(6, 60)
        Me._OptionMark_29.Name = "_OptionMark_29"
        Me._OptionMark_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_29.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_29.TabIndex = 133
        Me._OptionMark_29.Text = "FINE-01 Gamma"
        Me._OptionMark_29.UseVisualStyleBackColor = False
        '
        '_OptionMark_27
        '
        Me._OptionMark_27.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_27.Location = New System.Drawing.Point(6, 351)
        Me._OptionMark_27.Name = "_OptionMark_27"
        Me._OptionMark_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_27.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_27.TabIndex = 135
        Me._OptionMark_27.Text = "PKA-ID-02"
        Me._OptionMark_27.UseVisualStyleBackColor = False
        '
        '_OptionMark_20
        '
        Me._OptionMark_20.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_20.Location = New System.Drawing.Point(6, 83)
        Me._OptionMark_20.Name = "_OptionMark_20"
        Me._OptionMark_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_20.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_20.TabIndex = 134
        Me._OptionMark_20.Text = "FINE-503"
        Me._OptionMark_20.UseVisualStyleBackColor = False
        '
        '_OptionMark_17
        '
        Me._OptionMark_17.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_17.Location = New System.Drawing.Point(6, 106)
        Me._OptionMark_17.Name = "_OptionMark_17"
        Me._OptionMark_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_17.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_17.TabIndex = 130
        Me._OptionMark_17.Text = "TORVORIO-01"
        Me._OptionMark_17.UseVisualStyleBackColor = False
        '
        '_OptionMark_16
        '
        Me._OptionMark_16.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_16.Location = New System.Drawing.Point(6, 328)
        Me._OptionMark_16.Name = "_OptionMark_16"
        Me._OptionMark_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_16.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_16.TabIndex = 137
        Me._OptionMark_16.Text = "OMEC-4BG"
        Me._OptionMark_16.UseVisualStyleBackColor = False
        '
        '_OptionMark_14
        '
        Me._OptionMark_14.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_14.Location = New System.Drawing.Point(6, 305)
        Me._OptionMark_14.Name = "_OptionMark_14"
        Me._OptionMark_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_14.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_14.TabIndex = 136
        Me._OptionMark_14.Text = "OMEC-2BG"
        Me._OptionMark_14.UseVisualStyleBackColor = False
        '
        '_OptionMark_8
        '
        Me._OptionMark_8.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_8.Location = New System.Drawing.Point(6, 129)
        Me._OptionMark_8.Name = "_OptionMark_8"
        Me._OptionMark_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_8.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_8.TabIndex = 131
        Me._OptionMark_8.Text = "TORVORIO-02"
        Me._OptionMark_8.UseVisualStyleBackColor = False
        '
        'ButtonNext
        '
        Me.ButtonNext.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonNext.Location = New System.Drawing.Point(212, 295)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(100, 34)
        Me.ButtonNext.TabIndex = 97
        Me.ButtonNext.Text = "Choose"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonEnd.Location = New System.Drawing.Point(212, 341)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(100, 34)
        Me.ButtonEnd.TabIndex = 96
        Me.ButtonEnd.Text = "End"
        Me.ButtonEnd.UseVisualStyleBackColor = True
        '
        '_PictureMark_44
        '
        Me._PictureMark_44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_44.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_44.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_44.Image = CType(resources.GetObject("_PictureMark_44.Image"), System.Drawing.Image)
        Me._PictureMark_44.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_44.Name = "_PictureMark_44"
        Me._PictureMark_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_44.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_44.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_44.TabIndex = 174
        Me._PictureMark_44.TabStop = False
        Me._PictureMark_44.Visible = False
        '
        '_PictureMark_43
        '
        Me._PictureMark_43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_43.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_43.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_43.Image = CType(resources.GetObject("_PictureMark_43.Image"), System.Drawing.Image)
        Me._PictureMark_43.Location = New System.Drawing.Point(189, 46)
        Me._PictureMark_43.Name = "_PictureMark_43"
        Me._PictureMark_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_43.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_43.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_43.TabIndex = 173
        Me._PictureMark_43.TabStop = False
        Me._PictureMark_43.Visible = False
        '
        '_PictureMark_42
        '
        Me._PictureMark_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_42.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_42.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_42.Image = CType(resources.GetObject("_PictureMark_42.Image"), System.Drawing.Image)
        Me._PictureMark_42.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_42.Name = "_PictureMark_42"
        Me._PictureMark_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_42.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_42.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_42.TabIndex = 172
        Me._PictureMark_42.TabStop = False
        Me._PictureMark_42.Visible = False
        '
        '_PictureMark_41
        '
        Me._PictureMark_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_41.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_41.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_41.Image = My.Resources.Resources.SHOT702H
        Me._PictureMark_41.Location = New System.Drawing.Point(189, 46)
        Me._PictureMark_41.Name = "_PictureMark_41"
        Me._PictureMark_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_41.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_41.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_41.TabIndex = 171
        Me._PictureMark_41.TabStop = False
        Me._PictureMark_41.Visible = False
        '
        '_PictureMark_40
        '
        Me._PictureMark_40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_40.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_40.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_40.Image = CType(resources.GetObject("_PictureMark_40.Image"), System.Drawing.Image)
        Me._PictureMark_40.Location = New System.Drawing.Point(189, 46)
        Me._PictureMark_40.Name = "_PictureMark_40"
        Me._PictureMark_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_40.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_40.TabIndex = 170
        Me._PictureMark_40.TabStop = False
        Me._PictureMark_40.Visible = False
        '
        '_PictureMark_39
        '
        Me._PictureMark_39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_39.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_39.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_39.Image = CType(resources.GetObject("_PictureMark_39.Image"), System.Drawing.Image)
        Me._PictureMark_39.Location = New System.Drawing.Point(189, 46)
        Me._PictureMark_39.Name = "_PictureMark_39"
        Me._PictureMark_39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_39.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_39.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_39.TabIndex = 169
        Me._PictureMark_39.TabStop = False
        Me._PictureMark_39.Visible = False
        '
        '_PictureMark_38
        '
        Me._PictureMark_38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_38.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_38.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_38.Image = My.Resources.Resources.FC_911s
        Me._PictureMark_38.Location = New System.Drawing.Point(189, 46)
        Me._PictureMark_38.Name = "_PictureMark_38"
        Me._PictureMark_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_38.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_38.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_38.TabIndex = 168
        Me._PictureMark_38.TabStop = False
        Me._PictureMark_38.Visible = False
        '
        '_PictureMark_37
        '
        Me._PictureMark_37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_37.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_37.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_37.Image = CType(resources.GetObject("_PictureMark_37.Image"), System.Drawing.Image)
        Me._PictureMark_37.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_37.Name = "_PictureMark_37"
        Me._PictureMark_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_37.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_37.TabIndex = 167
        Me._PictureMark_37.TabStop = False
        Me._PictureMark_37.Visible = False
        '
        '_PictureMark_36
        '
        Me._PictureMark_36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_36.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_36.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_36.Image = My.Resources.Resources.RMC102
        Me._PictureMark_36.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_36.Name = "_PictureMark_36"
        Me._PictureMark_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_36.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_36.TabIndex = 166
        Me._PictureMark_36.TabStop = False
        Me._PictureMark_36.Visible = False
        '
        '_PictureMark_35
        '
        Me._PictureMark_35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_35.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_35.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_35.Image = My.Resources.Resources.ECC100
        Me._PictureMark_35.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_35.Name = "_PictureMark_35"
        Me._PictureMark_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_35.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_35.TabIndex = 165
        Me._PictureMark_35.TabStop = False
        Me._PictureMark_35.Visible = False
        '
        '_PictureMark_34
        '
        Me._PictureMark_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_34.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_34.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_34.Image = CType(resources.GetObject("_PictureMark_34.Image"), System.Drawing.Image)
        Me._PictureMark_34.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_34.Name = "_PictureMark_34"
        Me._PictureMark_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_34.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_34.TabIndex = 164
        Me._PictureMark_34.TabStop = False
        Me._PictureMark_34.Visible = False
        '
        '_PictureMark_33
        '
        Me._PictureMark_33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_33.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_33.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_33.Image = CType(resources.GetObject("_PictureMark_33.Image"), System.Drawing.Image)
        Me._PictureMark_33.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_33.Name = "_PictureMark_33"
        Me._PictureMark_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_33.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_33.TabIndex = 163
        Me._PictureMark_33.TabStop = False
        Me._PictureMark_33.Visible = False
        '
        '_PictureMark_32
        '
        Me._PictureMark_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_32.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_32.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_32.Image = CType(resources.GetObject("_PictureMark_32.Image"), System.Drawing.Image)
        Me._PictureMark_32.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_32.Name = "_PictureMark_32"
        Me._PictureMark_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_32.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_32.TabIndex = 161
        Me._PictureMark_32.TabStop = False
        Me._PictureMark_32.Visible = False
        '
        '_PictureMark_31
        '
        Me._PictureMark_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_31.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_31.Image = CType(resources.GetObject("_PictureMark_31.Image"), System.Drawing.Image)
        Me._PictureMark_31.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_31.Name = "_PictureMark_31"
        Me._PictureMark_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_31.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_31.TabIndex = 162
        Me._PictureMark_31.TabStop = False
        Me._PictureMark_31.Visible = False
        '
        '_PictureMark_30
        '
        Me._PictureMark_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_30.Image = CType(resources.GetObject("_PictureMark_30.Image"), System.Drawing.Image)
        Me._PictureMark_30.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_30.Name = "_PictureMark_30"
        Me._PictureMark_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_30.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_30.TabIndex = 130
        Me._PictureMark_30.TabStop = False
        Me._PictureMark_30.Visible = False
        '
        '_PictureMark_29
        '
        Me._PictureMark_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_29.Image = CType(resources.GetObject("_PictureMark_29.Image"), System.Drawing.Image)
        Me._PictureMark_29.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_29.Name = "_PictureMark_29"
        Me._PictureMark_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_29.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_29.TabIndex = 131
        Me._PictureMark_29.TabStop = False
        Me._PictureMark_29.Visible = False
        '
        '_PictureMark_28
        '
        Me._PictureMark_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_28.Image = CType(resources.GetObject("_PictureMark_28.Image"), System.Drawing.Image)
        Me._PictureMark_28.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_28.Name = "_PictureMark_28"
        Me._PictureMark_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_28.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_28.TabIndex = 132
        Me._PictureMark_28.TabStop = False
        Me._PictureMark_28.Visible = False
        '
        '_PictureMark_27
        '
        Me._PictureMark_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_27.Image = CType(resources.GetObject("_PictureMark_27.Image"), System.Drawing.Image)
        Me._PictureMark_27.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_27.Name = "_PictureMark_27"
        Me._PictureMark_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_27.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_27.TabIndex = 133
        Me._PictureMark_27.TabStop = False
        Me._PictureMark_27.Visible = False
        '
        '_PictureMark_26
        '
        Me._PictureMark_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_26.Image = CType(resources.GetObject("_PictureMark_26.Image"), System.Drawing.Image)
        Me._PictureMark_26.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_26.Name = "_PictureMark_26"
        Me._PictureMark_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_26.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_26.TabIndex = 134
        Me._PictureMark_26.TabStop = False
        Me._PictureMark_26.Visible = False
        '
        '_PictureMark_25
        '
        Me._PictureMark_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_25.Image = CType(resources.GetObject("_PictureMark_25.Image"), System.Drawing.Image)
        Me._PictureMark_25.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_25.Name = "_PictureMark_25"
        Me._PictureMark_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_25.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_25.TabIndex = 135
        Me._PictureMark_25.TabStop = False
        Me._PictureMark_25.Visible = False
        '
        '_PictureMark_24
        '
        Me._PictureMark_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_24.Image = CType(resources.GetObject("_PictureMark_24.Image"), System.Drawing.Image)
        Me._PictureMark_24.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_24.Name = "_PictureMark_24"
        Me._PictureMark_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_24.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_24.TabIndex = 137
        Me._PictureMark_24.TabStop = False
        Me._PictureMark_24.Visible = False
        '
        '_PictureMark_23
        '
        Me._PictureMark_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_23.Image = CType(resources.GetObject("_PictureMark_23.Image"), System.Drawing.Image)
        Me._PictureMark_23.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_23.Name = "_PictureMark_23"
        Me._PictureMark_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_23.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_23.TabIndex = 138
        Me._PictureMark_23.TabStop = False
        Me._PictureMark_23.Visible = False
        '
        '_PictureMark_22
        '
        Me._PictureMark_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_22.Image = CType(resources.GetObject("_PictureMark_22.Image"), System.Drawing.Image)
        Me._PictureMark_22.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_22.Name = "_PictureMark_22"
        Me._PictureMark_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_22.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_22.TabIndex = 139
        Me._PictureMark_22.TabStop = False
        Me._PictureMark_22.Visible = False
        '
        '_PictureMark_21
        '
        Me._PictureMark_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_21.Image = CType(resources.GetObject("_PictureMark_21.Image"), System.Drawing.Image)
        Me._PictureMark_21.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_21.Name = "_PictureMark_21"
        Me._PictureMark_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_21.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_21.TabIndex = 136
        Me._PictureMark_21.TabStop = False
        Me._PictureMark_21.Visible = False
        '
        '_PictureMark_20
        '
        Me._PictureMark_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_20.Image = CType(resources.GetObject("_PictureMark_20.Image"), System.Drawing.Image)
        Me._PictureMark_20.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_20.Name = "_PictureMark_20"
        Me._PictureMark_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_20.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_20.TabIndex = 140
        Me._PictureMark_20.TabStop = False
        Me._PictureMark_20.Visible = False
        '
        '_PictureMark_19
        '
        Me._PictureMark_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_19.Image = CType(resources.GetObject("_PictureMark_19.Image"), System.Drawing.Image)
        Me._PictureMark_19.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_19.Name = "_PictureMark_19"
        Me._PictureMark_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_19.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_19.TabIndex = 141
        Me._PictureMark_19.TabStop = False
        Me._PictureMark_19.Visible = False
        '
        '_PictureMark_18
        '
        Me._PictureMark_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_18.Image = CType(resources.GetObject("_PictureMark_18.Image"), System.Drawing.Image)
        Me._PictureMark_18.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_18.Name = "_PictureMark_18"
        Me._PictureMark_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_18.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_18.TabIndex = 142
        Me._PictureMark_18.TabStop = False
        Me._PictureMark_18.Visible = False
        '
        '_PictureMark_17
        '
        Me._PictureMark_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_17.Image = CType(resources.GetObject("_PictureMark_17.Image"), System.Drawing.Image)
        Me._PictureMark_17.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_17.Name = "_PictureMark_17"
        Me._PictureMark_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_17.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_17.TabIndex = 143
        Me._PictureMark_17.TabStop = False
        Me._PictureMark_17.Visible = False
        '
        '_PictureMark_16
        '
        Me._PictureMark_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_16.Image = CType(resources.GetObject("_PictureMark_16.Image"), System.Drawing.Image)
        Me._PictureMark_16.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_16.Name = "_PictureMark_16"
        Me._PictureMark_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_16.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_16.TabIndex = 144
        Me._PictureMark_16.TabStop = False
        Me._PictureMark_16.Visible = False
        '
        '_PictureMark_15
        '
        Me._PictureMark_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_15.Image = CType(resources.GetObject("_PictureMark_15.Image"), System.Drawing.Image)
        Me._PictureMark_15.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_15.Name = "_PictureMark_15"
        Me._PictureMark_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_15.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_15.TabIndex = 145
        Me._PictureMark_15.TabStop = False
        Me._PictureMark_15.Visible = False
        '
        '_PictureMark_14
        '
        Me._PictureMark_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_14.Image = CType(resources.GetObject("_PictureMark_14.Image"), System.Drawing.Image)
        Me._PictureMark_14.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_14.Name = "_PictureMark_14"
        Me._PictureMark_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_14.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_14.TabIndex = 146
        Me._PictureMark_14.TabStop = False
        Me._PictureMark_14.Visible = False
        '
        '_PictureMark_13
        '
        Me._PictureMark_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_13.Image = CType(resources.GetObject("_PictureMark_13.Image"), System.Drawing.Image)
        Me._PictureMark_13.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_13.Name = "_PictureMark_13"
        Me._PictureMark_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_13.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_13.TabIndex = 147
        Me._PictureMark_13.TabStop = False
        Me._PictureMark_13.Visible = False
        '
        '_PictureMark_12
        '
        Me._PictureMark_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_12.Image = CType(resources.GetObject("_PictureMark_12.Image"), System.Drawing.Image)
        Me._PictureMark_12.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_12.Name = "_PictureMark_12"
        Me._PictureMark_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_12.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_12.TabIndex = 148
        Me._PictureMark_12.TabStop = False
        Me._PictureMark_12.Visible = False
        '
        '_PictureMark_11
        '
        Me._PictureMark_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_11.Image = CType(resources.GetObject("_PictureMark_11.Image"), System.Drawing.Image)
        Me._PictureMark_11.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_11.Name = "_PictureMark_11"
        Me._PictureMark_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_11.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_11.TabIndex = 149
        Me._PictureMark_11.TabStop = False
        Me._PictureMark_11.Visible = False
        '
        '_PictureMark_10
        '
        Me._PictureMark_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_10.Image = CType(resources.GetObject("_PictureMark_10.Image"), System.Drawing.Image)
        Me._PictureMark_10.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_10.Name = "_PictureMark_10"
        Me._PictureMark_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_10.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_10.TabIndex = 150
        Me._PictureMark_10.TabStop = False
        Me._PictureMark_10.Visible = False
        '
        '_PictureMark_9
        '
        Me._PictureMark_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_9.Image = CType(resources.GetObject("_PictureMark_9.Image"), System.Drawing.Image)
        Me._PictureMark_9.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_9.Name = "_PictureMark_9"
        Me._PictureMark_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_9.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_9.TabIndex = 151
        Me._PictureMark_9.TabStop = False
        Me._PictureMark_9.Visible = False
        '
        '_PictureMark_8
        '
        Me._PictureMark_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_8.Image = CType(resources.GetObject("_PictureMark_8.Image"), System.Drawing.Image)
        Me._PictureMark_8.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_8.Name = "_PictureMark_8"
        Me._PictureMark_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_8.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_8.TabIndex = 153
        Me._PictureMark_8.TabStop = False
        Me._PictureMark_8.Visible = False
        '
        '_PictureMark_7
        '
        Me._PictureMark_7.BackColor = System.Drawing.Color.Black
        Me._PictureMark_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_7.Image = CType(resources.GetObject("_PictureMark_7.Image"), System.Drawing.Image)
        Me._PictureMark_7.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_7.Name = "_PictureMark_7"
        Me._PictureMark_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_7.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_7.TabIndex = 152
        Me._PictureMark_7.TabStop = False
        Me._PictureMark_7.Visible = False
        '
        '_PictureMark_6
        '
        Me._PictureMark_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_6.Image = CType(resources.GetObject("_PictureMark_6.Image"), System.Drawing.Image)
        Me._PictureMark_6.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_6.Name = "_PictureMark_6"
        Me._PictureMark_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_6.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_6.TabIndex = 154
        Me._PictureMark_6.TabStop = False
        Me._PictureMark_6.Visible = False
        '
        '_PictureMark_5
        '
        Me._PictureMark_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_5.Image = CType(resources.GetObject("_PictureMark_5.Image"), System.Drawing.Image)
        Me._PictureMark_5.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_5.Name = "_PictureMark_5"
        Me._PictureMark_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_5.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_5.TabIndex = 155
        Me._PictureMark_5.TabStop = False
        Me._PictureMark_5.Visible = False
        '
        '_PictureMark_4
        '
        Me._PictureMark_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_4.Image = CType(resources.GetObject("_PictureMark_4.Image"), System.Drawing.Image)
        Me._PictureMark_4.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_4.Name = "_PictureMark_4"
        Me._PictureMark_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_4.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_4.TabIndex = 156
        Me._PictureMark_4.TabStop = False
        Me._PictureMark_4.Visible = False
        '
        '_PictureMark_3
        '
        Me._PictureMark_3.BackColor = System.Drawing.Color.Black
        Me._PictureMark_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_3.Image = CType(resources.GetObject("_PictureMark_3.Image"), System.Drawing.Image)
        Me._PictureMark_3.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_3.Name = "_PictureMark_3"
        Me._PictureMark_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_3.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_3.TabIndex = 157
        Me._PictureMark_3.TabStop = False
        Me._PictureMark_3.Visible = False
        '
        '_PictureMark_2
        '
        Me._PictureMark_2.BackColor = System.Drawing.Color.Black
        Me._PictureMark_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_2.Image = CType(resources.GetObject("_PictureMark_2.Image"), System.Drawing.Image)
        Me._PictureMark_2.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_2.Name = "_PictureMark_2"
        Me._PictureMark_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_2.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_2.TabIndex = 158
        Me._PictureMark_2.TabStop = False
        Me._PictureMark_2.Visible = False
        '
        '_PictureMark_1
        '
        Me._PictureMark_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_1.Image = CType(resources.GetObject("_PictureMark_1.Image"), System.Drawing.Image)
        Me._PictureMark_1.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_1.Name = "_PictureMark_1"
        Me._PictureMark_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_1.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_1.TabIndex = 159
        Me._PictureMark_1.TabStop = False
        Me._PictureMark_1.Visible = False
        '
        '_PictureMark_0
        '
        Me._PictureMark_0.BackColor = System.Drawing.Color.Black
        Me._PictureMark_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_0.Image = CType(resources.GetObject("_PictureMark_0.Image"), System.Drawing.Image)
        Me._PictureMark_0.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_0.Name = "_PictureMark_0"
        Me._PictureMark_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_0.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_0.TabIndex = 160
        Me._PictureMark_0.TabStop = False
        Me._PictureMark_0.Visible = False
        '
        '_PictureMark_45
        '
        Me._PictureMark_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_45.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_45.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_45.Image = CType(resources.GetObject("_PictureMark_45.Image"), System.Drawing.Image)
        Me._PictureMark_45.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_45.Name = "_PictureMark_45"
        Me._PictureMark_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_45.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_45.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_45.TabIndex = 175
        Me._PictureMark_45.TabStop = False
        Me._PictureMark_45.Visible = False
        '
        '_OptionMark_46
        '
        Me._OptionMark_46.BackColor = System.Drawing.SystemColors.Control
        Me._OptionMark_46.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionMark_46.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionMark_46.Location = New System.Drawing.Point(6, 621)
        Me._OptionMark_46.Name = "_OptionMark_46"
        Me._OptionMark_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionMark_46.Size = New System.Drawing.Size(124, 17)
        Me._OptionMark_46.TabIndex = 176
        Me._OptionMark_46.Text = "OBDETO-203-M2"
        Me._OptionMark_46.UseVisualStyleBackColor = False
        '
        '_PictureMark_46
        '
        Me._PictureMark_46.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_46.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_46.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_46.Image = CType(resources.GetObject("_PictureMark_46.Image"), System.Drawing.Image)
        Me._PictureMark_46.Location = New System.Drawing.Point(189, 47)
        Me._PictureMark_46.Name = "_PictureMark_46"
        Me._PictureMark_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_46.Size = New System.Drawing.Size(153, 137)
        Me._PictureMark_46.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_46.TabIndex = 176
        Me._PictureMark_46.TabStop = False
        Me._PictureMark_46.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 675)
        Me.Controls.Add(Me._PictureMark_46)
        Me.Controls.Add(Me._PictureMark_45)
        Me.Controls.Add(Me._PictureMark_44)
        Me.Controls.Add(Me._PictureMark_43)
        Me.Controls.Add(Me._PictureMark_42)
        Me.Controls.Add(Me._PictureMark_41)
        Me.Controls.Add(Me._PictureMark_40)
        Me.Controls.Add(Me._PictureMark_39)
        Me.Controls.Add(Me._PictureMark_38)
        Me.Controls.Add(Me._PictureMark_37)
        Me.Controls.Add(Me._PictureMark_36)
        Me.Controls.Add(Me._PictureMark_35)
        Me.Controls.Add(Me._PictureMark_34)
        Me.Controls.Add(Me._PictureMark_33)
        Me.Controls.Add(Me._PictureMark_32)
        Me.Controls.Add(Me._PictureMark_31)
        Me.Controls.Add(Me._PictureMark_30)
        Me.Controls.Add(Me._PictureMark_29)
        Me.Controls.Add(Me._PictureMark_28)
        Me.Controls.Add(Me._PictureMark_27)
        Me.Controls.Add(Me._PictureMark_26)
        Me.Controls.Add(Me._PictureMark_25)
        Me.Controls.Add(Me._PictureMark_24)
        Me.Controls.Add(Me._PictureMark_23)
        Me.Controls.Add(Me._PictureMark_22)
        Me.Controls.Add(Me._PictureMark_21)
        Me.Controls.Add(Me._PictureMark_20)
        Me.Controls.Add(Me._PictureMark_19)
        Me.Controls.Add(Me._PictureMark_18)
        Me.Controls.Add(Me._PictureMark_17)
        Me.Controls.Add(Me._PictureMark_16)
        Me.Controls.Add(Me._PictureMark_15)
        Me.Controls.Add(Me._PictureMark_14)
        Me.Controls.Add(Me._PictureMark_13)
        Me.Controls.Add(Me._PictureMark_12)
        Me.Controls.Add(Me._PictureMark_11)
        Me.Controls.Add(Me._PictureMark_10)
        Me.Controls.Add(Me._PictureMark_9)
        Me.Controls.Add(Me._PictureMark_8)
        Me.Controls.Add(Me._PictureMark_7)
        Me.Controls.Add(Me._PictureMark_6)
        Me.Controls.Add(Me._PictureMark_5)
        Me.Controls.Add(Me._PictureMark_4)
        Me.Controls.Add(Me._PictureMark_3)
        Me.Controls.Add(Me._PictureMark_2)
        Me.Controls.Add(Me._PictureMark_1)
        Me.Controls.Add(Me._PictureMark_0)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ControllerType"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me._PictureMark_44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_46, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
