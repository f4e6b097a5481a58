<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLANDetail
#Region "Windows フォーム デザイナによって生成されたコード "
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
	Public WithEvents _TextIP_7 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_6 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_5 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_4 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextIP_0 As System.Windows.Forms.TextBox
	Public WithEvents _LabelIP_7 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_6 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_5 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_4 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_3 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_2 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_1 As System.Windows.Forms.Label
	Public WithEvents _LabelIP_0 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents TextL_pt As System.Windows.Forms.TextBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents TextGwip As System.Windows.Forms.TextBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents TextMask As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TextL_ip As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
	Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LabelIP As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents TextIP As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLANDetail))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me._TextIP_7 = New System.Windows.Forms.TextBox
        Me._TextIP_6 = New System.Windows.Forms.TextBox
        Me._TextIP_5 = New System.Windows.Forms.TextBox
        Me._TextIP_4 = New System.Windows.Forms.TextBox
        Me._TextIP_3 = New System.Windows.Forms.TextBox
        Me._TextIP_2 = New System.Windows.Forms.TextBox
        Me._TextIP_1 = New System.Windows.Forms.TextBox
        Me._TextIP_0 = New System.Windows.Forms.TextBox
        Me._LabelIP_7 = New System.Windows.Forms.Label
        Me._LabelIP_6 = New System.Windows.Forms.Label
        Me._LabelIP_5 = New System.Windows.Forms.Label
        Me._LabelIP_4 = New System.Windows.Forms.Label
        Me._LabelIP_3 = New System.Windows.Forms.Label
        Me._LabelIP_2 = New System.Windows.Forms.Label
        Me._LabelIP_1 = New System.Windows.Forms.Label
        Me._LabelIP_0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.TextL_pt = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.TextGwip = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TextMask = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.TextL_ip = New System.Windows.Forms.TextBox
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LabelIP = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TextIP = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.LabelIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextIP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._TextIP_7)
        Me.Frame5.Controls.Add(Me._TextIP_6)
        Me.Frame5.Controls.Add(Me._TextIP_5)
        Me.Frame5.Controls.Add(Me._TextIP_4)
        Me.Frame5.Controls.Add(Me._TextIP_3)
        Me.Frame5.Controls.Add(Me._TextIP_2)
        Me.Frame5.Controls.Add(Me._TextIP_1)
        Me.Frame5.Controls.Add(Me._TextIP_0)
        Me.Frame5.Controls.Add(Me._LabelIP_7)
        Me.Frame5.Controls.Add(Me._LabelIP_6)
        Me.Frame5.Controls.Add(Me._LabelIP_5)
        Me.Frame5.Controls.Add(Me._LabelIP_4)
        Me.Frame5.Controls.Add(Me._LabelIP_3)
        Me.Frame5.Controls.Add(Me._LabelIP_2)
        Me.Frame5.Controls.Add(Me._LabelIP_1)
        Me.Frame5.Controls.Add(Me._LabelIP_0)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 104)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(249, 145)
        Me.Frame5.TabIndex = 18
        Me.Frame5.TabStop = False
        '
        '_TextIP_7
        '
        Me._TextIP_7.AcceptsReturn = True
        Me._TextIP_7.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_7, CType(7, Short))
        Me._TextIP_7.Location = New System.Drawing.Point(152, 120)
        Me._TextIP_7.MaxLength = 0
        Me._TextIP_7.Name = "_TextIP_7"
        Me._TextIP_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_7.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_7.TabIndex = 11
        Me._TextIP_7.Text = "111.222.333.444"
        '
        '_TextIP_6
        '
        Me._TextIP_6.AcceptsReturn = True
        Me._TextIP_6.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_6, CType(6, Short))
        Me._TextIP_6.Location = New System.Drawing.Point(152, 96)
        Me._TextIP_6.MaxLength = 0
        Me._TextIP_6.Name = "_TextIP_6"
        Me._TextIP_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_6.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_6.TabIndex = 10
        Me._TextIP_6.Text = "111.222.333.444"
        '
        '_TextIP_5
        '
        Me._TextIP_5.AcceptsReturn = True
        Me._TextIP_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_5, CType(5, Short))
        Me._TextIP_5.Location = New System.Drawing.Point(152, 72)
        Me._TextIP_5.MaxLength = 0
        Me._TextIP_5.Name = "_TextIP_5"
        Me._TextIP_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_5.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_5.TabIndex = 9
        Me._TextIP_5.Text = "111.222.333.444"
        '
        '_TextIP_4
        '
        Me._TextIP_4.AcceptsReturn = True
        Me._TextIP_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_4, CType(4, Short))
        Me._TextIP_4.Location = New System.Drawing.Point(152, 48)
        Me._TextIP_4.MaxLength = 0
        Me._TextIP_4.Name = "_TextIP_4"
        Me._TextIP_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_4.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_4.TabIndex = 8
        Me._TextIP_4.Text = "111.222.333.444"
        '
        '_TextIP_3
        '
        Me._TextIP_3.AcceptsReturn = True
        Me._TextIP_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_3, CType(3, Short))
        Me._TextIP_3.Location = New System.Drawing.Point(24, 120)
        Me._TextIP_3.MaxLength = 0
        Me._TextIP_3.Name = "_TextIP_3"
        Me._TextIP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_3.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_3.TabIndex = 7
        Me._TextIP_3.Text = "111.222.333.444"
        '
        '_TextIP_2
        '
        Me._TextIP_2.AcceptsReturn = True
        Me._TextIP_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_2, CType(2, Short))
        Me._TextIP_2.Location = New System.Drawing.Point(24, 96)
        Me._TextIP_2.MaxLength = 0
        Me._TextIP_2.Name = "_TextIP_2"
        Me._TextIP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_2.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_2.TabIndex = 6
        Me._TextIP_2.Text = "111.222.333.444"
        '
        '_TextIP_1
        '
        Me._TextIP_1.AcceptsReturn = True
        Me._TextIP_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_1, CType(1, Short))
        Me._TextIP_1.Location = New System.Drawing.Point(24, 72)
        Me._TextIP_1.MaxLength = 0
        Me._TextIP_1.Name = "_TextIP_1"
        Me._TextIP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_1.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_1.TabIndex = 5
        Me._TextIP_1.Text = "111.222.333.444"
        '
        '_TextIP_0
        '
        Me._TextIP_0.AcceptsReturn = True
        Me._TextIP_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextIP_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextIP_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextIP.SetIndex(Me._TextIP_0, CType(0, Short))
        Me._TextIP_0.Location = New System.Drawing.Point(24, 48)
        Me._TextIP_0.MaxLength = 0
        Me._TextIP_0.Name = "_TextIP_0"
        Me._TextIP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextIP_0.Size = New System.Drawing.Size(89, 19)
        Me._TextIP_0.TabIndex = 4
        Me._TextIP_0.Text = "111.222.333.444"
        '
        '_LabelIP_7
        '
        Me._LabelIP_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_7, CType(7, Short))
        Me._LabelIP_7.Location = New System.Drawing.Point(136, 124)
        Me._LabelIP_7.Name = "_LabelIP_7"
        Me._LabelIP_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_7.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_7.TabIndex = 27
        Me._LabelIP_7.Text = "8:"
        '
        '_LabelIP_6
        '
        Me._LabelIP_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_6, CType(6, Short))
        Me._LabelIP_6.Location = New System.Drawing.Point(136, 100)
        Me._LabelIP_6.Name = "_LabelIP_6"
        Me._LabelIP_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_6.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_6.TabIndex = 26
        Me._LabelIP_6.Text = "7:"
        '
        '_LabelIP_5
        '
        Me._LabelIP_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_5, CType(5, Short))
        Me._LabelIP_5.Location = New System.Drawing.Point(136, 76)
        Me._LabelIP_5.Name = "_LabelIP_5"
        Me._LabelIP_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_5.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_5.TabIndex = 25
        Me._LabelIP_5.Text = "6:"
        '
        '_LabelIP_4
        '
        Me._LabelIP_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_4, CType(4, Short))
        Me._LabelIP_4.Location = New System.Drawing.Point(136, 52)
        Me._LabelIP_4.Name = "_LabelIP_4"
        Me._LabelIP_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_4.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_4.TabIndex = 24
        Me._LabelIP_4.Text = "5:"
        '
        '_LabelIP_3
        '
        Me._LabelIP_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_3, CType(3, Short))
        Me._LabelIP_3.Location = New System.Drawing.Point(8, 124)
        Me._LabelIP_3.Name = "_LabelIP_3"
        Me._LabelIP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_3.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_3.TabIndex = 23
        Me._LabelIP_3.Text = "4:"
        '
        '_LabelIP_2
        '
        Me._LabelIP_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_2, CType(2, Short))
        Me._LabelIP_2.Location = New System.Drawing.Point(8, 100)
        Me._LabelIP_2.Name = "_LabelIP_2"
        Me._LabelIP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_2.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_2.TabIndex = 22
        Me._LabelIP_2.Text = "3:"
        '
        '_LabelIP_1
        '
        Me._LabelIP_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_1, CType(1, Short))
        Me._LabelIP_1.Location = New System.Drawing.Point(8, 76)
        Me._LabelIP_1.Name = "_LabelIP_1"
        Me._LabelIP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_1.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_1.TabIndex = 21
        Me._LabelIP_1.Text = "2:"
        '
        '_LabelIP_0
        '
        Me._LabelIP_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIP.SetIndex(Me._LabelIP_0, CType(0, Short))
        Me._LabelIP_0.Location = New System.Drawing.Point(8, 52)
        Me._LabelIP_0.Name = "_LabelIP_0"
        Me._LabelIP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIP_0.Size = New System.Drawing.Size(14, 17)
        Me._LabelIP_0.TabIndex = 20
        Me._LabelIP_0.Text = "1:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(209, 25)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Passive_Openを許可する相手側ホストのIPアドレス"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.TextL_pt)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(152, 56)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(105, 41)
        Me.Frame4.TabIndex = 17
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "ポート番号"
        '
        'TextL_pt
        '
        Me.TextL_pt.AcceptsReturn = True
        Me.TextL_pt.BackColor = System.Drawing.SystemColors.Window
        Me.TextL_pt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextL_pt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextL_pt.Location = New System.Drawing.Point(8, 16)
        Me.TextL_pt.MaxLength = 5
        Me.TextL_pt.Name = "TextL_pt"
        Me.TextL_pt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextL_pt.Size = New System.Drawing.Size(89, 19)
        Me.TextL_pt.TabIndex = 3
        Me.TextL_pt.Text = "65535"
        Me.TextL_pt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TextGwip)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 56)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(137, 41)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "ﾃﾞﾌｫﾙﾄﾙｰﾄｹﾞｰﾄｳｪｲ"
        '
        'TextGwip
        '
        Me.TextGwip.AcceptsReturn = True
        Me.TextGwip.BackColor = System.Drawing.SystemColors.Window
        Me.TextGwip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextGwip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextGwip.Location = New System.Drawing.Point(24, 16)
        Me.TextGwip.MaxLength = 0
        Me.TextGwip.Name = "TextGwip"
        Me.TextGwip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextGwip.Size = New System.Drawing.Size(89, 19)
        Me.TextGwip.TabIndex = 2
        Me.TextGwip.Text = "111.222.333.444"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TextMask)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(152, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(105, 41)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "ｻﾌﾞﾈｯﾄﾏｽｸ"
        '
        'TextMask
        '
        Me.TextMask.AcceptsReturn = True
        Me.TextMask.BackColor = System.Drawing.SystemColors.Window
        Me.TextMask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextMask.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextMask.Location = New System.Drawing.Point(8, 16)
        Me.TextMask.MaxLength = 0
        Me.TextMask.Name = "TextMask"
        Me.TextMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextMask.Size = New System.Drawing.Size(89, 19)
        Me.TextMask.TabIndex = 1
        Me.TextMask.Text = "111.222.333.444."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TextL_ip)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(137, 41)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "IPアドレス"
        '
        'TextL_ip
        '
        Me.TextL_ip.AcceptsReturn = True
        Me.TextL_ip.BackColor = System.Drawing.SystemColors.Window
        Me.TextL_ip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextL_ip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextL_ip.Location = New System.Drawing.Point(24, 16)
        Me.TextL_ip.MaxLength = 0
        Me.TextL_ip.Name = "TextL_ip"
        Me.TextL_ip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextL_ip.Size = New System.Drawing.Size(89, 19)
        Me.TextL_ip.TabIndex = 0
        Me.TextL_ip.Text = "111.222.333.444"
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.CausesValidation = False
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(192, 256)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(65, 25)
        Me.CancelButton_Renamed.TabIndex = 13
        Me.CancelButton_Renamed.Text = "Cancel"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(120, 256)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(65, 25)
        Me.OKButton.TabIndex = 12
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(8, 272)
        Me.Text4.MaxLength = 0
        Me.Text4.Multiline = True
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(249, 57)
        Me.Text4.TabIndex = 28
        Me.Text4.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 21)
        Me.Label2.TabIndex = 29
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmLANDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(266, 287)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLANDetail"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LAN Detail Settings"
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.LabelIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextIP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
