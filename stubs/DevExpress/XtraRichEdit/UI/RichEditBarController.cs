// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.RichEditBarController.
using System.ComponentModel;

namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>Ties the rich edit bar items to their control (the stand-in's items run no formatting command).</summary>
    public class RichEditBarController : DevExpress.XtraBars.Commands.ControlCommandBarControllerBase<RichEditControl, DevExpress.XtraRichEdit.Commands.RichEditCommandId>
    {
        public RichEditBarController() { }
        public RichEditBarController(IContainer container) : base(container) { }
    }
}
