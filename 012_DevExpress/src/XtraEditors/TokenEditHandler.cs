/*
 * Turns mouse and keyboard input on a TokenEdit into token actions. These are hot-tracking the
 * token under the cursor, checking tokens, moving the check with arrow keys, removing tokens,
 * raising click events and opening the popup or the inner text editor. Mouse down stores its hit
 * info and whether it landed in a token, and mouse up compares against that to choose between a
 * token click and a click on empty space. Horizontal and edge navigation uses the first checked
 * token and its index in SelectedItems, while Up and Down ask the view info for the token in the
 * neighbouring row. A read-only editor still allows navigation but skips editing keys and popup
 * closing.
 */
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	public class TokenEditHandler : IDisposable {
		/// <summary>
		/// Set on every mouse down by DoCheckSelectedToken. On mouse up it stops a press that began
		/// on a token from opening the popup when released elsewhere.
		/// </summary>
		bool isMouseDownInToken;
		/// <summary>
		/// Null until the first mouse down, so a mouse up without a prior press does nothing.
		/// </summary>
		TokenEditHitInfo mouseDownHitInfo;
		public TokenEditHandler(TokenEdit tokenEdit) {
			OwnerEdit = tokenEdit;
			Item = tokenEdit.Properties;
		}
		public DevExpress.XtraEditors.Repository.RepositoryItemTokenEdit Item { get; }
		public TokenEdit OwnerEdit { get; }
		public virtual void OnMouseEnter(EventArgs e) { }
		public virtual void OnMouseLeave(EventArgs e) {
			DoResetHotToken();
		}
		/// <summary>
		/// Hit info and the checked token are captured before the read-only check, so mouse up can
		/// compare against them in both modes. A read-only editor skips closing the popup and hot
		/// tracking, but a click in the editor area may still activate the text editor.
		/// </summary>
		public virtual void OnMouseDown(MouseEventArgs e) {
			DoCheckTokenMouseDown(e);
			DoCheckSelectedToken(e);
			if(OwnerEdit.ReadOnly) {
				DoCheckEditorRequest(e);
				return;
			}
			OwnerEdit.EnsureClosePopup();
			DoCheckHotToken(e);
			DoCheckEditorRequest(e);
		}
		public virtual void OnMouseUp(MouseEventArgs e) {
			DoCheckHotToken(e);
			DoCheckTokenMouseUp(e);
		}
		public virtual void OnMouseMove(MouseEventArgs e) {
			DoCheckHotToken(e);
		}
		public virtual void OnMouseDoubleClick(MouseEventArgs e) {
			DoCheckTokenDoubleClick(e);
		}
		public virtual void OnMouseWheelCore(MouseEventArgs e) {
			if(!ViewInfo.IsVScrollVisible) return;
			// Scrolls by the system's wheel setting: a positive Delta moves up. For example, with
			// 3 lines per notch at TopRow 5, Delta 120 gives SetTopRow(2).
			int linesCount = SystemInformation.MouseWheelScrollLines;
			OwnerEdit.SetTopRow(OwnerEdit.TopRow + (e.Delta > 0 ? -linesCount : linesCount));
		}
		/// <summary>
		/// Arrow keys are handled before the read-only check so navigation also works in a
		/// read-only editor. Every key after the check edits tokens, moves focus or opens the
		/// popup.
		/// </summary>
		public virtual void OnEditorKeyDown(KeyEventArgs e) {
			switch(e.KeyCode) {
				case Keys.Left:
					DoProcessLeftKey();
					break;
				case Keys.Right:
					DoProcessRightKey();
					break;
				case Keys.Up:
					DoProcessUpKey();
					break;
				case Keys.Down:
					DoProcessDownKey(e);
					break;
			}
			if(OwnerEdit.ReadOnly) return;
			switch(e.KeyCode) {
				case Keys.Tab:
					DoProcessTabKey(e);
					break;
				case Keys.Home:
					DoProcessHomeKey();
					break;
				case Keys.End:
					DoProcessEndKey();
					break;
				case Keys.Delete:
					DoProcessDeleteKey();
					break;
				case Keys.Back:
					// Marked handled only when a checked token was actually removed; otherwise the
					// key falls through to the text.
					e.Handled = DoProcessBackspaceKey();
					break;
				case Keys.Enter:
					DoProcessEnterKey(e);
					break;
				case Keys.F4:
					e.Handled = DoProcessF4Key();
					break;
			}
		}
		public virtual void OnMouseHover() {
			if(OwnerEdit.ReadOnly) return;
			// Hover only reacts over a token's link area. It raises TokenMouseHover and opens the
			// popup panel when the show mode is ShowOnTokenMouseHover.
			TokenEditHitInfo hi = OwnerEdit.CalcHitInfo(GetMousePos());
			if(!hi.InLink) return;
			OwnerEdit.Properties.RaiseTokenMouseHover(TokenEditTokenBasedEventArgsBase.Create<TokenEditTokenMouseHoverEventArgs>(hi.TokenInfo));
			if(OwnerEdit.Properties.GetPopupPanelShowMode() == TokenEditPopupPanelShowMode.ShowOnTokenMouseHover) {
				OwnerEdit.CheckShowPopupPanel(hi.TokenInfo);
			}
		}
		public virtual void OnLostFocus() {
			// Checked tokens are rechecked only when focus did not just move into the inner text
			// editor.
			if(!OwnerEdit.IsInnerEditorFocused) OwnerEdit.CheckCheckedItems();
		}
		protected Point GetMousePos() {
			return OwnerEdit.PointToClient(Control.MousePosition);
		}
		protected void DoProcessTabKey(KeyEventArgs e) {
			SendKeyToPopupIfInplaceMode(e);
			OwnerEdit.DoProcessTabKey();
		}
		protected void DoProcessEnterKey(KeyEventArgs e) {
			// KeyData compares the full key, so only a bare Enter with a closed popup acts like
			// Tab. Shift+Enter or Ctrl+Enter are not moved on.
			if(e.KeyData == Keys.Enter && OwnerEdit.EnterMoveNextControl && !OwnerEdit.IsPopupOpen) {
				OwnerEdit.DoProcessDialogKey(Keys.Tab);
				e.Handled = true;
			}
			SendKeyToPopupIfInplaceMode(e);
		}
		void SendKeyToPopupIfInplaceMode(KeyEventArgs e) {
			// Only an in-place editor with an open popup forwards the key, so the popup form sees
			// Tab and Enter.
			if(OwnerEdit.InplaceType != InplaceType.Standalone && OwnerEdit.IsPopupOpen)
				OwnerEdit.PopupForm.ProcessKeyDown(e);
		}
		protected virtual void DoProcessLeftKey() {
			// Moves the check to the previous token. At index 0, or when the token is not found
			// (-1), nothing changes. For example, with [A,B,C] and B checked (index 1), A becomes
			// checked. If the token sits top-left under a visible scrollbar, the view scrolls up
			// one row first so the target is visible.
			TokenEditToken token = OwnerEdit.CheckedItems.Get();
			if(token == null) return;
			TokenEditSelectedItemCollection selectedItems = OwnerEdit.SelectedItems;
			int index = selectedItems.IndexOf(token);
			if(index <= 0) return;
			if(ViewInfo.IsVScrollVisible && ViewInfo.IsTopLeftToken(token))
				OwnerEdit.ScrollIntoView(OwnerEdit.TopRow - 1);
			TokenEditToken prevToken = selectedItems[index - 1];
			OwnerEdit.CheckedItems.Set(prevToken);
		}
		protected virtual void DoProcessRightKey() {
			// Moves the check to the next token, or on the last one hands input to the text
			// editor. For example, with [A,B,C] and C checked, index 2 is not below Count-1 (2),
			// so the edit is activated.
			TokenEditToken token = OwnerEdit.CheckedItems.Get();
			if(token == null) return;
			TokenEditSelectedItemCollection selectedItems = OwnerEdit.SelectedItems;
			int index = selectedItems.IndexOf(token);
			if(index < selectedItems.Count - 1)
				OwnerEdit.CheckToken(selectedItems[index + 1]);
			else DoActivateEdit();
		}
		protected virtual void DoProcessUpKey() {
			// The view scrolls up before CalcTopToken runs, so the row above is laid out. A null
			// result, such as on the first row, leaves the check unchanged.
			TokenEditToken token = OwnerEdit.CheckedItems.Get();
			if(token == null) return;
			if(ViewInfo.IsVScrollVisible && ViewInfo.IsTopRowToken(token))
				OwnerEdit.ScrollIntoView(OwnerEdit.TopRow - 1);
			TokenEditToken prevToken = ViewInfo.CalcTopToken(token);
			if(prevToken == null) return;
			OwnerEdit.CheckedItems.Set(prevToken);
		}
		protected TokenEditViewInfo ViewInfo { get { return OwnerEdit.ViewInfo; } }
		protected virtual void DoProcessDownKey(KeyEventArgs e) {
			// With no checked token, only Alt+Down matters: it toggles the popup and reports
			// whether that happened.
			TokenEditToken token = OwnerEdit.CheckedItems.Get();
			if(token == null) {
				if(IsAltPressed)
					e.Handled = OwnerEdit.TogglePopupIfPossible(PopupCloseMode.CloseUpKey);
				return;
			}
			TokenEditToken next = ViewInfo.CalcBottomToken(token);
			if(next != null) OwnerEdit.CheckToken(next);
		}
		protected bool IsAltPressed {
			get { return Control.ModifierKeys.HasFlag(Keys.Alt); }
		}
		protected virtual bool DoProcessF4Key() {
			// F4 toggles the popup only without Alt and with nothing checked, so Alt+F4 is
			// returned unhandled.
			if(!IsAltPressed && OwnerEdit.CheckedItems.IsEmpty) {
				OwnerEdit.TogglePopupIfPossible(PopupCloseMode.CloseUpKey);
				return true;
			}
			return false;
		}
		protected virtual void DoProcessHomeKey() {
			// Ignored while the text editor is active, so Home moves the caret inside the typed
			// text instead.
			if(OwnerEdit.IsTextEditorActive) return;
			TokenEditSelectedItemCollection selectedItems = OwnerEdit.SelectedItems;
			if(selectedItems.FirstToken != null) {
				OwnerEdit.ScrollIntoView(0);
				OwnerEdit.CheckedItems.Set(selectedItems.FirstToken);
			}
		}
		protected virtual void DoProcessEndKey() {
			// When the text editor is suppressed, End scrolls to the end and checks the last
			// token; otherwise it moves input to the text editor.
			if(ViewInfo.IsTextEditorSuppressed()) {
				TokenEditSelectedItemCollection selectedItems = OwnerEdit.SelectedItems;
				if(selectedItems.LastToken != null) {
					OwnerEdit.ScrollToEnd();
					OwnerEdit.CheckedItems.Set(selectedItems.LastToken);
				}
			} else DoActivateEdit();
		}
		protected virtual void DoProcessDeleteKey() {
			// Removes every checked token, then moves on.
			if(OwnerEdit.ReadOnly || !OwnerEdit.CheckedItems.Any()) return;
			RemoveTokens(OwnerEdit.CheckedItems.ToArray());
		}
		/// <summary>
		/// Before removing, it snapshots the tokens after the position of tokenList's last element.
		/// After removal it checks the first of those still present, or activates the text editor
		/// if none remain. For example, with [A,B,C,D], removing [B,C] snapshots [D] and checks D;
		/// removing [D] leaves nothing and activates editing. tokenList must be non-empty, because
		/// Last() is used; the Delete key path checks Any() first.
		/// </summary>
		protected virtual void RemoveTokens(TokenEditToken[] tokenList) {
			TokenEditSelectedItemCollection selectedTokens = OwnerEdit.SelectedItems;
			int lastRemovedTokenIndex = selectedTokens.IndexOf(tokenList.Last());
			IEnumerable<TokenEditToken> nextTokens = lastRemovedTokenIndex < selectedTokens.Count - 1 ? selectedTokens.Skip(lastRemovedTokenIndex + 1).ToList() : Enumerable.Empty<TokenEditToken>();
			Array.ForEach(tokenList, x => OwnerEdit.DoRemoveToken(x));
			TokenEditToken nextToken = nextTokens.FirstOrDefault(x => selectedTokens.Contains(x));
			if(nextToken != null) OwnerEdit.CheckToken(nextToken);
			else DoActivateEdit();
		}
		protected virtual bool DoProcessBackspaceKey() {
			// The check moves left while curToken is still in the list, so its index is valid. The
			// original token is removed afterwards. If it was the first token, the check does not
			// move.
			if(OwnerEdit.ReadOnly) return false;
			TokenEditToken curToken = OwnerEdit.CheckedItems.Get();
			if(curToken == null) return false;
			DoProcessLeftKey();
			bool result = OwnerEdit.DoRemoveToken(curToken);
			if(OwnerEdit.SelectedItems.IsEmpty) DoActivateEdit();
			return result;
		}
		/// <summary>
		/// Does nothing when the view info suppresses the text editor.
		/// </summary>
		protected virtual void DoActivateEdit() {
			if(!ViewInfo.IsTextEditorSuppressed()) OwnerEdit.ActivateTextEditor();
		}
		protected virtual void DoCheckHotToken(MouseEventArgs e) {
			// Any position outside a token clears the hot token.
			TokenEditHitInfo hi = OwnerEdit.CalcHitInfo(e.Location);
			if(!hi.InToken) {
				DoResetHotToken();
				return;
			}
			ViewInfo.SetHotToken(hi);
		}
		protected virtual void DoCheckTokenDoubleClick(MouseEventArgs e) {
			// Raised with the token's description and value, not the token itself.
			TokenEditHitInfo hitInfo = OwnerEdit.CalcHitInfo(e.Location);
			if(hitInfo.InToken)
				OwnerEdit.Properties.RaiseTokenDoubleClick(new TokenEditTokenClickEventArgs(hitInfo.Token.Description, hitInfo.Token.Value));
		}
		protected virtual void DoResetHotToken() {
			ViewInfo.ResetHotToken();
		}
		protected virtual void DoCheckSelectedToken(MouseEventArgs e) {
			TokenEditHitInfo hi = OwnerEdit.CalcHitInfo(e.Location);
			// Recorded even on misses, so a click on empty space resets the flag.
			isMouseDownInToken = hi.InToken;
			if(!hi.InToken) return;
			OwnerEdit.CheckedItems.Set(hi.TokenInfo.Token);
		}
		protected virtual void DoCheckEditorRequest(MouseEventArgs e) {
			TokenEditHitInfo hi = OwnerEdit.CalcHitInfo(e.Location);
			if(hi.InEditorRect) DoActivateEdit();
		}
		protected virtual void DoResetSelectedToken(MouseEventArgs e) {
			ViewInfo.ResetSelectedToken();
		}
		protected virtual void DoCheckTokenMouseDown(MouseEventArgs e) {
			// Kept until the next mouse down, for use by DoCheckTokenMouseUp.
			this.mouseDownHitInfo = OwnerEdit.CalcHitInfo(e.Location);
		}
		protected virtual void DoCheckTokenMouseUp(MouseEventArgs e) {
			// A token click needs the press and the release on the same token; it then closes the
			// text editor with true. Otherwise, a left-button release after a press outside any
			// token clears the popup filter and shows the popup when CanShowDropDownOnClick
			// allows. A press on a token released elsewhere does nothing.
			if(mouseDownHitInfo == null) return;
			TokenEditHitInfo hitInfo = OwnerEdit.CalcHitInfo(e.Location);
			if(mouseDownHitInfo.InToken && hitInfo.InToken && mouseDownHitInfo.Token.Equals(hitInfo.Token)) {
				OnTokenClick(hitInfo);
				OwnerEdit.CloseTextEditor(true);
			}
			else if(!isMouseDownInToken && e.Button == MouseButtons.Left) {
				OwnerEdit.PopupController.UpdateFilter(string.Empty);
				if(OwnerEdit.CanShowDropDownOnClick(e.Location))
					OwnerEdit.ShowPopup();
			}
		}
		protected internal virtual void OnTokenClick(TokenEditHitInfo hitInfo) {
			// The glyph is handled before TokenClick is raised, so the token may already be
			// removed when TokenClick handlers run.
			TokenEditToken token = hitInfo.Token;
			if(token == null) return;
			if(hitInfo.InGlyph) OnTokenGlyphClick(token);
			Item.RaiseTokenClick(new TokenEditTokenClickEventArgs(token.Description, token.Value));
		}
		protected internal virtual void OnTokenGlyphClick(TokenEditToken token) {
			// The next token is looked up before removal, while the token is still in the list. It
			// is checked only if removal succeeded. When the removed token was the last one, text
			// editor activation is posted with BeginInvokeSafe instead of running inside the
			// current mouse handling.
			if(!Item.ShouldDeleteTokenOnGlyphClick()) return;
			TokenEditToken nextToken = OwnerEdit.SelectedItems.GetNextToken(token);
			bool res = OwnerEdit.DoRemoveToken(token);
			if(nextToken != null) {
				if(res) OwnerEdit.CheckToken(nextToken);
			}
			else OwnerEdit.BeginInvokeSafe(DoActivateEdit);
		}
		public void Dispose() {
			Dispose(true);
		}
		/// <summary>
		/// Holds no resources; the virtual hook is there for derived handlers.
		/// </summary>
		protected virtual void Dispose(bool disposing) { }
	}
}
