// Stand-in for the DevExpress library: DevExpress.LookAndFeel.SkinSvgPalette.
namespace DevExpress.LookAndFeel
{
    /// <summary>A named colour palette of a vector skin (skin name and palette name).</summary>
    public class SkinSvgPalette
    {
        public SkinSvgPalette(string skinName, string name) { SkinName = skinName; Name = name; }
        public string SkinName { get; }
        public string Name { get; }

        public static class WXICompact
        {
            public static SkinSvgPalette Default { get; } = new SkinSvgPalette("WXI Compact", "Freshness");
            public static SkinSvgPalette Darkness { get; } = new SkinSvgPalette("WXI Compact", "Darkness");
            public static SkinSvgPalette Clearness { get; } = new SkinSvgPalette("WXI Compact", "Clearness");
            public static SkinSvgPalette Sharpness { get; } = new SkinSvgPalette("WXI Compact", "Sharpness");
            public static SkinSvgPalette Calmness { get; } = new SkinSvgPalette("WXI Compact", "Calmness");
        }
    }
}
