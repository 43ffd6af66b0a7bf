/*
 * Paints an editor's background with the text-edit element of the active skin. Draw looks up that
 * element through the view info's look and feel and builds element info for the given bounds,
 * taking its state and image index either from an embedded text controller or from the view info.
 * It then paints with the default skin element painter. It returns false without painting when the
 * element or the info is null, and true otherwise.
 */
using DevExpress.Skins;
using DevExpress.Utils.Paint;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;

namespace DevExpress.XtraEditors.TextEditController {
    public class EditorBackgroundPainter {
        public EditorBackgroundPainter(BaseEditViewInfo vi) { this.ViewInfo = vi; }
        public bool Draw(GraphicsCache cache, Rectangle bounds) {
            SkinElement element = GetSkinTextEdit(this.ViewInfo.LookAndFeel.ActiveLookAndFeel);
            if(element == null) return false;
            SkinElementInfo info = GetSkinInfoTextEdit(element, bounds);
            if(info == null) return false;
            ObjectPainter.DrawObject(cache, SkinElementPainter.Default, info);
            return true;
        }
        protected BaseEditViewInfo ViewInfo { get; private set; }
        protected virtual SkinElement GetSkinTextEdit(ISkinProvider provider) {
            return EditorsSkins.GetSkin(provider)[EditorsSkins.SkinTextEdit];
        }
        protected virtual SkinElementInfo GetSkinInfoTextEdit(SkinElement element, Rectangle bounds) {
            SkinElementInfo res = new SkinElementInfo(element, bounds);
            // If the owner is a controller owner whose EditController is null, State and
            // ImageIndex keep whatever the new SkinElementInfo started with. When there is no such
            // owner, the view info's own state is used and the image index is forced to -1.
            if(ViewInfo.OwnerEdit != null && ViewInfo.OwnerEdit is ITextEditControllerOwner) {
                var owner = ViewInfo.OwnerEdit as ITextEditControllerOwner;
                if(owner.EditController != null) {
                    TextEditEmbeddedLookAndFeel el = owner.EditController.ViewInfo.ElementsLookAndFeel;
                    res.State = el.State;
                    res.ImageIndex = el.ImageIndex;
                }
            } else {
                res.State = ViewInfo.State;
                res.ImageIndex = -1;
            }
            return res;
        }
    }
}
