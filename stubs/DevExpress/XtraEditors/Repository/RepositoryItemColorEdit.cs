// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemColorEdit.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemColorEdit : RepositoryItemPopupBase
    {
        public bool StoreColorAsInteger { get; set; }
        public DevExpress.XtraEditors.Popup.ColorDialogType ColorDialogType { get; set; }
    }
}
