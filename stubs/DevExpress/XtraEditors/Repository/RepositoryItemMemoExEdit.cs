// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>A memo shown in a drop-down; here a button edit over the text.</summary>
    public class RepositoryItemMemoExEdit : RepositoryItemButtonEdit
    {
    }
}
