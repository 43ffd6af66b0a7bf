// Stand-in for the DevExpress library: DevExpress.Utils.Menu.MenuManagerHelper.
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Menu
{
    public static class MenuManagerHelper
    {
        /// <summary>Shows the menu at a point of the control (skins and menu managers play no part here).</summary>
        public static void ShowMenu(DXPopupMenu menu, DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel, IDXMenuManager manager, Control control, Point pos)
        {
            menu?.ShowPopup(control, pos);
        }
    }
}
