/*
 * Keeps one TcpClient in static members so the rest of the program can open a TCP link, send ASCII
 * text and poll replies back. The constructor creates that client and a Forms timer that bounds
 * reads, and stores both in static fields. An SGLANC must therefore be constructed before
 * SGIOOpen, SGIOWrite or SGIORead, and each new instance replaces both objects for every caller.
 * The read loops pump the message loop while they poll, so the timer's Tick can set Timer_Flag.
 * They report their outcome through IO_Error and IO_Busy as well as through the return value, and
 * failure message boxes appear only while Msg_Show is true.
 */
using System;
using System.Text;
using System.Windows.Forms;
using System.Net.Sockets;
using System.Threading;

namespace FS_911Sample
{
    //'機能 
    //'1.送信
    //'2.受信
    //'3.サーバからの接続状態の取得
    //'4.接続状態の取得

    public class SGLANC 
    {
        //--------------------------------------------------------------------------------
        //SGIO 定義
        //プロパティ定義
        //'通信設定用共有変数
        public static SGLANC LANobj;
        //変数の定義
        public int LAN_bytesTotal;
        /// <summary>
        /// Single-byte slots for the Telnet methods: Telnet_Read leaves the last received byte in
        /// bytReceiveData, and TelnetByteWrite sends bytSendData.
        /// </summary>
        public Byte bytReceiveData;
        public Byte bytSendData;

        /// <summary>
        /// Assigning TimerTrack runs its setter, which moves the Tick handler onto the new timer.
        /// The new TcpClient starts unconnected and is shared through the static TcpLan by every
        /// instance and by the static methods.
        /// </summary>
        public SGLANC()
        {
            TimerTrack = new System.Windows.Forms.Timer();
            TcpLan = new TcpClient();
        }

