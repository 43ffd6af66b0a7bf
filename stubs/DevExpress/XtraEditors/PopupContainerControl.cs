// Stand-in for the DevExpress library: DevExpress.XtraEditors.PopupContainerControl.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    /// <summary>The panel a popup container editor shows; here a plain panel that Show and Hide show in place.</summary>
    public class PopupContainerControl : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}
