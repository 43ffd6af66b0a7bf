// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit.

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>A grid lookup with a search box; the drop-down view is the grid lookup's view.</summary>
    public class RepositoryItemSearchLookUpEdit : RepositoryItemGridLookUpEdit
    {
        public DevExpress.XtraGrid.Views.Grid.GridView PopupView { get { return View; } set { View = value; } }
    }
}
