// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertButton.
namespace DevExpress.XtraBars.Alerter
{
    /// <summary>A button of the alert windows; a click raises the control's ButtonClick with its name.</summary>
    public class AlertButton
    {
        public string Name { get; set; } = "";
        public string Hint { get; set; } = "";
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
    }
}
