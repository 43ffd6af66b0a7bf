// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentLabel.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentLabel
    {
        public AppointmentLabel(System.Drawing.Color color, string displayName, string menuCaption) { Color = color; DisplayName = displayName; MenuCaption = menuCaption; }
        public System.Drawing.Color Color { get; set; }
        public string DisplayName { get; set; }
        public string MenuCaption { get; set; }
    }
}
