// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.ISpreadsheetControl.
namespace DevExpress.XtraSpreadsheet
{
    public interface ISpreadsheetControl
    {
    }
}
