/*
 * Defines the hooks the syntax editor passes mouse and key events to, along with a do-nothing
 * handler and an HTML handler. While Ctrl is held, the HTML handler tracks the text block under
 * the pointer and underlines it with a hand cursor when it is a class attribute value. A single
 * left Ctrl+click then raises ClassValueClick with the one class name under the pointer. This
 * works only when a HasEvents listener, asked on each Ctrl press, reports a ClassValueClick
 * subscriber.
 */
using System;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Office;
using DevExpress.Utils.Controls;

namespace DevExpress.XtraEditors.SyntaxEditor {
	public abstract class SyntaxHandler {
		protected SyntaxEdit OwnerEdit { get; private set; }
		protected TextEditController.TextEditController EditController => OwnerEdit.EditController;
		public SyntaxHandler(SyntaxEdit owner) {
			this.OwnerEdit = owner;
		}
		public abstract void OnMouseDown(MouseEventArgs e);
		public abstract void OnMouseMove(MouseEventArgs e);
		public abstract void OnKeyUp(KeyEventArgs e);
		public abstract void OnKeyDown(KeyEventArgs e);
	}

	/// <summary>
	/// Ignores every event. Default has no owner.
	/// </summary>
	internal class NullSyntaxHandler : SyntaxHandler {
		public NullSyntaxHandler(SyntaxEdit owner) : base(owner) { }
		public override void OnMouseDown(MouseEventArgs e) { }
		public override void OnMouseMove(MouseEventArgs e) { }
		public override void OnKeyUp(KeyEventArgs e) { }
		public override void OnKeyDown(KeyEventArgs e) { }
		internal static NullSyntaxHandler Default { get; private set; } = new NullSyntaxHandler(null);
	}


	public class HtmlSyntaxElementClickEventArgs : EventArgs {
		public HtmlSyntaxElementClickEventArgs(string text) {
			Text = text;
		}
		public string Text { get; }
	}

	public class HtmlSyntaxHandler : SyntaxHandler {
		public event HtmlSyntaxElementClickEventHandler ClassValueClick;
		internal event HtmlSyntaxHasEventsEventHandler HasEvents;
		TextEdit.Block hotBlock = emptyBlock;
		int HotBlockIndex { get; set; } = -1;
		public HtmlSyntaxHandler(SyntaxEdit owner) : base(owner) { }

		/// <summary>
		/// Runs on each Ctrl press, so the permission reflects the subscribers at that moment. With
		/// no HasEvents listener it becomes false.
		/// </summary>
		void CheckHasClassValueClickEvent() {
			var args = new HtmlSyntaxHasEventsEventArgs();
			HasEvents?.Invoke(this, args);
			AllowClassValueClick = args.HasClassValueClick;
		}

		bool AllowClassValueClick { get; set; } = false;

