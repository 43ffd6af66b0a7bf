/*
 * Converts WinForms MessageBox enum values into what XtraMessageBox uses: result arrays, icons and
 * a zero-based default-button index. It also holds the beep, close-button and native-form rules,
 * and reads and writes per-message parameters in the current user's registry. Undefined enum
 * values are rejected with InvalidEnumArgumentException before any mapping.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Media;
using System.ComponentModel;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.Native;
using System.IO;
using System.Linq;
using DevExpress.Data.Utils.Registry;
using Microsoft.Win32;
namespace DevExpress.XtraEditors.Internal {
	public class XtraMessageHelper {
		public static DialogResult[] MessageBoxButtonsToDialogResults(MessageBoxButtons buttons) {
			if(!Enum.IsDefined(typeof(MessageBoxButtons), buttons)) {
				throw new InvalidEnumArgumentException("buttons", (int)buttons, typeof(DialogResult));
			}
			// Results follow the order in the enum name; YesNoCancel gives Yes, No, Cancel.
			switch(buttons) {
				case MessageBoxButtons.OK:
					return new DialogResult[] { DialogResult.OK };
				case MessageBoxButtons.OKCancel:
					return new DialogResult[] { DialogResult.OK, DialogResult.Cancel };
				case MessageBoxButtons.AbortRetryIgnore:
					return new DialogResult[] { DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore };
				case MessageBoxButtons.RetryCancel:
					return new DialogResult[] { DialogResult.Retry, DialogResult.Cancel };
				case MessageBoxButtons.YesNoCancel:
					return new DialogResult[] { DialogResult.Yes, DialogResult.No, DialogResult.Cancel };
				case MessageBoxButtons.YesNo:
					return new DialogResult[] { DialogResult.Yes, DialogResult.No };
				default:
					throw new NotSupportedException("buttons");
			}
		}
		public static Icon MessageBoxIconToIcon(MessageBoxIcon mbIcon) {
			if(!Enum.IsDefined(typeof(MessageBoxIcon), mbIcon))
				throw new InvalidEnumArgumentException("icon", (int)mbIcon, typeof(DialogResult));
			Icon icon;
			// A non-null entry in XtraMessageBox.Icons overrides the system icon. Otherwise the
			// system icon is used, passed through StockIconHelper on Vista or later.
			if(XtraMessageBox.Icons.ContainsKey(mbIcon)) {
				icon = XtraMessageBox.Icons[mbIcon];
				if(icon != null) return icon;
			}
			icon = GetAssociatedIcon(mbIcon);
			if(NativeVista.IsVistaOrLater)
				return StockIconHelper.GetWindows8AssociatedIcon(icon);
			return icon;
		}
		internal static Icon GetAssociatedIcon(MessageBoxIcon icon) {
			switch(icon) {
				// Error, Stop, Warning and Information share values with these cases, so every
				// defined value is handled. None yields a null icon.
				case MessageBoxIcon.None:
					return null;
				case MessageBoxIcon.Hand:
					return SystemIcons.Error;
				case MessageBoxIcon.Exclamation:
					return SystemIcons.Exclamation;
				case MessageBoxIcon.Asterisk:
					return SystemIcons.Information;
				case MessageBoxIcon.Question:
					return SystemIcons.Question;
			}
			throw new ArgumentException(null, "icon");
		}
		public static int MessageBoxDefaultButtonToInt(MessageBoxDefaultButton defButton) {
			if(!Enum.IsDefined(typeof(MessageBoxDefaultButton), defButton))
				throw new InvalidEnumArgumentException("defaultButton", (int)defButton,
					typeof(DialogResult));
			// Maps Button1, Button2 and Button3 to indices 0, 1 and 2.
			switch(defButton) {
				case MessageBoxDefaultButton.Button1:
					return 0;
				case MessageBoxDefaultButton.Button2:
					return 1;
				case MessageBoxDefaultButton.Button3:
					return 2;
			}
			throw new ArgumentException("defaultButton");
		}
		internal static bool MessageBeep(uint val) {
			// Zero means no beep, and the native call is skipped.
			if(val == 0) return false;
			return EditorsNativeMethods.MessageBeep(val);
		}
		internal static bool CanDisableCloseButton(DialogResult[] buttons) {
			// The close button may be disabled only when there is no Cancel and the buttons are
			// not a lone OK. YesNo gives true; OK and OKCancel give false.
			if(buttons.Contains(DialogResult.Cancel))
				return false;
			if(buttons.Length == 1 && buttons.Contains(DialogResult.OK))
				return false;
			return true;
		}
		internal static bool CanUseNativeForm(XtraBaseArgs message) {
			// The native form is used only without custom look-and-feel and when the close button
			// can be disabled.
			if(message.GetLookAndFeel() != null) return false;
			return CanDisableCloseButton(message.Buttons);
		}
		static string GetRootPath(XtraMessageBoxArgs message) {
			// The root is "Software" combined with the message's own registry path if it has one,
			// else XtraMessageBox.RegistryPath.
			return Path.Combine("Software", message.HasRegistryPath ? message.RegistryPath : XtraMessageBox.RegistryPath);
		}
		static string GetMessagePath(XtraMessageBoxArgs message) {
			// Each message gets its own subkey named after its Id, such as Software\<root>\5.
			return Path.Combine(GetRootPath(message), Convert.ToString(message.Id));
		}
		internal static T ReadParameter<T>(XtraMessageBoxArgs message, string name, T defaultValue) {
			// Reads from the current-user hive, with defaultValue passed as the fallback.
			return SafeRegistry.GetValue<T>(SafeRegistry.Hive.CurrentUser, GetMessagePath(message), name, defaultValue);
		}
		internal static void WriteParameter(XtraMessageBoxArgs message, string name, object value) {
			string path = GetMessagePath(message);
			SafeRegistry.SetValue(SafeRegistry.Hive.CurrentUser, path, name, value, null);
		}
	}
}
