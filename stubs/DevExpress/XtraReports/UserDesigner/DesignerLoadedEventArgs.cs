// Stand-in for the DevExpress library: DevExpress.XtraReports.UserDesigner.DesignerLoadedEventArgs.
using System;

namespace DevExpress.XtraReports.UserDesigner
{
    public class DesignerLoadedEventArgs : EventArgs
    {
        public DesignerLoadedEventArgs(XRDesignerHost host) { DesignerHost = host; }
        public XRDesignerHost DesignerHost { get; }
    }
}
