/*
 * Holds shared behavior for message and dialog forms. The client is cast to XtraForm throughout.
 * The load, shown and closing hooks clear the wait cursor, beep, activate the form, and start and
 * stop an auto-close timer. Helpers choose a usable owner window, apply look-and-feel and
 * fixed-dialog chrome, decide TopMost, and build a seconds-countdown timer. MessageBoxLogic adds
 * the Load/Closed event round trip with do-not-show-again state, and copies the caption and text
 * to the clipboard on Ctrl+C or Ctrl+Insert.
 */
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Data.Utils;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Html.ViewInfo;
using DevExpress.Utils.Menu;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Native;
using DevExpress.XtraEditors.Popup;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Media;
using System.Threading;
using System.Windows.Forms;
namespace DevExpress.XtraEditors.Internal {
	public abstract class BaseMessageLogic {
		IMessageForm<XtraBaseArgs> client;
		public BaseMessageLogic(IMessageForm<XtraBaseArgs> client) {
			this.client = client;
		}
		protected  IMessageForm<XtraBaseArgs> Client { get { return client; } }
		/// <summary>
		/// Throws if the client is not an XtraForm.
		/// </summary>
		protected XtraForm Form { get { return (XtraForm)Client; } }
		public void OnLoad() {
			if(Form.UseWaitCursor) Form.UseWaitCursor = false;
		}
		 public void OnShown(int messageBeep) {
			 XtraMessageHelper.MessageBeep((uint)messageBeep);
			 // Activates the form only when it is visible and does not already contain focus.
			 if(!Form.ContainsFocus && Form.Visible) Form.Activate();
			 ISupportAutoClose timer = Client as ISupportAutoClose;
			 if(timer != null) timer.StartTimer();
		 }
		public void OnClosing(CancelEventArgs e) {
			// With no cancel button, a close that would end with DialogResult.Cancel is refused.
			if(Form.CancelButton == null && (Form.DialogResult == DialogResult.Cancel))
				e.Cancel = true;
			ISupportAutoClose timer = Client as ISupportAutoClose;
			if(timer != null) timer.StopTimer();
		}
		public IWin32Window FindOwner(IWin32Window own) {
			IWin32Window owner = own;
			if(owner == null) owner = XtraBaseForm.GuessOwner();
			#region
			if(owner != null) {
				Control ctrlOwner = owner as Control;
				if(ctrlOwner != null) {
					// An owner is dropped if it is a hidden control, or if its form is hidden,
					// minimized or at the invalid location. An owner that is kept passes its
					// right-to-left settings to this form.
					if(!ctrlOwner.Visible) owner = null;
					else {
						Form frmOwner = ctrlOwner.FindForm();
						if(frmOwner != null) {
							if(!frmOwner.Visible || frmOwner.WindowState == FormWindowState.Minimized
								|| frmOwner.Location == ControlHelper.InvalidPoint) owner = null;
							if(owner != null) {
								Form.RightToLeft = frmOwner.RightToLeft;
								Form.RightToLeftLayout = frmOwner.RightToLeftLayout;
							}
						}
					}
				}
			}
			// A popup-menu owner is replaced by the last open form that is not a popup menu. If
			// every open form is one, the owner is unchanged.
			if(owner is IDXPopupMenuForm) {
				Form[] list = OpenFormsGuard.AllForms();
				for(int i = list.Length - 1; i >= 0; i--) {
					if(!(list[i] is IDXPopupMenuForm)) {
						owner = list[i];
						break;
					}
				}
			}
			#endregion
			return owner;
		}
		public void SetLookAndFeel(XtraForm form, UserLookAndFeel style, bool allowCustomLookAndFeel) {
			if(style != null) form.LookAndFeel.Assign(style);
			// Without custom look-and-feel, a non-skin style is replaced: Office2003 when the
			// default is Office2003, otherwise the default style.
			if(allowCustomLookAndFeel == false && form.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin) {
				ActiveLookAndFeelStyle active = UserLookAndFeel.Default.ActiveStyle;
				if(active == ActiveLookAndFeelStyle.Office2003)
					form.LookAndFeel.SetStyle(LookAndFeelStyle.Office2003, true, false, "");
				else form.LookAndFeel.SetDefaultStyle();
			}
		}
		public void SetFormPreference(XtraForm form, string caption, bool allowHtmlText = false) {
			// The format-stripped caption always becomes the accessible name. The raw caption is
			// used only when HTML text is allowed.
			string tmp = StringPainter.Default.RemoveFormat(caption, false);
			form.AccessibleName = tmp;
			if (allowHtmlText) {
				form.HtmlText = caption;
			} else {
				form.Text = tmp;
			}
			form.FormBorderStyle = FormBorderStyle.FixedDialog;
			form.MinimizeBox = false;
			form.MaximizeBox = false;
		}
		public bool IsMessageBoxFormNeedTopMost(IWin32Window owner) {
			// The active form's ISupportTopMost answer wins first, then the owner's form TopMost,
			// then the active form's TopMost if it is on this thread. Otherwise the result is
			// false.
			if(System.Windows.Forms.Form.ActiveForm != null && System.Windows.Forms.Form.ActiveForm is ISupportTopMost) return ((ISupportTopMost)System.Windows.Forms.Form.ActiveForm).IsTopMost;
			Control c = owner as Control;
			if(c != null) {
				Form f = c.FindForm();
				if(f != null) return f.TopMost;
			}
			Form form = System.Windows.Forms.Form.ActiveForm;
			if(form != null && !form.InvokeRequired) return form.TopMost;
			return false;
		}
		public System.Windows.Forms.Timer CreateAutoCloseTimer(ISupportAutoClose client) {
			// Delay is in milliseconds; zero or a negative value means no timer.
			if(client.Delay <= 0) return null;
			// Ticks are seconds rounded half away from zero, with a minimum of 1. A delay of 2500
			// gives 3; a delay of 300 gives 0, which becomes 1.
			int ticks = Math.Max(1, (int)Math.Round((double)(client.Delay / 1000F), MidpointRounding.AwayFromZero));
			client.TimerTextUpdate(ticks);
			System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
			// The interval is capped at one second, so 300 stays 300. Each tick decrements the
			// counter and reports it. The timer is returned unstarted; OnShown starts it.
			timer.Interval = Math.Min(client.Delay, 1000);
			timer.Tick += (sender, e) => client.TimerTick(--ticks);
			return timer;
		}
	}
	public class DialogLogic: BaseMessageLogic {
		public DialogLogic(IMessageForm<XtraDialogArgs> form) : base((IMessageForm<XtraBaseArgs>)form) { }
		protected  IMessageForm<XtraDialogArgs> Client { get { return (IMessageForm<XtraDialogArgs>)base.Client; } }
	}
	public class MessageBoxLogic: BaseMessageLogic {
		public MessageBoxLogic(IMessageForm<XtraMessageBoxArgs> form) : base((IMessageForm<XtraBaseArgs>)form) { }
		protected IMessageForm<XtraMessageBoxArgs> Client { get { return (IMessageForm<XtraMessageBoxArgs>)base.Client; } }
		public DialogResult LoadPrevDialogResultAndShowDialog(XtraMessageBoxArgs message, Func<XtraBaseArgs, DialogResult> showDialog) {
			Client.Message = message;
			XtraMessageBoxLoadArgs loadArgs = new XtraMessageBoxLoadArgs(Client.Message);
			Client.Message.RaiseLoad(Form, loadArgs);
			// If a Load handler hid the box without marking it handled, its DialogResult is
			// returned and the dialog is never shown.
			if(!loadArgs.Visible && !loadArgs.Handled) {
				return loadArgs.DialogResult;
			}
			((ISupportDoNotShowAgainCheckBox)Form).SetDoNotShowAgainControlState(!loadArgs.Visible);
			XtraMessageBoxClosedArgs closedArgs = new XtraMessageBoxClosedArgs(Client.Message);
			closedArgs.DialogResult = showDialog(message);
			closedArgs.Visible = !((ISupportDoNotShowAgainCheckBox)Client).GetDoNotShowAgainControlState();
			Client.Message.RaiseClosed(Client, closedArgs);
			return closedArgs.DialogResult;
		}
		public void ProcessCopyContent(Keys keyData) {
			if(IsCopyShortcut((int)keyData))
				CopyContent();
		}
		bool IsCopyShortcut(int keyData) {
			// Only these exact combinations count; Ctrl+Shift+C does not match.
			if(keyData == ((int)Keys.Control | (int)Keys.C)) return true;
			if(keyData == ((int)Keys.Control | (int)Keys.Insert)) return true;
			return false;
		}
		void CopyContent() {
			int id;
			NativeMethods.GetWindowThreadProcessId(NativeMethods.GetOpenClipboardWindow(), out id);
			// When another process holds the clipboard open, the method returns before the try, so
			// nothing is copied and no sound plays.
			if(id != 0) {
				Process process = Process.GetProcessById(id);
				if(process.Id != Process.GetCurrentProcess().Id)
					return;
			}
			try {
				CopyToClipboard(Client.Message.Caption, Client.Message.Text);
			}
			catch {
				// If the copy fails, it is retried on a new STA thread, and this thread waits for
				// it to finish.
				Thread thread = new Thread(() => CopyToClipboard(Client.Message.Caption, Client.Message.Text));
				thread.SetApartmentState(ApartmentState.STA);
				thread.Start();
				thread.Join();
			}
			finally {
				// The exclamation sound plays after any copy attempt, whether it succeeded or
				// failed.
				SystemSounds.Exclamation.Play();
			}
		}
		void CopyToClipboard(string caption, string text) {
			if(string.IsNullOrEmpty(caption) && string.IsNullOrEmpty(text))
				return;
			// Caption and text are separated by a blank line. When one is empty, only the other is
			// copied.
			string targetText = caption + Environment.NewLine + Environment.NewLine + text;
			if(string.IsNullOrEmpty(caption))targetText = text;
			else if(string.IsNullOrEmpty(text))targetText = caption;
			SafeClipboardWin.Instance.SetText(targetText);
		}
	}
}
