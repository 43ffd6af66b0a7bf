// Stand-in for the DevExpress library: DevExpress.XtraLayout.LayoutControlItem.
using System.Windows.Forms;
using DevExpress.XtraLayout.Utils;

namespace DevExpress.XtraLayout
{
    /// <summary>Holds one control; LayoutControl places it in the item's bounds.</summary>
    public class LayoutControlItem : BaseLayoutItem
    {
        public Control Control { get; set; }
        public OptionsTableLayoutItem OptionsTableLayoutItem { get; } = new OptionsTableLayoutItem();
        LayoutVisibility visibility = LayoutVisibility.Always;
        /// <summary>Never and OnlyInCustomization hide the item's control at run time.</summary>
        public LayoutVisibility Visibility
        {
            get { return visibility; }
            set { visibility = value; if (Control != null) Control.Visible = value == LayoutVisibility.Always || value == LayoutVisibility.OnlyInRuntime; }
        }
    }
}
