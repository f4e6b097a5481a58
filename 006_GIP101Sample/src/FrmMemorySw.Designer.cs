namespace GIP101Sample
{
    partial class FrmMemorySw
    {
        private System.ComponentModel.IContainer components = null;

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmMemorySw));
            this.MainMenu1 = new System.Windows.Forms.MenuStrip();
            this.mnuFile = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuFileOpen = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuFileSave = new System.Windows.Forms.ToolStripMenuItem();
            this.mnuFileLine1 = new System.Windows.Forms.ToolStripSeparator();
            this.mnuFileExit = new System.Windows.Forms.ToolStripMenuItem();
            this.CmdSaveMemorySw = new System.Windows.Forms.Button();
            this.CmbInput = new System.Windows.Forms.ComboBox();
            this.CmdLoadMemorySw = new System.Windows.Forms.Button();
            this.StsBar1 = new System.Windows.Forms.StatusStrip();
            this._StsBar1_Panel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.SaveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
            this.SSTab1 = new System.Windows.Forms.TabControl();
            this._SSTab1_TabPage0 = new System.Windows.Forms.TabPage();
            this._DGV_0 = new System.Windows.Forms.DataGridView();
            this._SSTab1_TabPage1 = new System.Windows.Forms.TabPage();
            this._DGV_1 = new System.Windows.Forms.DataGridView();
            this._SSTab1_TabPage2 = new System.Windows.Forms.TabPage();
            this._DGV_2 = new System.Windows.Forms.DataGridView();
            this._SSTab1_TabPage3 = new System.Windows.Forms.TabPage();
            this._DGV_3 = new System.Windows.Forms.DataGridView();
            this._SSTab1_TabPage4 = new System.Windows.Forms.TabPage();
            this._DGV_4 = new System.Windows.Forms.DataGridView();
            this._SSTab1_TabPage5 = new System.Windows.Forms.TabPage();
            this._DGV_5 = new System.Windows.Forms.DataGridView();
            this.MainMenu1.SuspendLayout();
            this.StsBar1.SuspendLayout();
            this.SSTab1.SuspendLayout();
            this._SSTab1_TabPage0.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._DGV_0)).BeginInit();
            this._SSTab1_TabPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._DGV_1)).BeginInit();
            this._SSTab1_TabPage2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._DGV_2)).BeginInit();
            this._SSTab1_TabPage3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._DGV_3)).BeginInit();
            this._SSTab1_TabPage4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._DGV_4)).BeginInit();
            this._SSTab1_TabPage5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this._DGV_5)).BeginInit();
            this.SuspendLayout();
            // 
            // MainMenu1
            // 
            this.MainMenu1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuFile});
            this.MainMenu1.Location = new System.Drawing.Point(0, 0);
            this.MainMenu1.Name = "MainMenu1";
            this.MainMenu1.Size = new System.Drawing.Size(585, 26);
            this.MainMenu1.TabIndex = 7;
            // 
            // mnuFile
            // 
            this.mnuFile.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.mnuFileOpen,
            this.mnuFileSave,
            this.mnuFileLine1,
            this.mnuFileExit});
            this.mnuFile.Name = "mnuFile";
            this.mnuFile.Size = new System.Drawing.Size(85, 22);
            this.mnuFile.Text = "ファイル(&F)";
            this.mnuFile.Click += new System.EventHandler(this.mnuFile_Click);
            // 
            // mnuFileOpen
            // 
            this.mnuFileOpen.Name = "mnuFileOpen";
            this.mnuFileOpen.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.O)));
            this.mnuFileOpen.Size = new System.Drawing.Size(179, 22);
            this.mnuFileOpen.Text = "開く(&O)...";
            this.mnuFileOpen.Click += new System.EventHandler(this.mnuFileOpen_Click);
            // 
            // mnuFileSave
            // 
            this.mnuFileSave.Name = "mnuFileSave";
            this.mnuFileSave.ShortcutKeys = ((System.Windows.Forms.Keys)((System.Windows.Forms.Keys.Control | System.Windows.Forms.Keys.S)));
            this.mnuFileSave.Size = new System.Drawing.Size(179, 22);
            this.mnuFileSave.Text = "保存(&S)...";
            this.mnuFileSave.Click += new System.EventHandler(this.mnuFileSave_Click);
            // 
            // mnuFileLine1
            // 
            this.mnuFileLine1.Name = "mnuFileLine1";
            this.mnuFileLine1.Size = new System.Drawing.Size(176, 6);
            // 
            // mnuFileExit
            // 
            this.mnuFileExit.Name = "mnuFileExit";
            this.mnuFileExit.Size = new System.Drawing.Size(179, 22);
            this.mnuFileExit.Text = "閉じる(X)";
            this.mnuFileExit.Click += new System.EventHandler(this.mnuFileExit_Click);
            // 
            // CmdSaveMemorySw
            // 
            this.CmdSaveMemorySw.BackColor = System.Drawing.SystemColors.Control;
            this.CmdSaveMemorySw.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmdSaveMemorySw.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdSaveMemorySw.Location = new System.Drawing.Point(440, 64);
            this.CmdSaveMemorySw.Name = "CmdSaveMemorySw";
            this.CmdSaveMemorySw.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmdSaveMemorySw.Size = new System.Drawing.Size(137, 25);
            this.CmdSaveMemorySw.TabIndex = 10;
            this.CmdSaveMemorySw.Text = "メモリスイッチ書込";
            this.CmdSaveMemorySw.UseVisualStyleBackColor = false;
            this.CmdSaveMemorySw.Click += new System.EventHandler(this.CmdSaveMemorySw_Click);
            // 
            // CmbInput
            // 
            this.CmbInput.BackColor = System.Drawing.SystemColors.Window;
            this.CmbInput.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmbInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CmbInput.ForeColor = System.Drawing.SystemColors.WindowText;
            this.CmbInput.Items.AddRange(new object[] {
            "1",
            "2",
            "3",
            "4"});
            this.CmbInput.Location = new System.Drawing.Point(440, 112);
            this.CmbInput.Name = "CmbInput";
            this.CmbInput.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmbInput.Size = new System.Drawing.Size(120, 20);
            this.CmbInput.TabIndex = 9;
            this.CmbInput.Visible = false;
            this.CmbInput.SelectedIndexChanged += new System.EventHandler(this.CmbInput_SelectedIndexChanged);
            this.CmbInput.KeyDown += new System.Windows.Forms.KeyEventHandler(this.CmbInput_KeyDown);
            // 
            // CmdLoadMemorySw
            // 
            this.CmdLoadMemorySw.BackColor = System.Drawing.SystemColors.Control;
            this.CmdLoadMemorySw.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmdLoadMemorySw.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdLoadMemorySw.Location = new System.Drawing.Point(440, 32);
            this.CmdLoadMemorySw.Name = "CmdLoadMemorySw";
            this.CmdLoadMemorySw.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmdLoadMemorySw.Size = new System.Drawing.Size(137, 25);
            this.CmdLoadMemorySw.TabIndex = 8;
            this.CmdLoadMemorySw.Text = "メモリスイッチ呼出";
            this.CmdLoadMemorySw.UseVisualStyleBackColor = false;
            this.CmdLoadMemorySw.Click += new System.EventHandler(this.CmdLoadMemorySw_Click);
            // 
            // StsBar1
            // 
            this.StsBar1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this._StsBar1_Panel1,
            this.toolStripStatusLabel1});
            this.StsBar1.Location = new System.Drawing.Point(0, 444);
            this.StsBar1.Name = "StsBar1";
            this.StsBar1.Size = new System.Drawing.Size(585, 23);
            this.StsBar1.TabIndex = 12;
            // 
            // _StsBar1_Panel1
            // 
            this._StsBar1_Panel1.AutoSize = false;
            this._StsBar1_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All;
            this._StsBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter;
            this._StsBar1_Panel1.Margin = new System.Windows.Forms.Padding(0);
            this._StsBar1_Panel1.Name = "_StsBar1_Panel1";
            this._StsBar1_Panel1.Size = new System.Drawing.Size(96, 23);
            this._StsBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            this.toolStripStatusLabel1.Size = new System.Drawing.Size(134, 18);
            this.toolStripStatusLabel1.Text = "toolStripStatusLabel1";
            // 
            // OpenFileDialog1
            // 
            this.OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // SSTab1
            // 
            this.SSTab1.Controls.Add(this._SSTab1_TabPage0);
            this.SSTab1.Controls.Add(this._SSTab1_TabPage1);
            this.SSTab1.Controls.Add(this._SSTab1_TabPage2);
            this.SSTab1.Controls.Add(this._SSTab1_TabPage3);
            this.SSTab1.Controls.Add(this._SSTab1_TabPage4);
            this.SSTab1.Controls.Add(this._SSTab1_TabPage5);
            this.SSTab1.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.SSTab1.ItemSize = new System.Drawing.Size(42, 18);
            this.SSTab1.Location = new System.Drawing.Point(0, 32);
            this.SSTab1.Name = "SSTab1";
            this.SSTab1.SelectedIndex = 0;
            this.SSTab1.Size = new System.Drawing.Size(425, 409);
            this.SSTab1.TabIndex = 13;
            this.SSTab1.SelectedIndexChanged += new System.EventHandler(this.SSTab1_SelectedIndexChanged);
            // 
            // _SSTab1_TabPage0
            // 
            this._SSTab1_TabPage0.Controls.Add(this._DGV_0);
            this._SSTab1_TabPage0.Location = new System.Drawing.Point(4, 22);
            this._SSTab1_TabPage0.Name = "_SSTab1_TabPage0";
            this._SSTab1_TabPage0.Size = new System.Drawing.Size(417, 383);
            this._SSTab1_TabPage0.TabIndex = 0;
            this._SSTab1_TabPage0.Text = "一般";
            this._SSTab1_TabPage0.UseVisualStyleBackColor = true;
            // 
            // _DGV_0
            // 
            this._DGV_0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this._DGV_0.Location = new System.Drawing.Point(4, 3);
            this._DGV_0.Name = "_DGV_0";
            this._DGV_0.RowTemplate.Height = 21;
            this._DGV_0.Size = new System.Drawing.Size(410, 377);
            this._DGV_0.TabIndex = 0;
            this._DGV_0.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_0_CellClick);
            this._DGV_0.CellLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_0_CellLeave);
            this._DGV_0.CellValidating += new System.Windows.Forms.DataGridViewCellValidatingEventHandler(this._DGV_0_CellValidating);
            this._DGV_0.Scroll += new System.Windows.Forms.ScrollEventHandler(this._DGV_0_Scroll);
            this._DGV_0.Leave += new System.EventHandler(this._DGV_0_Leave);
            // 
            // _SSTab1_TabPage1
            // 
            this._SSTab1_TabPage1.Controls.Add(this._DGV_1);
            this._SSTab1_TabPage1.Location = new System.Drawing.Point(4, 22);
            this._SSTab1_TabPage1.Name = "_SSTab1_TabPage1";
            this._SSTab1_TabPage1.Size = new System.Drawing.Size(417, 383);
            this._SSTab1_TabPage1.TabIndex = 1;
            this._SSTab1_TabPage1.Text = "インターフェイス";
            this._SSTab1_TabPage1.UseVisualStyleBackColor = true;
            // 
            // _DGV_1
            // 
            this._DGV_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this._DGV_1.Location = new System.Drawing.Point(3, 3);
            this._DGV_1.Name = "_DGV_1";
            this._DGV_1.RowTemplate.Height = 21;
            this._DGV_1.Size = new System.Drawing.Size(410, 377);
            this._DGV_1.TabIndex = 1;
            this._DGV_1.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_1_CellClick);
            this._DGV_1.CellLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_1_CellLeave);
            this._DGV_1.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_1_CellValueChanged);
            this._DGV_1.Scroll += new System.Windows.Forms.ScrollEventHandler(this._DGV_1_Scroll);
            this._DGV_1.Leave += new System.EventHandler(this._DGV_1_Leave);
            // 
            // _SSTab1_TabPage2
            // 
            this._SSTab1_TabPage2.Controls.Add(this._DGV_2);
            this._SSTab1_TabPage2.Location = new System.Drawing.Point(4, 22);
            this._SSTab1_TabPage2.Name = "_SSTab1_TabPage2";
            this._SSTab1_TabPage2.Size = new System.Drawing.Size(417, 383);
            this._SSTab1_TabPage2.TabIndex = 2;
            this._SSTab1_TabPage2.Text = "軸";
            this._SSTab1_TabPage2.UseVisualStyleBackColor = true;
            // 
            // _DGV_2
            // 
            this._DGV_2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this._DGV_2.Location = new System.Drawing.Point(3, 3);
            this._DGV_2.Name = "_DGV_2";
            this._DGV_2.RowTemplate.Height = 21;
            this._DGV_2.Size = new System.Drawing.Size(410, 377);
            this._DGV_2.TabIndex = 1;
            this._DGV_2.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_2_CellClick);
            this._DGV_2.CellLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_2_CellLeave);
            this._DGV_2.CellValidating += new System.Windows.Forms.DataGridViewCellValidatingEventHandler(this._DGV_2_CellValidating);
            this._DGV_2.Scroll += new System.Windows.Forms.ScrollEventHandler(this._DGV_2_Scroll);
            this._DGV_2.Leave += new System.EventHandler(this._DGV_2_Leave);
            // 
            // _SSTab1_TabPage3
            // 
            this._SSTab1_TabPage3.Controls.Add(this._DGV_3);
            this._SSTab1_TabPage3.Location = new System.Drawing.Point(4, 22);
            this._SSTab1_TabPage3.Name = "_SSTab1_TabPage3";
            this._SSTab1_TabPage3.Size = new System.Drawing.Size(417, 383);
            this._SSTab1_TabPage3.TabIndex = 3;
            this._SSTab1_TabPage3.Text = "センサ";
            this._SSTab1_TabPage3.UseVisualStyleBackColor = true;
            // 
            // _DGV_3
            // 
            this._DGV_3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this._DGV_3.Location = new System.Drawing.Point(3, 3);
            this._DGV_3.Name = "_DGV_3";
            this._DGV_3.RowTemplate.Height = 21;
            this._DGV_3.Size = new System.Drawing.Size(410, 377);
            this._DGV_3.TabIndex = 1;
            this._DGV_3.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_3_CellClick);
            this._DGV_3.CellLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_3_CellLeave);
            this._DGV_3.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_3_CellValueChanged);
            this._DGV_3.Scroll += new System.Windows.Forms.ScrollEventHandler(this._DGV_3_Scroll);
            this._DGV_3.Leave += new System.EventHandler(this._DGV_3_Leave);
            // 
            // _SSTab1_TabPage4
            // 
            this._SSTab1_TabPage4.Controls.Add(this._DGV_4);
            this._SSTab1_TabPage4.Location = new System.Drawing.Point(4, 22);
            this._SSTab1_TabPage4.Name = "_SSTab1_TabPage4";
            this._SSTab1_TabPage4.Size = new System.Drawing.Size(417, 383);
            this._SSTab1_TabPage4.TabIndex = 4;
            this._SSTab1_TabPage4.Text = "速度";
            this._SSTab1_TabPage4.UseVisualStyleBackColor = true;
            // 
            // _DGV_4
            // 
            this._DGV_4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this._DGV_4.Location = new System.Drawing.Point(3, 3);
            this._DGV_4.Name = "_DGV_4";
            this._DGV_4.RowTemplate.Height = 21;
            this._DGV_4.Size = new System.Drawing.Size(410, 377);
            this._DGV_4.TabIndex = 1;
            this._DGV_4.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_4_CellClick);
            this._DGV_4.CellLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_4_CellLeave);
            this._DGV_4.CellValidating += new System.Windows.Forms.DataGridViewCellValidatingEventHandler(this._DGV_4_CellValidating);
            this._DGV_4.Scroll += new System.Windows.Forms.ScrollEventHandler(this._DGV_4_Scroll);
            this._DGV_4.Leave += new System.EventHandler(this._DGV_4_Leave);
            // 
            // _SSTab1_TabPage5
            // 
            this._SSTab1_TabPage5.Controls.Add(this._DGV_5);
            this._SSTab1_TabPage5.Location = new System.Drawing.Point(4, 22);
            this._SSTab1_TabPage5.Name = "_SSTab1_TabPage5";
            this._SSTab1_TabPage5.Size = new System.Drawing.Size(417, 383);
            this._SSTab1_TabPage5.TabIndex = 5;
            this._SSTab1_TabPage5.Text = "拡張1(一般)";
            this._SSTab1_TabPage5.UseVisualStyleBackColor = true;
            // 
            // _DGV_5
            // 
            this._DGV_5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this._DGV_5.Location = new System.Drawing.Point(3, 3);
            this._DGV_5.Name = "_DGV_5";
            this._DGV_5.RowTemplate.Height = 21;
            this._DGV_5.Size = new System.Drawing.Size(410, 377);
            this._DGV_5.TabIndex = 1;
            this._DGV_5.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_5_CellClick);
            this._DGV_5.CellLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_5_CellLeave);
            this._DGV_5.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this._DGV_5_CellValueChanged);
            this._DGV_5.Scroll += new System.Windows.Forms.ScrollEventHandler(this._DGV_5_Scroll);
            this._DGV_5.Leave += new System.EventHandler(this._DGV_5_Leave);
            // 
            // FrmMemorySw
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(585, 467);
            this.Controls.Add(this.CmbInput);
            this.Controls.Add(this.SSTab1);
            this.Controls.Add(this.StsBar1);
            this.Controls.Add(this.CmdSaveMemorySw);
            this.Controls.Add(this.CmdLoadMemorySw);
            this.Controls.Add(this.MainMenu1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmMemorySw";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "メモリスイッチ";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmMemorySw_FormClosing);
            this.Load += new System.EventHandler(this.FrmMemorySw_Load);
            this.MainMenu1.ResumeLayout(false);
            this.MainMenu1.PerformLayout();
            this.StsBar1.ResumeLayout(false);
            this.StsBar1.PerformLayout();
            this.SSTab1.ResumeLayout(false);
            this._SSTab1_TabPage0.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._DGV_0)).EndInit();
            this._SSTab1_TabPage1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._DGV_1)).EndInit();
            this._SSTab1_TabPage2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._DGV_2)).EndInit();
            this._SSTab1_TabPage3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._DGV_3)).EndInit();
            this._SSTab1_TabPage4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._DGV_4)).EndInit();
            this._SSTab1_TabPage5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this._DGV_5)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        public System.Windows.Forms.MenuStrip MainMenu1;
        public System.Windows.Forms.ToolStripMenuItem mnuFile;
        public System.Windows.Forms.ToolStripMenuItem mnuFileOpen;
        public System.Windows.Forms.ToolStripMenuItem mnuFileSave;
        public System.Windows.Forms.ToolStripSeparator mnuFileLine1;
        public System.Windows.Forms.ToolStripMenuItem mnuFileExit;
        public System.Windows.Forms.Button CmdSaveMemorySw;
        public System.Windows.Forms.ComboBox CmbInput;
        public System.Windows.Forms.Button CmdLoadMemorySw;
        public System.Windows.Forms.StatusStrip StsBar1;
        public System.Windows.Forms.ToolStripStatusLabel _StsBar1_Panel1;
        internal System.Windows.Forms.OpenFileDialog OpenFileDialog1;
        internal System.Windows.Forms.SaveFileDialog SaveFileDialog1;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;
        public System.Windows.Forms.TabControl SSTab1;
        public System.Windows.Forms.TabPage _SSTab1_TabPage0;
        internal System.Windows.Forms.DataGridView _DGV_0;
        public System.Windows.Forms.TabPage _SSTab1_TabPage1;
        internal System.Windows.Forms.DataGridView _DGV_1;
        public System.Windows.Forms.TabPage _SSTab1_TabPage2;
        internal System.Windows.Forms.DataGridView _DGV_2;
        public System.Windows.Forms.TabPage _SSTab1_TabPage3;
        internal System.Windows.Forms.DataGridView _DGV_3;
        public System.Windows.Forms.TabPage _SSTab1_TabPage4;
        internal System.Windows.Forms.DataGridView _DGV_4;
        public System.Windows.Forms.TabPage _SSTab1_TabPage5;
        internal System.Windows.Forms.DataGridView _DGV_5;
    }
}
