/*
 * Holds the program-wide communication and stage settings in static fields. It also supplies
 * serial-port open, close, write and read helpers, parses comma-separated status replies and
 * converts between user units and pulses. SerialPort1 is not created in this class and has to be
 * assigned and configured before SGOpen. The helpers report failures in message boxes in Japanese
 * or English, according to Language, and return false. The unit conversions depend on Unit and on
 * MovePerPulse, which CalcMovePerPulse derives from the FullStep and PulseType that SetStageDetail
 * sets.
 */
using System;
using System.Windows.Forms;
using System.IO.Ports;


namespace FS_911Sample
{
    public class SGRS232C
    {
        public const int mFS_911Sample = 38;
        public const int stOTHER = 94;
        public const int stOTHER1 = 95;
        public static SGRS232C RSobj = new SGRS232C();
        /// <summary>
        /// Initializing this type constructs an SGLANC, which fills SGLANC.TcpLan and its read
        /// timer for SGLANC's static I/O methods.
        /// </summary>
        public static SGLANC LANobj = new SGLANC();
        public static bool Language = true;

        public static SerialPort SerialPort1;
        public static int Unit;
        public static string LastSaveUnit;

        public static int Interface;
        public const int IF_RS232C = 1;
        public const int IF_LAN = 2;

        public static bool ValteFenMode;
        public static string STController;

        public static int Comm_BaudRate;
        public static int Comm_DataBits;
        public static Parity Comm_Parity;
        public static StopBits Comm_StopBits;
        public static Handshake Comm_Flow64;
        public static int Comm_Port;
        /// <summary>
        /// SGRead ends its wait when this text appears in the received data; an empty value turns
        /// that check off.
        /// </summary>
        public static string Comm_Delimiter;
        /// <summary>
        /// Seconds SGRead waits before timing out; 0 means it waits with no limit.
        /// </summary>
        public static int Comm_Timeout;
        public static bool std_IsTestable;
        public static int Controller;
        public static bool Mode_ACK;

        public static int AxesNo;
        public static string ControllerStr;
        public static int StageType;
        public static int StageType1;
        public static string StageStr;
        public static int PulseType;
        public static int UnitDivide;
        public static double MovePerPulse;
        public static string UnitStr;

        public static double FullStep;

        public static int OpenClose;

        public static double AxisCpos;
        public static double AxisCpos1;

        public static FS911 SGobj;

        /// <summary>
        /// Every path leaves FullStep at 0.002 and PulseType at 1, and PulseType 1 makes
        /// CalcMovePerPulse return without changing MovePerPulse. The final StageStr comes from
        /// StageType: "Other" for stOTHER and empty for anything else.
        /// </summary>
        public static void SetStageDetail()
        {
            OpenClose = 0;
            switch (StageType1)
            {
                case stOTHER1:
                    StageStr = "Other";
                    FullStep = 0.002;
                    PulseType = 1;
                    break;
            }
            switch (StageType)
            {
                case stOTHER:
                    StageStr = "Other";
                    FullStep = 0.002;
                    PulseType = 1;
                    break;
                default:
                    StageStr = "";
                    FullStep = 0.002;
                    PulseType = 1;
                    break;
            }
        }

