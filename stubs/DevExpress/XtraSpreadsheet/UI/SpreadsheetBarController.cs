// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetBarController.
using System.ComponentModel;
using DevExpress.XtraBars;
using DevExpress.XtraSpreadsheet.Commands;
using DevExpress.XtraSpreadsheet.Services;

namespace DevExpress.XtraSpreadsheet.UI
{
    /// <summary>Runs the command named by a clicked item's CommandName through the control's command factory service.</summary>
    public class SpreadsheetBarController : DevExpress.XtraBars.Commands.ControlCommandBarControllerBase<SpreadsheetControl, SpreadsheetCommandId>
    {
        public SpreadsheetBarController() { }
        public SpreadsheetBarController(IContainer container) : base(container) { }
        /// <summary>
        /// Clicks only run the command here, while the library's controller also keeps its items'
        /// enabled and checked states in step with the commands.
        /// </summary>
        protected override void OnItemClick(BarItem item)
        {
            string name = (item as SpreadsheetCommandBarButtonItem)?.CommandName ?? (item as SpreadsheetCommandBarCheckItem)?.CommandName;
            var service = Control?.GetService(typeof(ISpreadsheetCommandFactoryService)) as ISpreadsheetCommandFactoryService;
            if (!string.IsNullOrEmpty(name) && service != null) service.CreateCommand(new SpreadsheetCommandId(name))?.Execute();
        }
    }
}
