// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.Interop.OlSensitivity.
using System;

namespace DevExpress.XtraScheduler.Outlook.Interop
{
    public enum OlSensitivity { olNormal = 0, olPersonal = 1, olPrivate = 2, olConfidential = 3 }
}
