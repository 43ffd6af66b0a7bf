// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking.CustomHeaderButton.
using DevExpress.Utils;
using DevExpress.XtraBars.Docking2010;
using DevExpress.XtraEditors.ButtonPanel;

namespace DevExpress.XtraBars.Docking
{
    /// <summary>A button in a dock panel's header: its caption, image, style and tag.</summary>
    public class CustomHeaderButton : IButton, IButtonProperties
    {
        public string Caption { get; set; } = "";
        public int ImageIndex { get { return ImageOptions.ImageIndex; } set { ImageOptions.ImageIndex = value; } }
        public ButtonStyle Style { get; set; }
        public int GroupIndex { get; set; } = -1;
        public bool Checked { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public object Tag { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public ImageOptions ImageOptions { get; } = new ImageOptions();
        public IButtonProperties Properties { get { return this; } }
        public CustomHeaderButton() { }
        /// <summary>
        /// This stub drops useCaption, toolTip, superTip, useImage, appearance and visibleIndex,
        /// and takes only ImageIndex from imageOptions; the library keeps every argument.
        /// </summary>
        public CustomHeaderButton(string caption, bool useCaption, ImageOptions imageOptions, ButtonStyle style, string toolTip, int groupIndex, bool enabled, object superTip, bool visible, bool isChecked, bool useImage, AppearanceObject appearance, object tag, int visibleIndex)
        {
            Caption = caption; Style = style; GroupIndex = groupIndex; Enabled = enabled; Visible = visible; Checked = isChecked; Tag = tag;
            if (imageOptions != null) ImageIndex = imageOptions.ImageIndex;
        }
    }
}
