// Stand-in for the DevExpress library: DevExpress.Pdf.PdfInteractiveFormFieldCollection.
namespace DevExpress.Pdf
{
    public class PdfInteractiveFormFieldCollection : System.Collections.ObjectModel.Collection<PdfInteractiveFormField>
    {
    }
}
