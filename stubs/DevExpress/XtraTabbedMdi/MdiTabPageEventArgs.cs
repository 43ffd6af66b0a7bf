// Stand-in for the DevExpress library: DevExpress.XtraTabbedMdi.MdiTabPageEventArgs.
using System;

namespace DevExpress.XtraTabbedMdi
{
    public class MdiTabPageEventArgs : EventArgs
    {
        public MdiTabPageEventArgs(XtraMdiTabPage page) { Page = page; }
        public XtraMdiTabPage Page { get; }
    }
}
