// Stand-in for the DevExpress library: DevExpress.XtraEditors.ImageListBoxControl.
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    /// <summary>A list box of ImageListBoxItem; SelectedValue is the selected item's value.</summary>
    public class ImageListBoxControl : ListBoxControl
    {
        public new object SelectedValue
        {
            get { var i = SelectedItem as ImageListBoxItem; return i != null ? i.Value : base.SelectedValue; }
        }
    }
}
