/*
 * Paints a color editor on top of the button edit painter. The usual text is replaced with the
 * color's display text in its own rectangle, and a color swatch is drawn before the buttons. When
 * the color is centered, the content area is first refilled with the background brush.
 */
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using System.Drawing;

namespace DevExpress.XtraEditors.Drawing {
    public class ColorEditPainter : ButtonEditPainter {
        protected override void DrawTextBoxArea(ControlGraphicsInfoArgs info) {
            base.DrawTextBoxArea(info);
            // Filling ContentRect after the base pass covers whatever the base drew in that area.
            if(((ColorEditViewInfo)info.ViewInfo).IsCenterColorAlignment) {
                TextEditViewInfo viewInfo = info.ViewInfo as TextEditViewInfo;
                Brush brush = viewInfo.PaintAppearance.GetBackBrush(info.Cache, viewInfo.Bounds);
                info.Paint.FillRectangle(info.Graphics, brush, viewInfo.ContentRect);
            }
        }
        protected override void DrawText(ControlGraphicsInfoArgs info) {
            DrawColorText(info);
        }
        protected override void DrawButtons(ControlGraphicsInfoArgs info) {
            DrawColorBox(info);
            base.DrawButtons(info);
        }
        protected virtual void DrawColorBox(ControlGraphicsInfoArgs info) {
            var viewInfo = info.ViewInfo as ColorEditViewInfo;
            // An empty swatch rectangle means no swatch is drawn. The same check below skips
            // drawing when the text bounds are empty.
            if(viewInfo.ColorBoxRect.IsEmpty)
                return;
            info.Paint.FillRectangle(info.Graphics, info.Cache.GetSolidBrush(viewInfo.Color), viewInfo.ColorBoxRect);
            // The swatch is outlined with the window text system color, mapped through the view
            // info.
            info.Paint.DrawRectangle(info.Graphics, info.Cache.GetPen(viewInfo.GetSystemColor(SystemColors.WindowText)), viewInfo.ColorBoxRect);
        }
        protected virtual void DrawColorText(ControlGraphicsInfoArgs info) {
            var viewInfo = info.ViewInfo as ColorEditViewInfo;
            if(viewInfo.ColorTextRect.IsEmpty)
                return;
            DrawString(info, viewInfo.ColorTextRect, viewInfo.DisplayText, viewInfo.PaintAppearance);
        }
    }
}
