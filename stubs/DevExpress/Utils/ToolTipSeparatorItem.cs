// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipSeparatorItem.
namespace DevExpress.Utils
{
    /// <summary>A line between the items of a super tooltip; it has no text.</summary>
    public class ToolTipSeparatorItem : ToolTipItem
    {
    }
}
