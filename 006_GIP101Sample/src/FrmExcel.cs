/*
 * Reads motion instructions from an Excel workbook and sends them, one cell at a time, to a motion
 * controller. The Ref button stores the chosen workbook path. START starts Excel through COM
 * interop, opens that book, picks a worksheet whose name contains 'sigma' and hands control to the
 * cell loop. The loop turns each cell's text into an origin return, a position reset, a
 * logical-origin return or a numeric move. The Excel objects are kept in fields so the quit
 * routine can release them once a run ends, fails or finds no sheet. A shared stop flag, set by
 * STOP or by closing the form, makes the loop return before it reads the next cell.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;
using Microsoft.Office.Interop.Excel;
using System.Diagnostics;

namespace GIP101Sample
{
    public class FrmExcel
        : System.Windows.Forms.Form
    {

        /// <summary>
        /// Cleared at load and at each START, and set by the STOP button and by form closing; the
        /// cell loop checks it before each cell and returns as soon as it is true.
        /// </summary>
        private bool Stop_Flag;
        /// <summary>
        /// Controller wrapper created on load with its axis number set to 1; every H, R, RH and
        /// numeric instruction is sent through it.
        /// </summary>
        private IAxesClass AxesCtl;
        //Excelコントロールを使用するための変数
        private Microsoft.Office.Interop.Excel.Application xlApp;
        /// <summary>
        /// Each COM object on the way from the application down to a cell is held in its own field
        /// so that Exl_Quit can release it after Quit; CmdStart_Click and Exe_Excel fill these
        /// fields.
        /// </summary>
        private Microsoft.Office.Interop.Excel.Workbooks xlBooks;
        private Microsoft.Office.Interop.Excel.Workbook xlBook;
        private Microsoft.Office.Interop.Excel.Sheets xlSheets;
        private Microsoft.Office.Interop.Excel.Worksheet xlSheet;
        private Microsoft.Office.Interop.Excel.Range xlRange;
        private Microsoft.Office.Interop.Excel.Range xlCells;
        //Excelブック名の変数
        private string Excel_File;
        /// <summary>
        /// File name without its folder, shown in the text box; START refuses to run while this or
        /// Excel_File is null or empty.
        /// </summary>
        private string Excel_Title;


        #region "windowsフォーム デザイナで生成されたコード "

        public FrmExcel()
            : base()
        {

            //この呼び出しは Windows フォーム デザイナで必要です。
            InitializeComponent();

        }

        //Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
        protected override void Dispose(bool disposing)
        {
            // Only the designer container is disposed here; the Excel COM objects are released by
            // Exl_Quit, not by Dispose.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label Label4;
        public System.Windows.Forms.Button CmdStop;
        public System.Windows.Forms.Button CmdStart;
        public System.Windows.Forms.Button ENDButton;
        public System.Windows.Forms.GroupBox Frame1;
        public System.Windows.Forms.Button CmdRef;
        public System.Windows.Forms.TextBox TextBook;
        internal System.Windows.Forms.OpenFileDialog OpenFileDialog1;
        //Windows Form Designer에서 필요합니다.
        private System.ComponentModel.IContainer components;

        //메모: 다음 프로시저는 Windows Form Designer에서 필요합니다.
        //Windows Form Designer에서 수정하십시오.
        //코드 편집기를 사용하여 수정하지 마십시오.
        [System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmExcel));
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.CmdStop = new System.Windows.Forms.Button();
            this.CmdStart = new System.Windows.Forms.Button();
            this.ENDButton = new System.Windows.Forms.Button();
            this.Frame1 = new System.Windows.Forms.GroupBox();
            this.CmdRef = new System.Windows.Forms.Button();
            this.TextBook = new System.Windows.Forms.TextBox();
            this.OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.GroupBox1.SuspendLayout();
            this.Frame1.SuspendLayout();
            this.SuspendLayout();
            //
            //GroupBox1
            //
            this.GroupBox1.Controls.Add(this.Label4);
            this.GroupBox1.ForeColor = System.Drawing.Color.Red;
            this.GroupBox1.Location = new System.Drawing.Point(4, 93);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(467, 209);
            this.GroupBox1.TabIndex = 14;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "ATTENTION";
            //
            //Label4
            //
            this.Label4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label4.Location = new System.Drawing.Point(10, 15);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(451, 186);
            this.Label4.TabIndex = 0;
            this.Label4.Text = "Label4";
            //
            //CmdStop
            //
            this.CmdStop.BackColor = System.Drawing.Color.FromArgb(255, 224, 192);
            this.CmdStop.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmdStop.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 9.0f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 128);
            this.CmdStop.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdStop.Location = new System.Drawing.Point(241, 58);
            this.CmdStop.Name = "CmdStop";
            this.CmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmdStop.Size = new System.Drawing.Size(61, 29);
            this.CmdStop.TabIndex = 13;
            this.CmdStop.Text = "STOP";
            this.CmdStop.UseVisualStyleBackColor = false;
            this.CmdStop.Click += new System.EventHandler(CmdStop_Click);
            //
            //CmdStart
            //
            this.CmdStart.BackColor = System.Drawing.Color.FromArgb(128, 255, 255);
            this.CmdStart.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmdStart.Font = new System.Drawing.Font("ＭＳ Ｐゴシック", 9.0f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 128);
            this.CmdStart.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdStart.Location = new System.Drawing.Point(125, 58);
            this.CmdStart.Name = "CmdStart";
            this.CmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmdStart.Size = new System.Drawing.Size(61, 29);
            this.CmdStart.TabIndex = 12;
            this.CmdStart.Text = "START";
            this.CmdStart.UseVisualStyleBackColor = false;
            this.CmdStart.Click += new System.EventHandler(CmdStart_Click);
            //
            //ENDButton
            //
            this.ENDButton.BackColor = System.Drawing.SystemColors.Control;
            this.ENDButton.Cursor = System.Windows.Forms.Cursors.Default;
            this.ENDButton.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ENDButton.Location = new System.Drawing.Point(404, 58);
            this.ENDButton.Name = "ENDButton";
            this.ENDButton.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.ENDButton.Size = new System.Drawing.Size(61, 29);
            this.ENDButton.TabIndex = 11;
            this.ENDButton.Text = "END";
            this.ENDButton.UseVisualStyleBackColor = false;
            this.ENDButton.Click += new System.EventHandler(ENDButton_Click);
            //
            //Frame1
            //
            this.Frame1.BackColor = System.Drawing.SystemColors.Control;
            this.Frame1.Controls.Add(this.CmdRef);
            this.Frame1.Controls.Add(this.TextBook);
            this.Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Frame1.Location = new System.Drawing.Point(4, 5);
            this.Frame1.Name = "Frame1";
            this.Frame1.Padding = new System.Windows.Forms.Padding(0);
            this.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.Frame1.Size = new System.Drawing.Size(467, 47);
            this.Frame1.TabIndex = 10;
            this.Frame1.TabStop = false;
            this.Frame1.Text = "Excel Book";
            //
            //CmdRef
            //
            this.CmdRef.BackColor = System.Drawing.SystemColors.Control;
            this.CmdRef.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmdRef.ForeColor = System.Drawing.SystemColors.ControlText;
            this.CmdRef.Location = new System.Drawing.Point(400, 18);
            this.CmdRef.Name = "CmdRef";
            this.CmdRef.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmdRef.Size = new System.Drawing.Size(60, 21);
            this.CmdRef.TabIndex = 2;
            this.CmdRef.Text = "Ref";
            this.CmdRef.UseVisualStyleBackColor = false;
            this.CmdRef.Click += new System.EventHandler(CmdRef_Click);
            //
            //TextBook
            //
            this.TextBook.AcceptsReturn = true;
            this.TextBook.BackColor = System.Drawing.SystemColors.Window;
            this.TextBook.Cursor = System.Windows.Forms.Cursors.IBeam;
            this.TextBook.Enabled = false;
            this.TextBook.ForeColor = System.Drawing.SystemColors.WindowText;
            this.TextBook.Location = new System.Drawing.Point(8, 18);
            this.TextBook.MaxLength = 0;
            this.TextBook.Name = "TextBook";
            this.TextBook.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.TextBook.Size = new System.Drawing.Size(386, 19);
            this.TextBook.TabIndex = 1;
            //
            //OpenFileDialog1
            //
            this.OpenFileDialog1.FileName = "OpenFileDialog1";
            //
            //FrmExcel
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 12.0f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(474, 307);
            this.ControlBox = false;
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.CmdStop);
            this.Controls.Add(this.CmdStart);
            this.Controls.Add(this.ENDButton);
            this.Controls.Add(this.Frame1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmExcel";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Excel Instruction";
            this.Load += new System.EventHandler(FrmExcel_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(FrmExcel_FormClosing);
            this.GroupBox1.ResumeLayout(false);
            this.Frame1.ResumeLayout(false);
            this.Frame1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion "

        /// <summary>
        /// Creates the controller wrapper, picks Japanese or English captions from
        /// StdClass.Language, and leaves the buttons idle, with START and END enabled and STOP
        /// disabled.
        /// </summary>
        private void FrmExcel_Load(System.Object sender, System.EventArgs e)
        {

            // The wrapper exists only from load onward, and AxisNumber is set before any
            // instruction can be sent.
            AxesCtl = new IAxesClass();
            AxesCtl.AxisNumber = 1;

            //日本語と英語を切り替える
            if
                (StdClass.Language)
            {

                //日本語
                this.Text = "Excel指示";
                Frame1.Text = "Excelブック";
                CmdRef.Text = "参照";
                ENDButton.Text = "閉じる";
                GroupBox1.Text = "注意:";
                Label4.Text = "Excelブックにコントローラへの指示内容を記述しておき、それを読み込んで実行できます。\r\n" + "参照ボタンをクリックしてExcelブックを選択してください。\r\n" + "STARTボタンをクリックすると実行します。\r\n" + "STOPボタンをクリックすると中止します。\r\n\r\n" + "指示内容を記述するシート名はsigmaで始まる名前にしてください。\r\n" + "A列に1軸、B列に2軸、C列に3軸、D列に4軸の指示内容を記述します。\r\n" + "(必ず使用するコントローラの軸数分のデータが必要です。\r\n" + "使用しない軸は適当な文字(*など)を指定してください)\r\n\r\n" + "記述方法：\r\n    数値…ステージを数値分相対移動します。\r\n" + "    H   …機械原点に移動します。(PKA-ID-02では使用できません)\r\n" + "    R   …現在位置を論理原点に設定します。\r\n    RH  …論理原点に移動します。";
            }
            else
            {
                //英語
                this.Text = "Excel Instruction";
                Frame1.Text = "Excel Book";
                CmdRef.Text = "Ref";
                ENDButton.Text = "End";

                // The English instructions are longer, so the form, the group box and the label
                // are made taller together to fit them; changing only one of them would clip the
                // text.
                this.Height = 407;
                GroupBox1.Height = 282;
                Label4.Height = 258;

                GroupBox1.Text = "ATTENTION:";
                Label4.Text = "You describe the contents of instructions to a controller in the Excel book,\r\n" + "and can perform by making it read.\r\n" + "Click a Ref button and select an Excel book.\r\n" + "If the START button is clicked, instructions are performed.\r\n" + "If the STOP button is clicked, instructions are stopped.\r\n\r\n" + "Please make the sheet name which describes the contents of instructions \r\n" + "into the name which starts in 'sigma.'\r\n" + "The contents of instructions of the 1st axis are described in A column.\r\n" + "The contents of instructions of the 2nd axis are described in B column.\r\n" + "The contents of instructions of the 3rd axis are described in C column.\r\n" + "The contents of instructions of the 4th axis are described in D column.\r\n" + "(The data for the number of axes of the controller to be used is surely required.\r\n" + " Please specify some characters (* etc.) to be the axes which are not used.)\r\n\r\n" + "The description method\r\n" + "  Numerical value --- Move a stage relatively according to the specified numerical value.\r\n" + "  H ----------------- Detect mechanical origin. (It cannot be used in PKA-ID-02.)\r\n" + "  R ----------------- Set the electronic (logical) origin to the current position.\r\n" + "  RH ---------------- Move a stage to the electronic (logical) origin.";
            }

            //初期化
            Stop_Flag = false;
            CmdStart.Enabled = true;
            CmdStop.Enabled = false;
            ENDButton.Enabled = true;

        }

        /// <summary>
        /// Raising the stop flag here makes a running cell loop return at its next cell check when
        /// the form closes.
        /// </summary>
        private void FrmExcel_FormClosing(System.Object sender, System.Windows.Forms.FormClosingEventArgs e)
        {

            Stop_Flag = true;

        }

        /// <summary>
        /// Lets the user pick a workbook; Cancel returns before any field changes, so an earlier
        /// choice stays in effect.
        /// </summary>
        private void CmdRef_Click(System.Object sender, System.EventArgs e)
        {

            //Excel Filter
            OpenFileDialog1.Title = "Excel Book";
            // The filter lists the four workbook extensions, and CheckFileExists stops the dialog
            // from accepting a file name that does not exist.
            OpenFileDialog1.Filter = "Excel Book(*.xls;*.xlsx;*.xlsm;*.xlsb) | *.xls;*.xlsx;*.xlsm;*.xlsb";
            OpenFileDialog1.CheckFileExists = true;
            OpenFileDialog1.CheckPathExists = true;

            //ファイルが選択されなかった場合は終了する
            if (OpenFileDialog1.ShowDialog() != DialogResult.OK)
                return;

            // The full path is kept for opening the book; only the short name is shown.
            Excel_File = OpenFileDialog1.FileName; //ファイル名

            // The display name is whatever follows the last backslash; for "C:\data\run.xlsx" Lp
            // is 7 and the title becomes "run.xlsx". With no backslash the whole name is used.
            int Lp = OpenFileDialog1.FileName.LastIndexOf("\\"); //表示用ファイル名生成

            if (Lp == -1)
            {
                Excel_Title = OpenFileDialog1.FileName; //表示用ファイル名
            }
            else
            {
                Excel_Title = OpenFileDialog1.FileName.Substring(Lp + 1); //表示用ファイル名
            }

            TextBook.Text = Excel_Title;

        }

        /// <summary>
        /// Only raises the flag; the loop notices it at its next cell check, so a controller call
        /// already in progress finishes first.
        /// </summary>
        private void CmdStop_Click(System.Object sender, System.EventArgs e)
        {

            Stop_Flag = true;

        }

        private void ENDButton_Click(System.Object sender, System.EventArgs e)
        {

            Close();

        }

        /// <summary>
        /// Runs one pass over the workbook. ExcelCheck must come first because it creates xlApp,
        /// which every later step uses. Next it checks that a book was chosen, locks the buttons,
        /// opens the book, finds the sigma sheet and runs the cell loop. Each path after the lock
        /// unlocks the buttons again.
        /// </summary>
        private void CmdStart_Click(System.Object sender, System.EventArgs e)
        {

            //必要な変数の宣言
            int i, Sheet_Num;
            string stTmp;

            //初期化
            Stop_Flag = false;

            //Excelがインストールされているかどうかの確認
            if (!ExcelCheck())
            {

                //日本語と英語を切り替える
                if
                    (StdClass.Language)
                {
                    //日本語
                    stTmp = "Excelがインストールされていません。";
                }
                else
                {
                    //英語
                    stTmp = "Excel is not installed.";
                }

                MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            //Excelブックがファイル名無しの場合は処理を終了
            if (string.IsNullOrEmpty(Excel_Title) || string.IsNullOrEmpty(Excel_File))
            {

                //日本語と英語を切り替える
                if
                    (StdClass.Language)
                {
                    //日本語
                    stTmp = "Excelブック名が空白です。";
                }
                else
                {
                    //英語
                    stTmp = "There is not Excel-Book name.";
                }

                MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            //コマンドボタンの制御
            CmdStart.Enabled = false;
            // While running, END is disabled so the form cannot be closed and START is disabled so
            // it cannot start a second pass; STOP is the only way out.
            CmdStop.Enabled = true;
            ENDButton.Enabled = false;

            try
            {

                //Excelブックを開く
                xlApp.Visible = true;
                xlBooks = xlApp.Workbooks;
                // The stored path is made absolute before Excel opens it.
                xlBook = xlBooks.Open(System.IO.Path.GetFullPath(Excel_File));
                xlSheets = xlBook.Worksheets;

                //sigmaシートのアクティブ化
                Sheet_Num = 0;
                // Excel sheet indexes start at 1. The loop stops at the first sheet whose name
                // contains 'sigma' anywhere and leaves it in xlSheet, so Sheet_Num ends as 0 or 1.
                // For sheets named Data, sigma2 and sigma, sigma2 is chosen.
                for (i = 1; i <= xlSheets.Count; i++)
                {
                    xlSheet = xlSheets[i] as Worksheet;
                    if (xlSheet.Name.IndexOf("sigma") != -1)
                    {
                        Sheet_Num++;
                        break;
                    }
                }

                // With no match, xlSheet still refers to the last sheet examined, so the run must
                // end here rather than activate that sheet.
                if (Sheet_Num == 0)
                {

                    //日本語と英語を切り替える
                    if
                        (StdClass.Language)
                    {
                        //日本語
                        stTmp = "'sigma'という名前のExcelシートがありません。";
                    }
                    else
                    {
                        //英語
                        stTmp = "There is not Excel-Sheet named 'sigma'.";
                    }

                    //Error表示
                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    // Exl_Quit releases the COM objects but leaves xlApp set, so it is cleared
                    // here; the next START gets a new instance from ExcelCheck.
                    Exl_Quit();
                    xlApp = null;

                    //日本語と英語を切り替える
                    if
                        (StdClass.Language)
                    {
                        //日本語
                        stTmp = "エラーが発生しました！";
                    }
                    else
                    {
                        //英語
                        stTmp = "Error occurred!";
                    }

                    //Error表示
                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    CmdStart.Enabled = true;
                    CmdStop.Enabled = false;
                    ENDButton.Enabled = true;
                    return;
                }

                //Excel処理の実行
                xlSheet.Activate();
                // Exe_Excel reads from xlSheet, so the sheet must be found and activated before
                // this call.
                if (!Exe_Excel())
                {
                    Exl_Quit();
                    xlApp = null;

                    //日本語と英語を切り替える
                    if
                        (StdClass.Language)
                    {
                        //日本語
                        stTmp = "エラーが発生しました！";
                    }
                    else
                    {
                        //英語
                        stTmp = "Error occurred!";
                    }

                    //Error表示
                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                    //コマンドボタンの制御
                    CmdStart.Enabled = true;
                    CmdStop.Enabled = false;
                    ENDButton.Enabled = true;
                }

                // Reached after the loop returns, whether from a stop, a blank cell or a
                // controller error; Excel is closed each time, so every START opens the book
                // again.
                Exl_Quit();
                xlApp = null;

                //コマンドボタンの制御
                CmdStart.Enabled = true;
                CmdStop.Enabled = false;
                ENDButton.Enabled = true;
            }
            catch (Exception)
            {

                // Any exception from opening the book or from the cell loop ends up here: Excel is
                // shut down, an error is shown and the buttons go back to idle.
                Exl_Quit();
                xlApp = null;

                //日本語と英語を切り替える
                if
                    (StdClass.Language)
                {
                    //日本語
                    stTmp = "エラーが発生しました！";
                }
                else
                {
                    //英語
                    stTmp = "Error occurred!";
                }

                //Error表示
                MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                //コマンドボタンの制御
                CmdStart.Enabled = true;
                CmdStop.Enabled = false;
                ENDButton.Enabled = true;

            }

        }

        // Excelがインストールされているかどうかの確認
        private bool ExcelCheck()
        {

            try
            {
                // Creating the application object throws when Excel cannot be started through COM,
                // and that failure is reported as Excel not being installed.
                xlApp = new Microsoft.Office.Interop.Excel.ApplicationClass();

            }
            catch (Exception)
            {

                if (xlApp != null)
                {
                    xlApp = null;
                }

                return false;

            }

            return true;

        }

        // Excelの終了
        private void Exl_Quit()
        {

            // Returns early when Excel was never created, so failure paths can call this without
            // checking.
            if (xlApp == null)
            {
                return;
            }

            // Quit comes first. The objects are then released from the cell range up to the
            // application, each child before the object it came from.
            xlApp.Quit();
            // Where Excel is no COM object (the stand-in under Mono), ReleaseComObject refuses it:
            // there is nothing to release then.
            try {
            if (xlRange != null) System.Runtime.InteropServices.Marshal.ReleaseComObject(xlRange);
            if (xlCells != null) System.Runtime.InteropServices.Marshal.ReleaseComObject(xlCells);
            if (xlSheet != null) System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet);
            if (xlSheets != null) System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheets);
            if (xlBook != null) System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook);
            if (xlBooks != null) System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBooks);
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp);
            } catch (ArgumentException) { }

        }

        // Excel処理
        private bool Exe_Excel()
        {

            //変数定義
            int i, j;
            string stTmp;
            double dSpd;
            bool Error_Flag;

            // Number of columns read per row; with 1, only column A is read, so each row holds one
            // instruction.
            int Sheet_Num1 = 1;
            Error_Flag = false;

            // Cell indexes below are 1-based row and column, as in Excel: xlCells[3, 1] is cell
            // A3.
            xlCells = xlSheet.Cells;

            //データをExcelから取出し、実行
            do
            {
                // Lets pending window messages be handled; it runs once before each pass over the
                // rows.
                System.Windows.Forms.Application.DoEvents();

                //65536行まで
                for (i = 1; i <= 65536; i++)
                {

                    //各行単位の処理
                    for (j = 1; j <= Sheet_Num1; j++)
                    {

                        //STOPボタンが押されたらループから抜ける
                        if (Stop_Flag)
                            return true;

                        // Selecting the cell moves Excel's visible highlight to the instruction
                        // about to run.
                        xlRange = xlCells[i, j] as Range;
                        xlRange.Select();
                        // A blank cell reads as null and becomes an empty string, which ends the
                        // run.
                        if (xlRange.get_Value(System.Reflection.Missing.Value) == null)
                        {
                            stTmp = "";
                        }
                        else
                        {
                            stTmp = xlRange.get_Value(System.Reflection.Missing.Value).ToString();
                        }

                        // A blank cell marks the end of the instructions, and Error_Flag doubles
                        // as the exit signal; with instructions in A1 to A5 and A6 blank, five
                        // instructions run.
                        if (stTmp == "")
                        {
                            Error_Flag = true; //指示が終了したら抜ける
                        }
                        else
                        {

                            //機械原点復帰処理
                            double d;
                            decimal dcVal;
                            // Only an exact code is recognized, in either letter case: 'h', 'R'
                            // and 'rh' match, but ' H' or 'HOME' fall through to the numeric test.
                            if (stTmp.Length == 1 && stTmp.ToUpper() == "H")
                            {

                                // When a controller call fails, its message is shown and the flag
                                // is set, so the loop returns after this cell.
                                if (!AxesCtl.ReturnOrigin())
                                {

                                    //日本語と英語を切り替える
                                    if
                                        (StdClass.Language)
                                    {
                                        //日本語
                                        stTmp = "機械原点復帰でエラーが発生しました。";
                                    }
                                    else
                                    {
                                        //英語
                                        stTmp = "Error occured at ReturnOrigin.";
                                    }

                                    //Error表示
                                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                                    Error_Flag = true; //エラー処理
                                }

                                //①ResetPosition
                                //現在地を論理原点(0)に設定する
                            }
                            else if (stTmp.Length == 1 && stTmp.ToUpper() == "R")
                            {

                                if (!AxesCtl.ResetPosition())
                                {

                                    //日本語と英語を切り替える
                                    if
                                        (StdClass.Language)
                                    {
                                        //日本語
                                        stTmp = "論理原点設定でエラーが発生しました。";
                                    }
                                    else
                                    {
                                        //英語
                                        stTmp = "Error occured at ResetPosition.";
                                    }

                                    //Error表示
                                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                                    Error_Flag = true; //エラー処理
                                }

                                //②ReturnLogicalOrigin
                                //論理原点復帰を行なう
                            }
                            else if (stTmp.Length == 2 && stTmp.ToUpper() == "RH")
                            {

                                if (!AxesCtl.ReturnLogicalOrigin((int)StdClass.AxisCpos))
                                {

                                    //日本語と英語を切り替える
                                    if
                                        (StdClass.Language)
                                    {
                                        //日本語
                                        stTmp = "論理原点復帰でエラーが発生しました。";
                                    }
                                    else
                                    {
                                        //英語
                                        stTmp = "Error occured at RetunLogicalOrigin.";
                                    }

                                    //Error表示
                                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                                    Error_Flag = true; //エラー処理
                                }

                                //③Move
                                //数値の場合は移動量の設定(値は実際のパルス数)
                            }
                            else if (decimal.TryParse(stTmp, out dcVal) && Math.Abs(dcVal) < 999999)
                            {

                                // Only text that parses as a decimal with magnitude below 999999
                                // gets here; text such as '1000000' or '*' matches no branch, so
                                // the cell is skipped and the next row is read.
                                dSpd = double.Parse(stTmp); //移動量を領域に代入
                                // When OpenClose is 1 the value is scaled by 1000, so 2.5 becomes
                                // 2500; otherwise StdClass.ConvUnitToPulse converts it.
                                if (StdClass.OpenClose == 1) //クローズドループの場合
                                {
                                    d = dSpd * 1000;
                                }
                                else
                                {
                                    d = StdClass.ConvUnitToPulse(dSpd);
                                }

                                // The cast truncates toward zero: 1.2345 scales to 1234.5 and is
                                // sent as 1234.
                                if (!AxesCtl.Move((int)d))
                                {
                                    //日本語と英語を切り替える
                                    if
                                        (StdClass.Language)
                                    {
                                        //日本語
                                        stTmp = "移動処理でエラーが発生しました。";
                                    }
                                    else
                                    {
                                        //英語
                                        stTmp = "Error occured at Move.";
                                    }

                                    //Error表示
                                    MessageBox.Show(stTmp, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                                    Error_Flag = true; //エラー処理
                                }

                            }

                        }

                        //Error_Flagの判定
                        if (Error_Flag)
                            return true;
                    }

                    if (Error_Flag)
                        return true;
                }

            } while (!(Error_Flag));

            return true;

        }

    }

}
