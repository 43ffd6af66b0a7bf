// Stand-in for the DevExpress library: DevExpress.XtraEditors.LabelControl (a label).
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class LabelControl : Label
    {
        public LabelControl() { AutoSize = true; }
    }
}
