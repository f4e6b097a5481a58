/*
 * Static shared state and helpers for a serial-port stage controller demo: communication settings,
 * stage type codes and the selected stage's parameters all live in public static fields that other
 * code reads and writes. SetStageDetail fills StageStr, FullStep and several flags from StageType.
 * CalcMovePerPulse then derives MovePerPulse from FullStep and UnitDivide, and the unit/pulse
 * converters use that value, so these calls should run in that order. SGOpen, SGClose, SGWrite and
 * SGRead work on SerialPort1, which must be assigned first; on failure each shows a message box in
 * Japanese or English, chosen by Language, and returns false. The parsing helpers pull fixed-width
 * fields out of a status reply whose layout depends on the axis count.
 */
using System;
using System.IO.Ports;
using System.Windows.Forms;

namespace GIP101Sample
{
	public static class StdClass
	{

		/* Controller number of the New GIP-101, as the launcher passes it in /MID= */
		public const int mNEWGIP101 = 38;
	
		/* Stage Type defines */
		public const int stNONE = 0;
		public const int stSGSP15 = 1;
		public const int stSGSP26 = 2;
		public const int stSGSP40ZF = 3;
		public const int stSGSP60ZF = 4;
		public const int stSGSP80ZF = 5;
		public const int stSGSP40YAW = 6;
		public const int stSGSPACT = 7;
		public const int stTSDM = 8;
		public const int stTAMM = 9;
		public const int stSGSP33 = 10;
		public const int stSGSP80YAW = 11;
		public const int stSGSP46 = 12;
		public const int stSGSP65 = 13;
		public const int stKST50 = 14;
		public const int stKST200 = 15;
		public const int stKSTYAW = 16;
		public const int stTSDMGS = 17;
		public const int stSGSPGS = 18;
		public const int stKSTGS50 = 19;
		public const int stKSTGS200 = 20;
		public const int stHPS = 21;
		public const int stHDS = 22;
		public const int stOSMS33 = 23;
		public const int stKLSA100 = 24;
		public const int stKLSA200 = 25;
		public const int stOSMSCS20 = 26;
		public const int stOSMSCS26 = 27;
		public const int stOSMSCS33 = 28;
		/// <summary>
		/// Codes from 90 up, like stHDS and the default case, set PulseType to 1 in SetStageDetail,
		/// which makes CalcMovePerPulse leave MovePerPulse untouched.
		/// </summary>
		public const int stGOHTM = 90;
		public const int stSFS = 91;
		public const int stPKA = 92;
		public const int stSOM = 93;
		public const int stOTHER = 94;

		/* Set Serial Port Setting */
		/* ユーザー様の通信ポートを設定してください。                */
		/* デモ用ですので、ユーザー様の環境にあわせて設定して下さい。*/
		public static SerialPort SerialPort1;

		/* darklight sheet mode*/
		/* 暗チェック表用に測定モード（暗 or 明／ディレイ）を追加 */
		public static bool ValteFenMode = false;

		/* Communication Parameters */
		public static int Comm_BaudRate;
		public static int Comm_DataBits;
		public static Parity Comm_Parity;
		public static StopBits Comm_StopBits;
		public static Handshake Comm_Flow64;
		public static int Comm_Port;
		/// <summary>
		/// SGRead ends a read once the accumulated text contains this string; an empty string turns
		/// that check off.
		/// </summary>
		public static string Comm_Delimiter;
		/// <summary>
		/// Whole seconds counted from the start of each SGRead call; zero turns the timeout check
		/// off.
		/// </summary>
		public static int Comm_Timeout;

		public static bool std_IsTestable;

		/* Controller */
		public static int Controller;

		/* ACK Numbers */
		public static bool Mode_ACK;

		/* adding for GIP-101/MONO */
		public static int AxesNo;
		public static string ControllerStr;
		public static int StageType;
		public static string StageStr;
		public static int PulseType;
		public static int UnitDivide;
		public static double MovePerPulse;
		/// <summary>
		/// SetStageDetail only ever sets this to 1, for the GS and CS entries; other stage types
		/// keep whatever value it already had. A value of 0 makes the converters pass numbers
		/// through as pulses.
		/// </summary>
		public static int UnitType;		/* mm or pulse */
		public static string UnitStr;
		public static double FullStep;
		/// <summary>
		/// Reset to 0 at the start of SetStageDetail and set to 1 only for the GS and CS entries.
		/// </summary>
		public static int OpenClose;	/* For GS and related stages */
		public static double AxisCpos;

