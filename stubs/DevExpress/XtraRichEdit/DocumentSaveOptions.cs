// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.DocumentSaveOptions.
namespace DevExpress.XtraRichEdit
{
    public class DocumentSaveOptions
    {
        public DocumentFormat DefaultFormat { get; set; } = DocumentFormat.Rtf;
        public DocumentFormat CurrentFormat { get; set; }
    }
}
