/*
 * Drives a stage controller over either an RS-232C port or a LAN socket, choosing the transport
 * from SGRS232C.Interface on every write and read. std_ConnectTest opens the link, checks the
 * model and remote mode, and then checks readiness. Wait_Ready and Wait_Stop poll status in loops
 * that pump UI events, so buttons can end them through the shared WR_Stp and WR_Move_Stp flags
 * while the position labels are refreshed. GetMemorySwitch and SetMemorySwitch move the switch
 * values between the controller and MS_Data, and Act_Flg keeps two such operations from running at
 * once.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace FS_911Sample
{
    public static class CtlClass
    {

        public const int MSFS911 = 30;   ///< Number of Memory switch

        /// <summary>
        /// True while Wait_Ready or Wait_Stop is polling and false after any exit, so other code
        /// can tell whether a wait loop is running.
        /// </summary>
        public static bool WR_Doing;
        /// <summary>
        /// Setting this while a wait loop runs makes the loop return true on its next pass; each
        /// loop clears it on entry.
        /// </summary>
        public static bool WR_Stp;
        /// <summary>
        /// Setting this while a wait loop runs makes the loop send a stop command, and then the
        /// loop ends through WR_Stp.
        /// </summary>
        public static bool WR_Move_Stp;

        public static int Timer2Count;
        /// <summary>
        /// Limit in seconds for Wait_Ready; 0 means it polls until a stop flag or a ready status
        /// ends it.
        /// </summary>
        public static int CmdTimOut;
        /// <summary>
        /// Limit in seconds for Wait_Stop; 0 makes Wait_Stop return true at once without polling.
        /// </summary>
        public static int StpTimOut;

        /// <summary>
        /// Busy guard for the speed and memory-switch operations: Check_2Act sets it and each
        /// operation clears it when it ends.
        /// </summary>
        public static bool Act_Flg;         ///< アクティブ
        public static bool AxisCtl_Flg;     ///< 軸制御

        public static bool PG_Stp;          ///< プログラム中止

        /// <summary>
        /// Ready code that Wait_Ready compares with the first character of the Status2 reply; it
        /// must be set before Wait_Ready is called.
        /// </summary>
        public static string Check_str;
        /// <summary>
        /// Last StatusQ reply stored by Wait_Ready, shown in label1 when positions are not scaled.
        /// </summary>
        public static string QStatusData;   ///< 状態データ

        public static int MemorySwitchCount;
        public static bool MSMaker;         ///< メモリースイッチメーカー判定

        public static bool CtsHoldingChkFlg;


        /// <summary>
        /// The three labels are filled by the caller; they must be set before AxisCtl_Flg is true,
        /// or the display updates throw.
        /// </summary>
        public static System.Windows.Forms.Label LabelPosition0;    ///< テキスト位置データ

        public static System.Windows.Forms.Label LabelPosition1;    ///< テキスト位置データ

        public static Label label1;


        /// <summary>
        /// Returns false only when neither interface is selected; otherwise the command goes to the
        /// serial or LAN writer and true is returned.
        /// </summary>
        public static bool SGWrite(string Wcmd)
        {
            if (SGRS232C.Interface == SGRS232C.IF_RS232C)
            {
                SGRS232C.SGWrite(Wcmd);
                return true;
            }
            if (SGRS232C.Interface == SGRS232C.IF_LAN)
            {
                SGLANC.SGIOWrite(Wcmd);
                return true;
            }

            return false;
        }

        /// <summary>
        /// The LAN reader takes its buffer as an object, so the reply is boxed and then turned back
        /// into a string.
        /// </summary>
        public static bool SGRead(ref string Rcmd)
        {
            if (SGRS232C.Interface == SGRS232C.IF_RS232C)
            {
                SGRS232C.SGRead(ref Rcmd, 0, false);
                return true;
            }
            if (SGRS232C.Interface == SGRS232C.IF_LAN)
            {
                object WRcmd = Rcmd;
                SGLANC.SGIORead(ref WRcmd, 0);
                Rcmd = WRcmd.ToString();
                return true;
            }

            return false;
        }


        /// <summary>
        /// Every exception, such as an ID reply with no comma, is caught and gives false, and the
        /// progress form is always disposed.
        /// </summary>
        public static bool std_ConnectTest(int tNum = 1)
        {
            string Rcvcmd;
            string sgRCmd;
            string Stsn;

            var fl = new FTest();
            try
            {
                fl.progressBar1.Value = 3;

                if (SGRS232C.Interface == SGRS232C.IF_RS232C)
                {

                    if (SGRS232C.SGOpen() == false)
                    {
                        return false;
                    }
                    // Clears stale bytes from the serial input so the ID reply read next is not
                    // mixed with earlier data.
                    SGRS232C.SerialPort1.DiscardInBuffer();
                }
                else
                {
                    if (SGLANC.SGIOOpen() == false)
                    {
                        return false;
                    }
                }
                fl.progressBar1.Value = 5;
                if (!SGWrite(SGRS232C.SGobj.CheckIdn() + SGRS232C.Comm_Delimiter)) 
                {

                }
                else
                {
                    Rcvcmd = string.Empty;
                    SGRead(ref Rcvcmd);
                    string[] splitRcvcmd = Rcvcmd.Split(',');
                    // Takes the first run of digits from the second comma field of the ID reply as
                    // the model number, so a field "FS-911" yields "911".
                    string model = System.Text.RegularExpressions.Regex.Match(splitRcvcmd[1], @"\d+").Value;

                    // STController, 514 and 414 are all accepted; any other model shows a message,
                    // and an open LAN socket is dropped and replaced with a new client so the next
                    // connect starts fresh.
                    if (model != SGRS232C.STController && model !="514" && model != "414")
                    {
                        if (SGRS232C.Language)
                        {
                            MessageBox.Show("このコントローラは" + model + " タイプです", " 選択されたコントローラではありません。 ");
                        }
                        else
                        {
                            MessageBox.Show("This controller is " + model + " type series controller", " Controller selected not same ");
                        }

                        if (SGLANC.TcpLan.Connected)
                        {
                            SGLANC.TcpLan.Client.Disconnect(true);
                            SGLANC.TcpLan = new System.Net.Sockets.TcpClient();
                        }
                        return false;
                    }
                }
          

                if (!SGWrite(SGRS232C.SGobj.CheckMode() + SGRS232C.Comm_Delimiter)) { }

                else
                {
                    sgRCmd = string.Empty;
                    SGRead(ref sgRCmd);           

                    sgRCmd = sgRCmd.Replace("\r\n", string.Empty);

                    // Only a reply other than REMOTE makes it send the remote-mode command, and
                    // the reply to that command is not read here.
                    if (sgRCmd != "REMOTE")
                    {
                        SGWrite(SGRS232C.SGobj.ModeRemote() + SGRS232C.Comm_Delimiter);
                    }
                }

                if (!SGWrite(SGRS232C.SGobj.Status2() + SGRS232C.Comm_Delimiter))
                {

                    return false;
                }
                Stsn = "R";
                fl.progressBar1.Value = 7;
                sgRCmd = string.Empty;

                if (SGRead(ref sgRCmd) == false)
                {
                    return false;
                }
                fl.progressBar1.Value = 8;
                string sRcvcmd1 = sgRCmd.Substring(0, 1);
                fl.progressBar1.Value = 9;
                // The connection counts as good when the Status2 reply starts with R or B in
                // either case; any other first character gives false.
                if (sRcvcmd1.ToUpper() == Stsn || sRcvcmd1.ToUpper() == "B")    //レディまたはビジー?
                {
                    return true;
                }
                else
                {
                    return false;
                }

            }
            catch (Exception)
            {
                return false;
            }
            finally
            {
                fl.Dispose();
            }
        }

        /// <summary>
        /// Returns true when the Status2 code matches Check_str or a stop flag is set, and false on
        /// a write or read failure or when CmdTimOut runs out.
        /// </summary>
        public static bool Wait_Ready()
        {
            string Rcvcmd;
            int status2Cnt = 0;

            WR_Doing = true;
            WR_Stp = false;
           
            // The deadline is set once here, so the whole wait, not each poll, is limited to
            // CmdTimOut seconds.
            DateTime TmLim = System.DateTime.Now.AddSeconds(CmdTimOut);

            while (true)
            {
                // Pumping messages lets the UI set WR_Stp or WR_Move_Stp while this loop keeps the
                // UI thread busy.
                System.Windows.Forms.Application.DoEvents();

                if (WR_Stp == true)
                {
                    WR_Stp = false;
                    WR_Doing = false;
                    return true;
                }
                if (WR_Move_Stp == true)
                {
                    WR_Move_Stp = false;
                    WR_Doing = false;
                    if (!SGWrite(SGRS232C.SGobj.StopStageEmergency() + SGRS232C.Comm_Delimiter)) //緊急停止
                    {
                        WR_Doing = false;
                        return false;
                    }
                    // After the emergency stop is sent, setting WR_Stp makes the next pass return
                    // true unless a ready status ends the loop first.
                    WR_Stp = true;
                }

                if (!SGWrite(SGRS232C.SGobj.StatusQ(SGRS232C.Unit) + SGRS232C.Comm_Delimiter))
                {
                    WR_Doing = false;
                    return false;
                }
                Rcvcmd = string.Empty;
                if (SGRead(ref Rcvcmd) == false)
                {
                    WR_Doing = false;
                    return false;
                }

                QStatusData = Rcvcmd;
                if (Rcvcmd != "")
                {
                    // Coordinates are parsed with NumberStyles.Any, which lets through signs,
                    // spaces and separators in the reply fields.
                    SGRS232C.AxisCpos = double.Parse(SGRS232C.SGobj.Get_Coordinate_Value(Rcvcmd, 1), System.Globalization.NumberStyles.Any);
                    SGRS232C.AxisCpos1 = double.Parse(SGRS232C.SGobj.Get_Coordinate_Value1(Rcvcmd, 1), System.Globalization.NumberStyles.Any);

                    if (AxisCtl_Flg == true)
                    {
                        Disp_Cpos();
                        Disp_Cpos1();
                    }

                    // Get_RB_Status sends a separate Status2 query, so each pass makes two round
                    // trips; an empty reply gives "B".
                    if (Get_RB_Status() == Check_str)     //準備中??
                    {
                        // For the mFS_911Sample controller the first match is skipped, so a ready
                        // code must be seen on two polls; status2Cnt is never reset, so the two
                        // need not be consecutive.
                        if (SGRS232C.Controller == SGRS232C.mFS_911Sample && status2Cnt <1)
                        {
                            status2Cnt++;
                            continue;
                        }
                        WR_Doing = false;
                        return true;
                    }

                }

                // The timeout is checked only after a full poll, so one pass may run past the
                // deadline.
                if (CmdTimOut != 0)
                {
                    if (System.DateTime.Now > TmLim)
                    {
                        break;
                    }
                }
            }
            WR_Doing = false;
            return false;
        }


        /// <summary>
        /// ストップ確認
        /// </summary>
        /// <returns></returns>
        public static bool Wait_Stop()
        {

            string Rcvcmd;
            string RcvStatus = string.Empty;





            // A zero limit turns stop confirmation off entirely, so this returns true without
            // talking to the controller.
            if (StpTimOut == 0)
            {
                return true;
            }

            WR_Doing = true;
            WR_Stp = false;

            DateTime TmLim = System.DateTime.Now.AddSeconds(StpTimOut);

            do
            {
                System.Windows.Forms.Application.DoEvents();
                if (WR_Stp == true)
                {
                    WR_Stp = false;
                    WR_Doing = false;
                    return true;
                }

                if (WR_Move_Stp == true)
                {
                    WR_Move_Stp = false;
                    WR_Doing = false;
                    // Unlike Wait_Ready, this path reads the reply to the stop command and fails
                    // unless the reply contains "OK".
                    if (!SGWrite(SGRS232C.SGobj.StopStage(2) + SGRS232C.Comm_Delimiter)) //緊急停止
                    {
                        WR_Doing = false;
                        return false;
                    }
                    Rcvcmd = string.Empty;
                    if (SGRead(ref Rcvcmd) == false)
                    {
                        WR_Doing = false;
                        return false;
                    }
                    if (Rcvcmd.IndexOf("OK") < 0)
                    {
                        WR_Doing = false;
                        return false;
                    }
                    WR_Stp = true;
                }

                if (!SGWrite(SGRS232C.SGobj.StatusQ(SGRS232C.Unit) + SGRS232C.Comm_Delimiter))
                {
                    WR_Doing = false;
                    return false;
                }
                Rcvcmd = string.Empty;
                if (SGRead(ref Rcvcmd) == false)
                {
                    WR_Doing = false;
                    return false;
                }
                if (Rcvcmd != "")
                {
                    SGRS232C.AxisCpos = double.Parse(SGRS232C.SGobj.Get_Coordinate_Value(Rcvcmd, 1));
                    SGRS232C.AxisCpos1 = double.Parse(SGRS232C.SGobj.Get_Coordinate_Value1(Rcvcmd, 1));

                    if (AxisCtl_Flg == true)
                    {
                        Disp_Cpos();
                        Disp_Cpos1();
                    }
                    // Takes one status character from the StatusQ reply through Get_Stage_Status,
                    // upper-cased so lower-case codes match too.
                    RcvStatus = SGRS232C.SGobj.Get_Stage_Status(Rcvcmd, 2, 1).ToUpper();	//2対応
                    // K, L, M, W, the digits 1 to 9 and A to E all end the wait with true; any
                    // other character, or an empty reply, keeps it polling until the deadline.
                    if (RcvStatus == "K")
                    {
                        WR_Doing = false;
                        return true;
                    }
                    if (RcvStatus == "L" || RcvStatus == "M" || RcvStatus == "W")
                    {	//正常動作中
                        WR_Doing = false;
                        return true;
                    }
                    if (RcvStatus == "1" || RcvStatus == "2" || RcvStatus == "3" || RcvStatus == "4" || RcvStatus == "5" || RcvStatus == "6" || RcvStatus == "7" || RcvStatus == "8" || RcvStatus == "9")
                    {
                        WR_Doing = false;
                        return true;
                    }
                    if (RcvStatus == "A" || RcvStatus == "B" || RcvStatus == "C" || RcvStatus == "D" || RcvStatus == "E")
                    {	//正常動作中
                        WR_Doing = false;
                        return true;
                    }
                }

            } while ((StpTimOut == 0) || !(System.DateTime.Now > TmLim));

            // Only the timeout path shows a message; the write and read failure paths return false
            // without one.
            MessageBox.Show("Timeout by stoppage confirmation.(" + StpTimOut.ToString() + "second)", "Timeout", MessageBoxButtons.OK, MessageBoxIcon.Information);
            WR_Doing = false;
            return false;

        }
        private static void Disp_Cpos()
        {
            // When OpenClose is 1 the raw count is divided by 100000, so 250000 shows as "2.5";
            // otherwise the raw value and the whole status reply are shown.
            if (SGRS232C.OpenClose == 1)
            {
                LabelPosition0.Text = (SGRS232C.AxisCpos / 100000.0d).ToString();
            }
            else
            {
                LabelPosition0.Text = SGRS232C.AxisCpos.ToString();
                label1.Text = QStatusData;
            }
        }
        private static void Disp_Cpos1()
        {
            if (SGRS232C.OpenClose == 1)
            {
                LabelPosition1.Text = (SGRS232C.AxisCpos1 / 100000.0d).ToString();
            }
            else
            {
                LabelPosition1.Text = SGRS232C.AxisCpos1.ToString();
            }
        }

        /// <summary>
        /// Returns the first character of the Status2 reply, or "B" when the reply is empty, so a
        /// missing reply is treated like a busy status.
        /// </summary>
        public static string Get_RB_Status()
        {

            string Rcvcmd = "";
            SGWrite(SGRS232C.SGobj.Status2() + SGRS232C.Comm_Delimiter);
            SGRead(ref Rcvcmd); 
            if (Rcvcmd != "")
            {
                return (Rcvcmd.Substring(0, 1));
            }
            else
            {
                return "B";
            }
        }

        /// <summary>
        /// 速度
        /// </summary>
        /// <param name="F1"></param>
        /// <returns></returns>
        public static bool std_SetSpeed(double F1)
        {
            // Axis 1 speed; on a failed write Act_Flg is cleared so a later Check_2Act can
            // succeed.
            if (!SGWrite(SGRS232C.SGobj.Speed(1, F1, SGRS232C.Unit) + SGRS232C.Comm_Delimiter))
            {
                Act_Flg = false;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Same as std_SetSpeed but for axis 2.
        /// </summary>
        public static bool std_SetSpeed1(double F1)
        {
            if (!SGWrite(SGRS232C.SGobj.Speed(2, F1, SGRS232C.Unit) + SGRS232C.Comm_Delimiter))
            {
                Act_Flg = false;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Only sends the speed query; the reply is left in the input for the caller to read with
        /// SGRead.
        /// </summary>
        public static bool std_GetSpeed1()
        {
            if (!SGWrite(SGRS232C.SGobj.GetSpeed1(SGRS232C.Unit) + SGRS232C.Comm_Delimiter))
            {
                Act_Flg = false;
                return false;
            }
            return true;
        }

        public static bool std_GetSpeed2()
        {
            if (!SGWrite(SGRS232C.SGobj.GetSpeed2(SGRS232C.Unit) + SGRS232C.Comm_Delimiter))
            {
                Act_Flg = false;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Test-and-set on Act_Flg: returns false if an operation is already active, otherwise
        /// marks one active and returns true.
        /// </summary>
        public static bool Check_2Act()
        {
            if (Act_Flg == true)
            {
                return false;
            }
            else
            {
                Act_Flg = true;
                return true;
            }
        }

        /// <summary>
        /// メモリースイッチを取得する
        /// </summary>
        /// <returns></returns>
        public static bool GetMemorySwitch()
        {
            string RBuf;
            string Rcmd;
            string OldComm_Delimiter;

            // When another operation is active this returns true without doing anything, so true
            // does not prove the switches were read.
            if (Check_2Act() == false)
            {
                return true;
            }

            // Goes straight to the serial class, so this path uses the serial port whatever
            // interface is selected.
            if (!SGRS232C.SGWrite("F:MU" + SGRS232C.Comm_Delimiter))
            {
                Act_Flg = false;
                return false;
            }

            OldComm_Delimiter = SGRS232C.Comm_Delimiter;
            // Prefixing the delimiter with the 0x1a character makes the read run up to that
            // character plus the usual delimiter, so the multi-line switch list comes back as one
            // reply.
            SGRS232C.Comm_Delimiter = (char)0x1a + (SGRS232C.Comm_Delimiter);
            RBuf = null;
            bool readOk = SGRS232C.SGRead(ref RBuf, 0, false);
            // The delimiter is restored before the result is checked, so a failed read does not
            // leave the changed delimiter in place.
            SGRS232C.Comm_Delimiter = OldComm_Delimiter;
            if (!readOk)
            {
                Act_Flg = false;
                return false;
            }

            // Non-printable characters are stripped before parsing, but the 0x1a character is kept
            // so Set_MS_Data can cut the data there.
            Rcmd = DelGarbageMemory(RBuf);


            if (!Set_MS_Data(Rcmd))
            {
                Act_Flg = false;
                return false;
            }
            Act_Flg = false;
            return true;
        }



        /// <summary>
        /// メモリースイッチをダウンロードする
        /// </summary>
        /// <returns></returns>
        public static bool SetMemorySwitch()
        {
            string Wbuf = "";
            string wcmd = "";
            string Comm_Delimiter;
            Comm_Delimiter = SGRS232C.Comm_Delimiter;
            int MScnt;
            DateTime Start;
            DateTime stTime;
            string chcmd1 = "Download Memory Switch Data";
            string chcmd2 = "Memory Switch Data have been stored completely";
            // As in GetMemorySwitch, an active operation makes this return true without sending
            // anything.
            if (Check_2Act() == false)
            {
                return true;
            }

            if (!SGRS232C.SGWrite("F:MD" + SGRS232C.Comm_Delimiter))
            {
                Act_Flg = false;
                return false;
            }

            if (!SGRS232C.SGRead(ref wcmd, 0, false))
            {
                Act_Flg = false;
                return false;
            }
            // The controller must answer the download command with chcmd1 before any data is sent.
            if (wcmd.IndexOf(chcmd1) == -1)		//check command return
            {
                Act_Flg = false;
                return false;
            }

            // MS_Data[1] to MS_Data[30] are sent in chunks; the inner loop adds values until a
            // chunk passes 80 characters, so with five-digit values each value takes six
            // characters and the chunks hold 14, 14 and 2 values.
            MScnt = 1;
            while (MScnt <= MSFS911)
            {
                wcmd = "";
                do
                {
                    wcmd = wcmd + MS_Data[MScnt].ToString(); //格納データ

                    // The last value gets no trailing comma, so the list ends right before the
                    // 0x1a character.
                    if (MScnt != MSFS911)
                    {
                        wcmd = wcmd + ",";
                    }
                    MScnt++;
                } while (MScnt <= MSFS911 && wcmd.Length <= 80);

                // The final chunk ends with the 0x1a character and is written with an empty
                // delimiter; the saved delimiter is put back after the loop and on any write
                // failure.
                if (MScnt > MSFS911)
                {
                    wcmd = wcmd + (char)0x1a;
                    SGRS232C.Comm_Delimiter = "";
                }

                if (!SGRS232C.SGWrite(wcmd))
                {
                    SGRS232C.Comm_Delimiter = Comm_Delimiter;
                    Act_Flg = false;
                    return false;
                }
            }

            SGRS232C.Comm_Delimiter = Comm_Delimiter;
            // A busy wait of about one second gives the controller time to store the data; the UI
            // does not respond until it ends.
            Start = System.DateTime.Now;
            stTime = Start.AddSeconds(1.0);
            while (true)
            {
                if (System.DateTime.Now > stTime) 
                {
                    break;
                }
            }
            System.Windows.Forms.Application.DoEvents();
            if (!SGRS232C.SGRead(ref wcmd, 0, false))
            {
                Act_Flg = false;
                return false;
            }

            // Success needs chcmd2 in the reply; otherwise a further reply is read and dropped
            // before false is returned.
            if (wcmd.IndexOf(chcmd2) == -1)	//check command return
            {
                string cmd = "";
                SGRS232C.SGRead(ref cmd, 0, false); // Delete
                Act_Flg = false;
                return false;
            }
            Act_Flg = false;

            return true;
        }




        /// <summary>
        /// Fills MS_Data from a comma list cut at the first 0x1a character: field 0 goes to slot 1
        /// and so on, so "5,,7" sets slots 1 to 3 to 5, 0 and 7.
        /// </summary>
        public static bool Set_MS_Data(string MSd)
        {
            string[] strarry;
            string[] Mec_split;
            int i;
            if (MSd.Length < 0)
            {
                return false;
            }

            i = MSd.IndexOf((char)0x1a);

            if (i == -1)
            {
                Mec_split = MSd.Split(',');
            }
            else
            {
                Mec_split = MSd.Substring(0, i).Split(',');
            }

            for (i = 0; i <= Mec_split.GetUpperBound(0); i++)
            {
                // Stops once slot 30 is filled, so extra fields are ignored, and with fewer fields
                // the higher slots keep their old values.
                if (i + 1 > MS_Data.GetUpperBound(0))
                {
                    break;
                }

                if (Mec_split[i] == "")
                {
                    MS_Data[i + 1] = 0;
                }
                else
                {
                    // A field that is not a whole number makes int.Parse throw, and the exception
                    // is not caught here.
                    MS_Data[i + 1] = int.Parse(Mec_split[i]);
                }
            }
            return true;
        }
        /// <summary>
        /// Slot 0 is not used; the switches sit in slots 1 to MSFS911, which matches the ranges
        /// checked in ReadMemorySwitch and WriteMemorySwitch.
        /// </summary>
        public static int[] MS_Data = new int[MSFS911 + 1];

        /// <summary>
        /// An index outside 1 to MSFS911 returns 0 and does not throw.
        /// </summary>
        public static int ReadMemorySwitch(int Index)
        {
            if ((Index < 1) || (Index > MSFS911))
            {
                return 0;
            }
            else
            {
                return MS_Data[Index];
            }
        }



        /// <summary>
        /// An index outside 1 to MSFS911 is ignored without any error.
        /// </summary>
        public static void WriteMemorySwitch(int Index, int vNewValue)
        {
            if ((Index < 1) || (Index > MSFS911))
            {
                return;
            }
            else
            {
                MS_Data[Index] = vNewValue;
            }
        }

        /// <summary>
        /// Keeps only printable ASCII (0x20 to 0x7E) and the 0x1a character, so "1,2\r\n" followed
        /// by 0x1a becomes "1,2" followed by 0x1a; a null buffer throws.
        /// </summary>
        public static string DelGarbageMemory(string Buf)
        {
            int i;
            int k;
            string TBuf;
            char c;
            int I;

            TBuf = "";
            k = Buf.Length;

            for (i = 1; i <= k; i++)
            {
                c = Buf.Substring((i - 1), 1)[0];
                I = (int)c;
                if (I == 0x1a)
                {
                    TBuf = TBuf + c.ToString();
                }
                else if (I >= 0x20 && I <= 0x7e)
                {
                    TBuf = TBuf + c.ToString();
                }
            }
            return (TBuf);
        }


    }
}
