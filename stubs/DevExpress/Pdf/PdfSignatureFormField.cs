// Stand-in for the DevExpress library: DevExpress.Pdf.PdfSignatureFormField.
namespace DevExpress.Pdf
{
    /// <summary>A signature field; Signature is set when the field is signed.</summary>
    public class PdfSignatureFormField : PdfInteractiveFormField
    {
        public object Signature { get; set; }
    }
}
