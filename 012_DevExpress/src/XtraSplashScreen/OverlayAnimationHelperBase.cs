/*
 * Base class that owns one lazily created Windows Forms timer for overlay animations. Subclasses
 * call StartTimer from Start. On every tick the timer calls the subclass's OnTick and then the
 * invalidate callback, so state is updated before the repaint that draws it. wasRun records
 * whether StartTimer or StopTimer ran last. Dispose stops a running animation through the virtual
 * Stop before releasing the timer through DisposeHelper.
 */
using System;
using System.Threading;
using System.Windows.Forms;
using Timer = System.Windows.Forms.Timer;
using DevExpress.Utils;
namespace DevExpress.XtraSplashScreen
{
    public abstract class OverlayAnimationHelperBase : IDisposable
    {
        Lazy<Timer> timerLazy;
        bool wasRun;
        readonly Action invalidate;
        protected OverlayAnimationHelperBase(Action invalidate) {
            Guard.ArgumentNotNull(invalidate, nameof(invalidate));
            this.invalidate = invalidate;
            this.wasRun = false;
            timerLazy = new Lazy<Timer>(CreateTimer);
        }
        public abstract void Start();
        public abstract void Draw(OverlayLayeredWindowObjectInfoArgs drawArgs);
        System.Windows.Forms.Timer CreateTimer() {
            var timer = new Timer();
            timer.Tick += (s, e)=> {
                OnTick();
                invalidate();
            };
            return timer;
        }
        protected abstract void OnTick();
        protected void StartTimer(int interval) {
            wasRun = true;
            timerLazy.Value.Interval = interval;
            timerLazy.Value.Start();
        }
        protected void StopTimer() {
            wasRun = false;
            timerLazy.Value.Stop();
        }
        /// <summary>
        /// Reading this property creates the timer if it does not exist yet.
        /// </summary>
        internal int TimerInterval { 
            get { return timerLazy.Value.Interval; } 
        }
        public virtual void Stop() {
            StopTimer();
        }
        public virtual bool IsRun {
            get {
                return wasRun;
            }
        }
        public virtual void Dispose() {
            if (IsRun) {
                Stop();
            }
            DisposeHelper.Dispose(ref timerLazy);
        }
    }
}
