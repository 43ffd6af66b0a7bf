// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipController.
using System.ComponentModel;

namespace DevExpress.Utils
{
    /// <summary>Shows tool tips; the stand-in keeps the settings (tool tips are not drawn).</summary>
    public class ToolTipController : Component
    {
        public static ToolTipController DefaultController { get; } = new ToolTipController();
        public int InitialDelay { get; set; } = 500;
        public int AutoPopDelay { get; set; } = 5000;
        public bool AllowHtmlText { get; set; }
    }
}