		public override void OnMouseMove(MouseEventArgs e) {
			// Comparing to Keys.Control means Ctrl alone. Any other modifier combination, or none,
			// clears the hot block.
			if(Control.ModifierKeys == Keys.Control && AllowClassValueClick) {
				UpdateHotBlock(e.Location);
				UpdateCursor();
			} else HotBlock = null;
		}
		public override void OnMouseDown(MouseEventArgs e) {
			if(!AllowClassValueClick) return;
			string text;
			if(Control.ModifierKeys == Keys.Control && e.Clicks == 1 && e.Button == MouseButtons.Left && HotBlockIsClassValue(out text)) {
				OnClassValueClick(text);
			}
		}
		public override void OnKeyDown(KeyEventArgs e) {
			if(e.KeyCode == Keys.ControlKey) {
				CheckHasClassValueClickEvent();
				if(AllowClassValueClick) {
					var pt = this.OwnerEdit.PointToClient(Control.MousePosition);
					HotBlock = null;
					UpdateHotBlock(pt);
					UpdateCursor();
				}
			}
		}
		/// <summary>
		/// Releasing Ctrl drops the hot block and restores the controller's default cursor.
		/// </summary>
		public override void OnKeyUp(KeyEventArgs e) {
			if(e.KeyCode == Keys.ControlKey) {
				HotBlock = null;
				Cursor.Current = OwnerEdit.EditController.DefaultCursor;
			}
		}
		/// <summary>
		/// Null is stored as the shared emptyBlock sentinel and resets the index. Only an actual
		/// change calls OnHotBlockChanged.
		/// </summary>
		TextEdit.Block HotBlock {
			get { return hotBlock; }
			set {
				if(value == null) {
					value = emptyBlock;
					HotBlockIndex = -1;
				}
				var prevBlock = hotBlock;
				if(hotBlock == value) return;
				hotBlock = value;
				OnHotBlockChanged(prevBlock);
			}
		}
		/// <summary>
		/// The old block loses its painter. The new block gets the underline painter only if it is
		/// a class value under an HTML markup highlighter, and each painter change repaints the
		/// editor.
		/// </summary>
		void OnHotBlockChanged(TextEdit.Block prevBlock) {
			if(prevBlock != emptyBlock) {
				prevBlock.Painter = null;
				this.OwnerEdit.Invalidate();
			}
			if(HotBlock != emptyBlock) {
				var editPainter = OwnerEdit.Highlighter as HtmlMarkupHighlighter;
				if(editPainter != null && IsClassValue(HotBlock.Tag)) {
					HotBlock.Painter = editPainter.UnderlinePainter;
					this.OwnerEdit.Invalidate();
				}
			}
		}

		void UpdateHotBlock(Point pt) {
			int index;
			HotBlock = CalcBlockHit(pt, out index);
			HotBlockIndex = index;
		}
		TextEdit.Block CalcBlockHit(Point pt, out int index) {
			var lineNumber = 0;
			bool outsideRegion;
			var block = EditController.CalcBlockHitTest(pt, out lineNumber, out index, out outsideRegion);
			if(block == null) index = -1;
			return block;
		}
		void UpdateCursor() {
			string text;
			if(HotBlockIsClassValue(out text))
				Cursor.Current = DXCursors.GetCursor(Cursors.Hand);
		}
		/// <summary>
		/// True only for a class value whose extracted name is not empty.
		/// </summary>
		bool HotBlockIsClassValue(out string value) {
			value = string.Empty;
			if(HotBlock != emptyBlock && IsClassValue(HotBlock.Tag)) {
				value = SeparateValue(HotBlock.Text, HotBlock.StartIndex, HotBlockIndex);
				if(!string.IsNullOrEmpty(value)) return true;
			}
			return false;
		}
		bool IsClassValue(object tag) {
			var iDecoration = tag as HtmlAttributeValue;
			return iDecoration != null && iDecoration.Attribute.ToLowerInvariant() == "class";
		}
		void OnClassValueClick(string value) {
			ClassValueClick?.Invoke(this, new HtmlSyntaxElementClickEventArgs(value));
		}
		string TrimQuotes(string input) {
			return input.Trim(new char[] { '\"', '\'' });
		}
		/// <summary>
		/// caretIndex is in line coordinates and start is the block's start, so their difference
		/// points inside the block text. The scan widens to whitespace on both sides, and quotes
		/// are trimmed. Example: block text "btn primary" with its quotes, start 10 and index 16
		/// gives primary.
		/// </summary>
		string SeparateValue(string text, int start, int caretIndex) {
			int valStart = 0;
			int valEnd = text.Length;
			int curIndex = caretIndex - start;
			for(int i = curIndex; i < text.Length; i++) {
				valEnd = i;
				char ch = text[i];
				if(char.IsWhiteSpace(text[i])) break;
			}
			for(int i = curIndex; i >= 0; i--) {
				valStart = i;
				char c = text[i];
				if(char.IsWhiteSpace(text[i])) {
					valStart++;
					break;
				}
			}
			if(valStart > valEnd) return string.Empty;
			string substr = text.Substring(valStart, valEnd - valStart);
			return TrimQuotes(substr);
		}
		/// <summary>
		/// Shared sentinel meaning no hot block, compared by reference.
		/// </summary>
		static TextEdit.Block emptyBlock = new TextEdit.Block(0, 0);
	}
}
