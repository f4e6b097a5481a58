/*
 * Edits the controller's memory switches through six tabbed grids, where each grid row maps to one
 * switch index through ConvRowtoMSIdx. Values reach CtlClass either from the controller, through
 * CmdLoadMemorySw_Click and CtlClass.GetMemorySwitch, or from a CSV file whose first line starts
 * with [MEMSW], and GetMemoryNEWGIP101 turns them into grid text. Edits go back through
 * CtlClass.WriteMemorySwitch: typed numbers pass CheckInputValue in the CellValidating handlers,
 * while values from a fixed list are picked in the CmbInput combo that ReadyInputNEWGIP101 places
 * over the value cell. ReadyDispMemorySw must rebuild the grids before any fill, and the
 * CmbInputDispFlg and ReadMemFlg fields decide which handlers may write. CmdSaveMemorySw_Click
 * sends the whole set to the controller, and the File menu saves it to CSV.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace GIP101Sample
{
    public partial class FrmMemorySw : Form
    {
        /// <summary>
        /// True only while CmbInput is shown as the editor for the current value cell. While it is
        /// set, the CellLeave and Leave handlers keep the combo visible and the CellValidating and
        /// CellValueChanged handlers skip writing, so the combo alone commits the value.
        /// </summary>
        bool CmbInputDispFlg;
        /// <summary>
        /// Set by ReadyDispMemorySw and cleared after a successful file or controller load. While
        /// it is true, the CellValidating and CellValueChanged handlers ignore the value column, so
        /// the display text that GetMemoryNEWGIP101 writes into the cells is never parsed back into
        /// switch values.
        /// </summary>
        bool ReadMemFlg;
    
        //　タブページ管理クラス
        TabPageManager _tabPageManager;

        /// <summary>
        /// Disposes the designer container only when called from Dispose() and not from a
        /// finalizer, and then lets Form release the window and its child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {

            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);

        }

        /// <summary>
        /// InitializeComponent creates every control and wires every event handler below, so it
        /// must run before the Load event can touch mnuFile, SSTab1 or the grids.
        /// </summary>
        public FrmMemorySw()
        {  
            InitializeComponent();
        }

        /// <summary>
        /// Sets the menu, button and tab captions for the language chosen by StdClass.Language,
        /// sets the switch count used by the CSV save, and hides the tabs that apply only when
        /// CtlClass.MSMaker is set. The grids stay empty until a load from the controller or a file
        /// calls ReadyDispMemorySw.
        /// </summary>
        private void FrmMemorySw_Load(System.Object eventSender, System.EventArgs eventArgs)
        {

            // The Japanese branch leaves the tab captions as the designer set them, so only the
            // English branch renames the six pages by position.
            if (StdClass.Language)
            {
                //　日本語メッセージ
                this.Text = "メモリスイッチ";
                mnuFile.Text = "ファイル(&F)";
                mnuFileOpen.Text = "開く(&O)...";
                mnuFileSave.Text = "保存(&S)...";
                mnuFileExit.Text = "閉じる(&X)";
                CmdLoadMemorySw.Text = "メモリスイッチ呼出";
                CmdSaveMemorySw.Text = "メモリスイッチ書込";
            }
            else
            {
                //　英語メッセージ
                this.Text = "MemorySwitch";
                mnuFile.Text = "&File";
                mnuFileOpen.Text = "&Open...";
                mnuFileSave.Text = "&Save...";
                mnuFileExit.Text = "E&xit";
                CmdLoadMemorySw.Text = "Upload MemorySwitch";
                CmdSaveMemorySw.Text = "Download MemorySwitch";
                SSTab1.TabPages[0].Text = "General";
                SSTab1.TabPages[1].Text = "Interface";
                SSTab1.TabPages[2].Text = "Axis";
                SSTab1.TabPages[3].Text = "Sensor";
                SSTab1.TabPages[4].Text = "Speed";
                SSTab1.TabPages[5].Text = "Expansion1";
            }

            // MSNEWGIP101 (30) is the total of the grid rows built in ReadyDispMemorySw and the number of lines
            // mnuFileSave_Click writes after the header.
            CtlClass.MemorySwitchCount = CtlClass.MSNEWGIP101;
            // Without MSMaker, the expansion page is also hidden below. Its caption is blanked
            // here as well, so no label shows for it even before the hide takes effect.
            if (CtlClass.MSMaker == false)
            {
                _SSTab1_TabPage5.Text = "";
            }
            
            // Start with no load in progress and an empty status text, so the validation handlers
            // are not muted by a stale flag.
            ReadMemFlg = false;
            toolStripStatusLabel1.Text = "";
            // CtlClass.CtsHoldingChkFlg is cleared while this form is open and set again in
            // FrmMemorySw_FormClosing.
            CtlClass.CtsHoldingChkFlg = false;

            //　タブページ管理新規作成
            _tabPageManager = new TabPageManager(SSTab1);
            
            //  セットアップバージョンによるタブページ表示切り替え
            if (CtlClass.MSMaker == false)
            {
                // Page index 3 (sensor) and page index 5 (expansion) are hidden through the
                // TabPageManager. SSTab1_SelectedIndexChanged has a separate branch for this
                // reduced set of pages.
                _tabPageManager.ChangeTabPageVisible(3, false);
                _tabPageManager.ChangeTabPageVisible(5, false);
            }

        }

        /// <summary>
        /// Sets CtlClass.CtsHoldingChkFlg back to true, undoing the clear made in the Load handler,
        /// and then disposes the form.
        /// </summary>
        private void FrmMemorySw_FormClosing(Object eventSender, System.Windows.Forms.FormClosingEventArgs eventArgs)
        {

            CtlClass.CtsHoldingChkFlg = true;

            this.Dispose();

        }

        /// <summary>
        /// Enables Save in the File menu only after ReadyDispMemorySw has given _DGV_0 its 17 rows.
        /// Before any load, the grid has no rows, so the menu item is disabled and MS_Data is never
        /// written out as an empty set.
        /// </summary>
        private void mnuFile_Click(Object sender, System.EventArgs e)
        {

            if (_DGV_0.RowCount > 1)
            {
                mnuFileSave.Enabled = true;
            }
            else
            {
                mnuFileSave.Enabled = false;
            }

        }

        /// <summary>
        /// Close raises FormClosing, which restores the CtlClass flag and disposes the form.
        /// </summary>
        private void mnuFileExit_Click(Object sender, System.EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Loads switch values from a CSV file into CtlClass.MS_Data. The file holds the [MEMSW]
        /// header on its first line, then one integer per line for indexes 1, 2, 3 and so on, in
        /// the format that mnuFileSave_Click writes.
        /// </summary>
        private void mnuFileOpen_Click(Object sender, System.EventArgs e)
        {
        
            int i; string str1;

            // The filter string pairs a label with a pattern, so both languages offer *.CSV first
            // and *.* second.
            if (StdClass.Language)
            {
                OpenFileDialog1.Filter = "テキストファイル(*.CSV)|*.CSV|すべてのファイル(*.*)|*.*";
                OpenFileDialog1.Title = "開く";
            }
            else
            {
                OpenFileDialog1.Filter = "Text Files(*.CSV)|*.CSV|All Files(*.*)|*.*";
                OpenFileDialog1.Title = "Open";
            }

            // Clearing FileName keeps the dialog from showing the designer default
            // "OpenFileDialog1". CheckFileExists makes the dialog itself reject a path that does
            // not exist, before the StreamReader is created.
            OpenFileDialog1.FileName = "";
            OpenFileDialog1.DefaultExt = "*.CSV";
            OpenFileDialog1.ShowReadOnly = false;
            OpenFileDialog1.CheckFileExists = true;
            OpenFileDialog1.CheckPathExists = true;
            if (OpenFileDialog1.ShowDialog() != System.Windows.Forms.DialogResult.OK)
            {
                return;
            }
            
            // The file is read as Shift_JIS, the same encoding mnuFileSave_Click uses to write it.
            StreamReader r = new StreamReader(OpenFileDialog1.FileName, Encoding.GetEncoding("shift_jis"));

            try
            {
                                
                // ファイル形式チェック                
                str1 = r.ReadLine();
                // Only the first seven characters are compared, so text after the header tag is
                // allowed. A first line shorter than seven characters makes Substring throw, and
                // an empty file makes ReadLine return null. Both cases end in the catch block
                // below rather than in this message.
                if (str1.Substring(0, 7) != "[MEMSW]")
                {
                    if (StdClass.Language)
                    {
                        System.Windows.Forms.MessageBox.Show("無効なファイルです。", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
                    }
                    else
                    {
                        System.Windows.Forms.MessageBox.Show("It is invalid file.", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
                    }
                    r.Close();
                    return;
                }



                // スプレッド準備
                ReadyDispMemorySw();
                // Switching to page 0 after ReadyDispMemorySw lets SSTab1_SelectedIndexChanged
                // find rows in _DGV_0 and select its first value cell.
                SSTab1.SelectedIndex = 0;

                // スプレッド1行目を選択
                _DGV_0[2, 0].Selected = true;
                _DGV_0.FirstDisplayedScrollingRowIndex = 0;
                _DGV_0.Focus();

                // MS_Data is filled from index 1, matching the 1-based switch indexes used by
                // ReadMemorySwitch, WriteMemorySwitch and the save loop. The second line of the
                // file becomes MS_Data[1], the third becomes MS_Data[2], and so on until Peek
                // reports the end.
                i = 1;
                while (r.Peek() >= 0)
                {
                    str1 = r.ReadLine();
                    // A line that is not a plain integer makes int.Parse throw. The catch block
                    // then closes the reader. The grids stay blank as ReadyDispMemorySw left them,
                    // ReadMemFlg stays set, and the values stored in MS_Data before the bad line
                    // are kept.
                    CtlClass.MS_Data[i] = int.Parse(str1);
                    i = i + 1;
                }
                r.Close();

                // GIP101画面へ表示
                GetMemoryNEWGIP101();

                CmdSaveMemorySw.Enabled = true;
                // Clearing ReadMemFlg after the grids are filled turns grid editing back on. From
                // here, typed values are validated and written through WriteMemorySwitch.
                ReadMemFlg = false;

            }
            catch (Exception ex)
            {

                // エラー処理
                r.Close();
                // The message names the handler and shows the exception text. It covers an
                // unreadable file, a short or missing header, and a line that is not a number.
                System.Windows.Forms.MessageBox.Show("[frmMemorySw mnuFileOpen_Click]" + "\r\n" + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);

            }

        }

        /// <summary>
        /// Writes CtlClass.MS_Data to a Shift_JIS text file: the [MEMSW] header, then
        /// MemorySwitchCount lines. The Load handler sets that count to CtlClass.MSNEWGIP101, and
        /// mnuFileOpen_Click can read the file back.
        /// </summary>
        private void mnuFileSave_Click(Object sender, System.EventArgs e)
        {

            int i;

            if (StdClass.Language)
            {
                SaveFileDialog1.Filter = "テキストファイル(*.CSV)|*.CSV|すべてのファイル(*.*)|*.*";
                SaveFileDialog1.Title = "開く";
            }
            else
            {
                SaveFileDialog1.Filter = "Text Files(*.CSV)|*.CSV|All Files(*.*)|*.*";
                SaveFileDialog1.Title = "Open";
            }

            // OverwritePrompt makes the dialog ask for confirmation before an existing file is
            // replaced. The StreamWriter below is opened with append set to false, so an existing
            // file is truncated.
            SaveFileDialog1.FileName = "";
            SaveFileDialog1.DefaultExt = "*.CSV";
            SaveFileDialog1.OverwritePrompt = true;
            if (SaveFileDialog1.ShowDialog() != System.Windows.Forms.DialogResult.OK)
            {
                return;
            }

            //　メモリスイッチ情報をファイルに出力
            StreamWriter w = new StreamWriter(SaveFileDialog1.FileName, false, Encoding.GetEncoding("shift_jis"));

            try
            {

                // Each line ends in an explicit CRLF, so the file layout does not depend on the
                // platform's newline.
                w.Write("[MEMSW]" + "\r\n");
                // Index 0 is skipped, so line n+1 of the file holds switch n. This is the same
                // layout mnuFileOpen_Click expects when it fills MS_Data from index 1.
                for (i = 1; i <= CtlClass.MemorySwitchCount; i++)
                {
                    w.Write(Convert.ToString(CtlClass.MS_Data[i]) + "\r\n");
                }

                w.Close();

            }
            catch (Exception ex)
            {

                // エラー処理
                w.Close();
                System.Windows.Forms.MessageBox.Show("[frmMemorySw mnuFileSave_Click]" + "\r\n" + ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);

            }

        }

        /// <summary>
        /// Commits a combo choice to the switch behind the current value cell and copies the chosen
        /// text into that cell. The selected page is found from SSTab1.SelectedIndex, the row from
        /// that page's grid, and the switch index from ConvRowtoMSIdx. Setting SelectedIndex in
        /// ReadyInputNEWGIP101 also raises this event, so opening the combo writes the current
        /// value back unchanged.
        /// </summary>
        private void CmbInput_SelectedIndexChanged(System.Object eventSender, System.EventArgs eventArgs)
        {

            int i, j;
            int RW = 0;
            
            // The page index picks both the grid whose current row is read and the encoding branch
            // below. Pages 0 to 5 match the DataGridViews _DGV_0 to _DGV_5.
            i = SSTab1.SelectedIndex;
            switch (i)
            {
                case 0:
                    RW = _DGV_0.CurrentCell.RowIndex;
                    break;
                case 1:
                    RW = _DGV_1.CurrentCell.RowIndex;
                    break;
                case 2:
                    RW = _DGV_2.CurrentCell.RowIndex;
                    break;
                case 3:
                    RW = _DGV_3.CurrentCell.RowIndex;
                    break;
                case 4:
                    RW = _DGV_4.CurrentCell.RowIndex;
                    break;
                case 5:
                    RW = _DGV_5.CurrentCell.RowIndex;
                    break;
            }

            // CmbInput書込データ部
            j = ConvRowtoMSIdx(i, RW);
            // The combo index is converted into the stored switch value. On page 0, switch 1 is
            // listed as 1 to 4, so it stores the index plus 1: picking "3" (index 2) stores 3.
            if (i == 0 & j == 1)
            {
                CtlClass.WriteMemorySwitch(j, CmbInput.SelectedIndex + 1);
            }
            else if (i == 1 & j == 14)
            {
                // The baud list has three entries mapped onto the stored codes 1, 3 and 4. These
                // are the same codes GetMemoryNEWGIP101 shows as 9600, 38400 and 57600. For
                // example, picking "38400" (index 1) stores 3.
                if (CmbInput.SelectedIndex == 0)
                {
                    CtlClass.WriteMemorySwitch(j, 1);
                }
                else if (CmbInput.SelectedIndex == 1)
                {
                    CtlClass.WriteMemorySwitch(j, 3);
                }
                else
                {
                    CtlClass.WriteMemorySwitch(j, 4);
                }
            }
            else if (i == 2 & j == 20)
            {
                // Switch 20's list starts at MINI, while the stored value 0 is shown as OFF. The
                // index is therefore shifted by one: CENTER at index 1 stores 2.
                CtlClass.WriteMemorySwitch(j, CmbInput.SelectedIndex + 1);
            }
            else if (i == 3 & j == 19)
            {
                CtlClass.WriteMemorySwitch(j, CmbInput.SelectedIndex);
            }
            else
            {
                // Every other combo (the ON/OFF, POS/NEG, divide, sensor level and curve lists)
                // stores the zero-based index as it is. On the ON/OFF rows, ON stores 0 and OFF
                // stores 1, the same reading GetMemoryNEWGIP101 applies.
                CtlClass.WriteMemorySwitch(j, CmbInput.SelectedIndex);
            }

            // Only the display text is mirrored into the grid. The switch value itself was already
            // written through WriteMemorySwitch above.
            switch (i)
            {
                case 0:
                    _DGV_0.CurrentCell.Value = CmbInput.Text;
                    break;
                case 1:
                    _DGV_1.CurrentCell.Value = CmbInput.Text;
                    break;
                case 2:
                    _DGV_2.CurrentCell.Value = CmbInput.Text;
                    break;
                case 3:
                    _DGV_3.CurrentCell.Value = CmbInput.Text;
                    break;
                case 4:
                    _DGV_4.CurrentCell.Value = CmbInput.Text;
                    break;
                case 5:
                    _DGV_5.CurrentCell.Value = CmbInput.Text;
                    break;
            }

        }

        /// <summary>
        /// Commits the combo's current choice when Return is pressed, using the same page, row and
        /// index encoding as CmbInput_SelectedIndexChanged, and then hides the combo. Other keys
        /// only move through the list, and each change there is committed by the
        /// SelectedIndexChanged handler.
        /// </summary>
        private void CmbInput_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {

            Keys KeyCode = eventArgs.KeyCode;

            int i, j;
            int RW = 0;
            int buf;

            buf = 0;
            i = SSTab1.SelectedIndex;
            switch (i)
            {
                case 0:
                    RW = _DGV_0.CurrentCell.RowIndex;
                    break;
                case 1:
                    RW = _DGV_1.CurrentCell.RowIndex;
                    break;
                case 2:
                    RW = _DGV_2.CurrentCell.RowIndex;
                    break;
                case 3:
                    RW = _DGV_3.CurrentCell.RowIndex;
                    break;
                case 4:
                    RW = _DGV_4.CurrentCell.RowIndex;
                    break;
                case 5:
                    RW = _DGV_5.CurrentCell.RowIndex;
                    break;
            }

            j = ConvRowtoMSIdx(i, RW);
            // The target index j is worked out for every key, but the value is encoded and written
            // only for Return.
            if (KeyCode == Keys.Return)
            {

                // CmbInput書込データ部
                if (i == 0 & j == 1)
                {
                    buf = CmbInput.SelectedIndex + 1;
                }
                else if (i == 1 & j == 14)
                {
                    if (CmbInput.SelectedIndex == 0)
                    {
                        buf = 1;
                    }
                    else if (CmbInput.SelectedIndex == 1)
                    {
                        buf = 3;
                    }
                    else
                    {
                        buf = 4;
                    }
                }
                else if (i == 2 & j == 20)
                {
                    buf = CmbInput.SelectedIndex + 1;
                }
                else if (i == 3 & j == 19)
                {
                    buf = CmbInput.SelectedIndex;
                }
                else
                {
                    buf = CmbInput.SelectedIndex;
                }
                // buf holds the encoded switch value. For example, on the baud row "57600" (index
                // 2) becomes 4.
                CtlClass.WriteMemorySwitch(j, buf);
                // CmbInputDispFlg is still true while this cell text is written, so the
                // CellValueChanged handlers of pages 1, 3 and 5 return early and do not parse the
                // display text as a number.
                switch (i)
                {
                    case 0:
                        _DGV_0.CurrentCell.Value = CmbInput.Text;
                        break;
                    case 1:
                        _DGV_1.CurrentCell.Value = CmbInput.Text;
                        break;
                    case 2:
                        _DGV_2.CurrentCell.Value = CmbInput.Text;
                        break;
                    case 3:
                        _DGV_3.CurrentCell.Value = CmbInput.Text;
                        break;
                    case 4:
                        _DGV_4.CurrentCell.Value = CmbInput.Text;
                        break;
                    case 5:
                        _DGV_5.CurrentCell.Value = CmbInput.Text;
                        break;
                }
                // Hiding the combo and clearing the flag afterwards lets the next CellLeave or
                // Leave behave normally.
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Reads all memory switches from the controller through CtlClass.GetMemorySwitch and shows
        /// them. Both buttons are disabled and the wait cursor is shown until the call returns, and
        /// both buttons are enabled again on both the failure path and the success path.
        /// </summary>
        private void CmdLoadMemorySw_Click(System.Object eventSender, System.EventArgs eventArgs)
        {

            //　メモリスイッチ呼出ボタンクリック
            CmdLoadMemorySw.Enabled = false;
            CmdSaveMemorySw.Enabled = false;

            // The grid is reset to page 0 before ReadyDispMemorySw. At that point, on a first
            // load, _DGV_0 has no rows, so SSTab1_SelectedIndexChanged returns at once.
            this.Cursor = Cursors.WaitCursor;

            // スプレッド準備
            SSTab1.SelectedIndex = 0;
            // ReadyDispMemorySw sets ReadMemFlg, so the value-column handlers ignore the cell
            // writes made while the grids are filled.
            ReadyDispMemorySw();

            if (StdClass.Language)
            {
                toolStripStatusLabel1.Text = "メモリスイッチ呼出中...";
            }
            else
            {
                toolStripStatusLabel1.Text = "During the MemorySwitch settings upload ...";
            }

            // On failure, ReadMemFlg is cleared, the error is shown both as a message box and in
            // the status label, and the grids stay blank as ReadyDispMemorySw left them.
            if (!CtlClass.GetMemorySwitch())
            {
                ReadMemFlg = false;
                if (StdClass.Language)
                {
                    System.Windows.Forms.MessageBox.Show("メモリスイッチ呼び出しに失敗しました。", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
                    toolStripStatusLabel1.Text = "メモリスイッチ呼び出しに失敗しました。";
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show("Failed to upload MemorySwitch", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
                    toolStripStatusLabel1.Text = "Failed to upload MemorySwitch";
                }
                //  読み込みエラー
                this.Cursor = Cursors.Default;
                // The save button is enabled here as well, so the values already held in CtlClass
                // can still be sent after a failed read.
                CmdLoadMemorySw.Enabled = true;
                CmdSaveMemorySw.Enabled = true;
                return;
            }

            // The values are shown only after a successful read, so no cell shows a value that did
            // not come from the controller.
            GetMemoryNEWGIP101();

            // スプレッド1行目を選択
            _DGV_0[2, 0].Selected = true;
            // This brings the first value row into view and gives _DGV_0 the focus, the same as
            // after a file load.
            _DGV_0.FirstDisplayedScrollingRowIndex = 0;
            _DGV_0.Focus();

            if (StdClass.Language)
            {
                toolStripStatusLabel1.Text = "メモリスイッチ内容を取得しました｡";
            }
            else
            {
                toolStripStatusLabel1.Text = "Uploaded MemorySwitch settings.";
            }

            // ReadMemFlg is cleared only after the grids are filled, so later edits are checked
            // and written again.
            CmdSaveMemorySw.Enabled = true;
            this.Cursor = Cursors.Default;
            ReadMemFlg = false;

            CmdLoadMemorySw.Enabled = true;
            CmdSaveMemorySw.Enabled = true;

        }

        /// <summary>
        /// Sends the switch values held in CtlClass to the controller through
        /// CtlClass.SetMemorySwitch. It disables both buttons and shows the wait cursor during the
        /// call, then reports the result in the status label and in a message box.
        /// </summary>
        private void CmdSaveMemorySw_Click(System.Object eventSender, System.EventArgs eventArgs)
        {

            //　メモリスイッチ書込ボタンクリック
            CmdLoadMemorySw.Enabled = false;
            CmdSaveMemorySw.Enabled = false;

            this.Cursor = Cursors.WaitCursor;

            if (StdClass.Language)
            {
                toolStripStatusLabel1.Text = "メモリスイッチ書き込み中...";
            }
            else
            {
                toolStripStatusLabel1.Text = "During the MemorySwitch download ...";
            }

            // Only a false result from SetMemorySwitch counts as failure. The grids and CtlClass
            // keep their values, so the send can be repeated.
            if (!CtlClass.SetMemorySwitch())
            {
                if (StdClass.Language)
                {
                    System.Windows.Forms.MessageBox.Show("メモリスイッチ書き込みに失敗しました。", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
                    toolStripStatusLabel1.Text = "メモリスイッチ書き込みに失敗しました。";
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show("Failed to download MemorySwitch.", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
                    toolStripStatusLabel1.Text = "Failed to download MemorySwitch.";
                }
            }
            else
            {
                if (StdClass.Language)
                {
                    toolStripStatusLabel1.Text = "メモリスイッチ内容の書き込みに成功しました｡";
                    // After a successful write, the user is told that the new values take effect
                    // only after leaving the software and switching the controller off and on
                    // again.
                    System.Windows.Forms.MessageBox.Show("メモリスイッチの変更内容を有効にするには" + "\r\n" +
                        "ソフトウェアを終了してコントローラの電源を入れ直して下さい。", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
                }
                else
                {
                    toolStripStatusLabel1.Text = "Succeeded in downloading MemorySwitch.";
                    System.Windows.Forms.MessageBox.Show("Finish software, and switch on the controller again" + "\r\n" +
                         " to validate contents for change of the memory switch.", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation);
                }
            }
            // The cursor and both buttons are restored on both the success path and the failure
            // path.
            this.Cursor = Cursors.Default;

            CmdLoadMemorySw.Enabled = true;
            CmdSaveMemorySw.Enabled = true;

        }

        /// <summary>
        /// Fills column 2 of every grid from CtlClass.ReadMemorySwitch. Numeric switches are shown
        /// as their decimal text, and coded switches are shown as the labels listed below. A code
        /// with no matching case leaves the cell as ReadyDispMemorySw cleared it. Switch 26 is
        /// shown only when MSMaker is set.
        /// </summary>
        private void GetMemoryNEWGIP101()
        {

            // GIP101画面へ表示
            int i;
            int TmpVal;

            // Switches 1 to 13 fill page 0 rows 0 to 12, so switch n sits in row n-1, the inverse
            // of ConvRowtoMSIdx for those rows.
            for (i = 1; i <= 13; i++)
            {
                TmpVal = CtlClass.ReadMemorySwitch(i);
                _DGV_0[2, i - 1].Value = TmpVal.ToString();
            }
            // Switches 27 and 28 sit in rows 13 and 14 (i - 14). A value of 0 reads ON and 1 reads
            // OFF.
            for (i = 27; i <= 28; i++)
            {
                TmpVal = CtlClass.ReadMemorySwitch(i);
                switch (TmpVal)
                {
                    case 0:
                        _DGV_0[2, i - 14].Value = "ON";
                        break;
                    case 1:
                        _DGV_0[2, i - 14].Value = "OFF";
                        break;
                }
            }
            // Switches 29 and 30 are plain numbers in rows 15 and 16. Together with the rows
            // above, they fill all 17 rows of _DGV_0.
            for (i = 29; i <= 30; i++)
            {
                TmpVal = CtlClass.ReadMemorySwitch(i);
                _DGV_0[2, i - 14].Value = TmpVal.ToString();
            }

            // Switch 14 is the single row of page 1. Only codes 1, 3 and 4 have labels. These are
            // the same three codes the baud combo writes back.
            TmpVal = CtlClass.ReadMemorySwitch(14);
            switch (TmpVal)
            {
                case 1:
                    _DGV_1[2, 0].Value = "9600";
                    break;
                case 3:
                    _DGV_1[2, 0].Value = "38400";
                    break;
                case 4:
                    _DGV_1[2, 0].Value = "57600";
                    break;
            }

            // Switch 15 holds a code from 0 to 15 that picks one of sixteen labels in order. These
            // match, position for position, the sixteen combo entries in ReadyInputNEWGIP101,
            // whose index is stored unchanged.
            TmpVal = CtlClass.ReadMemorySwitch(15);
            switch (TmpVal)
            {
                case 0:
                    _DGV_2[2, 0].Value = "1";
                    break;
                case 1:
                    _DGV_2[2, 0].Value = "2";
                    break;
                case 2:
                    _DGV_2[2, 0].Value = "2.5";
                    break;
                case 3:
                    _DGV_2[2, 0].Value = "4";
                    break;
                case 4:
                    _DGV_2[2, 0].Value = "5";
                    break;
                case 5:
                    _DGV_2[2, 0].Value = "8";
                    break;
                case 6:
                    _DGV_2[2, 0].Value = "10";
                    break;
                case 7:
                    _DGV_2[2, 0].Value = "20";
                    break;
                case 8:
                    _DGV_2[2, 0].Value = "25";
                    break;
                case 9:
                    _DGV_2[2, 0].Value = "40";
                    break;
                case 10:
                    _DGV_2[2, 0].Value = "50";
                    break;
                case 11:
                    _DGV_2[2, 0].Value = "80";
                    break;
                case 12:
                    _DGV_2[2, 0].Value = "100";
                    break;
                case 13:
                    _DGV_2[2, 0].Value = "125";
                    break;
                case 14:
                    _DGV_2[2, 0].Value = "200";
                    break;
                case 15:
                    _DGV_2[2, 0].Value = "250";
                    break;
            }

            // Switch 19 fills page 2 row 1, with 0 shown as POS and 1 as NEG.
            TmpVal = CtlClass.ReadMemorySwitch(19);
            switch (TmpVal)
            {
                case 0:
                    _DGV_2[2, 1].Value = "POS";
                    break;
                case 1:
                    _DGV_2[2, 1].Value = "NEG";
                    break;
            }

            // Switch 20 has seven labels, codes 0 to 6. The combo for this row lists only codes 1
            // to 6.
            TmpVal = CtlClass.ReadMemorySwitch(20);
            switch (TmpVal)
            {
                case 0:
                    _DGV_2[2, 2].Value = "OFF";
                    break;
                case 1:
                    _DGV_2[2, 2].Value = "MINI";
                    break;
                case 2:
                    _DGV_2[2, 2].Value = "CENTER";
                    break;
                case 3:
                    _DGV_2[2, 2].Value = "ORGS";
                    break;
                case 4:
                    _DGV_2[2, 2].Value = "NORM";
                    break;
                case 5:
                    _DGV_2[2, 2].Value = "ZPM";
                    break;
                case 6:
                    _DGV_2[2, 2].Value = "ZPP";
                    break;
            }

            // Switch 25 is a plain number in page 2 row 3. That row is edited as typed text,
            // checked by CheckInputValue for the range 0 to 100000000.
            TmpVal = CtlClass.ReadMemorySwitch(25);
            _DGV_2[2, 3].Value = TmpVal.ToString();

            // Switches 16 to 18 fill page 3 rows 0 to 2, with 0 shown as NM OPEN and 1 as NM
            // CLOSE.
            for (i = 16; i <= 18; i++)
            {
                TmpVal = CtlClass.ReadMemorySwitch(i);
                switch (TmpVal)
                {
                    case 0:
                        _DGV_3[2, i - 16].Value = "NM OPEN";
                        break;
                    case 1:
                        _DGV_3[2, i - 16].Value = "NM CLOSE";
                        break;
                }
            }

            // Switches 21 to 24 fill page 4 rows 0 to 3 as numbers. Every row there is edited as
            // typed text.
            for (i = 21; i <= 24; i++)
            {
                TmpVal = CtlClass.ReadMemorySwitch(i);
                _DGV_4[2, i - 21].Value = TmpVal.ToString();
            }

            // Switch 26 is shown only when MSMaker is set. This matches the ACC CNT label that
            // SetLabelNEWGIP101 sets under the same condition.
            if (CtlClass.MSMaker)
            {
                TmpVal = CtlClass.ReadMemorySwitch(26);
                switch (TmpVal)
                {
                    case 0:
                        _DGV_5[2, 0].Value = "LINEAR";
                        break;
                    case 1:
                        _DGV_5[2, 0].Value = "S CURVE";
                        break;
                }
            }

        }

        /// <summary>
        /// Prepares CmbInput as the editor for the current value cell on page Idx. It places the
        /// combo over the cell, loads the list of values for the switch behind that row, selects
        /// the current value and focuses the combo. Rows with free numeric input get no combo,
        /// which leaves the grid's own text editor in use.
        /// </summary>
        private void ReadyInputNEWGIP101(int Idx)
        {

            int i, j;
            int Top = 0;
            j = 0;

            switch (Idx)
            {

                case 0:
                    // i is the row's position among the visible rows. For example, current row 5
                    // with row 2 at the top gives i = 3.
                    i = _DGV_0.CurrentCell.RowIndex - _DGV_0.FirstDisplayedScrollingRowIndex;
                    // The row position is converted to pixels inside the tab page: i × cell height
                    // + grid Top + header height. With 21-pixel rows, a grid Top of 3 and a
                    // 20-pixel header, i = 3 gives 63 + 3 + 20 = 86.
                    Top = (_DGV_0.CurrentCell.Size.Height * i) + _DGV_0.Top + _DGV_0.ColumnHeadersHeight;
                    break;

                case 1:
                    i = _DGV_1.CurrentCell.RowIndex - _DGV_1.FirstDisplayedScrollingRowIndex;
                    Top = (_DGV_1.CurrentCell.Size.Height * i) + _DGV_1.Top + _DGV_1.ColumnHeadersHeight;
                    break;

                case 2:
                    i = _DGV_2.CurrentCell.RowIndex - _DGV_2.FirstDisplayedScrollingRowIndex;
                    Top = (_DGV_2.CurrentCell.Size.Height * i) + _DGV_2.Top + _DGV_2.ColumnHeadersHeight;
                    break;

                case 3:
                    i = _DGV_3.CurrentCell.RowIndex - _DGV_3.FirstDisplayedScrollingRowIndex;
                    Top = (_DGV_3.CurrentCell.Size.Height * i) + _DGV_3.Top + _DGV_3.ColumnHeadersHeight;
                    break;

                case 4:
                    i = _DGV_4.CurrentCell.RowIndex - _DGV_4.FirstDisplayedScrollingRowIndex;
                    Top = (_DGV_4.CurrentCell.Size.Height * i) + _DGV_4.Top + _DGV_4.ColumnHeadersHeight;
                    break;

                case 5:
                    i = _DGV_5.CurrentCell.RowIndex - _DGV_5.FirstDisplayedScrollingRowIndex;
                    Top = (_DGV_5.CurrentCell.Size.Height * i) + _DGV_5.Top + _DGV_5.ColumnHeadersHeight;
                    break;

            }


            // CmbInput位置設定（フォーム絶対座標）
            CmbInput.Top = Top + 54;
            // Adding 54, which is SSTab1's Top of 32 plus the tab page's Top of 22, moves the
            // grid-relative Top into form coordinates: 86 becomes 140. The Left is fixed at 230,
            // past the 60- and 160-pixel number and label columns, and replaces the Left that
            // ReadyDispMemorySw computed.
            CmbInput.Left = 230;

            // 項目初期化
            CmbInput.Items.Clear();
            // The combo starts hidden with the flag cleared. Only the branches that load a list
            // make it visible, so rows with typed values keep the grid editor.
            CmbInput.Visible = false;
            CmbInputDispFlg = false;
            switch (Idx)
            {

                case 0:
                    // Page 0 rows are mapped to switch indexes as in ConvRowtoMSIdx: row 0 → 1,
                    // rows 1 to 12 → 2 to 13, and rows 13 to 16 → 27 to 30. Row 14, for example,
                    // gives j = 28.
                    if (_DGV_0.CurrentCell.RowIndex >= 1 & _DGV_0.CurrentCell.RowIndex <= 12)
                    {
                        j = _DGV_0.CurrentCell.RowIndex + 1;
                    }
                    else if (_DGV_0.CurrentCell.RowIndex == 0)
                    {
                        j = 1;
                    }
                    else if (_DGV_0.CurrentCell.RowIndex >= 13 && _DGV_0.CurrentCell.RowIndex <= 16)
                    {
                        j = _DGV_0.CurrentCell.RowIndex + 14;
                    }
                    // The current switch value is read before the list is built, so the combo
                    // opens on the stored value.
                    i = CtlClass.ReadMemorySwitch(j);

                    // Switch 1 is stored as 1 to 4, so the selected index is the value minus 1.
                    // For example, a stored 2 selects "2" at index 1.
                    if (j == 1)
                    {
                        CmbInput.Items.Add("1");
                        CmbInput.Items.Add("2");
                        CmbInput.Items.Add("3");
                        CmbInput.Items.Add("4");
                        CmbInput.SelectedIndex = i - 1;
                        CmbInput.Visible = true;
                    }
                    // Switches 27 and 28 store 0 for ON and 1 for OFF, which are also the list
                    // positions. Rows 15 and 16 (switches 29 and 30) fall through with no list and
                    // stay typed entries.
                    if (j >= 27 && j <= 28)
                    {
                        CmbInput.Items.Add("ON");
                        CmbInput.Items.Add("OFF");
                        CmbInput.SelectedIndex = i;
                        CmbInput.Visible = true;
                    }
                    break;

                case 1:
                    // Page 1 has a single row, so j is always 14. The stored codes 1, 3 and 4 are
                    // mapped onto list positions 0, 1 and 2.
                    j = _DGV_1.CurrentCell.RowIndex + 14;
                    i = CtlClass.ReadMemorySwitch(j);
                    CmbInput.Items.Add("9600");
                    CmbInput.Items.Add("38400");
                    CmbInput.Items.Add("57600");

                    if (i == 1)
                    {
                        CmbInput.SelectedIndex = 0;
                    }
                    else if (i == 3)
                    {
                        CmbInput.SelectedIndex = 1;
                    }
                    else if (i == 4)
                    {
                        CmbInput.SelectedIndex = 2;
                    }
                    else
                    {
                        // Any other stored code leaves the combo with no selection, though it is
                        // still shown for picking a new rate.
                        CmbInput.SelectedIndex = -1;
                    }
                    CmbInput.Visible = true;
                    break;

                case 2:
                    // Page 2 rows map to switches 15, 19, 20 and 25. Switch 25 has no case in the
                    // switch below, so row 3 gets no combo and stays a typed entry.
                    if (_DGV_2.CurrentCell.RowIndex == 0)
                    {
                        j = 15;
                    }
                    else if (_DGV_2.CurrentCell.RowIndex == 1)
                    {
                        j = 19;
                    }
                    else if (_DGV_2.CurrentCell.RowIndex == 2)
                    {
                        j = 20;
                    }
                    else if (_DGV_2.CurrentCell.RowIndex == 3)
                    {
                        j = 25;
                    }
                    i = CtlClass.ReadMemorySwitch(j);
                    switch (j)
                    {

                        case 15:
                            CmbInput.Items.Add("1");
                            CmbInput.Items.Add("2");
                            CmbInput.Items.Add("2.5");
                            CmbInput.Items.Add("4");
                            CmbInput.Items.Add("5");
                            CmbInput.Items.Add("8");
                            CmbInput.Items.Add("10");
                            CmbInput.Items.Add("20");
                            CmbInput.Items.Add("25");
                            CmbInput.Items.Add("40");
                            CmbInput.Items.Add("50");
                            CmbInput.Items.Add("80");
                            CmbInput.Items.Add("100");
                            CmbInput.Items.Add("125");
                            CmbInput.Items.Add("200");
                            CmbInput.Items.Add("250");
                            // The stored divide code is used directly as the list position. For
                            // example, a stored 2 selects "2.5".
                            CmbInput.SelectedIndex = i;
                            CmbInput.Visible = true;
                            break;

                        case 19:
                            CmbInput.Items.Add("POS");
                            CmbInput.Items.Add("NEG");
                            CmbInput.SelectedIndex = i;
                            CmbInput.Visible = true;
                            break;

                        // This list omits OFF. The stored value is therefore one more than the
                        // list index: stored 3 (ORGS) selects index 2.
                        case 20:
                            CmbInput.Items.Add("MINI");
                            CmbInput.Items.Add("CENTER");
                            CmbInput.Items.Add("ORGS");
                            CmbInput.Items.Add("NORM");
                            CmbInput.Items.Add("ZPM");
                            CmbInput.Items.Add("ZPP");
                            CmbInput.SelectedIndex = i - 1;
                            CmbInput.Visible = true;
                            break;

                    }
                    break;

                case 3:
                    // Page 3 rows 0 to 2 map to switches 16 to 18. Each of these stores 0 or 1,
                    // which are the NM OPEN and NM CLOSE positions.
                    j = _DGV_3.CurrentCell.RowIndex + 16;
                    i = CtlClass.ReadMemorySwitch(j);
                    CmbInput.Items.Add("NM OPEN");
                    CmbInput.Items.Add("NM CLOSE");
                    CmbInput.SelectedIndex = i;
                    CmbInput.Visible = true;
                    break;

                // Page 4 rows (switches 21 to 24) are typed numbers, so the value is read but no
                // list is loaded and the combo stays hidden.
                case 4:
                    j = _DGV_4.CurrentCell.RowIndex + 21;
                    i = CtlClass.ReadMemorySwitch(j);
                    break;

                case 5:
                    // Page 5 has one row, switch 26, whose stored 0 or 1 selects LINEAR or S
                    // CURVE.
                    j = 26;
                    i = CtlClass.ReadMemorySwitch(j);
                    CmbInput.Items.Add("LINEAR");
                    CmbInput.Items.Add("S CURVE");
                    CmbInput.SelectedIndex = i;
                    CmbInput.Visible = true;
                    break;

            }

            // The flag is raised only when a list was loaded. It stays set while the combo has the
            // focus, so the grid's CellLeave and Leave handlers do not hide it.
            if (CmbInput.Visible == true)
            {
                CmbInputDispFlg = true;
                CmbInput.Focus();
            }

        }

        /// <summary>
        /// Fills column 1 of every grid with the setting names. The row order must match
        /// ConvRowtoMSIdx and GetMemoryNEWGIP101, because the label row, display row and switch
        /// index all share one row position.
        /// </summary>
        private void SetLabelNEWGIP101()
        {
            
            // スプレッドにラベル設定
            _DGV_0[1, 0].Value = "SPD SEL";
            _DGV_0[1, 1].Value = "SPD 1S";
            _DGV_0[1, 2].Value = "SPD 1F";
            _DGV_0[1, 3].Value = "SPD 1R";
            _DGV_0[1, 4].Value = "SPD 2S";
            _DGV_0[1, 5].Value = "SPD 2F";
            _DGV_0[1, 6].Value = "SPD 2R";
            _DGV_0[1, 7].Value = "SPD 3S";
            _DGV_0[1, 8].Value = "SPD 3F";
            _DGV_0[1, 9].Value = "SPD 3R";
            _DGV_0[1, 10].Value = "SPD 4S";
            _DGV_0[1, 11].Value = "SPD 4F";
            _DGV_0[1, 12].Value = "SPD 4R";
            _DGV_0[1, 13].Value = "EB_OUT";
            _DGV_0[1, 14].Value = "POS WRITE";
            _DGV_0[1, 15].Value = "CLICK RATE";
            _DGV_0[1, 16].Value = "BACKLASH_VALUE";
            _DGV_1[1, 0].Value = "BAUDRATE";
            _DGV_2[1, 0].Value = "DIVIDE";
            _DGV_2[1, 1].Value = "MOVE";
            _DGV_2[1, 2].Value = "ORG SEL";
            _DGV_2[1, 3].Value = "ORG OFFSET";
            _DGV_3[1, 0].Value = "LS LVL";
            _DGV_3[1, 1].Value = "OS LVL";
            _DGV_3[1, 2].Value = "NS LVL";
            _DGV_4[1, 0].Value = "ORG SPD S";
            _DGV_4[1, 1].Value = "ORG SPD F";
            _DGV_4[1, 2].Value = "ORG SPD R";
            _DGV_4[1, 3].Value = "ORG SPD M";
            // The expansion row is labelled only when MSMaker is set. Otherwise _DGV_5's row keeps
            // the blank text set by ReadyDispMemorySw.
            if (CtlClass.MSMaker)
            {
                _DGV_5[1, 0].Value = "ACC CNT";
            }

        }

        /// <summary>
        /// Rebuilds all six grids from scratch with three columns each (number, label, value) and
        /// 17, 1, 4, 3, 4 and 1 rows, 30 rows in all. It clears every cell, makes the value cells
        /// of list-edited rows read-only, sizes CmbInput and finally sets the labels. Callers fill
        /// the values afterwards with GetMemoryNEWGIP101.
        /// </summary>
        private void ReadyDispMemorySw()
        {

            // ReadMemFlg is raised first, so none of the cell writes that follow can reach the
            // write-back handlers. It stays raised until the caller finishes loading.
            ReadMemFlg = true;

            // スプレッドシートの場合
            // ﾍｯﾀﾞ表示
            _DGV_0.RowHeadersVisible = false;
            // Users may not add, delete, reorder or resize rows and columns, and MultiSelect is
            // off, so row positions always match the fixed row-to-switch mapping and only one cell
            // is current.
            _DGV_0.ColumnHeadersVisible = true;
            _DGV_0.AllowUserToAddRows = false;
            _DGV_0.AllowUserToDeleteRows = false;
            _DGV_0.AllowUserToOrderColumns = false;
            _DGV_0.AllowUserToResizeRows = false;
            _DGV_0.AllowUserToResizeColumns = false;
            _DGV_0.MultiSelect = false;


            int MaxCol;
            int MaxRow;
            // Setting ColumnCount and RowCount creates blank text cells. _DGV_0 gets 17 rows, one
            // for each page-0 switch.
            MaxCol = 3;
            MaxRow = 17;

            // 列合計
            _DGV_0.ColumnCount = MaxCol;
            // 行合計
            _DGV_0.RowCount = MaxRow;

            // ページを初期化
            int i, j;
            // Every cell is reset to an empty string, so a code with no label in
            // GetMemoryNEWGIP101 shows as blank rather than as a value from the last load.
            for (i = 0; i <= _DGV_0.RowCount - 1; i++)
            {
                for (j = 0; j <= _DGV_0.ColumnCount - 1; j++)
                {
                    _DGV_0[j, i].Value = "";
                }
            }

            // 各列の幅を設定
            _DGV_0.Columns[0].Width = 60;
            _DGV_0.Columns[1].Width = 160;
            _DGV_0.Columns[2].Width = 160;
            // 各列のヘッダを設定
            if (StdClass.Language)
            {
                _DGV_0.Columns[0].HeaderText = "番号";
                _DGV_0.Columns[1].HeaderText = "項目名";
                _DGV_0.Columns[2].HeaderText = "値";
            }
            else
            {
                _DGV_0.Columns[0].HeaderText = "No.";
                _DGV_0.Columns[1].HeaderText = "Setting";
                _DGV_0.Columns[2].HeaderText = "Value";
            }
            // 行ヘッダを設定
            for (i = 1; i <= _DGV_0.RowCount; i++)
            {
                // Column 0 shows 1-based row numbers, so row 0 is numbered 1.
                _DGV_0[0, i - 1].Value = i.ToString();
            }
            // 初期表示設定
            _DGV_0.Columns[0].ReadOnly = true;
            _DGV_0.Columns[1].ReadOnly = true;
            // Rows 0, 13 and 14 of page 0 are edited only through CmbInput. Making them read-only
            // stops typed text there. _DGV_0_CellValidating skips the same three rows.
            _DGV_0[2, 0].ReadOnly = true;
            _DGV_0[2, 13].ReadOnly = true;
            _DGV_0[2, 14].ReadOnly = true;
            _DGV_0[1, 0].Selected = true;

            // CmbInput使用準備
            // ﾍｯﾀﾞ高さ取得
            CmbInput.Left = _DGV_0.Left + _DGV_0.Columns[0].Width + _DGV_0.Columns[1].Width + 2;
            // The combo is sized to the value column minus 2 pixels. For the 160-pixel value
            // column, that gives 158.
            CmbInput.Width = _DGV_0.Columns[2].Width -2;
            // Height is taken from the current cell of _DGV_0 plus 2. Each following grid
            // recomputes Left, Width and Height from its own first row and overwrites these
            // values.
            CmbInput.Height = _DGV_0.CurrentCell.Size.Height + 2;

            // ﾊﾟﾗﾒｰﾀ設定画面の設定セル幅を500に収めるための対応
            foreach (DataGridViewColumn column in _DGV_0.Columns)
            {
                //ソート機能を禁止
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // ﾍｯﾀﾞ表示
            _DGV_1.RowHeadersVisible = false;
            _DGV_1.ColumnHeadersVisible = true;
            _DGV_1.AllowUserToAddRows = false;
            _DGV_1.AllowUserToDeleteRows = false;
            _DGV_1.AllowUserToOrderColumns = false;
            _DGV_1.AllowUserToResizeRows = false;
            _DGV_1.AllowUserToResizeColumns = false;
            _DGV_1.MultiSelect = false;

            // 列合計
            MaxCol = 3;
            // 行合計
            MaxRow = 1;
            // _DGV_1 has one row, for switch 14. Its value cell is made read-only, so it can be
            // changed only through the combo.
            _DGV_1.ColumnCount = MaxCol;
            _DGV_1.RowCount = MaxRow;

            // ページを初期化
            for (i = 0; i <= _DGV_1.RowCount - 1; i++)
            {
                for (j = 0; j <= _DGV_1.ColumnCount - 1; j++)
                {
                    _DGV_1[j, i].Value = "";
                }
            }

            // 各列の幅を設定
            _DGV_1.Columns[0].Width = 60;
            _DGV_1.Columns[1].Width = 160;
            _DGV_1.Columns[2].Width = 160;
            // 各列のヘッダを設定
            if (StdClass.Language)
            {
                _DGV_1.Columns[0].HeaderText = "番号";
                _DGV_1.Columns[1].HeaderText = "項目名";
                _DGV_1.Columns[2].HeaderText = "値";
            }
            else
            {
                _DGV_1.Columns[0].HeaderText = "No.";
                _DGV_1.Columns[1].HeaderText = "Setting";
                _DGV_1.Columns[2].HeaderText = "Value";
            }
            // 行ヘッダを設定
            for (i = 1; i <= _DGV_1.RowCount; i++)
            {
                _DGV_1[0, i - 1].Value = i.ToString();
            }
            // 初期表示設定
            _DGV_1.Columns[0].ReadOnly = true;
            _DGV_1.Columns[1].ReadOnly = true;
            _DGV_1[2, 0].ReadOnly = true;
            _DGV_1[1, 0].Selected = true;

            // CmbInput使用準備
            // ﾍｯﾀﾞ高さ取得
            CmbInput.Left = _DGV_1.Left + _DGV_1.Columns[0].Width + _DGV_1.Columns[1].Width + 2;
            CmbInput.Width = _DGV_1.Columns[2].Width -2;
            // With the designer's 21-pixel row template, the combo height becomes 23.
            CmbInput.Height = _DGV_1.Rows[0].Height + 2;

            // ﾊﾟﾗﾒｰﾀ設定画面の設定セル幅を500に収めるための対応
            foreach (DataGridViewColumn column in _DGV_1.Columns)
            {
                //ソート機能を禁止
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // ﾍｯﾀﾞ表示
            _DGV_2.RowHeadersVisible = false;
            _DGV_2.ColumnHeadersVisible = true;
            _DGV_2.AllowUserToAddRows = false;
            _DGV_2.AllowUserToDeleteRows = false;
            _DGV_2.AllowUserToOrderColumns = false;
            _DGV_2.AllowUserToResizeRows = false;
            _DGV_2.AllowUserToResizeColumns = false;
            _DGV_2.MultiSelect = false;

            // 列合計
            MaxCol = 3;
            // 行合計
            MaxRow = 4;
            // _DGV_2 has four rows. Rows 0 to 2 are list-edited and read-only, and row 3 (switch
            // 25) is typed.
            _DGV_2.ColumnCount = MaxCol;
            _DGV_2.RowCount = MaxRow;

            // ページを初期化
            for (i = 0; i <= _DGV_2.RowCount - 1; i++)
            {
                for (j = 0; j <= _DGV_2.ColumnCount - 1; j++)
                {
                    _DGV_2[j, i].Value = "";
                }
            }

            // 各列の幅を設定
            _DGV_2.Columns[0].Width = 60;
            _DGV_2.Columns[1].Width = 160;
            _DGV_2.Columns[2].Width = 160;
            // 各列のヘッダを設定
            if (StdClass.Language)
            {
                _DGV_2.Columns[0].HeaderText = "番号";
                _DGV_2.Columns[1].HeaderText = "項目名";
                _DGV_2.Columns[2].HeaderText = "値";
            }
            else
            {
                _DGV_2.Columns[0].HeaderText = "No.";
                _DGV_2.Columns[1].HeaderText = "Setting";
                _DGV_2.Columns[2].HeaderText = "Value";
            }
            // 行ヘッダを設定
            for (i = 1; i <= _DGV_2.RowCount; i++)
            {
                _DGV_2[0, i - 1].Value = i.ToString();
            }
            // 初期表示設定
            _DGV_2.Columns[0].ReadOnly = true;
            _DGV_2.Columns[1].ReadOnly = true;
            // These three read-only rows match the rows that _DGV_2_CellValidating skips (row
            // index 2 or less).
            _DGV_2[2, 0].ReadOnly = true;
            _DGV_2[2, 1].ReadOnly = true;
            _DGV_2[2, 2].ReadOnly = true;
            _DGV_2[1, 0].Selected = true;

            // CmbInput使用準備
            // ﾍｯﾀﾞ高さ取得
            CmbInput.Left = _DGV_2.Left + _DGV_2.Columns[0].Width + _DGV_2.Columns[1].Width + 2;
            CmbInput.Width = _DGV_2.Columns[2].Width - 2;
            CmbInput.Height = _DGV_2.Rows[0].Height + 2;

            // ﾊﾟﾗﾒｰﾀ設定画面の設定セル幅を500に収めるための対応
            foreach (DataGridViewColumn column in _DGV_2.Columns)
            {
                //ソート機能を禁止
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // ﾍｯﾀﾞ表示
            _DGV_3.RowHeadersVisible = false;
            _DGV_3.ColumnHeadersVisible = true;
            _DGV_3.AllowUserToAddRows = false;
            _DGV_3.AllowUserToDeleteRows = false;
            _DGV_3.AllowUserToOrderColumns = false;
            _DGV_3.AllowUserToResizeRows = false;
            _DGV_3.AllowUserToResizeColumns = false;
            _DGV_3.MultiSelect = false;

            // 列合計
            MaxCol = 3;
            // 行合計
            MaxRow = 3;
            // _DGV_3 has three rows, for switches 16 to 18. All three are list-edited and made
            // read-only.
            _DGV_3.ColumnCount = MaxCol;
            _DGV_3.RowCount = MaxRow;

            // ページを初期化
            for (i = 0; i <= _DGV_3.RowCount - 1; i++)
            {
                for (j = 0; j <= _DGV_3.ColumnCount - 1; j++)
                {
                    _DGV_3[j, i].Value = "";
                }
            }

            // 各列の幅を設定
            _DGV_3.Columns[0].Width = 60;
            _DGV_3.Columns[1].Width = 160;
            _DGV_3.Columns[2].Width = 160;
            // 各列のヘッダを設定
            if (StdClass.Language)
            {
                _DGV_3.Columns[0].HeaderText = "番号";
                _DGV_3.Columns[1].HeaderText = "項目名";
                _DGV_3.Columns[2].HeaderText = "値";
            }
            else
            {
                _DGV_3.Columns[0].HeaderText = "No.";
                _DGV_3.Columns[1].HeaderText = "Setting";
                _DGV_3.Columns[2].HeaderText = "Value";
            }
            // 行ヘッダを設定
            for (i = 1; i <= _DGV_3.RowCount; i++)
            {
                _DGV_3[0, i - 1].Value = i.ToString();
            }
            // 初期表示設定
            _DGV_3.Columns[0].ReadOnly = true;
            _DGV_3.Columns[1].ReadOnly = true;
            _DGV_3[2, 0].ReadOnly = true;
            _DGV_3[2, 1].ReadOnly = true;
            _DGV_3[2, 2].ReadOnly = true;
            _DGV_3[1, 0].Selected = true;

            // CmbInput使用準備
            // ﾍｯﾀﾞ高さ取得
            CmbInput.Left = _DGV_3.Left + _DGV_3.Columns[0].Width + _DGV_3.Columns[1].Width + 2;
            CmbInput.Width = _DGV_3.Columns[2].Width - 2;
            CmbInput.Height = _DGV_3.Rows[0].Height + 2;

            // ﾊﾟﾗﾒｰﾀ設定画面の設定セル幅を500に収めるための対応
            foreach (DataGridViewColumn column in _DGV_3.Columns)
            {
                //ソート機能を禁止
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // ﾍｯﾀﾞ表示
            _DGV_4.RowHeadersVisible = false;
            _DGV_4.ColumnHeadersVisible = true;
            _DGV_4.AllowUserToAddRows = false;
            _DGV_4.AllowUserToDeleteRows = false;
            _DGV_4.AllowUserToOrderColumns = false;
            _DGV_4.AllowUserToResizeRows = false;
            _DGV_4.AllowUserToResizeColumns = false;
            _DGV_4.MultiSelect = false;

            // 列合計
            MaxCol = 3;
            // 行合計
            MaxRow = 4;
            // _DGV_4 has four rows, for switches 21 to 24. None is made read-only, because all
            // four are typed values checked by CheckInputValue.
            _DGV_4.ColumnCount = MaxCol;
            _DGV_4.RowCount = MaxRow;

            // ページを初期化
            for (i = 0; i <= _DGV_4.RowCount - 1; i++)
            {
                for (j = 0; j <= _DGV_4.ColumnCount - 1; j++)
                {
                    _DGV_4[j, i].Value = "";
                }
            }

            // 各列の幅を設定
            _DGV_4.Columns[0].Width = 60;
            _DGV_4.Columns[1].Width = 160;
            _DGV_4.Columns[2].Width = 160;
            // 各列のヘッダを設定
            if (StdClass.Language)
            {
                _DGV_4.Columns[0].HeaderText = "番号";
                _DGV_4.Columns[1].HeaderText = "項目名";
                _DGV_4.Columns[2].HeaderText = "値";
            }
            else
            {
                _DGV_4.Columns[0].HeaderText = "No.";
                _DGV_4.Columns[1].HeaderText = "Setting";
                _DGV_4.Columns[2].HeaderText = "Value";
            }
            // 行ヘッダを設定
            for (i = 1; i <= _DGV_4.RowCount; i++)
            {
                _DGV_4[0, i - 1].Value = i.ToString();
            }
            // 初期表示設定
            _DGV_4.Columns[0].ReadOnly = true;
            _DGV_4.Columns[1].ReadOnly = true;
            // The combo placement is still computed for _DGV_4 even though this page never shows
            // it, keeping the same layout steps as the other grids.
            _DGV_4[1, 0].Selected = true;
            CmbInput.Left = _DGV_4.Left + _DGV_4.Columns[0].Width + _DGV_4.Columns[1].Width + 2;
            CmbInput.Width = _DGV_4.Columns[2].Width -2;
            CmbInput.Height = _DGV_4.Rows[0].Height + 2;

            // ﾊﾟﾗﾒｰﾀ設定画面の設定セル幅を500に収めるための対応
            foreach (DataGridViewColumn column in _DGV_4.Columns)
            {
                //ソート機能を禁止
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // ﾍｯﾀﾞ表示
            _DGV_5.RowHeadersVisible = false;
            _DGV_5.ColumnHeadersVisible = true;
            _DGV_5.AllowUserToAddRows = false;
            _DGV_5.AllowUserToDeleteRows = false;
            _DGV_5.AllowUserToOrderColumns = false;
            _DGV_5.AllowUserToResizeRows = false;
            _DGV_5.AllowUserToResizeColumns = false;
            _DGV_5.MultiSelect = false;

            // 列合計
            MaxCol = 3;
            // 行合計
            MaxRow = 1;
            // _DGV_5 has one row, for switch 26, edited only through the combo.
            _DGV_5.ColumnCount = MaxCol;
            _DGV_5.RowCount = MaxRow;

            // ページを初期化
            for (i = 0; i <= _DGV_5.RowCount - 1; i++)
            {
                for (j = 0; j <= _DGV_5.ColumnCount - 1; j++)
                {
                    _DGV_5[j, i].Value = "";
                }
            }

            // 各列の幅を設定
            _DGV_5.Columns[0].Width = 60;
            _DGV_5.Columns[1].Width = 160;
            _DGV_5.Columns[2].Width = 160;
            // 各列のヘッダを設定
            if (StdClass.Language)
            {
                _DGV_5.Columns[0].HeaderText = "番号";
                _DGV_5.Columns[1].HeaderText = "項目名";
                _DGV_5.Columns[2].HeaderText = "値";
            }
            else
            {
                _DGV_5.Columns[0].HeaderText = "No.";
                _DGV_5.Columns[1].HeaderText = "Setting";
                _DGV_5.Columns[2].HeaderText = "Value";
            }
            // 行ヘッダを設定
            for (i = 1; i <= _DGV_5.RowCount; i++)
            {
                _DGV_5[0, i - 1].Value = i.ToString();
            }
            // 初期表示設定
            _DGV_5.Columns[0].ReadOnly = true;
            _DGV_5.Columns[1].ReadOnly = true;
            _DGV_5[2, 0].ReadOnly = true;
            _DGV_5[1, 0].Selected = true;

            // CmbInput使用準備
            // ﾍｯﾀﾞ高さ取得
            CmbInput.Left = _DGV_5.Left + _DGV_5.Columns[0].Width + _DGV_5.Columns[1].Width + 2;
            // These last values are the ones left on CmbInput. With _DGV_5 at Left 3, Left becomes
            // 3 + 60 + 160 + 2 = 225, although ReadyInputNEWGIP101 later moves it to 230.
            CmbInput.Width = _DGV_5.Columns[2].Width - 2;
            CmbInput.Height = _DGV_5.Rows[0].Height + 2;

            // ﾊﾟﾗﾒｰﾀ設定画面の設定セル幅を500に収めるための対応
            foreach (DataGridViewColumn column in _DGV_5.Columns)
            {
                //ソート機能を禁止
                column.SortMode = DataGridViewColumnSortMode.NotSortable;
            }

            // スプレッドにラベル設定
            SetLabelNEWGIP101();

            // CmbInput表示不許可
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// A click clears the combo flag and then prepares the combo for page 0 only when the value
        /// column (index 2) was clicked. Clicks on the number or label columns do nothing further.
        /// </summary>
        private void _DGV_0_CellClick(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            CmbInputDispFlg = false;

            int ColIndex = e.ColumnIndex;

            if (ColIndex != 2)
            {
                return;
            }
            ReadyInputNEWGIP101(0);

        }

        /// <summary>
        /// When the current cell changes while the combo is not the active editor, the combo is
        /// hidden.
        /// </summary>
        private void _DGV_0_CellLeave(System.Object eventSender, DataGridViewCellEventArgs e)
        {
            if (CmbInputDispFlg == true)
            {
            }
            else
            {
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Checks and writes a typed page-0 value when the cell loses focus. It runs only for the
        /// value column, outside combo editing and loading, and not on the list-edited rows 0, 13
        /// and 14. A value that fails CheckInputValue cancels both the edit and the cell change, so
        /// the user stays in the cell.
        /// </summary>
        private void _DGV_0_CellValidating(System.Object eventSender, DataGridViewCellValidatingEventArgs e)
        {

            if (e.ColumnIndex != 2)
            {
                return;
            }

            // While the combo is the editor, the combo handlers do the writing, so validation is
            // skipped here.
            if (CmbInputDispFlg == true)
            {
                return;
            }

            // During a load, GetMemoryNEWGIP101's display text must not be parsed back into switch
            // values.
            if (ReadMemFlg)
            {
                return;
            }

            // These are the list-edited rows, whose cell text (for example "ON") is not a number.
            if (e.RowIndex == 0 || e.RowIndex == 13 || e.RowIndex == 14)
            {
                return;
            }

            int Idx;
            string buf = e.FormattedValue.ToString();

            // FormattedValue is used because it holds the text being committed. For example, row 3
            // maps to switch 4, which CheckInputValue limits to 0 to 1000.
            Idx = ConvRowtoMSIdx(0, e.RowIndex);
            // An empty entry is accepted and writes nothing, so clearing a cell leaves the stored
            // switch value unchanged.
            if (buf != "" && CheckInputValue(Idx, buf) == false)
            {
                _DGV_0.CancelEdit();
                e.Cancel = true;
                return;
            }
            else
            {
                if (buf != "")
                {
                    // CheckInputValue has already confirmed that the text parses for the indexes
                    // it checks, so this parse turns, for example, "250" into 250 for the switch.
                    CtlClass.WriteMemorySwitch(Idx, int.Parse(buf));
                }
            }

        }

        /// <summary>
        /// When the grid loses focus to anything other than the open combo, the combo is hidden and
        /// the flag cleared.
        /// </summary>
        private void _DGV_0_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (CmbInputDispFlg == true)
            {
                return;
            }

            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Scrolling moves the cell under the combo, whose position was fixed from the row offset,
        /// so the combo is always hidden.
        /// </summary>
        private void _DGV_0_Scroll(System.Object eventSender, System.Windows.Forms.ScrollEventArgs eventArgs)
        {
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Value-column clicks open the baud-rate combo for page 1. Clicks elsewhere only clear the
        /// flag.
        /// </summary>
        private void _DGV_1_CellClick(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            CmbInputDispFlg = false;

            int ColIndex = e.ColumnIndex;

            if (ColIndex != 2)
            {
                return;
            }
            ReadyInputNEWGIP101(1);

        }

        /// <summary>
        /// Hides the combo as the current cell changes, unless the combo is the active editor.
        /// </summary>
        private void _DGV_1_CellLeave(System.Object eventSender, DataGridViewCellEventArgs e)
        {
            if (CmbInputDispFlg == true)
            {
            }
            else
            {
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Page 1 writes back on value change instead of validation, because its only cell is
        /// read-only and changes only through code. The guards skip the number and label columns,
        /// combo editing and loading.
        /// </summary>
        private void _DGV_1_CellValueChanged(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            if (e.ColumnIndex != 2)
            {
                return;
            }

            if (CmbInputDispFlg == true)
            {
                return;
            }

            if (ReadMemFlg)
            {
                return;
            }

            int Idx;
            // The cell's Value is read as a string and parsed as a decimal integer for switch 14.
            string buf = (string)_DGV_1[e.ColumnIndex, e.RowIndex].Value;

            Idx = ConvRowtoMSIdx(1, e.RowIndex);
            if (buf != "")
            {
                CtlClass.WriteMemorySwitch(Idx, int.Parse(buf));
            }

        }

        /// <summary>
        /// Keeps the combo if it took the focus. Otherwise it hides it when focus leaves _DGV_1.
        /// </summary>
        private void _DGV_1_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (CmbInputDispFlg == true)
            {
                return;
            }

            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// The combo's stored position no longer matches after a scroll, so it is hidden.
        /// </summary>
        private void _DGV_1_Scroll(System.Object eventSender, System.Windows.Forms.ScrollEventArgs eventArgs)
        {
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Opens the divide, move or origin combo for the clicked value cell on page 2. Row 3 gets
        /// no combo.
        /// </summary>
        private void _DGV_2_CellClick(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            CmbInputDispFlg = false;

            int ColIndex = e.ColumnIndex;

            if (ColIndex != 2)
            {
                return;
            }
            ReadyInputNEWGIP101(2);

        }

        /// <summary>
        /// Hides the combo when leaving a cell, unless the combo is being used.
        /// </summary>
        private void _DGV_2_CellLeave(System.Object eventSender, DataGridViewCellEventArgs e)
        {
            if (CmbInputDispFlg == true)
            {
            }
            else
            {
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Validates typed entries on page 2. Only row 3 (switch 25) is checked, because rows 0 to
        /// 2 are read-only list values.
        /// </summary>
        private void _DGV_2_CellValidating(System.Object eventSender, DataGridViewCellValidatingEventArgs e)
        {

            if (e.ColumnIndex != 2)
            {
                return;
            }

            if (CmbInputDispFlg == true)
            {
                return;
            }

            if (ReadMemFlg)
            {
                return;
            }

            // Rows 0 to 2 hold list labels such as POS or CENTER, which would not parse as
            // numbers.
            if (e.RowIndex <= 2)
            {
                return;
            }

            int Idx;
            string buf = e.FormattedValue.ToString();

            // Row 3 maps to switch 25, so the text must be 0 to 100000000 and at most 9 characters
            // long.
            Idx = ConvRowtoMSIdx(2, e.RowIndex);
            if (buf != "" && CheckInputValue(Idx, buf) == false)
            {
                _DGV_2.CancelEdit();
                e.Cancel = true;
                return;
            }
            else
            {
                if (buf != "")
                {
                    CtlClass.WriteMemorySwitch(Idx, int.Parse(buf));
                }
            }

        }

        /// <summary>
        /// Same focus rule as the other grids: hide the combo unless it has taken the focus.
        /// </summary>
        private void _DGV_2_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (CmbInputDispFlg == true)
            {
                return;
            }

            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Scrolling always hides the combo.
        /// </summary>
        private void _DGV_2_Scroll(System.Object eventSender, System.Windows.Forms.ScrollEventArgs eventArgs)
        {
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Value-column clicks open the NM OPEN or NM CLOSE combo for the sensor row.
        /// </summary>
        private void _DGV_3_CellClick(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            CmbInputDispFlg = false;

            int ColIndex = e.ColumnIndex;

            if (ColIndex != 2)
            {
                return;
            }
            ReadyInputNEWGIP101(3);

        }

        /// <summary>
        /// Hides the combo on a cell change outside combo editing.
        /// </summary>
        private void _DGV_3_CellLeave(System.Object eventSender, DataGridViewCellEventArgs e)
        {
            if (CmbInputDispFlg == true)
            {
            }
            else
            {
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Writes a changed sensor cell back to switches 16 to 18, except while the combo is the
        /// editor or a load is running.
        /// </summary>
        private void _DGV_3_CellValueChanged(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            if (e.ColumnIndex != 2)
            {
                return;
            }

            if (CmbInputDispFlg == true)
            {
                return;
            }

            if (ReadMemFlg)
            {
                return;
            }

            int Idx;
            // The row maps to switch RW + 16, so row 1 writes switch 17.
            string buf = (string)_DGV_3[e.ColumnIndex, e.RowIndex].Value;

            Idx = ConvRowtoMSIdx(3, e.RowIndex);
            if (buf != "")
            {
                CtlClass.WriteMemorySwitch(Idx, int.Parse(buf));
            }

        }

        /// <summary>
        /// Hides the combo when focus leaves _DGV_3, unless the combo itself took the focus.
        /// </summary>
        private void _DGV_3_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (CmbInputDispFlg == true)
            {
                return;
            }

            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Scrolling always hides the combo.
        /// </summary>
        private void _DGV_3_Scroll(System.Object eventSender, System.Windows.Forms.ScrollEventArgs eventArgs)
        {
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Page 4 has no list values, so ReadyInputNEWGIP101(4) leaves the combo hidden and the
        /// grid editor handles input.
        /// </summary>
        private void _DGV_4_CellClick(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            CmbInputDispFlg = false;

            int ColIndex = e.ColumnIndex;

            if (ColIndex != 2)
            {
                return;
            }
            ReadyInputNEWGIP101(4);

        }

        /// <summary>
        /// Hides the combo on a cell change outside combo editing.
        /// </summary>
        private void _DGV_4_CellLeave(System.Object eventSender, DataGridViewCellEventArgs e)
        {
            if (CmbInputDispFlg == true)
            {
            }
            else
            {
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Validates every typed speed value on page 4. There is no row filter, because all four
        /// rows are numeric.
        /// </summary>
        private void _DGV_4_CellValidating(System.Object eventSender, DataGridViewCellValidatingEventArgs e)
        {

            if (e.ColumnIndex != 2)
            {
                return;
            }

            if (CmbInputDispFlg == true)
            {
                return;
            }

            if (ReadMemFlg)
            {
                return;
            }

            int Idx;
            string buf = e.FormattedValue.ToString();

            // Rows 0 to 3 map to switches 21 to 24. For example, row 2 is switch 23, limited to 0
            // to 1000, while the others allow 1 to 500000.
            Idx = ConvRowtoMSIdx(4, e.RowIndex);
            if (buf != "" && CheckInputValue(Idx, buf) == false)
            {
                _DGV_4.CancelEdit();
                e.Cancel = true;
                return;
            }
            else
            {
                if (buf != "")
                {
                    CtlClass.WriteMemorySwitch(Idx, int.Parse(buf));
                }
            }

        }

        /// <summary>
        /// Hides the combo when focus leaves _DGV_4, unless the combo itself took the focus.
        /// </summary>
        private void _DGV_4_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (CmbInputDispFlg == true)
            {
                return;
            }

            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Scrolling always hides the combo.
        /// </summary>
        private void _DGV_4_Scroll(System.Object eventSender, System.Windows.Forms.ScrollEventArgs eventArgs)
        {
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Value-column clicks open the LINEAR or S CURVE combo for switch 26.
        /// </summary>
        private void _DGV_5_CellClick(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            CmbInputDispFlg = false;

            int ColIndex = e.ColumnIndex;

            if (ColIndex != 2)
            {
                return;
            }
            ReadyInputNEWGIP101(5);

        }

        /// <summary>
        /// Hides the combo on a cell change outside combo editing.
        /// </summary>
        private void _DGV_5_CellLeave(System.Object eventSender, DataGridViewCellEventArgs e)
        {
            if (CmbInputDispFlg == true)
            {
            }
            else
            {
                CmbInput.Visible = false;
                CmbInputDispFlg = false;
            }

        }

        /// <summary>
        /// Writes a changed expansion cell back to switch 26 under the same guards as the other
        /// CellValueChanged handlers.
        /// </summary>
        private void _DGV_5_CellValueChanged(System.Object eventSender, DataGridViewCellEventArgs e)
        {

            if (e.ColumnIndex != 2)
            {
                return;
            }

            if (CmbInputDispFlg == true)
            {
                return;
            }

            if (ReadMemFlg)
            {
                return;
            }

            int Idx;
            string buf = (string)_DGV_5[e.ColumnIndex, e.RowIndex].Value;
            Idx = ConvRowtoMSIdx(5, e.RowIndex);
            if (buf != "")
            {
                CtlClass.WriteMemorySwitch(Idx, int.Parse(buf));
            }

        }

        /// <summary>
        /// Hides the combo when focus leaves _DGV_5, unless the combo itself took the focus.
        /// </summary>
        private void _DGV_5_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            if (CmbInputDispFlg == true)
            {
                return;
            }

            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Scrolling always hides the combo.
        /// </summary>
        private void _DGV_5_Scroll(System.Object eventSender, System.Windows.Forms.ScrollEventArgs eventArgs)
        {
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Maps a page index and grid row to a 1-based memory switch index, the inverse of the row
        /// placement in GetMemoryNEWGIP101. A pair with no mapping returns 0, for example a page
        /// index above 5 or a page-0 row above 16.
        /// </summary>
        private int ConvRowtoMSIdx(int Idx, int RW)
        {

            int functionReturnValue = 0;

            switch (Idx)
            {

                case 0:
                    // Rows 0 to 12 give switches 1 to 13. For example, row 12 gives 13.
                    if (RW <= 12)
                    {
                        functionReturnValue = RW + 1;
                    }
                    else if (RW <= 16)
                    {
                        // Rows 13 to 16 skip to switches 27 to 30. For example, row 15 gives 29.
                        functionReturnValue = RW + 14;
                    }
                    break;

                case 1:
                    functionReturnValue = 14;
                    break;

                case 2:
                    // Page 2 does not use consecutive switches: row 0 → 15, rows 1 and 2 → 19 and
                    // 20, row 3 → 25.
                    if (RW == 0)
                    {
                        functionReturnValue = 15;
                    }
                    else if (RW == 1 || RW == 2)
                    {
                        functionReturnValue = RW + 18;
                    }
                    else if (RW == 3)
                    {
                        functionReturnValue = 25;
                    }
                    break;

                case 3:
                    // Sensor rows 0 to 2 give switches 16 to 18.
                    functionReturnValue = RW + 16;
                    break;

                case 4:
                    // Speed rows 0 to 3 give switches 21 to 24.
                    functionReturnValue = RW + 21;
                    break;

                case 5:
                    functionReturnValue = 26;
                    break;

            }

            return functionReturnValue;

        }


        /// <summary>
        /// On a page change, selects the first value cell of the newly shown grid, scrolls it to
        /// the top, focuses it, and hides any open combo. Before the first load, _DGV_0 has no rows
        /// and nothing is selected.
        /// </summary>
        private void SSTab1_SelectedIndexChanged(System.Object eventSender, System.EventArgs eventArgs)
        {

            int i;
            i = SSTab1.SelectedIndex;

            if (_DGV_0.RowCount == 0)
            {
                return;
            }

            // With MSMaker set, all six pages are present, so the page index is also the grid
            // number.
            if (CtlClass.MSMaker == true)
            {
                switch (i)
                {
                    case 0:
                        _DGV_0[2, 0].Selected = true;
                        _DGV_0.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_0.Focus();
                        break;
                    case 1:
                        _DGV_1[2, 0].Selected = true;
                        _DGV_1.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_1.Focus();
                        break;
                    case 2:
                        _DGV_2[2, 0].Selected = true;
                        _DGV_2.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_2.Focus();
                        break;
                    case 3:
                        _DGV_3[2, 0].Selected = true;
                        _DGV_3.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_3.Focus();
                        break;
                    case 4:
                        _DGV_4[2, 0].Selected = true;
                        _DGV_4.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_4.Focus();
                        break;
                    case 5:
                        _DGV_5[2, 0].Selected = true;
                        _DGV_5.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_5.Focus();
                        break;
                }
            }
            else
            {
                // Without MSMaker, pages 3 and 5 were hidden at load, and this branch sends
                // visible index 3 to _DGV_4, the speed grid.
                switch (i)
                {
                    case 0:
                        _DGV_0[2, 0].Selected = true;
                        _DGV_0.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_0.Focus();
                        break;
                    case 1:
                        _DGV_1[2, 0].Selected = true;
                        _DGV_1.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_1.Focus();
                        break;
                    case 2:
                        _DGV_2[2, 0].Selected = true;
                        _DGV_2.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_2.Focus();
                        break;
                    case 3:
                        _DGV_4[2, 0].Selected = true;
                        _DGV_4.FirstDisplayedScrollingRowIndex = 0;
                        _DGV_4.Focus();
                        break;
                }
            }
            // The combo was placed for the previous page's cell, so it is hidden after any page
            // change.
            CmbInput.Visible = false;
            CmbInputDispFlg = false;

        }

        /// <summary>
        /// Checks typed text for a switch index and returns true when it is accepted. Each checked
        /// index has a maximum length and an inclusive numeric range. Indexes with no case here are
        /// accepted unchanged. On rejection, the message box shows the range before false is
        /// returned.
        /// </summary>
        private bool CheckInputValue(int SetIdx, string ChkStr)
        {

            //設定値のﾁｪｯｸ　戻り値 true：OK, false：NG
            bool functionReturnValue = false;




            //変数宣言
            bool flgOkNg;
            string buf;
            int i;

            //変数初期化 初期値はOK
            flgOkNg = true;
            // buf holds the range message, which is filled only when a check fails.
            buf = "";

            switch (SetIdx)
            {

                // The speed settings on page 0 and page 4 take 1 to 500000 and at most 6
                // characters. "500001" passes the length test but fails the range test, and "0"
                // fails the lower bound.
                case 2:
                case 3:
                case 5:
                case 6:
                case 8:
                case 9:
                case 11:
                case 12:
                case 21:
                case 22:
                case 24:
                    // The length test runs before parsing, so "1234567" is rejected without being
                    // read as a number.
                    if (ChkStr.Length > 6)
                    {
                        flgOkNg = false;
                    }
                    else if (int.TryParse(ChkStr, out i))
                    {

                        // TryParse has already confirmed that the text is an integer, so the two
                        // int.Parse calls here cannot throw.
                        if (int.Parse(ChkStr) < 1 || int.Parse(ChkStr) > 500000)
                        {
                            flgOkNg = false;
                        }

                    }
                    else
                    {
                        flgOkNg = false;
                    }

                    if (flgOkNg == false)
                    {
                        if (StdClass.Language)
                        {
                            buf = "入力エラー (1～500000)";
                        }
                        else
                        {
                            buf = "Input error (1->500000)";
                        }
                    }
                    break;

                // These indexes take 0 to 1000 with at most 4 characters. "-1" has the right
                // length and parses, but fails the lower bound.
                case 4:
                case 7:
                case 10:
                case 13:
                case 23:
                    if (ChkStr.Length > 4)
                    {
                        flgOkNg = false;
                    }
                    else if (int.TryParse(ChkStr, out i))
                    {

                        if (int.Parse(ChkStr) < 0 || int.Parse(ChkStr) > 1000)
                        {
                            flgOkNg = false;
                        }

                    }
                    else
                    {
                        flgOkNg = false;
                    }

                    if (flgOkNg == false)
                    {
                        if (StdClass.Language)
                        {
                            buf = "入力エラー (0～1000)";
                        }
                        else
                        {
                            buf = "Input error (0->1000)";
                        }
                    }
                    break;

                // Switch 29 takes 1 to 60 with at most 2 characters. "61" fails the range test,
                // and "100" fails the length test.
                case 29:
                    if (ChkStr.Length > 2)
                    {
                        flgOkNg = false;
                    }
                    else if (int.TryParse(ChkStr, out i))
                    {

                        if (int.Parse(ChkStr) < 1 || int.Parse(ChkStr) > 60)
                        {
                            flgOkNg = false;
                        }

                    }
                    else
                    {
                        flgOkNg = false;
                    }

                    if (flgOkNg == false)
                    {
                        if (StdClass.Language)
                        {
                            buf = "入力エラー (1～60)";
                        }
                        else
                        {
                            buf = "Input error (1->60)";
                        }
                    }
                    break;

                // Switch 30 takes 0 to 1000 with at most 4 characters, the same limits as the
                // group above.
                case 30:
                    if (ChkStr.Length > 4)
                    {
                        flgOkNg = false;
                    }
                    else if (int.TryParse(ChkStr, out i))
                    {
                        if (int.Parse(ChkStr) < 0 || int.Parse(ChkStr) > 1000)
                        {
                            flgOkNg = false;
                        }

                    }
                    else
                    {
                        flgOkNg = false;
                    }

                    if (flgOkNg == false)
                    {
                        if (StdClass.Language)
                        {
                            buf = "入力エラー (0～1000)";
                        }
                        else
                        {
                            buf = "Input error (0->1000)";
                        }
                    }
                    break;

                // Switch 25 takes 0 to 100000000. The 9-character limit is the length of
                // 100000000, so any longer text fails before parsing.
                case 25:
                    if (ChkStr.Length > 9)
                    {
                        flgOkNg = false;
                    }
                    else if (int.TryParse(ChkStr, out i))
                    {

                        if (int.Parse(ChkStr) < 0 || int.Parse(ChkStr) > 100000000)
                        {
                            flgOkNg = false;
                        }

                    }
                    else
                    {
                        flgOkNg = false;
                    }

                    if (flgOkNg == false)
                    {
                        if (StdClass.Language)
                        {
                            buf = "入力エラー (0～100000000)";
                        }
                        else
                        {
                            buf = "Input error (0->100000000)";
                        }
                    }
                    break;

            }

            // The message is shown here, before returning, so the CellValidating caller only has
            // to cancel the edit.
            if (flgOkNg == false)
            {
                System.Windows.Forms.MessageBox.Show(buf, "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Hand);
            }

            functionReturnValue = flgOkNg;
            return functionReturnValue;
        }
    }
}
