// Device stand-in: one stage axis whose motion runs in time. Position is worked out from the clock on each look,
// so a move takes |distance| / speed seconds and the axis is busy until then.
using System;
using System.Diagnostics;

namespace DeviceStandIn
{
    public class SimAxis
    {
        static readonly Stopwatch Clock = Stopwatch.StartNew();

        long startPos, target;
        double startTime, speed = 10000;   // pulses per second
        int jogDir;                          // +1 / -1 while jogging without an end

        public long MinLimit = -100000000, MaxLimit = 100000000;
        public double Speed { get => speed; set { Freeze(); speed = Math.Max(1, value); } }
        public bool Hold = true;             // excitation on (holding) or free

        static double Now => Clock.Elapsed.TotalSeconds;

        public long Position
        {
            get
            {
                double travelled = (Now - startTime) * speed;
                long end = jogDir > 0 ? MaxLimit : jogDir < 0 ? MinLimit : target;
                long dist = end - startPos;
                if (Math.Abs(dist) <= travelled) return end;
                return startPos + (long)(Math.Sign(dist) * travelled);
            }
            set { startPos = target = Clamp(value); jogDir = 0; startTime = Now; }
        }

        public bool Busy => Position != (jogDir > 0 ? MaxLimit : jogDir < 0 ? MinLimit : target);
        public bool AtMaxLimit => Position >= MaxLimit;
        public bool AtMinLimit => Position <= MinLimit;

        long Clamp(long v) => Math.Min(MaxLimit, Math.Max(MinLimit, v));
        void Freeze() { long p = Position; startPos = p; target = jogDir == 0 ? target : p; startTime = Now; }

        /// <summary>Starts a move to an absolute position (stopped at the limits).</summary>
        public void MoveTo(long position) { long p = Position; startPos = p; target = Clamp(position); jogDir = 0; startTime = Now; }
        public void MoveBy(long distance) => MoveTo(Position + distance);
        /// <summary>Runs without an end in one direction (+1 / -1) until Stop or a limit.</summary>
        public void Jog(int direction) { long p = Position; startPos = p; target = p; jogDir = Math.Sign(direction); startTime = Now; }
        public void Stop() { long p = Position; startPos = target = p; jogDir = 0; startTime = Now; }
    }
}
