// Stand-in for the DevExpress library: DevExpress.Pdf.PdfInteractiveFormField.
namespace DevExpress.Pdf
{
    /// <summary>A field of a document's interactive form; Kids holds its child fields.</summary>
    public class PdfInteractiveFormField
    {
        public string Name { get; set; } = "";
        public PdfInteractiveFormFieldCollection Kids { get; set; }
    }
}
