/*
 * Carries one navigation button's view info into painting. Bounds and appearance are taken from
 * the view info at construction; afterwards State and Appearance always read back from it, and
 * setting State is ignored. GetSkinElementInfo attaches this paint cache to the view info's skin
 * element info when one exists.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraEditors.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Controls {
    public class CalendarNavigationButtonInfoArgs : StyleObjectInfoArgs {
        public CalendarNavigationButtonInfoArgs(GraphicsCache cache, CalendarNavigationButtonViewInfo viewInfo) : base(cache, viewInfo.Bounds, viewInfo.PaintAppearance) {
            this.ViewInfo = viewInfo;
            this.Bounds = this.ViewInfo.Bounds;
        }
        public SkinElementInfo GetSkinElementInfo() {
            SkinElementInfo info = this.ViewInfo.GetSkinElementInfo();
            if (info != null)
                info.Cache = this.Cache;
            return info;
        }
        public CalendarNavigationButtonViewInfo ViewInfo { get; private set; }
        public override ObjectState State { get { return this.ViewInfo.State; } set { } }
        public override AppearanceObject Appearance { get { return this.ViewInfo.PaintAppearance; } }
    }
}
