// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditScrollbarVisibility.
namespace DevExpress.XtraRichEdit
{
    public enum RichEditScrollbarVisibility { Auto, Visible, Hidden }
}
