/*
 * A single-line, borderless text box inside a TokenEdit where token text is typed. WM_CHAR is
 * turned into a cancellable Char event. Context menus, spin requests and accessibility go to the
 * owner editor, and each message that is not handled is passed to the owner's OnMaskBoxWndProc
 * after default processing. TokenEditMaskBoxCharEventArgs carries the typed character and the
 * Handled flag back to WndProc.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
	[EditorBrowsableAttribute(EditorBrowsableState.Never), Browsable(false)]
	public class TokenEditMaskBox : MaskBox {
		TokenEdit ownerEdit;
		public TokenEditMaskBox(TokenEdit ownerEdit) {
			TabIndex = 0;
			BorderStyle = BorderStyle.None;
			AutoSize = false;
			Multiline = false;
			this.ownerEdit = ownerEdit;
		}
		/// <summary>
		/// True only when MaskBoxText has length zero.
		/// </summary>
		public bool Empty { get { return MaskBoxText.Length == 0; } }
		public void SendMaskBoxMsg(int msg) {
			SendMaskBoxMsg(msg, IntPtr.Zero, IntPtr.Zero);
		}
		/// <summary>
		/// Messages are dropped while no window handle exists.
		/// </summary>
		public void SendMaskBoxMsg(int msg, IntPtr wParam, IntPtr lParam) {
			if(IsHandleCreated) NativeMethods.SendMessage(Handle, msg, wParam, lParam);
		}
		public void ResetEditorText() {
			this.EditText = string.Empty;
		}
		protected override void OnVisibleChanged(EventArgs e) {
			base.OnVisibleChanged(e);
			// When the box is hidden while the owner holds focus, focus returns to the owner so it
			// does not stay on a hidden control.
			if(!Visible && ownerEdit.ContainsFocus) ownerEdit.Focus();
		}
		protected override CreateParams CreateParams {
			get {
				CreateParams cp = base.CreateParams;
				cp.ClassStyle |= 3;
				return cp;
			}
		}
		protected override bool IsInputKey(Keys keyData) {
			switch(keyData) {
				case Keys.Tab:
				case Keys.Enter:
				case Keys.Escape:
					// Tab, Enter and Escape reach the box only while the owner's popup is open;
					// otherwise they go to dialog key handling.
					return OwnerEdit.IsPopupOpen;
			}
			return base.IsInputKey(keyData);
		}
		protected override bool FireSpinRequest(DXMouseEventArgs e, bool isUp) {
			if(OwnerEdit != null) return OwnerEdit.FireSpinRequest(e, isUp);
			return base.FireSpinRequest(e, isUp);
		}
		/// <summary>
		/// Key object for this instance's Events list, which stores the Char handlers.
		/// </summary>
		static readonly object EVENT_CHAR = new object();
		public event TokenEditMaskBoxCharEventHandler Char {
			add { this.Events.AddHandler(EVENT_CHAR, value); }
			remove { this.Events.RemoveHandler(EVENT_CHAR, value); }
		}
		/// <summary>
		/// Returns Handled so WndProc can skip default processing for characters a handler took.
		/// </summary>
		protected virtual bool OnChar(TokenEditMaskBoxCharEventArgs e) {
			TokenEditMaskBoxCharEventHandler handler = (TokenEditMaskBoxCharEventHandler)this.Events[EVENT_CHAR];
			if(handler != null) handler(this, e);
			return e.Handled;
		}
		protected virtual bool OnWmChar(ref Message msg) {
			return OnChar(new TokenEditMaskBoxCharEventArgs(NativeMethods.GetChar(msg.WParam)));
		}
		protected Point GetPopupMenuPos(ref Message msg) {
			Point pt = NativeMethods.GetPoint(msg.LParam);
			// WM_CONTEXTMENU passes (-1,-1) when the menu comes from the keyboard. The menu is
			// then placed at the end of the selection, shifted by the box's location plus (1,16).
			// A mouse-invoked menu uses the cursor position in the owner's client coordinates.
			if(pt.X == -1 && pt.Y == -1) {
				pt = GetPositionFromCharIndex(this.MaskBoxSelectionStart + MaskBoxSelectionLength);
				pt.Offset(Bounds.X + 1, Bounds.Y + 16);
				return pt;
			}
			return OwnerEdit.PointToClient(Control.MousePosition);
		}
		protected override AccessibleObject CreateAccessibilityInstance() {
			// Uses the owner's text accessible object unless accessibility is disabled globally or
			// the owner has none.
			if(WindowsFormsSettings.DisableAccessibility == DefaultBoolean.True) return base.CreateAccessibilityInstance();
			var result = OwnerEdit?.DXAccessible?.Text?.Accessible;
			return result ?? base.CreateAccessibilityInstance();
		}
		protected override void WndProc(ref Message msg) {
			// UI Automation provider requests are answered before anything else. A context menu
			// shown by the owner ends processing. A WM_CHAR taken by a Char handler skips both
			// default processing and the owner's notification.
			if(DevExpress.UIAutomation.Automation.ShouldProcessMessage(msg)) {
				if(DevExpress.UIAutomation.Automation.EnsureReturnRawElementProvider(OwnerEdit?.DXAccessible?.Text, ref msg, DefaultBoolean.Default)) return;
			}
			bool taken = false;
			switch(msg.Msg) {
				case NativeMethods.WM_CONTEXTMENU:
					if(OwnerEdit != null && OwnerEdit.ShowMenu(GetPopupMenuPos(ref msg))) return;
					break;
				case NativeMethods.WM_CHAR:
					taken = OnWmChar(ref msg);
					break;
			}
			if(!taken) {
				base.WndProc(ref msg);
				OwnerEdit?.OnMaskBoxWndProc(ref msg);
			}
		}
		public TokenEdit OwnerEdit { get { return ownerEdit; } }
	}
	[EditorBrowsableAttribute(EditorBrowsableState.Never), Browsable(false)]
	public class TokenEditMaskBoxCharEventArgs : EventArgs {
		char keyChar;
		bool handled;
		/// <summary>
		/// Handled starts false; a Char handler sets it to stop the character from being typed.
		/// </summary>
		public TokenEditMaskBoxCharEventArgs(char keyChar) {
			handled = false;
			this.keyChar = keyChar;
		}
		public char KeyChar { get { return keyChar; } }
		public bool Handled {
			get { return handled; }
			set { handled = value; }
		}
	}
}
