// Stand-in for the DevExpress library: DevExpress.XtraEditors.SplitterControl.

namespace DevExpress.XtraEditors
{
    public class SplitterControl : System.Windows.Forms.Splitter
    {
    }
}
