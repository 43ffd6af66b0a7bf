// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.Services.ISpreadsheetCommandFactoryService.
using DevExpress.XtraSpreadsheet.Commands;

namespace DevExpress.XtraSpreadsheet.Services
{
    public interface ISpreadsheetCommandFactoryService
    {
        SpreadsheetCommand CreateCommand(SpreadsheetCommandId id);
    }
}
