// Stand-in for the DevExpress library: DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton.
using DevExpress.XtraBars.Docking2010;

namespace DevExpress.XtraEditors.ButtonsPanelControl
{
    /// <summary>A button in a group control's header (the designer's long constructor: caption, image, style, tag).</summary>
    public class GroupBoxButton : DevExpress.XtraBars.Docking.CustomHeaderButton
    {
        public GroupBoxButton() { }
        public GroupBoxButton(string caption, bool useCaption, ButtonImageOptions imageOptions, ButtonStyle style, string toolTip, int width, bool enabled, object superTip, bool useImage, bool isChecked, bool visible, object tag)
            : this(caption, useCaption, imageOptions, style, toolTip, width, enabled, superTip, useImage, isChecked, visible, tag, -1) { }
        /// <summary>
        /// useCaption, toolTip, width, superTip and useImage are ignored here; DevExpress keeps
        /// them on the button.
        /// </summary>
        public GroupBoxButton(string caption, bool useCaption, ButtonImageOptions imageOptions, ButtonStyle style, string toolTip, int width, bool enabled, object superTip, bool useImage, bool isChecked, bool visible, object tag, int groupIndex)
        {
            Caption = caption; ImageOptions.Assign(imageOptions); Style = style; Enabled = enabled; Checked = isChecked; Visible = visible; Tag = tag; GroupIndex = groupIndex;
        }
    }
}
