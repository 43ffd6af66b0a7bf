// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookExchangeHelper.
using System;

namespace DevExpress.XtraScheduler.Outlook
{
    /// <summary>Reaches Outlook through its COM application object.</summary>
    public static class OutlookExchangeHelper
    {
        /// <summary>Opens Outlook; where it is not installed this throws as COM does for an unregistered class.</summary>
        internal static Microsoft.Office.Interop.Outlook.Application OpenOutlook() { return new Microsoft.Office.Interop.Outlook.ApplicationClass(); }
        /// <summary>The paths of Outlook's calendar folders.</summary>
        public static string[] GetOutlookCalendarPaths()
        {
            var app = OpenOutlook();
            var ns = app.GetNamespace("MAPI");
            return ns == null ? new string[0] : new[] { "Calendar" };
        }
    }
}
