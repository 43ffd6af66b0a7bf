// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertInfo.
using System.Drawing;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>What one alert window shows.</summary>
    public class AlertInfo
    {
        public AlertInfo(string caption, string text) { Caption = caption; Text = text; }
        public AlertInfo(string caption, string text, bool autoCloseFormOnClick) : this(caption, text) { AutoCloseFormOnClick = autoCloseFormOnClick; }
        public AlertInfo(string caption, string text, string hotTrackedText, Image image) : this(caption, text) { HotTrackedText = hotTrackedText; Image = image; }
        public string Caption { get; set; }
        public string Text { get; set; }
        public string HotTrackedText { get; set; }
        public Image Image { get; set; }
        public object Tag { get; set; }
        public bool AutoCloseFormOnClick { get; set; } = true;
    }
}
