/*
 * Declares the host side of an in-place editor, which receives the editor's key-down, key-up and
 * key-press events along with show, hide and hide-request notices, creates an internal repository
 * and reports a scale factor.
 */
using DevExpress.Utils;
using System.Runtime.InteropServices;
using System.Drawing;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Container {
	[ComVisible(false)]
	public interface IEditorContainer {
		void OnEditorKeyDown(System.Windows.Forms.KeyEventArgs e);
		void OnEditorKeyUp(System.Windows.Forms.KeyEventArgs e);
		void OnEditorKeyPress(System.Windows.Forms.KeyPressEventArgs e);
		void OnRequireHideEditor();
		void OnShowEditor(BaseEdit editor);
		void OnHideEditor(BaseEdit editor);
		PersistentRepository CreateInternalRepository();
		SizeF ScaleFactor { get; }
	}
}