        //'共有プロパティ
        //'ホスト名プロパティ（プロパティ処理）
        public static string Host
        {
            get
            {
                return d_Host;
            }
            set
            {
                d_Host = value;
            }
        }
        //'ポート名プロパティ
        public static int PortNum
        {
            get
            {
                return d_PortNum;
            }
            set
            {
                d_PortNum = value;
            }
        }
        //共有変数
        public static string LAN_RemoteHost;
        public static int LAN_RemotePort;
        public static string LAN_Delimiter;
        public static int LAN_TimeOut;
        public static short LAN_Wait;
        //'//--------------------------------------------------------------------------------
        //'●■◆●■◆ 専用クライアント用プロパティ ◆●■◆●■
        public static TcpClient TcpLan;
        //'使用可能なバイト数
        public int Available
        {
            get
            {
                return TcpLan.Available;
            }
        }
        //'基になるソケット
        public Socket Socket
        {
            get
            {
                return TcpLan.Client;
            }
            set
            {
                TcpLan.Client = value;
            }
        }
        //'ソケットが接続されているかどうかを示す値を取得します。
        public bool Connected
        {
            get
            {
                return TcpLan.Connected;
            }
        }
        //'LocalEndPoint として使用する TcpListener を初期化するときに Bind メソッドに渡す IPEndPoint インスタンスを 1 つだけ使用することを示す値を取得/設定 
        public bool ExclusiveAddressUse
        {
            get
            {
                return TcpLan.ExclusiveAddressUse;
            }
            set
            {
                TcpLan.ExclusiveAddressUse = value;
            }
        }
        //'指定したソケットの LingerState プロパティを取得または設定
        public LingerOption LingerState
        {
            get
            {
                return TcpLan.LingerState;
            }
            set
            {
                TcpLan.LingerState = value;
            }
        }
        //'Tcp 遅延アルゴリズムが有効であるか無効であるかを示す値を取得/設
        public bool NoDelay
        {
            get
            {
                return TcpLan.NoDelay;
            }
            set
            {
                TcpLan.NoDelay = value;
            }
        }
        //'受信バッファサイズ  取得/設定 
        public int ReceiveBufferSize
        {
            get
            {
                return TcpLan.ReceiveBufferSize;
            }
            set
            {
                TcpLan.ReceiveBufferSize = value;
            }
        }
        //'受信がタイムアウトするまでの時間 （ミリ秒）
        public int ReceiveTimeout
        {
            get
            {
                return TcpLan.ReceiveTimeout;
            }
            set
            {
                TcpLan.ReceiveTimeout = value;
            }
        }
        //'送信バッファサイズ まで待機するミリ秒数を取得します
        public int SendBufferSize
        {
            get
            {
                return TcpLan.SendBufferSize;
            }
            set
            {
                TcpLan.SendBufferSize = value;
            }
        }
        //'送信がタイムアウトするまでに待機するミリ秒数を取得または設定します。
        public int SendTimeout
        {
            get
            {
                return TcpLan.SendTimeout;
            }
            set
            {
                TcpLan.SendTimeout = value;
            }
        }
        //'基本クラスのプロパティ
        private static string d_Host = "localhost";
        /// <summary>
        /// Host and PortNum start as localhost and 80 and are read by SGIOOpen, so they have to be
        /// set before it is called.
        /// </summary>
        private static int d_PortNum = 80;
        /// <summary>
        /// The controller's "\r\n" on every platform. SGIORead cuts replies at its first occurrence; SGIOWrite
        /// appends it only when IO_WrtAddDelimiter is set.
        /// </summary>
        private static string d_Delimiter = "\r\n";
        /// <summary>
        /// Read timeout in seconds: Start_Timer receives TimeOut * 10 and multiplies that by 100,
        /// so the default of 10 gives a 10000 ms timer.
        /// </summary>
        private static int d_TimeOut = 10;
        //'★★区切り文字
        public static string Delimiter
        {
            get
            {
                return d_Delimiter;
            }
            set
            {
                d_Delimiter = value;
            }
        }
        //'★★書込区切り付加
        private static bool IO_d_WrtAddDelimiter = false;
        public static bool IO_WrtAddDelimiter
        {
            get
            {
                return IO_d_WrtAddDelimiter;
            }
            set
            {
                IO_d_WrtAddDelimiter = value;
            }
        }
        //'★★読込タイムアウト
        public static int TimeOut
        {
            get
            {
                return d_TimeOut;
            }
            set
            {
                // A value outside 0 to 600 is ignored and the previous timeout stays. A value of 0
                // turns off the timer in SGIORead.
                if (value >= 0 & value <= 600)
                {
                    d_TimeOut = value;
                }
            }
        }
        //'★★読込DoEvents
        private static bool IO_d_Read_DoEvents = true;
        public static bool IO_Read_DoEvents
        {
            get
            {
                return IO_d_Read_DoEvents;
            }
            set
            {
                IO_d_Read_DoEvents = value;
            }
        }
        //'★★読込中止
        private static bool IO_d_Read_Stop = false;
        /// <summary>
        /// SGIORead checks this flag once per polling pass and returns false when it is set. The
        /// flag is not cleared there, so each later read also stops after its first pass until the
        /// caller resets it.
        /// </summary>
        public static bool IO_Read_Stop
        {
            get
            {
                return IO_d_Read_Stop;
            }
            set
            {
                IO_d_Read_Stop = value;
            }
        }
        //'★★オープン情報
        //'オープン情報の確認
        private static bool IO_d_Open_State = false;
        public static bool IO_Open_State
        {
            get
            {
                return IO_d_Open_State;
            }
            set
            {
                IO_d_Open_State = value;
            }
        }
        //'★★エラー情報
        private static int IO_d_Error = 0;
        /// <summary>
        /// Result code of the last SGIO call: 0 means success, -1 open failed, -2 close failed, -3
        /// the stream was not writable, and -4 the read timed out or threw. The Telnet methods
        /// leave it unchanged.
        /// </summary>
        public static int IO_Error
        {
            get
            {
                return IO_d_Error;
            }
            set
            {
                IO_d_Error = value;
            }
        }
        //'★★処理中
        private static bool IO_d_Busy = false;
        //IO_Busy 同期処理
        public static bool IO_Busy
        {
            // True only while SGIORead is running. Every exit from SGIORead, including the
            // exception path, sets it back to false.
            get
            {
                return IO_d_Busy;
            }
            set
            {
                IO_d_Busy = value;
            }
        }
        //'★★メッセージ表示制御
        public static bool Msg_Show = true;
        //'//--------------------------------------------------------------------------------
        //'SGIO公開メソッド
        //'機能
        //'デバイスのＯＰＥＮ（ＯＰＥＮ） 
        public static bool SGIOOpen()
        {
            // Connect blocks until the connection is made or fails. Any exception, such as an
            // unresolved host or a refused port, becomes IO_Error -1 and a false result. A closed
            // TcpClient cannot connect again, so after SGIOClose a new SGLANC has to be
            // constructed before reopening.
            try
            {
                IO_Error = 0;
                TcpLan.Connect(Host, PortNum);
                // IO_Open_State turns true only after Connect has returned without throwing.
                IO_Open_State = true;
                return true;
            }
            catch (Exception ex)
            {
                //'♦エラー処理♦
                //'オープンエラー
                IO_Error = -1;
                //'メッセージ表示制御
                if (Msg_Show == true)
                {
                    MessageBox.Show("Error occured in SGIOOpen(TCP/IP) !" + Environment.NewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                return false;
            }
        }
        //'//---------
        //'機能
        //'デバイスのＣＬＯＳＥ（ＣＬＯＳＥ） 
        public bool SGIOClose()
        {
            // Closing releases the client shared by every SGLANC user. IO_Open_State is cleared
            // only when Close does not throw, and a failure becomes IO_Error -2.
            try
            {
                //'♦エラー情報クリアー
                IO_Error = 0;
                //'●基準処理●
                TcpLan.Close();
                IO_Open_State = false;
                return true;
            }
            catch (Exception)
            {
                //'♦エラー処理♦
                //'クローズエラー
                IO_Error = -2;

                if (Msg_Show == true)
                {
                    MessageBox.Show("Error occured in SGIOClose(TCP/IP) !", "TCP/IP" + Environment.NewLine, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                return false;
            }
        }
        //'//---------
        //'機能
        //'2つの値の加算（動的）
        public static object AddObject(dynamic left, dynamic right)
        {
            // The operator is resolved at run time, so a string command plus the string delimiter
            // is concatenated; for example "ABC" and "\r\n" give "ABC\r\n".
            return left + right;
        }
        //'//---------
        //'機能
        //'デバイスへの書込処理（ＯＰＥＮ） 
        public static bool SGIOWrite(object Wcmd)
        {
            //'♦エラー情報クリアー
            IO_Error = 0;
            //'デリミタ→文字列で取得
            string Delimiter = SGLANC.Delimiter;
            //'★★書込区切り付加制御★★
            object WCommand;
            // This is off by default: callers pass the command with its terminator (Comm_Delimiter, or
            // Delimiter in the terminal).
            if ((IO_WrtAddDelimiter))
            {
                WCommand = AddObject(Wcmd, Delimiter);
            }
            else
            {
                WCommand = Wcmd;
            }

            // GetStream throws when the client is not connected. This method has no try block, so
            // that exception, like one from Write, reaches the caller instead of setting IO_Error.
            NetworkStream ns = TcpLan.GetStream();
            // ASCII encoding turns any character above 0x7F into '?' before sending.
            byte[] sendBytes = System.Text.Encoding.ASCII.GetBytes(WCommand.ToString());
            if ((ns.CanWrite))
            {
                ns.Write(sendBytes, 0, sendBytes.Length);
                return true;
            }
            // Code -3 means the stream reported it cannot be written, so no bytes were sent.
            IO_Error = -3;
            if ((Msg_Show == true))
            {
                MessageBox.Show("Error occured in SGIOWrite(TCP/IP) !" + Environment.NewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return false;
        }
        //'//---------
        //'機能
        //'デバイスへの読込処理（ＯＰＥＮ） 
        public static bool SGIORead(ref object Rcmd, int Rnum = 0)
        {

            object Rstr;
            string Rdel = "";
            try
            {
                // The 50 ms pause lets bytes already in flight arrive before the single
                // DataAvailable test below, which otherwise ends the read at once.
                Thread.Sleep(50);
                Application.DoEvents();

                IO_Busy = true;
                //情報のクリアー
                IO_Error = 0;
                bool Timeout_Flag = false;

                int LengthDelimi;
                Rdel = Delimiter;

                // Each pass reads at most 3073 bytes; a longer reply arrives over several passes
                // and is appended to Rstr.
                const int BUFFER_SIZE = 3073;
                NetworkStream ns = TcpLan.GetStream();
                int bytes;
                Byte[] buffer = new Byte[BUFFER_SIZE];
                Rstr = "";

                //データを受信
                if (!(ns.DataAvailable))
                {
                    // Nothing was buffered after the pause, so the read succeeds at once with an
                    // empty reply instead of waiting for the timeout. The caller sees true and "",
                    // not a timeout.
                    IO_Busy = false;
                    Rcmd = "";
                    return true;
                }

                if (TimeOut != 0)
                {
                    // TimeOut seconds become TimeOut * 1000 ms in Start_Timer; for example, 10
                    // gives 10000 ms. With TimeOut 0 no timer runs, and the loop ends only on the
                    // delimiter, on Rnum or on IO_Read_Stop.
                    Start_Timer(TimeOut * 10);
                }
                do
                {
                    //DoEvents制御
                    if (IO_Read_DoEvents == true)
                    {
                        // The Forms timer raises Tick through the message queue, so Timer_Flag can
                        // turn true only while messages are pumped, as they are here.
                        Application.DoEvents();
                    }

                    // Read is called only when data is buffered, so a reply cut short or a closed
                    // link ends in the timeout below instead of blocking.
                    bytes = ns.DataAvailable ? ns.Read(buffer, 0, buffer.Length) : 0;
                    // ASCII decoding maps bytes above 0x7F to '?'. Rstr accumulates all text
                    // received since the read began.
                    Rstr = Rstr + System.Text.Encoding.ASCII.GetString(buffer, 0, bytes);

                    //'★★読込中止★★
                    if ((IO_Read_Stop == true))
                    {
                        IO_Busy = false;
                        Stop_Timer();
                        return false;
                    }

                    //受信データ終端文字確認
                    if ((string.IsNullOrEmpty(Rdel) == false))
                    {
                        // Rstr is searched from its start on each pass, so a delimiter split
                        // across two reads is found once both halves have arrived. The reply
                        // returned is the text before the first delimiter: "OK\r\nNEXT" gives
                        // "OK", and the rest is dropped.
                        LengthDelimi = Convert.ToString(Rstr).IndexOf(Rdel);
                        if ((LengthDelimi >= 0))
                        {
                            Rcmd = Convert.ToString(Rstr).Substring(0, LengthDelimi);
                            Rstr = Rcmd;
                            Stop_Timer();
                            IO_Busy = false;
                            return true;
                        }
                    }

                    // This check comes after the delimiter test, so a reply that contains the
                    // delimiter is cut there even when it is longer than Rnum. Otherwise, once
                    // Rstr reaches Rnum characters the whole of it is returned, possibly more:
                    // with Rnum 5, "ABCDEFG" comes back as all 7 characters.
                    if (Rnum != 0 && Rstr.ToString().Length >= Rnum)
                    {
                        Rcmd = Rstr;
                        Stop_Timer();
                        IO_Busy = false;
                        return true;
                    }
                    //'タイムアウトを指定時はタイマー監視
                    if (TimeOut != 0)
                    {
                        //'タイムアウトを指定時はタイマー監視
                        if ((Check_Timer() == true))
                        {
                            // Start_Timer cleared Timer_Flag, so it is true only when a full
                            // interval has passed since this read's timer started.
                            Stop_Timer();
                            Timeout_Flag = true;
                        }
                        if ((Timeout_Flag == true))
                        {
                            break;
                        }
                    }
                } while (true);


                //'♦エラー処理♦
                //'タイムアウトエラー
                //'タイムアウトの処理部
                //'メッセージ表示制御
                if ((Msg_Show == true))
                {
                    MessageBox.Show("Comunnication is TimeOut in SGIORead(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                // On timeout the partial text is handed back without any delimiter cut, together
                // with false and IO_Error -4, the same code the exception path uses.
                Rcmd = Rstr;
                IO_Busy = false;
                IO_Error = -4;
                return false;
            }
            catch (Exception)
            {
                //'処理中止
                Stop_Timer();
                // Rcmd is not assigned on this path, so the caller's variable keeps its previous
                // value.
                IO_Busy = false;
                //'通信エラー
                IO_Error = -4;
                //'メッセージ表示制御
                if ((Msg_Show == true))
                {
                    MessageBox.Show("Error occured in SGIORead(TCP/IP) !" + Environment.NewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                return false;
            }
        }

        //'//--------------------------------------------------------------------------------
        //' TCP/IPプライベートメソッド
        //'機能
        //'タイマー準備
        private static void Start_Timer(double Interval)
        {
            // Clearing Timer_Flag first makes a Tick left over from an earlier read harmless.
            // Interval is taken in tenths of a second and scaled by 100 to milliseconds: callers
            // pass TimeOut * 10, so TimeOut 3 gives 30 and then 3000 ms.
            Timer_Flag = false;
            TimerTrack.Interval = Convert.ToInt32(Interval) * 100;
            // The timer keeps firing at each interval until Stop_Timer disables it; the first Tick
            // is the one that matters, because every Tick only sets the flag.
            TimerTrack.Enabled = true;
        }
        //'//---------
        //'機能
        //'タイマー停止
        private static void Stop_Timer()
        {
            TimerTrack.Enabled = false;
        }
        //'//---------
        //'機能
        //'タイマー状態確認
        private static bool Check_Timer()
        {
            return Timer_Flag;
        }
        //'//---------
        //'機能
        //'タイマー処理
        //タイマー処理は同期処理で行わないと、共有変数でクリティカル制御が効かないため
        private static System.Windows.Forms.Timer _TimerTrack;
        private static bool Timer_Flag;
        private static System.Windows.Forms.Timer TimerTrack
        {
            // Synchronized on a static member locks on the type, so reading the timer and swapping
            // it, handler move included, do not interleave across threads.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _TimerTrack;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // The handler is unhooked from the old timer before it is hooked to the new one,
                // so a replaced timer can no longer set Timer_Flag.
                if (_TimerTrack != null)
                {
                    _TimerTrack.Tick -= TimerTrack_Tick;
                }
                _TimerTrack = value;
                if (_TimerTrack != null)
                {
                    _TimerTrack.Tick += TimerTrack_Tick;
                }
            }
        }
        //タイマー処理は同期処理で行わないと、共有変数でクリティカル制御が効かないため
        private static void TimerTrack_Tick(object Sender, EventArgs e)
        {
            // Only raises the flag; the read loops poll it through Check_Timer and stop the timer
            // themselves.
            Timer_Flag = true;
        }
        //'//--------------------------------------------------------------------------------

        public bool Telnet_Read()
        {
            // Waits for one chunk of up to 1025 bytes and records its length in LAN_bytesTotal.
            // The copy loop overwrites bytReceiveData on each step, so only the last byte of the
            // chunk remains. Unlike SGIORead, it does not touch IO_Error or IO_Busy and does not
            // check IO_Read_Stop.
            byte[] buffer = new Byte[1025];
            try
            {
                int size = 0;
                NetworkStream ns = TcpLan.GetStream();

                bool Timeout_Flag = false;
                Start_Timer(TimeOut * 10);
                //データ受信チェック
                do
                {
                    if (IO_Read_DoEvents == true)
                    {
                        Application.DoEvents();
                    }
                    if ((ns.DataAvailable))
                    {
                        // Read returns as soon as some bytes are available, so a reply sent in
                        // several segments may be split across calls.
                        size = ns.Read(buffer, 0, buffer.Length);
                        LAN_bytesTotal = size;
                        long i;
                        long loopTo = size - 1L;
                        for (i = 0L; i <= loopTo; i++)
                            bytReceiveData = buffer[(int)i];
                        Stop_Timer();
                        return true;
                    }
                    //'タイムアウトを指定時はタイマー監視
                    if ((TimeOut != 0))
                    {
                        //'タイムアウトを指定時はタイマー監視
                        if ((Check_Timer() == true))
                        {
                            Stop_Timer();
                            Timeout_Flag = true;
                        }
                        if ((Timeout_Flag == true))
                        {
                            break;
                        }
                    }

                } while (true);

                //'タイムアウトのエラー部
                //'メッセージ表示制御
                if ((Msg_Show == true))
                {
                    MessageBox.Show("Comunnication is TimeOut in Telnet_Read(TCP/IP) !", "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                return false;
            }
            catch (System.Exception)
            {
                Stop_Timer();
                //'メッセージ表示制御
                if ((Msg_Show == true))
                {
                    MessageBox.Show("Error occured in Telnet_Read(TCP/IP) !" + Environment.NewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                return false;
            }
        }

        //'//---------
        //'機能
        //'デバイスへの書込処理（ＯＰＥＮ） 
        public bool TelnetByteWrite()
        {
            //バイトデータの送信
            NetworkStream ns = TcpLan.GetStream();
            byte[] sendBytes = System.Text.Encoding.ASCII.GetBytes(bytSendData.ToString());
            // Nothing is sent when the stream reports it cannot be written, and this method does
            // not set IO_Error.
            if ((ns.CanWrite))
            {
                ns.Write(sendBytes, 0, sendBytes.Length);
                return true;
            }
            if ((Msg_Show == true))
            {
                MessageBox.Show("Error occured in TelnetByteWrite(TCP/IP) !" + Environment.NewLine, "TCP/IP", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return false;
        }
    }
}
