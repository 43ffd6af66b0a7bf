/*
 * Opens diagnostic user controls inside a dialog form in one of three ways: modeless and topmost,
 * as a blocking modal dialog, or modally on a new background STA thread. Every path goes through
 * ShowCore, which calls the content factory and passes the control and the caption to
 * ShowMessageBoxDialog. The nested form then decides in DoShowDialog whether to block. The two
 * public facades pass a factory for the GUI resources control or the handle spy control, each with
 * a fixed caption.
 */
using System;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Internal;

namespace DevExpress.Utils.Diagnostics {
	static class DiagnosticFormRunner {
		public static void Show(Func<ucDiagnosticBase> createContent, string caption) {
			ShowCore(
				form: new DiagnosticForm() {
					Modeless = true,
					TopMost = true,
				},
				createContent: createContent,
				caption: caption
				);
		}

		public static DialogResult ShowDialog(Func<ucDiagnosticBase> createContent, string caption) {
			return ShowCore(
				form: new DiagnosticForm(),
				createContent: createContent,
				caption: caption
				);
		}

		/// <summary>
		/// The new thread runs the modal loop, so the caller returns at once. IsBackground lets the
		/// process exit while this dialog is still open.
		/// </summary>
		public static void ShowOnDedicatedUIThread(Func<ucDiagnosticBase> createContent, string caption) {
			var thread = new System.Threading.Thread(
				state => {
					ShowCore(
						form: new DiagnosticForm(),
						createContent: createContent,
						caption: caption
					);
				}
			) {
				Name = "Diagnostics UI thread (Dedicated)",
				IsBackground = true,
			};
			// The apartment state has to be set before Start, and WinForms windows need a
			// single-threaded apartment.
			thread.SetApartmentState(System.Threading.ApartmentState.STA);
			thread.Start();
		}

		/// <summary>
		/// createContent is invoked here, so on the dedicated-thread path the content is built on
		/// the same thread that shows the form.
		/// </summary>
		static DialogResult ShowCore(DiagnosticForm form, Func<ucDiagnosticBase> createContent, string caption) {
			return form.ShowMessageBoxDialog(new DevExpress.XtraEditors.XtraDialogArgs(
				 null, null, createContent(),
				 caption,
				 null,
				 0,
				 DefaultBoolean.Default,
				 MessageBeepSound.None
			 ));
		}

		sealed class DiagnosticForm : XtraDialogForm {
			internal bool Modeless;

			/// <summary>
			/// Show returns at once, so a modeless form always reports OK whichever button is
			/// pressed. The first button gets an extra handler that closes the form.
			/// </summary>
			protected override DialogResult DoShowDialog(IWin32Window owner) {
				if(this.Modeless) {
					this.Buttons[0].Click += (s, e) => this.Close();
					this.Show(owner);
					return DialogResult.OK;
				} else {
					return base.DoShowDialog(owner);
				}
			}
		}
	}

	public static class GUIResourcesDiagnostic {
		public static void Show() {
			DiagnosticFormRunner.Show(() => new ucGUIResourcesDiagnostic(), "GUI Resources");
		}

		public static DialogResult ShowDialog() {
			return DiagnosticFormRunner.ShowDialog(() => new ucGUIResourcesDiagnostic(), "GUI Resources");
		}
	}

	public static class HandleSpyDiagnostic {
		public static void Show(HandleSpy spy) {
			DiagnosticFormRunner.Show(() => new ucHandleSpyDiagnostic(spy), "Handle Spy");
		}

		public static DialogResult ShowDialog(HandleSpy spy) {
			return DiagnosticFormRunner.ShowDialog(() => new ucHandleSpyDiagnostic(spy), "Handle Spy");
		}
	}
}
