/*
 * Opens a diagnostic form titled "Skin Counters" that hosts a new ucSkinCountersDiagnostic, either
 * modelessly through Show or modally through ShowDialog.
 */
using System.Windows.Forms;
using DevExpress.Utils.Diagnostics;
using DevExpress.Skins;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Internal;
namespace DevExpress.Skins.Info {
	public static class SkinCounterDiagnostic {
		public static void Show() {
			// A factory is passed instead of an instance, so the runner decides when the control
			// is built.
			DiagnosticFormRunner.Show(() => new ucSkinCountersDiagnostic(), "Skin Counters");
		}
		public static DialogResult ShowDialog() {
			return DiagnosticFormRunner.ShowDialog(() => new ucSkinCountersDiagnostic(), "Skin Counters");
		}
	}
}
