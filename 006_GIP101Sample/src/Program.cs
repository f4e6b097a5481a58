/*
 * Starts the Windows Forms sample after reading command-line switches case-insensitively. /JP
 * selects Japanese messages, /MAKER sets CtlClass.MSMaker, and /MID= takes the next two characters
 * as the controller number. With no arguments, the defaults set first, including Controller =
 * mNEWGIP101, are used.
 */
using System;
using System.Windows.Forms;

namespace GIP101Sample
{
	static class Program
	{
		/// <summary>
		/// アプリケーションのメイン エントリ ポイントです。
		/// </summary>
		[STAThread]
		static void Main(string[] args)
		{
			int i;
			int LNum;
			string Arg1 = null;
			string Arg2 = null;
			int InsP_1;
			string tmpStr = null;

			StdClass.Language = false;
			CtlClass.MSMaker = false;
			StdClass.ValteFenMode = false;
			StdClass.Controller = StdClass.mNEWGIP101;
			CtlClass.CtsHoldingChkFlg = true;
			
			LNum = args.Length;
			if (LNum > 0)
			{
				for (i = 0; i < LNum; i++)
				{
					Arg1 = args[i];
					Arg2 = Arg1.ToUpper();
					if (0 <= Arg2.IndexOf("/JP"))
					{
						StdClass.Language = true;
					}
					else if (0 <= Arg2.IndexOf("/MAKER"))
					{
						// メーカー調整用
						CtlClass.MSMaker = true;
					}
					else
					{
						InsP_1 = Arg2.IndexOf("/MID=");
						if (InsP_1 != -1)
						{
							StdClass.ValteFenMode = true;
							tmpStr = Arg2.Substring(5 + InsP_1, 2);
						}
					}
				}
				
				// Any non-empty argument list must carry /MID=38. Arguments such as just "/JP"
				// leave tmpStr null, so the error box is shown and the program exits.
				if (tmpStr != "38")
				{
					if (StdClass.Language)
					{
						MessageBox.Show("ソフトウェアを起動できません!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
					}
					else
					{
						MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
					}
					return;
				}
			StdClass.Controller = int.Parse(tmpStr);
			}
			Application.EnableVisualStyles();
			Application.SetCompatibleTextRenderingDefault(false);
			Application.Run(new FrmMain());
		}
	}
}
