/*
 * Lays out and measures a syntax-highlighting memo editor. While the mask box rectangle is
 * computed, a left gutter for line numbers and/or folding buttons is measured, and the text area
 * is shifted right by the gutter's width. The gutter starts as a scaled 5-pixel margin, then
 * widens by the line-number text and by the button size plus a scaled 14-pixel gap. Text
 * measurement also records LineHeight and CharWidth. Tooltips become error tooltips when the
 * hit-tested character falls inside an error span reported by the highlighter.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DirectXPaint;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.SyntaxEditor;
using DevExpress.Skins;

namespace DevExpress.XtraEditors.ViewInfo {
	public class SyntaxEditViewInfo : MemoEditViewInfo {
		public SyntaxEditViewInfo(RepositoryItem item) : base(item) { }
		public int LineHeight { get; set; }
		public int CharWidth { get; set; }
		public Rectangle PanelRectangle { get; private set; }
		public Rectangle PanelButtonsRectangle { get; private set; }
		public Size PanelButtonSize { get; private set; }
		public SkinPaddingEdges PanelButtonContentMargins { get; private set; }
		public Rectangle PanelTextRectangle { get; private set; }
		/// <summary>
		/// The syntax-edit skin element is used only in advanced mode with background skinning on;
		/// if the skin lacks it, the base element is used.
		/// </summary>
		protected override SkinElement GetBackgroundSkinElement(bool returnDefault = true) {
			bool requestUseAdvancedMode = RequestUseAdvancedMode();
			if (requestUseAdvancedMode && UseBackgroundSkinElement) {
				SkinElement skinSyntaxEdit = EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinSyntaxEdit];
				if (skinSyntaxEdit != null)
					return skinSyntaxEdit;
			}
			return base.GetBackgroundSkinElement(returnDefault);
		}
		protected override Rectangle CalcMaskBoxRect(Rectangle content, ref Rectangle contextImageBounds) {
			Rectangle rect = base.CalcMaskBoxRect(content, ref contextImageBounds);
			CalculatePanelRectangle(rect);
			// Moves the text area past the gutter: content at X=2 with width 200 and a 40-wide
			// panel gives a mask box at X=42 with width 160.
			rect.Offset(PanelRectangle.Width, 0);
			rect.Width -= PanelRectangle.Width;
			return rect;
		}
		/// <summary>
		/// Leaves PanelRectangle as it was when the owner is not a SyntaxEdit, and clears it when
		/// neither line numbers nor folding are shown.
		/// </summary>
		private void CalculatePanelRectangle(Rectangle client) {
			TextEditController.TextEditController controller = OwnerEdit.EditController as TextEditController.TextEditController;
			SyntaxEdit syntaxEdit = OwnerEdit as SyntaxEdit;
			if (syntaxEdit == null)
				return;
			bool showLineNumbers = syntaxEdit.ShowLineNumbers == DefaultBoolean.True;
			bool showFoldingPanel = syntaxEdit.FoldingManager.Enabled;
			if (!showLineNumbers && !showFoldingPanel) {
				PanelRectangle = Rectangle.Empty;
				return;
			}
			// A graphics cache must be attached before text and skin sizes can be measured; the
			// finally block releases it even if measuring throws.
			GInfo.AddGraphicsCache(GInfo.Graphics, OwnerEdit.ScaleDPI);
			this.EnsureDirectXEnabled(controller.DirectXProvider);
			try {
				// Both the running gutter width and the left offset start at the scaled margin.
				int x = ScaleInteger(5), width = x;
				int clientX = client.X + x;
				if (showLineNumbers)
					CalculatePanelTextRect(client, controller, ref clientX, ref width);
				if (showFoldingPanel)
					this.CalculatePanelButtonsRect(client, ref clientX, ref width);
				PanelRectangle = new Rectangle(client.X, client.Y, width, client.Height);
			} finally { GInfo.ReleaseGraphics(); }
		}
		void EnsureDirectXEnabled(DirectXProvider provider) {
			if(provider == null || !provider.Enabled) return;
			provider.CheckDirectXPaint();
			GInfo.Cache.EnableDirectXPaint(provider.DirectXPaint);
		}
		void CalculatePanelButtonsRect(Rectangle client, ref int x, ref int width) {
			SyntaxEditController syntaxController = OwnerEdit.EditController as SyntaxEditController;
			if (syntaxController == null)
				return;
			SkinElement element = syntaxController.ElementsLookAndFeel.GetButtonElement();
			PanelButtonContentMargins = element.ContentMargins;
			SkinElementInfo info = new SkinElementInfo(element);
			// The folding button size is the skin element's minimum bounds, so it follows the
			// current skin.
			PanelButtonSize = ObjectPainter.CalcObjectMinBounds(GInfo.Cache, SkinElementPainter.Default, info).Size;
			PanelButtonsRectangle = new Rectangle(x, client.Y, PanelButtonSize.Width, client.Height);
			int interval = ScaleInteger(14);
			width += PanelButtonSize.Width + interval;
			x = PanelTextRectangle.Right;
		}
		void CalculatePanelTextRect(Rectangle client, TextEditController.TextEditController controller, ref int x, ref int width) {
			// Measuring the total line count gives the width of the largest line number, so the
			// gutter widens when the count gains a digit, as from 999 to 1000.
			string text = controller.Document.LinesCount.ToString();
			Font font = GetIndicatorFont();
			using(StringFormat sf = new StringFormat()) {
				sf.Alignment = StringAlignment.Far;
				// Unbounded width and height keep the number from wrapping or being clipped during
				// measurement.
				SizeF size = GInfo.Cache.CalcTextSize(text, font, sf, int.MaxValue, int.MaxValue);
				PanelTextRectangle = new Rectangle(x, client.Y, (int)size.Width, client.Height);
				int interval = ScaleInteger(3);
				x = PanelTextRectangle.Right + interval;
				width += (int)size.Width;
			}
		}
		protected internal Font GetIndicatorFont() {
			return OwnerEdit.Font;
		}
		protected override Size CalcTextSizeCore(GraphicsCache cache, string text, int maxWidth) {
			// The size of "W" in the paint font sets the line height and character width, rounded
			// to the nearest pixel: 7.6 becomes 8 and 7.4 becomes 7.
			SizeF charSize = cache.CalcTextSize("W", PaintAppearance.Font);
			LineHeight = (int)(charSize.Height + 0.5f);
			CharWidth = (int)(charSize.Width + 0.5f);
			return base.CalcTextSizeCore(cache, text, maxWidth);
		}
		public override ToolTipControlInfo GetToolTipInfo(Point point) {
			SyntaxEdit edit = (SyntaxEdit)OwnerEdit;
			Dictionary<int, List<SyntaxErrorInfo>> errors = edit.Highlighter.Errors;
			if (errors != null) {
				int lineIndex, charIndex;
				bool isNearTheEdge;
				// The hit test returns the block under the point together with its line and
				// character indexes, which are then matched against the error list.
				TextEdit.Block block = edit.EditController.CalcBlockHitTest(point, out lineIndex, out charIndex, out isNearTheEdge);
				string errorText;
				if (block != null && GetError(lineIndex, charIndex, out errorText)) {
					CustomTooltipInfo info = new CustomTooltipInfo();
					info.ImmediateToolTip = true;
					info.Object = "ErrorInfo";
					info.Text = errorText;
					info.IconType = ToolTipIconType.Error;
					info.ToolTipImage = ErrorIcon;
					info.AllowCursorOffset = false;
					TextEdit.Segment segment = block.Segments.FirstOrDefault();
					// The tooltip sits just below the first segment of the hovered block, in
					// screen coordinates, and uses the cursor's Y when the block has no segments.
					int y = segment == null ? Control.MousePosition.Y : OwnerEdit.PointToScreen(new Point(0, segment.Bounds.Bottom)).Y;
					info.ToolTipPosition = new Point(Control.MousePosition.X, y);
					return info;
				}
			}
			return base.GetToolTipInfo(point);
		}
		private class CustomTooltipInfo : ToolTipControlInfo {
			public CustomTooltipInfo() { }
			public bool AllowCursorOffset {
				get { return ApplyCursorOffset; }
				set { ApplyCursorOffset = false; }
			}
		}
		/// <summary>
		/// Returns the message of the first error on the line whose span contains charIndex. Both
		/// ends are inclusive, so CharIndex 4 with Length 3 matches indexes 4 through 7. When
		/// nothing matches, it returns false and an empty string.
		/// </summary>
		bool GetError(int lineIndex, int charIndex, out string errorText) {
			SyntaxEdit edit = (SyntaxEdit)OwnerEdit;
			Dictionary<int, List<SyntaxErrorInfo>> errors = edit.Highlighter.Errors;
			List<SyntaxErrorInfo> infos;
			if (errors.TryGetValue(lineIndex, out infos)) {
				for (int i = 0; i < infos.Count; i++) {
					SyntaxErrorInfo info = infos[i];
					if (info.CharIndex <= charIndex && info.CharIndex + info.Length >= charIndex) {
						errorText = info.Message;
						return true;
					}
				}
			}
			errorText = string.Empty;
			return false;
		}
		protected override AppearanceDefault CreateDefaultAppearance() {
			AppearanceDefault res = base.CreateDefaultAppearance();
			// Replaces the inherited default font with the syntax editor's own default.
			res.Font = RepositoryItemSyntaxEdit.defaultFont;
			return res;
		}
	}
}
