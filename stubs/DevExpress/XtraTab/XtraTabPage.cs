// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabPage.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    /// <summary>A tab page; PageVisible hides or shows its tab while the page stays in its control's TabPages.</summary>
    public class XtraTabPage : TabPage
    {
        internal XtraTabControl Owner;
        bool pageVisible = true;
        public bool PageEnabled { get { return Enabled; } set { Enabled = value; } }
        public bool PageVisible
        {
            get { return pageVisible; }
            set
            {
                if (value == pageVisible) return;
                pageVisible = value;
                Owner?.ShowTabs();
            }
        }
    }
}
