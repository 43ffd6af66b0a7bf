/*
 * Declares one settable design-time menu manager property for editor containers.
 */
using DevExpress.Utils;
namespace DevExpress.XtraEditors.Container {
	public interface IEditorContainerDesignerMethods {
		DevExpress.Utils.Menu.IDXMenuManager DesignTimeMenuManager { get; set; }
	}
}
