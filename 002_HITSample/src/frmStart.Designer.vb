<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxTest = New System.Windows.Forms.GroupBox()
        Me.OKPicture = New System.Windows.Forms.PictureBox()
        Me.NGPicture = New System.Windows.Forms.PictureBox()
        Me.OFFPicture = New System.Windows.Forms.PictureBox()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.GroupBoxPC = New System.Windows.Forms.GroupBox()
        Me.PicturePC = New System.Windows.Forms.PictureBox()
        Me.ButtonSetPC = New System.Windows.Forms.Button()
        Me.GroupBoxStage = New System.Windows.Forms.GroupBox()
        Me.PictureStage_0 = New System.Windows.Forms.PictureBox()
        Me.LabelStage = New System.Windows.Forms.Label()
        Me.ButtonSetStage = New System.Windows.Forms.Button()
        Me.PictureStage_1 = New System.Windows.Forms.PictureBox()
        Me.PictureStage_2 = New System.Windows.Forms.PictureBox()
        Me.PictureStage_3 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxType = New System.Windows.Forms.GroupBox()
        Me._PictureMark_16 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_14 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_27 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_20 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_29 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_30 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_8 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_17 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_28 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_23 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_22 = New System.Windows.Forms.PictureBox()
        Me._PictureMark_7 = New System.Windows.Forms.PictureBox()
        Me.LabelDrive = New System.Windows.Forms.Label()
        Me.ButtonSetDrive = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonExcel = New System.Windows.Forms.Button()
        Me.ButtonMemory = New System.Windows.Forms.Button()
        Me.ButtonProgram = New System.Windows.Forms.Button()
        Me.ButtonTerminal = New System.Windows.Forms.Button()
        Me.ButtonControl = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxTest.SuspendLayout()
        CType(Me.OKPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NGPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OFFPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPC.SuspendLayout()
        CType(Me.PicturePC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxStage.SuspendLayout()
        CType(Me.PictureStage_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureStage_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxType.SuspendLayout()
        CType(Me._PictureMark_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureMark_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(690, 375)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBoxTest)
        Me.TabPage1.Controls.Add(Me.GroupBoxPC)
        Me.TabPage1.Controls.Add(Me.GroupBoxStage)
        Me.TabPage1.Controls.Add(Me.GroupBoxType)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(682, 349)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBoxTest
        '
        Me.GroupBoxTest.Controls.Add(Me.OKPicture)
        Me.GroupBoxTest.Controls.Add(Me.NGPicture)
        Me.GroupBoxTest.Controls.Add(Me.OFFPicture)
        Me.GroupBoxTest.Controls.Add(Me.ButtonTest)
        Me.GroupBoxTest.Location = New System.Drawing.Point(509, 12)
        Me.GroupBoxTest.Name = "GroupBoxTest"
        Me.GroupBoxTest.Size = New System.Drawing.Size(158, 323)
        Me.GroupBoxTest.TabIndex = 3
        Me.GroupBoxTest.TabStop = False
        Me.GroupBoxTest.Text = "Step 4  Test"
        '
        'OKPicture
        '
        Me.OKPicture.BackColor = System.Drawing.SystemColors.Window
        Me.OKPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKPicture.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OKPicture.Image = CType(resources.GetObject("OKPicture.Image"), System.Drawing.Image)
        Me.OKPicture.Location = New System.Drawing.Point(6, 31)
        Me.OKPicture.Name = "OKPicture"
        Me.OKPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKPicture.Size = New System.Drawing.Size(146, 133)
        Me.OKPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.OKPicture.TabIndex = 14
        Me.OKPicture.TabStop = False
        Me.OKPicture.Visible = False
        '
        'NGPicture
        '
        Me.NGPicture.BackColor = System.Drawing.SystemColors.Window
        Me.NGPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.NGPicture.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NGPicture.Image = CType(resources.GetObject("NGPicture.Image"), System.Drawing.Image)
        Me.NGPicture.Location = New System.Drawing.Point(6, 31)
        Me.NGPicture.Name = "NGPicture"
        Me.NGPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NGPicture.Size = New System.Drawing.Size(146, 133)
        Me.NGPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NGPicture.TabIndex = 13
        Me.NGPicture.TabStop = False
        Me.NGPicture.Visible = False
        '
        'OFFPicture
        '
        Me.OFFPicture.BackColor = System.Drawing.SystemColors.Window
        Me.OFFPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.OFFPicture.ForeColor = System.Drawing.Color.Black
        Me.OFFPicture.Image = CType(resources.GetObject("OFFPicture.Image"), System.Drawing.Image)
        Me.OFFPicture.Location = New System.Drawing.Point(6, 31)
        Me.OFFPicture.Name = "OFFPicture"
        Me.OFFPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OFFPicture.Size = New System.Drawing.Size(146, 133)
        Me.OFFPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.OFFPicture.TabIndex = 12
        Me.OFFPicture.TabStop = False
        Me.OFFPicture.Visible = False
        '
        'ButtonTest
        '
        Me.ButtonTest.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTest.Location = New System.Drawing.Point(27, 267)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(100, 37)
        Me.ButtonTest.TabIndex = 11
        Me.ButtonTest.Text = "Test"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'GroupBoxPC
        '
        Me.GroupBoxPC.Controls.Add(Me.PicturePC)
        Me.GroupBoxPC.Controls.Add(Me.ButtonSetPC)
        Me.GroupBoxPC.Location = New System.Drawing.Point(345, 12)
        Me.GroupBoxPC.Name = "GroupBoxPC"
        Me.GroupBoxPC.Size = New System.Drawing.Size(158, 323)
        Me.GroupBoxPC.TabIndex = 2
        Me.GroupBoxPC.TabStop = False
        Me.GroupBoxPC.Text = "Step 3  Communication"
        '
        'PicturePC
        '
        Me.PicturePC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicturePC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicturePC.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicturePC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicturePC.Image = CType(resources.GetObject("PicturePC.Image"), System.Drawing.Image)
        Me.PicturePC.Location = New System.Drawing.Point(6, 31)
        Me.PicturePC.Name = "PicturePC"
        Me.PicturePC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicturePC.Size = New System.Drawing.Size(146, 133)
        Me.PicturePC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicturePC.TabIndex = 71
        Me.PicturePC.TabStop = False
        '
        'ButtonSetPC
        '
        Me.ButtonSetPC.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSetPC.Location = New System.Drawing.Point(27, 267)
        Me.ButtonSetPC.Name = "ButtonSetPC"
        Me.ButtonSetPC.Size = New System.Drawing.Size(100, 37)
        Me.ButtonSetPC.TabIndex = 11
        Me.ButtonSetPC.Text = "Set"
        Me.ButtonSetPC.UseVisualStyleBackColor = True
        '
        'GroupBoxStage
        '
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_0)
        Me.GroupBoxStage.Controls.Add(Me.LabelStage)
        Me.GroupBoxStage.Controls.Add(Me.ButtonSetStage)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_1)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_2)
        Me.GroupBoxStage.Controls.Add(Me.PictureStage_3)
        Me.GroupBoxStage.Location = New System.Drawing.Point(181, 12)
        Me.GroupBoxStage.Name = "GroupBoxStage"
        Me.GroupBoxStage.Size = New System.Drawing.Size(158, 323)
        Me.GroupBoxStage.TabIndex = 1
        Me.GroupBoxStage.TabStop = False
        Me.GroupBoxStage.Text = "Step 2  Stage"
        '
        'PictureStage_0
        '
        Me.PictureStage_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureStage_0.Image = CType(resources.GetObject("PictureStage_0.Image"), System.Drawing.Image)
        Me.PictureStage_0.Location = New System.Drawing.Point(6, 31)
        Me.PictureStage_0.Name = "PictureStage_0"
        Me.PictureStage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureStage_0.Size = New System.Drawing.Size(146, 133)
        Me.PictureStage_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureStage_0.TabIndex = 70
        Me.PictureStage_0.TabStop = False
        '
        'LabelStage
        '
        Me.LabelStage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelStage.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelStage.Location = New System.Drawing.Point(6, 171)
        Me.LabelStage.Name = "LabelStage"
        Me.LabelStage.Size = New System.Drawing.Size(146, 75)
        Me.LabelStage.TabIndex = 11
        Me.LabelStage.Text = "Set the travel distance per pulse with the memory switch of the controller."
        Me.LabelStage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSetStage
        '
        Me.ButtonSetStage.Enabled = True
        Me.ButtonSetStage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSetStage.Location = New System.Drawing.Point(27, 267)
        Me.ButtonSetStage.Name = "ButtonSetStage"
        Me.ButtonSetStage.Size = New System.Drawing.Size(100, 37)
        Me.ButtonSetStage.TabIndex = 11
        Me.ButtonSetStage.Text = "Choose"
        Me.ButtonSetStage.UseVisualStyleBackColor = True
        Me.ButtonSetStage.Visible = True
        '
        'PictureStage_1
        '
        Me.PictureStage_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureStage_1.Image = CType(resources.GetObject("PictureStage_1.Image"), System.Drawing.Image)
        Me.PictureStage_1.Location = New System.Drawing.Point(6, 31)
        Me.PictureStage_1.Name = "PictureStage_1"
        Me.PictureStage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureStage_1.Size = New System.Drawing.Size(146, 133)
        Me.PictureStage_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureStage_1.TabIndex = 71
        Me.PictureStage_1.TabStop = False
        '
        'PictureStage_2
        '
        Me.PictureStage_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureStage_2.Image = CType(resources.GetObject("PictureStage_2.Image"), System.Drawing.Image)
        Me.PictureStage_2.Location = New System.Drawing.Point(6, 31)
        Me.PictureStage_2.Name = "PictureStage_2"
        Me.PictureStage_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureStage_2.Size = New System.Drawing.Size(146, 133)
        Me.PictureStage_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureStage_2.TabIndex = 72
        Me.PictureStage_2.TabStop = False
        '
        'PictureStage_3
        '
        Me.PictureStage_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureStage_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureStage_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureStage_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureStage_3.Image = CType(resources.GetObject("PictureStage_3.Image"), System.Drawing.Image)
        Me.PictureStage_3.Location = New System.Drawing.Point(6, 31)
        Me.PictureStage_3.Name = "PictureStage_3"
        Me.PictureStage_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureStage_3.Size = New System.Drawing.Size(146, 133)
        Me.PictureStage_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureStage_3.TabIndex = 73
        Me.PictureStage_3.TabStop = False
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Controls.Add(Me._PictureMark_16)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_14)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_27)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_20)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_29)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_30)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_8)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_17)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_28)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_23)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_22)
        Me.GroupBoxType.Controls.Add(Me._PictureMark_7)
        Me.GroupBoxType.Controls.Add(Me.LabelDrive)
        Me.GroupBoxType.Controls.Add(Me.ButtonSetDrive)
        Me.GroupBoxType.Location = New System.Drawing.Point(17, 12)
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.Size = New System.Drawing.Size(158, 323)
        Me.GroupBoxType.TabIndex = 0
        Me.GroupBoxType.TabStop = False
        Me.GroupBoxType.Text = "Step 1  Controller"
        '
        '_PictureMark_16
        '
        Me._PictureMark_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_16.Image = CType(resources.GetObject("_PictureMark_16.Image"), System.Drawing.Image)
        Me._PictureMark_16.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_16.Name = "_PictureMark_16"
        Me._PictureMark_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_16.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_16.TabIndex = 69
        Me._PictureMark_16.TabStop = False
        '
        '_PictureMark_14
        '
        Me._PictureMark_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_14.Image = CType(resources.GetObject("_PictureMark_14.Image"), System.Drawing.Image)
        Me._PictureMark_14.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_14.Name = "_PictureMark_14"
        Me._PictureMark_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_14.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_14.TabIndex = 68
        Me._PictureMark_14.TabStop = False
        Me._PictureMark_14.Visible = False
        '
        '_PictureMark_27
        '
        Me._PictureMark_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_27.Image = CType(resources.GetObject("_PictureMark_27.Image"), System.Drawing.Image)
        Me._PictureMark_27.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_27.Name = "_PictureMark_27"
        Me._PictureMark_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_27.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_27.TabIndex = 67
        Me._PictureMark_27.TabStop = False
        Me._PictureMark_27.Visible = False
        '
        '_PictureMark_20
        '
        Me._PictureMark_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_20.Image = CType(resources.GetObject("_PictureMark_20.Image"), System.Drawing.Image)
        Me._PictureMark_20.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_20.Name = "_PictureMark_20"
        Me._PictureMark_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_20.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_20.TabIndex = 66
        Me._PictureMark_20.TabStop = False
        Me._PictureMark_20.Visible = False
        '
        '_PictureMark_29
        '
        Me._PictureMark_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_29.Image = CType(resources.GetObject("_PictureMark_29.Image"), System.Drawing.Image)
        Me._PictureMark_29.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_29.Name = "_PictureMark_29"
        Me._PictureMark_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_29.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_29.TabIndex = 65
        Me._PictureMark_29.TabStop = False
        Me._PictureMark_29.Visible = False
        '
        '_PictureMark_30
        '
        Me._PictureMark_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_30.Image = CType(resources.GetObject("_PictureMark_30.Image"), System.Drawing.Image)
        Me._PictureMark_30.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_30.Name = "_PictureMark_30"
        Me._PictureMark_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_30.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_30.TabIndex = 64
        Me._PictureMark_30.TabStop = False
        Me._PictureMark_30.Visible = False
        '
        '_PictureMark_8
        '
        Me._PictureMark_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_8.Image = CType(resources.GetObject("_PictureMark_8.Image"), System.Drawing.Image)
        Me._PictureMark_8.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_8.Name = "_PictureMark_8"
        Me._PictureMark_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_8.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_8.TabIndex = 63
        Me._PictureMark_8.TabStop = False
        Me._PictureMark_8.Visible = False
        '
        '_PictureMark_17
        '
        Me._PictureMark_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_17.Image = CType(resources.GetObject("_PictureMark_17.Image"), System.Drawing.Image)
        Me._PictureMark_17.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_17.Name = "_PictureMark_17"
        Me._PictureMark_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_17.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_17.TabIndex = 62
        Me._PictureMark_17.TabStop = False
        Me._PictureMark_17.Visible = False
        '
        '_PictureMark_28
        '
        Me._PictureMark_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_28.Image = CType(resources.GetObject("_PictureMark_28.Image"), System.Drawing.Image)
        Me._PictureMark_28.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_28.Name = "_PictureMark_28"
        Me._PictureMark_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_28.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_28.TabIndex = 61
        Me._PictureMark_28.TabStop = False
        Me._PictureMark_28.Visible = False
        '
        '_PictureMark_23
        '
        Me._PictureMark_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._PictureMark_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_23.Image = CType(resources.GetObject("_PictureMark_23.Image"), System.Drawing.Image)
        Me._PictureMark_23.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_23.Name = "_PictureMark_23"
        Me._PictureMark_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_23.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_23.TabIndex = 49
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
        Me._PictureMark_22.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_22.Name = "_PictureMark_22"
        Me._PictureMark_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_22.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_22.TabIndex = 48
        Me._PictureMark_22.TabStop = False
        Me._PictureMark_22.Visible = False
        '
        '_PictureMark_7
        '
        Me._PictureMark_7.BackColor = System.Drawing.Color.Black
        Me._PictureMark_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._PictureMark_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._PictureMark_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._PictureMark_7.Image = CType(resources.GetObject("_PictureMark_7.Image"), System.Drawing.Image)
        Me._PictureMark_7.Location = New System.Drawing.Point(6, 31)
        Me._PictureMark_7.Name = "_PictureMark_7"
        Me._PictureMark_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._PictureMark_7.Size = New System.Drawing.Size(146, 133)
        Me._PictureMark_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._PictureMark_7.TabIndex = 26
        Me._PictureMark_7.TabStop = False
        Me._PictureMark_7.Visible = False
        '
        'LabelDrive
        '
        Me.LabelDrive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDrive.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDrive.Location = New System.Drawing.Point(6, 171)
        Me.LabelDrive.Name = "LabelDrive"
        Me.LabelDrive.Size = New System.Drawing.Size(146, 75)
        Me.LabelDrive.TabIndex = 11
        Me.LabelDrive.Text = "HIT-M"
        Me.LabelDrive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonSetDrive
        '
        Me.ButtonSetDrive.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSetDrive.Location = New System.Drawing.Point(27, 267)
        Me.ButtonSetDrive.Name = "ButtonSetDrive"
        Me.ButtonSetDrive.Size = New System.Drawing.Size(100, 37)
        Me.ButtonSetDrive.TabIndex = 11
        Me.ButtonSetDrive.Text = "Choose"
        Me.ButtonSetDrive.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonExcel)
        Me.TabPage2.Controls.Add(Me.ButtonMemory)
        Me.TabPage2.Controls.Add(Me.ButtonProgram)
        Me.TabPage2.Controls.Add(Me.ButtonTerminal)
        Me.TabPage2.Controls.Add(Me.ButtonControl)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(682, 349)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Functions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonExcel
        '
        Me.ButtonExcel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonExcel.Location = New System.Drawing.Point(168, 288)
        Me.ButtonExcel.Name = "ButtonExcel"
        Me.ButtonExcel.Size = New System.Drawing.Size(308, 43)
        Me.ButtonExcel.TabIndex = 15
        Me.ButtonExcel.Text = "Excel Instruction"
        Me.ButtonExcel.UseVisualStyleBackColor = True
        Me.ButtonExcel.Visible = False
        '
        'ButtonMemory
        '
        Me.ButtonMemory.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonMemory.Location = New System.Drawing.Point(168, 219)
        Me.ButtonMemory.Name = "ButtonMemory"
        Me.ButtonMemory.Size = New System.Drawing.Size(308, 43)
        Me.ButtonMemory.TabIndex = 14
        Me.ButtonMemory.Text = "Memory Switch"
        Me.ButtonMemory.UseVisualStyleBackColor = True
        '
        'ButtonProgram
        '
        Me.ButtonProgram.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonProgram.Location = New System.Drawing.Point(168, 151)
        Me.ButtonProgram.Name = "ButtonProgram"
        Me.ButtonProgram.Size = New System.Drawing.Size(308, 43)
        Me.ButtonProgram.TabIndex = 13
        Me.ButtonProgram.Text = "Program"
        Me.ButtonProgram.UseVisualStyleBackColor = True
        '
        'ButtonTerminal
        '
        Me.ButtonTerminal.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTerminal.Location = New System.Drawing.Point(168, 83)
        Me.ButtonTerminal.Name = "ButtonTerminal"
        Me.ButtonTerminal.Size = New System.Drawing.Size(308, 43)
        Me.ButtonTerminal.TabIndex = 12
        Me.ButtonTerminal.Text = "Terminal"
        Me.ButtonTerminal.UseVisualStyleBackColor = True
        '
        'ButtonControl
        '
        Me.ButtonControl.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonControl.Location = New System.Drawing.Point(168, 20)
        Me.ButtonControl.Name = "ButtonControl"
        Me.ButtonControl.Size = New System.Drawing.Size(308, 43)
        Me.ButtonControl.TabIndex = 11
        Me.ButtonControl.Text = "Stage Control"
        Me.ButtonControl.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuVersion})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(694, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileSave, Me.MnuFileLoad})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(37, 20)
        Me.MnuFile.Text = "File"
        '
        'MnuFileSave
        '
        Me.MnuFileSave.Name = "MnuFileSave"
        Me.MnuFileSave.Size = New System.Drawing.Size(144, 22)
        Me.MnuFileSave.Text = "Save settings"
        '
        'MnuFileLoad
        '
        Me.MnuFileLoad.Name = "MnuFileLoad"
        Me.MnuFileLoad.Size = New System.Drawing.Size(144, 22)
        Me.MnuFileLoad.Text = "Load settings"
        '
        'MnuVersion
        '
        Me.MnuVersion.Name = "MnuVersion"
        Me.MnuVersion.Size = New System.Drawing.Size(58, 20)
        Me.MnuVersion.Text = "Version"
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonEnd.Location = New System.Drawing.Point(540, 411)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(100, 37)
        Me.ButtonEnd.TabIndex = 13
        Me.ButtonEnd.Text = "End"
        Me.ButtonEnd.UseVisualStyleBackColor = True
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(694, 454)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HIT Sample"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBoxTest.ResumeLayout(False)
        CType(Me.OKPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NGPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OFFPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPC.ResumeLayout(False)
        CType(Me.PicturePC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxStage.ResumeLayout(False)
        CType(Me.PictureStage_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureStage_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxType.ResumeLayout(False)
        CType(Me._PictureMark_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureMark_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxTest As System.Windows.Forms.GroupBox
    Public WithEvents OKPicture As System.Windows.Forms.PictureBox
    Public WithEvents NGPicture As System.Windows.Forms.PictureBox
    Public WithEvents OFFPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonTest As System.Windows.Forms.Button
    Friend WithEvents GroupBoxPC As System.Windows.Forms.GroupBox
    Public WithEvents PicturePC As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonSetPC As System.Windows.Forms.Button
    Friend WithEvents GroupBoxStage As System.Windows.Forms.GroupBox
    Public WithEvents PictureStage_0 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelStage As System.Windows.Forms.Label
    Friend WithEvents ButtonSetStage As System.Windows.Forms.Button
    Public WithEvents PictureStage_1 As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureStage_3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
    Public WithEvents _PictureMark_16 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_14 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_27 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_20 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_29 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_30 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_8 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_17 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_28 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_23 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_22 As System.Windows.Forms.PictureBox
    Public WithEvents _PictureMark_7 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDrive As System.Windows.Forms.Label
    Friend WithEvents ButtonSetDrive As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonExcel As System.Windows.Forms.Button
    Friend WithEvents ButtonMemory As System.Windows.Forms.Button
    Friend WithEvents ButtonProgram As System.Windows.Forms.Button
    Friend WithEvents ButtonTerminal As System.Windows.Forms.Button
    Friend WithEvents ButtonControl As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFileLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
    Friend WithEvents MnuVersion As System.Windows.Forms.ToolStripMenuItem
End Class
