/*
 * Paints slider controls in a fixed order: the base content, then the items, then the arrows, so
 * the arrows end up on top of the items. BaseSliderPainter draws the left and right arrow skin
 * elements, each faded by the opacity that its view info reports. ImageSliderPainter fills the
 * item step with the current image, the next image and the context buttons. It also skips the
 * arrows when scroll buttons are turned off. Each method casts info.ViewInfo to the view info type
 * it expects.
 */
#nullable disable
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using System.Drawing;
using DevExpress.Themes;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing.Helpers;

namespace DevExpress.XtraEditors.Controls {
    public class BaseSliderPainter : BaseControlPainter {
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            base.DrawContent(info);
            // Items are drawn before arrows so the arrows are painted over the slides.
            DrawItems(info);
            DrawArrows(info);
        }

        protected virtual void DrawArrows(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as BaseSliderViewInfo;
            var ltInfo = vi.GetLeftArrowInfo();
            // A new ColorMatrix starts as the identity, so setting only Matrix33 scales the alpha
            // channel and leaves the colours unchanged; an opacity of 0.5 draws the arrow half
            // transparent.
            var matrix = new System.Drawing.Imaging.ColorMatrix() { Matrix33 = vi.LeftArrowCurrentOpacity };
            ltInfo.ColorMatrix = matrix;
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, ltInfo);
            var rtInfo = vi.GetRightArrowInfo();
            // The same matrix object is reused for the right arrow; this works only because the
            // left arrow is already drawn, since ltInfo still refers to this matrix.
            matrix.Matrix33 = vi.RightArrowCurrentOpacity;
            rtInfo.ColorMatrix = matrix;
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, rtInfo);
        }
        /// <summary>
        /// Empty hook; subclasses put their slide content here.
        /// </summary>
        protected virtual void DrawItems(ControlGraphicsInfoArgs info) {
        }
    }

    public class ImageSliderPainter : BaseSliderPainter {
        protected override void DrawItems(ControlGraphicsInfoArgs info) {
            base.DrawItems(info);
            var vi = info.ViewInfo as ImageSliderViewInfo;
            if(vi.ShouldDrawCurrentImage) {
                // The disabled path passes the full image size as the source rectangle, so the
                // whole image is scaled into CurrentImageBounds.
                if (vi.ShouldUseDisabledPainter)
                    info.Cache.Paint.DrawImage(info.Graphics, vi.CurrentImage, vi.CurrentImageBounds, new Rectangle(Point.Empty, vi.CurrentImage.Size), false);
                else 
                info.Cache.DrawImage(vi.CurrentImage, vi.CurrentImageBounds);
            }
            if(vi.ShouldDrawNextImage) {
                // The next image is drawn after the current one, so it lands on top wherever the
                // two bounds overlap.
                info.Cache.DrawImage(vi.ImageSlider.NextImage, vi.NextImageBounds);
            }
            DrawContextButtons(info);
        }
        protected virtual void DrawContextButtons(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as ImageSliderViewInfo;
            // Without context buttons there is nothing to draw, and the painter is not created.
            if(vi.ContextButtonsViewInfo == null) return;
            new ContextItemCollectionPainter().Draw(new ContextItemCollectionInfoArgs(vi.ContextButtonsViewInfo, info.Cache, info.Bounds));
        }

        protected override void DrawArrows(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as ImageSliderViewInfo;
            // Only an explicit False hides the arrows; Default and True both fall through to the
            // base drawing.
            if(vi.ImageSlider.ScrollButtonVisibility == DefaultBoolean.False) return;
            base.DrawArrows(info);
        }
    }
}
