/*
 * Walks a control tree depth-first and assigns the given menu manager to every BaseEdit at any
 * depth, handling children before the control itself.
 */
namespace DevExpress.XtraEditors.Native {
	using System.Windows.Forms;
	using DevExpress.Utils.Menu;
	public static class MenuManagerUtils {
        public static void SetMenuManager(Control.ControlCollection controls, IDXMenuManager menuManager) {
            int i = 0, cnt = controls.Count;
            while(i < cnt) {
                Control c = controls[i];
                SetMenuManager(c.Controls, menuManager);
                if(c is BaseEdit edit)
                    edit.MenuManager = menuManager;
                i++;
            }
        }
    }
}
