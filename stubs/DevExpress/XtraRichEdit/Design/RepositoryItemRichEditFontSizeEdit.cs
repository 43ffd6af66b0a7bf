// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit.
namespace DevExpress.XtraRichEdit.Design
{
    /// <summary>A combo box of font sizes for a rich edit control.</summary>
    public class RepositoryItemRichEditFontSizeEdit : DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    {
        public RepositoryItemRichEditFontSizeEdit() { foreach (var s in new[] { 8, 9, 10, 11, 12, 14, 16, 18, 20, 22, 24, 26, 28, 36, 48, 72 }) Items.Add(s); }
        public RichEditControl Control { get; set; }
    }
}
