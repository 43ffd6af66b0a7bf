// Stand-in for the DevExpress library: DevExpress.XtraEditors.LabelControl (a label).
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class LabelControl : Label
    {
        public LabelControl() { AutoSize = true; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public LabelAutoSizeMode AutoSizeMode { get; set; }
        public ImageAlignToText ImageAlignToText { get; set; }
        public int IndentBetweenImageAndText { get; set; }
        public object StyleController { get; set; }
        public string ToolTip { get; set; }
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        public bool AllowHtmlString { get; set; }
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public bool LineVisible { get; set; }
        /// <summary>No border draws none; every other style a single line.</summary>
        public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle
        {
            get { return borderStyle; }
            set { borderStyle = value; base.BorderStyle = value == DevExpress.XtraEditors.Controls.BorderStyles.NoBorder || value == DevExpress.XtraEditors.Controls.BorderStyles.Default ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
        }
        DevExpress.XtraEditors.Controls.BorderStyles borderStyle;
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        /// <summary>Raised by a click on a label whose text holds a link (&lt;href=...&gt;text&lt;/href&gt;).</summary>
        public event DevExpress.Utils.HyperlinkClickEventHandler HyperlinkClick;
        protected override void OnClick(System.EventArgs e)
        {
            base.OnClick(e);
            var m = System.Text.RegularExpressions.Regex.Match(Text ?? "", "<href=([^>]*)>(.*?)</href>");
            if (m.Success) HyperlinkClick?.Invoke(this, new DevExpress.Utils.HyperlinkClickEventArgs { Link = m.Groups[1].Value, Text = m.Groups[2].Value });
        }
    }
}
