// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.ItemsViewOptionsSelection.

namespace DevExpress.XtraGrid.Views.Items
{
    public class ItemsViewOptionsSelection
    {
        public bool AllowContentSelection { get; set; }
        public bool MultiSelect { get; set; }
    }
}
