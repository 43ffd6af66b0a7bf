// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.RichEditViewType.
namespace DevExpress.XtraRichEdit
{
    public enum RichEditViewType { PrintLayout, Draft, Simple }
}
