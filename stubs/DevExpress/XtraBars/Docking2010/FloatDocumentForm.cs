// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.FloatDocumentForm.
namespace DevExpress.XtraBars.Docking2010
{
    /// <summary>The window of a floating document (the stand-in floats none, so none is open).</summary>
    public class FloatDocumentForm : System.Windows.Forms.Form
    {
    }
}
