// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPageNumberEdit.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemPageNumberEdit : RepositoryItemSpinEdit
    {
    }
}
