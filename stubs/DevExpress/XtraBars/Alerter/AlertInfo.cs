// Stand-in for the DevExpress library: DevExpress.XtraBars.Alerter.AlertInfo.
using System.Drawing;

namespace DevExpress.XtraBars.Alerter
{
    public class AlertInfo
    {
        public AlertInfo(string caption, string text) : this(caption, text, "", null) { }
        public AlertInfo(string caption, string text, string hotTrackedText, Image image)
        {
            Caption = caption; Text = text; HotTrackedText = hotTrackedText; Image = image;
        }
        public AlertInfo(string caption, string text, bool autoCloseFormOnClick) : this(caption, text) { AutoCloseFormOnClick = autoCloseFormOnClick; }
        public bool AutoCloseFormOnClick { get; set; }
        public string Caption { get; set; }
        public string Text { get; set; }
        public string HotTrackedText { get; set; }
        public Image Image { get; set; }
        public object Tag { get; set; }
    }
}
