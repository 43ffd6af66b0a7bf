// Stand-in for the DevExpress library: DevExpress.XtraBars.BarShortcut.
using System.Windows.Forms;

namespace DevExpress.XtraBars
{
    /// <summary>The key combination of a bar item.</summary>
    public class BarShortcut : DevExpress.Utils.KeyShortcut
    {
        public BarShortcut() { }
        public BarShortcut(Keys key) : base(key) { }
    }
}
