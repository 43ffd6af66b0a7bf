/*
 * Computes the layout of a text editor's text area and keeps the text's scroll offset, the scroll
 * bars and the window pixels in step. TextXPos and TextYPos hold the document's on-screen origin.
 * CalcTextAreaBounds clamps that origin against TextAreaBounds and stores TextBounds, which the
 * scroll methods compare against to work out how far the window must move. Scrolling enters either
 * through Scroll, ScrollHorizontal and ScrollVertical, or through the scroll bar ValueChanged
 * handlers, which call back into Scroll. lockScrollEvents keeps the scroll bar updates made here
 * from re-entering those handlers, and selection rectangles are measured per line through the text
 * provider and handed to the animator.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.DPI;
using DevExpress.XtraEditors.TextEditController.Animation;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.TextEditController.Win32;
using DevExpress.XtraEditors.TextEditController.Caret;
using DevExpress.XtraEditors.NativeAccessibility;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.TextEditController.Utils;
using DevExpress.Utils.Extensions;
using DevExpress.Accessibility;
using DevExpress.Skins;
using DevExpress.Utils.DirectXPaint;
using sd = System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.TextEditController.InputHandler;

namespace DevExpress.XtraEditors.TextEditController {
	public class TextEditControllerViewInfo : BaseEditViewInfo {
		/// <summary>
		/// Flags combined for ScrollWindowEx: move child windows with the content, invalidate the
		/// uncovered area and erase its background.
		/// </summary>
		const int SW_SCROLLCHILDREN = 0x0001;
		const int SW_INVALIDATE = 0x0002;
		const int SW_ERASE = 0x0004;
		private ITextEditControllerOwner owner;
		private TextEditScrollInfo scrollInfo;
		/// <summary>
		/// -1 marks the origin as not yet set; InitTextPosition replaces it with the text area's
		/// edge on the next UpdateBounds.
		/// </summary>
		internal int TextYPos { get; set; } = -1;
		internal int TextXPos { get; set; } = -1;
		/// <summary>
		/// Non-zero while CalculateScrollBars runs; a nested call returns at once.
		/// </summary>
		int lockScrollUpdate;
		/// <summary>
		/// Set while the scroll bars are updated from code, so OnHScroll and OnVScroll ignore the
		/// ValueChanged events those updates raise.
		/// </summary>
		bool lockScrollEvents;
		public TextEditControllerViewInfo(ITextEditControllerOwner owner) : base(owner.Properties) {
			this.owner = owner;
		}
		public TextEditController EditController { get { return owner.EditController; } }
		public ITextEditControllerOwner EditOwner { get { return owner; } }
		internal Rectangle TextBounds { get; set; }
		internal TextEditEmbeddedLookAndFeel ElementsLookAndFeel { get { return owner.EditController.ElementsLookAndFeel; } }
		CaretState CaretState { get { return EditController.Caret.State; } }
		protected InputHandler.Document Document { get { return EditController.Document; } }
		/// <summary>
		/// Width the horizontal scroll range is based on: with word wrap, lines fit the text area;
		/// otherwise the widest line counts, but never less than the area. For example, an area of
		/// 300 with a longest line of 800 gives 800, while a longest line of 120 gives 300.
		/// </summary>
		internal int CurrentTextWidth {
			get {
				if(EditController.WordWrap)
					return TextAreaBounds.Width;
				else
					return Math.Max(EditController.Document.MaxLineWidth, TextAreaBounds.Width);
			}
		}
		protected override IDirectXClient GetDirectXClient() {
			return EditController;
		}
		/// <summary>
		/// Does nothing until the window handle exists. IsReady stays false while bounds and scroll
		/// bars are recalculated and is restored in finally even if a step throws; the graphics
		/// added to GInfo are released in the same block.
		/// </summary>
		public override void CalcViewInfo(Graphics g) {
			if (!EditOwner.Instance.IsHandleCreated)
				return;
			GInfo.AddGraphics(g, EditOwner.Instance.ScaleDPI);
			IsReady = false;
			try {
				EditController.CheckTextProvider();
				UpdateBounds();
				if (EditController.Multiline)
					CalculateScrollBars();
			} finally {
				GInfo.ReleaseGraphics();
				IsReady = true;
			}
		 }
		public void NotifyScrollBars(ScrollNotifyAction action) {
			NotifyScrollBar(action, ScrollInfo.VScroll);
			NotifyScrollBar(action, ScrollInfo.HScroll);
		}
		/// <summary>
		/// DoDefault runs with touch scroll rendering locked on that bar; every other action is
		/// forwarded directly.
		/// </summary>
		static void NotifyScrollBar(ScrollNotifyAction action, ScrollTouchBase scrollBar) {
			if(action == ScrollNotifyAction.DoDefault) {
				scrollBar.LockTouchScrollRender();
				try {
					scrollBar.OnAction(action);
				}
				finally {
					scrollBar.UnlockTouchScrollRender();
				}
			}
			else scrollBar.OnAction(action);
		}
		/// <summary>
		/// Created on first access; CreateScrollInfo stores the instance, so later reads return the
		/// same one until ReleaseScrollInfo disposes and clears it.
		/// </summary>
		internal TextEditScrollInfo ScrollInfo { get { return scrollInfo ?? CreateScrollInfo(); } }
		internal void ReleaseScrollInfo() {
			if(scrollInfo == null) return;
			scrollInfo.Dispose();
			scrollInfo = null;
		}
		/// <summary>
		/// Subscribes the value handlers and parents both bars' look-and-feel to this view's.
		/// scrollInfo is assigned before CalculateScrollBars runs, so the ScrollInfo reads inside
		/// it reach this instance instead of creating another.
		/// </summary>
		TextEditScrollInfo CreateScrollInfo() {
			scrollInfo = CreateScrollInfoInstance();
			scrollInfo.VScroll.ValueChanged += OnVScroll;
			scrollInfo.HScroll.ValueChanged += OnHScroll;
			scrollInfo.VScroll.LookAndFeel.ParentLookAndFeel = LookAndFeel;
			scrollInfo.HScroll.LookAndFeel.ParentLookAndFeel = LookAndFeel;
			if(EditController.Multiline)
				CalculateScrollBars();
			return scrollInfo;
		}
		/// <summary>
		/// Override point for a subclass to supply its own scroll info type.
		/// </summary>
		internal virtual TextEditScrollInfo CreateScrollInfoInstance() {
			return new TextEditScrollInfo(this);
		}
		/// <summary>
		/// Builds the screen rectangles that cover the current selection. The caret's start and end
		/// lines are ordered first, so a backward selection is handled the same way, and -1 on
		/// either means nothing is selected and the empty list is returned. On a single line, a
		/// negative SelectionLength means the selection runs left of SelectionStart: start 10 with
		/// length -4 gives the range 6..9. Across several lines, the first line is covered from its
		/// selection start to its end, the middle lines in full, and the last line from 0 to its
		/// selection end.
		/// </summary>
		internal List<RectangleF> CalculateSelectionRects(GraphicsCache cache) {
			var ranges = new List<RectangleF>();
			int selectionStartLine = Math.Min(CaretState.SelectionStartLine, CaretState.SelectionEndLine);
			int selectionEndLine = Math.Max(CaretState.SelectionStartLine, CaretState.SelectionEndLine);
			if(selectionStartLine == -1 || selectionEndLine == -1) return ranges;
			var beginLine = Document.Lines[selectionStartLine];
			var endLine = Document.Lines[selectionEndLine];
			var visibleBounds = TextAreaBounds;
			visibleBounds.Y -= ScrollPosition.Y;
			if(selectionStartLine == selectionEndLine) {
				int start = beginLine.SelectionLength < 0 ? beginLine.SelectionStart + beginLine.SelectionLength : beginLine.SelectionStart;
				int len = Math.Abs(beginLine.SelectionLength);
				var range = new CharacterRange(start, len);
				GetSelectionVisibleBounds(cache, beginLine, selectionStartLine, range, visibleBounds, ranges);
			}
			else {
				if(selectionStartLine >= 0) {
					int startRangeIndex = CalcSelectionStart(selectionStartLine);
					if(startRangeIndex > -1) {
						int count = beginLine.Text.Length - startRangeIndex;
						var range = new CharacterRange(startRangeIndex, count);
						GetSelectionVisibleBounds(cache, beginLine, selectionStartLine, range, visibleBounds, ranges);
					}
				}
				for(int i = selectionStartLine + 1; i < selectionEndLine; i++) {
					var line = Document.Lines[i];
					var range = new CharacterRange(0, line.Text.Length);
					GetSelectionVisibleBounds(cache, line, i, range, visibleBounds, ranges);
				}
				if(selectionEndLine >= 0 && selectionEndLine != selectionStartLine) {
					int endRange = CalcSelectionEnd(selectionEndLine);
					if(endRange > -1) {
						var range = new CharacterRange(0, endRange);
						GetSelectionVisibleBounds(cache, endLine, selectionEndLine, range, visibleBounds, ranges);
					}
				}
			}
			return ranges;
		}
		/// <summary>
		/// Skips lines lying entirely below or above visibleBounds, so long selections only measure
		/// what can be seen. A dirty line is laid out first with the given cache, and rectangles
		/// with zero width or height are dropped.
		/// </summary>
		void GetSelectionVisibleBounds(GraphicsCache cache, DocumentLine line, int lineIndex, CharacterRange range, Rectangle visibleBounds, List<RectangleF> ranges) {
			int top = line.Top;
			if(top > visibleBounds.Bottom || top + line.Size.Height < visibleBounds.Y) return;
			CheckLineState(cache, line, lineIndex);
			foreach(var rect in CalculateCharRectsCore(line, range)) {
				if(rect.Width > 0 && rect.Height > 0)
					ranges.Add(rect);
			}
		}
		/// <summary>
		/// Returns the leftmost selected index on the line whatever the selection's direction, or
		/// -1 if the line holds no selection.
		/// </summary>
		int CalcSelectionStart(int line) {
			var info = Document.Lines[line];
			if(info.ContainsSelection) {
				if(info.SelectionLength >= 0) return info.SelectionStart;
				else return info.SelectionStart + info.SelectionLength;
			}
			return -1;
		}
		/// <summary>
		/// Mirror of CalcSelectionStart giving the exclusive right end: start 10 with length -4
		/// gives 10, and start 10 with length 4 gives 14; -1 if the line holds no selection.
		/// </summary>
		int CalcSelectionEnd(int line) {
			var info = Document.Lines[line];
			if(info.ContainsSelection) {
				if(info.SelectionLength >= 0) return info.SelectionStart + info.SelectionLength;
				else return info.SelectionStart;
			}
			return -1;
		}
		/// <summary>
		/// The StringFormat is configured by the same ConfigureStringFormat rules and is disposed
		/// once the provider returns its rectangles.
		/// </summary>
		internal RectangleF[] CalculateCharRectsCore(DocumentLine line, CharacterRange range) {
			using(StringFormat stringFormat = new StringFormat()) {
				ConfigureStringFormat(stringFormat);
				var result = owner.EditController.TextProvider.GetCharRects(line, range, stringFormat);
				return result;
			}
		}
		public override Rectangle ClientRect { get { return OwnerEdit.ViewInfo.ClientRect; } }
		/// <summary>
		/// Trailing spaces are measured so selected spaces get a width. Single-line editors never
		/// wrap, and right-to-left mode and the horizontal alignment are copied into the format.
		/// Any alignment other than Center or Far becomes Near.
		/// </summary>
		internal void ConfigureStringFormat(StringFormat stringFormat) {
			stringFormat.FormatFlags = StringFormatFlags.MeasureTrailingSpaces;
			stringFormat.Trimming = StringTrimming.None;
			if(!EditController.Multiline) {
				stringFormat.FormatFlags |= StringFormatFlags.NoWrap;
			}
			if(EditController.IsRightToLeft) {
				stringFormat.FormatFlags |= StringFormatFlags.DirectionRightToLeft;
			}
			switch(EditController.HAlignment) {
				case HorzAlignment.Center:
					stringFormat.Alignment = StringAlignment.Center;
					break;
				case HorzAlignment.Far:
					stringFormat.Alignment = StringAlignment.Far;
					break;
				default:
					stringFormat.Alignment = StringAlignment.Near;
					break;
			}
		}
		/// <summary>
		/// Rectangle the text is laid out in, derived on each read from the mask box. Non-touch
		/// scroll bars take their space: the horizontal one from the height, and the vertical one
		/// plus the skin's right margin from the width. In right-to-left mode the area also moves
		/// right by that amount.
		/// </summary>
		protected internal Rectangle TextAreaBounds {
			get {
				Rectangle result = EditOwner.MaskBoxRect;
				ScrollUIMode vScrollMode = ScrollBarBase.GetUIMode(ScrollInfo.VScroll);
				ScrollUIMode hScrollMode = ScrollBarBase.GetUIMode(ScrollInfo.HScroll);
				if(ScrollInfo.HScrollVisible && hScrollMode != ScrollUIMode.Touch)
					result.Height -= scrollInfo.HScrollHeight;
				if(ScrollInfo.VScrollVisible && vScrollMode != ScrollUIMode.Touch) {
					Skins.SkinPaddingEdges margins = ElementsLookAndFeel.GetPaddingEdges(EditorsSkins.OptEditorVScrollMargins);
					result.Width -= ScrollInfo.VScrollWidth + margins.Right;
					if(IsRightToLeft)
						result.X += ScrollInfo.VScrollWidth  + margins.Right;
				}
				var controller = EditController;
				var edit = EditOwner.Instance;
				// Multiline: a standalone bordered editor keeps a 3-pixel top offset, DPI-scaled,
				// plus TopPadding, and the top only moves down when it lies above that offset. For
				// example, topOffset 5 and Y 2 moves Y to 5 and trims 3 from the height.
				if(controller.Multiline) {
					int borderOffset = edit.BorderStyle != BorderStyles.NoBorder && edit.InplaceType == InplaceType.Standalone ? 3 : 0;
					int topOffset = ScaleInteger(borderOffset) + controller.TopPadding;
					// Far alignment loses one pixel of width, taken from the left side in
					// right-to-left mode.
					if(controller.HAlignment == HorzAlignment.Far) {
						result.Width -= 1;
						if(controller.IsRightToLeft) {
							result.X += 1;
						}
					}
					int offset = topOffset - result.Y;
					if(offset > 0) {
						result.Y += offset;
						result.Height -= offset;
					}
				} else {
					// Single-line: the area is fitted to one line's height. A customized line
					// height taller than the box grows it evenly about its centre, and a laid-out
					// first line taller than the provider's height takes precedence.
					int height = controller.TextProvider.LineHeight;
					if(controller.TextProvider.IsLineHeightCustomized && height > result.Height) {
						var delta = height - result.Height;
						result.Height += delta;
						result.Y -= delta / 2;
					}
					if(!controller.Document.IsDirty) {
						var lines = controller.Document.Lines;
						if(lines.Count > 0){
							var lineHeight = lines[0].Size.Height;
							if(lineHeight > height)
								height = lineHeight;
						}
					}
					// With TopPadding the line is placed below it: centred in the rest of the
					// client height unless TextPadding.Top supplies the offset directly.
					if(controller.TopPadding > 0) {
						Rectangle controlRect = edit.ViewInfo.ClientRect;
						int y = controlRect.Height - controller.TopPadding - height + 1;
						y = TextPadding.Top == 0 ? y / 2 : TextPadding.Top;
						result.Y = y + controller.TopPadding + controlRect.Y;
						result.Height = height;
					} else {
						// Without padding, a taller box is shrunk and centred around the line:
						// height 30 with a 20-pixel line gives Y+5 and height 20. A shorter box
						// grows to the line when AutoHeight is off, stays centred, and is then
						// clipped to the content rectangle.
						int deltaY = result.Height - height;
						if(deltaY > 0) {
							result.Height -= deltaY;
							result.Y += deltaY / 2;
						} else if(deltaY < 0 && !edit.Properties.AutoHeight) {
							result.Y += deltaY / 2;
							result.Height -= deltaY;
							var contentRect = edit.ViewInfo.ContentRect;
							if(result.Y < contentRect.Y)
								result.Y = contentRect.Y;
							if(result.Bottom > contentRect.Bottom)
								result.Height = contentRect.Bottom - result.Y;
						}
					}
				}
				return result;
			}
		}
		/// <summary>
		/// Clamps the stored origin against the current text size and records TextBounds. Its
		/// height is the bottom of the last line, or 0 when that line is null. The scroll methods
		/// compare against this TextBounds, so it must be refreshed after every origin change.
		/// </summary>
		internal virtual void CalcTextAreaBounds() {
			var last = Document.Lines[Document.LinesCount - 1];
			int textHeight = last == null ? 0 : last.Top + last.Size.Height;
			TextYPos = CheckYPosition(TextYPos, textHeight);
			int textwidth = CurrentTextWidth;
			TextXPos = CheckXPosition(TextXPos, textwidth);
			TextBounds = new Rectangle(TextXPos, TextYPos, textwidth, textHeight);
		}
		/// <summary>
		/// Resets the horizontal origin to the alignment edge and recomputes bounds; the vertical
		/// origin is only re-clamped.
		/// </summary>
		public void ScrollToStart() {
			UpdateTextXPos();
			UpdateBounds();
		}
		/// <summary>
		/// The getter returns the origin itself, while the setter takes a scroll offset and negates
		/// it for Scroll.
		/// </summary>
		public Point ScrollPosition {
			get {
				return new Point(TextXPos, TextYPos);
			} 
			set {
				Scroll(-value.X, -value.Y);
			}
		}
		/// <summary>
		/// Turns a scroll offset into an origin: for far-positioned text the offset is subtracted
		/// from the start edge, otherwise it is added. For example, a left edge of 10 and an offset
		/// of -50 gives -40.
		/// </summary>
		int CalcScrollStartX(int x) {
			if(EditController.ActualTextPosition == StringAlignment.Far)
				return GetScrollStartByTextAlign() - x;
			return GetScrollStartByTextAlign() + x;
		}
		/// <summary>
		/// Start edge for that conversion: far alignment uses the right edge (the left edge in
		/// right-to-left mode), center uses the left edge, and near uses the reverse of far.
		/// </summary>
		int GetScrollStartByTextAlign() {
			switch(EditController.HAlignment) {
				case HorzAlignment.Far:
					return IsRightToLeft ? TextAreaBounds.Left : TextAreaBounds.Right;
				case HorzAlignment.Center:
					return TextAreaBounds.Left;
			}
			return IsRightToLeft ? TextAreaBounds.Right : TextAreaBounds.Left;
		}
		/// <summary>
		/// Region that ScrollWindowEx moves: the client rectangle less the sizes of the visible
		/// bars.
		/// </summary>
		internal Rectangle GetScrollableRect() {
			var rect = ClientRect;
			if(ScrollInfo.VScrollVisible)
				rect.Width -= ScrollInfo.VScroll.Width;
			if(ScrollInfo.HScrollVisible)
				rect.Height -= ScrollInfo.HScroll.Height;
			return rect;
		}
		/// <summary>
		/// Order matters: the origin is seeded, then the client rect is computed, then the text
		/// bounds are clamped against the new area.
		/// </summary>
		public void UpdateBounds() {
			InitTextPosition();
			CalcClientRectCore(this.Bounds);
			CalcTextAreaBounds();
		}
		void InitTextPosition() {
			if(TextYPos == -1)
				TextYPos = TextAreaBounds.Top;
			if(TextXPos == -1)
				UpdateTextXPos();
		}
		/// <summary>
		/// Right-to-left mode and far alignment cancel each other through the XOR: either one alone
		/// starts the text at the right edge, while both or neither start it at the left.
		/// </summary>
		protected internal void UpdateTextXPos() {
			TextXPos = EditController.IsRightToLeft ^ (EditController.HAlignment == HorzAlignment.Far) ? TextAreaBounds.Right : TextAreaBounds.Left;
		}
		/// <summary>
		/// Center puts the caret in the middle of the area; the other alignments use the same edge
		/// rule as UpdateTextXPos.
		/// </summary>
		internal int GetCaretStart() {
			switch(EditController.HAlignment) {
				case HorzAlignment.Center:
					return TextAreaBounds.X + TextAreaBounds.Width / 2;
				default:
					return (EditController.IsRightToLeft ^ (EditController.HAlignment == HorzAlignment.Far)) ? TextAreaBounds.Right : TextAreaBounds.Left;
			}
		}
		internal UpdateSelectionState UpdateSelectionState { get; set; }
		/// <summary>
		/// Runs only when a selection update is pending, and clears the flag before measuring.
		/// Default requests animate the change, while Immediate ones, as set by ScrollWindow,
		/// replace the rectangles at once.
		/// </summary>
		internal void UpdateSelectedRects(GraphicsCache cache) {
			if(UpdateSelectionState == UpdateSelectionState.None) return;
			bool animate = UpdateSelectionState == UpdateSelectionState.Default;
			UpdateSelectionState = UpdateSelectionState.None;
			var rects = CalculateSelectionRects(cache);
			EditController.Animator.SetSelectedRects(rects, animate);
		}
		/// <summary>
		/// The caret color inverts the background's RGB bits by XOR, so white gives black. It is
		/// optionally moved to a contrasting fore color, and its alpha comes from the animator's
		/// opacity clamped to 0..255. A transparent back color is first replaced by the control's
		/// own.
		/// </summary>
		protected internal virtual Color GetCaretColor() {
			Color baseColor = EditOwner.Instance.ViewInfo.PaintAppearance.GetBackColor();
			if(baseColor == Color.Transparent)
				baseColor = XtraControl.GetBackColor(EditOwner.Instance);
			Color color = Color.FromArgb(baseColor.ToArgb() ^ 0xffffff);
			if(EditOwner.Instance.EditViewInfo.GetAutoCorrectForeColor())
				color = ContrastColor.CalcDefaultForeColor(color);
			var alpha = (int)Math.Max(0f, Math.Min(255, EditController.Animator.GetCaretOpacity() * 255));
			return Color.FromArgb(alpha, color);
		}
		/// <summary>
		/// Applies an absolute scroll offset per axis, where null leaves that axis alone. A
		/// positive X offset becomes 0, so the text never shifts past its start edge, and nothing
		/// happens before the control is created. Each core step returns the pixel distance moved;
		/// the bounds are then recalculated and the window contents moved by that distance before
		/// multiline scroll bars are synced.
		/// </summary>
		[System.Security.SecuritySafeCritical]
		internal void Scroll(Nullable<int> x, Nullable<int> y) {
			if(!owner.Instance.Created) return;
			int xDistance = 0;
			int yDistance = 0;
			if(x != null) {
				var xVal = x.Value;
				if(xVal > 0)
					xVal = 0;
				xDistance = ScrollHorizontalCore(xVal);
			}
			if(y != null) {
				yDistance = ScrollVerticalCore(y.Value); 
			}
			CalcTextAreaBounds();
			ScrollWindow(xDistance, yDistance);
			if(EditController.Multiline) {
				UpdateScrollBars();
			}
		}
		/// <summary>
		/// Moves the already painted pixels and lets ScrollWindowEx invalidate the uncovered strip.
		/// The selection is marked for an immediate, non-animated update and any caret move
		/// animation is removed before the shift. Each unmanaged RECT buffer is freed after the
		/// call.
		/// </summary>
		[System.Security.SecuritySafeCritical]
		private void ScrollWindow(int xDistance, int yDistance) {
			if((xDistance == 0 && yDistance == 0) || !owner.Instance.IsHandleCreated) return;
			UpdateSelectionState = UpdateSelectionState.Immediate;
			EditController.Animator.RemoveCaretMoveAnimation();
			var rect = GetScrollableRect();
			var inRect = new NativeMethods.RECT(rect.X, rect.Y, rect.Width, rect.Height);
			var erase = new NativeMethods.RECT(rect.X, rect.Y, rect.Width, rect.Height);
			var inPtr = Utils.Utils.StructToPtr(inRect);
			var erasePtr = Utils.Utils.StructToPtr(erase);
			var rcPtr = Utils.Utils.StructToPtr(new NativeMethods.RECT());
			Win32API.ScrollWindowEx(owner.Instance.Handle, xDistance, yDistance, rcPtr, inPtr, IntPtr.Zero, erasePtr, 
				SW_SCROLLCHILDREN | SW_INVALIDATE | SW_ERASE);
			Marshal.FreeHGlobal(rcPtr);
			Marshal.FreeHGlobal(inPtr);
			Marshal.FreeHGlobal(erasePtr);
		}
		/// <summary>
		/// Control size at the previous CheckTextXPos call; null until the first one.
		/// </summary>
		Size? PrevSize { get; set; }
		/// <summary>
		/// In right-to-left mode, keeps the text's distance from the right edge when the control
		/// resizes: a width change from 200 to 300 with TextXPos 150 keeps the 50-pixel gap and
		/// moves the origin to 250. The current size is stored in every mode.
		/// </summary>
		protected internal void CheckTextXPos() {
			if(PrevSize != null && EditController.IsRightToLeft) {
				var deltaX = PrevSize.Value.Width - TextXPos;
				TextXPos = EditController.Owner.Instance.Size.Width - deltaX;
			}
			PrevSize = EditController.Owner.Instance.Size;
		}
		/// <summary>
		/// Unlike Scroll, this does not cap the offset at 0 and does not update the scroll bars.
		/// </summary>
		internal void ScrollHorizontal(int x) {
			int xDistance = ScrollHorizontalCore(x);
			CalcTextAreaBounds();
			ScrollWindow(xDistance, 0);
		}
		/// <summary>
		/// Converts the offset to an origin, clamps it, and returns how far it moved from the
		/// previous TextBounds.X; TextXPos is set even when the distance is 0.
		/// </summary>
		private int ScrollHorizontalCore(int x) {
			x = CalcScrollStartX(x);
			int xDistance = 0;
			x = CheckXPosition(x, this.TextBounds.Width);
			if(TextBounds.X != x) {
				xDistance = x - TextBounds.X;
			}
			this.TextXPos = x;
			return xDistance;
		}
		/// <summary>
		/// Keeps wider text covering the area and pins narrower text to the start edge. deltaX is
		/// the negative overflow: an area of 300 with text of 800 gives -500, so near-positioned
		/// text may start anywhere from Left-500 to Left. For far-positioned text the limits are
		/// Right and Right-deltaX, so the origin lies between Right and Right+500.
		/// </summary>
		protected int CheckXPosition(int x, int textWidth) {
			Rectangle textRect = TextAreaBounds;
			int deltaX = Math.Min(textRect.Width - textWidth, 0);
			if(EditController.ActualTextPosition == StringAlignment.Far) {
				if(x > textRect.Right - deltaX) x = textRect.Right - deltaX;
				if(x < textRect.Right) x = textRect.Right;
			} else {
				if(x < textRect.Left + deltaX) x = textRect.Left + deltaX;
				if(x > textRect.Left) x = textRect.Left;
			}
			return x;
		}
		protected internal bool IsRightToLeft { get { return EditController.IsRightToLeft; } }
		/// <summary>
		/// Single-line editors never scroll vertically. The offset is relative to the text area's
		/// top.
		/// </summary>
		internal void ScrollVertical(int y) {
			if(!EditController.Multiline)
				return;
			int yDistance = ScrollVerticalCore(y);
			CalcTextAreaBounds();
			ScrollWindow(0, yDistance);
			UpdateScrollBars();
		}
		private int ScrollVerticalCore(int y) {
			if(!EditController.Multiline)
				return 0;
			y += TextAreaBounds.Top;
			y = CheckYPosition(y, TextBounds.Height);
			int yDistance = 0;
			if(TextBounds.Y != y) {
				yDistance = y - TextBounds.Y;
			}
			this.TextYPos = y;
			return yDistance;
		}
		/// <summary>
		/// Applies the same rule vertically: area top 10, height 100 and text 400 give deltaY -300,
		/// so the origin stays between -290 and 10. Text shorter than the area is pinned to the
		/// top.
		/// </summary>
		protected int CheckYPosition(int y, int textHeight) {
			int textAreaY = TextAreaBounds.Top;
			int textAreaHeight = TextAreaBounds.Height;
			int deltaY = Math.Min(textAreaHeight - textHeight, 0);
			if(y > textAreaY) y = textAreaY;
			if(y < textAreaY + deltaY) y = textAreaY + deltaY;
			return y;
		}
		internal void UpdateScrollBars() {
			UpdateHScrollBar();
			UpdateVScrollBar();
		}
		/// <summary>
		/// The vertical bar needs room left in the mask box and a ScrollBars setting of Both or
		/// Vertical.
		/// </summary>
		protected virtual bool CanShowVScrollBar() {
			ScrollBars scrollBars = EditController.ScrollBars;
			return (EditOwner.MaskBoxRect.Width - ScrollInfo.VScroll.Bounds.Width) > 0 && (scrollBars == ScrollBars.Both || scrollBars == ScrollBars.Vertical);
		}
		/// <summary>
		/// Word wrap rules out the horizontal bar, since wrapped lines fit the area's width.
		/// </summary>
		protected virtual bool CanShowHScrollBar() {
			if(EditController.WordWrap)
				return false;
			ScrollBars scrollBars = EditController.ScrollBars;
			return (EditOwner.MaskBoxRect.Height - ScrollInfo.HScroll.Bounds.Height) > 0 && (scrollBars == ScrollBars.Both || scrollBars == ScrollBars.Horizontal);
		}
		bool IsVScrollVisible { get { return ScrollInfo.VScrollVisible; } }
		bool IsHScrollVisible { get { return ScrollInfo.HScrollVisible; } }
		Padding ClientPadding { get { return (OwnerEdit as TextEdit)?.ViewInfo.Padding ?? Padding.Empty; } }
		Padding TextPadding { get { return (OwnerEdit as TextEdit)?.ViewInfo.TextPadding ?? Padding.Empty; } }
		/// <summary>
		/// Decides the visibility of both bars. Showing one bar shrinks the text area and can make
		/// the other necessary, so a change triggers a view recalculation and the other bar is
		/// re-evaluated. If the horizontal bar changes and both bars now match, the method returns
		/// early, but finally still runs. On any change the scroll client rect is reset, the view
		/// recalculated and the control invalidated; finally the bars are laid out in the padded
		/// client rect and the counter is released.
		/// </summary>
		void CalculateScrollBars() {
			if(lockScrollUpdate != 0) return;
			lockScrollUpdate++;
			bool saveVscroll = IsVScrollVisible;
			bool saveHscroll = IsHScrollVisible;
			bool scrollBarsChanged = false;
			try {
				ScrollInfo.VScrollVisible = CanShowVScrollBar();
				ScrollInfo.HScrollVisible = CanShowHScrollBar();
				if(saveHscroll != IsHScrollVisible) {
					scrollBarsChanged = true;
					if(IsVScrollVisible == IsHScrollVisible) return;
					CalcViewInfo();
					if(saveVscroll == IsVScrollVisible) {
						ScrollInfo.VScrollVisible = CanShowVScrollBar();
						return;
					}
					ScrollInfo.VScrollVisible = CanShowVScrollBar();
				}
				if(saveVscroll != IsVScrollVisible) {
					scrollBarsChanged = true;
					CalcViewInfo();
					ScrollInfo.HScrollVisible = CanShowHScrollBar();
				}
			} finally {
				if(scrollBarsChanged) {
					ScrollInfo.SetClientRect(Rectangle.Empty);
					CalcViewInfo();
					owner.Instance.Invalidate();
				}
				CalcScrollBars(ClientRect.WithInflate(ClientPadding), IsRightToLeft);
				lockScrollUpdate--;
			}
		}
		/// <summary>
		/// The ranges are refreshed before the client rect is set.
		/// </summary>
		void CalcScrollBars(Rectangle bounds, bool isRightToLeft) {
			UpdateHScrollBar();
			UpdateVScrollBar();
			ScrollInfo.RightToLeft = isRightToLeft;
			ScrollInfo.SetClientRect(bounds);
		}
		/// <summary>
		/// Lines are laid out again first so the widest-line width is current; lockScrollEvents
		/// keeps the value changes made here from scrolling the text.
		/// </summary>
		protected internal void UpdateHScrollBar() {
			lockScrollEvents = true;
			try {
				ForceUpdateLines();
				UpdateHScrollCore();
			} finally {
				lockScrollEvents = false;
			}
		}
		/// <summary>
		/// The range is enabled only when the text is wider than the area. SmallChange is the
		/// average character width and LargeChange one area width. The position is TextXPos's
		/// distance from the start edge: a left edge of 10 with TextXPos -90 gives 100.
		/// </summary>
		private void UpdateHScrollCore() {
			if(!ScrollInfo.HScrollVisible) return;
			int textWidth = CurrentTextWidth; 
			int bounds = TextAreaBounds.Width;
			ScrollInfo.HScroll.RightToLeft = EditController.ActualTextPosition == StringAlignment.Far ? System.Windows.Forms.RightToLeft.Yes : System.Windows.Forms.RightToLeft.No;
			if(textWidth > bounds) {
				ScrollInfo.HScrollRange = textWidth;
				ScrollInfo.HScroll.Enabled = true;
			} else {
				ScrollInfo.HScrollRange = 0;
				ScrollInfo.HScroll.Enabled = false;
			}
			ScrollInfo.HScroll.SmallChange = GetHScrollSmallChange();
			ScrollInfo.HScroll.LargeChange = bounds > 0 ? bounds : 0;
			ScrollInfo.HScrollPos = (EditController.ActualTextPosition == StringAlignment.Far) ? TextXPos - TextAreaBounds.Right : -TextXPos + TextAreaBounds.Left;
			ScrollInfo.CheckHScroll();
		}
		/// <summary>
		/// Falls back to 1 pixel when there are no font metrics.
		/// </summary>
		int GetHScrollSmallChange() {
			UniscribeTextProvider textProvider = EditController.TextProvider;
			if(textProvider != null && textProvider.FontMetrics != null)
				return textProvider.FontMetrics.AverageCharWidth;
			return 0x1;
		}
		/// <summary>
		/// Only dirty lines are laid out. This overload borrows a cache from
		/// ProcessGraphicsCacheAction, while the other uses the caller's cache.
		/// </summary>
		internal void CheckLineState(DocumentLine line, int lineIndex) {
			if(!line.IsDirty) return;
			ProcessGraphicsCacheAction(cache => EditController.TextProvider.CalculateLineCore(cache, line, lineIndex));
		}
		internal void CheckLineState(GraphicsCache cache, DocumentLine line, int lineIndex) {
			if(!line.IsDirty) return;
			EditController.TextProvider.CalculateLineCore(cache, line, lineIndex);
		}
		internal void ForceUpdateLines() {
			ProcessGraphicsCacheAction(cache => EditController.RecalcLines(cache));
		}
		protected internal int CalcFontHeight(Font font) {
			int height = 0;
			ProcessGraphicsCacheAction(cache => height = cache.CalcDefaultTextSize(font).Height);
			return height;
		}
		/// <summary>
		/// With DirectX, the provider's shared cache is used, with its ScaleDPI switched to the
		/// control's for the call and then restored. Otherwise a GDI cache with no Graphics is
		/// added and released in finally.
		/// </summary>
		internal void ProcessGraphicsCacheAction(Action<GraphicsCache> action) {
			var provider = EditController.DirectXProvider;
			if(provider.Enabled) {
				var scaleDPI = provider.GInfo.Cache.ScaleDPI;
				provider.GInfo.Cache.ScaleDPI = EditController.Owner.Instance.ScaleDPI;
				action(provider.GInfo.Cache);
				provider.GInfo.Cache.ScaleDPI = scaleDPI;
			} else {
				GInfo.AddGraphics(null, EditController.Owner.Instance.ScaleDPI);
				try {
					action(GInfo.Cache);
				} finally {
					GInfo.ReleaseGraphics();
				}
			}
		}
		/// <summary>
		/// Range, steps and position come from TextBounds and TextYPos: an area top of 10 with
		/// TextYPos -190 gives position 200. SmallChange is one line height.
		/// </summary>
		internal void UpdateVScrollBar() {
			if(!ScrollInfo.VScrollVisible) return;
			lockScrollEvents = true;
			try {
				int bounds = TextAreaBounds.Height;
				if(TextBounds.Height > bounds) {
					ScrollInfo.VScrollRange = this.TextBounds.Height;
					ScrollInfo.VScroll.Enabled = true;
				} else {
					ScrollInfo.VScrollRange = 0;
					ScrollInfo.VScroll.Enabled = false;
				}
				ScrollInfo.VScroll.SmallChange = GetVScrollSmallChange();
				ScrollInfo.VScroll.LargeChange = bounds;
				ScrollInfo.VScrollPos = -TextYPos + TextAreaBounds.Top;
			} finally {
				lockScrollEvents = false;
			}
		}
		int GetVScrollSmallChange() {
			UniscribeTextProvider textProvider = EditController.TextProvider;
			if(textProvider == null) return 0x1;
			return textProvider.LineHeight;
		}
		/// <summary>
		/// Handles a bar moved by the user: the value is turned into an origin relative to the
		/// start edge and passed to Scroll as a negative offset, and the editor is then redrawn. A
		/// HideException resyncs the bar from the current origin.
		/// </summary>
		protected virtual void OnHScroll(object sender, EventArgs e) {
			if(lockScrollEvents) {
				return;
			}
			try {
				int textXPos;
				int pos = scrollInfo.HScroll.Value;
				if(EditController.ActualTextPosition == StringAlignment.Far)
					textXPos = TextAreaBounds.Right + pos;
				else
					textXPos = TextAreaBounds.Left - pos;
				TextXPos = textXPos;
				Scroll(-pos, null);
				EditController.Redraw(true);
			} catch(DevExpress.Utils.HideException) {
				UpdateHScrollBar();
			}
		}
		/// <summary>
		/// Does the same for the vertical bar, whose value becomes the negative offset that Scroll
		/// expects.
		/// </summary>
		protected virtual void OnVScroll(object sender, EventArgs e) {
			if(lockScrollEvents) {
				return;
			}
			try {
				Scroll(null, -scrollInfo.VScroll.Value);
				EditController.Redraw(true);
			} catch(HideException) {
				UpdateVScrollBar();
			}
		}
		public Color GetOptionsSelectionColor() {
			return EditOwner.Options.SelectionColor;
		}
	}
}
