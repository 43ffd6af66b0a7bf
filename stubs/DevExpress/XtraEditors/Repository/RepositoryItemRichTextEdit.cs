// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit.
namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of an in-place rich text cell; the cell shows the value's text.</summary>
    public class RepositoryItemRichTextEdit : RepositoryItem
    {
        public bool ShowCaretInReadOnly { get; set; }
    }
}
