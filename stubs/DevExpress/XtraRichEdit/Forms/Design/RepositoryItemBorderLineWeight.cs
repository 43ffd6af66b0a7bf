// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineWeight.
namespace DevExpress.XtraRichEdit.Forms.Design
{
    /// <summary>A combo box editor of a rich-edit bar item; it keeps the control it serves.</summary>
    public class RepositoryItemBorderLineWeight : DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    {
        public RichEditControl Control { get; set; }
    }
}
