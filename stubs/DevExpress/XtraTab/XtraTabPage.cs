// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabPage.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    public class XtraTabPage : TabPage
    {
    }
}
