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
        public string Caption { get; set; }
        public string Text { get; set; }
        public string HotTrackedText { get; set; }
        public Image Image { get; set; }
        public object Tag { get; set; }
    }
}
