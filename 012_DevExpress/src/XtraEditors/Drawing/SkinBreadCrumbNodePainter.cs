/*
 * Paints breadcrumb nodes with the current skin. Node and drop-down backgrounds use images of the
 * editor button element, arrows use images of the navigator element, and captions are drawn by the
 * paint appearance. The metrics override the base defaults with the button element's margin and
 * minimum size when that element exists, read inside a DPI scope for the owner editor. The fore
 * color is picked by state, falling back to common skin colors.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Skins;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Paint;


namespace DevExpress.XtraEditors.Drawing {
    public class SkinBreadCrumbNodePainter : BaseBreadCrumbNodePainter {
        protected SkinElement GetSkinElement(BaseControlViewInfo viewInfo, string element) {
            return EditorsSkins.GetSkin(viewInfo.LookAndFeel)[element];
        }
        protected Color GetCommonSkinColor(BaseControlViewInfo viewInfo, string color) {
            return CommonSkins.GetSkin(viewInfo.LookAndFeel).Colors[color];
        }
        /// <summary>
        /// Returns Color.Empty when the property is absent; otherwise it is cast, so a stored value
        /// must be a Color.
        /// </summary>
        protected Color GetElementColor(SkinElement element, string propName) {
            var color = element.Properties[propName];
            if(color == null) {
                return Color.Empty;
            }
            return (Color)color;
        }
        public override void DrawBackground(BreadCrumbNodeObjectInfoArgs info) {
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, GetEditorButtonInfo(info, info.Bounds));
        }
        public override void DrawCaptionCore(BreadCrumbNodeObjectInfoArgs info) {
            info.PaintAppearance.DrawString(info.Cache, info.Caption, info.TextBounds, info.PaintAppearance.GetStringFormat(info.ViewInfo.DefaultTextOptions));
        }
        public override void DrawDropDownButtonBackground(BreadCrumbNodeObjectInfoArgs info) {
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, GetEditorButtonInfo(info, info.DropDownButtonBounds));
        }
        public override void DrawDropDownButtonArrow(BreadCrumbNodeObjectInfoArgs info) {
            var arrowInfo = GetDropDownButtonArrowInfo(info);
            // The scope applies the owner editor's width scale factor to the navigator element
            // while the arrow is drawn; with no OwnerEdit a null factor is passed.
            using(var skinScope = SafeForcedSkinElementDpiChange.Create(arrowInfo.Element, info.ViewInfo.OwnerEdit?.ScaleFactor.Width)) {
                ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, arrowInfo);
            }
        }
        public override int GetHorzTextIndent(BreadCrumbNodeObjectInfoArgs info) {
            var skinElement = GetSkinElement(info.ViewInfo, EditorsSkins.SkinEditorButton);
            using(var skinScope = SafeForcedSkinElementDpiChange.Create(skinElement, info.ViewInfo.OwnerEdit?.ScaleDPI.ScaleFactorHorz)) {
                if(skinElement != null) {
                    // The text starts two pixels past the button's left content margin, so a
                    // margin of 6 gives an indent of 8. Without the element, the base indent of 4
                    // scaled applies.
                    return skinElement.ContentMargins.Left + 2;
                }
            }
            return base.GetHorzTextIndent(info);
        }
        public override int GetDropDownButtonWidth(BreadCrumbNodeObjectInfoArgs info) {
            var skinElement = GetSkinElement(info.ViewInfo, EditorsSkins.SkinEditorButton);
            using(var skinScope = SafeForcedSkinElementDpiChange.Create(skinElement, info.ViewInfo.OwnerEdit?.ScaleDPI.ScaleFactorHorz)) {
                if(skinElement != null) {
                    Size size = skinElement.Size.MinSize;
                    // The width is at least 19 scaled. If scaling leaves 19 unchanged, a MinSize
                    // width of 16 yields 19 and a width of 24 yields 24.
                    return Math.Max(size.Width, info.ViewInfo.ScaleInteger(19));
                }
            }
            return base.GetDropDownButtonWidth(info);
        }
        protected virtual SkinElementInfo GetEditorButtonInfo(BreadCrumbNodeObjectInfoArgs info, Rectangle bounds) {
            var state = info.State;
            var imgInfo = new SkinElementInfo(GetSkinElement(info.ViewInfo, EditorsSkins.SkinEditorButton), bounds);
            // Maps the state to a button image: exactly Normal gives 0, exactly Hot gives 1, any
            // state with the Pressed flag gives 2, and exactly Disabled gives 4. Any other
            // combination returns null.
            int index = -1;
            if(state == DevExpress.Utils.Drawing.ObjectState.Normal) index = 0;
            else if(state == DevExpress.Utils.Drawing.ObjectState.Hot) index = 1;
            else if((state & DevExpress.Utils.Drawing.ObjectState.Pressed) != 0) index = 2;
            else if(state == DevExpress.Utils.Drawing.ObjectState.Disabled) index = 4;
            if(index == -1) return null;
            imgInfo.ImageIndex = index;
            imgInfo.RightToLeft = info.ViewInfo.RightToLeft;
            return imgInfo;
        }
        protected virtual SkinElementInfo GetDropDownButtonArrowInfo(BreadCrumbNodeObjectInfoArgs info) {
            var state = info.DropDownButtonState;
            var imgInfo = new SkinElementInfo(GetSkinElement(info.ViewInfo, EditorsSkins.SkinNavigator), info.DropDownButtonBounds);
            int index = -1;
            // The Pressed flag selects image 16. Plain Normal, Disabled or Hot share one image
            // chosen by direction: 2 for right-to-left, 3 otherwise. Anything else returns null.
            if((state & DevExpress.Utils.Drawing.ObjectState.Pressed) != 0)
                index = 16;
            else if(state == DevExpress.Utils.Drawing.ObjectState.Normal || state == DevExpress.Utils.Drawing.ObjectState.Disabled
                || state == DevExpress.Utils.Drawing.ObjectState.Hot) {
                index = info.ViewInfo.RightToLeft ? 2 : 3;
            }
            if(index == -1) return null;
            imgInfo.ImageIndex = index;
            return imgInfo;
        }
        public override Color GetNodeForeColor(BreadCrumbNodeObjectInfoArgs info, ObjectState state) {
            Color color = Color.Empty;
            SkinElement element = GetSkinElement(info.ViewInfo, EditorsSkins.SkinEditorButton);
            // Hot or pressed nodes try the element's state fore color (only when the state is
            // exactly Hot), then the element's fore color, then the common highlight text color,
            // and keep the first non-empty one.
            if((state & DevExpress.Utils.Drawing.ObjectState.Pressed) != 0 || (state & DevExpress.Utils.Drawing.ObjectState.Hot) != 0) {
                if(state == DevExpress.Utils.Drawing.ObjectState.Hot) color = element.GetForeColor(state, true);
                if(color.IsEmpty) color = element.Color.GetForeColor();
                if(color.IsEmpty) color = GetCommonSkinColor(info.ViewInfo, CommonColors.HighlightText);
            }
            else if(ShouldDrawNodeBackground(info.ViewInfo, state)) {
                color = element.Color.GetForeColor();
            }
            else {
                color = GetCommonSkinColor(info.ViewInfo, CommonColors.WindowText);
            }
            return color;
        }
    }
}
