// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.HorizontalRulerOptions.
namespace DevExpress.XtraRichEdit
{
    public class HorizontalRulerOptions
    {
        public RichEditRulerVisibility Visibility { get; set; }
    }
}
