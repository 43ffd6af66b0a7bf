// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.BookmarkOptions.
namespace DevExpress.XtraRichEdit
{
    public class BookmarkOptions
    {
        public ConflictNameAction ConflictNameResolution { get; set; }
    }
}
