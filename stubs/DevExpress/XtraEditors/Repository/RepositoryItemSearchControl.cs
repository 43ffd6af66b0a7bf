// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemSearchControl.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemSearchControl : RepositoryItemButtonEdit
    {
        public object Client { get; set; }
        public bool ShowSearchButton { get; set; } = true;
    }
}
