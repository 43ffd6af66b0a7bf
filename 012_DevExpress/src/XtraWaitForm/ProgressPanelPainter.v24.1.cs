/*
 * Paints a progress panel from the layout its view info has computed. DrawContent draws the base
 * content first and then takes one of two paths. When the animator is a dot or range animator, it
 * copies resolved fore colors into the dot indicator's properties and hands the whole content
 * rectangle to the custom indicator painter. Otherwise it draws the animated image, caption and
 * description separately into their own bounds. Caption and description appearances are merged
 * from the panel's settings and defaults on every paint, and their text color is resolved against
 * the active skin.
 */
using DevExpress.Utils;
using DevExpress.Utils.Animation;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using System.Drawing;
namespace DevExpress.XtraWaitForm {
    public class ProgressPanelPainter : BaseControlPainter {
        public ProgressPanelPainter() {
        }
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            base.DrawContent(info);
            ProgressPanelViewInfo viewInfo = info.ViewInfo as ProgressPanelViewInfo;
            // The custom path returns early, so this painter draws no caption or description text
            // there.
            if(ShouldDrawCustomAnimation(viewInfo)) {
                ApplyForeColor(viewInfo, viewInfo.OwnerControl);
                DrawCustomAnimation(info);
                return;
            }
            DrawAnimation(info);
            DrawCaption(info);
            DrawDescription(info);
        }
        protected virtual bool ShouldDrawCustomAnimation(ProgressPanelViewInfo viewInfo) {
            // A missing view info or owner control yields no helper, which selects the standard
            // path.
            LoadingAnimationHelper animationHelper = viewInfo != null && viewInfo.OwnerControl != null ? viewInfo.OwnerControl.AnimationHelper : null;
            return animationHelper != null && (animationHelper.Animator is DotAnimator || animationHelper.Animator is RangeAnimator);
        }
        protected virtual void ApplyForeColor(ProgressPanelViewInfo viewInfo, ProgressPanel panel) {
            if(panel == null || viewInfo == null || panel.GetDotWaitingindicatorProperties() == null)
                return;
            DotWaitingIndicatorProperties properties = panel.GetDotWaitingindicatorProperties();
            // An empty color in any of the three panel appearances falls back to the view info's
            // fore color, which comes from the form's transparent-background manager or from the
            // panel itself.
            properties.Appearance.ForeColor = panel.Appearance.ForeColor == Color.Empty ? viewInfo.GetForeColor() : panel.Appearance.ForeColor;
            properties.AppearanceCaption.ForeColor = panel.AppearanceCaption.ForeColor == Color.Empty ? viewInfo.GetForeColor() : panel.AppearanceCaption.ForeColor;
            properties.AppearanceDescription.ForeColor = panel.AppearanceDescription.ForeColor == Color.Empty ? viewInfo.GetForeColor() : panel.AppearanceDescription.ForeColor;
        }
        protected virtual void DrawCustomAnimation(ControlGraphicsInfoArgs info) {
            ProgressPanelViewInfo viewInfo = (ProgressPanelViewInfo)info.ViewInfo;
            // The custom indicator gets the whole content rectangle, not ImageBounds.
            DevExpress.Utils.Drawing.ObjectInfoArgs drawArgs = new ObjectInfoArgs(info.Cache, viewInfo.ContentRect, ObjectState.Normal);
            viewInfo.OwnerControl.AnimationHelper.CustomIndicatorInfo.Painter.DrawObject(drawArgs);
        }
        protected virtual void DrawAnimation(ControlGraphicsInfoArgs info) {
            ProgressPanelViewInfo viewInfo = (ProgressPanelViewInfo)info.ViewInfo;
            // ImageBounds is already centered horizontally when no label is shown, so centering
            // needs no handling here.
            viewInfo.OwnerControl.AnimationHelper.Animator.DrawAnimatedItem(info.Cache, viewInfo.ImageBounds);
        }
        protected virtual void DrawCaption(ControlGraphicsInfoArgs info) {
            ProgressPanelViewInfo viewInfo = (ProgressPanelViewInfo)info.ViewInfo;
            if(!viewInfo.ShouldDrawCaption)
                return;
            // A fresh appearance is combined on each paint and disposed afterwards; the view
            // info's cached CaptionPaintAppearance is not used here.
            using(FrozenAppearance appearance = new FrozenAppearance()) {
                AppearanceHelper.Combine(appearance, new AppearanceObject[] { viewInfo.OwnerControl.AppearanceCaption }, viewInfo.OwnerControl.DefaultAppearanceCaption);
                DrawStringCore(appearance, info, viewInfo.Caption, viewInfo.CaptionBounds);
            }
        }
        protected virtual void DrawDescription(ControlGraphicsInfoArgs info) {
            ProgressPanelViewInfo viewInfo = (ProgressPanelViewInfo)info.ViewInfo;
            if(!viewInfo.ShouldDrawDescription)
                return;
            using(FrozenAppearance appearance = new FrozenAppearance()) {
                AppearanceHelper.Combine(appearance, new AppearanceObject[] { viewInfo.OwnerControl.AppearanceDescription }, viewInfo.OwnerControl.DefaultAppearanceDescription);
                DrawStringCore(appearance, info, viewInfo.Description, viewInfo.DescriptionBounds);
            }
        }
        void DrawStringCore(AppearanceObject appearance, ControlGraphicsInfoArgs info, string text, Rectangle bounds) {
            // The fore color is mapped through the skin color helper for the active skin before
            // the brush is chosen.
            appearance.ForeColor = Utils.Colors.DXSkinColorHelper.GetDXSkinColor(appearance.ForeColor, info.Cache.ActiveSkinName, "");
            ProgressPanelViewInfo viewInfo = (ProgressPanelViewInfo)info.ViewInfo;
            // The format is cloned and disposed after the call, so the appearance's own
            // StringFormat is only read.
            using(StringFormat format = appearance.GetStringFormat().Clone() as StringFormat)
                appearance.DrawString(info.Cache, text, bounds, viewInfo.GetLabelForeBrush(appearance), format);
        }
    }
}
