// Stand-in for the DevExpress library: DevExpress.Pdf.PdfPasswordRequestedEventHandler.
namespace DevExpress.Pdf
{
    public delegate void PdfPasswordRequestedEventHandler(object sender, PdfPasswordRequestedEventArgs e);
}
