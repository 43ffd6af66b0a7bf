// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.RichEditBarController.
using System.ComponentModel;

namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>Ties the rich edit bar items to their control: a FileSaveItem runs the FileSave command of the control's
    /// command factory service (the stand-in's other items run no formatting command).</summary>
    public class RichEditBarController : DevExpress.XtraBars.Commands.ControlCommandBarControllerBase<RichEditControl, DevExpress.XtraRichEdit.Commands.RichEditCommandId>
    {
        public RichEditBarController() { }
        public RichEditBarController(IContainer container) : base(container) { }
        protected override void OnItemClick(DevExpress.XtraBars.BarItem item)
        {
            if (item is FileSaveItem) Control?.CreateCommand(DevExpress.XtraRichEdit.Commands.RichEditCommandId.FileSave)?.Execute();
        }
    }
}
