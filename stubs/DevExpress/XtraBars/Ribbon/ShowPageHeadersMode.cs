// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.
using System;

namespace DevExpress.XtraBars.Ribbon
{
    public enum ShowPageHeadersMode { Default, Show, Hide, ShowOnMultiplePages }
}
