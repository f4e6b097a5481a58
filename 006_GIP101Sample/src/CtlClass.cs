/*
 * Holds the shared static state and serial helpers for a GIP-101 style controller, all talking
 * through StdClass's write and read calls. Wait_Ready and Wait_Stop poll the status query in a
 * loop and pump the UI with Application.DoEvents, so other handlers can set WR_Stp or WR_Move_Stp
 * to end or abort a running wait; WR_Doing tells them a wait is in progress. Memory switch values
 * live in MS_Data slots 1 to 30. GetMemorySwitch reads and parses them, and SetMemorySwitch sends
 * them back in chunks. Act_Flg, taken by Check_2Act, is a non-blocking guard that the memory
 * switch and speed methods release on every exit path.
 */
using System;
using System.Linq;
using System.IO.Ports;
using System.Windows.Forms;

namespace GIP101Sample
{
    public static class CtlClass
	{
		// MS New GIP-101
		public const int MSNEWGIP101 = 30;
		
		///<summary>コントローラーへの送信処理フラグ</summary>
		public static bool WR_Doing;

		///<summary>外部よりのストップリクエストフラグ</summary>
		public static bool WR_Stp;
		///<summary>外部よりのストップ＋クリア要求フラグ</summary>
		public static bool WR_Move_Stp;

		///<summary>待ち時間計算用(ビジー監視用)</summary>
		public static int Timer2Count;

		///<summary>Readyタイムアウト</summary>
		public static int CmdTimOut;


		///<summary>残パルス待ちタイムアウト</summary>
		///<remarks>停止確認タイムアウト：０で実施しない</remarks>
		public static int StpTimOut;
		

		///<summary>指令処理中判定フラグ</summary>
		///<remarks>外部要求の排他用</remarks>
		public static bool Act_Flg;

		///<summary>軸制御画面判定フラグ</summary>
		public static bool AxisCtl_Flg;

		///<summary>プログラム停止判定フラグ</summary>
		public static bool PG_Stp;

		///<summary>メモリスイッチ取得回数</summary>
		public static int MemorySwitchCount;
		
		public static bool MSMaker;

		public static bool CtsHoldingChkFlg;

		public static Label LabelPosition0;


		/// <summary>
		/// Sized MSNEWGIP101+1 so switches are addressed by their number 1 to 30; slot 0 is never
		/// written by the methods here.
		/// </summary>
		public static int[] MS_Data = new int[MSNEWGIP101+1];					// ３１個(0-30)


		///「GIP-101スタンダードモードサンプル」　インストール確認の為に行う通信処理、初期化
		public static bool std_ConnectTest(int tNum=1)
		{
			
			string RbufA, RbufB, ConStat, SetStat;
			// The form is used only to advance its progress bar, and the finally block disposes it
			// on every path, including the early returns.
			FrmTest FrmT = new FrmTest();

			try {
				FrmT.ProgressBar.Value = 3;
				if (!StdClass.SGOpen())
				{
					return false;
				}

				FrmT.ProgressBar.Value = 5;
				// Stale bytes are dropped so the reply read next belongs to this status query.
				StdClass.SerialPort1.DiscardInBuffer();
				if (!StdClass.SGWrite(StdClass.SGobj.StatusQ() + StdClass.Comm_Delimiter))
				{
					return false;
				}

				ConStat = "R";

				FrmT.ProgressBar.Value = 7;
				
				RbufA = String.Empty;
				
				if (! StdClass.SGRead(ref RbufA, 0))
                {
					return false;
				}
				FrmT.ProgressBar.Value = 8;

				// The third status character decides the result: "R" or "B" in either case means a
				// connected controller, while anything else or any exception returns false.
				SetStat = StdClass.SGobj.Get_Stage_Status(RbufA, 3, 1);
				RbufB = SetStat.ToUpper();

				FrmT.ProgressBar.Value = 9;
				if (RbufB == ConStat || (RbufB == "B"))
				{
				}
				else
				{
					return false;
				}

				return true;
			}
			//例外処理
			catch (Exception)
			{
				return false;
			}
			finally
			{
				FrmT.Dispose();
			}
		}

