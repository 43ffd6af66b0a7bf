// Stand-in for the DevExpress library: DevExpress.LookAndFeel.LookAndFeelHelper.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.LookAndFeel
{
    public static class LookAndFeelHelper
    {
        public static event EventHandler DefaultLookAndFeelChanged;
        /// <summary>The skin's colour for a system colour; without skins it is the system colour itself.</summary>
        public static Color GetSystemColor(UserLookAndFeel lookAndFeel, Color color) { return color; }
        /// <summary>Tells listeners that the default look-and-feel changed (nothing is repainted here).</summary>
        public static void ForceDefaultLookAndFeelChanged() { DefaultLookAndFeelChanged?.Invoke(null, EventArgs.Empty); }
    }
}
