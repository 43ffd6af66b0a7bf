// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.HorizontalScrollbarOptions.
namespace DevExpress.XtraRichEdit
{
    public class HorizontalScrollbarOptions
    {
        public RichEditScrollbarVisibility Visibility { get; set; }
    }
}
