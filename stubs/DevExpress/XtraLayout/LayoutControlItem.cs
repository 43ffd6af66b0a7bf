// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutControlItem.
using System.Windows.Forms;

namespace DevExpress.XtraLayout
{
    /// <summary>Holds one control; LayoutControl places it in the item's bounds.</summary>
    public class LayoutControlItem : BaseLayoutItem
    {
        public Control Control { get; set; }
        public OptionsTableLayoutItem OptionsTableLayoutItem { get; } = new OptionsTableLayoutItem();
    }
}
