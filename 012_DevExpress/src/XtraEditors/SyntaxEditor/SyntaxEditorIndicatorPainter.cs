/*
 * Paints the syntax editor's gutter and folding visuals: right-aligned line numbers with the caret
 * line in bold, dashed indent guides at each tab stop of leading whitespace, a ruler from each
 * fold button down to the line that closes it, and the fold buttons themselves. Button rectangles
 * come from the folding manager without scroll offset and are shifted by the current scroll
 * position when drawn. It also recolors the text of collapsed lines for the highlighter. The
 * constructor needs the provider to be a SyntaxEditController whose owner's ViewInfo is a
 * SyntaxEditViewInfo.
 */
using System;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.SyntaxEditor {
	class SyntaxEditorIndicatorPainter {
		ITextEditPropertiesProvider provider;
		SyntaxEditController controller;
		SyntaxEditControllerViewInfo vi;
		SyntaxEditViewInfo editVi;
		SyntaxFoldingManagerBase FoldingManager { get { return controller.SyntaxEdit.FoldingManager; } }
		public SyntaxEditorIndicatorPainter(ITextEditPropertiesProvider provider) {
			this.provider = provider;
			controller = (SyntaxEditController)provider;
			vi = controller.ViewInfo;
			editVi = (SyntaxEditViewInfo)controller.Owner.Instance.ViewInfo;
		}
		public void DrawIndicator(GraphicsCache cache, int index, Rectangle rect) {
			// Drawn only when ShowLineNumbers is explicitly True; Default does not count.
			if(controller.SyntaxEdit.ShowLineNumbers != DefaultBoolean.True) return;
			int left = editVi.PanelTextRectangle.X;
			int width = editVi.PanelTextRectangle.Width;
			Font indiFont = editVi.GetIndicatorFont();
			Rectangle rectIndicator = new Rectangle(left, rect.Y, width, rect.Height);
			// Line numbers are one-based, and the text panel's X and width replace the horizontal
			// part of rect.
			string text = (index + 1).ToString();
			int currLineIndex = controller.Caret.State.LineIndex;
			Color lineNumberColor = controller.ElementsLookAndFeel.GetLineNumberColor();
			using(StringFormat format = new StringFormat()) {
				FontStyle style = index == currLineIndex ? FontStyle.Bold : FontStyle.Regular;
				format.Alignment = StringAlignment.Far;
				cache.DrawString(text, cache.GetFont(indiFont, style), lineNumberColor, rectIndicator, format);
			}
		}
		public void DrawIndentGuides(GraphicsCache cache, DocumentLine line, int index, Rectangle rect) {
			// Only lines with a folding marker get guides.
			if(controller.SyntaxEdit.ShowIndentGuides != DefaultBoolean.True) return;
			LineFoldingMarker marker = FoldingManager.QueryMarker(index);
			if(marker == null) return;
			string text = line.GetDisplayText();
			int lineWidth = provider.ScaleDPI.ScaleHorizontal(1);
			int spacesNumber = 0;
			// Counts columns of leading whitespace, a tab adding TabSpaceCount and a space adding
			// one, and stops at the first other character; with TabSpaceCount 4, "\t  x" gives 6
			// columns and guides at columns 0 and 4.
			for(int charIndex = 0; charIndex < text.Length; charIndex++) {
				bool result = true;
				switch(text[charIndex]) {
					case '\t':
						spacesNumber += provider.TabSpaceCount;
						break;
					case ' ':
						spacesNumber++;
						break;
					default:
						result = false;
						break;
				}
				if(!result) break;
			}
			using(Pen pen = new Pen(controller.ElementsLookAndFeel.GetIndentGuideColor())) {
				// A dash of 1 and a gap of 2, measured in multiples of the pen width.
				float dash = 1 * 1.0f;
				float space = 2 * 1.0f;
				pen.DashPattern = new float[] { dash, space };
				pen.DashCap = System.Drawing.Drawing2D.DashCap.Flat;
				for(int indentNumber = 0; indentNumber < spacesNumber; indentNumber += provider.TabSpaceCount) {
					float indentPosX = rect.X + indentNumber * editVi.CharWidth;
					RectangleF guideRect = new RectangleF(indentPosX, rect.Y, lineWidth, rect.Height);
					Rectangle editorRect = editVi.MaskBoxRect;
					// Guides whose x falls left or right of MaskBoxRect are skipped.
					if(guideRect.X < editorRect.X || guideRect.X > editorRect.Right) continue;
					cache.DrawLine(pen, guideRect.Location, new PointF(guideRect.X, guideRect.Bottom));
				}
			}
		}
		public void HighlightCollapsedLine(TextEditCustomHighlightTextEventArgs e) {
			System.Collections.Generic.List<TextEdit.Block> blocks = e.Blocks;
			// Recolors one range from the first block's start to the last block's end; a line with
			// no blocks is left as it is.
			if(blocks.Count == 0) return;
			TextEdit.Block firstBlock = blocks[0];
			TextEdit.Block lastBlock = blocks[blocks.Count - 1];
			e.HighlightRange(firstBlock.StartIndex, lastBlock.StartIndex + lastBlock.Length - firstBlock.StartIndex, new Action<TextEdit.Block>((block) => {
				block.ForeColor = controller.ElementsLookAndFeel.GetCollapsedLineForeColor();
			}));
		}
		public void DrawLineButtonGuides(GraphicsCache cache, DocumentLine line, int index) {
			LineFoldingMarker marker = FoldingManager.QueryMarker(index);
			if(marker == null) return;
			Point sp = controller.TextProvider.GetScrolledTextPosition();
			Color rulerColor = controller.ElementsLookAndFeel.GetFoldingRulerColor();
			int closeIndex = marker.CloseLineIndex;
			// The ruler is drawn only when the marker closes on a later line that exists and is
			// visible.
			if(closeIndex < 0) return;
			if(closeIndex >= controller.Document.LinesCount) return;
			if(closeIndex == index) return;
			if(closeIndex > index && FoldingManager.IsLineVisible(closeIndex)) {
				DocumentLine closeLine = controller.Document.Lines[closeIndex];
				// Both the close line's Top and the button bounds have no scroll offset, so sp.Y
				// is added to each.
				int closeY = sp.Y + closeLine.Top;
				Rectangle buttonBounds = FoldingManager.GetButtonBounds(index);
				if(buttonBounds == Rectangle.Empty) return;
				SkinPaddingEdges paddings = editVi.PanelButtonContentMargins;
				int marginX1 = paddings.Left;
				int marginX2 = paddings.Right;
				float centerX = buttonBounds.X + buttonBounds.Width / 2.0f;
				float centerY = buttonBounds.Y + buttonBounds.Height / 2.0f;
				var topPoint = new PointF(centerX, centerY + sp.Y);
				var botPoint = new PointF(centerX, closeY + closeLine.Size.Height);
				cache.DrawLine(cache.GetPen(rulerColor), topPoint, botPoint);
				PointF startPoint = new PointF(centerX, botPoint.Y);
				// The closing tick runs right by half the button's content width; a 16 px button
				// with 3 px margins on each side gives 5 px.
				float delta = (buttonBounds.Width - marginX1 - marginX2) / 2.0f;
				PointF endPoint = new PointF(centerX + delta, botPoint.Y);
				cache.DrawLine(cache.GetPen(rulerColor), startPoint, endPoint);
			}
		}
		public void DrawLineButton(GraphicsCache cache, DocumentLine line, int index) {
			// A collapsed button is always fully opaque; an expanded one uses the folding
			// manager's current fade opacity.
			if(!FoldingManager.ShowExpandButton(index)) return;
			float opacity = FoldingManager.IsCollapsed(index) ? 1.0f :
				FoldingManager.GetButtonsOpacity(false);
			DrawButton(cache, line, index, opacity);
		}
		void DrawButton(GraphicsCache cache, DocumentLine line, int index, float opacity) {
			Rectangle r = FoldingManager.GetButtonBounds(index);
			// Stored bounds are shifted by the vertical scroll position to reach screen
			// coordinates.
			int y = vi.ScrollPosition.Y + r.Y;
			Rectangle bounds = new Rectangle(r.X, y, r.Width, r.Height);
			SkinPaddingEdges alignments = editVi.PanelButtonContentMargins;
			int sizeWidthKoef = bounds.Width - alignments.Left - alignments.Right;
			int sizeHeightKoef = bounds.Height - alignments.Top - alignments.Bottom;
			// The content box is centered horizontally in the button and vertically in the line
			// height; with width 16 and margins 3 and 3 it is 10 wide at X + 3. Integer division
			// truncates odd remainders.
			float currX = bounds.X + (bounds.Width - sizeWidthKoef) / 2;
			float currY = bounds.Y + (line.Size.Height - sizeHeightKoef) / 2;
			RectangleF fillRect = new RectangleF(currX, currY, sizeWidthKoef, sizeHeightKoef);
			// The content box is filled with the editor background before the skin element is
			// drawn over the full bounds.
			cache.FillRectangle(editVi.PaintAppearance.GetBackColor(), fillRect);
			Rectangle currBounds = bounds;
			currBounds.X = (int)currX;
			SkinElement element = controller.ElementsLookAndFeel.GetButtonElement();
			var info = new SkinElementInfo(element, bounds);
			// Image 0 stands for collapsed and 1 for expanded; Matrix33 scales the alpha channel
			// by opacity.
			info.ImageIndex = FoldingManager.IsCollapsed(index) ? 0 : 1;
			info.Cache = cache;
			var matrix = new System.Drawing.Imaging.ColorMatrix();
			matrix.Matrix33 = opacity;
			info.ColorMatrix = matrix;
			ObjectPainter.DrawObject(cache, SkinElementPainter.Default, info);
		}
	}
}