		public static NEWGIP101 SGobj;
		/// <summary>
		/// True selects the Japanese message and label texts, false the English ones.
		/// </summary>
		public static bool Language = true;
		/// <summary>
		/// Scratch text shared by every error path, filled just before each message box is shown.
		/// </summary>
		static string ErrMsg;
        static string ErrTitle;

		/**
		 * Set Stage Parameter
		 */
		public static void SetStageDetail() {

			// This reset comes before the switch so that only the GS and CS cases leave it at 1.
			// PulseType, UnitType and UnitStr get no such reset.
			OpenClose = 0;
			// Each case sets a display label and the FullStep value that CalcMovePerPulse later
			// divides by UnitDivide.
			switch (StageType) {
				case stNONE:
					StageStr = "";
					FullStep = 0.002;
					break;
				case stSGSP15:
					StageStr = "OSMS(SGSP)15/20 Series";
					FullStep = 0.002;
					break;
				case stSGSP26:
					StageStr = "OSMS(SGSP)26 Series";
					FullStep = 0.004;
					break;
				case stSGSP40ZF:
					StageStr = "OSMS(SGSP)40-5ZF";
					FullStep = 0.001;
					break;
				case stSGSP60ZF:
					StageStr = "OSMS(SGSP)60-ZF Series";
					FullStep = 0.002;
					break;
				case stSGSP80ZF:
					StageStr = "OSMS(SGSP)80-20ZF";
					FullStep = 0.0002;
					break;
				case stSGSP40YAW:
					StageStr = "SGSP-40/60YAW Series";
					FullStep = 0.005;
				break;
				case stSGSPACT:
					StageStr = "SGSP-ACT-B0 Series";
					FullStep = 0.001;
					break;
				case stTSDM:
					StageStr = "TSDM Series";
					FullStep = 0.001;
					break;
				case stTAMM:
					StageStr = "TAMM Series";
					FullStep = 0.002;
					break;
				case stSGSP33:
					StageStr = "SGSP33 Series";
					FullStep = 0.012;
					break;
				case stSGSP80YAW:
					StageStr = "SGSP80/120/160YAW Series";
					FullStep = 0.005;
					break;
				case stSGSP46:
					StageStr = "SGSP46 Series";
					FullStep = 0.02;
					break;
				case stSGSP65:
					StageStr = "SGSP65 Series";
					FullStep = 0.05;
					break;
				case stKST50:
					StageStr = "KST-50/100 Series";
					FullStep = 0.002;
					break;
				case stKST200:
					StageStr = "KST-200 Series";
					FullStep = 0.004;
					break;
				case stKSTYAW:
					StageStr = "KST-YAW Series";
					FullStep = 0.005;
					break;
				case stTSDMGS:
					StageStr = "TSDM(GS) Series";
					FullStep = 0.001;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stSGSPGS:
					StageStr = "SGSP(GS) Series";
					FullStep = 0.004;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stKSTGS50:
					StageStr = "KST(GS)-50/100 Series";
					FullStep = 0.002;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stKSTGS200:
					StageStr = "KST(GS)-200 Series";
					FullStep = 0.004;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stGOHTM:
					StageStr = "GOHTM Series";
					FullStep = 0.00217;
					PulseType = 1;
					break;
				case stSFS:
					StageStr = "SFS Series";
					FullStep = 1.0E-6;
					PulseType = 1;
					break;
				case stPKA:
					StageStr = "PKA Series";
					FullStep = 1.0E-6;
					PulseType = 1;
					break;
				case stSOM:
					StageStr = "SOM Series";
					FullStep = 0.001;
					PulseType = 1;
					break;
				case stHPS:
					StageStr = "HPS Series";
					FullStep = 0.002;
					break;
				case stHDS:
					StageStr = "HDS Series";
					FullStep = 0.00053;
					PulseType = 1;
					break;
				case stOSMS33:
					StageStr = "OSMS33 Series";
					FullStep = 0.02;
					break;
				case stKLSA100:
					StageStr = "KLSA/KLSS-100 Series";
					FullStep = 0.004;
					break;
				case stKLSA200:
					StageStr = "KLSA/KLSS-200 Series";
					FullStep = 0.010;
					break;
				case stOSMSCS20:
					StageStr = "OSMS(CS)20 Series";
					FullStep = 0.002;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stOSMSCS26:
					StageStr = "OSMS(CS)26 Series";
					FullStep = 0.004;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stOSMSCS33:
					StageStr = "OSMS(CS)33 Series";
					FullStep = 0.02;
					UnitType = 1;
					UnitStr = "mm";
					OpenClose = 1;
					break;
				case stOTHER:
					if (Language) {
						StageStr = "その他";
					} else {
						StageStr = "Other";
					}
					FullStep = 0.002;
					PulseType = 1;
					break;
				// Unknown codes get an empty label, FullStep 0.002 and PulseType 1, so
				// CalcMovePerPulse then skips them.
				default:
					StageStr = "";
					FullStep = 0.002;
					PulseType = 1;
					break;
			}
		}
		
