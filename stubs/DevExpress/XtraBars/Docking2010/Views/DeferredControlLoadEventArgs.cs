// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.DeferredControlLoadEventArgs.
using System;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking2010.Views
{
    public class DeferredControlLoadEventArgs : EventArgs
    {
        public DeferredControlLoadEventArgs(Control control) { Control = control; }
        public DeferredControlLoadEventArgs(BaseDocument document, Control control) { Document = document; Control = control; }
        public Control Control { get; }
        public BaseDocument Document { get; }
    }
}
