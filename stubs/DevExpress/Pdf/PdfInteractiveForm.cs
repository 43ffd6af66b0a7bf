// Stand-in for the DevExpress library: DevExpress.Pdf.PdfInteractiveForm.
namespace DevExpress.Pdf
{
    /// <summary>A document's interactive form (AcroForm) and its fields.</summary>
    public class PdfInteractiveForm
    {
        public PdfInteractiveFormFieldCollection Fields { get; } = new PdfInteractiveFormFieldCollection();
    }
}