		/**
		 * 通信ライブラリ関連の関数
		 */

		/**
		 * 通信ポートオープン
		 */
		public static bool SGOpen() {
			// Any exception from Open, including a null SerialPort1, ends in the message box and a
			// false result.
			try {
				/* If Serial Port is already open, */
				if (SerialPort1.IsOpen) {
				} else {
					// Opens only when the port is closed, so a second call returns true without
					// reopening.
					SerialPort1.Open();
				}
				return(true);
			}
			catch(Exception) {
			    if (Language) {
                    ErrMsg = "デバイスOPEN時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
				}else{
				    ErrMsg = "Error occurred at the time of the device open.";
                    ErrTitle = "Communication Error";
				}
				// The modal box blocks the calling thread until the user dismisses it.
				MessageBox.Show(ErrMsg,ErrTitle,MessageBoxButtons.OK,MessageBoxIcon.Hand);
				return false;
			}
		}

		/**
		 * COMポートクローズ
		 */
		public static bool SGClose() {
			// Closing an already closed port does nothing and still counts as success.
			try {
				/* When Serial Port is already open, */
				if(SerialPort1.IsOpen) {
					SerialPort1.Close();
				}
				return(true);
			}
			catch(Exception) {
			    if (Language) {
                    ErrMsg = "デバイスCLOSE時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
				}else{
				    ErrMsg = "Error occurred at the time of the device close.";
                    ErrTitle = "Communication Error";
				}
				MessageBox.Show(ErrMsg,ErrTitle,MessageBoxButtons.OK,MessageBoxIcon.Hand);
				return false;
			}
		}

		/**
		 * 送信処理(文字列指定)
		 * 入力パラメータ : 
		 * [in]Wcmd		送信文字列
		 */
		public static bool SGWrite(string Wcmd) {
			try {
				// When the CtlClass flag is set, a low CTS line is reported as a send error and
				// nothing is written.
				if (CtlClass.CtsHoldingChkFlg) {
					if (SerialPort1.CtsHolding == false) {
						if (Language) {
							ErrMsg = "送信時にエラーが発生しました。";
							ErrTitle = "通信エラー";
						} else {
							ErrMsg = "Error occurred at the time of the transmission.";
							ErrTitle = "Communication Error";
						}

						MessageBox.Show(ErrMsg,ErrTitle,MessageBoxButtons.OK,MessageBoxIcon.Hand);
						return false;
					}
				}

				// The string is sent exactly as given; no delimiter is appended, so the caller
				// must include any terminator.
				SerialPort1.Write(Wcmd);
				return (true);
			}
			catch(Exception) {
			    if (Language) {
                    ErrMsg = "送信時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
				}else{
				    ErrMsg = "Error occurred at the time of the transmission.";
                    ErrTitle = "Communication Error";
				}
				MessageBox.Show(ErrMsg,ErrTitle,MessageBoxButtons.OK,MessageBoxIcon.Hand);
				return false;
			}
		}

