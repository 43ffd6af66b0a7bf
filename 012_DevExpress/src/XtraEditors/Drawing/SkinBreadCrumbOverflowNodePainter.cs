/*
 * Paints the overflow breadcrumb node like a skinned node, except that its arrow is always
 * navigator image 1, drawn without the DPI scope the regular arrow uses.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Skins;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Paint;


namespace DevExpress.XtraEditors.Drawing {
    public class SkinBreadCrumbOverflowNodePainter : SkinBreadCrumbNodePainter {
        public override void DrawDropDownButtonArrow(BreadCrumbNodeObjectInfoArgs info) {
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, GetOverflowButtonArrowInfo(info));
        }
        protected virtual SkinElementInfo GetOverflowButtonArrowInfo(BreadCrumbNodeObjectInfoArgs info) {
            var arrowInfo = new SkinElementInfo(GetSkinElement(info.ViewInfo, EditorsSkins.SkinNavigator), info.DropDownButtonBounds);
            // The index is fixed, so neither DropDownButtonState nor right-to-left changes the
            // image.
            arrowInfo.ImageIndex = 1;
            return arrowInfo;
        }
    }
}
