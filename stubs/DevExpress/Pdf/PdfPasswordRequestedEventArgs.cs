// Stand-in for the DevExpress library: DevExpress.Pdf.PdfPasswordRequestedEventArgs.
namespace DevExpress.Pdf
{
    public class PdfPasswordRequestedEventArgs : System.EventArgs
    {
        public string FileName { get; set; } = "";
        public string PasswordString { get; set; } = "";
    }
}
