// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemPopupGalleryEdit.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of an editor whose drop-down is a gallery of items.</summary>
    public class RepositoryItemPopupGalleryEdit : RepositoryItemPopupBase
    {
        public PopupGalleryEditGallery Gallery { get; } = new PopupGalleryEditGallery();
        public bool ShowButtons { get; set; } = true;
        public bool ShowPopupCloseButton { get; set; } = true;
        public bool ShowSizeGrip { get; set; } = true;
    }
}
