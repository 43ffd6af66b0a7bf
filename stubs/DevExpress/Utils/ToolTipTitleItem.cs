// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipTitleItem.


namespace DevExpress.Utils
{
    public class ToolTipTitleItem : ToolTipItem { }
}
