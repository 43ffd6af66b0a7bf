// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.Interop.OlBusyStatus.
using System;

namespace DevExpress.XtraScheduler.Outlook.Interop
{
    public enum OlBusyStatus { olFree = 0, olTentative = 1, olBusy = 2, olOutOfOffice = 3, olWorkingElsewhere = 4 }
}
