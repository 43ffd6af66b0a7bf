// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.VerticalRulerOptions.
namespace DevExpress.XtraRichEdit
{
    public class VerticalRulerOptions
    {
        public RichEditRulerVisibility Visibility { get; set; }
    }
}