		/**
		 * 受信処理(Byte指定)
		 * 入力パラメータ : 
		 * [out]Rcmd	受信バッファ
		 * [in]Rnum		受信バイト数(0≡不定)
		 * DEFAULT 0
		 */
		/* 呼び出し側(フォーム側) でエラー処理する */
		public static bool SGRead(ref string Rcmd,int Rnum = 0,bool tmmsg = true) {
			// Polls the port in a tight loop, appending text until the delimiter appears or Rnum
			// characters have arrived; either ends with true. If the timeout passes first, it
			// returns false with the partial text. When the delimiter is empty, Rnum is 0 and
			// Comm_Timeout is 0, none of these exit conditions can be met.
			string str;
			string tempstr;
			bool loop;

			/* From Receive */
			try {
				str = string.Empty;
				DateTime start_time = System.DateTime.Now;
				DateTime now_time;
				// Example: with Comm_Timeout 5, the read fails on the first check that runs more
				// than 5 s after the call began.
				DateTime timeout_time = start_time.AddSeconds(Comm_Timeout);
				loop = true;
				do {
					if (loop == false) {
						break;
					}

					tempstr = "";
					// ReadExisting returns whatever is buffered, possibly nothing, without
					// waiting, so the loop spins rather than sleeps.
					tempstr = SerialPort1.ReadExisting();
					if (tempstr != "") {
						str = str + tempstr;
						tempstr = "";
					}

					/* When there are delimiters */
					if (Comm_Delimiter != "") {
						// The search covers the whole accumulated text, so a delimiter split
						// across two reads is still found. Rcmd keeps the delimiter and anything
						// received after it.
						if (str.IndexOf(Comm_Delimiter) >=0) {
							Rcmd = str;
							loop = false;
						}
					}

					/* With the specified number of bytes */
					if (Rnum != 0) {
						// Example: with Rnum 10, the loop stops once 10 or more characters have
						// arrived, and any extra characters stay in Rcmd.
						if (str.Length >= Rnum) {
							Rcmd = str;
							loop = false;
						}
					}

					/* Timeout Check */
					if (Comm_Timeout != 0) {
						now_time = System.DateTime.Now;
						if (now_time > timeout_time) {
							// Passing tmmsg false lets a caller poll without a dialog on timeout.
							if (tmmsg) {
								if (Language) {
									ErrMsg = "通信タイムアウトです。";
									ErrTitle = "タイムアウト";
								} else {
									ErrMsg = "Communication is timeout.";
									ErrTitle = "Timeout";
								}
								MessageBox.Show(ErrMsg,ErrTitle,MessageBoxButtons.OK,MessageBoxIcon.Exclamation);
							}
							Rcmd = str;
							return(false);
						}
					}
				} while (loop);

				return(true);
			}
			catch (Exception) {
			    // On an exception Rcmd keeps whatever value it held before.
			    if (Language) {
                    ErrMsg = "受信時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
				}else{
				    ErrMsg = "Error occurred at the time of the reception.";
                    ErrTitle = "Communication Error";
				}
				MessageBox.Show(ErrMsg,ErrTitle,MessageBoxButtons.OK,MessageBoxIcon.Hand);
				return false;
			}
		}

		/// <summary>
		/// Zero counts as positive and yields "+".
		/// </summary>
		public static string GetAxisDir(int Value) {
			/* For the SGSP33 or later. */
			if (Value < 0) {
				return("-");
			} else {
				return("+");
			}
		}

		public static string GetAxisDir2(bool Value) {
			if (Value==false) {
				return ("-");
			} else {
				return ("+");
			}
		}

		/// <summary>
		/// Each axis has an 11-character block whose first 10 characters hold the coordinate,
		/// starting at 1-based positions 1, 12, 23 and 34. Spaces are stripped, so "    -12345"
		/// becomes "-12345". A reply shorter than Get_Qlen requires gives "0", and any Axis other
		/// than 2 to 4 reads X.
		/// </summary>
		public static string inGet_Coordinate_Value (string Qstatus,int AxesNum,int Axis) {
			int pos;
			int sup_length;
			string sub_str;
			string Value;

			sup_length = Get_Qlen(AxesNum);
			if (Qstatus.Length < sup_length) {
				return ("0");
			}

			switch (Axis) {
				case 4:		/* Axis-U */
					pos = 34;
					break;
				case 3:		/* Axis-Z */
					pos = 23;
					break;
				case 2:		/* Axis-Y */
					pos = 12;
					break;
				default:		/* Axis-X */
					pos = 1;
					break;
			}

			sub_str = Qstatus.Substring((pos - 1), 10);
			Value = sub_str.Replace(" ", "");
			return Value;
		}