        public static bool SGOpen()
        {
            try
            {
                // An already open port is left as it is, so repeated calls succeed. An unassigned
                // SerialPort1 or a port that cannot be opened raises an exception, which becomes
                // the error box and a false result.
                if (!(SerialPort1.IsOpen))
                {
                    SerialPort1.Open();
                }
                return true;
            }
            catch (Exception)
            {
                if (Language == true)
                {
                    ErrMsg = "デバイスOPEN時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
                }
                else
                {
                    ErrMsg = "Error occurred at the time of the device open.";
                    ErrTitle = "Communication Error";
                }
                MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

        public static bool SGClose()
        {
            try
            {
                // A port that is already closed is skipped, so calling this twice is harmless.
                if (SerialPort1.IsOpen)
                {
                    SerialPort1.Close();
                }
                return true;
            }
            catch (Exception)
            {
                if (Language == true)
                {
                    ErrMsg = "デバイスCLOSE時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
                }
                else
                {
                    ErrMsg = "Error occurred at the time of the device close.";
                    ErrTitle = "Communication Error";
                }
                MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

        private static string ErrMsg;
        private static string ErrTitle;

        public static bool SGWrite(string Wcmd)
        {
            try
            {
                // With CtsHoldingChkFlg on, nothing is sent unless the CTS line is asserted, and
                // the same transmission error box is shown as for an exception.
                if (CtlClass.CtsHoldingChkFlg && SerialPort1.CtsHolding == false)
                {
                    if (Language == true)
                    {
                        ErrMsg = "送信時にエラーが発生しました。";
                        ErrTitle = "通信エラー";
                    }
                    else
                    {
                        ErrMsg = "Error occurred at the time of the transmission.";
                        ErrTitle = "Communication Error";
                    }
                    MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
                // The string is written in the port's Encoding exactly as given; no delimiter is
                // added, so any terminator has to be part of Wcmd.
                SerialPort1.Write(Wcmd);
                return true;
            }
            catch (Exception)
            {
                if (Language == true)
                {
                    ErrMsg = "送信時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
                }
                else
                {
                    ErrMsg = "Error occurred at the time of the transmission.";
                    ErrTitle = "Communication Error";
                }
                MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

        public static bool SGRead(ref string Rcmd, int Rnum = 0, bool tmmsg = true)
        {
            string Rstr;
            bool Chkst = true;

            try
            {
                Rstr = string.Empty;
                // The deadline is fixed once, at the start of the read: with Comm_Timeout 5, the
                // wait ends 5 s after the call no matter when data arrives.
                DateTime LimitTime = DateTime.Now.AddSeconds(SGRS232C.Comm_Timeout);

                do
                {
                    if (Chkst == false)
                    {
                        break;
                    }

                    string Rbuf;
                    Rbuf = null;

                    // This polls without sleeping, so the loop keeps a core busy until it ends. Mono's
                    // ReadExisting blocks while nothing is buffered, so it is called only when something is.
                    Rbuf = SerialPort1.BytesToRead > 0 ? SerialPort1.ReadExisting() : "";
                    if (Rbuf != "")
                    {
                        Rstr = Rstr + Rbuf;
                        Rbuf = "";
                    }

                    // Unlike SGIORead, the whole buffer is returned, delimiter and any following
                    // text included; with "\r\n" as delimiter, "OK\r\n" comes back unchanged. A
                    // null Comm_Delimiter makes IndexOf throw, which ends in the reception error
                    // box.
                    if (Comm_Delimiter != "" && Rstr.IndexOf(Comm_Delimiter) >= 0)
                    {
                        Rcmd = Rstr;
                        Chkst = false;
                    }

                    // A reply of at least Rnum characters also ends the loop and is returned
                    // whole; Rnum 0 turns this check off.
                    if (Rnum != 0 && Rstr.Length >= Rnum)
                    {
                        Rcmd = Rstr;
                        Chkst = false;
                    }

                    //タイムアウト検査
                    if (Comm_Timeout != 0 && DateTime.Now > LimitTime)
                    {
                        // Reached only when Comm_Timeout is non-zero and has elapsed. A tmmsg of
                        // false hides the box, but false is still returned and the partial text is
                        // still placed in Rcmd.
                        if ((tmmsg == true))
                        {
                            if (Language == true)
                            {
                                ErrMsg = "通信タイムアウトです。";
                                ErrTitle = "タイムアウト";
                            }
                            else
                            {
                                ErrMsg = "Communication is timeout.";
                                ErrTitle = "Timeout";
                            }
                            MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        Rcmd = Rstr;
                        return false;
                    }

                } while (Chkst == true);

                return true;
            }

            catch (Exception)
            {
                // Rcmd is not assigned on this path, so it keeps the value the caller passed in.
                if (Language == true)
                {
                    ErrMsg = "受信時にエラーが発生しました。";
                    ErrTitle = "通信エラー";
                }
                else
                {
                    ErrMsg = "Error occurred at the time of the reception.";
                    ErrTitle = "Communication Error";
                }
                MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
        }

        /// <summary>
        /// Zero counts as positive, so 0 gives "+"; GetAxisDir1 applies the same rule to doubles.
        /// </summary>
        public static string GetAxisDir(int Value)
        {
            if (Value < 0)
            {
                return "-";
            }
            else
            {
                return "+";
            }
        }

        public static string GetAxisDir1(double Value)
        {
            if (Value < 0)
            {
                return "-";
            }
            else
            {
                return "+";
            }
        }

        /// <summary>
        /// false gives "-" and true gives "+".
        /// </summary>
        public static string GetAxisDir2(bool Value)
        {
            if (Value == false)
            {
                return "-";
            }
            else
            {
                return "+";
            }
        }

        /// <summary>
        /// Returns a field of the reply without its first character: Axis 2 uses the second
        /// comma-separated field, and every other Axis value uses the first, so "a123" becomes
        /// "123". A reply shorter than Get_Qlen's minimum returns "0". An empty field throws
        /// ArgumentOutOfRangeException, and for Axis 2 a reply with no comma throws on sArray[1];
        /// neither is caught here.
        /// </summary>
        public static string inGet_Coordinate_Value(string Qstatus, int AxesNum, int Axis)
        {
            int Qlen;
            string Qp;

            string[] sArray = Qstatus.Split(',');

            Qlen = Get_Qlen(AxesNum);
            if (Qstatus.Length < Qlen)
            {
                return "0";
            }
            switch (Axis)
            {
                case 2: //異常終了時は、？が返る
                    Qp = sArray[1].Substring(1, sArray[1].Length - 1);
                    break;
                default: //異常終了時は、？が返る
                    Qp = sArray[0];
                    Qp = sArray[0].Substring(1, sArray[0].Length - 1);
                    break;
            }
            return Qp;
        }

        /// <summary>
        /// ACKNumber 1 takes field 7 for one axis, or field 8 for two axes with "\r\n" removed from
        /// it. ACKNumber 2 takes field 4 or 5. Any other ACKNumber or AxesNum gives an empty
        /// string, and a reply too short for Get_Qlen gives "0".
        /// </summary>
        public static string inGet_Stage_Status(string Qstatus, int AxesNum, int ACKNumber)
        {
            int Qlen;
            string Qps = string.Empty;

            Qlen = Get_Qlen(AxesNum);
            if (Qstatus.Length < Qlen)
            {
                return "0";
            }
            string[] sArray = Qstatus.Split(',');

            switch (ACKNumber)
            {
                case 1:
                    switch (AxesNum)
                    {
                        case 1:
                            Qps = sArray[7];
                            break;
                        case 2:
                            Qps = sArray[8];
                            Qps = Qps.Replace("\r\n", string.Empty);
                            break;
                    }
                    break;
                case 2:
                    switch (AxesNum)
                    {
                        case 1:
                            Qps = sArray[4];
                            break;
                        case 2:
                            Qps = sArray[5];
                            break;
                    }
                    break;
            }
            return Qps;
        }

        /// <summary>
        /// Minimum reply length in characters: 16 for one axis and 27 for two. Any other count
        /// gives 0, which turns off the length check.
        /// </summary>
        private static int Get_Qlen(int AxesNum)
        {
            switch (AxesNum)
            {
                case 1:
                    return 16;
                case 2:
                    return 27;
                default:
                    return 0;
            }
        }

        public static void CalcMovePerPulse()
        {
            Decimal UnitDiv;

            // With PulseType 1 the method returns at once, and MovePerPulse keeps whatever value
            // it held.
            if (PulseType == 1)
            {
                return;
            }
            if (UnitDivide != 0)
            {
                UnitDiv = UnitDivide;
            }
            else
            {
                MovePerPulse = 1;
                return;
            }
            // FullStep is in mm; it is divided in the unit chosen (nm, µm, mm), so FullStep 0.002 and
            // UnitDivide 4 give 500 nm, 0.5 µm or 0.0005 mm. Decimal keeps the result exact. A zero
            // divider falls back to 1.
            MovePerPulse = (double)((Decimal)FullStep * (Unit == 1 ? 1000000 : Unit == 2 ? 1000 : 1) / UnitDiv);
        }

        /// <summary>
        /// Converts a distance in the current unit into a whole number of pulses by dividing by
        /// MovePerPulse.
        /// </summary>
        public static int ConvUnitToPulse(double OrgVal)
        {
            Decimal stepVal;
            Decimal result;

            // Unit 0 means the value is already in pulses. The cast truncates toward zero, so 2.7
            // gives 2 and -2.7 gives -2.
            if (Unit == 0)
            {
                return (int)OrgVal;
            }
            // A MovePerPulse of zero yields 0 pulses instead of dividing by zero.
            if (MovePerPulse != 0)
            {
                stepVal = (Decimal)MovePerPulse;
            }
            else
            {
                return 0;
            }

            // Rounds halves away from zero: with MovePerPulse 0.5, 1.25 becomes 2.5 and then 3,
            // and -1.25 becomes -3. A quotient outside the int range throws OverflowException in
            // the cast.
            result = Math.Round(((Decimal)OrgVal / stepVal), MidpointRounding.AwayFromZero);
            return (int)result;
        }

        /// <summary>
        /// Same as ConvUnitToPulse but without the Unit 0 shortcut, so the value is divided by
        /// MovePerPulse even when Unit is 0.
        /// </summary>
        public static int ConvUnitToPulse_2(double OrgVal)
        {
            Decimal stepVal;
            Decimal result;

            if (MovePerPulse != 0)
            {
                stepVal = (Decimal)MovePerPulse;
            }
            else
            {
                return 0;
            }

            result = Math.Round(((Decimal)OrgVal / stepVal), MidpointRounding.AwayFromZero);
            return (int)result;
        }

        /// <summary>
        /// Reverses ConvUnitToPulse. Unit 0 returns the pulse count unchanged; otherwise the result
        /// is pulses times MovePerPulse, so 3 pulses at 0.5 give 1.5. The product is formed in
        /// decimal before it is converted back to double.
        /// </summary>
        public static double ConvPulseToUnit(double Pulse)
        {
            Decimal lPulse;
            Decimal lMovePerPulse;
            double result;

            if (Unit == 0)
            {
                return Pulse;
            }
            lPulse = (Decimal)Pulse;
            lMovePerPulse = (Decimal)MovePerPulse;
            result = (double)(lPulse * lMovePerPulse);


            return result;
        }
    }
}
