// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ListBoxItem.
namespace DevExpress.XtraEditors.Controls
{
    /// <summary>An item of a list box: its value.</summary>
    public class ListBoxItem
    {
        public ListBoxItem() { }
        public ListBoxItem(object value) { Value = value; }
        public object Value { get; set; }
        public object Tag { get; set; }
    }
}
