/*
 * Paints a text-edit controller's content in a fixed order: widget background, per-line block
 * backgrounds, floating label, indicators, text with selection and caret, then the scroll shaft.
 * Text, selection and caret are drawn inside a clip set to the text area, and that clip is
 * restored when they finish. When selected text uses a different fore color from normal text, the
 * selected rectangles are painted a second time under their own clip region, so glyphs inside the
 * selection take the selection color. The border, text-box-area and focus-rectangle decisions all
 * rest on one check: does the controller draw a skinned background that the active skin provides?
 */
#region Using directives
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Security;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.TextEditController.Rendering;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.LookAndFeel;
#endregion
namespace DevExpress.XtraEditors.TextEditController {
	/// <summary>
	/// Keeps no state of its own: every draw call reads the document, text provider, caret and
	/// animator through the view info's EditController.
	/// </summary>
	public class TextEditControllerPainter : BaseControlPainter {
		public void DrawContent(ControlGraphicsInfoArgs info, TextEditControllerViewInfo viewInfo) {
			DrawContentCore(info, viewInfo);
		}
		/// <summary>
		/// Draws the owner's display text as one freshly built DocumentLine rather than the
		/// controller's document, and returns without drawing when that text is null or empty.
		/// </summary>
		public void DrawText(ControlGraphicsInfoArgs info, TextEditControllerViewInfo viewInfo) {
			BaseControlViewInfo viewInfoControl = viewInfo.OwnerEdit.ViewInfo;
			if (string.IsNullOrEmpty(viewInfoControl.DisplayText))
				return;
			TextEditController owner = viewInfo.EditController;
			DocumentLine line = new DocumentLine(viewInfoControl.DisplayText);
			DrawLineCore(info.Cache, owner, viewInfo, viewInfo.ElementsLookAndFeel.GetTextColor(), line);
		}
		/// <summary>
		/// Returns false when the controller does not draw a background skin element. Otherwise it
		/// asks the look-and-feel, which answers true at once if a background element is already
		/// cached, or looks it up in the active skin.
		/// </summary>
		bool ProcessDrawSkinBackground(TextEditControllerViewInfo vi) {
			if(!vi.EditController.DrawBackgroundSkinElement) return false;
			return vi.ElementsLookAndFeel.ContainsBackgroundElement(vi.LookAndFeel.ActiveLookAndFeel);
		} 
		/// <summary>
		/// Gives the same answer as ProcessDrawTextBoxArea; the info argument is not read.
		/// </summary>
		public bool ProcessDrawBorder(ControlGraphicsInfoArgs info, TextEditControllerViewInfo viewInfo) {
			return ProcessDrawSkinBackground(viewInfo);
		}
		public bool ProcessDrawTextBoxArea(TextEditControllerViewInfo viewInfo) {
			return ProcessDrawSkinBackground(viewInfo);
		}		
		/// <summary>
		/// Returns false without drawing when there is no skinned background, and true otherwise,
		/// even when no rectangle is drawn. The focus rectangle is shrunk by one scaled pixel on
		/// each side, so at a scale of 2 a 100-pixel-wide rectangle becomes 96 wide.
		/// </summary>
		public bool DrawFocusRect(ControlGraphicsInfoArgs info, TextEditControllerViewInfo viewInfo) {
			if(!ProcessDrawSkinBackground(viewInfo)) return false;
			if (info.ViewInfo is TextEditViewInfo && ((TextEditViewInfo)info.ViewInfo).DrawFocusRect) {
				var focusRect = ((TextEditViewInfo)info.ViewInfo).FocusRect;
				int offset = ((TextEditViewInfo)info.ViewInfo).ScaleInteger(1);
				focusRect.Inflate(-offset, -offset);
				info.Cache.DrawFocusRectangle(focusRect, info.ViewInfo.PaintAppearance.ForeColor, Color.Empty);
			}
			return true;
		}
		/// <summary>
		/// Each step paints over the earlier ones, so the background must come first and the scroll
		/// shaft last. The label receives whether the document has text.
		/// </summary>
		void DrawContentCore(ControlGraphicsInfoArgs info, TextEditControllerViewInfo viewInfo) {
			DrawBackground(info.Cache, viewInfo);
			DrawBlocksBackground(info.Cache, viewInfo, true);
			DrawLabel(info.Cache, viewInfo, viewInfo.EditController.Document.HasText);
			DrawIndicators(info.Cache, viewInfo);
			DrawTextAndSelection(info.Cache, viewInfo);
			DrawScrollShaft(info.Cache, viewInfo);
		}
		protected virtual void DrawIndicators(GraphicsCache cache, TextEditControllerViewInfo viewInfo) { }
		/// <summary>
		/// The clip state saved here is released at the end, so the clip changes made below do not
		/// affect later painting.
		/// </summary>
		void DrawTextAndSelection(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
			Rectangle textAreaBounds = viewInfo.TextAreaBounds;
			GraphicsClipState clipState = cache.ClipInfo.SaveAndSetClip(textAreaBounds);
			DrawNullValuePrompt(cache, viewInfo);
			List<RectangleF> selectedRects = DrawSelection(cache, viewInfo);
			Color foreColor = viewInfo.ElementsLookAndFeel.GetTextColor();
			Color selectForeColor = GetSelectionForeColor(viewInfo);
			DrawText(cache, viewInfo, foreColor);
			// The second pass runs only when selected text needs a different color; otherwise the
			// first pass is already correct. Each selected rectangle is cut to the text area in
			// place, so the repaint cannot spill outside it.
			if (selectedRects != null && selectedRects.Count > 0 && foreColor != selectForeColor) {
				for (int j = 0; j < selectedRects.Count; j++)
					selectedRects[j] = RectangleF.Intersect(selectedRects[j], textAreaBounds);
				UniscribeTextProvider textProvider = viewInfo.EditController.TextProvider;
				textProvider.SetClipRegion(cache, selectedRects);
				// The block backgrounds are drawn with their own clipping off, because the
				// selection clip region set just above already limits the repaint.
				DrawBackground(cache, viewInfo);
				DrawBlocksBackground(cache, viewInfo, false);
				DrawSelection(cache, viewInfo);
				DrawText(cache, viewInfo, selectForeColor);
				// Puts the clip back to the whole text area after the selection-only repaint.
				textProvider.SetClip(cache, textAreaBounds);
			}
			// Widens the clip by one caret width on each side, so a caret at either edge is not
			// cut off; with a caret width of 2 and an area at X=10, W=100, the clip becomes X=8,
			// W=104.
			int width = viewInfo.EditController.Caret.Size.Width;
			textAreaBounds.Width += 2 * width;
			textAreaBounds.X -= width;
			cache.ClipInfo.SetClip(textAreaBounds);
			DrawCaret(cache, viewInfo);
			cache.ClipInfo.RestoreClipRelease(clipState);
		}
		/// <summary>
		/// Draws only when the prompt is enabled and non-empty. The prompt document is laid out
		/// again on every paint and then drawn at the same scroll offset as the main text.
		/// </summary>
		protected virtual void DrawNullValuePrompt(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
			TextEditController editController = viewInfo.EditController;
			if(!editController.UseNullValuePrompt) return;
			string nullValuePrompt = editController.Owner.GetNullValuePrompt();
			if(string.IsNullOrEmpty(nullValuePrompt)) return;
			UpdateNullValueDocument(cache, editController, nullValuePrompt);
			var textProvider = editController.TextProvider;
			Point scrolledTextPosition = textProvider.GetScrolledTextPosition();
			Color nullValueForeColor = editController.Owner.NullValuePromptForeColor;
			BaseEditViewInfo baseEditVI = viewInfo.OwnerEdit.GetViewInfo() as BaseEditViewInfo;
			nullValueForeColor = AdjustForeColor(viewInfo.ElementsLookAndFeel, nullValueForeColor, baseEditVI);
			textProvider.DrawDocument(cache, editController.NullValueDocument.Lines, nullValueForeColor, viewInfo.TextBounds.Width, scrolledTextPosition, true);
		}
		/// <summary>
		/// Replaces the color with one chosen for contrast against the owner control's BackColor,
		/// but only when both background skinning mode and auto-correction are on. vi is
		/// dereferenced, so it must not be null.
		/// </summary>
		internal Color AdjustForeColor(ISkinProvider skinProvider, Color foreColor, BaseEditViewInfo vi) {
			if(vi.GetAllowBackgroundSkinningMode() && vi.GetAutoCorrectForeColor())
				foreColor = ContrastColor.CalcForeColor(((Control)vi.OwnerEdit).BackColor, foreColor);
			return foreColor;
		}
		/// <summary>
		/// Resets the cache and marks the prompt document dirty and as prompt text, so that
		/// RecalcLines lays it out from scratch with the animator's null-document text provider.
		/// </summary>
		void UpdateNullValueDocument(GraphicsCache cache, TextEditController owner, string nullValuePrompt) {
			owner.NullValueDocument.ResetCache();
			owner.NullValueDocument.IsDirty = true;
			owner.NullValueDocument.SetIsPromptText(true);
			owner.InputHandler.RecalcLines(cache, owner.NullValueDocument, owner.Animator.NullDocumentTextProvider);
		}
		/// <summary>
		/// Takes the skin selection element's read-only color in the ReadOnly state, or its normal
		/// fore color otherwise. If the element is missing or the color is empty, it falls back to
		/// the owner's paint appearance fore color.
		/// </summary>
		Color GetSelectionForeColor(TextEditControllerViewInfo viewInfo) {
			var active = viewInfo.LookAndFeel.ActiveLookAndFeel;
			SkinElement selElement = EditorsSkins.GetSkin(active)[EditorsSkins.SkinTextEditSelection];
			if(selElement != null) {
				Color foreColor;
				if(viewInfo.ElementsLookAndFeel.State == TextEditObjectState.ReadOnly)
					foreColor = selElement.Properties.GetColor(EditorsSkins.OptEditorForeColorReadOnly);
				else
					foreColor = selElement.Color.GetForeColor();
				if(!foreColor.IsEmpty)
					return foreColor;
			}
			return viewInfo.EditOwner.Instance.ViewInfo.PaintAppearance.ForeColor;
		}
		public virtual void DrawCaret(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
			viewInfo.EditController.Caret.Draw(cache);
		}
		/// <summary>
		/// Draws every document line, wrapped to the TextBounds width and offset by the text
		/// provider's scrolled position, in the color after contrast correction.
		/// </summary>
		public virtual void DrawText(GraphicsCache cache, TextEditControllerViewInfo viewInfo, Color foreColor) {
			BaseEditViewInfo baseEditVI = viewInfo.OwnerEdit.GetViewInfo() as BaseEditViewInfo;
			foreColor = AdjustForeColor(viewInfo.ElementsLookAndFeel, foreColor, baseEditVI);
			TextEditController owner = viewInfo.EditController;
			AppearanceObject appearanceObject = viewInfo.OwnerEdit.ViewInfo.PaintAppearance;
			Point textShift = owner.TextProvider.GetScrolledTextPosition();
			owner.TextProvider.DrawDocument(cache, owner.Document.Lines, foreColor, viewInfo.TextBounds.Width, textShift, true);
		}
		/// <summary>
		/// Does nothing when the controller has no label; otherwise the animator draws the label
		/// bitmap for the given has-text state.
		/// </summary>
		public virtual void DrawLabel(GraphicsCache cache, TextEditControllerViewInfo viewInfo, bool editorContainsText) {
			if (!viewInfo.EditController.HasLabel) return;
			viewInfo.EditController.Animator.DrawLabelBitmap(cache, editorContainsText);
		}
		[SecuritySafeCritical]
		void DrawLineCore(GraphicsCache cache, TextEditController owner, TextEditControllerViewInfo viewInfo, Color foreColor, DocumentLine line) {
			int yOffset = viewInfo.ScrollPosition.Y;
			int width = viewInfo.TextAreaBounds.Width;
			if(width == 0)
				return;
			using(System.Drawing.StringFormat format = new System.Drawing.StringFormat()) {
				viewInfo.ConfigureStringFormat(format);
				UniscribeTextProvider provider = owner.TextProvider;
				IntPtr hdc = provider.GetHdc(cache);
				try {
					int textXPos = viewInfo.TextXPos;
					Rectangle textRect = new Rectangle(textXPos, yOffset, viewInfo.TextBounds.Width, line.Size.Height);
					Font font = provider.FontMetrics.Font;
					// The string info measures the display text and updates the line's layout, and
					// the line bounds are recomputed from that layout; the string info is disposed
					// before the line is drawn.
					using(BaseStringInfo info = provider.GetStringInfo(cache, hdc, line.GetDisplayText(), -1, font, line.IsPromptText)) {
						info.UpdateLine(cache, line, width);
						provider.Calculator.UpdateLineBounds(cache, line, -1, viewInfo.ScrollPosition.Y, width, width);
					}
					provider.DrawText(cache, hdc, line, textRect, foreColor, format);
				} finally {
					provider.ReleaseHdc(cache, hdc);
				}
			}
		}
		/// <summary>
		/// Returns null when the selection is hidden, and callers treat null as no selection. The
		/// selected rectangles are recalculated before the animator paints them with the skin's
		/// selection element; DrawTextAndSelection then edits the returned list in place.
		/// </summary>
		public virtual List<RectangleF> DrawSelection(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
			if(viewInfo.EditController.ShowSelection) {
				var active = viewInfo.LookAndFeel.ActiveLookAndFeel;
				var skin = EditorsSkins.GetSkin(active);
				var selection = skin[EditorsSkins.SkinTextEditSelection];
				viewInfo.UpdateSelectedRects(cache);
				return viewInfo.EditController.Animator.DrawSelection(cache, selection);
			}
			return null;
		}
		/// <summary>
		/// The area starts at the error icon's right edge and spans the owner width less the icon
		/// width, with the border rectangle's vertical extent; for an icon at X=0, W=16 on a
		/// 200-wide edit, this gives x=16, width=184.
		/// </summary>
		protected virtual void DrawBackground(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
			BaseEditViewInfo editVI = viewInfo.OwnerEdit.EditViewInfo;
			int x = editVI.ErrorIconBounds.Right;
			int width = viewInfo.OwnerEdit.Width - editVI.ErrorIconBounds.Width;
			int y = viewInfo.OwnerEdit.EditViewInfo.BorderRect.Y;
			int height = viewInfo.OwnerEdit.EditViewInfo.BorderRect.Height;
			Rectangle r = new Rectangle(x, y, width, height);
			DrawBackgroundCore(cache, viewInfo, r);
		}
		/// <summary>
		/// On the skinned path, the inplace state first gets a solid fill beneath the skin image.
		/// The skin element is drawn unless the owner's TextEditViewInfo exists and turns off skin
		/// object drawing. Without a skinned background, the area only gets the solid back color.
		/// </summary>
		internal protected void DrawBackgroundCore(GraphicsCache cache, TextEditControllerViewInfo vi, Rectangle bounds) {
			SkinElement elem = vi.ElementsLookAndFeel.GetBackgroundSkinElement(vi.LookAndFeel.ActiveLookAndFeel);
			if(elem != null && vi.EditController.DrawBackgroundSkinElement) {
				SkinElementInfo ei = GetBackgroundSkinElementInfo(vi, bounds, elem);
				if(vi.ElementsLookAndFeel.State == TextEditObjectState.Inplace) {
					FillBackground(cache, vi, bounds);
				}
				var owner = vi.EditOwner as DevExpress.XtraEditors.BaseEdit;
				TextEditViewInfo baseEditVI = owner?.GetViewInfo() as TextEditViewInfo;
				if(baseEditVI == null || baseEditVI.UseSkinObjectDraw)
					ObjectPainter.DrawObject(cache, SkinElementPainter.Default, ei);
			}
			else {
				FillBackground(cache, vi, bounds);
			}
		}
		/// <summary>
		/// Copies the look-and-feel's current state, image index and allowed image parts onto the
		/// skin element info.
		/// </summary>
		protected virtual SkinElementInfo GetBackgroundSkinElementInfo(TextEditControllerViewInfo vi, Rectangle bounds, SkinElement elem) {
			BaseEditViewInfo baseEditVI = vi.OwnerEdit.GetViewInfo() as BaseEditViewInfo;
			SkinElementInfo ei = new SkinElementInfo(elem, bounds);
			ei.State = vi.ElementsLookAndFeel.State;
			ei.ImageIndex = vi.ElementsLookAndFeel.ImageIndex;
			ei.AllowedParts = vi.ElementsLookAndFeel.QueryAllowedParts();
			return ei;
		}
		/// <summary>
		/// Reads the skin's corner radius while the element is forced to the view's DPI, and
		/// returns Empty when there is no skinned background.
		/// </summary>
		internal protected CornerRadius GetBackgroundCornerRadius(TextEditControllerViewInfo vi) {
			SkinElement elem = vi.ElementsLookAndFeel.GetBackgroundSkinElement(vi.LookAndFeel.ActiveLookAndFeel);
			if(elem != null && vi.EditController.DrawBackgroundSkinElement) { 
				using (SafeForcedSkinElementDpiChange.Create(elem, vi.GetScaleDpi(), false)) { 
					var radius = elem.Properties.GetInteger(EditorsSkins.OptTextEditCornerRadius);
					return new CornerRadius(radius);
				}
			}
			else return CornerRadius.Empty;
		}
		void FillBackground(GraphicsCache cache, TextEditControllerViewInfo vi, Rectangle bounds) {
			Color backColor = vi.OwnerEdit.ViewInfo.PaintAppearance.GetBackColor(cache);
			cache.FillRectangle(cache.GetSolidBrush(backColor), bounds);
		}
		/// <summary>
		/// Passes useClipping to the text provider unchanged; the first pass clips, and the
		/// selection repaint does not.
		/// </summary>
		protected virtual void DrawBlocksBackground(GraphicsCache cache, TextEditControllerViewInfo viewInfo, bool useClipping) {
			TextEditController owner = viewInfo.EditController;
			Point scrollPosition = viewInfo.ScrollPosition;
			owner.TextProvider.DrawBackground(cache, owner.Document.Lines, scrollPosition, useClipping);
		}
		/// <summary>
		/// Fills the corner square where the two scroll bars meet, but only for multiline editors
		/// with both bars visible in Default or Desktop UI mode. It is placed at the vertical bar's
		/// X and the horizontal bar's Y, using the default bar sizes.
		/// </summary>
		void DrawScrollShaft(GraphicsCache cache, TextEditControllerViewInfo viewInfo) {
			bool hasBothScrollBars = viewInfo.ScrollInfo.HScrollVisible && viewInfo.ScrollInfo.VScrollVisible;
			ScrollUIMode uiMode = ScrollBarBase.GetUIMode(viewInfo.ScrollInfo.VScroll);
			bool useScrollShaft = hasBothScrollBars && ((uiMode == ScrollUIMode.Default) || (uiMode == ScrollUIMode.Desktop));
			if(viewInfo.EditController.Multiline && useScrollShaft) {
				SkinElement shaft = DevExpress.Skins.CommonSkins.GetSkin(viewInfo.EditController.LookAndFeel)[DevExpress.Skins.CommonSkins.SkinScrollShaft];
				if(shaft != null) {
					int x = viewInfo.ScrollInfo.VScroll.Bounds.X;
					int y = viewInfo.ScrollInfo.HScroll.Bounds.Y;
					int width = viewInfo.ScrollInfo.VScroll.GetDefaultVerticalScrollBarWidth();
					int height = viewInfo.ScrollInfo.HScroll.GetDefaultHorizontalScrollBarHeight();
					Rectangle bounds = new Rectangle(x, y, width, height);
					ObjectPainter.DrawObject(cache, SkinElementPainter.Default, new SkinElementInfo(shaft, bounds));
				}
			}
		}
	}
}
