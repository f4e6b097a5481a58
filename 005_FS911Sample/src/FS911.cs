/*
 * Builds the text commands for a two-axis stage controller; every public method only returns a
 * string and sends nothing itself. Axis arguments are checked against the literal range 1 to 2,
 * with 0 and sometimes 99 mapped to special forms, and any other axis yields an empty string. Unit
 * codes from UnitKind pick a one-letter unit marker. SGRS232C supplies the direction text for
 * moves and jogs and parses status replies. The only instance state is the mark-type field, which
 * none of the command methods read.
 */
using System;
using System.Globalization;
namespace FS_911Sample
{
	public class FS911
	{
		// FS-911 定義
		public const int MaxAxis = 2; // 2軸

		// コントロール
		private int MarkKind;
		// 標線種別
		
		public FS911()
		{
			// The value is only stored here and returned through MarkType; nothing else in this
			// class uses it.
			MarkKind = 38;
		}

		/// <summary>
		/// Plain read and write access to MarkKind with no range check, so any int is accepted.
		/// </summary>
		public int MarkType
		{
			get
			{
				return MarkKind;
			}
			set
			{
				MarkKind = value;
			}
		}

		public string ReturnOrigin(int Axis)
		{
			// Axis 0 gives the "W" form "H:W", axes 1 and 2 give "H:1" or "H:2", and anything
			// else, negatives included, gives "".
			if (Axis == 0)
			{
				return "H:W";
			}
			else if (Axis >= 1 && Axis <= 2)
			{
				return "H:" + Axis.ToString();
			}
			else
			{
				return "";
			}
		}

		public string MoveRelativity(int Unit, int Axis, double Value1)
		{
			// Example: micrometer unit, Axis 2 and Value1 -12.5 give "M:2", then
			// GetAxisDir1(-12.5), then "U12.5". The magnitude is always written positive, so the
			// direction reaches the command only through the helper's text. An unknown unit or an
			// axis outside 1 to 2 returns "".
			if (Axis >= 1 && Axis <= 2)
			{
				if (Unit == (int) UnitKind.UnitPulse)
				{
					// ToString() uses the invariant culture, so a fractional value such as 2.5
					// is written as "2.5" whatever the machine's regional settings are.
					return "M:" + Axis + SGRS232C.GetAxisDir1(Value1) + "P" + Math.Abs(Value1).ToString(CultureInfo.InvariantCulture);
				}
				else if (Unit == (int) UnitKind.UnitNanometer)
				{
					return "M:" + Axis + SGRS232C.GetAxisDir1(Value1) + "N" + Math.Abs(Value1).ToString(CultureInfo.InvariantCulture);
				}
				else if (Unit == (int) UnitKind.UnitMicrometer)
				{
					return "M:" + Axis + SGRS232C.GetAxisDir1(Value1) + "U" + Math.Abs(Value1).ToString(CultureInfo.InvariantCulture);
				}
				else if (Unit == (int) UnitKind.UnitMillimeter)
				{
					return "M:" + Axis + SGRS232C.GetAxisDir1(Value1) + "M" + Math.Abs(Value1).ToString(CultureInfo.InvariantCulture);
				}
				else if (Unit == (int) UnitKind.UnitDegree)
				{
					return "M:" + Axis + SGRS232C.GetAxisDir1(Value1) + "D" + Math.Abs(Value1).ToString(CultureInfo.InvariantCulture);
				}
				else
				{
					return "";
				}
			}
			else
			{
				return "";
			}
		}

		public string MoveAbsolutely(int Unit, int Axis, int Value1)
		{
			// Same layout as MoveRelativity but with prefix "A:", an int value written with plain
			// ToString, and the direction from GetAxisDir. Math.Abs throws OverflowException for
			// int.MinValue, so that value raises an exception instead of producing a command.
			if (Axis >= 1 && Axis <= 2)
			{
				if (Unit == (int) UnitKind.UnitPulse)
				{
					return "A:" + Axis + SGRS232C.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
				}
				else if (Unit == (int) UnitKind.UnitNanometer)
				{
					return "A:" + Axis + SGRS232C.GetAxisDir(Value1) + "N" + Math.Abs(Value1).ToString();
				}
				else if (Unit == (int) UnitKind.UnitMicrometer)
				{
					return "A:" + Axis + SGRS232C.GetAxisDir(Value1) + "U" + Math.Abs(Value1).ToString();
				}
				else if (Unit == (int) UnitKind.UnitMillimeter)
				{
					return "A:" + Axis + SGRS232C.GetAxisDir(Value1) + "M" + Math.Abs(Value1).ToString();
				}
				else if (Unit == (int) UnitKind.UnitDegree)
				{
					return "A:" + Axis + SGRS232C.GetAxisDir(Value1) + "D" + Math.Abs(Value1).ToString();
				}
				else
				{
					return "";
				}
			}
			else
			{
				return "";
			}
		}

