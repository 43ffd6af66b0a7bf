// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.DeferredControlLoadEventArgs.
using System;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking2010.Views
{
    public class DeferredControlLoadEventArgs : EventArgs
    {
        public DeferredControlLoadEventArgs(Control control) { Control = control; }
        public Control Control { get; }
    }
}
