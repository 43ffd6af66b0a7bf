/*
 * Paints the syntax editor's indicator column and a frame around the current line, on top of the
 * base text editor painting. DrawIndicators walks every document line and skips lines hidden by
 * folding. It draws button guides for each remaining line, but draws fold buttons, indicators and
 * indent guides only for lines that overlap the text area. It then calls DrawLineSelection last,
 * so the frame is painted over them. The frame is skipped for read-only editors, and its color
 * comes from the skin, scaled by a skin opacity value.
 */
using System.Drawing;
using System.Collections.Generic;
using DevExpress.Skins;
using DevExpress.XtraEditors.TextEditController;
using System.Resources;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.SyntaxEditor {
    class SyntaxEditControllerPainter : TextEditControllerPainter {
        protected override void DrawBackground(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
            base.DrawBackground(cache, viewInfo);
        }
        protected virtual void DrawLineSelection(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
            int lineIndex = viewInfo.EditController.Caret.State.LineIndex;
            var line = viewInfo.EditController.Document.Lines[lineIndex];
            int lineTop = line.Top + viewInfo.ScrollPosition.Y;
            if (viewInfo.OwnerEdit.Properties.ReadOnly)
                return;
            var bounds = viewInfo.TextAreaBounds;
            int left = bounds.Left;
            // The width runs from the text area's left edge to the left edge of the vertical
            // scroll bar.
            int width = viewInfo.ClientRect.Width - viewInfo.ScrollInfo.VScroll.Width - bounds.Left;
            var rect = new Rectangle(bounds.Left, lineTop, width, line.Size.Height + 1);
            var highlight = CommonSkins.GetSkin(viewInfo.LookAndFeel.ActiveLookAndFeel).Colors.GetColor(CommonColors.Highlight);
            var element = viewInfo.ElementsLookAndFeel.GetBackgroundSkinElement(viewInfo.LookAndFeel.ActiveLookAndFeel);
            Color color;
            if (element != null) {
                color = element.Properties.GetColor(EditorsSkins.OptSyntaxEditLineSelectionColor, highlight);
                float opacity = element.Properties.GetFloat(EditorsSkins.OptSyntaxEditLineSelectionColorOpacity);
                // An empty skin color counts as fully opaque before the opacity is applied. For
                // example, alpha 255 with opacity 0.3 gives 76.5, which the int cast truncates to
                // 76.
                float a = color.IsEmpty ? 255 : color.A;
                int alpha = (int)(a * opacity);
                color = Color.FromArgb(alpha, color);
            } else {
                color = highlight;
            }
            using(var pen= new Pen(color)) {
                cache.DrawRectangle(pen, rect);
            }
        }
        protected override void DrawIndicators(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
            // Only the syntax editor's view info carries the folding manager and indicator
            // painter, so any other view info paints nothing here, not even the current-line
            // frame.
            var viewInfoCore = viewInfo as SyntaxEditControllerViewInfo;
            if (viewInfoCore == null)
                return;
            var syntaxEditPanelRect = viewInfoCore.SyntaxEdit.ViewInfo.PanelRectangle;
            SyntaxEditController controller = viewInfoCore.SyntaxEdit.EditController;
            var textProviderLocation = controller.TextProvider.GetScrolledTextPosition();
            Rectangle textAreRect = viewInfoCore.TextAreaBounds;
            List<TextEditController.InputHandler.DocumentLine> lines = controller.Document.Lines;
            for (int lineIndex = 0; lineIndex < lines.Count; lineIndex++) {
                TextEditController.InputHandler.DocumentLine line = lines[lineIndex];
                int the_top = textProviderLocation.Y + line.Top;
                if (!viewInfoCore.SyntaxEdit.FoldingManager.IsLineVisible(lineIndex))
                    continue;
                var line_rect = new Rectangle(textProviderLocation.X, the_top, syntaxEditPanelRect.Width, line.Size.Height);

                controller.IndicatorPainter.DrawLineButtonGuides(cache, line, lineIndex);
                // Guides are drawn before the bounds checks. A line that starts below the text
                // area's bottom, or ends above its top, gets no button, indicator or indent
                // guides.
                if (textAreRect.Bottom < the_top)
                    continue;
                if (textAreRect.Y > the_top + line.Size.Height)
                    continue;
                controller.IndicatorPainter.DrawLineButton(cache, line, lineIndex);
                controller.IndicatorPainter.DrawIndicator(cache, lineIndex, line_rect);
                controller.IndicatorPainter.DrawIndentGuides(cache, line, lineIndex, line_rect);
            }
            DrawLineSelection(cache, viewInfo);
        }
    }
}
