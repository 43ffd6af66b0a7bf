/*
 * Paints a radio group editor in three passes: the background including the skin in-place
 * background, then each radio item, then focus. ShouldDrawFocusRectCore picks how focus is shown.
 * When it is true, a rectangle is drawn around the focused item's caption inside the item loop.
 * Otherwise the item painter draws the focused state itself, and DrawContent then draws the
 * control's own focus rectangle.
 */
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;
namespace DevExpress.XtraEditors.Drawing {
    public class RadioGroupPainter : BaseEditPainter {
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            base.DrawContent(info);
            DrawRadioGroupItems(info);
            if(!info.ViewInfo.ShouldDrawFocusRectCore()) {
                DrawFocusRect(info);
            }
        }
        protected override void DrawBackgroundCore(ControlGraphicsInfoArgs info) {
            base.DrawBackgroundCore(info);
            DrawSkinInplaceBackground(info);
        }
        protected override void DrawParentBackground(BaseEditViewInfo vi, GraphicsCache cache) {
            DrawParentBackground(vi, cache, vi.Bounds);
        }
        protected override void DrawFocusRect(ControlGraphicsInfoArgs info) {
            RadioLordeNorInfo vi = info.ViewInfo as RadioLordeNorInfo;
            // && binds tighter than ||, so drawing is skipped when both DrawFocusRect and
            // AllowDrawFocusRect are false, or when FocusRect is empty whatever the flags say.
            if(!vi.DrawFocusRect && !vi.AllowDrawFocusRect || vi.FocusRect.IsEmpty) return;
            base.DrawFocusRectCore(info);
        }
        protected virtual void DrawRadioGroupItems(ControlGraphicsInfoArgs info) {
            RadioLordeNorInfo vi = info.ViewInfo as RadioLordeNorInfo;
            // Clipping to ItemsRect applies only to in-place editors whose columns or height size
            // automatically; standalone editors draw unclipped.
            bool usingClip = (vi.AutoSizeColumns || vi.Item.AutoHeight) && vi.InplaceType != InplaceType.Standalone;
            GraphicsClipState state = null;
            if(usingClip) 
                state = info.Cache.ClipInfo.SaveAndSetClip(vi.ItemsRect);
            bool customFocusRect = vi.ShouldDrawFocusRectCore();
#line hidden
            foreach(RadioGroupItemViewInfo itemInfo in vi.ItemsInfo) {
#line default
                // Each item borrows the shared cache only for its own drawing, and the finally
                // block clears it again even if drawing throws.
                itemInfo.Cache = info.Cache;
#line hidden
                try {
#line default
                    // Every item starts from the group's paint appearance, so it takes the
                    // disabled fore color if either the item or the whole group is disabled.
                    itemInfo.Appearance.Assign(vi.PaintAppearance);
                    if(!itemInfo.Enabled || !vi.Enabled)
                        itemInfo.Appearance.ForeColor = vi.GetDisabledColor();
                    bool isFocused = itemInfo.Focused;
                    itemInfo.UseFocusedState = isFocused && !customFocusRect;
                    vi.RadioPainter.DrawObject(itemInfo);
                    // A caption with zero width gets no rectangle, and neither does an item when
                    // AllowFocused is off.
                    if(isFocused && customFocusRect && vi.Item.AllowFocused) {
                        if(itemInfo.CaptionRect.Width > 0)
                            info.Cache.DrawFocusRectangle(vi.GetFocusRect(itemInfo), info.ViewInfo.PaintAppearance.ForeColor, Color.Empty);
                    }
                }
                finally {
                    itemInfo.Cache = null;
                }
            }
            if(usingClip)
                info.Cache.ClipInfo.RestoreClipRelease(state);
        }
    }
}
