/*
 * Animates a double value on a Windows Forms timer and passes each new value to a callback. Start
 * builds an AnimationOptions with the step signed toward the end value and starts the lazily
 * created timer. Each tick adds the step, runs the result through the easing function, and reports
 * it. Once the value reaches or passes the end, the tick reports the exact end value and calls
 * Stop. Stop swaps in inactive options, halts the timer and invokes the finished callback.
 */
using System;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Threading;
using System.Windows.Forms;
using Timer = System.Windows.Forms.Timer;
using DevExpress.Utils;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraSplashScreen
{
    [
    EditorBrowsable(EditorBrowsableState.Never)
    ]
    public class PropertyAnimationHelper : IDisposable
    {
        /// <summary>
        /// Describes one run. Everything except Value is fixed; Value starts at the start value and
        /// is advanced by the helper on each tick.
        /// </summary>
        public class AnimationOptions
        {
            readonly double startValue;
            readonly double endValue;
            readonly int tickPeriod;
            readonly double step;
            readonly bool isRun;
            double currentValue;
            public AnimationOptions(bool isRun, double startValue, double endValue, int tickPeriod, double step) {
                this.isRun = isRun;
                this.startValue = startValue;
                this.endValue = endValue;
                this.tickPeriod = tickPeriod;
                this.step = step;
                currentValue = startValue;
            }
            public bool IsRun => isRun;
            public double StartValue => startValue;
            public double EndValue => endValue;
            public double Step => step;
            public int TickPeriod => tickPeriod;
            public double Value { get => currentValue; internal set => currentValue = value; }
        }
        readonly Action<double> animationAction;
        readonly Action animationFinishedAction;
        readonly Lazy<Timer> timerLazy;
        readonly IAnimationEasingFunction easingFunction;
        AnimationOptions options;
        public PropertyAnimationHelper(Action<double> animationAction, Action animationFinishedAction = null, IAnimationEasingFunction easingFunction = null) {
            Guard.ArgumentNotNull(animationAction, "action");
            this.animationAction = animationAction;
            this.animationFinishedAction = animationFinishedAction;
            this.options = TurnOff();
            this.timerLazy = new Lazy<Timer>(CreateTimer);
            this.easingFunction = easingFunction ?? new LinearAnimationFunction();
        }
        static AnimationOptions TurnOn(double startValue, double endValue, int tickPeriod, double step) {
            // The step's sign is chosen here, so callers pass a positive step in either direction:
            // start 10, end 0 and step 3 becomes -3.
            return new AnimationOptions(true, startValue, endValue, tickPeriod, endValue >= startValue ? step : -step);
        }
        static AnimationOptions TurnOff() {
            return new AnimationOptions(false, 0, 0, 0, 0);
        }
        Timer CreateTimer() {
            var timer = new Timer();
            timer.Tick += OnTimerTick;
            return timer;
        }
        void OnTimerTick(object sender, EventArgs e) {
            // The easing function is applied to the accumulated value itself, not to a 0-to-1
            // progress. The default linear function leaves it unchanged.
            Options.Value = EasingFunction.Ease(Options.Value + Options.Step);
            // Example: start 10, end 0, step -3 yields 7, 4 and 1. Then -2 passes the end, so 0 is
            // reported and the animation stops.
            if (IsFinalTick(Options.Value)) {
                animationAction.Invoke(Options.EndValue);
                Stop();
            } else {
                animationAction.Invoke(Options.Value);
            }
        }
        public void Start(double startValue, double endValue, int tickPeriod, double step = 1) {
            options = TurnOn(startValue, endValue, tickPeriod, step);
            Timer.Interval = tickPeriod;
            Timer.Start();
        }
        public void Stop() {
            options = TurnOff();
            Timer.Stop();
            // Runs on every Stop: the one from the final tick, a manual one, and one made while
            // nothing is running.
            OnAnimationFinished();
        }
        public bool IsRun => Options.IsRun;
        public AnimationOptions Options => options;
        void OnAnimationFinished() {
            if (animationFinishedAction != null)
                animationFinishedAction.Invoke();
        }
        bool IsFinalTick(double value) {
            // The direction follows the start and end values: rising runs finish at or above the
            // end, falling runs at or below it. Equal start and end take the rising branch, so the
            // first tick finishes.
            return Options.EndValue >= Options.StartValue ? value >= Options.EndValue : value <= Options.EndValue;
        }
        internal IAnimationEasingFunction EasingFunction => easingFunction;
        internal Timer Timer => timerLazy.Value;
        public void Dispose() { 
            Dispose(true);
        }
        protected virtual void Dispose(bool disposing) {
            // Disposes only a timer that was actually created; checking IsValueCreated avoids
            // building one just to dispose it.
            if (disposing &&  timerLazy.IsValueCreated) {
                Timer.Dispose();
            }
        }
    }
}