		/// <summary>
		/// Returns one of three single-character flags placed just after the last axis block, at
		/// odd offsets. Example: AxesNum 2 reads positions 23, 25 or 27 for ACKNumber 1, 2 or
		/// anything else. Position 23 is also where inGet_Coordinate_Value starts Z, so the layout
		/// depends on the axis count.
		/// </summary>
		public static string inGet_Stage_Status(string Qstatus, int AxesNum, int ACKNumber) {
			int pos;
			int sup_length;

			sup_length = Get_Qlen(AxesNum);
			if (Qstatus.Length < sup_length) {
				return ("0");
			}

			switch (AxesNum) {
				case 4:
					switch (ACKNumber) {
						case 1:
							pos = 45;
							break;
						case 2:
							pos = 47;
							break;
						default:
							pos = 49;
							break;
					}
					break;
				case 3:
					switch (ACKNumber) {
						case 1:
							pos = 34;
							break;
						case 2:
							pos = 36;
							break;
						default:
							pos = 38;
							break;
					}
					break;
				case 2:
					switch (ACKNumber) {
						case 1:
							pos = 23;
							break;
						case 2:
							pos = 25;
							break;
						default:
							pos = 27;
							break;
					}
					break;
				default:
					switch (ACKNumber) {
						case 1:
							pos = 12;
							break;
						case 2:
							pos = 14;
							break;
						default:
							pos = 16;
							break;
					}
					break;
			}

			return (Qstatus.Substring((pos - 1), 1));
		}


		/* Qstatusの文字数を算出 */
		private static int Get_Qlen(int AxesNum) {
			int sup_length;

			switch (AxesNum) {
				case 4:
					sup_length = 49;
					break;
				case 3:
					sup_length = 38;
					break;
				case 2:
					sup_length = 27;
					break;
				case 1:
					sup_length = 16;
					break;
				default:
					sup_length = 0;
					break;
			}
			return (sup_length);
		}

		/// <summary>
		/// Sets MovePerPulse to FullStep / UnitDivide. Example: FullStep 0.002 with UnitDivide 20
		/// gives 0.0001. A UnitDivide of 0 gives 1.
		/// </summary>
		public static void CalcMovePerPulse() {
			decimal full_step;
			decimal divide;
			decimal result;
			
			if (PulseType == 1) {
				return;
			}
			
			if (UnitDivide != 0) {
				divide = UnitDivide;
			} else {
				MovePerPulse = 1;
				return;
			}
			
			// The division is done in decimal so that values such as 0.002 / 20 come out as
			// exactly 0.0001.
			full_step = (decimal) FullStep;
			result = full_step / divide;
			
			MovePerPulse = (double)result;
		}

		/* ユーザー指定の分解能より、Pulse値を算出 */
		public static int ConvUnitToPulse(double OrgVal) {
			// For pulse units the cast truncates toward zero, so 12.7 becomes 12, unlike the
			// rounding used below.
			if (UnitType == 0) {
				return ((int)OrgVal);
			}
			
			int convVal;
			decimal per_pulse;
			decimal OrgVal_dec;
			decimal result;
			
			// Returning 0 here avoids a decimal division by zero, which would throw.
			if (MovePerPulse != 0) {
				per_pulse = (decimal)MovePerPulse;
			} else {
				return 0;
			}
			
			OrgVal_dec = (decimal)OrgVal;
			result = OrgVal_dec / per_pulse;
			// Example: OrgVal 1.00005 with MovePerPulse 0.0001 gives 10000.5, which rounds away
			// from zero to 10001. A quotient outside the int range throws OverflowException.
			convVal = (int)(Math.Round(result, MidpointRounding.AwayFromZero));
			
			return(convVal);
		}

		/// <summary>
		/// Same conversion as ConvUnitToPulse, but it ignores UnitType and always divides by
		/// MovePerPulse.
		/// </summary>
		public static int ConvUnitToPulse_2(double OrgVal) {
			int convVal;
			decimal per_pulse;
			decimal OrgVal_dec;
			decimal result;
			
			if (MovePerPulse != 0) {
				per_pulse = (decimal)MovePerPulse;
			} else {
				return 0;
			}
			
			OrgVal_dec = (decimal)OrgVal;
			result = OrgVal_dec / per_pulse;
			convVal = (int)(Math.Round(result, MidpointRounding.AwayFromZero));
			
			return(convVal);
		}

		/// <summary>
		/// Inverse of ConvUnitToPulse: 10001 pulses × 0.0001 gives 1.0001. A MovePerPulse of 0
		/// simply yields 0.
		/// </summary>
		public static double ConvPulseToUnit(int Pulse) {
			if (UnitType == 0) {
				return (Pulse);
			}
			
			double convVal;
			decimal per_pulse;
			decimal pulse_dec;
			decimal result;
			
			pulse_dec = Pulse;
			per_pulse = (decimal)MovePerPulse;
			result = pulse_dec * per_pulse;
			convVal = (double)result;
			return(convVal);
		}

	}
}
