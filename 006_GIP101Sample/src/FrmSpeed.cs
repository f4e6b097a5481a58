/*
 * Lets the user set the speed of one stage axis. The caller fills SlowS, FastS and RateS in pulse
 * terms, shows the form, and reads the values back when Answer is true. On load, the stage type
 * picks the track bar's top end and a reference text of per-stage maximum speeds, and FastS is
 * shown in display units in both the text box and the bar. Typing, moving the bar or confirming
 * the detail dialog each rewrite the three values, converting between units and pulses through
 * StdClass. Cancel or closing the window leaves Answer false.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace GIP101Sample
{
	public partial class FrmSpeed : System.Windows.Forms.Form
	{

		public FrmSpeed()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Pulse bounds checked by TextSpeed_Validating; they are zero until Load assigns them, and
		/// FastMin also becomes the track bar minimum.
		/// </summary>
		private int FastMax;
		private int FastMin;
		/// <summary>
		/// Pulse value for the track bar's top end, written by GetMaxSpeedStr for the current stage
		/// type; Load reads it only after that call.
		/// </summary>
		private int TrackBarFastMax;



		int d_SlowS;
		int d_FastS;
		int d_RateS;
		bool d_Answer;

		/// <summary>
		/// Speed values exchanged with the caller and with FrmSpeedDetail, held in pulses and
		/// converted with StdClass for display.
		/// </summary>
		public int SlowS
		{
			set { d_SlowS = value; }
			get { return d_SlowS; }
		}
		public int FastS
		{
			set { d_FastS = value; }
			get { return d_FastS; }
		}
		public int RateS
		{
			set { d_RateS = value; }
			get { return d_RateS; }
		}
		/// <summary>
		/// Read-only to the caller; Load resets it to false and only the Set button makes it true,
		/// so the caller can tell whether the values were confirmed.
		/// </summary>
		public bool Answer
		{
			get { return d_Answer; }
		}

		private void FrmSpeed_Load(object sender, EventArgs e)
		{
			d_Answer = false;
			// LabelUnit needs its final text before GetMaxSpeedStr runs, because most stage cases
			// copy it into the reference text.
			LabelUnit.Text = StdClass.UnitStr + "/sec";
			if (StdClass.Language)
			{
				this.LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度";
				this.Text = "速度設定";
				this.GroupBox1.Text = "速度設定　1軸";
			}
			else
			{
				LabelStr1.Text = "Reference : The maximum speed of the stage";
				this.GroupBox1.Text = "Speed Axis 1";
				this.ButtonDetail.Text = "Detail";
				this.ButtonCancel.Text = "Cancel";
				this.ButtonOK.Text = "Set";
			}
			double vRet;
			int vStrVal;
			// Must run before the track bar setup, since it assigns TrackBarFastMax; it may also
			// append the unit to LabelStr1, so the localized LabelStr1 text is set first.
			string tmpStr = GetMaxSpeedStr();
			LabelStr2.Text = tmpStr;

			FastMin = 1;						//FASTの下限値
			FastMax = 500000;					//FASTの上限値

			////バー用　最大値＝最も(FAST,Z)の大きいモノ
			vRet = StdClass.ConvPulseToUnit(TrackBarFastMax);
			// Tick spacing is a tenth of the range, truncated, with 1 as the floor: a maximum of
			// 25 gives ticks every 2, 120 gives every 12, and 4 gives every 1.
			if (vRet < 10)
			{
				vStrVal = 1;
			}
			else
			{
				vStrVal = (int)(vRet / 10);
			}
			TrackBarSpeed.Minimum = FastMin;
			TrackBarSpeed.Maximum = (int)vRet;
			TrackBarSpeed.TickFrequency = vStrVal;

			vRet = StdClass.ConvPulseToUnit(FastS);
			TextSpeed.Text = vRet.ToString();

			// A TrackBar throws when Value is outside Minimum..Maximum, so the converted FastS is
			// clamped; the text box keeps the unclamped figure.
			if (vRet < TrackBarSpeed.Minimum)
			{
				TrackBarSpeed.Value = TrackBarSpeed.Minimum;
			}
			else if (vRet > TrackBarSpeed.Maximum)
			{
				TrackBarSpeed.Value = TrackBarSpeed.Maximum;
			}
			else
			{
				TrackBarSpeed.Value = (int)vRet;
			}
		}

		private void ButtonCancel_Click(object sender, EventArgs e)
		{
			// Answer stays false, so the caller can tell that values the controls may already have
			// changed were not confirmed.
			d_Answer = false;
			Close();
		}

		private void TextSpeed_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			double vRet;
			int vVal;
			double temp;
			string vStr1, vStr2;

			// Error caption and message follow the same language switch as the labels.
			if (StdClass.Language)
			{
				vStr1 = "入力エラー";
				vStr2 = "エラー";
			}
			else
			{
				vStr1 = "Input Error";
				vStr2 = "Error";
			}

			// Decimal numbers pass, so the displayed unit value is accepted. Once TryParse succeeds, the
			// double.Parse below cannot fail.
			if (!double.TryParse(TextSpeed.Text, out temp))
			{
				// On bad text the box is restored from the current FastS, and e.Cancel keeps focus
				// in the box.
				MessageBox.Show(vStr1, vStr2, MessageBoxButtons.OK, MessageBoxIcon.Error);
				TextSpeed.Text = StdClass.ConvPulseToUnit(FastS).ToString();
				e.Cancel = true;
				return;
			}

			vRet = double.Parse(TextSpeed.Text);
			// The range check is done in pulses, so the 1..500000 limits apply after conversion,
			// whatever the display unit is.
			vVal = StdClass.ConvUnitToPulse(vRet);

			if ((vVal < FastMin) || (FastMax < vVal))
			{
				MessageBox.Show(vStr1, vStr2, MessageBoxButtons.OK, MessageBoxIcon.Error);
				TextSpeed.Text = StdClass.ConvPulseToUnit(FastS).ToString();
				e.Cancel = true;
				return;
			}

			// An unchanged pulse value returns early, so SlowS and RateS, possibly set through the
			// detail dialog, are not overwritten.
			if (vVal == FastS)
				return;

			FastS = vVal;
			// SlowS is a hundredth of FastS by integer division: 25000 gives 250, and anything
			// under 100 gives 0. RateS is reset to 200.
			SlowS = FastS / 100;
			RateS = 200;

			// Clamped as in Load, since the accepted pulse range can reach past the bar's maximum.
			if (vRet < TrackBarSpeed.Minimum)
			{
				TrackBarSpeed.Value = TrackBarSpeed.Minimum;
			}
			else if (vRet > TrackBarSpeed.Maximum)
			{
				TrackBarSpeed.Value = TrackBarSpeed.Maximum;
			}
			else
			{
				TrackBarSpeed.Value = (int)vRet;
			}
		}

		private void TrackBarSpeed_Scroll(object sender, EventArgs e)
		{
			// The bar moves in whole display units, so the text shows an integer and FastS is
			// converted from it; SlowS and RateS are rederived the same way as after typing.
			TextSpeed.Text = TrackBarSpeed.Value.ToString();

			FastS = StdClass.ConvUnitToPulse(TrackBarSpeed.Value);
			SlowS = FastS / 100;
			RateS = 200;

		}

		private void ButtonOK_Click(object sender, EventArgs e)
		{
			d_Answer = true;
			Close();
		}

		private void ButtonDetail_Click(object sender, EventArgs e)
		{
			// The detail form gets the current three values and the reference text, and it is
			// disposed on both paths after ShowDialog returns.
			FrmSpeedDetail f2 = new FrmSpeedDetail();
			f2.SlowS = SlowS; f2.FastS = FastS; f2.RateS = RateS;
			f2.LabelStr2.Text = LabelStr2.Text;
			f2.ShowDialog();
			if (!f2.Answer)
			{
				f2.Dispose();
				return;
			}

			// Values are copied back only when the detail form was confirmed; the text box is
			// refreshed from the new FastS and focus moves to the Set button.
			SlowS = (f2.SlowS);
			FastS = (f2.FastS);
			RateS = (f2.RateS);
			f2.Dispose();
			double vRet = StdClass.ConvPulseToUnit(FastS);
			TextSpeed.Text = vRet.ToString();
			ButtonOK.Select();
		}

		/// <summary>
		/// Returns the reference text of maximum speeds for StdClass.StageType and, as a side
		/// effect, sets TrackBarFastMax to that stage's largest listed speed through
		/// ConvUnitToPulse_2. When UnitType is 0 the listed figures also pass through
		/// ConvUnitToPulse_2 before being shown; otherwise the plain figures are shown.
		/// </summary>
		private string GetMaxSpeedStr()
		{
			string vStr;
			int vMaxSpeed1, vMaxSpeed2, vMaxSpeed3;

			switch (StdClass.StageType)
			{
				// No stage shows no reference text and falls back to a bar maximum of 25, like
				// stSGSPACT and the default case.
				case StdClass.stNONE:
					vStr = "";
					TrackBarFastMax = StdClass.ConvUnitToPulse_2(25);
					break;
				case StdClass.stSGSP15:
					if (StdClass.UnitType == 0)
					{
						vMaxSpeed1 = StdClass.ConvUnitToPulse_2(15);
						vMaxSpeed2 = StdClass.ConvUnitToPulse_2(5);
						vMaxSpeed3 = StdClass.ConvUnitToPulse_2(25);
					}
					else
					{
						vMaxSpeed1 = 15;
						vMaxSpeed2 = 5;
						vMaxSpeed3 = 25;
					}
					vStr = "SGSP15-10(X),SGSP20-20(X) : " + vMaxSpeed1 +
					"\r\nOSMS(SGSP)20-35(X),OSMS(SGSP)20-85(X) : " + vMaxSpeed3 +
					"\r\n(Z) : " + vMaxSpeed2;

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(25);
					// The multi-line cases put the unit once into LabelStr1; the single-value
					// cases append it inside vStr instead.
					LabelStr1.Text += " (" + LabelUnit.Text + ")";
					break;
				case StdClass.stSGSP26:
					if (StdClass.UnitType == 0)	{vMaxSpeed1 = StdClass.ConvUnitToPulse_2(40);vMaxSpeed2 = StdClass.ConvUnitToPulse_2(10);}
					else						{vMaxSpeed1 = 40; vMaxSpeed2 = 10;}
					vStr = "OSMS26-(X) : " + vMaxSpeed1 + " , OSMS26-(Z) : " + vMaxSpeed2;

					// vMaxSpeed1 is reused for the second line's X value, while vMaxSpeed2 carries
					// over unchanged for Z.
					if (StdClass.UnitType == 0) vMaxSpeed1 = StdClass.ConvUnitToPulse_2(30);
					else vMaxSpeed1 = 30;
					vStr += "\r\nSGSP26-(X) : " + vMaxSpeed1 + " , SGSP26-(Z) : " + vMaxSpeed2;

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(40);
					LabelStr1.Text += " (" + LabelUnit.Text + ")";
					break;
				case StdClass.stSGSP40ZF:
					if (StdClass.UnitType == 0) vMaxSpeed1 = StdClass.ConvUnitToPulse_2(2); else vMaxSpeed1 = 2;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(2);
					break;
				case StdClass.stSGSP60ZF:
					if (StdClass.UnitType == 0) vMaxSpeed1 = StdClass.ConvUnitToPulse_2(4);	else vMaxSpeed1 = 4;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(4);
					break;
				case StdClass.stSGSP80ZF:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(1);		else vMaxSpeed1 = 1;
					vStr = "OSMS80-20ZF : " + vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(2);		else vMaxSpeed1 = 2;
					vStr += "\r\nSGSP80-20ZF : " + vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(2);
					break;
				case StdClass.stSGSP40YAW:
					if (StdClass.UnitType == 0) vMaxSpeed1 = StdClass.ConvUnitToPulse_2(30);	else vMaxSpeed1 = 30;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(30);
					break;
				case StdClass.stSGSPACT:
					vStr = "";
					TrackBarFastMax = StdClass.ConvUnitToPulse_2(25);
					break;
				case StdClass.stTSDM:
					if (StdClass.UnitType == 0) vMaxSpeed1 = StdClass.ConvUnitToPulse_2(5); else vMaxSpeed1 = 5;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(5);
					break;
				case StdClass.stTAMM:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(10);	else vMaxSpeed1 = 10;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(10);
					break;
				// Only a fixed localized note is shown here, with the bar maximum at 25.
				case StdClass.stGOHTM:
					if (StdClass.Language) vStr = "ステージ毎の値";
					else vStr = "Value of each stage";
					
					TrackBarFastMax = StdClass.ConvUnitToPulse_2(25);
					break;
				case StdClass.stSGSP33:
					if (StdClass.UnitType == 0)	{ vMaxSpeed1 = StdClass.ConvUnitToPulse_2(80); vMaxSpeed2 = StdClass.ConvUnitToPulse_2(30); }
					else						{ vMaxSpeed1 = 80; vMaxSpeed2 = 30; }
					vStr = "(X) : " + vMaxSpeed1 + " (" + LabelUnit.Text + ")" + "\r\n(Z) : " + vMaxSpeed2;

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(80);
					break;
				case StdClass.stSGSP80YAW:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(30);	else vMaxSpeed1 = 30;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(30);
					break;
				case StdClass.stSGSP46:
					if (StdClass.UnitType == 0)	{ vMaxSpeed1 = StdClass.ConvUnitToPulse_2(120); vMaxSpeed2 = StdClass.ConvUnitToPulse_2(40); }
					else						{ vMaxSpeed1 = 120; vMaxSpeed2 = 40; }
					vStr = "(X) : " + vMaxSpeed1 + " (" + LabelUnit.Text + ")" + "\r\n(Z) : " + vMaxSpeed2;

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(120);
					break;
				case StdClass.stSGSP65:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(120);	else vMaxSpeed1 = 120;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(120);
					break;
				case StdClass.stKST50:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(10);	else vMaxSpeed1 = 10;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(10);
					break;
				case StdClass.stKST200:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(20);	else vMaxSpeed1 = 20;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(20);
					break;
				case StdClass.stKSTYAW:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(30);	else vMaxSpeed1 = 30;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(30);
					break;
				case StdClass.stTSDMGS:
					if (StdClass.UnitType == 0) { vMaxSpeed1 = StdClass.ConvUnitToPulse_2(5); vMaxSpeed2 = StdClass.ConvUnitToPulse_2(2); }
					else { vMaxSpeed1 = 5; vMaxSpeed2 = 2; }
					vStr = "X : " + vMaxSpeed1 + " (" + LabelUnit.Text + ")" + "\r\nZF : " + vMaxSpeed2;

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(5);
					break;
				case StdClass.stSGSPGS:
					if (StdClass.UnitType == 0) vMaxSpeed1 = StdClass.ConvUnitToPulse_2(30);	else vMaxSpeed1 = 30;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(30);
					break;
				case StdClass.stKSTGS50:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(10);	else vMaxSpeed1 = 10;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(10);
					break;
				case StdClass.stKSTGS200:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(20);	else vMaxSpeed1 = 20;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(20);
					break;
				case StdClass.stHPS:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(10);	else vMaxSpeed1 = 10;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(10);
					break;
				case StdClass.stHDS:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(60);	else vMaxSpeed1 = 60;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(60);
					break;
				case StdClass.stOSMS33:
					if (StdClass.UnitType == 0) { vMaxSpeed1 = StdClass.ConvUnitToPulse_2(120); vMaxSpeed2 = StdClass.ConvUnitToPulse_2(30); }
					else { vMaxSpeed1 = 120; vMaxSpeed2 = 30; }
					vStr = "(X) : " + vMaxSpeed1 + " (" + LabelUnit.Text + ")" + "\r\n(Z) : " + vMaxSpeed2;

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(120);
					break;
				case StdClass.stKLSA100:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(30);	else vMaxSpeed1 = 30;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(30);
					break;
				case StdClass.stKLSA200:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(50);	else vMaxSpeed1 = 50;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(50);
					break;
				case StdClass.stOSMSCS20:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(25);	else vMaxSpeed1 = 25;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(25);
					break;
				case StdClass.stOSMSCS26:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(40);	else vMaxSpeed1 = 40;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(40);
					break;
				case StdClass.stOSMSCS33:
					if (StdClass.UnitType == 0)	vMaxSpeed1 = StdClass.ConvUnitToPulse_2(100);	else vMaxSpeed1 = 100;
					vStr = vMaxSpeed1 + " (" + LabelUnit.Text + ")";

					TrackBarFastMax = StdClass.ConvUnitToPulse_2(100);
					break;

				// Any stage type not listed gets empty text and the same bar maximum of 25 as no
				// stage.
				default:
					vStr = "";
					TrackBarFastMax = StdClass.ConvUnitToPulse_2(25);
					break;
			}

			return vStr;
		}

	}
}
