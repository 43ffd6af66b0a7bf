// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.ItemsView.
namespace DevExpress.XtraGrid.Views.Items
{
    /// <summary>A grid view that shows each row as an item of a template, not as columns.</summary>
    public class ItemsView : DevExpress.XtraGrid.Views.Base.BaseView
    {
    }
}
