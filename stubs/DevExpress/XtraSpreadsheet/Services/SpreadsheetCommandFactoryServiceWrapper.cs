// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.Services.SpreadsheetCommandFactoryServiceWrapper.
using DevExpress.XtraSpreadsheet.Commands;

namespace DevExpress.XtraSpreadsheet.Services
{
    /// <summary>Hands each command request on to the wrapped service; subclasses replace single commands.</summary>
    public class SpreadsheetCommandFactoryServiceWrapper : ISpreadsheetCommandFactoryService
    {
        readonly ISpreadsheetCommandFactoryService service;
        public SpreadsheetCommandFactoryServiceWrapper(ISpreadsheetCommandFactoryService service) { this.service = service; }
        public virtual SpreadsheetCommand CreateCommand(SpreadsheetCommandId id) { return service?.CreateCommand(id); }
    }
}
