/*
 * Sets the shared communication defaults, lets the first command-line argument choose the display
 * language, then runs MainForm on a single-threaded apartment thread until the form closes.
 */
using System;
using System.Windows.Forms;

namespace FS_911Sample
{
    /// <summary>
    /// FS-911用周辺機器
    /// </summary>
    static class Program
    {
        //Language	(true/false)	表示言語	(true)日本語表示　(false)英語表示
        //mFS_911Sample	(int)	コントローラ型式	38
        //ValteFenMode	(true/false)	表示モード	(true)メインモード　(false)パラメータ表示
        //Controller	(int)	通信対象のコントローラ	mFS_911Sample
        //CtsHoldingChkFlg true/false CTSホールディングチェック

        [STAThread]
        static void Main(string[] args)
        {
            SGRS232C.Language = false;
            CtlClass.MSMaker = false;
            SGRS232C.ValteFenMode = false;
            SGRS232C.Controller = SGRS232C.mFS_911Sample;
            // With this flag on, SGRS232C.SGWrite sends nothing while the serial CTS line is not
            // asserted.
            CtlClass.CtsHoldingChkFlg = true;

            string Cmd = null;
            //コマンドライン引数がない場合

            if (args.Length == 0)
            {
            }
            else
            {
                // Only the first argument is read; it is upper-cased and searched for "/JP", so
                // "/jp" or "/JPN" also select Japanese, and any other text keeps English.
                Cmd = args[0].ToUpper();
                if (Cmd.IndexOf("/JP") >= 0)
                {
                    SGRS232C.Language = true;
                }
                else
                {
                    SGRS232C.Language = false;
                }
            }

            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new MainForm());
        }
    }
}
