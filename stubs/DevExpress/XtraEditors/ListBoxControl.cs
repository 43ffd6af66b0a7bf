// Stand-in for the DevExpress library: DevExpress.XtraEditors.ListBoxControl.
namespace DevExpress.XtraEditors
{
    /// <summary>A list box; items, DataSource, DisplayMember and the selection are those of ListBox.</summary>
    public class ListBoxControl : System.Windows.Forms.ListBox
    {
        public bool ItemAutoHeight { get; set; }
    }
}
