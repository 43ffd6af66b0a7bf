/*
 * Routes cut, paste and delete through a guard that lets the owning look-up editor veto each
 * command by its window message. While an allowed command runs, the message is recorded in a
 * marker field. Edit values read during that time follow a separate conversion path, and the
 * marker is also copied into the event arguments built for the value change.
 */
using System;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.XtraEditors.Popup;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Popup.Mouse;
using DevExpress.XtraEditors.Mask;
using DevExpress.Data.Filtering;
using DevExpress.Data.Accessor;
namespace DevExpress.XtraEditors.TextEditController {
	public abstract class LookUpEditBaseController : TextEditController {
		const int WM_CUT = 0x0300;
		const int WM_PASTE = 0x0302;
		const int WM_KEYDOWN = 0x0100;
		int? textCommand;
		public LookUpEditBaseController(LookUpEditBase owner) : base(owner) { }
		protected LookUpEditBase LookUpEditBase { get { return (LookUpEditBase)Owner; } }
		public override void Cut() {
			ProcessAsTextCommand(WM_CUT, base.Cut);
		}
		public override void Paste() {
			ProcessAsTextCommand(WM_PASTE, base.Paste);
		}
		public override void ClipboardPaste() {
			ProcessAsTextCommand(WM_PASTE, base.ClipboardPaste);
		}
		internal override void ProcessDelete() {
			ProcessAsTextCommand(WM_KEYDOWN, base.ProcessDelete);
		}
		protected override void ProcessDeleteKey(bool control) {
			ProcessAsTextCommand(WM_KEYDOWN, () => base.ProcessDeleteKey(control));
		}
		/// <summary>
		/// If the owner suppresses the message, the base action never runs. Otherwise the finally
		/// block clears the marker even when the action throws, so a later plain edit is not
		/// treated as a text command.
		/// </summary>
		private void ProcessAsTextCommand(int msg, Action testInputAction) {
			if(LookUpEditBase.ShouldSuppressTextCommand(msg))
				return;
			textCommand = msg;
			try {
				testInputAction();
			}
			finally {
				textCommand = null;
			}
		}
		protected override object GetEditControllerValue() {
			object value = GetEditValue();
			// Only string values read while a cut, paste or delete is in progress go to
			// GetEditValueFromTextCommand; any other value, or any read outside a command, goes
			// through QueryMaskEditValue.
			if(textCommand.HasValue && value is string)
				return LookUpEditBase.GetEditValueFromTextCommand(value);
			else
				return Owner.QueryMaskEditValue(value);
		}
		protected internal virtual EventArgs GetEditControllerValueEventArgs() {
			// Passes the marker, which is null outside a command, so the event arguments can tell
			// a command-driven change from ordinary input.
			return MaskBox.MaskStrategy.ManagedStrategy.EnsureTextCommand(EventArgs.Empty, textCommand);
		}
	}
}
