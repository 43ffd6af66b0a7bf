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
        /// <summary>Tells listeners that the default look-and-feel changed (nothing is repainted here).</summary>
        public static void ForceDefaultLookAndFeelChanged() { DefaultLookAndFeelChanged?.Invoke(null, EventArgs.Empty); }
    }
}
