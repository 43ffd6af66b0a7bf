// Stand-in for the DevExpress library: DevExpress.Utils.Drawing.ImageLayoutMode.
namespace DevExpress.Utils.Drawing
{
    /// <summary>How an item's image is placed in its box (only the values the program's designers set).</summary>
    public enum ImageLayoutMode { Default, MiddleLeft, Zoom }
}
