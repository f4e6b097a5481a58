/*
 * Builds the text commands for a stage controller and returns them as strings without sending
 * anything. Axis-addressed builders treat axis 0 as axis 1, accept 1 to MaxAxis, and return an
 * empty string for any other axis, so callers must check for an empty result before sending.
 * Signed amounts are split into a direction part from StdClass helpers and an unsigned magnitude.
 * Status replies are parsed by StdClass. The only instance state is MarkKind, which is exposed
 * through MarkType.
 */
using System;
using System.Windows.Forms;
using Excel = Microsoft.Office.Interop.Excel; //Excel

namespace GIP101Sample
{
    public class NEWGIP101
    {
        /// <summary>
        /// Upper bound for every axis check below. With 1, only axis 0 and axis 1 are accepted, and
        /// both produce ":1".
        /// </summary>
        private const int MaxAxis = 1;         // 暫定(実際には機種依存)

        /// <summary>
        /// Read and written only through MarkType. None of the command builders here use it.
        /// </summary>
        private int MarkKind; // マーク前後の動作

        public NEWGIP101()
        {
            MarkKind = 38;	// 絶対位置で移動後に、スキャナの位置表示を再設定する
        }

        public int MarkType
        {
            get { return MarkKind; }
            set { MarkKind = value; }
        }

        /// <summary>
        /// ReturnOrigin(0) and ReturnOrigin(1) both give "H:1", and ReturnOrigin(2) gives "".
        /// </summary>
        public string ReturnOrigin(int Axis)
        {
            if (Axis == 0)
            {
                return "H:1";
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "H:" + Axis.ToString();
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// The output is the axis, then GetAxisDir of the signed value, then "P", then Math.Abs of
        /// the value. For example, axis 1 with -250 gives "M:1" + GetAxisDir(-250) + "P250".
        /// </summary>
        public string MoveRelativity(int Axis, int Value1)
        {
            if (Axis == 0)
            {
                return "M:1" + StdClass.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "M:" + Axis.ToString() + StdClass.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// Same layout and axis rules as MoveRelativity, with the prefix "A:" instead of "M:".
        /// </summary>
        public string MoveAbsolutely(int Axis, int Value1)
        {
            if (Axis == 0)
            {
                return "A:1" + StdClass.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "A:" + Axis.ToString() + StdClass.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// The direction suffix comes from GetAxisDir2 of the bool, and no amount is appended.
        /// </summary>
        public string Jog(int Axis, bool Dir)
        {
            if (Axis == 0)
            {
                return "J:1" + StdClass.GetAxisDir2(Dir);
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "J:" + Axis.ToString() + StdClass.GetAxisDir2(Dir);
            }
            else
            {
                return "";
            }
        }

        public string Go()
        {
            return "G:";
        }

        public string ReturnLogicalOrigin(int Axis)
        {
            if (Axis == 0)
            {
                return "R:1";
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "R:" + Axis.ToString();
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// Position numbers are checked against a fixed range of 1 to 5, not MaxAxis. Position 0
        /// maps to "B:1".
        /// </summary>
        public string MovePosition(int BNo)
        {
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
        /// For example, SetPosition(3, 1000) gives "P:B3" + GetAxisDir(1000) + "P1000", and 6 or -1
        /// gives "".
        /// </summary>
        public string SetPosition(int BNo, int Value1)
        {
            if (BNo == 0)
            {
                return "P:B1" + StdClass.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
            }
            else if (BNo >= 1 && BNo <= 5)
            {
                return "P:B" + BNo.ToString() + StdClass.GetAxisDir(Value1) + "P" + Math.Abs(Value1).ToString();
            }
            else
            {
                return "";
            }
        }

        public string StopStageEmergency()
        {
            return "L:E";
        }

        public string StopStage(int Axis)
        {
            if (Axis == 0)
            {
                return "L:1";
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "L:" + Axis.ToString();
            }
            else
            {
                return "";
            }
        }

        public string Speed(int Axis, int Slow, int Fast, int Rate)
        {
            // Range checks run before the axis check, so an out-of-range speed returns "" even for
            // a valid axis.
            if (Slow < 1 || Slow > 500000 || Fast < 1 || Fast > 500000 || Rate < 0 || Rate > 1000)
            {
                return "";
            }

            // Unlike the other builders, axis 0 does not map to axis 1 here; it emits "D:W" with
            // no axis number. For example, (0, 500, 5000, 200) gives "D:WS500F5000R200", and axis
            // 1 gives "D:1S500F5000R200".
            if (Axis == 0)
            {
                return "D:WS" + Math.Abs(Slow).ToString() + "F" + Math.Abs(Fast).ToString() + "R" + Math.Abs(Rate).ToString();
            }
            else if (Axis >= 1 && Axis <= MaxAxis)
            {
                return "D:" + Axis.ToString() + "S" + Math.Abs(Slow).ToString() + "F" + Math.Abs(Fast).ToString() + "R" + Math.Abs(Rate).ToString();
            }
            else
            {
                return "";
            }
        }

        public string StatusQ()
        {
            return "Q:";
        }

        public string Status2()
        {
            return "!:";
        }

        public string Status3(string Para)
        {
            return "?:" + Para;
        }

        /// <summary>
        /// Hands the reply to StdClass.inGet_Coordinate_Value, passing 1 for both trailing
        /// arguments.
        /// </summary>
        public string Get_Coordinate_Value(string Qstatus, int Axis = 1)
        {
            return StdClass.inGet_Coordinate_Value(Qstatus, 1, 1);
        }

        /// <summary>
        /// Passes Axis, then ACKNumber, to StdClass.inGet_Stage_Status.
        /// </summary>
        public string Get_Stage_Status(string Qstatus,  int ACKNumber, int Axis = 1)
        {
            return StdClass.inGet_Stage_Status(Qstatus, Axis, ACKNumber);
        }

        // for Special Command
        public static string Fcommand(int Load)	// 0: マイクロプレート, 1: スライドガラス
        {
            // Static, so it needs no instance. Only 0 gives "F:MU", and every other value,
            // negatives included, gives "F:MD".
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
