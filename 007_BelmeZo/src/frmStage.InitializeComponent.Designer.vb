Partial Class frmStage
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStage))
        Me.TabAxis = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox_Ax1 = New System.Windows.Forms.GroupBox()
        Me.RadioStage_Ax1_G = New System.Windows.Forms.RadioButton()
        Me.LabelStage_Ax1_E = New System.Windows.Forms.Label()
        Me.RadioStage_Ax1_E_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_E_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_E_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_C_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_C_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_C_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_B_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_B_3 = New System.Windows.Forms.RadioButton()
        Me.ButtonSetmpp_Ax1 = New System.Windows.Forms.Button()
        Me.RadioStage_Ax1_F_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_F_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_E_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_E_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_D_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_D_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_D_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_D_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_D_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_C_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_C_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_B_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_B_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_8 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_7 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_6 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_A_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax1_0 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox_Ax2 = New System.Windows.Forms.GroupBox()
        Me.RadioStage_Ax2_G = New System.Windows.Forms.RadioButton()
        Me.LabelStage_Ax2_E = New System.Windows.Forms.Label()
        Me.RadioStage_Ax2_E_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_E_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_E_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_C_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_C_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_C_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_B_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_B_3 = New System.Windows.Forms.RadioButton()
        Me.ButtonSetmpp_Ax2 = New System.Windows.Forms.Button()
        Me.RadioStage_Ax2_F_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_F_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_E_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_E_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_D_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_D_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_D_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_D_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_D_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_C_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_C_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_B_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_B_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_8 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_7 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_6 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_A_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax2_0 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox_Ax3 = New System.Windows.Forms.GroupBox()
        Me.RadioStage_Ax3_G = New System.Windows.Forms.RadioButton()
        Me.LabelStage_Ax3_E = New System.Windows.Forms.Label()
        Me.RadioStage_Ax3_E_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_E_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_E_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_C_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_C_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_C_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_B_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_B_3 = New System.Windows.Forms.RadioButton()
        Me.ButtonSetmpp_Ax3 = New System.Windows.Forms.Button()
        Me.RadioStage_Ax3_F_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_F_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_E_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_E_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_D_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_D_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_D_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_D_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_D_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_C_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_C_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_B_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_B_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_8 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_7 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_6 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_A_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax3_0 = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox_Ax4 = New System.Windows.Forms.GroupBox()
        Me.RadioStage_Ax4_G = New System.Windows.Forms.RadioButton()
        Me.LabelStage_Ax4_E = New System.Windows.Forms.Label()
        Me.RadioStage_Ax4_E_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_E_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_E_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_C_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_C_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_C_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_B_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_B_3 = New System.Windows.Forms.RadioButton()
        Me.ButtonSetmpp_Ax4 = New System.Windows.Forms.Button()
        Me.RadioStage_Ax4_F_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_F_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_E_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_E_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_D_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_D_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_D_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_D_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_D_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_C_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_C_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_B_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_B_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_8 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_7 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_6 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_5 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_4 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_3 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_2 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_A_1 = New System.Windows.Forms.RadioButton()
        Me.RadioStage_Ax4_0 = New System.Windows.Forms.RadioButton()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabAxis.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox_Ax1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox_Ax2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox_Ax3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox_Ax4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabAxis
        '
        Me.TabAxis.Controls.Add(Me.TabPage1)
        Me.TabAxis.Controls.Add(Me.TabPage2)
        Me.TabAxis.Controls.Add(Me.TabPage3)
        Me.TabAxis.Controls.Add(Me.TabPage4)
        Me.TabAxis.Location = New System.Drawing.Point(0, 0)
        Me.TabAxis.Margin = New System.Windows.Forms.Padding(4)
        Me.TabAxis.Name = "TabAxis"
        Me.TabAxis.SelectedIndex = 0
        Me.TabAxis.Size = New System.Drawing.Size(535, 639)
        Me.TabAxis.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox_Ax1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(527, 610)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Axis 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox_Ax1
        '
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_G)
        Me.GroupBox_Ax1.Controls.Add(Me.LabelStage_Ax1_E)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_E_5)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_E_4)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_E_3)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_C_5)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_C_3)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_C_4)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_B_4)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_B_3)
        Me.GroupBox_Ax1.Controls.Add(Me.ButtonSetmpp_Ax1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_F_2)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_F_1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_E_2)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_E_1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_D_5)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_D_4)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_D_3)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_D_2)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_D_1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_C_2)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_C_1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_B_2)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_B_1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_8)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_7)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_6)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_5)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_4)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_3)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_2)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_A_1)
        Me.GroupBox_Ax1.Controls.Add(Me.RadioStage_Ax1_0)
        Me.GroupBox_Ax1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox_Ax1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox_Ax1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax1.Name = "GroupBox_Ax1"
        Me.GroupBox_Ax1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax1.Size = New System.Drawing.Size(513, 599)
        Me.GroupBox_Ax1.TabIndex = 0
        Me.GroupBox_Ax1.TabStop = False
        '
        'RadioStage_Ax1_G
        '
        Me.RadioStage_Ax1_G.AutoSize = True
        Me.RadioStage_Ax1_G.Location = New System.Drawing.Point(137, 22)
        Me.RadioStage_Ax1_G.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_G.Name = "RadioStage_Ax1_G"
        Me.RadioStage_Ax1_G.Size = New System.Drawing.Size(65, 19)
        Me.RadioStage_Ax1_G.TabIndex = 35
        Me.RadioStage_Ax1_G.TabStop = True
        Me.RadioStage_Ax1_G.Text = "Other"
        Me.RadioStage_Ax1_G.UseVisualStyleBackColor = True
        '
        'LabelStage_Ax1_E
        '
        Me.LabelStage_Ax1_E.AutoSize = True
        Me.LabelStage_Ax1_E.Location = New System.Drawing.Point(292, 512)
        Me.LabelStage_Ax1_E.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStage_Ax1_E.Name = "LabelStage_Ax1_E"
        Me.LabelStage_Ax1_E.Size = New System.Drawing.Size(153, 15)
        Me.LabelStage_Ax1_E.TabIndex = 34
        Me.LabelStage_Ax1_E.Text = "* (GS) (CS) close only"
        '
        'RadioStage_Ax1_E_5
        '
        Me.RadioStage_Ax1_E_5.AutoSize = True
        Me.RadioStage_Ax1_E_5.Location = New System.Drawing.Point(277, 348)
        Me.RadioStage_Ax1_E_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_E_5.Name = "RadioStage_Ax1_E_5"
        Me.RadioStage_Ax1_E_5.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax1_E_5.TabIndex = 33
        Me.RadioStage_Ax1_E_5.TabStop = True
        Me.RadioStage_Ax1_E_5.Text = "OSMS(CS)33 Series"
        Me.RadioStage_Ax1_E_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_E_4
        '
        Me.RadioStage_Ax1_E_4.AutoSize = True
        Me.RadioStage_Ax1_E_4.Location = New System.Drawing.Point(277, 320)
        Me.RadioStage_Ax1_E_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_E_4.Name = "RadioStage_Ax1_E_4"
        Me.RadioStage_Ax1_E_4.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax1_E_4.TabIndex = 32
        Me.RadioStage_Ax1_E_4.TabStop = True
        Me.RadioStage_Ax1_E_4.Text = "OSMS(CS)26 Series"
        Me.RadioStage_Ax1_E_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_E_3
        '
        Me.RadioStage_Ax1_E_3.AutoSize = True
        Me.RadioStage_Ax1_E_3.Location = New System.Drawing.Point(277, 292)
        Me.RadioStage_Ax1_E_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_E_3.Name = "RadioStage_Ax1_E_3"
        Me.RadioStage_Ax1_E_3.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax1_E_3.TabIndex = 31
        Me.RadioStage_Ax1_E_3.TabStop = True
        Me.RadioStage_Ax1_E_3.Text = "OSMS(CS)20 Series"
        Me.RadioStage_Ax1_E_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_C_5
        '
        Me.RadioStage_Ax1_C_5.AutoSize = True
        Me.RadioStage_Ax1_C_5.Location = New System.Drawing.Point(8, 562)
        Me.RadioStage_Ax1_C_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_C_5.Name = "RadioStage_Ax1_C_5"
        Me.RadioStage_Ax1_C_5.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax1_C_5.TabIndex = 30
        Me.RadioStage_Ax1_C_5.TabStop = True
        Me.RadioStage_Ax1_C_5.Text = "KLSA/KLSS-200 Series"
        Me.RadioStage_Ax1_C_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_C_3
        '
        Me.RadioStage_Ax1_C_3.AutoSize = True
        Me.RadioStage_Ax1_C_3.Location = New System.Drawing.Point(8, 480)
        Me.RadioStage_Ax1_C_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_C_3.Name = "RadioStage_Ax1_C_3"
        Me.RadioStage_Ax1_C_3.Size = New System.Drawing.Size(129, 19)
        Me.RadioStage_Ax1_C_3.TabIndex = 29
        Me.RadioStage_Ax1_C_3.TabStop = True
        Me.RadioStage_Ax1_C_3.Text = "OSMS33 Series"
        Me.RadioStage_Ax1_C_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_C_4
        '
        Me.RadioStage_Ax1_C_4.AutoSize = True
        Me.RadioStage_Ax1_C_4.Location = New System.Drawing.Point(8, 535)
        Me.RadioStage_Ax1_C_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_C_4.Name = "RadioStage_Ax1_C_4"
        Me.RadioStage_Ax1_C_4.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax1_C_4.TabIndex = 28
        Me.RadioStage_Ax1_C_4.TabStop = True
        Me.RadioStage_Ax1_C_4.Text = "KLSA/KLSS-100 Series"
        Me.RadioStage_Ax1_C_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_B_4
        '
        Me.RadioStage_Ax1_B_4.AutoSize = True
        Me.RadioStage_Ax1_B_4.Location = New System.Drawing.Point(8, 398)
        Me.RadioStage_Ax1_B_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_B_4.Name = "RadioStage_Ax1_B_4"
        Me.RadioStage_Ax1_B_4.Size = New System.Drawing.Size(102, 19)
        Me.RadioStage_Ax1_B_4.TabIndex = 27
        Me.RadioStage_Ax1_B_4.TabStop = True
        Me.RadioStage_Ax1_B_4.Text = "HDS Series"
        Me.RadioStage_Ax1_B_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_B_3
        '
        Me.RadioStage_Ax1_B_3.AutoSize = True
        Me.RadioStage_Ax1_B_3.Location = New System.Drawing.Point(8, 370)
        Me.RadioStage_Ax1_B_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_B_3.Name = "RadioStage_Ax1_B_3"
        Me.RadioStage_Ax1_B_3.Size = New System.Drawing.Size(101, 19)
        Me.RadioStage_Ax1_B_3.TabIndex = 26
        Me.RadioStage_Ax1_B_3.TabStop = True
        Me.RadioStage_Ax1_B_3.Text = "HPS Series"
        Me.RadioStage_Ax1_B_3.UseVisualStyleBackColor = True
        '
        'ButtonSetmpp_Ax1
        '
        Me.ButtonSetmpp_Ax1.Location = New System.Drawing.Point(277, 22)
        Me.ButtonSetmpp_Ax1.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSetmpp_Ax1.Name = "ButtonSetmpp_Ax1"
        Me.ButtonSetmpp_Ax1.Size = New System.Drawing.Size(199, 31)
        Me.ButtonSetmpp_Ax1.TabIndex = 25
        Me.ButtonSetmpp_Ax1.Text = "Set quantity  per pulse"
        Me.ButtonSetmpp_Ax1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_F_2
        '
        Me.RadioStage_Ax1_F_2.AutoSize = True
        Me.RadioStage_Ax1_F_2.Location = New System.Drawing.Point(277, 480)
        Me.RadioStage_Ax1_F_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_F_2.Name = "RadioStage_Ax1_F_2"
        Me.RadioStage_Ax1_F_2.Size = New System.Drawing.Size(161, 19)
        Me.RadioStage_Ax1_F_2.TabIndex = 24
        Me.RadioStage_Ax1_F_2.TabStop = True
        Me.RadioStage_Ax1_F_2.Text = "KST(GS)-200 Series"
        Me.RadioStage_Ax1_F_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_F_1
        '
        Me.RadioStage_Ax1_F_1.AutoSize = True
        Me.RadioStage_Ax1_F_1.Location = New System.Drawing.Point(277, 452)
        Me.RadioStage_Ax1_F_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_F_1.Name = "RadioStage_Ax1_F_1"
        Me.RadioStage_Ax1_F_1.Size = New System.Drawing.Size(185, 19)
        Me.RadioStage_Ax1_F_1.TabIndex = 23
        Me.RadioStage_Ax1_F_1.TabStop = True
        Me.RadioStage_Ax1_F_1.Text = "KST(GS)-50/100 Series"
        Me.RadioStage_Ax1_F_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_E_2
        '
        Me.RadioStage_Ax1_E_2.AutoSize = True
        Me.RadioStage_Ax1_E_2.Location = New System.Drawing.Point(277, 265)
        Me.RadioStage_Ax1_E_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_E_2.Name = "RadioStage_Ax1_E_2"
        Me.RadioStage_Ax1_E_2.Size = New System.Drawing.Size(139, 19)
        Me.RadioStage_Ax1_E_2.TabIndex = 22
        Me.RadioStage_Ax1_E_2.TabStop = True
        Me.RadioStage_Ax1_E_2.Text = "SGSP(GS) Series"
        Me.RadioStage_Ax1_E_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_E_1
        '
        Me.RadioStage_Ax1_E_1.AutoSize = True
        Me.RadioStage_Ax1_E_1.Location = New System.Drawing.Point(277, 238)
        Me.RadioStage_Ax1_E_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_E_1.Name = "RadioStage_Ax1_E_1"
        Me.RadioStage_Ax1_E_1.Size = New System.Drawing.Size(141, 19)
        Me.RadioStage_Ax1_E_1.TabIndex = 21
        Me.RadioStage_Ax1_E_1.TabStop = True
        Me.RadioStage_Ax1_E_1.Text = "TSDM(GS) Series"
        Me.RadioStage_Ax1_E_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_D_5
        '
        Me.RadioStage_Ax1_D_5.AutoSize = True
        Me.RadioStage_Ax1_D_5.Location = New System.Drawing.Point(277, 182)
        Me.RadioStage_Ax1_D_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_D_5.Name = "RadioStage_Ax1_D_5"
        Me.RadioStage_Ax1_D_5.Size = New System.Drawing.Size(137, 19)
        Me.RadioStage_Ax1_D_5.TabIndex = 20
        Me.RadioStage_Ax1_D_5.TabStop = True
        Me.RadioStage_Ax1_D_5.Text = "KST-YAW Series"
        Me.RadioStage_Ax1_D_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_D_4
        '
        Me.RadioStage_Ax1_D_4.AutoSize = True
        Me.RadioStage_Ax1_D_4.Location = New System.Drawing.Point(277, 155)
        Me.RadioStage_Ax1_D_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_D_4.Name = "RadioStage_Ax1_D_4"
        Me.RadioStage_Ax1_D_4.Size = New System.Drawing.Size(132, 19)
        Me.RadioStage_Ax1_D_4.TabIndex = 19
        Me.RadioStage_Ax1_D_4.TabStop = True
        Me.RadioStage_Ax1_D_4.Text = "KST-200 Series"
        Me.RadioStage_Ax1_D_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_D_3
        '
        Me.RadioStage_Ax1_D_3.AutoSize = True
        Me.RadioStage_Ax1_D_3.Location = New System.Drawing.Point(277, 128)
        Me.RadioStage_Ax1_D_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_D_3.Name = "RadioStage_Ax1_D_3"
        Me.RadioStage_Ax1_D_3.Size = New System.Drawing.Size(156, 19)
        Me.RadioStage_Ax1_D_3.TabIndex = 18
        Me.RadioStage_Ax1_D_3.TabStop = True
        Me.RadioStage_Ax1_D_3.Text = "KST-50/100 Series"
        Me.RadioStage_Ax1_D_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_D_2
        '
        Me.RadioStage_Ax1_D_2.AutoSize = True
        Me.RadioStage_Ax1_D_2.Location = New System.Drawing.Point(277, 100)
        Me.RadioStage_Ax1_D_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_D_2.Name = "RadioStage_Ax1_D_2"
        Me.RadioStage_Ax1_D_2.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax1_D_2.TabIndex = 17
        Me.RadioStage_Ax1_D_2.TabStop = True
        Me.RadioStage_Ax1_D_2.Text = "SGSP65 Series"
        Me.RadioStage_Ax1_D_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_D_1
        '
        Me.RadioStage_Ax1_D_1.AutoSize = True
        Me.RadioStage_Ax1_D_1.Location = New System.Drawing.Point(277, 72)
        Me.RadioStage_Ax1_D_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_D_1.Name = "RadioStage_Ax1_D_1"
        Me.RadioStage_Ax1_D_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax1_D_1.TabIndex = 16
        Me.RadioStage_Ax1_D_1.TabStop = True
        Me.RadioStage_Ax1_D_1.Text = "SGSP46 Series"
        Me.RadioStage_Ax1_D_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_C_2
        '
        Me.RadioStage_Ax1_C_2.AutoSize = True
        Me.RadioStage_Ax1_C_2.Location = New System.Drawing.Point(8, 508)
        Me.RadioStage_Ax1_C_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_C_2.Name = "RadioStage_Ax1_C_2"
        Me.RadioStage_Ax1_C_2.Size = New System.Drawing.Size(219, 19)
        Me.RadioStage_Ax1_C_2.TabIndex = 15
        Me.RadioStage_Ax1_C_2.TabStop = True
        Me.RadioStage_Ax1_C_2.Text = "SGSP80/120/160YAW Series"
        Me.RadioStage_Ax1_C_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_C_1
        '
        Me.RadioStage_Ax1_C_1.AutoSize = True
        Me.RadioStage_Ax1_C_1.Location = New System.Drawing.Point(8, 452)
        Me.RadioStage_Ax1_C_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_C_1.Name = "RadioStage_Ax1_C_1"
        Me.RadioStage_Ax1_C_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax1_C_1.TabIndex = 14
        Me.RadioStage_Ax1_C_1.TabStop = True
        Me.RadioStage_Ax1_C_1.Text = "SGSP33 Series"
        Me.RadioStage_Ax1_C_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_B_2
        '
        Me.RadioStage_Ax1_B_2.AutoSize = True
        Me.RadioStage_Ax1_B_2.Location = New System.Drawing.Point(8, 342)
        Me.RadioStage_Ax1_B_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_B_2.Name = "RadioStage_Ax1_B_2"
        Me.RadioStage_Ax1_B_2.Size = New System.Drawing.Size(222, 19)
        Me.RadioStage_Ax1_B_2.TabIndex = 13
        Me.RadioStage_Ax1_B_2.TabStop = True
        Me.RadioStage_Ax1_B_2.Text = "OSMS-40/60(GOHTM) Series"
        Me.RadioStage_Ax1_B_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_B_1
        '
        Me.RadioStage_Ax1_B_1.AutoSize = True
        Me.RadioStage_Ax1_B_1.Location = New System.Drawing.Point(8, 315)
        Me.RadioStage_Ax1_B_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_B_1.Name = "RadioStage_Ax1_B_1"
        Me.RadioStage_Ax1_B_1.Size = New System.Drawing.Size(113, 19)
        Me.RadioStage_Ax1_B_1.TabIndex = 12
        Me.RadioStage_Ax1_B_1.TabStop = True
        Me.RadioStage_Ax1_B_1.Text = "TAMM Series"
        Me.RadioStage_Ax1_B_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_8
        '
        Me.RadioStage_Ax1_A_8.AutoSize = True
        Me.RadioStage_Ax1_A_8.Location = New System.Drawing.Point(8, 265)
        Me.RadioStage_Ax1_A_8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_8.Name = "RadioStage_Ax1_A_8"
        Me.RadioStage_Ax1_A_8.Size = New System.Drawing.Size(112, 19)
        Me.RadioStage_Ax1_A_8.TabIndex = 11
        Me.RadioStage_Ax1_A_8.TabStop = True
        Me.RadioStage_Ax1_A_8.Text = "TSDM Series"
        Me.RadioStage_Ax1_A_8.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_7
        '
        Me.RadioStage_Ax1_A_7.AutoSize = True
        Me.RadioStage_Ax1_A_7.Location = New System.Drawing.Point(8, 238)
        Me.RadioStage_Ax1_A_7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_7.Name = "RadioStage_Ax1_A_7"
        Me.RadioStage_Ax1_A_7.Size = New System.Drawing.Size(172, 19)
        Me.RadioStage_Ax1_A_7.TabIndex = 10
        Me.RadioStage_Ax1_A_7.TabStop = True
        Me.RadioStage_Ax1_A_7.Text = "SGSP-ACT-B0 Series"
        Me.RadioStage_Ax1_A_7.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_6
        '
        Me.RadioStage_Ax1_A_6.AutoSize = True
        Me.RadioStage_Ax1_A_6.Location = New System.Drawing.Point(8, 210)
        Me.RadioStage_Ax1_A_6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_6.Name = "RadioStage_Ax1_A_6"
        Me.RadioStage_Ax1_A_6.Size = New System.Drawing.Size(187, 19)
        Me.RadioStage_Ax1_A_6.TabIndex = 9
        Me.RadioStage_Ax1_A_6.TabStop = True
        Me.RadioStage_Ax1_A_6.Text = "SGSP-40/60YAW Series"
        Me.RadioStage_Ax1_A_6.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_5
        '
        Me.RadioStage_Ax1_A_5.AutoSize = True
        Me.RadioStage_Ax1_A_5.Location = New System.Drawing.Point(8, 182)
        Me.RadioStage_Ax1_A_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_5.Name = "RadioStage_Ax1_A_5"
        Me.RadioStage_Ax1_A_5.Size = New System.Drawing.Size(171, 19)
        Me.RadioStage_Ax1_A_5.TabIndex = 8
        Me.RadioStage_Ax1_A_5.TabStop = True
        Me.RadioStage_Ax1_A_5.Text = "OSMS(SGSP)80-20ZF"
        Me.RadioStage_Ax1_A_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_4
        '
        Me.RadioStage_Ax1_A_4.AutoSize = True
        Me.RadioStage_Ax1_A_4.Location = New System.Drawing.Point(8, 155)
        Me.RadioStage_Ax1_A_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_4.Name = "RadioStage_Ax1_A_4"
        Me.RadioStage_Ax1_A_4.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax1_A_4.TabIndex = 7
        Me.RadioStage_Ax1_A_4.TabStop = True
        Me.RadioStage_Ax1_A_4.Text = "OSMS(SGSP)60-ZF Series"
        Me.RadioStage_Ax1_A_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_3
        '
        Me.RadioStage_Ax1_A_3.AutoSize = True
        Me.RadioStage_Ax1_A_3.Location = New System.Drawing.Point(8, 128)
        Me.RadioStage_Ax1_A_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_3.Name = "RadioStage_Ax1_A_3"
        Me.RadioStage_Ax1_A_3.Size = New System.Drawing.Size(163, 19)
        Me.RadioStage_Ax1_A_3.TabIndex = 6
        Me.RadioStage_Ax1_A_3.TabStop = True
        Me.RadioStage_Ax1_A_3.Text = "OSMS(SGSP)40-5ZF"
        Me.RadioStage_Ax1_A_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_2
        '
        Me.RadioStage_Ax1_A_2.AutoSize = True
        Me.RadioStage_Ax1_A_2.Location = New System.Drawing.Point(8, 100)
        Me.RadioStage_Ax1_A_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_2.Name = "RadioStage_Ax1_A_2"
        Me.RadioStage_Ax1_A_2.Size = New System.Drawing.Size(176, 19)
        Me.RadioStage_Ax1_A_2.TabIndex = 5
        Me.RadioStage_Ax1_A_2.TabStop = True
        Me.RadioStage_Ax1_A_2.Text = "OSMS(SGSP)26 Series"
        Me.RadioStage_Ax1_A_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_A_1
        '
        Me.RadioStage_Ax1_A_1.AutoSize = True
        Me.RadioStage_Ax1_A_1.Location = New System.Drawing.Point(8, 72)
        Me.RadioStage_Ax1_A_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_A_1.Name = "RadioStage_Ax1_A_1"
        Me.RadioStage_Ax1_A_1.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax1_A_1.TabIndex = 4
        Me.RadioStage_Ax1_A_1.TabStop = True
        Me.RadioStage_Ax1_A_1.Text = "OSMS(SGSP)15/20 Series"
        Me.RadioStage_Ax1_A_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax1_0
        '
        Me.RadioStage_Ax1_0.AutoSize = True
        Me.RadioStage_Ax1_0.Location = New System.Drawing.Point(8, 22)
        Me.RadioStage_Ax1_0.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax1_0.Name = "RadioStage_Ax1_0"
        Me.RadioStage_Ax1_0.Size = New System.Drawing.Size(62, 19)
        Me.RadioStage_Ax1_0.TabIndex = 3
        Me.RadioStage_Ax1_0.TabStop = True
        Me.RadioStage_Ax1_0.Text = "None"
        Me.RadioStage_Ax1_0.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox_Ax2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(527, 610)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Axis 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox_Ax2
        '
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_G)
        Me.GroupBox_Ax2.Controls.Add(Me.LabelStage_Ax2_E)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_E_5)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_E_4)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_E_3)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_C_5)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_C_4)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_C_3)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_B_4)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_B_3)
        Me.GroupBox_Ax2.Controls.Add(Me.ButtonSetmpp_Ax2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_F_2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_F_1)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_E_2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_E_1)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_D_5)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_D_4)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_D_3)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_D_2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_D_1)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_C_2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_C_1)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_B_2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_B_1)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_8)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_7)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_6)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_5)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_4)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_3)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_2)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_A_1)
        Me.GroupBox_Ax2.Controls.Add(Me.RadioStage_Ax2_0)
        Me.GroupBox_Ax2.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox_Ax2.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox_Ax2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax2.Name = "GroupBox_Ax2"
        Me.GroupBox_Ax2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax2.Size = New System.Drawing.Size(513, 599)
        Me.GroupBox_Ax2.TabIndex = 1
        Me.GroupBox_Ax2.TabStop = False
        '
        'RadioStage_Ax2_G
        '
        Me.RadioStage_Ax2_G.AutoSize = True
        Me.RadioStage_Ax2_G.Location = New System.Drawing.Point(137, 22)
        Me.RadioStage_Ax2_G.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_G.Name = "RadioStage_Ax2_G"
        Me.RadioStage_Ax2_G.Size = New System.Drawing.Size(65, 19)
        Me.RadioStage_Ax2_G.TabIndex = 38
        Me.RadioStage_Ax2_G.TabStop = True
        Me.RadioStage_Ax2_G.Text = "Other"
        Me.RadioStage_Ax2_G.UseVisualStyleBackColor = True
        '
        'LabelStage_Ax2_E
        '
        Me.LabelStage_Ax2_E.AutoSize = True
        Me.LabelStage_Ax2_E.Location = New System.Drawing.Point(292, 512)
        Me.LabelStage_Ax2_E.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStage_Ax2_E.Name = "LabelStage_Ax2_E"
        Me.LabelStage_Ax2_E.Size = New System.Drawing.Size(153, 15)
        Me.LabelStage_Ax2_E.TabIndex = 37
        Me.LabelStage_Ax2_E.Text = "* (GS) (CS) close only"
        '
        'RadioStage_Ax2_E_5
        '
        Me.RadioStage_Ax2_E_5.AutoSize = True
        Me.RadioStage_Ax2_E_5.Location = New System.Drawing.Point(277, 348)
        Me.RadioStage_Ax2_E_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_E_5.Name = "RadioStage_Ax2_E_5"
        Me.RadioStage_Ax2_E_5.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax2_E_5.TabIndex = 36
        Me.RadioStage_Ax2_E_5.TabStop = True
        Me.RadioStage_Ax2_E_5.Text = "OSMS(CS)33 Series"
        Me.RadioStage_Ax2_E_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_E_4
        '
        Me.RadioStage_Ax2_E_4.AutoSize = True
        Me.RadioStage_Ax2_E_4.Location = New System.Drawing.Point(277, 320)
        Me.RadioStage_Ax2_E_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_E_4.Name = "RadioStage_Ax2_E_4"
        Me.RadioStage_Ax2_E_4.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax2_E_4.TabIndex = 35
        Me.RadioStage_Ax2_E_4.TabStop = True
        Me.RadioStage_Ax2_E_4.Text = "OSMS(CS)26 Series"
        Me.RadioStage_Ax2_E_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_E_3
        '
        Me.RadioStage_Ax2_E_3.AutoSize = True
        Me.RadioStage_Ax2_E_3.Location = New System.Drawing.Point(277, 292)
        Me.RadioStage_Ax2_E_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_E_3.Name = "RadioStage_Ax2_E_3"
        Me.RadioStage_Ax2_E_3.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax2_E_3.TabIndex = 34
        Me.RadioStage_Ax2_E_3.TabStop = True
        Me.RadioStage_Ax2_E_3.Text = "OSMS(CS)20 Series"
        Me.RadioStage_Ax2_E_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_C_5
        '
        Me.RadioStage_Ax2_C_5.AutoSize = True
        Me.RadioStage_Ax2_C_5.Location = New System.Drawing.Point(8, 562)
        Me.RadioStage_Ax2_C_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_C_5.Name = "RadioStage_Ax2_C_5"
        Me.RadioStage_Ax2_C_5.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax2_C_5.TabIndex = 32
        Me.RadioStage_Ax2_C_5.TabStop = True
        Me.RadioStage_Ax2_C_5.Text = "KLSA/KLSS-200 Series"
        Me.RadioStage_Ax2_C_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_C_4
        '
        Me.RadioStage_Ax2_C_4.AutoSize = True
        Me.RadioStage_Ax2_C_4.Location = New System.Drawing.Point(8, 535)
        Me.RadioStage_Ax2_C_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_C_4.Name = "RadioStage_Ax2_C_4"
        Me.RadioStage_Ax2_C_4.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax2_C_4.TabIndex = 31
        Me.RadioStage_Ax2_C_4.TabStop = True
        Me.RadioStage_Ax2_C_4.Text = "KLSA/KLSS-100 Series"
        Me.RadioStage_Ax2_C_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_C_3
        '
        Me.RadioStage_Ax2_C_3.AutoSize = True
        Me.RadioStage_Ax2_C_3.Location = New System.Drawing.Point(8, 480)
        Me.RadioStage_Ax2_C_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_C_3.Name = "RadioStage_Ax2_C_3"
        Me.RadioStage_Ax2_C_3.Size = New System.Drawing.Size(129, 19)
        Me.RadioStage_Ax2_C_3.TabIndex = 30
        Me.RadioStage_Ax2_C_3.TabStop = True
        Me.RadioStage_Ax2_C_3.Text = "OSMS33 Series"
        Me.RadioStage_Ax2_C_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_B_4
        '
        Me.RadioStage_Ax2_B_4.AutoSize = True
        Me.RadioStage_Ax2_B_4.Location = New System.Drawing.Point(8, 398)
        Me.RadioStage_Ax2_B_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_B_4.Name = "RadioStage_Ax2_B_4"
        Me.RadioStage_Ax2_B_4.Size = New System.Drawing.Size(102, 19)
        Me.RadioStage_Ax2_B_4.TabIndex = 29
        Me.RadioStage_Ax2_B_4.TabStop = True
        Me.RadioStage_Ax2_B_4.Text = "HDS Series"
        Me.RadioStage_Ax2_B_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_B_3
        '
        Me.RadioStage_Ax2_B_3.AutoSize = True
        Me.RadioStage_Ax2_B_3.Location = New System.Drawing.Point(8, 370)
        Me.RadioStage_Ax2_B_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_B_3.Name = "RadioStage_Ax2_B_3"
        Me.RadioStage_Ax2_B_3.Size = New System.Drawing.Size(101, 19)
        Me.RadioStage_Ax2_B_3.TabIndex = 28
        Me.RadioStage_Ax2_B_3.TabStop = True
        Me.RadioStage_Ax2_B_3.Text = "HPS Series"
        Me.RadioStage_Ax2_B_3.UseVisualStyleBackColor = True
        '
        'ButtonSetmpp_Ax2
        '
        Me.ButtonSetmpp_Ax2.Location = New System.Drawing.Point(277, 22)
        Me.ButtonSetmpp_Ax2.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSetmpp_Ax2.Name = "ButtonSetmpp_Ax2"
        Me.ButtonSetmpp_Ax2.Size = New System.Drawing.Size(199, 31)
        Me.ButtonSetmpp_Ax2.TabIndex = 26
        Me.ButtonSetmpp_Ax2.Text = "Set quantity  per pulse"
        Me.ButtonSetmpp_Ax2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_F_2
        '
        Me.RadioStage_Ax2_F_2.AutoSize = True
        Me.RadioStage_Ax2_F_2.Location = New System.Drawing.Point(277, 480)
        Me.RadioStage_Ax2_F_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_F_2.Name = "RadioStage_Ax2_F_2"
        Me.RadioStage_Ax2_F_2.Size = New System.Drawing.Size(161, 19)
        Me.RadioStage_Ax2_F_2.TabIndex = 24
        Me.RadioStage_Ax2_F_2.TabStop = True
        Me.RadioStage_Ax2_F_2.Text = "KST(GS)-200 Series"
        Me.RadioStage_Ax2_F_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_F_1
        '
        Me.RadioStage_Ax2_F_1.AutoSize = True
        Me.RadioStage_Ax2_F_1.Location = New System.Drawing.Point(277, 452)
        Me.RadioStage_Ax2_F_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_F_1.Name = "RadioStage_Ax2_F_1"
        Me.RadioStage_Ax2_F_1.Size = New System.Drawing.Size(185, 19)
        Me.RadioStage_Ax2_F_1.TabIndex = 23
        Me.RadioStage_Ax2_F_1.TabStop = True
        Me.RadioStage_Ax2_F_1.Text = "KST(GS)-50/100 Series"
        Me.RadioStage_Ax2_F_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_E_2
        '
        Me.RadioStage_Ax2_E_2.AutoSize = True
        Me.RadioStage_Ax2_E_2.Location = New System.Drawing.Point(277, 265)
        Me.RadioStage_Ax2_E_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_E_2.Name = "RadioStage_Ax2_E_2"
        Me.RadioStage_Ax2_E_2.Size = New System.Drawing.Size(139, 19)
        Me.RadioStage_Ax2_E_2.TabIndex = 22
        Me.RadioStage_Ax2_E_2.TabStop = True
        Me.RadioStage_Ax2_E_2.Text = "SGSP(GS) Series"
        Me.RadioStage_Ax2_E_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_E_1
        '
        Me.RadioStage_Ax2_E_1.AutoSize = True
        Me.RadioStage_Ax2_E_1.Location = New System.Drawing.Point(277, 238)
        Me.RadioStage_Ax2_E_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_E_1.Name = "RadioStage_Ax2_E_1"
        Me.RadioStage_Ax2_E_1.Size = New System.Drawing.Size(141, 19)
        Me.RadioStage_Ax2_E_1.TabIndex = 21
        Me.RadioStage_Ax2_E_1.TabStop = True
        Me.RadioStage_Ax2_E_1.Text = "TSDM(GS) Series"
        Me.RadioStage_Ax2_E_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_D_5
        '
        Me.RadioStage_Ax2_D_5.AutoSize = True
        Me.RadioStage_Ax2_D_5.Location = New System.Drawing.Point(277, 182)
        Me.RadioStage_Ax2_D_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_D_5.Name = "RadioStage_Ax2_D_5"
        Me.RadioStage_Ax2_D_5.Size = New System.Drawing.Size(137, 19)
        Me.RadioStage_Ax2_D_5.TabIndex = 20
        Me.RadioStage_Ax2_D_5.TabStop = True
        Me.RadioStage_Ax2_D_5.Text = "KST-YAW Series"
        Me.RadioStage_Ax2_D_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_D_4
        '
        Me.RadioStage_Ax2_D_4.AutoSize = True
        Me.RadioStage_Ax2_D_4.Location = New System.Drawing.Point(277, 155)
        Me.RadioStage_Ax2_D_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_D_4.Name = "RadioStage_Ax2_D_4"
        Me.RadioStage_Ax2_D_4.Size = New System.Drawing.Size(132, 19)
        Me.RadioStage_Ax2_D_4.TabIndex = 19
        Me.RadioStage_Ax2_D_4.TabStop = True
        Me.RadioStage_Ax2_D_4.Text = "KST-200 Series"
        Me.RadioStage_Ax2_D_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_D_3
        '
        Me.RadioStage_Ax2_D_3.AutoSize = True
        Me.RadioStage_Ax2_D_3.Location = New System.Drawing.Point(277, 128)
        Me.RadioStage_Ax2_D_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_D_3.Name = "RadioStage_Ax2_D_3"
        Me.RadioStage_Ax2_D_3.Size = New System.Drawing.Size(156, 19)
        Me.RadioStage_Ax2_D_3.TabIndex = 18
        Me.RadioStage_Ax2_D_3.TabStop = True
        Me.RadioStage_Ax2_D_3.Text = "KST-50/100 Series"
        Me.RadioStage_Ax2_D_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_D_2
        '
        Me.RadioStage_Ax2_D_2.AutoSize = True
        Me.RadioStage_Ax2_D_2.Location = New System.Drawing.Point(277, 100)
        Me.RadioStage_Ax2_D_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_D_2.Name = "RadioStage_Ax2_D_2"
        Me.RadioStage_Ax2_D_2.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax2_D_2.TabIndex = 17
        Me.RadioStage_Ax2_D_2.TabStop = True
        Me.RadioStage_Ax2_D_2.Text = "SGSP65 Series"
        Me.RadioStage_Ax2_D_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_D_1
        '
        Me.RadioStage_Ax2_D_1.AutoSize = True
        Me.RadioStage_Ax2_D_1.Location = New System.Drawing.Point(277, 72)
        Me.RadioStage_Ax2_D_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_D_1.Name = "RadioStage_Ax2_D_1"
        Me.RadioStage_Ax2_D_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax2_D_1.TabIndex = 16
        Me.RadioStage_Ax2_D_1.TabStop = True
        Me.RadioStage_Ax2_D_1.Text = "SGSP46 Series"
        Me.RadioStage_Ax2_D_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_C_2
        '
        Me.RadioStage_Ax2_C_2.AutoSize = True
        Me.RadioStage_Ax2_C_2.Location = New System.Drawing.Point(8, 508)
        Me.RadioStage_Ax2_C_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_C_2.Name = "RadioStage_Ax2_C_2"
        Me.RadioStage_Ax2_C_2.Size = New System.Drawing.Size(219, 19)
        Me.RadioStage_Ax2_C_2.TabIndex = 15
        Me.RadioStage_Ax2_C_2.TabStop = True
        Me.RadioStage_Ax2_C_2.Text = "SGSP80/120/160YAW Series"
        Me.RadioStage_Ax2_C_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_C_1
        '
        Me.RadioStage_Ax2_C_1.AutoSize = True
        Me.RadioStage_Ax2_C_1.Location = New System.Drawing.Point(8, 452)
        Me.RadioStage_Ax2_C_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_C_1.Name = "RadioStage_Ax2_C_1"
        Me.RadioStage_Ax2_C_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax2_C_1.TabIndex = 14
        Me.RadioStage_Ax2_C_1.TabStop = True
        Me.RadioStage_Ax2_C_1.Text = "SGSP33 Series"
        Me.RadioStage_Ax2_C_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_B_2
        '
        Me.RadioStage_Ax2_B_2.AutoSize = True
        Me.RadioStage_Ax2_B_2.Location = New System.Drawing.Point(8, 342)
        Me.RadioStage_Ax2_B_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_B_2.Name = "RadioStage_Ax2_B_2"
        Me.RadioStage_Ax2_B_2.Size = New System.Drawing.Size(222, 19)
        Me.RadioStage_Ax2_B_2.TabIndex = 13
        Me.RadioStage_Ax2_B_2.TabStop = True
        Me.RadioStage_Ax2_B_2.Text = "OSMS-40/60(GOHTM) Series"
        Me.RadioStage_Ax2_B_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_B_1
        '
        Me.RadioStage_Ax2_B_1.AutoSize = True
        Me.RadioStage_Ax2_B_1.Location = New System.Drawing.Point(8, 315)
        Me.RadioStage_Ax2_B_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_B_1.Name = "RadioStage_Ax2_B_1"
        Me.RadioStage_Ax2_B_1.Size = New System.Drawing.Size(113, 19)
        Me.RadioStage_Ax2_B_1.TabIndex = 12
        Me.RadioStage_Ax2_B_1.TabStop = True
        Me.RadioStage_Ax2_B_1.Text = "TAMM Series"
        Me.RadioStage_Ax2_B_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_8
        '
        Me.RadioStage_Ax2_A_8.AutoSize = True
        Me.RadioStage_Ax2_A_8.Location = New System.Drawing.Point(8, 265)
        Me.RadioStage_Ax2_A_8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_8.Name = "RadioStage_Ax2_A_8"
        Me.RadioStage_Ax2_A_8.Size = New System.Drawing.Size(112, 19)
        Me.RadioStage_Ax2_A_8.TabIndex = 11
        Me.RadioStage_Ax2_A_8.TabStop = True
        Me.RadioStage_Ax2_A_8.Text = "TSDM Series"
        Me.RadioStage_Ax2_A_8.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_7
        '
        Me.RadioStage_Ax2_A_7.AutoSize = True
        Me.RadioStage_Ax2_A_7.Location = New System.Drawing.Point(8, 238)
        Me.RadioStage_Ax2_A_7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_7.Name = "RadioStage_Ax2_A_7"
        Me.RadioStage_Ax2_A_7.Size = New System.Drawing.Size(172, 19)
        Me.RadioStage_Ax2_A_7.TabIndex = 10
        Me.RadioStage_Ax2_A_7.TabStop = True
        Me.RadioStage_Ax2_A_7.Text = "SGSP-ACT-B0 Series"
        Me.RadioStage_Ax2_A_7.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_6
        '
        Me.RadioStage_Ax2_A_6.AutoSize = True
        Me.RadioStage_Ax2_A_6.Location = New System.Drawing.Point(8, 210)
        Me.RadioStage_Ax2_A_6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_6.Name = "RadioStage_Ax2_A_6"
        Me.RadioStage_Ax2_A_6.Size = New System.Drawing.Size(187, 19)
        Me.RadioStage_Ax2_A_6.TabIndex = 9
        Me.RadioStage_Ax2_A_6.TabStop = True
        Me.RadioStage_Ax2_A_6.Text = "SGSP-40/60YAW Series"
        Me.RadioStage_Ax2_A_6.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_5
        '
        Me.RadioStage_Ax2_A_5.AutoSize = True
        Me.RadioStage_Ax2_A_5.Location = New System.Drawing.Point(8, 182)
        Me.RadioStage_Ax2_A_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_5.Name = "RadioStage_Ax2_A_5"
        Me.RadioStage_Ax2_A_5.Size = New System.Drawing.Size(171, 19)
        Me.RadioStage_Ax2_A_5.TabIndex = 8
        Me.RadioStage_Ax2_A_5.TabStop = True
        Me.RadioStage_Ax2_A_5.Text = "OSMS(SGSP)80-20ZF"
        Me.RadioStage_Ax2_A_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_4
        '
        Me.RadioStage_Ax2_A_4.AutoSize = True
        Me.RadioStage_Ax2_A_4.Location = New System.Drawing.Point(8, 155)
        Me.RadioStage_Ax2_A_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_4.Name = "RadioStage_Ax2_A_4"
        Me.RadioStage_Ax2_A_4.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax2_A_4.TabIndex = 7
        Me.RadioStage_Ax2_A_4.TabStop = True
        Me.RadioStage_Ax2_A_4.Text = "OSMS(SGSP)60-ZF Series"
        Me.RadioStage_Ax2_A_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_3
        '
        Me.RadioStage_Ax2_A_3.AutoSize = True
        Me.RadioStage_Ax2_A_3.Location = New System.Drawing.Point(8, 128)
        Me.RadioStage_Ax2_A_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_3.Name = "RadioStage_Ax2_A_3"
        Me.RadioStage_Ax2_A_3.Size = New System.Drawing.Size(163, 19)
        Me.RadioStage_Ax2_A_3.TabIndex = 6
        Me.RadioStage_Ax2_A_3.TabStop = True
        Me.RadioStage_Ax2_A_3.Text = "OSMS(SGSP)40-5ZF"
        Me.RadioStage_Ax2_A_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_2
        '
        Me.RadioStage_Ax2_A_2.AutoSize = True
        Me.RadioStage_Ax2_A_2.Location = New System.Drawing.Point(8, 100)
        Me.RadioStage_Ax2_A_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_2.Name = "RadioStage_Ax2_A_2"
        Me.RadioStage_Ax2_A_2.Size = New System.Drawing.Size(176, 19)
        Me.RadioStage_Ax2_A_2.TabIndex = 5
        Me.RadioStage_Ax2_A_2.TabStop = True
        Me.RadioStage_Ax2_A_2.Text = "OSMS(SGSP)26 Series"
        Me.RadioStage_Ax2_A_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_A_1
        '
        Me.RadioStage_Ax2_A_1.AutoSize = True
        Me.RadioStage_Ax2_A_1.Location = New System.Drawing.Point(8, 72)
        Me.RadioStage_Ax2_A_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_A_1.Name = "RadioStage_Ax2_A_1"
        Me.RadioStage_Ax2_A_1.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax2_A_1.TabIndex = 4
        Me.RadioStage_Ax2_A_1.TabStop = True
        Me.RadioStage_Ax2_A_1.Text = "OSMS(SGSP)15/20 Series"
        Me.RadioStage_Ax2_A_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax2_0
        '
        Me.RadioStage_Ax2_0.AutoSize = True
        Me.RadioStage_Ax2_0.Location = New System.Drawing.Point(8, 22)
        Me.RadioStage_Ax2_0.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax2_0.Name = "RadioStage_Ax2_0"
        Me.RadioStage_Ax2_0.Size = New System.Drawing.Size(62, 19)
        Me.RadioStage_Ax2_0.TabIndex = 3
        Me.RadioStage_Ax2_0.TabStop = True
        Me.RadioStage_Ax2_0.Text = "None"
        Me.RadioStage_Ax2_0.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox_Ax3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(527, 610)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Axis 3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox_Ax3
        '
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_G)
        Me.GroupBox_Ax3.Controls.Add(Me.LabelStage_Ax3_E)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_E_5)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_E_4)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_E_3)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_C_5)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_C_4)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_C_3)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_B_4)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_B_3)
        Me.GroupBox_Ax3.Controls.Add(Me.ButtonSetmpp_Ax3)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_F_2)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_F_1)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_E_2)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_E_1)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_D_5)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_D_4)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_D_3)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_D_2)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_D_1)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_C_2)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_C_1)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_B_2)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_B_1)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_8)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_7)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_6)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_5)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_4)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_3)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_2)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_A_1)
        Me.GroupBox_Ax3.Controls.Add(Me.RadioStage_Ax3_0)
        Me.GroupBox_Ax3.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox_Ax3.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox_Ax3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax3.Name = "GroupBox_Ax3"
        Me.GroupBox_Ax3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax3.Size = New System.Drawing.Size(513, 599)
        Me.GroupBox_Ax3.TabIndex = 1
        Me.GroupBox_Ax3.TabStop = False
        '
        'RadioStage_Ax3_G
        '
        Me.RadioStage_Ax3_G.AutoSize = True
        Me.RadioStage_Ax3_G.Location = New System.Drawing.Point(137, 22)
        Me.RadioStage_Ax3_G.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_G.Name = "RadioStage_Ax3_G"
        Me.RadioStage_Ax3_G.Size = New System.Drawing.Size(65, 19)
        Me.RadioStage_Ax3_G.TabIndex = 38
        Me.RadioStage_Ax3_G.Text = "Other"
        Me.RadioStage_Ax3_G.UseVisualStyleBackColor = True
        '
        'LabelStage_Ax3_E
        '
        Me.LabelStage_Ax3_E.AutoSize = True
        Me.LabelStage_Ax3_E.Location = New System.Drawing.Point(292, 512)
        Me.LabelStage_Ax3_E.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStage_Ax3_E.Name = "LabelStage_Ax3_E"
        Me.LabelStage_Ax3_E.Size = New System.Drawing.Size(153, 15)
        Me.LabelStage_Ax3_E.TabIndex = 37
        Me.LabelStage_Ax3_E.Text = "* (GS) (CS) close only"
        '
        'RadioStage_Ax3_E_5
        '
        Me.RadioStage_Ax3_E_5.AutoSize = True
        Me.RadioStage_Ax3_E_5.Location = New System.Drawing.Point(277, 348)
        Me.RadioStage_Ax3_E_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_E_5.Name = "RadioStage_Ax3_E_5"
        Me.RadioStage_Ax3_E_5.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax3_E_5.TabIndex = 36
        Me.RadioStage_Ax3_E_5.Text = "OSMS(CS)33 Series"
        Me.RadioStage_Ax3_E_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_E_4
        '
        Me.RadioStage_Ax3_E_4.AutoSize = True
        Me.RadioStage_Ax3_E_4.Location = New System.Drawing.Point(277, 320)
        Me.RadioStage_Ax3_E_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_E_4.Name = "RadioStage_Ax3_E_4"
        Me.RadioStage_Ax3_E_4.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax3_E_4.TabIndex = 35
        Me.RadioStage_Ax3_E_4.Text = "OSMS(CS)26 Series"
        Me.RadioStage_Ax3_E_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_E_3
        '
        Me.RadioStage_Ax3_E_3.AutoSize = True
        Me.RadioStage_Ax3_E_3.Location = New System.Drawing.Point(277, 292)
        Me.RadioStage_Ax3_E_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_E_3.Name = "RadioStage_Ax3_E_3"
        Me.RadioStage_Ax3_E_3.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax3_E_3.TabIndex = 34
        Me.RadioStage_Ax3_E_3.Text = "OSMS(CS)20 Series"
        Me.RadioStage_Ax3_E_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_C_5
        '
        Me.RadioStage_Ax3_C_5.AutoSize = True
        Me.RadioStage_Ax3_C_5.Location = New System.Drawing.Point(8, 562)
        Me.RadioStage_Ax3_C_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_C_5.Name = "RadioStage_Ax3_C_5"
        Me.RadioStage_Ax3_C_5.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax3_C_5.TabIndex = 32
        Me.RadioStage_Ax3_C_5.Text = "KLSA/KLSS-200 Series"
        Me.RadioStage_Ax3_C_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_C_4
        '
        Me.RadioStage_Ax3_C_4.AutoSize = True
        Me.RadioStage_Ax3_C_4.Location = New System.Drawing.Point(8, 535)
        Me.RadioStage_Ax3_C_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_C_4.Name = "RadioStage_Ax3_C_4"
        Me.RadioStage_Ax3_C_4.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax3_C_4.TabIndex = 31
        Me.RadioStage_Ax3_C_4.Text = "KLSA/KLSS-100 Series"
        Me.RadioStage_Ax3_C_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_C_3
        '
        Me.RadioStage_Ax3_C_3.AutoSize = True
        Me.RadioStage_Ax3_C_3.Location = New System.Drawing.Point(8, 480)
        Me.RadioStage_Ax3_C_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_C_3.Name = "RadioStage_Ax3_C_3"
        Me.RadioStage_Ax3_C_3.Size = New System.Drawing.Size(129, 19)
        Me.RadioStage_Ax3_C_3.TabIndex = 30
        Me.RadioStage_Ax3_C_3.Text = "OSMS33 Series"
        Me.RadioStage_Ax3_C_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_B_4
        '
        Me.RadioStage_Ax3_B_4.AutoSize = True
        Me.RadioStage_Ax3_B_4.Location = New System.Drawing.Point(8, 398)
        Me.RadioStage_Ax3_B_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_B_4.Name = "RadioStage_Ax3_B_4"
        Me.RadioStage_Ax3_B_4.Size = New System.Drawing.Size(102, 19)
        Me.RadioStage_Ax3_B_4.TabIndex = 29
        Me.RadioStage_Ax3_B_4.Text = "HDS Series"
        Me.RadioStage_Ax3_B_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_B_3
        '
        Me.RadioStage_Ax3_B_3.AutoSize = True
        Me.RadioStage_Ax3_B_3.Location = New System.Drawing.Point(8, 370)
        Me.RadioStage_Ax3_B_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_B_3.Name = "RadioStage_Ax3_B_3"
        Me.RadioStage_Ax3_B_3.Size = New System.Drawing.Size(101, 19)
        Me.RadioStage_Ax3_B_3.TabIndex = 28
        Me.RadioStage_Ax3_B_3.Text = "HPS Series"
        Me.RadioStage_Ax3_B_3.UseVisualStyleBackColor = True
        '
        'ButtonSetmpp_Ax3
        '
        Me.ButtonSetmpp_Ax3.Location = New System.Drawing.Point(277, 22)
        Me.ButtonSetmpp_Ax3.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSetmpp_Ax3.Name = "ButtonSetmpp_Ax3"
        Me.ButtonSetmpp_Ax3.Size = New System.Drawing.Size(199, 31)
        Me.ButtonSetmpp_Ax3.TabIndex = 26
        Me.ButtonSetmpp_Ax3.Text = "Set quantity  per pulse"
        Me.ButtonSetmpp_Ax3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_F_2
        '
        Me.RadioStage_Ax3_F_2.AutoSize = True
        Me.RadioStage_Ax3_F_2.Location = New System.Drawing.Point(277, 480)
        Me.RadioStage_Ax3_F_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_F_2.Name = "RadioStage_Ax3_F_2"
        Me.RadioStage_Ax3_F_2.Size = New System.Drawing.Size(161, 19)
        Me.RadioStage_Ax3_F_2.TabIndex = 24
        Me.RadioStage_Ax3_F_2.Text = "KST(GS)-200 Series"
        Me.RadioStage_Ax3_F_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_F_1
        '
        Me.RadioStage_Ax3_F_1.AutoSize = True
        Me.RadioStage_Ax3_F_1.Location = New System.Drawing.Point(277, 452)
        Me.RadioStage_Ax3_F_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_F_1.Name = "RadioStage_Ax3_F_1"
        Me.RadioStage_Ax3_F_1.Size = New System.Drawing.Size(185, 19)
        Me.RadioStage_Ax3_F_1.TabIndex = 23
        Me.RadioStage_Ax3_F_1.Text = "KST(GS)-50/100 Series"
        Me.RadioStage_Ax3_F_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_E_2
        '
        Me.RadioStage_Ax3_E_2.AutoSize = True
        Me.RadioStage_Ax3_E_2.Location = New System.Drawing.Point(277, 265)
        Me.RadioStage_Ax3_E_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_E_2.Name = "RadioStage_Ax3_E_2"
        Me.RadioStage_Ax3_E_2.Size = New System.Drawing.Size(139, 19)
        Me.RadioStage_Ax3_E_2.TabIndex = 22
        Me.RadioStage_Ax3_E_2.Text = "SGSP(GS) Series"
        Me.RadioStage_Ax3_E_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_E_1
        '
        Me.RadioStage_Ax3_E_1.AutoSize = True
        Me.RadioStage_Ax3_E_1.Location = New System.Drawing.Point(277, 238)
        Me.RadioStage_Ax3_E_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_E_1.Name = "RadioStage_Ax3_E_1"
        Me.RadioStage_Ax3_E_1.Size = New System.Drawing.Size(141, 19)
        Me.RadioStage_Ax3_E_1.TabIndex = 21
        Me.RadioStage_Ax3_E_1.Text = "TSDM(GS) Series"
        Me.RadioStage_Ax3_E_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_D_5
        '
        Me.RadioStage_Ax3_D_5.AutoSize = True
        Me.RadioStage_Ax3_D_5.Location = New System.Drawing.Point(277, 182)
        Me.RadioStage_Ax3_D_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_D_5.Name = "RadioStage_Ax3_D_5"
        Me.RadioStage_Ax3_D_5.Size = New System.Drawing.Size(137, 19)
        Me.RadioStage_Ax3_D_5.TabIndex = 20
        Me.RadioStage_Ax3_D_5.Text = "KST-YAW Series"
        Me.RadioStage_Ax3_D_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_D_4
        '
        Me.RadioStage_Ax3_D_4.AutoSize = True
        Me.RadioStage_Ax3_D_4.Location = New System.Drawing.Point(277, 155)
        Me.RadioStage_Ax3_D_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_D_4.Name = "RadioStage_Ax3_D_4"
        Me.RadioStage_Ax3_D_4.Size = New System.Drawing.Size(132, 19)
        Me.RadioStage_Ax3_D_4.TabIndex = 19
        Me.RadioStage_Ax3_D_4.Text = "KST-200 Series"
        Me.RadioStage_Ax3_D_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_D_3
        '
        Me.RadioStage_Ax3_D_3.AutoSize = True
        Me.RadioStage_Ax3_D_3.Location = New System.Drawing.Point(277, 128)
        Me.RadioStage_Ax3_D_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_D_3.Name = "RadioStage_Ax3_D_3"
        Me.RadioStage_Ax3_D_3.Size = New System.Drawing.Size(156, 19)
        Me.RadioStage_Ax3_D_3.TabIndex = 18
        Me.RadioStage_Ax3_D_3.Text = "KST-50/100 Series"
        Me.RadioStage_Ax3_D_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_D_2
        '
        Me.RadioStage_Ax3_D_2.AutoSize = True
        Me.RadioStage_Ax3_D_2.Location = New System.Drawing.Point(277, 100)
        Me.RadioStage_Ax3_D_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_D_2.Name = "RadioStage_Ax3_D_2"
        Me.RadioStage_Ax3_D_2.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax3_D_2.TabIndex = 17
        Me.RadioStage_Ax3_D_2.Text = "SGSP65 Series"
        Me.RadioStage_Ax3_D_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_D_1
        '
        Me.RadioStage_Ax3_D_1.AutoSize = True
        Me.RadioStage_Ax3_D_1.Location = New System.Drawing.Point(277, 72)
        Me.RadioStage_Ax3_D_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_D_1.Name = "RadioStage_Ax3_D_1"
        Me.RadioStage_Ax3_D_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax3_D_1.TabIndex = 16
        Me.RadioStage_Ax3_D_1.Text = "SGSP46 Series"
        Me.RadioStage_Ax3_D_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_C_2
        '
        Me.RadioStage_Ax3_C_2.AutoSize = True
        Me.RadioStage_Ax3_C_2.Location = New System.Drawing.Point(8, 508)
        Me.RadioStage_Ax3_C_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_C_2.Name = "RadioStage_Ax3_C_2"
        Me.RadioStage_Ax3_C_2.Size = New System.Drawing.Size(219, 19)
        Me.RadioStage_Ax3_C_2.TabIndex = 15
        Me.RadioStage_Ax3_C_2.Text = "SGSP80/120/160YAW Series"
        Me.RadioStage_Ax3_C_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_C_1
        '
        Me.RadioStage_Ax3_C_1.AutoSize = True
        Me.RadioStage_Ax3_C_1.Location = New System.Drawing.Point(8, 452)
        Me.RadioStage_Ax3_C_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_C_1.Name = "RadioStage_Ax3_C_1"
        Me.RadioStage_Ax3_C_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax3_C_1.TabIndex = 14
        Me.RadioStage_Ax3_C_1.Text = "SGSP33 Series"
        Me.RadioStage_Ax3_C_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_B_2
        '
        Me.RadioStage_Ax3_B_2.AutoSize = True
        Me.RadioStage_Ax3_B_2.Location = New System.Drawing.Point(8, 342)
        Me.RadioStage_Ax3_B_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_B_2.Name = "RadioStage_Ax3_B_2"
        Me.RadioStage_Ax3_B_2.Size = New System.Drawing.Size(222, 19)
        Me.RadioStage_Ax3_B_2.TabIndex = 13
        Me.RadioStage_Ax3_B_2.Text = "OSMS-40/60(GOHTM) Series"
        Me.RadioStage_Ax3_B_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_B_1
        '
        Me.RadioStage_Ax3_B_1.AutoSize = True
        Me.RadioStage_Ax3_B_1.Location = New System.Drawing.Point(8, 315)
        Me.RadioStage_Ax3_B_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_B_1.Name = "RadioStage_Ax3_B_1"
        Me.RadioStage_Ax3_B_1.Size = New System.Drawing.Size(113, 19)
        Me.RadioStage_Ax3_B_1.TabIndex = 12
        Me.RadioStage_Ax3_B_1.Text = "TAMM Series"
        Me.RadioStage_Ax3_B_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_8
        '
        Me.RadioStage_Ax3_A_8.AutoSize = True
        Me.RadioStage_Ax3_A_8.Location = New System.Drawing.Point(8, 265)
        Me.RadioStage_Ax3_A_8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_8.Name = "RadioStage_Ax3_A_8"
        Me.RadioStage_Ax3_A_8.Size = New System.Drawing.Size(112, 19)
        Me.RadioStage_Ax3_A_8.TabIndex = 11
        Me.RadioStage_Ax3_A_8.Text = "TSDM Series"
        Me.RadioStage_Ax3_A_8.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_7
        '
        Me.RadioStage_Ax3_A_7.AutoSize = True
        Me.RadioStage_Ax3_A_7.Location = New System.Drawing.Point(8, 238)
        Me.RadioStage_Ax3_A_7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_7.Name = "RadioStage_Ax3_A_7"
        Me.RadioStage_Ax3_A_7.Size = New System.Drawing.Size(172, 19)
        Me.RadioStage_Ax3_A_7.TabIndex = 10
        Me.RadioStage_Ax3_A_7.Text = "SGSP-ACT-B0 Series"
        Me.RadioStage_Ax3_A_7.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_6
        '
        Me.RadioStage_Ax3_A_6.AutoSize = True
        Me.RadioStage_Ax3_A_6.Location = New System.Drawing.Point(8, 210)
        Me.RadioStage_Ax3_A_6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_6.Name = "RadioStage_Ax3_A_6"
        Me.RadioStage_Ax3_A_6.Size = New System.Drawing.Size(187, 19)
        Me.RadioStage_Ax3_A_6.TabIndex = 9
        Me.RadioStage_Ax3_A_6.Text = "SGSP-40/60YAW Series"
        Me.RadioStage_Ax3_A_6.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_5
        '
        Me.RadioStage_Ax3_A_5.AutoSize = True
        Me.RadioStage_Ax3_A_5.Location = New System.Drawing.Point(8, 182)
        Me.RadioStage_Ax3_A_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_5.Name = "RadioStage_Ax3_A_5"
        Me.RadioStage_Ax3_A_5.Size = New System.Drawing.Size(171, 19)
        Me.RadioStage_Ax3_A_5.TabIndex = 8
        Me.RadioStage_Ax3_A_5.Text = "OSMS(SGSP)80-20ZF"
        Me.RadioStage_Ax3_A_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_4
        '
        Me.RadioStage_Ax3_A_4.AutoSize = True
        Me.RadioStage_Ax3_A_4.Location = New System.Drawing.Point(8, 155)
        Me.RadioStage_Ax3_A_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_4.Name = "RadioStage_Ax3_A_4"
        Me.RadioStage_Ax3_A_4.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax3_A_4.TabIndex = 7
        Me.RadioStage_Ax3_A_4.Text = "OSMS(SGSP)60-ZF Series"
        Me.RadioStage_Ax3_A_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_3
        '
        Me.RadioStage_Ax3_A_3.AutoSize = True
        Me.RadioStage_Ax3_A_3.Location = New System.Drawing.Point(8, 128)
        Me.RadioStage_Ax3_A_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_3.Name = "RadioStage_Ax3_A_3"
        Me.RadioStage_Ax3_A_3.Size = New System.Drawing.Size(163, 19)
        Me.RadioStage_Ax3_A_3.TabIndex = 6
        Me.RadioStage_Ax3_A_3.Text = "OSMS(SGSP)40-5ZF"
        Me.RadioStage_Ax3_A_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_2
        '
        Me.RadioStage_Ax3_A_2.AutoSize = True
        Me.RadioStage_Ax3_A_2.Location = New System.Drawing.Point(8, 100)
        Me.RadioStage_Ax3_A_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_2.Name = "RadioStage_Ax3_A_2"
        Me.RadioStage_Ax3_A_2.Size = New System.Drawing.Size(176, 19)
        Me.RadioStage_Ax3_A_2.TabIndex = 5
        Me.RadioStage_Ax3_A_2.Text = "OSMS(SGSP)26 Series"
        Me.RadioStage_Ax3_A_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_A_1
        '
        Me.RadioStage_Ax3_A_1.AutoSize = True
        Me.RadioStage_Ax3_A_1.Location = New System.Drawing.Point(8, 72)
        Me.RadioStage_Ax3_A_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_A_1.Name = "RadioStage_Ax3_A_1"
        Me.RadioStage_Ax3_A_1.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax3_A_1.TabIndex = 4
        Me.RadioStage_Ax3_A_1.Text = "OSMS(SGSP)15/20 Series"
        Me.RadioStage_Ax3_A_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax3_0
        '
        Me.RadioStage_Ax3_0.AutoSize = True
        Me.RadioStage_Ax3_0.Checked = True
        Me.RadioStage_Ax3_0.Location = New System.Drawing.Point(8, 22)
        Me.RadioStage_Ax3_0.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax3_0.Name = "RadioStage_Ax3_0"
        Me.RadioStage_Ax3_0.Size = New System.Drawing.Size(62, 19)
        Me.RadioStage_Ax3_0.TabIndex = 3
        Me.RadioStage_Ax3_0.TabStop = True
        Me.RadioStage_Ax3_0.Text = "None"
        Me.RadioStage_Ax3_0.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox_Ax4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(527, 610)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Axis 4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox_Ax4
        '
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_G)
        Me.GroupBox_Ax4.Controls.Add(Me.LabelStage_Ax4_E)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_E_5)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_E_4)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_E_3)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_C_5)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_C_4)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_C_3)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_B_4)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_B_3)
        Me.GroupBox_Ax4.Controls.Add(Me.ButtonSetmpp_Ax4)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_F_2)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_F_1)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_E_2)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_E_1)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_D_5)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_D_4)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_D_3)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_D_2)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_D_1)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_C_2)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_C_1)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_B_2)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_B_1)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_8)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_7)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_6)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_5)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_4)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_3)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_2)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_A_1)
        Me.GroupBox_Ax4.Controls.Add(Me.RadioStage_Ax4_0)
        Me.GroupBox_Ax4.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox_Ax4.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox_Ax4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax4.Name = "GroupBox_Ax4"
        Me.GroupBox_Ax4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Ax4.Size = New System.Drawing.Size(513, 599)
        Me.GroupBox_Ax4.TabIndex = 2
        Me.GroupBox_Ax4.TabStop = False
        '
        'RadioStage_Ax4_G
        '
        Me.RadioStage_Ax4_G.AutoSize = True
        Me.RadioStage_Ax4_G.Location = New System.Drawing.Point(137, 22)
        Me.RadioStage_Ax4_G.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_G.Name = "RadioStage_Ax4_G"
        Me.RadioStage_Ax4_G.Size = New System.Drawing.Size(65, 19)
        Me.RadioStage_Ax4_G.TabIndex = 38
        Me.RadioStage_Ax4_G.Text = "Other"
        Me.RadioStage_Ax4_G.UseVisualStyleBackColor = True
        '
        'LabelStage_Ax4_E
        '
        Me.LabelStage_Ax4_E.AutoSize = True
        Me.LabelStage_Ax4_E.Location = New System.Drawing.Point(292, 512)
        Me.LabelStage_Ax4_E.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStage_Ax4_E.Name = "LabelStage_Ax4_E"
        Me.LabelStage_Ax4_E.Size = New System.Drawing.Size(153, 15)
        Me.LabelStage_Ax4_E.TabIndex = 37
        Me.LabelStage_Ax4_E.Text = "* (GS) (CS) close only"
        '
        'RadioStage_Ax4_E_5
        '
        Me.RadioStage_Ax4_E_5.AutoSize = True
        Me.RadioStage_Ax4_E_5.Location = New System.Drawing.Point(277, 348)
        Me.RadioStage_Ax4_E_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_E_5.Name = "RadioStage_Ax4_E_5"
        Me.RadioStage_Ax4_E_5.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax4_E_5.TabIndex = 36
        Me.RadioStage_Ax4_E_5.Text = "OSMS(CS)33 Series"
        Me.RadioStage_Ax4_E_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_E_4
        '
        Me.RadioStage_Ax4_E_4.AutoSize = True
        Me.RadioStage_Ax4_E_4.Location = New System.Drawing.Point(277, 320)
        Me.RadioStage_Ax4_E_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_E_4.Name = "RadioStage_Ax4_E_4"
        Me.RadioStage_Ax4_E_4.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax4_E_4.TabIndex = 35
        Me.RadioStage_Ax4_E_4.Text = "OSMS(CS)26 Series"
        Me.RadioStage_Ax4_E_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_E_3
        '
        Me.RadioStage_Ax4_E_3.AutoSize = True
        Me.RadioStage_Ax4_E_3.Location = New System.Drawing.Point(277, 292)
        Me.RadioStage_Ax4_E_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_E_3.Name = "RadioStage_Ax4_E_3"
        Me.RadioStage_Ax4_E_3.Size = New System.Drawing.Size(158, 19)
        Me.RadioStage_Ax4_E_3.TabIndex = 34
        Me.RadioStage_Ax4_E_3.Text = "OSMS(CS)20 Series"
        Me.RadioStage_Ax4_E_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_C_5
        '
        Me.RadioStage_Ax4_C_5.AutoSize = True
        Me.RadioStage_Ax4_C_5.Location = New System.Drawing.Point(8, 562)
        Me.RadioStage_Ax4_C_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_C_5.Name = "RadioStage_Ax4_C_5"
        Me.RadioStage_Ax4_C_5.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax4_C_5.TabIndex = 32
        Me.RadioStage_Ax4_C_5.Text = "KLSA/KLSS-200 Series"
        Me.RadioStage_Ax4_C_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_C_4
        '
        Me.RadioStage_Ax4_C_4.AutoSize = True
        Me.RadioStage_Ax4_C_4.Location = New System.Drawing.Point(8, 535)
        Me.RadioStage_Ax4_C_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_C_4.Name = "RadioStage_Ax4_C_4"
        Me.RadioStage_Ax4_C_4.Size = New System.Drawing.Size(183, 19)
        Me.RadioStage_Ax4_C_4.TabIndex = 31
        Me.RadioStage_Ax4_C_4.Text = "KLSA/KLSS-100 Series"
        Me.RadioStage_Ax4_C_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_C_3
        '
        Me.RadioStage_Ax4_C_3.AutoSize = True
        Me.RadioStage_Ax4_C_3.Location = New System.Drawing.Point(8, 480)
        Me.RadioStage_Ax4_C_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_C_3.Name = "RadioStage_Ax4_C_3"
        Me.RadioStage_Ax4_C_3.Size = New System.Drawing.Size(129, 19)
        Me.RadioStage_Ax4_C_3.TabIndex = 30
        Me.RadioStage_Ax4_C_3.Text = "OSMS33 Series"
        Me.RadioStage_Ax4_C_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_B_4
        '
        Me.RadioStage_Ax4_B_4.AutoSize = True
        Me.RadioStage_Ax4_B_4.Location = New System.Drawing.Point(8, 398)
        Me.RadioStage_Ax4_B_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_B_4.Name = "RadioStage_Ax4_B_4"
        Me.RadioStage_Ax4_B_4.Size = New System.Drawing.Size(102, 19)
        Me.RadioStage_Ax4_B_4.TabIndex = 29
        Me.RadioStage_Ax4_B_4.Text = "HDS Series"
        Me.RadioStage_Ax4_B_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_B_3
        '
        Me.RadioStage_Ax4_B_3.AutoSize = True
        Me.RadioStage_Ax4_B_3.Location = New System.Drawing.Point(8, 370)
        Me.RadioStage_Ax4_B_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_B_3.Name = "RadioStage_Ax4_B_3"
        Me.RadioStage_Ax4_B_3.Size = New System.Drawing.Size(101, 19)
        Me.RadioStage_Ax4_B_3.TabIndex = 28
        Me.RadioStage_Ax4_B_3.Text = "HPS Series"
        Me.RadioStage_Ax4_B_3.UseVisualStyleBackColor = True
        '
        'ButtonSetmpp_Ax4
        '
        Me.ButtonSetmpp_Ax4.Location = New System.Drawing.Point(277, 22)
        Me.ButtonSetmpp_Ax4.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSetmpp_Ax4.Name = "ButtonSetmpp_Ax4"
        Me.ButtonSetmpp_Ax4.Size = New System.Drawing.Size(199, 31)
        Me.ButtonSetmpp_Ax4.TabIndex = 26
        Me.ButtonSetmpp_Ax4.Text = "Set quantity  per pulse"
        Me.ButtonSetmpp_Ax4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_F_2
        '
        Me.RadioStage_Ax4_F_2.AutoSize = True
        Me.RadioStage_Ax4_F_2.Location = New System.Drawing.Point(277, 480)
        Me.RadioStage_Ax4_F_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_F_2.Name = "RadioStage_Ax4_F_2"
        Me.RadioStage_Ax4_F_2.Size = New System.Drawing.Size(161, 19)
        Me.RadioStage_Ax4_F_2.TabIndex = 24
        Me.RadioStage_Ax4_F_2.Text = "KST(GS)-200 Series"
        Me.RadioStage_Ax4_F_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_F_1
        '
        Me.RadioStage_Ax4_F_1.AutoSize = True
        Me.RadioStage_Ax4_F_1.Location = New System.Drawing.Point(277, 452)
        Me.RadioStage_Ax4_F_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_F_1.Name = "RadioStage_Ax4_F_1"
        Me.RadioStage_Ax4_F_1.Size = New System.Drawing.Size(185, 19)
        Me.RadioStage_Ax4_F_1.TabIndex = 23
        Me.RadioStage_Ax4_F_1.Text = "KST(GS)-50/100 Series"
        Me.RadioStage_Ax4_F_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_E_2
        '
        Me.RadioStage_Ax4_E_2.AutoSize = True
        Me.RadioStage_Ax4_E_2.Location = New System.Drawing.Point(277, 265)
        Me.RadioStage_Ax4_E_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_E_2.Name = "RadioStage_Ax4_E_2"
        Me.RadioStage_Ax4_E_2.Size = New System.Drawing.Size(139, 19)
        Me.RadioStage_Ax4_E_2.TabIndex = 22
        Me.RadioStage_Ax4_E_2.Text = "SGSP(GS) Series"
        Me.RadioStage_Ax4_E_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_E_1
        '
        Me.RadioStage_Ax4_E_1.AutoSize = True
        Me.RadioStage_Ax4_E_1.Location = New System.Drawing.Point(277, 238)
        Me.RadioStage_Ax4_E_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_E_1.Name = "RadioStage_Ax4_E_1"
        Me.RadioStage_Ax4_E_1.Size = New System.Drawing.Size(141, 19)
        Me.RadioStage_Ax4_E_1.TabIndex = 21
        Me.RadioStage_Ax4_E_1.Text = "TSDM(GS) Series"
        Me.RadioStage_Ax4_E_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_D_5
        '
        Me.RadioStage_Ax4_D_5.AutoSize = True
        Me.RadioStage_Ax4_D_5.Location = New System.Drawing.Point(277, 182)
        Me.RadioStage_Ax4_D_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_D_5.Name = "RadioStage_Ax4_D_5"
        Me.RadioStage_Ax4_D_5.Size = New System.Drawing.Size(137, 19)
        Me.RadioStage_Ax4_D_5.TabIndex = 20
        Me.RadioStage_Ax4_D_5.Text = "KST-YAW Series"
        Me.RadioStage_Ax4_D_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_D_4
        '
        Me.RadioStage_Ax4_D_4.AutoSize = True
        Me.RadioStage_Ax4_D_4.Location = New System.Drawing.Point(277, 155)
        Me.RadioStage_Ax4_D_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_D_4.Name = "RadioStage_Ax4_D_4"
        Me.RadioStage_Ax4_D_4.Size = New System.Drawing.Size(132, 19)
        Me.RadioStage_Ax4_D_4.TabIndex = 19
        Me.RadioStage_Ax4_D_4.Text = "KST-200 Series"
        Me.RadioStage_Ax4_D_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_D_3
        '
        Me.RadioStage_Ax4_D_3.AutoSize = True
        Me.RadioStage_Ax4_D_3.Location = New System.Drawing.Point(277, 128)
        Me.RadioStage_Ax4_D_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_D_3.Name = "RadioStage_Ax4_D_3"
        Me.RadioStage_Ax4_D_3.Size = New System.Drawing.Size(156, 19)
        Me.RadioStage_Ax4_D_3.TabIndex = 18
        Me.RadioStage_Ax4_D_3.Text = "KST-50/100 Series"
        Me.RadioStage_Ax4_D_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_D_2
        '
        Me.RadioStage_Ax4_D_2.AutoSize = True
        Me.RadioStage_Ax4_D_2.Location = New System.Drawing.Point(277, 100)
        Me.RadioStage_Ax4_D_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_D_2.Name = "RadioStage_Ax4_D_2"
        Me.RadioStage_Ax4_D_2.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax4_D_2.TabIndex = 17
        Me.RadioStage_Ax4_D_2.Text = "SGSP65 Series"
        Me.RadioStage_Ax4_D_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_D_1
        '
        Me.RadioStage_Ax4_D_1.AutoSize = True
        Me.RadioStage_Ax4_D_1.Location = New System.Drawing.Point(277, 72)
        Me.RadioStage_Ax4_D_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_D_1.Name = "RadioStage_Ax4_D_1"
        Me.RadioStage_Ax4_D_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax4_D_1.TabIndex = 16
        Me.RadioStage_Ax4_D_1.Text = "SGSP46 Series"
        Me.RadioStage_Ax4_D_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_C_2
        '
        Me.RadioStage_Ax4_C_2.AutoSize = True
        Me.RadioStage_Ax4_C_2.Location = New System.Drawing.Point(8, 508)
        Me.RadioStage_Ax4_C_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_C_2.Name = "RadioStage_Ax4_C_2"
        Me.RadioStage_Ax4_C_2.Size = New System.Drawing.Size(219, 19)
        Me.RadioStage_Ax4_C_2.TabIndex = 15
        Me.RadioStage_Ax4_C_2.Text = "SGSP80/120/160YAW Series"
        Me.RadioStage_Ax4_C_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_C_1
        '
        Me.RadioStage_Ax4_C_1.AutoSize = True
        Me.RadioStage_Ax4_C_1.Location = New System.Drawing.Point(8, 452)
        Me.RadioStage_Ax4_C_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_C_1.Name = "RadioStage_Ax4_C_1"
        Me.RadioStage_Ax4_C_1.Size = New System.Drawing.Size(126, 19)
        Me.RadioStage_Ax4_C_1.TabIndex = 14
        Me.RadioStage_Ax4_C_1.Text = "SGSP33 Series"
        Me.RadioStage_Ax4_C_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_B_2
        '
        Me.RadioStage_Ax4_B_2.AutoSize = True
        Me.RadioStage_Ax4_B_2.Location = New System.Drawing.Point(8, 342)
        Me.RadioStage_Ax4_B_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_B_2.Name = "RadioStage_Ax4_B_2"
        Me.RadioStage_Ax4_B_2.Size = New System.Drawing.Size(222, 19)
        Me.RadioStage_Ax4_B_2.TabIndex = 13
        Me.RadioStage_Ax4_B_2.Text = "OSMS-40/60(GOHTM) Series"
        Me.RadioStage_Ax4_B_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_B_1
        '
        Me.RadioStage_Ax4_B_1.AutoSize = True
        Me.RadioStage_Ax4_B_1.Location = New System.Drawing.Point(8, 315)
        Me.RadioStage_Ax4_B_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_B_1.Name = "RadioStage_Ax4_B_1"
        Me.RadioStage_Ax4_B_1.Size = New System.Drawing.Size(113, 19)
        Me.RadioStage_Ax4_B_1.TabIndex = 12
        Me.RadioStage_Ax4_B_1.Text = "TAMM Series"
        Me.RadioStage_Ax4_B_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_8
        '
        Me.RadioStage_Ax4_A_8.AutoSize = True
        Me.RadioStage_Ax4_A_8.Location = New System.Drawing.Point(8, 265)
        Me.RadioStage_Ax4_A_8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_8.Name = "RadioStage_Ax4_A_8"
        Me.RadioStage_Ax4_A_8.Size = New System.Drawing.Size(112, 19)
        Me.RadioStage_Ax4_A_8.TabIndex = 11
        Me.RadioStage_Ax4_A_8.Text = "TSDM Series"
        Me.RadioStage_Ax4_A_8.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_7
        '
        Me.RadioStage_Ax4_A_7.AutoSize = True
        Me.RadioStage_Ax4_A_7.Location = New System.Drawing.Point(8, 238)
        Me.RadioStage_Ax4_A_7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_7.Name = "RadioStage_Ax4_A_7"
        Me.RadioStage_Ax4_A_7.Size = New System.Drawing.Size(172, 19)
        Me.RadioStage_Ax4_A_7.TabIndex = 10
        Me.RadioStage_Ax4_A_7.Text = "SGSP-ACT-B0 Series"
        Me.RadioStage_Ax4_A_7.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_6
        '
        Me.RadioStage_Ax4_A_6.AutoSize = True
        Me.RadioStage_Ax4_A_6.Location = New System.Drawing.Point(8, 210)
        Me.RadioStage_Ax4_A_6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_6.Name = "RadioStage_Ax4_A_6"
        Me.RadioStage_Ax4_A_6.Size = New System.Drawing.Size(187, 19)
        Me.RadioStage_Ax4_A_6.TabIndex = 9
        Me.RadioStage_Ax4_A_6.Text = "SGSP-40/60YAW Series"
        Me.RadioStage_Ax4_A_6.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_5
        '
        Me.RadioStage_Ax4_A_5.AutoSize = True
        Me.RadioStage_Ax4_A_5.Location = New System.Drawing.Point(8, 182)
        Me.RadioStage_Ax4_A_5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_5.Name = "RadioStage_Ax4_A_5"
        Me.RadioStage_Ax4_A_5.Size = New System.Drawing.Size(171, 19)
        Me.RadioStage_Ax4_A_5.TabIndex = 8
        Me.RadioStage_Ax4_A_5.Text = "OSMS(SGSP)80-20ZF"
        Me.RadioStage_Ax4_A_5.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_4
        '
        Me.RadioStage_Ax4_A_4.AutoSize = True
        Me.RadioStage_Ax4_A_4.Location = New System.Drawing.Point(8, 155)
        Me.RadioStage_Ax4_A_4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_4.Name = "RadioStage_Ax4_A_4"
        Me.RadioStage_Ax4_A_4.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax4_A_4.TabIndex = 7
        Me.RadioStage_Ax4_A_4.Text = "OSMS(SGSP)60-ZF Series"
        Me.RadioStage_Ax4_A_4.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_3
        '
        Me.RadioStage_Ax4_A_3.AutoSize = True
        Me.RadioStage_Ax4_A_3.Location = New System.Drawing.Point(8, 128)
        Me.RadioStage_Ax4_A_3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_3.Name = "RadioStage_Ax4_A_3"
        Me.RadioStage_Ax4_A_3.Size = New System.Drawing.Size(163, 19)
        Me.RadioStage_Ax4_A_3.TabIndex = 6
        Me.RadioStage_Ax4_A_3.Text = "OSMS(SGSP)40-5ZF"
        Me.RadioStage_Ax4_A_3.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_2
        '
        Me.RadioStage_Ax4_A_2.AutoSize = True
        Me.RadioStage_Ax4_A_2.Location = New System.Drawing.Point(8, 100)
        Me.RadioStage_Ax4_A_2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_2.Name = "RadioStage_Ax4_A_2"
        Me.RadioStage_Ax4_A_2.Size = New System.Drawing.Size(176, 19)
        Me.RadioStage_Ax4_A_2.TabIndex = 5
        Me.RadioStage_Ax4_A_2.Text = "OSMS(SGSP)26 Series"
        Me.RadioStage_Ax4_A_2.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_A_1
        '
        Me.RadioStage_Ax4_A_1.AutoSize = True
        Me.RadioStage_Ax4_A_1.Location = New System.Drawing.Point(8, 72)
        Me.RadioStage_Ax4_A_1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_A_1.Name = "RadioStage_Ax4_A_1"
        Me.RadioStage_Ax4_A_1.Size = New System.Drawing.Size(200, 19)
        Me.RadioStage_Ax4_A_1.TabIndex = 4
        Me.RadioStage_Ax4_A_1.Text = "OSMS(SGSP)15/20 Series"
        Me.RadioStage_Ax4_A_1.UseVisualStyleBackColor = True
        '
        'RadioStage_Ax4_0
        '
        Me.RadioStage_Ax4_0.AutoSize = True
        Me.RadioStage_Ax4_0.Checked = True
        Me.RadioStage_Ax4_0.Location = New System.Drawing.Point(8, 22)
        Me.RadioStage_Ax4_0.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioStage_Ax4_0.Name = "RadioStage_Ax4_0"
        Me.RadioStage_Ax4_0.Size = New System.Drawing.Size(62, 19)
        Me.RadioStage_Ax4_0.TabIndex = 3
        Me.RadioStage_Ax4_0.TabStop = True
        Me.RadioStage_Ax4_0.Text = "None"
        Me.RadioStage_Ax4_0.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCancel.Location = New System.Drawing.Point(304, 646)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCancel.Size = New System.Drawing.Size(108, 31)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonOK.Location = New System.Drawing.Point(421, 646)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonOK.Size = New System.Drawing.Size(108, 31)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'frmStage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 681)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TabAxis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stage"
        Me.TabAxis.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox_Ax1.ResumeLayout(False)
        Me.GroupBox_Ax1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox_Ax2.ResumeLayout(False)
        Me.GroupBox_Ax2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox_Ax3.ResumeLayout(False)
        Me.GroupBox_Ax3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox_Ax4.ResumeLayout(False)
        Me.GroupBox_Ax4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
