// Stand-in for the DevExpress library: DevExpress.XtraBars.BarLinkUserDefines.
namespace DevExpress.XtraBars
{
    /// <summary>Which settings of a link its persist info holds.</summary>
    [System.Flags]
    public enum BarLinkUserDefines { None = 0, Caption = 1, Glyph = 2, PaintStyle = 4, Width = 8, KeyTip = 16, DropDownKeyTip = 32 }
}
