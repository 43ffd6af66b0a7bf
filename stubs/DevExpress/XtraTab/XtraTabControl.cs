// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabControl.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    public class XtraTabControl : TabControl
    {
        /// <summary>Whether the header texts run across or up; the WinForms tabs are drawn as they are.</summary>
        public TabOrientation HeaderOrientation { get; set; }
        /// <summary>The selected page, as the WinForms tab control's SelectedTab.</summary>
        public XtraTabPage SelectedTabPage { get => SelectedTab as XtraTabPage; set => SelectedTab = value; }
    }
}
