// Stand-in for the DevExpress library: DevExpress.XtraEditors.ViewInfo.ProgressBarViewInfo.
namespace DevExpress.XtraEditors.ViewInfo
{
    /// <summary>What a progress bar cell shows; SetDisplayText replaces the text drawn on the bar.</summary>
    public class ProgressBarViewInfo : BaseEditViewInfo
    {
        public string DisplayText { get; private set; } = "";
        public void SetDisplayText(string text) { DisplayText = text ?? ""; }
    }
}
