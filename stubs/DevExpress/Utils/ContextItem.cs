// Stand-in for the DevExpress library: DevExpress.Utils.ContextItem.

namespace DevExpress.Utils
{
    /// <summary>A button shown over an item (kept; the stand-in draws none).</summary>
    public class ContextItem
    {
        public string Name { get; set; } = "";
        public System.Guid Id { get; set; }
        public string ToolTip { get; set; } = "";
        public ContextItemVisibility Visibility { get; set; }
        public object Tag { get; set; }
        public DefaultBoolean AllowGlyphSkinning { get; set; }
        public ContextItemAlignmentOptions AlignmentOptions { get; } = new ContextItemAlignmentOptions();
        public ContextItemImageOptionsCollection ImageOptionsCollection { get; } = new ContextItemImageOptionsCollection();
    }
}
