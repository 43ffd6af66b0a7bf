// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentLabelCollection.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentLabelCollection : System.Collections.Generic.List<AppointmentLabel>
    {
        public AppointmentLabel Add(System.Drawing.Color color, string displayName, string menuCaption) { var l = new AppointmentLabel(color, displayName, menuCaption); Add(l); return l; }
        public AppointmentLabel GetByIndex(int index) { return this[index]; }
    }
}
