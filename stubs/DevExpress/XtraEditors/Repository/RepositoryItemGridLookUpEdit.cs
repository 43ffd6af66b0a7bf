// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit.
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>A lookup whose drop-down is a grid view over the DataSource.</summary>
    public class RepositoryItemGridLookUpEdit : RepositoryItemLookUpEditBase
    {
        public GridLookUpViewType ViewType { get; set; }
        public GridView View { get; set; } = new GridView();
        /// <summary>Makes a column of the view for every field of the DataSource.</summary>
        public void PopulateViewColumns() { View.PopulateColumns(DataSource); }
    }
}