        public string Jog(int Axis, bool Dir, bool Speed)
        {
            // Speed true selects the "H" ending and false selects "8". Axis 0 gives "JY:W " plus
            // the GetAxisDir2 text plus a space before the ending. Axis 1 or 2 puts no space
            // before it, for example "JY:1 " plus the direction text plus "H". Other axes give "".
            if (Speed == true)
            {
                if (Axis == 0)
                {
                    return "JY:W " + SGRS232C.GetAxisDir2(Dir) + " H";
                }
                else if (Axis >= 1 && Axis <= 2)
                {
                    return "JY:" + Axis + " " + SGRS232C.GetAxisDir2(Dir) + "H";
                }
                else
                {
                    return "";
                }
            }
            else
            {
                if (Axis == 0)
                {
                    return "JY:W " + SGRS232C.GetAxisDir2(Dir) + " 8";
                }
                else if (Axis >= 1 && Axis <= 2)
                {
                    return "JY:" + Axis + " " + SGRS232C.GetAxisDir2(Dir) + "8";
                }
                else
                {
                    return "";
                }
            }
        }

		public string Go()
		{
			return "G";
		}

		public string ReturnLogicalOrigin(int Axis)
		{
			// Unlike ReturnOrigin, axis 0 here produces "Z:1", the same text as axis 1, rather
			// than a "W" form.
			if (Axis == 0)
			{
				return "Z:1";
			}
			else if ((Axis >= 1 && Axis <= 2))
			{
				return "Z:" + Axis.ToString();
			}
			else
			{
				return "";
			}
		}

		public string SetZeroLogicalOrigin(int Axis)
		{
			// Axis 0 again produces "R:1", identical to the command for axis 1.
			if (Axis == 0)
			{
				return "R:1";
			}
			else if (Axis >= 1 && Axis <= 2)
			{
				return "R:" + Axis.ToString();
			}
			else
			{
				return "";
			}
		}

        /// <summary>
        /// 位置移動
        /// </summary>
        /// <param name="BNo">位置番号</param>
        /// <returns></returns>
        public string MovePosition(int BNo)
        {
            // Position number 0 is sent as position 1, numbers 1 to 5 as themselves, and anything
            // outside 0 to 5 gives "".
            if (BNo == 0)
            {
                return "B:1";
            }
            else if (BNo >= 1 && BNo <= 5)
            {
                return "B:" + BNo.ToString();
            }
            else
            {
                return "";
            }
        }
        
        /// <summary>
        /// 非常停止
        /// </summary>
        /// <returns></returns>
		public string StopStageEmergency()
		{
			return "L:E";
		}
    
        /// <summary>
        /// 非常解除
        /// </summary>
        /// <returns></returns>
		public string ReleaseStageEmergency()
		{
			return "BEC:";
		}
    
