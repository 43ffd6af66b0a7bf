// Stand-in for the DevExpress library: DevExpress.LookAndFeel.UserLookAndFeel.
namespace DevExpress.LookAndFeel
{
    /// <summary>Look and feel settings of a control; skins are not drawn by the stand-in.</summary>
    public class UserLookAndFeel : DevExpress.Skins.ISkinProvider
    {
        public static UserLookAndFeel Default { get; } = new UserLookAndFeel();
        string skinName = "";
        public string SkinName { get { return skinName; } set { if (skinName == value) return; skinName = value; StyleChanged?.Invoke(this, System.EventArgs.Empty); } }
        /// <summary>Raised when the skin changes.</summary>
        public event System.EventHandler StyleChanged;
        public bool CompactUIModeForced { get; set; }
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public LookAndFeelStyle Style { get; set; } = LookAndFeelStyle.Skin;
        public UserLookAndFeel ActiveLookAndFeel { get { return UseDefaultLookAndFeel && this != Default ? Default : this; } }
        public void SetSkinStyle(string skinName) { SkinName = skinName; }
        public void SetSkinStyle(string skinName, string paletteName) { SkinName = skinName; PaletteName = paletteName; }
        public void SetSkinStyle(SkinSvgPalette palette) { SkinName = palette.SkinName; PaletteName = palette.Name; }
        public string PaletteName { get; set; }
        public string ActiveSkinName { get { return ActiveLookAndFeel.SkinName; } }
        public string ActiveSvgPaletteName { get { return ActiveLookAndFeel.PaletteName ?? ""; } }
    }
}
