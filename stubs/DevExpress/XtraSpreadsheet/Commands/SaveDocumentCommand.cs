// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.Commands.SaveDocumentCommand.
namespace DevExpress.XtraSpreadsheet.Commands
{
    /// <summary>The FileSave command; the stand-in control has no file of its own to save to.</summary>
    public class SaveDocumentCommand : SpreadsheetCommand
    {
        public SaveDocumentCommand(ISpreadsheetControl control) : base(control) { }
    }
}
