/*
 * Wraps one controller axis behind command methods that mostly share one pattern. Each takes the
 * per-instance Acc_Flg guard, may wait for ready, and sends one or two commands whose replies must
 * contain "OK". It then polls with CtlClass.Wait_Ready and, for most moves, Wait_Stop. Acc_Flg is
 * released on every exit path. A call made while the guard is held returns false, 0 or null at
 * once. The two stop methods do not require the guard. While a CtlClass wait runs, they only set
 * WR_Move_Stp so that loop sends the stop itself.
 */
using System;

namespace GIP101Sample
{
    class IAxesClass
    {
        public enum IAxisNumber : int
		{
			Axis1 = 1,
			Axis2 = 2,
			Axis3 = 3,
			Axis4 = 4
		};
		public const int m_def_AxisNumber = 1;
		public const int m_def_CurrentPosition = 0;

		/// <summary>
		/// Holds any int the setter gives it; the IAxisNumber values are not enforced.
		/// </summary>
		private int m_AxisNumber;		//Default value = IAxisNumber.Axis1
		private double m_CurrentPosition;		//Default value = 0
		private bool Acc_Flg;
		
		public IAxesClass()
		{
			m_AxisNumber = 1;
			m_CurrentPosition = 0;
			Acc_Flg = false;
		}

		public int  AxisNumber {
			get
			{
				return m_AxisNumber;
			}
			set
			{
				m_AxisNumber = value;
			}
		}
		
		public double  CurrentPosition {
			get
			{
				// No query is sent here: the value is StdClass.AxisCpos as last stored, which the
				// CtlClass poll loops refresh.
				m_CurrentPosition = StdClass.AxisCpos;
				return m_CurrentPosition;
			}
		}
		
		public int GetPosition()
		{
			if (!Check_2Acc()) {
				return 0;
			}
			CtlClass.WR_Stp = true;
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return 0;
			}
			if (!StdClass.SGWrite(StdClass.SGobj.StatusQ() + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return 0;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return 0;
			}
            // The guard is released before parsing, so a non-integer coordinate throws from
            // int.Parse without leaving Acc_Flg held. A return of 0 means either a failure or
            // position 0.
            Acc_Flg = false;
			string Cpos1 = StdClass.SGobj.Get_Coordinate_Value(Rbuf, AxisNumber);
			return int.Parse(Cpos1);
		}

