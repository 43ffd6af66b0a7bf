// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditRulerVisibility.
namespace DevExpress.XtraRichEdit
{
    public enum RichEditRulerVisibility { Auto, Visible, Hidden }
}
