/*
 * Picks the skin image frame for a button as the base painter does, except that a checked
 * CheckButtonItem shows the pressed frame. Each test overwrites the ones before it, so the last
 * matching test wins.
 */
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraReports.Native
{
    internal class CheckButtonItemPainter : LayoutItemButtonPainter
    {
        public CheckButtonItemPainter(ObjectState notDrawButtonState, bool notDrawButtonOnNormalState)
            : base(notDrawButtonState, notDrawButtonOnNormalState)
        {
        }
        protected override void SkinElementInfoModification(BaseButtonViewInfo viewInfo, SkinElementInfo sinfo)
        {
            if (viewInfo.State == ObjectState.Hot)
                sinfo.ImageIndex = 1;
            if (viewInfo.State == ObjectState.Normal)
                sinfo.ImageIndex = 0;
            // Checked forces frame 2 even when the button is hot or normal: checked and Hot sets
            // 1, then 2. Disabled is tested after this, so a disabled checked button still ends at
            // 3.
            if (viewInfo.State == (ObjectState.Hot | ObjectState.Pressed) || ((viewInfo.OwnerControl is CheckButtonItem) && ((CheckButtonItem)viewInfo.OwnerControl).Checked))
                sinfo.ImageIndex = 2;
            if (viewInfo.State == ObjectState.Disabled)
                sinfo.ImageIndex = 3;
        }

    }
}
