// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabPage.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    /// <summary>A tab page; PageVisible hides or shows its tab while the page stays in its control's TabPages.</summary>
    public class XtraTabPage : TabPage
    {
        internal XtraTabControl Owner;
        bool pageVisible = true, pageEnabled = true;
        /// <summary>A disabled page shows greyed and cannot be selected (its control refuses it).</summary>
        public bool PageEnabled { get { return pageEnabled; } set { pageEnabled = value; Enabled = value; } }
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
