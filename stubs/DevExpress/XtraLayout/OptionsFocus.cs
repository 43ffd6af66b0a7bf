// Stand-in for the DevExpress library: DevExpress.XtraLayout.OptionsFocus.
namespace DevExpress.XtraLayout
{
    /// <summary>The layout control's focus settings (kept).</summary>
    public class OptionsFocus
    {
        public bool AllowFocusGroups { get; set; } = true;
        public bool EnableAutoTabOrder { get; set; } = true;
    }
}
