// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.PrintingOptions.
namespace DevExpress.XtraRichEdit
{
    public class PrintingOptions
    {
        public PrintPreviewFormKind PrintPreviewFormKind { get; set; }
    }
}
