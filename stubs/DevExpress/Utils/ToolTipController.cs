// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipController.
using System.ComponentModel;

namespace DevExpress.Utils
{
    /// <summary>Shows tool tips; the stand-in keeps the settings (tool tips are not drawn).</summary>
    public class ToolTipController : Component
    {
        public ToolTipControllerShowEventArgs CreateShowArgs() { return new ToolTipControllerShowEventArgs(); }
        /// <summary>Shows the tip's title and text at a screen point over the active form, for AutoPopDelay.</summary>
        public void ShowHint(ToolTipControllerShowEventArgs args, System.Drawing.Point screenPoint)
        {
            var form = System.Windows.Forms.Form.ActiveForm;
            if (form == null || args == null) return;
            var tip = new System.Windows.Forms.ToolTip { ToolTipTitle = args.Title ?? "" };
            tip.Show(args.ToolTip ?? "", form, form.PointToClient(screenPoint), AutoPopDelay);
        }
        public static ToolTipController DefaultController { get; } = new ToolTipController();
        public int InitialDelay { get; set; } = 500;
        public int AutoPopDelay { get; set; } = 5000;
        public bool AllowHtmlText { get; set; }
    }
}
