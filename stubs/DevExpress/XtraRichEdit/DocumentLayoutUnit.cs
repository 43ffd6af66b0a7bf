// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.DocumentLayoutUnit.
namespace DevExpress.XtraRichEdit
{
    public enum DocumentLayoutUnit { Document, Twip, Pixel, Point, Millimeter, Centimeter, Inch }
}
