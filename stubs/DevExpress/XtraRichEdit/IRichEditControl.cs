// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.IRichEditControl.
namespace DevExpress.XtraRichEdit
{
    public interface IRichEditControl
    {
    }
}