		///<summary>ＧＩＰ－１０１の動作が完了するのを待つメソッド</summary>
		///<returns>処理の成功：True、処理の失敗：False</returns>
		///<remarks>コントローラが動作中に指令を送りたい時に使用する（動作指定の指令を除く）</remarks>
		public static bool Wait_Ready()
		{

			string Rbuf, CmpSts;
			int Tim2Count = 0;

			// WR_Stp is cleared on entry, so a stop request set before this call is discarded.
			WR_Doing = true;
			WR_Stp = false;

			// ローカル用のタイマーを読み込む
			DateTime sTimer = DateTime.Now;

			// コマンドタイムアウトをここで使用する
			DateTime sTimerCmd = sTimer.AddSeconds(CmdTimOut);

			// ＧＩＰ－１０１のＲｅａｄｙ判定文字列をセット
			CmpSts = "R";

			while (true) {
				// Only here can UI handlers run, so this is the only point where WR_Stp or
				// WR_Move_Stp can change during the wait.
				Application.DoEvents();
				
				// 外部からのストップリクエストを判定
				if ((WR_Stp))
				{
					WR_Stp = false;
					WR_Doing = false;
					return true;
				}

                //外部からの（強制）ストップリクエストを判定
				if ((WR_Move_Stp))
				{
					// A forced stop sends the stop command for axis 1 and then sets WR_Stp, so the
					// next pass returns true. A failed write or read, or a reply without "OK",
					// returns false instead.
					WR_Move_Stp = false;
					WR_Doing = false;
					if (!StdClass.SGWrite(StdClass.SGobj.StopStage(1) + StdClass.Comm_Delimiter))
					{
						WR_Doing = false;
						return false;
					}
					Rbuf = null;
					if (!StdClass.SGRead(ref Rbuf, 0, true))
					{
						WR_Doing = false;
						return false;
					}
					if (Rbuf.IndexOf("OK") < 0)
					{
						WR_Doing = false;
						return false;
					}
					WR_Stp = true;
				}


				if (!StdClass.SGWrite(StdClass.SGobj.StatusQ() + StdClass.Comm_Delimiter))
				{
					WR_Doing = false;
					return false;
				}


				Rbuf = null;
				if (!StdClass.SGRead(ref Rbuf, 0, true))
				{
					WR_Doing = false;
					return false;
				}
				if (Rbuf != "")
				{
					// Each reply refreshes StdClass.AxisCpos from the first coordinate, so
					// IAxesClass.CurrentPosition sees the latest polled value.
					string Rbuf2 = StdClass.SGobj.Get_Coordinate_Value(Rbuf, 1);    // x座標取得

					StdClass.AxisCpos = double.Parse(Rbuf2, System.Globalization.NumberStyles.Any);  // 現在座標

					// 画面を使っているときのみ座標を表示する
					if (AxisCtl_Flg)
					{
						Disp_Cpos();
					}
					string Rbuf3 = StdClass.SGobj.Get_Stage_Status(Rbuf, 3, 1);
					string SetStat = Rbuf3.ToUpper();
					if (SetStat == CmpSts)
					{
						// The new GIP-101 must report ready twice: the first "R" raises Tim2Count
						// to 1 and skips the timeout check, and only a later "R" ends the wait.
						if (StdClass.Controller == StdClass.mNEWGIP101  && Tim2Count < 1)
						{
							Tim2Count = Tim2Count + 1;
							continue;
						}
						WR_Doing = false;
						return true;
					}
				}

				//タイムアウトの判定    CmdTimOut=0でスルー
				if (CmdTimOut != 0)
				{
					DateTime currentTimer = DateTime.Now;
					if (currentTimer > sTimerCmd)
					{
						break;
					}
				}

			}

			if (StdClass.Language)
			{
				MessageBox.Show("コマンドタイムアウト(" + CmdTimOut.ToString() + "秒)", "タイムアウト", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
			}
			else
			{
				MessageBox.Show("Command is timeout.(" + CmdTimOut.ToString() + "second)", "Timeout", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
			}

			WR_Doing = false;

			// CmdTimeOutによるbreakならFalse
			return false;

		}


		public static bool Wait_Stop()
		{
			// 停止確認なしなら無条件にOK
			if (StpTimOut == 0)
			{
				return true;
			}

			WR_Doing = true;
			WR_Stp = false;

			string Rbuf, cpos;

			DateTime sTimer = DateTime.Now;
			DateTime sTimerCmd = sTimer.AddSeconds(StpTimOut);

			while (true)
			{
				Application.DoEvents();

				//外部からの中止要求があるかを判定
				if ((WR_Stp))
				{
					WR_Stp = false;
					WR_Doing = false;
					return true;
				}

				//外部からの（強制）ストップリクエストを判定
				if ((WR_Move_Stp))
				{
					WR_Move_Stp = false;
					WR_Doing = false;
					if (!StdClass.SGWrite(StdClass.SGobj.StopStage(1) + StdClass.Comm_Delimiter))
					{
						WR_Doing = false;
						return false;
					}
					Rbuf = null;
					if (!StdClass.SGRead(ref Rbuf, 0, true))
					{
						WR_Doing = false;
						return false;
					}
					if (Rbuf.IndexOf("OK") < 0)
					{
						WR_Doing = false;
						return false;
					}
					WR_Stp = true;
				}


			
				if (!StdClass.SGWrite(StdClass.SGobj.StatusQ() + StdClass.Comm_Delimiter))
				{
					WR_Doing = false;
					return false;
				}

				Rbuf = null;
				if (!StdClass.SGRead(ref Rbuf, 0, true))
				{
					WR_Doing = false;
					return false;
				}

				if (Rbuf != "")
				{

					cpos = StdClass.SGobj.Get_Coordinate_Value(Rbuf, 1);    // x座標取得
					StdClass.AxisCpos = double.Parse(cpos);  // 現在座標

					// 画面を使っているときのみ往復する
					if (AxisCtl_Flg)
					{
						Disp_Cpos();
					}

					// The second status character decides completion: "K", "L", "M", "W", digits 1
					// to 9 and "A" to "E" all end the wait with true. Any other character keeps
					// polling until StpTimOut expires.
					string Rbuf2 = StdClass.SGobj.Get_Stage_Status(Rbuf, 2, 1);
					string Stb2 = Rbuf2.ToUpper();
					if (Stb2 == "K")
					{
						WR_Doing = false;
						return true;
					}
					else if ((Stb2 == "L") || (Stb2 == "M") || (Stb2 == "W"))
					{
						WR_Doing = false;
						return true;
					}
					else if ((Stb2 == "1") || (Stb2 == "2") || (Stb2 == "3") || (Stb2 == "4") || (Stb2 == "5") || (Stb2 == "6") || (Stb2 == "7") || (Stb2 == "8") || (Stb2 == "9"))
					{
						WR_Doing = false;
						return true;
					}
					else if ((Stb2 == "A") || (Stb2 == "B") || (Stb2 == "C") || (Stb2 == "D") || (Stb2 == "E"))
					{
						WR_Doing = false;
						return true;
					}
				}
				//タイムアウトの判定    StpTimOut=0でスルー
				if (StpTimOut != 0)
				{
					DateTime currentTimer = DateTime.Now;
					if (currentTimer > sTimerCmd)
					{
						break;
					}
				}

			} 
			if (StdClass.Language)
			{
				MessageBox.Show("停止確認タイムアウト(" + StpTimOut.ToString() + "秒)", "タイムアウト", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
			}
			else
			{
				MessageBox.Show("Timeout by stoppage confirmation.(" + StpTimOut.ToString() + "second)", "Timeout", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
			}

			WR_Doing = false;
			return false;
		}

		// 座標数値表示
		private static void Disp_Cpos()
		{
			// When OpenClose is 1, the raw position is divided by 10e4 (100000), so 250000 shows
			// as 2.5. Otherwise the position is truncated to int and converted by
			// StdClass.ConvPulseToUnit.
			if (StdClass.OpenClose == 1)
			{
				LabelPosition0.Text = (StdClass.AxisCpos / 10e4).ToString();
			}
			else
			{
				LabelPosition0.Text = (StdClass.ConvPulseToUnit((int)StdClass.AxisCpos)).ToString();
			}
		}

		/// <summary>
		/// Sends the speed command for axis 1 and succeeds only if the reply contains "OK". Act_Flg
		/// is cleared on every path, although this method never takes it.
		/// </summary>
		public static bool std_SetSpeed(int S1, int F1, int R1)
		{
			if (!StdClass.SGWrite(StdClass.SGobj.Speed(1, S1, F1, R1) + StdClass.Comm_Delimiter))
			{
				Act_Flg = false;
				return false;
			}

			string Rbuf = "";

			if (!StdClass.SGRead(ref Rbuf, 0))
			{
				Act_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0)
			{
				Act_Flg = false;
				return false;
			}
			Act_Flg = false;
			return true;
		}

		//排他用
		public static bool Check_2Act()
		{
			// Test-and-set: when the guard is held it returns false and changes nothing; otherwise
			// it takes the guard and returns true.
			if (Act_Flg)
			{
				return false;
			}
			else
			{
				Act_Flg = true;
			}
			return true;
		}

		public static bool GetMemorySwitch()
		{
			// A busy guard returns true without reading, so a skipped read looks the same as a
			// successful one.
			if (!Check_2Act())
			{
				return true ;
			}

			// 送信
			if (!StdClass.SGWrite("F:MU" + StdClass.Comm_Delimiter))
			{
				Act_Flg = false;
				return false;
			}

			string Ch_WorkDelimiter = StdClass.Comm_Delimiter;
			// The reply ends with character 26 before the usual delimiter, so the read delimiter
			// is widened for this one read and restored before the result is checked.
			StdClass.Comm_Delimiter = '\x1A' + StdClass.Comm_Delimiter;
			string Rbuf = null;
			bool ReadOk = StdClass.SGRead(ref Rbuf, 0);
			StdClass.Comm_Delimiter = Ch_WorkDelimiter;
			if (!ReadOk)
			{
				Act_Flg = false;
				return false;
			}

			// dataのみ取得
			string MSd = "";
			MSd = DelGarbageMemory(Rbuf);

			if (!Set_MS_Data(MSd))
			{
				Act_Flg = false;
				return false;
			}
			Act_Flg = false;
			return true;

		}
		
		public static bool SetMemorySwitch()
		{
			// 元に戻すデリミタ
			string WorkDeli = "";
			string Rbuf = "";
			string Rbuf2 = "";
			WorkDeli = StdClass.Comm_Delimiter;

			if (!Check_2Act()) {
				return true;
			}

			const string MS_Download = "Download Memory Switch Data";
			const string MS_Finish = "Memory Switch Data have been stored completely";

			// コマンド送信　ダウンロード要求
			if (!StdClass.SGWrite("F:MD" + StdClass.Comm_Delimiter))
			{
				Act_Flg = false;
				return false;
			}


			// コマンド受信　ダウンロード要求
			if (!StdClass.SGRead(ref Rbuf, 0))
			{
				Act_Flg = false;
				return false;
			}


			// The controller must answer the download request with this prompt text before any
			// data is sent.
			if (Rbuf.IndexOf(MS_Download) == -1)
			{
				Act_Flg = false;
				return false;
			}
			
			// データを全部送信
			int i = 1;
			// Values are packed comma-separated from slot 1, and a chunk is sent once its length
			// passes 80 characters or slot 30 is added. With six-character items such as "12345,",
			// a chunk closes after 14 values at 84 characters.
			for(; i <= MSNEWGIP101;){
				Rbuf = "";
				while (true)
				{
					// GIP-101は","区切り
					Rbuf = Rbuf + MS_Data[i];
					if (i != MSNEWGIP101)
					{
						Rbuf = Rbuf + ",";
					}
					i = i + 1;
					if (i <= MSNEWGIP101 && Rbuf.Length <= 80)
					{
						continue;
					}
					break;
				}

				// 最終送信
				if (i > MSNEWGIP101)
				{
					// Only the last chunk gets the character 26 terminator, and the delimiter is
					// emptied for that write. The delimiter is restored after the loop or on a
					// failed write.
					Rbuf = Rbuf + '\x1A';
					StdClass.Comm_Delimiter = "";
				}

				// 送信
				if (!StdClass.SGWrite(Rbuf))
				{
					StdClass.Comm_Delimiter = WorkDeli;
					Act_Flg = false;
					return false;
				}

			}

			// デリミタ復帰
			StdClass.Comm_Delimiter = WorkDeli;

			DateTime sTimer;
			// 1秒待機
			sTimer = DateTime.Now;
			DateTime sTimerCmd = sTimer.AddSeconds(1);

			// Busy-waits one second without pumping messages before the confirmation is read.
			while (DateTime.Now < sTimerCmd)
			{
			}

			Application.DoEvents();

			
			// 受信
			if (!StdClass.SGRead(ref Rbuf, 0))
			{
				Act_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf(MS_Finish) == -1)
			{
				// When the confirmation text is missing, one further reply is read and the method
				// returns false whatever that reply contains.
				Rbuf2 = "";

				// 受信
				if (!StdClass.SGRead(ref Rbuf2, 0))
				{
					Act_Flg = false;
					return false;
				}
				Act_Flg = false;
				return false;
			}
			Act_Flg = false;
			return true;
		}
		public static bool Set_MS_Data(string MSd)
		{
			// データ分の文字列を取得(31個分のデータがあるか
			int LNum = MSd.Length;
			if (LNum < 0) {
				return false;
			}

			// Chr(26) を検索
			int i = MSd.IndexOf('\x1A');
			string Marr;
			// INDEXが-1の場合はCHR(26)を含まない
			if (i == -1)
			{
				Marr = MSd;
			}
			else
			{
				Marr = MSd.Substring(0,i);
			}

			// Anything from the first character 26 onward has already been cut off.
			string[] WkMS_Data = Marr.Split( ',');

			for (i = 0; i <= WkMS_Data.GetUpperBound(0); i++)
			{
				// Field k goes to slot k+1, and fields past the thirtieth are dropped. For
				// example, "5,,7" sets slots 1 to 3 to 5, 0 and 7 and leaves the other slots
				// unchanged. A non-numeric field makes int.Parse throw.
				if (i + 1 > MS_Data.GetUpperBound(0))
				{
					break;
				}

				if (WkMS_Data[i] == "")
				{
					MS_Data[i + 1] = 0;
				}
				else
				{
					MS_Data[i + 1] = int.Parse(WkMS_Data[i]);
				}
			}

			return true;
		}

		public static int ReadMemorySwitch(int Index)
		{
			// Out-of-range indexes, including 0, read as 0 here and are ignored by
			// WriteMemorySwitch.
			if (Index < 1 || Index > MSNEWGIP101) {
				return 0;
			}

			return MS_Data[Index];
		}

		public static void WriteMemorySwitch(int Index, int vNewValue)
		{
			if (Index < 1 || Index > MSNEWGIP101) {
				return;
			}
			MS_Data[Index] = vNewValue;
		}

		public static string DelGarbageMemory(string Buf)
		{
			int i;
			int LNum = Buf.Length;
			string tmpChr;
			char tmpCh;
			int tmpN;
			string Handan2 = "";
			
			for (i = 1; i <= LNum; i++)
			{
				tmpChr = Buf.Substring(i-1, 1);
				tmpCh = Convert.ToChar(tmpChr);
				tmpN = Convert.ToInt32(tmpCh);
				// Keeps character 26 and codes 32 to 126, so control characters such as carriage
				// return and line feed are dropped.
				if (tmpN == 26)
				{
					Handan2 = Handan2 + tmpCh;
				}
				else if (tmpN >= 32 && tmpN <= 126)
				{
					Handan2 = Handan2 + tmpCh;
				}
		    }
			return Handan2;

		}
        
    }

}