		public bool Move(int Vdata)
		{
			if (!Check_2Acc()) {
				return false;
			}
			CtlClass.WR_Stp = true;
			// Vdata is a relative distance, and unlike the other moves no ready wait comes before
			// this command.
			if (!StdClass.SGWrite(StdClass.SGobj.MoveRelativity(AxisNumber, Vdata) + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				Acc_Flg = false;
				return false;
			}
			if (!StdClass.SGWrite(StdClass.SGobj.Go () + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return false;
			}

			Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				Acc_Flg = false;
				return false;
			}
			// After Go, the method waits first for ready status and then for stop confirmation,
			// which StpTimOut 0 skips.
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			if (!CtlClass.Wait_Stop()) {
				Acc_Flg = false;
				return false;
			}
			Acc_Flg = false;
			return true;
		}

		public bool ResetPosition()
		{
			if (!Check_2Acc()) {
				return false;
			}
			CtlClass.WR_Stp = true;
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			if (!StdClass.SGWrite(StdClass.SGobj.ReturnLogicalOrigin(AxisNumber) + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				Acc_Flg = false;
				return false;
			}
			// ResetPosition waits only for ready afterwards, not for stop confirmation.
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			Acc_Flg = false;
			return true;
		}

		public bool ReturnLogicalOrigin(int cPos = 0)
		{
			if (!Check_2Acc()) {
				return false;
			}
			CtlClass.WR_Stp = true;
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			// The offset is negated: cPos 1200 sends a relative move of -1200, and the default 0
			// sends a zero move.
			if (!StdClass.SGWrite(StdClass.SGobj.MoveRelativity(AxisNumber, cPos * -1) + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				Acc_Flg = false;
				return false;
			}
			if (!StdClass.SGWrite(StdClass.SGobj.Go () + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return false;
			}

			Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				Acc_Flg = false;
				return false;
			}
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			if (!CtlClass.Wait_Stop()) {
				Acc_Flg = false;
				return false;
			}
			Acc_Flg = false;
			return true;
		}

		public bool ReturnOrigin()
		{
			if (!Check_2Acc()) {
				return false;
			}
			CtlClass.WR_Stp = true;
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			if (!StdClass.SGWrite(StdClass.SGobj.ReturnOrigin(AxisNumber) + StdClass.Comm_Delimiter)) {
				Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				Acc_Flg = false;
				return false;
			}
			if (!CtlClass.Wait_Ready()) {
				Acc_Flg = false;
				return false;
			}
			if (!CtlClass.Wait_Stop()) {
				Acc_Flg = false;
				return false;
			}
			Acc_Flg = false;
			return true;
		}

		/// <summary>
		/// Stop commands do not require the guard, so they can be issued while another command
		/// holds it; they clear it only when they took it themselves.
		/// </summary>
		public bool StopStage()
		{
			// While a CtlClass wait loop runs, WR_Move_Stp makes that loop send a stop for axis 1
			// right after its next DoEvents. True is returned before that stop is confirmed.
			if (CtlClass.WR_Doing) {
				CtlClass.WR_Move_Stp = true;
				return true;
			}

			bool Owned = Check_2Acc();
			if (!StdClass.SGWrite(StdClass.SGobj.StopStage(AxisNumber) + StdClass.Comm_Delimiter)) {
				if (Owned) Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				if (Owned) Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0) {
				if (Owned) Acc_Flg = false;
				return false;
			}
			if (Owned) Acc_Flg = false;
			return true;
		}

		public bool StopStageEmergency()
		{
			if (CtlClass.WR_Doing) {
				CtlClass.WR_Move_Stp = true;
				return true;
			}
			
			bool Owned = Check_2Acc();
			// Unlike StopStage, the emergency command takes no axis number.
			if (!StdClass.SGWrite(StdClass.SGobj.StopStageEmergency() + StdClass.Comm_Delimiter)) {
				if (Owned) Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true)) {
				if (Owned) Acc_Flg = false;
				return false;
			}
            if (Rbuf.IndexOf("OK") < 0) {
				if (Owned) Acc_Flg = false;
				return false;
			}
			if (Owned) Acc_Flg = false;
			return true;
		}

		private bool Check_2Acc()
		{
			// The guard is per instance, so two IAxesClass objects do not exclude each other, and
			// CtlClass.Act_Flg is a separate guard.
			if (Acc_Flg) {
				return false;
			} else {
				Acc_Flg = true;
			}
			return true;
		}

		public bool SetPosition(int PNo, int Value)
		{
			// Point-number commands run only on the mNEWGIP101 controller type; other types get
			// false and no command is sent.
			if (StdClass.Controller != StdClass.mNEWGIP101 ) return false; // GIP-101以外は対応しない

			if (!Check_2Acc())
			{
				return false;
			}
			CtlClass.WR_Stp = true;
			if (!StdClass.SGWrite(StdClass.SGobj.SetPosition(PNo, Value) + StdClass.Comm_Delimiter))
			{
				Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true))
			{
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0)
			{
				Acc_Flg = false;
				return false;
			}
			Acc_Flg = false;
			return true;
		}

		public bool MovePosition(int PNo)
		{
			if (StdClass.Controller != StdClass.mNEWGIP101 ) return false; // GIP-101以外は対応しない

			if (!Check_2Acc())
			{
				return false;
			}
			CtlClass.WR_Stp = true;
			if (!StdClass.SGWrite(StdClass.SGobj.MovePosition(PNo) + StdClass.Comm_Delimiter))
			{
				Acc_Flg = false;
				return false;
			}
			string Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true))
			{
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0)
			{
				Acc_Flg = false;
				return false;
			}
			if (!StdClass.SGWrite(StdClass.SGobj.Go() + StdClass.Comm_Delimiter))
			{
				Acc_Flg = false;
				return false;
			}

			Rbuf = null;
			if (!StdClass.SGRead(ref Rbuf, 0, true))
			{
				Acc_Flg = false;
				return false;
			}
			if (Rbuf.IndexOf("OK") < 0)
			{
				Acc_Flg = false;
				return false;
			}
			// Waits only for ready, not for stop confirmation.
			if (!CtlClass.Wait_Ready())
			{
				Acc_Flg = false;
				return false;
			}
			Acc_Flg = false;
			return true;
		}
		public string StatusP(int PNo)
		{
			if (StdClass.Controller != StdClass.mNEWGIP101) return null; // GIP-101以外は対応しない

			if (!Check_2Acc()) return null;

			CtlClass.WR_Stp = true;

			if (!StdClass.SGWrite(StdClass.SGobj.Status3(PNo.ToString()) + StdClass.Comm_Delimiter))
			{
				Acc_Flg = false;
				return null;
			}

			string Rbuf = null;

			if (!StdClass.SGRead(ref Rbuf, 0, true))
			{
				Acc_Flg = false;
				return null;
			}
			Acc_Flg = false;
			// Returns the raw status reply for point PNo. Null means an unsupported controller, a
			// busy guard, or a failed write or read.
			return Rbuf;
		}

    }
}
