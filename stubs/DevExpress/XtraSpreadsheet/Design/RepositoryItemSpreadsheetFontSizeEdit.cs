// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.Design.RepositoryItemSpreadsheetFontSizeEdit.
namespace DevExpress.XtraSpreadsheet.Design
{
    /// <summary>A combo box of font sizes for a spreadsheet's font size item.</summary>
    public class RepositoryItemSpreadsheetFontSizeEdit : DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    {
        public RepositoryItemSpreadsheetFontSizeEdit()
        {
            foreach (var s in new[] { 8, 9, 10, 11, 12, 14, 16, 18, 20, 22, 24, 26, 28, 36, 48, 72 }) Items.Add(s);
        }
        public DevExpress.XtraSpreadsheet.SpreadsheetControl Control { get; set; }
    }
}
