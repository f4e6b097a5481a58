/*
 * Drives one stage axis through CtlClass and SGRS232C. Each public method builds a command string
 * with SGRS232C.SGobj, appends SGRS232C.Comm_Delimiter and sends it with CtlClass.SGWrite. Most
 * methods then wait on CtlClass.Wait_Ready, and the motion commands also wait on
 * CtlClass.Wait_Stop, so they return only after the move ends. Acc_Flg is a per-instance busy
 * flag: Check_2Acc sets it when a guarded method starts and that method clears it on each return
 * path.
 */
namespace FS_911Sample
{
    class IAxesClass
    {
        public const int m_def_CurrentPosition = 0;

        private int m_AxisNumber;
        private double m_CurrentPosition;
        /// <summary>
        /// Busy flag set by Check_2Acc. While it is true, guarded methods fail at once: they return
        /// false, or 0 from GetPosition.
        /// </summary>
        private bool Acc_Flg;

        /// <summary>
        /// Static default of 1 (Axis1). The constructor does not copy it into m_AxisNumber, so
        /// AxisNumber reads 0 until a caller sets it.
        /// </summary>
        public static int m_def_AxisNumber = (int)IAxisNumber.Axis1;
        /// <summary>
        /// Axis1 is 1 and Axis2 is 2; the axis number is sent to SGobj as a plain int.
        /// </summary>
        public enum IAxisNumber
        {
            Axis1 = 1,
            Axis2,
        }

        public IAxesClass()
        {
            m_CurrentPosition = 0;
            Acc_Flg = false;
        }

        public int AxisNumber
        {
            get { return m_AxisNumber; }
            set { this.m_AxisNumber = value; }
        }
        public double CurrentPosition
        {
            // Sends no command; it refreshes the cached field from SGRS232C.AxisCpos on each read,
            // whatever AxisNumber is.
            get
            {
                m_CurrentPosition = SGRS232C.AxisCpos;
                return m_CurrentPosition;
            }
        }
        
        /// <summary>
        /// Sends the remote-mode command and then waits for ready; returns false if the call is
        /// already busy or either step fails.
        /// </summary>
        public bool RemoteMode()
        {
            //2重アクセスチェック
            if (!(Check_2Acc())) return false;
            //送信コマンド禁止解除・・・送信するのにます必要なメソッド
            CtlClass.WR_Stp = true;


            if (!(CtlClass.SGWrite(SGRS232C.SGobj.ModeRemote() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Returns 0 on any failure, which a caller cannot tell apart from a real position of 0.
        /// </summary>
        public int GetPosition()
        {
            //2重アクセスチェック
            if (!(Check_2Acc())) return 0;
            //送信コマンド禁止解除・・・送信するのにます必要なメソッド
            CtlClass.WR_Stp = true;

            //送信バッファ、受信バッファのクリア、コントローラ状態の一時停止
            //状態以上無ければ抜ける
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return 0;
            }

            //SGステータス要求
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.StatusQ(0))))
            {
                Acc_Flg = false;
                return 0;
            }
            //受信
            string sRBuff = string.Empty;
            if (!(CtlClass.SGRead(ref sRBuff)))
            {
                Acc_Flg = false;
                return 0;
            }
            // The flag is cleared before parsing, so an int.Parse exception on non-integer text
            // does not leave the instance busy.
            Acc_Flg = false;
            //現在位置の取得
            return int.Parse(SGRS232C.SGobj.Get_Coordinate_Value(sRBuff, this.AxisNumber));
        }

