// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.SpreadsheetControl.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Spreadsheet;
using DevExpress.XtraSpreadsheet.Commands;
using DevExpress.XtraSpreadsheet.Services;

namespace DevExpress.XtraSpreadsheet
{
    public class SpreadsheetControl : Control, ISpreadsheetControl, ISpreadsheetCommandFactoryService
    {
        public IWorkbook Document { get; } = new Workbook();
        /// <summary>The bar manager or ribbon whose menus the control uses (kept).</summary>
        public object MenuManager { get; set; }
        readonly Dictionary<Type, object> services = new Dictionary<Type, object>();
        /// <summary>The control's services; the command factory is the control itself until replaced.</summary>
        public new object GetService(Type serviceType)
        {
            if (services.TryGetValue(serviceType, out object s)) return s;
            return serviceType == typeof(ISpreadsheetCommandFactoryService) ? this : base.GetService(serviceType);
        }
        public void ReplaceService<T>(T service) { services[typeof(T)] = service; }
        SpreadsheetCommand ISpreadsheetCommandFactoryService.CreateCommand(SpreadsheetCommandId id)
        {
            return id == SpreadsheetCommandId.FileSave ? new SaveDocumentCommand(this) : new SpreadsheetCommand(this);
        }
    }
}