        /// <summary>
        /// ステージ停止
        /// </summary>
        /// <param name="Axis"></param>
        /// <returns></returns>
        public string StopStage(int Axis)
        {
            // Axis 0 stops as axis 1 ("L:1"), the special value 99 gives the bare "L:" with no
            // axis, 1 or 2 give "L:1" or "L:2", and all else gives "".
            if (Axis == 0)
            {
                return "L:1";
            }
            else if (Axis == 99)
            {
                return "L:";
            }
            else if (Axis >= 1 && Axis <= 2)
            {
                return "L:" + Axis.ToString();
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// 速度の設定
        /// </summary>
        /// <param name="Axis"></param>
        /// <param name="Rate"></param>
        /// <param name="Unit"></param>
        /// <returns></returns>
        public string Speed(int Axis, double Rate, int Unit)
        {
            // Axis 0 ignores Unit and sends "D:WF" plus the rate. For axes 1 and 2, an unknown
            // unit falls back to the "F" marker instead of returning "" as the move methods do.
            // Example: Axis 2, Rate -1.5 and the millimeter unit give "D:2M1.5", because the sign
            // of Rate is dropped.
            if (Axis == 0)
            {
                return "D:WF" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
            }
            else if (Axis >= 1 && Axis <= 2)
            {
                if (Unit == (int) UnitKind.UnitPulse)
                {
                    return "D:" + Axis + "P" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
                }
                else if (Unit == (int) UnitKind.UnitNanometer)
                {
                    return "D:" + Axis + "N" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
                }
                else if (Unit == (int) UnitKind.UnitMicrometer)
                {
                    return "D:" + Axis + "U" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
                }
                else if (Unit == (int) UnitKind.UnitMillimeter)
                {
                    return "D:" + Axis + "M" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
                }
                else if (Unit == (int) UnitKind.UnitDegree)
                {
                    return "D:" + Axis + "D" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
                }
                else
                {
                    return "D:" + Axis + "F" + Math.Abs(Rate).ToString(CultureInfo.InvariantCulture);
                }
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// 速度を取得
        /// </summary>
        /// <param name="Unit"></param>
        /// <returns></returns>
        public string GetSpeed1(int Unit)
        {
            // The axis number 1 is fixed in the text. GetSpeed2 has the same table for axis 2, and
            // both fall back to the "F" marker for an unknown unit.
            switch (Unit)
            {
                case (int) UnitKind.UnitPulse:
                    return "DR:1P";
                case (int) UnitKind.UnitNanometer:
                    return "DR:1N";
                case (int) UnitKind.UnitMicrometer:
                    return "DR:1U";
                case (int) UnitKind.UnitMillimeter:
                    return "DR:1M";
                case (int) UnitKind.UnitDegree:
                    return "DR:1D";
                default:
                    return "DR:1F";
            }
        }

        /// <summary>
        /// 速度を取得
        /// </summary>
        /// <param name="Unit"></param>
        /// <returns></returns>
        public string GetSpeed2(int Unit)
        {
            switch (Unit)
            {
                case (int) UnitKind.UnitPulse:
                    return "DR:2P";
                case (int) UnitKind.UnitNanometer:
                    return "DR:2N";
                case (int) UnitKind.UnitMicrometer:
                    return "DR:2U";
                case (int) UnitKind.UnitMillimeter:
                    return "DR:2M";
                case (int) UnitKind.UnitDegree:
                    return "DR:2D";
                default:
                    return "DR:2F";
            }
        }

        /// <summary>
        /// ステージ有無確認
        /// </summary>
        /// <returns></returns>
        public string CheckStageNum()
        {
            return "AN:";
        }

        /// <summary>
        /// 機種の読込
        /// </summary>
        /// <returns></returns>
        public string CheckIdn()
        {
            return "*IDN?";
        }

        /// <summary>
        /// ステータス読取
        /// </summary>
        /// <param name="Unit"></param>
        /// <returns></returns>
        public string StatusQ(int Unit)
        {
            // Unlike the speed queries, an unknown unit returns "" here rather than a fallback
            // marker.
            switch (Unit)
            {
                case (int) UnitKind.UnitPulse:
                    return "Q:SP";
                case (int) UnitKind.UnitNanometer:
                    return "Q:SN";
                case (int) UnitKind.UnitMicrometer:
                    return "Q:SU";
                case (int) UnitKind.UnitMillimeter:
                    return "Q:SM";
                case (int) UnitKind.UnitDegree:
                    return "Q:SD";
                default:
                    return "";
            }
        }
        
        /// <summary>
        /// ステータス2読取
        /// </summary>
        /// <returns></returns>
        public string Status2()
        {
            return "!:";
        }
        
        /// <summary>
        /// ステータス3読取
        /// </summary>
        /// <returns></returns>
        public string Status3(string Para)
        {
            // Para is appended unchanged; a null Para yields "?:" because string concatenation
            // treats null as empty.
            return "?:" + Para;
        }

        /// <summary>
        /// REMOTE/LOCAL切替座標確認
        /// </summary>
        /// <returns></returns>
        public string CheckMode()
        {
            return "MODE?";
        }
                
        /// <summary>
        /// REMOTE指令
        /// </summary>
        /// <returns></returns>
        public string ModeRemote()
        {
            return "MODE:REMOTE";
        }
                
        /// <summary>
        /// 座標読み出し処理
        /// </summary>
        /// <param name="Qstatus"></param>
        /// <param name="Axis"></param>
        /// <returns></returns>
        public string Get_Coordinate_Value(string Qstatus, int Axis = 1)
        {
            // Hands the reply text to SGRS232C.inGet_Coordinate_Value with 1 for both numeric
            // arguments. Get_Coordinate_Value1 does the same with 2 for both.
            return SGRS232C.inGet_Coordinate_Value(Qstatus, 1, 1);
        }
        
        /// <summary>
        /// 座標読み出し処理
        /// </summary>
        /// <param name="Qstatus"></param>
        /// <param name="Axis"></param>
        /// <returns></returns>
        public string Get_Coordinate_Value1(string Qstatus, int Axis = 2)
        {
            return SGRS232C.inGet_Coordinate_Value(Qstatus, 2, 2);
        }
        
        /// <summary>
        /// ステージ状態読み出し処理
        /// </summary>
        /// <param name="Qstatus"></param>
        /// <param name="Axis"></param>
        /// <param name="ACKNumber"></param>
        /// <returns></returns>
        public string Get_Stage_Status(string Qstatus, int ACKNumber, int Axis = 1)
        {
            // The helper takes Axis before ACKNumber, the reverse of this method's parameter
            // order, so arguments must be kept in this order when editing either side.
            return SGRS232C.inGet_Stage_Status(Qstatus, Axis, ACKNumber);
        }
        
        /// <summary>
        /// F指令文字列
        /// </summary>
        /// <param name="Load"></param>
        /// <returns></returns>
        public static string Fcommand(int Load)
        {
            // Only 0 selects "F:MU"; every other value, negatives included, selects "F:MD". The
            // method is static, so it needs no FS911 instance.
            if (Load == 0)
            {
                return "F:MU";
            }
            else
            {
                return "F:MD";
            }            
        }
	}
}
