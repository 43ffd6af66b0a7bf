// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.SchedulerBarController.
using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>Ties the scheduler command items to a scheduler control.</summary>
    public class SchedulerBarController : Component, ISupportInitialize
    {
        public SchedulerBarController() { }
        public SchedulerBarController(IContainer container) { container?.Add(this); }
        public List<DevExpress.XtraBars.BarItem> BarItems { get; } = new List<DevExpress.XtraBars.BarItem>();
        public SchedulerControl Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
