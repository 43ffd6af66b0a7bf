// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.AppointmentSynchronizer.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    /// <summary>Synchronizes the storage's appointments with an outside calendar.</summary>
    public abstract class AppointmentSynchronizer
    {
        protected AppointmentSynchronizer(SchedulerStorage storage) { Storage = storage; }
        public SchedulerStorage Storage { get; }
        public string ForeignIdFieldName { get; set; } = "";
        public event AppointmentSynchronizingEventHandler AppointmentSynchronizing;
        public event AppointmentSynchronizedEventHandler AppointmentSynchronized;
        public event ExchangeExceptionEventHandler OnException;
        public abstract int SourceObjectCount { get; }
        /// <summary>Stops the pass after the current item.</summary>
        public void Terminate() { Terminated = true; }
        protected bool Terminated { get; private set; }
        public abstract void Synchronize();
        protected void RaiseSynchronizing(AppointmentSynchronizingEventArgs e) { AppointmentSynchronizing?.Invoke(this, e); }
        protected void RaiseSynchronized(AppointmentSynchronizedEventArgs e) { AppointmentSynchronized?.Invoke(this, e); }
        protected bool RaiseException(Exception ex) { var e = new ExchangeExceptionEventArgs(ex); OnException?.Invoke(this, e); return e.Handled; }
    }
}