        /// <summary>
        /// Queues a relative move of Vdata in the given Unit, starts it with Go and blocks until
        /// Wait_Stop reports the stage stopped. Unlike the other guarded methods, it does not set
        /// CtlClass.WR_Stp.
        /// </summary>
        public bool MoveRelativity(int Unit, double Vdata)
        {

            //2重アクセスチェック
            if (!(Check_2Acc())) return false;
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.MoveRelativity(Unit, this.AxisNumber, Vdata) + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //GOコマンド
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.Go() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //送信コマンドチェック
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            //動作終了チェック・原点復帰指令チェック
            if (!(CtlClass.Wait_Stop()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Direction and Speed are passed straight to SGobj.Jog; the call then blocks until
        /// Wait_Stop returns.
        /// </summary>
        public bool Jog(bool Direction, bool Speed)
        {

            //2重アクセスチェック
            if (!(Check_2Acc())) return false;
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.Jog(this.AxisNumber, Direction, Speed) + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //送信コマンドチェック
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            //動作終了チェック・原点復帰指令チェック
            if (!(CtlClass.Wait_Stop()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Sets the logical origin of this axis to zero. The stage does not move, so there is no
        /// Wait_Stop.
        /// </summary>
        public bool ResetPosition()
        {
            //2重アクセスチェック
            if (!(Check_2Acc())) return false;
            CtlClass.WR_Stp = true;

            if (!(CtlClass.SGWrite(SGRS232C.SGobj.SetZeroLogicalOrigin(this.AxisNumber) + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //送信コマンドチェック
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Uses the Axis parameter, not this instance's AxisNumber, and needs Go to start the
        /// return.
        /// </summary>
        public bool ReturnLogicalOrigin(int Axis)
        {
            //2重アクセスチェック
            if (!(Check_2Acc())) return false;
            CtlClass.WR_Stp = true;

            //LRコマンド
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.ReturnLogicalOrigin(Axis) + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //GOコマンド
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.Go() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //送信コマンドチェック
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            //動作終了チェック・原点復帰指令チェック
            if (!(CtlClass.Wait_Stop()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Unlike ReturnLogicalOrigin, no separate Go is sent before waiting.
        /// </summary>
        public bool ReturnOrigin()
        {
            //2重アクセスチェック
            if (!(Check_2Acc())) return false;
            CtlClass.WR_Stp = true;

            if (!(CtlClass.SGWrite(SGRS232C.SGobj.ReturnOrigin(this.AxisNumber) + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //送信コマンドチェック
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            //動作終了チェック・原点復帰指令チェック
            if (!(CtlClass.Wait_Stop()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Not guarded by Check_2Acc, so it can be called while a guarded method runs. Each exit
        /// clears Acc_Flg even though this method never set it.
        /// </summary>
        public bool StopStage()
        {
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.StopStage(this.AxisNumber) + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            //送信コマンドチェック
            if (!(CtlClass.Wait_Ready()))
            {
                Acc_Flg = false;
                return false;
            }
            //動作終了チェック・原点復帰指令チェック
            if (!(CtlClass.Wait_Stop()))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Only sends the query; any reply is left for another caller to read.
        /// </summary>
        public bool CheckStageNum()
        {
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.CheckStageNum() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            return true;
        }

        public bool ControllerIdn()
        {
            if (!(CtlClass.SGWrite(SGRS232C.SGobj.CheckIdn() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            return true;
        }

        public bool StopStageEmergency()
        {
            // While CtlClass reports a write in progress, only CtlClass.WR_Move_Stp is raised and
            // true is returned without sending.
            if (CtlClass.WR_Doing)
            {
                CtlClass.WR_Move_Stp = true;
                return true;
            }

            if (!(CtlClass.SGWrite(SGRS232C.SGobj.StopStageEmergency() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            Acc_Flg = false;
            return true;
        }

        /// <summary>
        /// Same WR_Doing shortcut as StopStageEmergency, but the success path leaves Acc_Flg
        /// unchanged.
        /// </summary>
        public bool ReleaseStopEmergency()
        {
            if (CtlClass.WR_Doing)
            {
                CtlClass.WR_Move_Stp = true;
                return true;
            }

            if (!(CtlClass.SGWrite(SGRS232C.SGobj.ReleaseStageEmergency() + SGRS232C.Comm_Delimiter)))
            {
                Acc_Flg = false;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Test-and-set guard: the first caller gets true and marks the instance busy; later
        /// callers get false until the flag is cleared.
        /// </summary>
        private bool Check_2Acc()
        {
            if (Acc_Flg)
            {
                return false;

            }
            else
            {
                Acc_Flg = true;
                return true;
            }
        }

    }
}
