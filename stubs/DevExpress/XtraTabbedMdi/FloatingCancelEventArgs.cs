// Stand-in for the DevExpress library: DevExpress.XtraTabbedMdi.FloatingCancelEventArgs.

namespace DevExpress.XtraTabbedMdi
{
    public class FloatingCancelEventArgs : System.ComponentModel.CancelEventArgs
    {
        public FloatingCancelEventArgs(System.Windows.Forms.Form childForm) { ChildForm = childForm; }
        public System.Windows.Forms.Form ChildForm { get; }
    }
}
