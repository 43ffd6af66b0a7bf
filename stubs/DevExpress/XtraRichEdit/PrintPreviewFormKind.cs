// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.PrintPreviewFormKind.
namespace DevExpress.XtraRichEdit
{
    public enum PrintPreviewFormKind { Standard, Ribbon, Bars }
}
