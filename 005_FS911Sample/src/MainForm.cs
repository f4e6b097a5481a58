using System;
using System.Drawing;
using System.IO.Ports;
using System.Windows.Forms;

namespace FS_911Sample
{
    /// <summary>
    /// Main window: sets the link (serial port or LAN), the controller, the unit and the timeouts, and opens the
    /// LAN settings, unit, connection test, stage control and terminal windows. Stage control and the terminal
    /// open once a connection test has passed.
    /// </summary>
    public class MainForm : Form
    {
        public RadioButton RadioRS232C = new RadioButton(), RadioLAN = new RadioButton();
        public TextBox TextPort = new TextBox();
        public Button ButtonLan = new Button(), ButtonUnit = new Button(), ButtonTest = new Button(),
            ButtonControl = new Button(), ButtonTerminal = new Button(), ButtonEnd = new Button();
        public PictureBox PictureStage = new PictureBox();

        public MainForm()
        {
            bool jp = SGRS232C.Language;
            Text = "FC-911Sample";
            ClientSize = new Size(420, 300);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            StartPosition = FormStartPosition.CenterScreen;
            var group = new GroupBox { Text = jp ? "通信" : "Interface", Bounds = new Rectangle(12, 12, 190, 110) };
            RadioRS232C.Text = "RS-232C";
            RadioRS232C.Bounds = new Rectangle(12, 20, 80, 22);
            RadioRS232C.Checked = true;
            TextPort.Text = "COM1";
            TextPort.Bounds = new Rectangle(96, 20, 80, 22);
            RadioLAN.Text = "LAN";
            RadioLAN.Bounds = new Rectangle(12, 50, 80, 22);
            ButtonLan.Text = jp ? "LAN設定" : "LAN settings";
            ButtonLan.Bounds = new Rectangle(12, 76, 164, 26);
            group.Controls.AddRange(new Control[] { RadioRS232C, TextPort, RadioLAN, ButtonLan });
            PictureStage.Image = Properties.Resources.STstage;
            PictureStage.Bounds = new Rectangle(12, 130, 190, 158);
            PictureStage.SizeMode = PictureBoxSizeMode.Zoom;
            Controls.Add(group);
            Controls.Add(PictureStage);
            var buttons = new[] { ButtonUnit, ButtonTest, ButtonControl, ButtonTerminal, ButtonEnd };
            var texts = jp ? new[] { "単位設定", "接続テスト", "ステージ操作", "ターミナル", "終了" }
                           : new[] { "Unit", "Connection test", "Stage control", "Terminal", "End" };
            for (int i = 0; i < buttons.Length; i++)
            {
                buttons[i].Text = texts[i];
                buttons[i].Bounds = new Rectangle(216, 18 + i * 54, 190, 44);
                Controls.Add(buttons[i]);
            }
            ButtonLan.Click += (s, e) => Open(new FLanSetting());
            ButtonUnit.Click += (s, e) => Open(new FStages());
            ButtonTest.Click += ButtonTest_Click;
            ButtonControl.Click += (s, e) => Open(new FAxisCtl());
            ButtonTerminal.Click += (s, e) => Open(new FTerminal());
            ButtonEnd.Click += (s, e) => Close();
            FormClosed += (s, e) => { if (SGRS232C.SerialPort1.IsOpen) SGRS232C.SerialPort1.Close(); };

            SGRS232C.SerialPort1 = new SerialPort();
            SGRS232C.Comm_Port = 1;
            SGRS232C.Comm_BaudRate = 9600;
            SGRS232C.Comm_DataBits = 8;
            SGRS232C.Comm_Parity = Parity.None;
            SGRS232C.Comm_StopBits = StopBits.One;
            SGRS232C.Comm_Flow64 = Handshake.RequestToSend;
            SGRS232C.Comm_Delimiter = "\r\n";
            SGRS232C.Comm_Timeout = 10;
            CtlClass.CmdTimOut = 30;
            CtlClass.StpTimOut = 60;
            SGRS232C.SGobj = new FS911();
            SGRS232C.STController = "911";
            SGRS232C.Unit = 1;
            SGRS232C.UnitStr = "nm";
            SGRS232C.MovePerPulse = 1;
            SGRS232C.SetStageDetail();    // the stage's full step, which a divide set in the per-pulse windows splits
            SGLANC.LAN_RemoteHost = SGLANC.Host;
            SGLANC.LAN_RemotePort = SGLANC.PortNum;
            SGLANC.LAN_TimeOut = SGLANC.TimeOut;
            EnableFunctions();
        }

        void EnableFunctions()
        {
            ButtonControl.Enabled = ButtonTerminal.Enabled = SGRS232C.std_IsTestable;
            RadioRS232C.Enabled = RadioLAN.Enabled = TextPort.Enabled = !SGRS232C.std_IsTestable;
        }

        // The windows close by disposing themselves, after which Mono leaves this window disabled.
        void Open(Form dialog)
        {
            dialog.ShowDialog(this);
            dialog.Dispose();
            Enabled = true;
        }

        void ButtonTest_Click(object sender, EventArgs e)
        {
            if (!SGRS232C.std_IsTestable)
            {
                SGRS232C.Interface = RadioLAN.Checked ? SGRS232C.IF_LAN : SGRS232C.IF_RS232C;
                var port = SGRS232C.SerialPort1;
                if (!port.IsOpen)
                {
                    port.PortName = TextPort.Text;
                    port.BaudRate = SGRS232C.Comm_BaudRate;
                    port.DataBits = SGRS232C.Comm_DataBits;
                    port.Parity = SGRS232C.Comm_Parity;
                    port.StopBits = SGRS232C.Comm_StopBits;
                    port.Handshake = SGRS232C.Comm_Flow64;
                }
            }
            Open(new FTest());
            EnableFunctions();
        }
    }
}
